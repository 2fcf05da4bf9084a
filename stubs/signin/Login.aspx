<%@ Page Language="C#" Inherits="Login" AutoEventWireup="true" %>
<%-- Stand-in for the product's sign-in page, which is not part of this program. --%>
<html>
<head><title>Entrar</title></head>
<body>
<form id="form1" runat="server">
    <asp:Label ID="lblNumero" runat="server" AssociatedControlID="txtNumeroEmpregado" Text="Número de empregado" />
    <asp:TextBox ID="txtNumeroEmpregado" runat="server" />
    <asp:Button ID="btnEntrar" runat="server" Text="Entrar" OnClick="btnEntrar_Click" />
    <asp:Label ID="lblMsg" runat="server" ForeColor="Red" />
</form>
</body>
</html>
