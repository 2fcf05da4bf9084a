<%@ Page Language="C#" Inherits="PessoalDadosRelogio" AutoEventWireup="true" %>
<%-- Staff clock cards and clock reading. grdDados: the 1st and 8th bound fields are read by position (e.Values) on delete; no DataKeyNames. --%>
<!DOCTYPE html>
<html>
<head><title>Pessoal - dados relógio</title></head>
<body>
<form id="form1" runat="server">
    <asp:Label ID="lblEsta_Opcao" runat="server" Visible="false" />
    <asp:Label ID="lblFiltroContador" runat="server" Visible="false" />
    <asp:Label ID="lblSqlFiltro" runat="server" Visible="false" />
    <asp:Label ID="lblAccao" runat="server" Visible="false" />
    <div>
        Filtro: <asp:DropDownList ID="txtFiltro" runat="server" AutoPostBack="true" OnSelectedIndexChanged="txtFiltro_SelectedIndexChanged" />
    </div>
    <div><asp:Label ID="LabelValor1" runat="server" Visible="false" /> <asp:TextBox ID="txtFiltroValor1" runat="server" Visible="false" /></div>
    <div><asp:Label ID="LabelValor2" runat="server" Visible="false" /> <asp:TextBox ID="txtFiltroValor2" runat="server" Visible="false" /></div>
    <div><asp:Label ID="LabelValor3" runat="server" Visible="false" /> <asp:TextBox ID="txtFiltroValor3" runat="server" Visible="false" /></div>
    <div><asp:Label ID="LabelValor4" runat="server" Visible="false" /> <asp:TextBox ID="txtFiltroValor4" runat="server" Visible="false" />
        <asp:ImageButton ID="btnEditPesquisaCampo4" runat="server" Visible="false" OnClick="btnEditPesquisaCampo4_Click" /></div>
    <div><asp:Label ID="LabelValor5" runat="server" Visible="false" /> <asp:TextBox ID="txtFiltroValor5" runat="server" Visible="false" />
        <asp:ImageButton ID="btnEditPesquisaCampo5" runat="server" Visible="false" OnClick="btnEditPesquisaCampo5_Click" /></div>
    <div><asp:Label ID="LabelValor6" runat="server" Visible="false" /> <asp:TextBox ID="txtFiltroValor6" runat="server" Visible="false" />
        <asp:ImageButton ID="btnEditPesquisaCampo6" runat="server" Visible="false" OnClick="btnEditPesquisaCampo6_Click" /></div>

    <asp:Label ID="lblMsg" runat="server" Visible="false" />
    <div>
        <asp:LinkButton ID="lnkConfirmarEliminacao" runat="server" Text="Confirmar" Visible="false" OnClick="lnkConfirmarEliminacao_Click" />
        <asp:LinkButton ID="lnkCancelarEliminacao" runat="server" Text="Cancelar" Visible="false" OnClick="lnkCancelarEliminacao_Click" />
    </div>

    <asp:GridView ID="grdDados" runat="server" AutoGenerateColumns="false" OnRowDeleting="grdDados_RowDeleting">
        <Columns>
            <asp:CommandField ShowDeleteButton="true" DeleteText="Eliminar" />
            <asp:BoundField DataField="NumeroCartaoPonto" HeaderText="Cartão" />
            <asp:BoundField DataField="NumeroEmpregado" HeaderText="Número" />
            <asp:BoundField DataField="Nome" HeaderText="Nome" />
            <asp:BoundField DataField="TipoUtilizador" HeaderText="Tipo utilizador" />
            <asp:BoundField DataField="Activo" HeaderText="Activo" />
            <asp:BoundField DataField="SincronizarDados" HeaderText="Sincronizar" />
            <asp:BoundField DataField="CentroCusto" HeaderText="Centro custo" />
            <asp:BoundField DataField="NumeroRelogio" HeaderText="Relógio" />
        </Columns>
    </asp:GridView>
    <asp:GridView ID="grdDadosDigitaisFaces" runat="server" AutoGenerateColumns="false" Visible="false">
        <Columns>
            <asp:BoundField DataField="IdObjecto" HeaderText="Objecto" />
            <asp:BoundField DataField="NumeroEmpregado" HeaderText="Número" />
            <asp:BoundField DataField="Nome" HeaderText="Nome" />
            <asp:BoundField DataField="Indice" HeaderText="Índice" />
            <asp:BoundField DataField="Data" HeaderText="Data" />
        </Columns>
    </asp:GridView>

    <asp:Panel ID="pnlOpcoesRodape" runat="server" Visible="false">
        <asp:LinkButton ID="lnkAlterardePara" runat="server" Text="Alterar de / para" Visible="false" OnClick="lnkAlterardePara_Click" />
        <asp:ImageButton ID="lnkEliminarBloco" runat="server" AlternateText="Eliminar seleccionados" OnClick="lnkEliminarBloco_Click" />
        <asp:ImageButton ID="btnImportacaoDados" runat="server" AlternateText="Importar" Visible="false" />
        <asp:ImageButton ID="btnDigitaisFacesRelogio" runat="server" AlternateText="Digitais / faces" OnClick="btnDigitaisFacesRelogio_Click" />
        <asp:ImageButton ID="btnPessoal" runat="server" AlternateText="Cartões" OnClick="btnPessoal_Click" />
        <asp:ImageButton ID="btnTabelasAuxiliares" runat="server" AlternateText="Tabelas auxiliares" Visible="false" />
        <asp:ImageButton ID="btnOpenOffice" runat="server" AlternateText="OpenOffice" />
        <asp:ImageButton ID="btnExcel" runat="server" AlternateText="Excel" />
        <asp:ImageButton ID="btnWord" runat="server" AlternateText="Word" />
        <asp:Panel ID="pnlRelogiosConfiguracao" runat="server">
            Relógio: <asp:DropDownList ID="cboRelogios" runat="server" />
            <asp:ImageButton ID="btnRelogioLer" runat="server" AlternateText="Ler relógio" OnClick="btnRelogioLer_Click" />
        </asp:Panel>
        <asp:Panel ID="pnlRelogioEdit" runat="server" Visible="false">
            <asp:Label ID="lblIdRelogio" runat="server" Visible="false" />
            Relógio: <asp:TextBox ID="txtRelogioNumero" runat="server" ReadOnly="true" />
            IP: <asp:TextBox ID="txtRelogioIP" runat="server" ReadOnly="true" />
            <asp:Label ID="lblMsgRelogio" runat="server" />
            <asp:LinkButton ID="lnkConfirmarLerRelogio" runat="server" Text="Confirmar" OnClick="lnkConfirmarLerRelogio_Click" />
            <asp:LinkButton ID="lnkCancelarLerRelogio" runat="server" Text="Cancelar" OnClick="lnkCancelarLerRelogio_Click" />
            <asp:LinkButton ID="lnkConfirmarEnvioRelogio" runat="server" Text="Confirmar envio" Visible="false" />
            <asp:LinkButton ID="lnkCancelarEnvioRelogio" runat="server" Text="Cancelar envio" Visible="false" />
            <asp:LinkButton ID="lnkConfirmarEliminardoRelogio" runat="server" Text="Confirmar eliminação" Visible="false" />
            <asp:LinkButton ID="lnkCancelarEliminardoRelogio" runat="server" Text="Cancelar eliminação" Visible="false" />
        </asp:Panel>
    </asp:Panel>

    <asp:Panel ID="pnlEditAlterarDePara" runat="server" Visible="false">
        <asp:DropDownList ID="cboCampoAlterarDePara" runat="server">
            <asp:ListItem Value="Activo" Text="Activo" />
            <asp:ListItem Value="TipoUtilizador" Text="Tipo utilizador" />
            <asp:ListItem Value="SincronizarDados" Text="Sincronizar dados" />
        </asp:DropDownList>
        De: <asp:TextBox ID="txtAlterarDe" runat="server" />
        Para: <asp:TextBox ID="TxtAlterarPara" runat="server" />
        <asp:LinkButton ID="lnkConfirmarAlterarDePara" runat="server" Text="Alterar" OnClick="lnkConfirmarAlterarDePara_Click" />
    </asp:Panel>

    <asp:Panel ID="pnlOpcoesCampos" runat="server" Visible="false">
        <asp:GridView ID="grdOpcoesCampos" runat="server" AutoGenerateColumns="false">
            <Columns>
                <asp:TemplateField HeaderText="Visualizar">
                    <ItemTemplate><asp:CheckBox ID="chkVisualizar" runat="server" AutoPostBack="true" Checked='<%# Convert.ToString(Eval("Ocultar")) != "-1" %>' OnCheckedChanged="chkVisualizar_Clicked" /></ItemTemplate>
                </asp:TemplateField>
                <asp:BoundField DataField="Descricao" HeaderText="Campo" />
                <asp:BoundField DataField="Campo" />
            </Columns>
        </asp:GridView>
    </asp:Panel>

    <asp:Panel ID="pnlTabelasAuxiliares" runat="server" Visible="false">
        <asp:LinkButton ID="lnkTabelaAuxiliarSair" runat="server" Text="Sair" OnClick="lnkTabelaAuxiliarSair_Click" />
    </asp:Panel>
</form>
</body>
</html>
