<%@ Page Language="C#" Inherits="relatorios_rptPontoResumoMensalEmpPagina" AutoEventWireup="true" EnableViewState="false" %>
<!DOCTYPE html>
<html>
<head runat="server">
    <title>Resumo mensal do ponto</title>
</head>
<body>
    <form id="form1" runat="server">
        <asp:PlaceHolder ID="phSeccoes" runat="server" />
    </form>
</body>
</html>
