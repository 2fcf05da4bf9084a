<%@ Page Language="C#" Inherits="relatorios_rptPontoEmpPagina" AutoEventWireup="false" EnableViewState="false" %>
<!DOCTYPE html>
<html>
<head>
    <title>Ponto</title>
</head>
<body>
    <form id="form1" runat="server">
        <asp:Label ID="lblPeriodicidadeCompensacao" runat="server" Visible="false" />
    </form>
</body>
</html>
