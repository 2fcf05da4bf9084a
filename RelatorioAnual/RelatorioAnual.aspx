<%@ Page Language="C#" Inherits="RelatorioAnual" AutoEventWireup="false" %>
<%-- Condomínios relatório anual. The grids' column order is the one the code behind reads by position (Cells(i), e.Values(i)). --%>
<!DOCTYPE html>
<html>
<head><title>Condomínios - relatório anual</title></head>
<body>
<form id="form1" runat="server">
    <div>
        <asp:Label ID="RotuloFiltro" runat="server" Text="Filtro:" />
        <asp:DropDownList ID="txtFiltro" runat="server" AutoPostBack="true" />
    </div>
    <%-- Mono's DropDownList raises SelectedIndexChanged only, not the TextChanged the code handles. --%>
    <div>
        <asp:Label ID="LabelValor1" runat="server" Visible="false" />
        <asp:TextBox ID="txtFiltroValor1" runat="server" Visible="false" />
        <asp:TextBox ID="txtFiltroData1" runat="server" Visible="false" />
        <asp:DropDownList ID="cboCampo1" runat="server" AutoPostBack="true" OnSelectedIndexChanged="cboCampo1_TextChanged" Visible="false" />
        <asp:ImageButton ID="btnPesquisarCampo1" runat="server" ImageUrl="~/Imagens/pesquisar.gif" AlternateText="Pesquisar" Visible="false" />
        <asp:ImageButton ID="btnOcultarPesquisarCampo1" runat="server" ImageUrl="~/Imagens/ocultar.gif" AlternateText="Ocultar lista" Visible="false" />
    </div>
    <div>
        <asp:Label ID="LabelValor2" runat="server" Visible="false" />
        <asp:TextBox ID="txtFiltroValor2" runat="server" Visible="false" />
        <asp:TextBox ID="txtFiltroData2" runat="server" Visible="false" />
        <asp:DropDownList ID="cboCampo2" runat="server" AutoPostBack="true" OnSelectedIndexChanged="cboCampo2_TextChanged" Visible="false" />
        <asp:ImageButton ID="btnPesquisarCampo2" runat="server" ImageUrl="~/Imagens/pesquisar.gif" AlternateText="Pesquisar" Visible="false" />
        <asp:ImageButton ID="btnOcultarPesquisarCampo2" runat="server" ImageUrl="~/Imagens/ocultar.gif" AlternateText="Ocultar lista" Visible="false" />
    </div>
    <div>
        <asp:Label ID="LabelValor3" runat="server" Visible="false" />
        <asp:TextBox ID="txtFiltroValor3" runat="server" Visible="false" />
        <asp:TextBox ID="txtFiltroData3" runat="server" Visible="false" />
        <asp:DropDownList ID="cboCampo3" runat="server" AutoPostBack="true" OnSelectedIndexChanged="cboCampo3_TextChanged" Visible="false" />
        <asp:ImageButton ID="btnPesquisarCampo3" runat="server" ImageUrl="~/Imagens/pesquisar.gif" AlternateText="Pesquisar" Visible="false" />
        <asp:ImageButton ID="btnOcultarPesquisarCampo3" runat="server" ImageUrl="~/Imagens/ocultar.gif" AlternateText="Ocultar lista" Visible="false" />
        <asp:ImageButton ID="Pesquisar3" runat="server" ImageUrl="~/Imagens/pesquisar.gif" AlternateText="Pesquisar" Visible="false" />
    </div>
    <div>
        <asp:Label ID="LabelValor4" runat="server" Visible="false" />
        <asp:TextBox ID="txtFiltroValor4" runat="server" Visible="false" />
        <asp:TextBox ID="txtFiltroData4" runat="server" Visible="false" />
        <asp:DropDownList ID="cboCampo4" runat="server" AutoPostBack="true" OnSelectedIndexChanged="cboCampo4_TextChanged" Visible="false" />
        <asp:ImageButton ID="btnPesquisarCampo4" runat="server" ImageUrl="~/Imagens/pesquisar.gif" AlternateText="Pesquisar" Visible="false" />
        <asp:ImageButton ID="btnOcultarPesquisarCampo4" runat="server" ImageUrl="~/Imagens/ocultar.gif" AlternateText="Ocultar lista" Visible="false" />
        <asp:ImageButton ID="Pesquisar4" runat="server" ImageUrl="~/Imagens/pesquisar.gif" AlternateText="Pesquisar" Visible="false" />
    </div>
    <div>
        <asp:Label ID="LabelValor5" runat="server" Visible="false" />
        <asp:TextBox ID="txtFiltroValor5" runat="server" Visible="false" />
        <asp:TextBox ID="txtFiltroData5" runat="server" Visible="false" />
        <asp:DropDownList ID="cboCampo5" runat="server" AutoPostBack="true" OnSelectedIndexChanged="cboCampo5_TextChanged" Visible="false" />
        <asp:ImageButton ID="btnPesquisarCampo5" runat="server" ImageUrl="~/Imagens/pesquisar.gif" AlternateText="Pesquisar" Visible="false" />
        <asp:ImageButton ID="btnOcultarPesquisarCampo5" runat="server" ImageUrl="~/Imagens/ocultar.gif" AlternateText="Ocultar lista" Visible="false" />
        <asp:ImageButton ID="Pesquisar5" runat="server" ImageUrl="~/Imagens/pesquisar.gif" AlternateText="Pesquisar" Visible="false" />
    </div>
    <div>
        <asp:Label ID="LabelValor6" runat="server" Visible="false" />
        <asp:TextBox ID="txtFiltroValor6" runat="server" Visible="false" />
        <asp:TextBox ID="txtFiltroData6" runat="server" Visible="false" />
        <asp:DropDownList ID="cboCampo6" runat="server" AutoPostBack="true" OnSelectedIndexChanged="cboCampo6_TextChanged" Visible="false" />
        <asp:ImageButton ID="btnPesquisarCampo6" runat="server" ImageUrl="~/Imagens/pesquisar.gif" AlternateText="Pesquisar" Visible="false" />
        <asp:ImageButton ID="btnOcultarPesquisarCampo6" runat="server" ImageUrl="~/Imagens/ocultar.gif" AlternateText="Ocultar lista" Visible="false" />
        <asp:ImageButton ID="Pesquisar6" runat="server" ImageUrl="~/Imagens/pesquisar.gif" AlternateText="Pesquisar" Visible="false" />
    </div>
    <div>
        <asp:ImageButton ID="lnkInserir" runat="server" ImageUrl="~/Imagens/novo.gif" AlternateText="Inserir movimento" />
        <asp:ImageButton ID="btnImportarPrevisao" runat="server" ImageUrl="~/Imagens/importar.gif" AlternateText="Importar previsão do ano anterior" />
        <asp:ImageButton ID="btnMovimentos" runat="server" ImageUrl="~/Imagens/movimentos.gif" AlternateText="Movimentos" Visible="false" />
        <asp:ImageButton ID="btnTabelasAuxiliares" runat="server" ImageUrl="~/Imagens/tabelas.gif" AlternateText="Filtros" />
        <asp:ImageButton ID="btnImprimir" runat="server" ImageUrl="~/Imagens/imprimir.gif" AlternateText="Imprimir" />
    </div>
    <asp:Label ID="lblMsg" runat="server" EnableViewState="false" />
    <asp:Label ID="lblFiltroContador" runat="server" Visible="false" />
    <asp:Label ID="lblAccao" runat="server" Visible="false" />
    <asp:Label ID="lblDataInicioAno" runat="server" Visible="false" />
    <asp:Label ID="lblDataFimAno" runat="server" Visible="false" />
    <asp:Label ID="lblAno" runat="server" Visible="false" />
    <asp:Label ID="lblTipo" runat="server" Visible="false" />
    <asp:Label ID="lblTipoMovimento" runat="server" Visible="false" />
    <asp:Label ID="lblOrigemDados" runat="server" Visible="false" />
    <asp:Label ID="lblPagamentosAnual2" runat="server" Visible="false" />

    <asp:Panel ID="pnlEdit" runat="server" Visible="false">
        <asp:Label ID="TituloEditarDados" runat="server" Text="Movimento" />
        <div>
            <asp:Label ID="RotuloData" runat="server" AssociatedControlID="txtData" Text="Data:" />
            <asp:TextBox ID="txtData" runat="server" />
        </div>
        <div>
            <asp:Label ID="RotuloCodigoMaterialDescricao" runat="server" AssociatedControlID="cboCodigoMaterialDescricao" Text="Descrição:" />
            <asp:DropDownList ID="cboCodigoMaterialDescricao" runat="server" AutoPostBack="true" />
            <asp:ImageButton ID="btnCodigoMaterialDescricao" runat="server" ImageUrl="~/Imagens/novo.gif" AlternateText="Nova descrição" Visible="false" />
            <asp:TextBox ID="txtCodigoMaterialDescricao" runat="server" Visible="false" />
            <asp:ImageButton ID="btnNovoCodigoMaterialDescricaoGravar" runat="server" ImageUrl="~/Imagens/gravar.gif" AlternateText="Gravar descrição" Visible="false" />
        </div>
        <div>
            <asp:Label ID="RotuloCondomino" runat="server" AssociatedControlID="cboNumeroEmpregado" Text="Condómino:" />
            <asp:DropDownList ID="cboNumeroEmpregado" runat="server" />
        </div>
        <div>
            <asp:Label ID="RotuloDespesa" runat="server" AssociatedControlID="txtDespesa" Text="Despesa:" />
            <asp:TextBox ID="txtDespesa" runat="server" />
            <asp:Label ID="RotuloReceita" runat="server" AssociatedControlID="txtReceita" Text="Receita:" />
            <asp:TextBox ID="txtReceita" runat="server" />
            <asp:Label ID="RotuloPagamentosAnual" runat="server" AssociatedControlID="txtPagamentosAnual" Text="Anual:" Visible="false" />
            <asp:TextBox ID="txtPagamentosAnual" runat="server" Visible="false" />
            <asp:Label ID="RotuloPagamentosAnualTotal" runat="server" AssociatedControlID="txtPagamentosAnualTotal" Text="Total:" Visible="false" />
            <asp:TextBox ID="txtPagamentosAnualTotal" runat="server" Visible="false" />
        </div>
        <div>
            <asp:Label ID="RotuloInserir" runat="server" Text="Inserir" />
            <asp:ImageButton ID="btnNovoRegisto" runat="server" ImageUrl="~/Imagens/novo.gif" AlternateText="Inserir" />
            <asp:Label ID="RotuloAlterar" runat="server" Text="Alterar" />
            <asp:ImageButton ID="btnAlterarRegisto" runat="server" ImageUrl="~/Imagens/gravar.gif" AlternateText="Alterar" />
            <asp:LinkButton ID="lnkCancelar" runat="server" Text="Cancelar" />
        </div>
        <asp:GridView ID="grdDadosEdit" runat="server" AutoGenerateColumns="false">
            <Columns>
                <asp:TemplateField>
                    <ItemTemplate>
                        <asp:LinkButton ID="lnkSeleccionar" runat="server" CommandName="Select" Text="Editar" />
                        <asp:LinkButton ID="lnkEliminar" runat="server" CommandName="Delete" Text="Eliminar" />
                        <asp:ImageButton ID="btnPdfAta" runat="server" ImageUrl="~/Imagens/pdf.gif" AlternateText="Ata" OnClick="btnPdfAta_Click" />
                        <asp:ImageButton ID="btnPdfConvocatoria" runat="server" ImageUrl="~/Imagens/pdf.gif" AlternateText="Convocatória" OnClick="btnPdfConvocatoria_Click" />
                        <asp:ImageButton ID="btnPdfRelatorio" runat="server" ImageUrl="~/Imagens/pdf.gif" AlternateText="Relatório" OnClick="btnPdfRelatorio_Click" />
                    </ItemTemplate>
                </asp:TemplateField>
                <asp:BoundField DataField="Data" HeaderText="Data" />
                <asp:BoundField DataField="Descricao" HeaderText="Descrição" />
                <asp:BoundField DataField="Despesa" HeaderText="Despesa" />
                <asp:BoundField DataField="Receita" HeaderText="Receita" />
                <asp:BoundField DataField="Saldo" HeaderText="Saldo" />
                <asp:BoundField DataField="Movimento" />
                <asp:BoundField DataField="Contador" />
                <asp:BoundField DataField="CodigoMaterial" />
                <asp:BoundField DataField="Ordem" />
                <asp:BoundField DataField="Ano" />
                <asp:BoundField DataField="Tipo" />
                <asp:BoundField DataField="IdObjecto" />
                <asp:BoundField DataField="NumeroEmpregado" />
            </Columns>
        </asp:GridView>
    </asp:Panel>

    <asp:Panel ID="pnlTabelasAuxiliares" runat="server" Visible="false">
        <div>
            <asp:Label ID="RotuloTabela" runat="server" AssociatedControlID="cboTabela" Text="Tabela:" />
            <asp:DropDownList ID="cboTabela" runat="server" />
        </div>
        <div>
            <asp:Label ID="RotuloCodigoTabelaAuxiliar" runat="server" AssociatedControlID="txtTabelaAuxiliarCodigo" Text="Código:" />
            <asp:TextBox ID="txtTabelaAuxiliarCodigo" runat="server" />
            <asp:Label ID="RotuloNumero" runat="server" AssociatedControlID="txtNumero" Text="Número:" />
            <asp:TextBox ID="txtNumero" runat="server" />
            <asp:Label ID="RotuloDescricao" runat="server" AssociatedControlID="txtDescricaoTabelaAuxiliar" Text="Descrição:" />
            <asp:TextBox ID="txtDescricaoTabelaAuxiliar" runat="server" />
            <asp:Label ID="RotuloOrdenacao" runat="server" AssociatedControlID="cboCampo1Ordenacao" Text="Ordenação:" />
            <asp:DropDownList ID="cboCampo1Ordenacao" runat="server" />
        </div>
        <div>
            <asp:LinkButton ID="lnkTabelaAuxiliarGravar" runat="server" Text="Gravar" />
            <asp:ImageButton ID="btnTabelaAuxiliarNovoFiltro" runat="server" ImageUrl="~/Imagens/novo.gif" AlternateText="Novo filtro" />
            <asp:ImageButton ID="btnTabelaAuxiliarAlterarFiltro" runat="server" ImageUrl="~/Imagens/gravar.gif" AlternateText="Alterar filtro" />
            <asp:LinkButton ID="lnkTabelaAuxiliarSair" runat="server" Text="Sair" />
        </div>
        <asp:GridView ID="grdDadosTabelasAuxiliares" runat="server" AllowPaging="true">
            <Columns>
                <asp:CommandField ShowSelectButton="true" ShowDeleteButton="true" />
            </Columns>
        </asp:GridView>
        <asp:GridView ID="grdDadosOpcoesFiltros" runat="server" AutoGenerateColumns="false">
            <Columns>
                <asp:CommandField ShowSelectButton="true" ShowDeleteButton="true" />
                <asp:BoundField DataField="Descricao" HeaderText="Filtro" />
                <asp:TemplateField HeaderText="Activo">
                    <ItemTemplate>
                        <asp:CheckBox ID="chkFiltroActivo" runat="server" AutoPostBack="true" OnCheckedChanged="chkFiltroActivo_Clicked" />
                    </ItemTemplate>
                </asp:TemplateField>
                <asp:BoundField DataField="Filtro" />
                <asp:BoundField DataField="Activo" />
            </Columns>
        </asp:GridView>
        <div>
            <asp:Label ID="RotuloContador" runat="server" AssociatedControlID="txtContador" Text="Ordem:" />
            <asp:TextBox ID="txtContador" runat="server" />
            <asp:TextBox ID="txtParenteses1" runat="server" ToolTip="(" />
            <asp:Label ID="RotulocboCamposOpcoesFiltros" runat="server" AssociatedControlID="cboCamposOpcoesFiltros" Text="Campo:" />
            <asp:DropDownList ID="cboCamposOpcoesFiltros" runat="server" />
            <asp:Label ID="RotuloOperador" runat="server" AssociatedControlID="cboOperadores" Text="Operador:" />
            <asp:DropDownList ID="cboOperadores" runat="server" />
            <asp:Label ID="RotuloValorOpcoesFiltros" runat="server" AssociatedControlID="txtValorOpcoesFiltros" Text="Valor:" />
            <asp:TextBox ID="txtValorOpcoesFiltros" runat="server" />
            <asp:TextBox ID="txtParenteses2" runat="server" ToolTip=")" />
            <asp:Label ID="RotuloCondicao" runat="server" AssociatedControlID="cboCondicao" Text="Condição:" />
            <asp:DropDownList ID="cboCondicao" runat="server" />
            <asp:ImageButton ID="btnNovoCampo" runat="server" ImageUrl="~/Imagens/novo.gif" AlternateText="Nova linha" />
            <asp:ImageButton ID="btnAlterarCampo" runat="server" ImageUrl="~/Imagens/gravar.gif" AlternateText="Alterar linha" />
        </div>
        <asp:GridView ID="grdDadosOpcoesFiltrosCampos" runat="server" AutoGenerateColumns="false">
            <Columns>
                <asp:CommandField ShowSelectButton="true" ShowDeleteButton="true" />
                <asp:BoundField DataField="Contador" HeaderText="Ordem" />
                <asp:TemplateField HeaderText="Campo">
                    <ItemTemplate>
                        <asp:DropDownList ID="dropOpcoesCampos" runat="server" AutoPostBack="true" OnLoad="dropOpcoesCampos_Load" OnSelectedIndexChanged="dropOpcoesCampos_SelectedIndexChanged" />
                    </ItemTemplate>
                </asp:TemplateField>
                <asp:TemplateField HeaderText="Operador">
                    <ItemTemplate>
                        <asp:DropDownList ID="DropOperacao" runat="server" AutoPostBack="true" OnLoad="dropOperacao_Load" OnSelectedIndexChanged="dropOperacao_SelectedIndexChanged" />
                    </ItemTemplate>
                </asp:TemplateField>
                <asp:BoundField DataField="Valor" HeaderText="Valor" />
                <asp:TemplateField HeaderText="Condição">
                    <ItemTemplate>
                        <asp:DropDownList ID="DropConjuncao" runat="server" AutoPostBack="true" OnLoad="dropConjuncao_Load" OnSelectedIndexChanged="dropConjuncao_SelectedIndexChanged" />
                    </ItemTemplate>
                </asp:TemplateField>
                <asp:BoundField DataField="Tipo" />
                <asp:BoundField DataField="Condicao" />
                <asp:BoundField DataField="Conjuncao" />
                <asp:BoundField DataField="Campo" />
                <asp:BoundField DataField="Filtro2" />
                <asp:BoundField DataField="Opcao2" />
                <asp:BoundField DataField="Campo2" />
                <asp:BoundField DataField="Contador2" />
            </Columns>
        </asp:GridView>
    </asp:Panel>

    <asp:Panel ID="pnlDados" runat="server">
        <h3><asp:Label ID="lblTituloRelatorio" runat="server" Text="Relatório anual" /> <asp:Label ID="lblAnoRelatorio" runat="server" /></h3>
        <asp:GridView ID="grdDadosRelatorio" runat="server" AutoGenerateColumns="false">
            <Columns>
                <asp:TemplateField>
                    <ItemTemplate>
                        <asp:ImageButton ID="btnEditarMovimento" runat="server" ImageUrl="~/Imagens/editar.gif" AlternateText="Editar" OnClick="btnEditarMovimento_Click" />
                        <asp:ImageButton ID="btnEliminarMovimento" runat="server" ImageUrl="~/Imagens/eliminar.gif" AlternateText="Eliminar" OnClick="btnEliminarMovimento_Click" />
                    </ItemTemplate>
                </asp:TemplateField>
                <asp:BoundField DataField="Descricao" HeaderText="Descrição" />
                <asp:BoundField DataField="Totais" />
                <asp:BoundField DataField="Despesa" HeaderText="Despesa" />
                <asp:BoundField DataField="Receita" HeaderText="Receita" />
                <asp:BoundField DataField="Tipo" />
                <asp:BoundField DataField="TipoMovimento" />
                <asp:BoundField DataField="CodigoMaterial" />
                <asp:BoundField DataField="Data" />
            </Columns>
        </asp:GridView>
        <asp:GridView ID="grdDadosContaPrazo" runat="server" AutoGenerateColumns="false">
            <Columns>
                <asp:CommandField ShowSelectButton="true" SelectText="Editar" ShowDeleteButton="true" DeleteText="Eliminar" />
                <asp:BoundField DataField="Descricao" HeaderText="Contas a prazo" />
                <asp:BoundField DataField="Receita" HeaderText="Valor" />
                <asp:BoundField DataField="Data" />
                <asp:BoundField DataField="Codigo" />
            </Columns>
        </asp:GridView>
        <h3><asp:Label ID="lblTituloPrevisao" runat="server" Text="Previsão" /> <asp:Label ID="lblAnoPrevisao" runat="server" /></h3>
        <asp:GridView ID="grdDadosPrevisao" runat="server" AutoGenerateColumns="false">
            <Columns>
                <asp:CommandField ShowSelectButton="true" SelectText="Editar" ShowDeleteButton="true" DeleteText="Eliminar" />
                <asp:BoundField DataField="Descricao" HeaderText="Descrição" />
                <asp:BoundField DataField="Totais" />
                <asp:BoundField DataField="Despesa" HeaderText="Despesa" />
                <asp:BoundField DataField="Receita" HeaderText="Receita" />
                <asp:BoundField DataField="Tipo" />
                <asp:BoundField DataField="Codigo" />
                <asp:BoundField DataField="Data" />
            </Columns>
        </asp:GridView>
        <asp:GridView ID="grdDadosPagamentos" runat="server" AutoGenerateColumns="false">
            <Columns>
                <asp:TemplateField>
                    <ItemTemplate>
                        <asp:ImageButton ID="btnPagamentosEditarMovimento" runat="server" CommandName="Select" ImageUrl="~/Imagens/editar.gif" AlternateText="Editar" OnClick="btnPagamentosEditarMovimento_Click" />
                        <asp:ImageButton ID="btnPagamentosEliminarMovimento" runat="server" ImageUrl="~/Imagens/eliminar.gif" AlternateText="Eliminar" OnClick="btnPagamentosEliminarMovimento_Click" />
                    </ItemTemplate>
                </asp:TemplateField>
                <asp:BoundField DataField="Descricao" HeaderText="Pagamentos" />
                <asp:BoundField DataField="Anual" HeaderText="Anual" />
                <asp:BoundField DataField="Prestacao" HeaderText="Prestação" />
                <asp:BoundField DataField="Codigo" />
                <asp:BoundField DataField="Data" />
            </Columns>
        </asp:GridView>
    </asp:Panel>
</form>
</body>
</html>
