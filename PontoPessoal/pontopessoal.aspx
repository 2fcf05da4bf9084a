<%@ Page Language="C#" Inherits="pontopessoal" AutoEventWireup="true" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>Ponto</title></head>
<body>
<form id="form1" runat="server">
    <asp:Label ID="lblMsg" runat="server" Visible="false" />
    <div>
        Filtro: <asp:DropDownList ID="txtFiltro" runat="server" AutoPostBack="true" OnSelectedIndexChanged="txtFiltro_SelectedIndexChanged" /><br />
        <asp:Label ID="LabelValor1" runat="server" Visible="false" /> <asp:TextBox ID="txtFiltroValor1" runat="server" Visible="false" /><asp:TextBox ID="txtFiltroData1" runat="server" Visible="false" /><br />
        <asp:Label ID="LabelValor2" runat="server" Visible="false" /> <asp:TextBox ID="txtFiltroValor2" runat="server" Visible="false" /><asp:TextBox ID="txtFiltroData2" runat="server" Visible="false" /><br />
        <asp:Label ID="LabelValor3" runat="server" Visible="false" /> <asp:TextBox ID="txtFiltroValor3" runat="server" Visible="false" /><asp:TextBox ID="txtFiltroData3" runat="server" Visible="false" /><br />
        <asp:Label ID="LabelValor4" runat="server" Visible="false" /> <asp:TextBox ID="txtFiltroValor4" runat="server" Visible="false" /><asp:TextBox ID="txtFiltroData4" runat="server" Visible="false" /><br />
        <asp:Label ID="LabelValor5" runat="server" Visible="false" /> <asp:TextBox ID="txtFiltroValor5" runat="server" Visible="false" /><asp:TextBox ID="txtFiltroData5" runat="server" Visible="false" /><br />
        <asp:Label ID="LabelValor6" runat="server" Visible="false" /> <asp:TextBox ID="txtFiltroValor6" runat="server" Visible="false" /><asp:TextBox ID="txtFiltroData6" runat="server" Visible="false" /><br />
        <asp:ImageButton ID="Pesquisar" runat="server" ImageUrl="~/Imagens/Pesquisar.gif" AlternateText="Pesquisar" OnClick="Pesquisar_Click" />
        Relatório: <asp:DropDownList ID="cboTipoMapa" runat="server" AutoPostBack="true" OnSelectedIndexChanged="cboTipoMapa_SelectedIndexChanged" />
        <asp:ImageButton ID="btnImprimir" runat="server" ImageUrl="~/Imagens/Imprimir.gif" AlternateText="Imprimir" OnClick="btnImprimir_Click" />
        <asp:ImageButton ID="btnTabelasAuxiliares" runat="server" ImageUrl="~/Imagens/TabelasAuxiliares.gif" AlternateText="Tabelas auxiliares" OnClick="btnTabelasAuxiliares_Click" />
        <asp:Label ID="lblSqlMaxPontos" runat="server" Visible="false" />
    </div>
    <asp:GridView ID="grdDados" runat="server" AllowPaging="true" PageSize="20" OnPageIndexChanging="grdDados_PageIndexChanging" OnRowDataBound="grdDados_RowDataBound" />
    <asp:Panel ID="pnlTabelasAuxiliares" runat="server" Visible="false">
        <asp:DropDownList ID="cboTabela" runat="server" AutoPostBack="true" OnSelectedIndexChanged="cboTabela_SelectedIndexChanged" />
        <asp:LinkButton ID="lnkTabelaAuxiliarSair" runat="server" Text="Sair" OnClick="lnkTabelaAuxiliarSair_Click" />
        <asp:GridView ID="grdDadosTabelasAuxiliares" runat="server" AllowPaging="true" AutoGenerateColumns="false" OnPageIndexChanging="grdDadosTabelasAuxiliares_PageIndexChanging" OnRowDataBound="grdDadosTabelasAuxiliares_RowDataBound">
            <Columns>
                <asp:BoundField DataField="Descricao" HeaderText="Descrição" />
                <asp:BoundField DataField="Cor" HeaderText="Cor" />
                <asp:TemplateField HeaderText="Activa"><ItemTemplate><asp:CheckBox ID="chkNotasActiva" runat="server" Enabled="false" /></ItemTemplate></asp:TemplateField>
                <asp:BoundField DataField="Meses" HeaderText="Meses" />
                <asp:BoundField DataField="Codigo" />
                <asp:BoundField DataField="Activa" />
            </Columns>
        </asp:GridView>
        <asp:GridView ID="grdDadosTabelasAuxiliaresObjectos" runat="server" AllowPaging="true" AutoGenerateColumns="false" OnPageIndexChanging="grdDadosTabelasAuxiliaresObjectos_PageIndexChanging" OnRowDataBound="grdDadosTabelasAuxiliaresObjectos_RowDataBound">
            <Columns>
                <asp:BoundField DataField="Tipo" HeaderText="Tipo" />
                <asp:BoundField DataField="IdObjecto" HeaderText="Id" />
                <asp:BoundField DataField="Numero" HeaderText="Número" />
                <asp:BoundField DataField="NumeroSerie" HeaderText="Número de série" />
                <asp:BoundField DataField="ModeloPush" HeaderText="Modelo push" />
                <asp:BoundField DataField="Descricao" HeaderText="Descrição" />
                <asp:BoundField DataField="Localizacao" HeaderText="Localização" />
                <asp:BoundField DataField="DataUltimoRegisto" HeaderText="Último registo" />
                <asp:TemplateField HeaderText="Activo"><ItemTemplate><asp:CheckBox ID="chkObjectoActivo" runat="server" Enabled="false" /><asp:CheckBox ID="chkSincronizarHora" runat="server" Enabled="false" /></ItemTemplate></asp:TemplateField>
                <asp:BoundField DataField="TipoRelogio" />
                <asp:BoundField DataField="SincronizarHora" />
                <asp:BoundField DataField="Activo" />
            </Columns>
        </asp:GridView>
    </asp:Panel>
    <div>
        Empregado: <asp:DropDownList ID="cboNumeroEmpregadoDia" runat="server" AutoPostBack="true" OnSelectedIndexChanged="cboNumeroEmpregadoDia_SelectedIndexChanged" />
        <asp:ImageButton ID="btnEliminarDiaTodosRegistos" runat="server" ImageUrl="~/Imagens/Eliminar.gif" AlternateText="Eliminar registos do dia" OnClick="btnEliminarDiaTodosRegistos_Click" />
        <table>
        <tr><th></th><th>Processamento</th><th>Data</th><th>Hora</th></tr>
        <tr><td>1</td>
            <td><asp:TextBox ID="txtDataProcDia1" runat="server" Columns="10" /></td>
            <td><asp:TextBox ID="txtDataDia1" runat="server" Columns="10" AutoPostBack="true" OnTextChanged="txtDataDia1_TextChanged" /></td>
            <td><asp:TextBox ID="txtHoraDia1" runat="server" Columns="5" /><asp:Label ID="lblDataHoraDiaOriginal1" runat="server" Visible="false" /></td></tr>
        <tr><td>2</td>
            <td><asp:TextBox ID="txtDataProcDia2" runat="server" Columns="10" /></td>
            <td><asp:TextBox ID="txtDataDia2" runat="server" Columns="10" /></td>
            <td><asp:TextBox ID="txtHoraDia2" runat="server" Columns="5" /><asp:Label ID="lblDataHoraDiaOriginal2" runat="server" Visible="false" /></td></tr>
        <tr><td>3</td>
            <td><asp:TextBox ID="txtDataProcDia3" runat="server" Columns="10" /></td>
            <td><asp:TextBox ID="txtDataDia3" runat="server" Columns="10" /></td>
            <td><asp:TextBox ID="txtHoraDia3" runat="server" Columns="5" /><asp:Label ID="lblDataHoraDiaOriginal3" runat="server" Visible="false" /></td></tr>
        <tr><td>4</td>
            <td><asp:TextBox ID="txtDataProcDia4" runat="server" Columns="10" /></td>
            <td><asp:TextBox ID="txtDataDia4" runat="server" Columns="10" /></td>
            <td><asp:TextBox ID="txtHoraDia4" runat="server" Columns="5" /><asp:Label ID="lblDataHoraDiaOriginal4" runat="server" Visible="false" /></td></tr>
        <tr><td>5</td>
            <td><asp:TextBox ID="txtDataProcDia5" runat="server" Columns="10" /></td>
            <td><asp:TextBox ID="txtDataDia5" runat="server" Columns="10" /></td>
            <td><asp:TextBox ID="txtHoraDia5" runat="server" Columns="5" /><asp:Label ID="lblDataHoraDiaOriginal5" runat="server" Visible="false" /></td></tr>
        <tr><td>6</td>
            <td><asp:TextBox ID="txtDataProcDia6" runat="server" Columns="10" /></td>
            <td><asp:TextBox ID="txtDataDia6" runat="server" Columns="10" /></td>
            <td><asp:TextBox ID="txtHoraDia6" runat="server" Columns="5" /><asp:Label ID="lblDataHoraDiaOriginal6" runat="server" Visible="false" /></td></tr>
        <tr><td>7</td>
            <td><asp:TextBox ID="txtDataProcDia7" runat="server" Columns="10" /></td>
            <td><asp:TextBox ID="txtDataDia7" runat="server" Columns="10" /></td>
            <td><asp:TextBox ID="txtHoraDia7" runat="server" Columns="5" /><asp:Label ID="lblDataHoraDiaOriginal7" runat="server" Visible="false" /></td></tr>
        <tr><td>8</td>
            <td><asp:TextBox ID="txtDataProcDia8" runat="server" Columns="10" /></td>
            <td><asp:TextBox ID="txtDataDia8" runat="server" Columns="10" /></td>
            <td><asp:TextBox ID="txtHoraDia8" runat="server" Columns="5" /><asp:Label ID="lblDataHoraDiaOriginal8" runat="server" Visible="false" /></td></tr>
        <tr><td>9</td>
            <td><asp:TextBox ID="txtDataProcDia9" runat="server" Columns="10" /></td>
            <td><asp:TextBox ID="txtDataDia9" runat="server" Columns="10" /></td>
            <td><asp:TextBox ID="txtHoraDia9" runat="server" Columns="5" /><asp:Label ID="lblDataHoraDiaOriginal9" runat="server" Visible="false" />
            <asp:ImageButton ID="btnAlterarRegistoDia9" runat="server" ImageUrl="~/Imagens/Gravar.gif" AlternateText="Alterar" OnClick="btnAlterarRegistoDia9_Click" /></td></tr>
        <tr><td>10</td>
            <td><asp:TextBox ID="txtDataProcDia10" runat="server" Columns="10" /></td>
            <td><asp:TextBox ID="txtDataDia10" runat="server" Columns="10" /></td>
            <td><asp:TextBox ID="txtHoraDia10" runat="server" Columns="5" /><asp:Label ID="lblDataHoraDiaOriginal10" runat="server" Visible="false" />
            <asp:ImageButton ID="btnAlterarRegistoDia10" runat="server" ImageUrl="~/Imagens/Gravar.gif" AlternateText="Alterar" OnClick="btnAlterarRegistoDia10_Click" /></td></tr>
        <tr><td>11</td>
            <td><asp:TextBox ID="txtDataProcDia11" runat="server" Columns="10" /></td>
            <td><asp:TextBox ID="txtDataDia11" runat="server" Columns="10" /></td>
            <td><asp:TextBox ID="txtHoraDia11" runat="server" Columns="5" /><asp:Label ID="lblDataHoraDiaOriginal11" runat="server" Visible="false" />
            <asp:ImageButton ID="btnAlterarRegistoDia11" runat="server" ImageUrl="~/Imagens/Gravar.gif" AlternateText="Alterar" OnClick="btnAlterarRegistoDia11_Click" /></td></tr>
        <tr><td>12</td>
            <td><asp:TextBox ID="txtDataProcDia12" runat="server" Columns="10" /></td>
            <td><asp:TextBox ID="txtDataDia12" runat="server" Columns="10" /></td>
            <td><asp:TextBox ID="txtHoraDia12" runat="server" Columns="5" /><asp:Label ID="lblDataHoraDiaOriginal12" runat="server" Visible="false" />
            <asp:ImageButton ID="btnAlterarRegistoDia12" runat="server" ImageUrl="~/Imagens/Gravar.gif" AlternateText="Alterar" OnClick="btnAlterarRegistoDia12_Click" /></td></tr>
        </table>
    </div>
</form>
</body>
</html>
