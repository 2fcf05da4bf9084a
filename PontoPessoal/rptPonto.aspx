<%@ Page Language="C#" Inherits="relatorios_rptPonto" AutoEventWireup="true" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Ponto</title></head>
<body>
<form id="form1" runat="server">
    <h3><asp:Label ID="lblTitulo" runat="server" /></h3>
    <asp:GridView ID="grdDados" runat="server" />
</form>
</body>
</html>
