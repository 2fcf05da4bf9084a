<%@ Page Language="C#" Inherits="rptRelatorioAnual" AutoEventWireup="false" %>
<%-- Print page of the condominium annual report. --%>
<!DOCTYPE html>
<html>
<head><title>Relatório anual</title></head>
<body>
<form id="form1" runat="server">
    <h2><asp:Label ID="lblTitulo" runat="server" /></h2>
    <asp:GridView ID="grdDados" runat="server" />
</form>
</body>
</html>
