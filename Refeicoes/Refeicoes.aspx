<%@ Page Language="C#" Inherits="Refeicoes" AutoEventWireup="false" %>
<html>
<head><title>Refeições</title></head>
<body>
<form id="form1" runat="server">
    <asp:Label ID="TituloRefeicoes" runat="server" Text="Refeições" />
    <div>
        <asp:Label ID="Label1" runat="server" Text="Filtro:" />
        <asp:DropDownList ID="txtFiltro" runat="server" AutoPostBack="true" />
        <asp:Label ID="LabelValor1" runat="server" Visible="false" /><asp:TextBox ID="txtFiltroValor1" runat="server" Visible="false" />
        <asp:Label ID="LabelValor2" runat="server" Visible="false" /><asp:TextBox ID="txtFiltroValor2" runat="server" Visible="false" />
        <asp:Label ID="LabelValor3" runat="server" Visible="false" /><asp:TextBox ID="txtFiltroValor3" runat="server" Visible="false" />
        <asp:Label ID="LabelValor4" runat="server" Visible="false" /><asp:TextBox ID="txtFiltroValor4" runat="server" Visible="false" />
        <asp:Label ID="LabelValor5" runat="server" Visible="false" /><asp:TextBox ID="txtFiltroValor5" runat="server" Visible="false" />
        <asp:Label ID="LabelValor6" runat="server" Visible="false" /><asp:TextBox ID="txtFiltroValor6" runat="server" Visible="false" />
        <asp:ImageButton ID="Pesquisar" runat="server" AlternateText="Pesquisar" />
    </div>
    <div>
        <asp:ImageButton ID="btnMarcacaoRefeicoes" runat="server" AlternateText="Marcação de refeições" />
        <asp:ImageButton ID="btnEfectuarRefeicoes" runat="server" AlternateText="Efectuar refeições" />
        <asp:ImageButton ID="btnTabelasAuxiliares" runat="server" AlternateText="Tabelas auxiliares" />
        <asp:ImageButton ID="btnOpenOffice" runat="server" AlternateText="OpenOffice" Visible="false" />
        <asp:ImageButton ID="btnExcel" runat="server" AlternateText="Excel" />
        <asp:ImageButton ID="btnWord" runat="server" AlternateText="Word" />
        <asp:ImageButton ID="btnImprimir" runat="server" AlternateText="Imprimir" />
    </div>
    <asp:Label ID="lblMsg" runat="server" />
    <asp:Label ID="lblAccao" runat="server" Visible="false" />
    <asp:Label ID="lblIndex" runat="server" Visible="false" Text="Nome" />
    <asp:Label ID="lblMarcacoes" runat="server" Visible="false" />

    <asp:Panel ID="pnlEditRefeicao" runat="server" Visible="false">
        <asp:Label ID="RotuloRefeicoes" runat="server" />
        <div>
            <asp:ImageButton ID="btnDiaMenosDia1" runat="server" AlternateText="&lt;" />
            <asp:Label ID="RotuloData" runat="server" Text="Data:" />
            <asp:TextBox ID="txtData" runat="server" />
            <asp:ImageButton ID="btnDiaMaisDia1" runat="server" AlternateText="&gt;" />
        </div>
        <div>
            <asp:Label ID="RotuloUtenteRefeicao" runat="server" Text="Utente:" />
            <asp:DropDownList ID="cboUtenteRefeicao" runat="server" />
            <asp:ImageButton ID="btnIndex" runat="server" AlternateText="Ordenar" />
        </div>
        <div>
            <asp:Label ID="RotuloRefeicao" runat="server" />
            <asp:DropDownList ID="cboRefeicao" runat="server" />
            <asp:Label ID="RotuloProximaRefeicao" runat="server" Text="Próxima refeição:" />
            <asp:DropDownList ID="cboProximaRefeicao" runat="server" />
            <asp:ImageButton ID="btnRefeicaoHoje" runat="server" AlternateText="Hoje" Visible="false" />
            <asp:ImageButton ID="btnProximaRefeicao" runat="server" AlternateText="Próxima" Visible="false" />
            <asp:ImageButton ID="btnConfirmarRefeicao" runat="server" AlternateText="Confirmar" />
            <asp:LinkButton ID="lnkCancelar" runat="server" Text="Cancelar" />
        </div>
        <div>
            <asp:Label ID="RotuloTipoRefeicao" runat="server" Text="Tipo de refeição:" />
            <asp:DropDownList ID="cboTipoRefeicao" runat="server" AutoPostBack="true" />
            <asp:Label ID="RotuloDataProximaRefeicao" runat="server" Text="Data da próxima refeição:" />
            <asp:TextBox ID="txtDataProximaRefeicao" runat="server" />
        </div>
        <%-- Cells: 1 NumeroEmpregado, 3 Data, 5 ProximaRefeicao, 6 Anular, 7 Refeicao, 8 DataHora, 9 Anulada as True/False
             (a bit column reads as Boolean; a -1/0 flag is formatted alike). --%>
        <asp:GridView ID="grdDadosRefeicoesUtente" runat="server" AutoGenerateColumns="false">
            <Columns>
                <asp:BoundField DataField="TipoRefeicao" HeaderText="Tipo" />
                <asp:BoundField DataField="NumeroEmpregado" HeaderText="Número" />
                <asp:BoundField DataField="Nome" HeaderText="Nome" />
                <asp:BoundField DataField="Data" HeaderText="Data" />
                <asp:BoundField DataField="DescRefeicao" HeaderText="Refeição" />
                <asp:BoundField DataField="ProximaRefeicao" HeaderText="Próxima refeição" />
                <asp:TemplateField HeaderText="Anular">
                    <ItemTemplate>
                        <asp:CheckBox ID="chkRefeicoesAnular" runat="server" AutoPostBack="true" OnCheckedChanged="chkRefeicoesAnular_Clicked" />
                    </ItemTemplate>
                </asp:TemplateField>
                <asp:BoundField DataField="Refeicao" />
                <asp:BoundField DataField="DataHora" DataFormatString="{0:yyyy-MM-dd HH:mm:ss}" />
                <asp:BoundField DataField="Anulada" DataFormatString="{0:'True';'True';'False'}" />
            </Columns>
        </asp:GridView>
    </asp:Panel>

    <asp:Panel ID="pnlTabelasAuxiliares" runat="server" Visible="false">
        <div>
            <asp:Label ID="RotuloTabela" runat="server" Text="Tabela:" />
            <%-- Mono's DropDownList raises SelectedIndexChanged only, not the TextChanged the code handles. --%>
            <asp:DropDownList ID="cboTabela" runat="server" AutoPostBack="true" OnSelectedIndexChanged="cboTabela_TextChanged" />
        </div>
        <div>
            <asp:Label ID="RotuloTabelaAuxiliarCodigo" runat="server" Text="Código:" />
            <asp:TextBox ID="txtTabelaAuxiliarCodigo" runat="server" />
            <asp:Label ID="RotuloTabelaAuxiliarDescricao" runat="server" Text="Descrição:" />
            <asp:TextBox ID="txtTabelaAuxiliarDescricao" runat="server" />
            <asp:Label ID="RotuloTabelaAuxiliarAbreviatura" runat="server" Text="Abreviatura:" Visible="false" />
            <asp:TextBox ID="txtTabelaAuxiliarAbreviatura" runat="server" Visible="false" />
            <asp:Label ID="RotuloTabelaAuxiliarHoraInicio" runat="server" Text="Hora de início:" Visible="false" />
            <asp:TextBox ID="txtTabelaAuxiliarHoraInicio" runat="server" Visible="false" />
            <asp:Label ID="RotuloTabelaAuxiliarHoraFim" runat="server" Text="Hora de fim:" Visible="false" />
            <asp:TextBox ID="txtTabelaAuxiliarHoraFim" runat="server" Visible="false" />
            <asp:LinkButton ID="lnkTabelaAuxiliarGravar" runat="server" Text="Gravar" Visible="false" />
            <asp:ImageButton ID="btnTabelaAuxiliarNovoFiltro" runat="server" AlternateText="Novo filtro" />
            <asp:ImageButton ID="btnTabelaAuxiliarAlterarFiltro" runat="server" AlternateText="Alterar" />
            <asp:LinkButton ID="lnkTabelaAuxiliarSair" runat="server" Text="Sair" />
        </div>
        <div>
            <asp:Label ID="RotuloOrdenacao" runat="server" Text="Ordenação:" />
            <asp:DropDownList ID="cboCampo1Ordenacao" runat="server" />
        </div>
        <%-- Cells: 1 Codigo (first value), 9 TipoRefeicao, 10 Activo. --%>
        <asp:GridView ID="grdDadosTabelasAuxiliares" runat="server" AutoGenerateColumns="false">
            <Columns>
                <asp:CommandField ShowSelectButton="true" ShowDeleteButton="true" SelectText="Seleccionar" DeleteText="Eliminar" />
                <asp:BoundField DataField="Codigo" HeaderText="Código" />
                <asp:BoundField DataField="Descricao" HeaderText="Descrição" />
                <asp:BoundField DataField="Valor" HeaderText="Valor" />
                <asp:BoundField DataField="Abreviatura" HeaderText="Abreviatura" />
                <asp:BoundField DataField="HoraInicio" HeaderText="Hora de início" />
                <asp:BoundField DataField="HoraFim" HeaderText="Hora de fim" />
                <asp:TemplateField HeaderText="Tipo de refeição">
                    <ItemTemplate>
                        <asp:DropDownList ID="dropTipoRefeicao" runat="server" AutoPostBack="true" OnLoad="dropTipoRefeicao_Load" OnSelectedIndexChanged="dropTipoRefeicao_SelectedIndexChanged"
                            Visible='<%# cboTabela.SelectedValue == "Refeicoes" %>' SelectedValue='<%# Eval("TipoRefeicao").ToString() %>' />
                    </ItemTemplate>
                </asp:TemplateField>
                <asp:TemplateField HeaderText="Activo">
                    <ItemTemplate>
                        <asp:CheckBox ID="chkTipoRefeicaoActivo" runat="server" AutoPostBack="true" OnCheckedChanged="chkTipoRefeicaoActivo_Clicked"
                            Visible='<%# cboTabela.SelectedValue == "FixaTipoRefeicao" %>' />
                    </ItemTemplate>
                </asp:TemplateField>
                <asp:BoundField DataField="TipoRefeicao" HeaderText="Tipo" />
                <asp:BoundField DataField="Activo" HeaderText="Estado" />
            </Columns>
        </asp:GridView>
        <%-- Cells: 1 Descricao, 2 Activo check, 3 Filtro, 4 Activo; values: Descricao, Filtro, Activo. --%>
        <asp:GridView ID="grdDadosOpcoesFiltros" runat="server" AutoGenerateColumns="false">
            <Columns>
                <asp:CommandField ShowSelectButton="true" ShowDeleteButton="true" SelectText="Seleccionar" DeleteText="Eliminar" />
                <asp:BoundField DataField="Descricao" HeaderText="Filtro" />
                <asp:TemplateField HeaderText="Web">
                    <ItemTemplate>
                        <asp:CheckBox ID="chkFiltroActivo" runat="server" AutoPostBack="true" OnCheckedChanged="chkFiltroActivo_Clicked" />
                    </ItemTemplate>
                </asp:TemplateField>
                <asp:BoundField DataField="Filtro" />
                <asp:BoundField DataField="Activo" DataFormatString="{0:'True';'True';'False'}" />
            </Columns>
        </asp:GridView>
        <div>
            <asp:Label ID="RotuloContador" runat="server" Text="Ordem:" />
            <asp:TextBox ID="txtContador" runat="server" />
            <asp:TextBox ID="txtParenteses1" runat="server" />
            <asp:Label ID="RotulocboCamposOpcoesFiltros" runat="server" Text="Campo:" Visible="false" />
            <asp:DropDownList ID="cboCamposOpcoesFiltros" runat="server" />
            <asp:Label ID="RotuloOperador" runat="server" Text="Operador:" />
            <asp:DropDownList ID="cboOperadores" runat="server" />
            <asp:Label ID="RotuloValor" runat="server" Text="Valor:" />
            <asp:TextBox ID="txtValor" runat="server" />
            <asp:TextBox ID="txtParenteses2" runat="server" />
            <asp:Label ID="RotuloCondicao" runat="server" Text="Condição:" />
            <asp:DropDownList ID="cboCondicao" runat="server" />
            <asp:ImageButton ID="btnNovoCampo" runat="server" AlternateText="Nova linha" />
            <asp:ImageButton ID="btnAlterarCampo" runat="server" AlternateText="Alterar linha" />
        </div>
        <%-- 17 cells, the last 8 hidden by the code: 9 Tipo, 10 Filtro2, 11 Opcao2, 12 Campo2, 13 Contador2,
             14 NumeroEmpregado2, 15 Condicao, 16 Conjuncao; values 6, 8, 9 = Filtro2, Campo2, Contador2. --%>
        <asp:GridView ID="grdDadosOpcoesFiltrosCampos" runat="server" AutoGenerateColumns="false">
            <Columns>
                <asp:CommandField ShowSelectButton="true" ShowDeleteButton="true" SelectText="Seleccionar" DeleteText="Eliminar" />
                <asp:BoundField DataField="Contador" HeaderText="Ordem" />
                <asp:TemplateField HeaderText="Campo">
                    <ItemTemplate>
                        <asp:DropDownList ID="dropOpcoesCampos" runat="server" AutoPostBack="true" OnLoad="dropOpcoesCampos_Load" OnSelectedIndexChanged="dropOpcoesCampos_SelectedIndexChanged" />
                    </ItemTemplate>
                </asp:TemplateField>
                <asp:TemplateField HeaderText="Operador">
                    <ItemTemplate>
                        <asp:DropDownList ID="dropOperacao" runat="server" AutoPostBack="true" OnLoad="dropOperacao_Load" OnSelectedIndexChanged="dropOperacao_SelectedIndexChanged" />
                    </ItemTemplate>
                </asp:TemplateField>
                <asp:BoundField DataField="Valor" HeaderText="Valor" />
                <asp:TemplateField HeaderText="Condição">
                    <ItemTemplate>
                        <asp:DropDownList ID="dropConjuncao" runat="server" AutoPostBack="true" OnLoad="dropConjuncao_Load" OnSelectedIndexChanged="dropConjuncao_SelectedIndexChanged" />
                    </ItemTemplate>
                </asp:TemplateField>
                <asp:BoundField DataField="Parenteses1" HeaderText="(" />
                <asp:BoundField DataField="Parenteses2" HeaderText=")" />
                <asp:BoundField DataField="Descricao" HeaderText="Filtro" />
                <asp:BoundField DataField="Tipo" />
                <asp:BoundField DataField="Filtro2" />
                <asp:BoundField DataField="Opcao2" />
                <asp:BoundField DataField="Campo2" />
                <asp:BoundField DataField="Contador2" />
                <asp:BoundField DataField="NumeroEmpregado2" />
                <asp:BoundField DataField="Condicao" />
                <asp:BoundField DataField="Conjuncao" />
            </Columns>
        </asp:GridView>
    </asp:Panel>

    <%-- The leading column puts DataHora, Data and TipoRefeicao at cells 5, 7 and 11. --%>
    <asp:GridView ID="grdDados" runat="server" AllowPaging="true">
        <Columns>
            <asp:TemplateField />
        </Columns>
    </asp:GridView>

    <asp:Panel ID="pnlOpcoesRodape" runat="server">
        <asp:Label ID="RotuloGrelha" runat="server" Text="Grelha:" />
        <asp:DropDownList ID="cboGrelha" runat="server" />
        <asp:Label ID="RotuloLinhasPagina" runat="server" Text="Linhas por página:" />
        <asp:TextBox ID="txtLinhasPagina" runat="server" />
        <asp:Label ID="Label2" runat="server" Text="Paginação:" />
        <asp:DropDownList ID="cboPaginacaoPosicao" runat="server" />
        <asp:Label ID="Label3" runat="server" Text="Tipo:" />
        <asp:DropDownList ID="cboPaginacaoTipo" runat="server" />
        <asp:ImageButton ID="btnGravarOpoes" runat="server" AlternateText="Gravar opções" />
    </asp:Panel>
</form>
</body>
</html>
