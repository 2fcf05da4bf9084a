/*
 * Shows either the card-to-employee table (ConversaoNumCartaoNumEmp joined to Pessoal) or the
 * fingerprint and face table (QryDigitais) in one of two grids, narrowed by a saved filter the
 * user picks and fills in. Page_Load checks permissions and, only on the first request, fills the
 * filter and clock lists, shows the filter's prompt boxes and loads the card grid. Both grid
 * loaders call LerFiltro, which turns the selected filter and its six boxes into a condition kept
 * in lblSqlFiltro, and append that condition to their SELECT. A filter change only sets lblAccao,
 * and Page_PreRender then reloads whichever grid is visible.
 */
using System;
using System.Data;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Drawing;
using Microsoft.VisualBasic;
using LordaVex.DAL.OLEDB;

public partial class PessoalDadosRelogio : System.Web.UI.Page
{
    /// <summary>
    /// lblAccao passes a pending action from an event handler to Page_PreRender, and lblSqlFiltro
    /// holds the condition last built by LerFiltro; both keep their text across postbacks.
    /// </summary>
    protected Label lblMsg, lblAccao, lblEsta_Opcao, lblFiltroContador, lblSqlFiltro, lblIdRelogio, lblMsgRelogio;
    protected Label LabelValor1, LabelValor2, LabelValor3, LabelValor4, LabelValor5, LabelValor6;
    protected DropDownList txtFiltro, cboCampoAlterarDePara, cboRelogios;
    protected TextBox txtFiltroValor1, txtFiltroValor2, txtFiltroValor3, txtFiltroValor4, txtFiltroValor5, txtFiltroValor6;
    protected TextBox txtAlterarDe, TxtAlterarPara, txtRelogioNumero, txtRelogioIP;
    protected ImageButton btnEditPesquisaCampo4, btnEditPesquisaCampo5, btnEditPesquisaCampo6, lnkEliminarBloco, btnRelogioLer;
    protected ImageButton btnImportacaoDados, btnDigitaisFacesRelogio, btnPessoal, btnTabelasAuxiliares, btnOpenOffice, btnExcel, btnWord;
    protected LinkButton lnkAlterardePara, lnkTabelaAuxiliarSair, lnkConfirmarEliminacao, lnkCancelarEliminacao, lnkConfirmarAlterarDePara;
    protected LinkButton lnkConfirmarLerRelogio, lnkCancelarLerRelogio, lnkConfirmarEnvioRelogio, lnkCancelarEnvioRelogio, lnkConfirmarEliminardoRelogio, lnkCancelarEliminardoRelogio;
    protected Panel pnlOpcoesRodape, pnlTabelasAuxiliares, pnlOpcoesCampos, pnlEditAlterarDePara, pnlRelogiosConfiguracao, pnlRelogioEdit;
    protected GridView grdDados, grdDadosDigitaisFaces, grdOpcoesCampos;

    /// <summary>
    /// The option number that keys the permission check, the OpcoesFiltros list and the
    /// OpcoesCampos rows for this page.
    /// </summary>
    public int intEsta_Opcao = 15;
    public bool AlteracoesBlocoVisivel = true;

    private LordaVex.Classes.login login = new LordaVex.Classes.login();
    private LordaVex.Classes.Permissoes permissoes = new LordaVex.Classes.Permissoes();

    protected void Page_Load(object sender, EventArgs e)
    {
        int intFiltro = 0;

        // The login must be read and handed to permissoes before any VerificaPermissao call;
        // Executar and Alterar are read further down, after the call for this page's option.
        login.getLogin("");
        permissoes.Login = login;
        permissoes.VerificaPermissao(intEsta_Opcao, "");
        // The export buttons are governed by separate option numbers (100 for Excel and
        // OpenOffice, 102 for Word), not by this page's option.
        btnExcel.Visible = permissoes.VerificaPermissao(100, "Ler");
        btnOpenOffice.Visible = permissoes.VerificaPermissao(100, "Ler");
        btnWord.Visible = permissoes.VerificaPermissao(102, "Ler");

        // Hidden at the start of every request so only this request's messages show;
        // MsgSemRegistos relies on this to tell whether an earlier message is already up.
        lblMsg.Visible = false;

        if (!Page.IsPostBack)
        {
            if (permissoes.Executar == true)
            {
                lblEsta_Opcao.Text = Convert.ToString(intEsta_Opcao);

                //Filtros
                txtFiltro.DataValueField = "Filtro";
                txtFiltro.DataTextField = "Descricao";
                // Lists filters flagged for the web, for this option, that are either shared
                // (NumeroEmpregado null) or belong to the logged-in employee.
                txtFiltro.DataSource = LigacaoFastOLEDB.FastExecReader("SELECT Filtro, Descricao FROM OpcoesFiltros WHERE Web <> 0 And Opcao=@Opcao And (NumeroEmpregado Is Null Or NumeroEmpregado=@Numero) Order By OpcoesFiltros.NumeroEmpregado DESC, FiltroDefault, OpcoesFiltros.Filtro", "@Opcao", intEsta_Opcao, "@Numero", login.NumeroEmpregado);
                txtFiltro.DataBind();
                if (txtFiltro.Items.Count > 0)
                {
                    // After binding, txtFiltro.Text is the first listed filter; Val and rounding
                    // turn a value such as "7" into 7, which FiltroFefault turns into the filter
                    // to select.
                    intFiltro = LordaVex.FuncoesWeb.FiltroFefault((int)Math.Round(Conversion.Val(txtFiltro.Text)), intEsta_Opcao);
                    txtFiltro.SelectedValue = Convert.ToString(intFiltro);
                    // The prompt boxes must be set up before CarregaGrelha, because LerFiltro
                    // reads their values.
                    imputFiltro(intFiltro, intEsta_Opcao);
                }

                //Relógios
                cboRelogios.DataValueField = "TipoRelogio";
                cboRelogios.DataTextField = "Descricao";
                cboRelogios.DataSource = LigacaoFastOLEDB.FastExecReader("Select sisConfiguracaoRelogios.TipoRelogio, sisConfiguracaoRelogios.Descricao From sisConfiguracaoRelogios Order By sisConfiguracaoRelogios.Relogio");
                cboRelogios.DataBind();

                // Employee number 0 adds no employee condition, so the whole filtered table is
                // loaded.
                CarregaGrelha(0, false);
                OcultarActivarBotoes(false);
                // The panel follows the link's visibility as it stands after OcultarActivarBotoes.
                pnlEditAlterarDePara.Visible = lnkAlterardePara.Visible;
                pnlOpcoesCampos.Visible = permissoes.Alterar;
                OpcoesFiltrosCamposEdicao(true, permissoes.Alterar, intFiltro);
            }
            else
            {
                lblMsg.ForeColor = Color.Blue;
                lblMsg.Text = "Aviso: Não tem permissão para executar esta opção.";
                lblMsg.Visible = true;
            }
        }
    }

    protected void Page_PreRender(object sender, EventArgs e)
    {
        //Dados lidos do relógio, filtro escolhido
        if (lblAccao.Text == "CarregaGrelha")
        {
            lblAccao.Text = "";
            if (grdDados.Visible == true)
            {
                CarregaGrelha(0, false);
            }
            else
            {
                CarregaGrelhaDigitaisFaces(0, false);
            }
        }
        // Runs every request after the event handlers, so the configuration panel and the edit
        // panel are never shown together.
        pnlRelogiosConfiguracao.Visible = !pnlRelogioEdit.Visible;
    }

    /// <summary>
    /// Rebuilds the six prompt slots for the filter and always returns an empty string. Example: a
    /// filter whose rows 1 and 3 have Valor "?" shows boxes 1 and 3 with their stored ValorFiltro
    /// and leaves box 2 hidden; rows past the sixth are ignored. Only slots 4 to 6 have a
    /// search/edit button.
    /// </summary>
    public string imputFiltro(int Filtro, int intEsta_Opcao)
    {
        DataTable tblFiltros = LigacaoFastOLEDB.FastExecReader(LordaVex.FuncoesWeb.CriaSqlFiltro(Filtro));
        TextBox[] txtFiltroValor = { txtFiltroValor1, txtFiltroValor2, txtFiltroValor3, txtFiltroValor4, txtFiltroValor5, txtFiltroValor6 };
        Label[] LabelValor = { LabelValor1, LabelValor2, LabelValor3, LabelValor4, LabelValor5, LabelValor6 };
        // The first three entries are null, so every use of this array is guarded by J >= 4.
        ImageButton[] btnEditPesquisaCampo = { null, null, null, btnEditPesquisaCampo4, btnEditPesquisaCampo5, btnEditPesquisaCampo6 };
        DataRow linha;
        string strPesquisarCampo;
        int J;

        // With an empty filter the earlier boxes are left as they were, since the hiding loop
        // below is not reached.
        if (tblFiltros.Rows.Count == 0)
        {
            lblMsg.Text = "O filtro não tem nenhuma linha.";
            lblMsg.Visible = true;
            return "";
        }
        // Rebuilt from empty; FiltroContador appends each prompted row's slot and Contador.
        lblFiltroContador.Text = "";
        for (J = 1; J <= 6; J++)
        {
            txtFiltroValor[J - 1].Visible = false;
            LabelValor[J - 1].Visible = false;
            if (J >= 4) btnEditPesquisaCampo[J - 1].Visible = false;
        }
        //Só as linhas com valor "?" pedem o valor, na caixa da sua posição
        for (J = 1; J <= tblFiltros.Rows.Count && J <= 6; J++)
        {
            linha = tblFiltros.Rows[J - 1];
            if (linha["Valor"] + "" == "?")
            {
                txtFiltroValor[J - 1].Visible = true;
                txtFiltroValor[J - 1].Text = linha["ValorFiltro"] + "";
                LabelValor[J - 1].Visible = true;
                LabelValor[J - 1].Text = linha["Descricao"] + " " + linha["DescricaoOperador"] + ":";
                lblFiltroContador.Text = LordaVex.FuncoesWeb.FiltroContador(lblFiltroContador.Text, J, Convert.ToInt32(linha["Contador"]));
                if (J >= 4)
                {
                    // Looks up the row for this filter, its Contador and the session's employee
                    // number, with "0" when nothing is found.
                    strPesquisarCampo = LordaVex.FuncoesWeb.LerCampoTabela("OpcoesFiltrosLinhasValores", "PesquisarCampo", "OpcoesFiltrosLinhasValores.Filtro = " + Filtro + " And OpcoesFiltrosLinhasValores.Contador=" + linha["Contador"] + " And OpcoesFiltrosLinhasValores.NumeroEmpregado=" + HttpContext.Current.Session["NumeroEmpregado"], "0");
                    btnEditPesquisaCampo[J - 1].Visible = true;
                    // "-1" gives "Pesquisar"; any other value, including the "0" default, gives
                    // "Editar".
                    btnEditPesquisaCampo[J - 1].AlternateText = strPesquisarCampo == "-1" ? "Pesquisar" : "Editar";
                }
            }
        }
        return "";
    }

    /// <summary>
    /// Binds the OpcoesCampos rows of this page's option, sorted by Campo, only when the grid is to
    /// be visible; otherwise the grid is just hidden.
    /// </summary>
    protected void OpcoesFiltrosCamposEdicao(bool blnNovoRegisto, bool blnVisivel, int intFiltro)
    {
        //Campos da opção: mostrar / ocultar colunas da grelha
        grdOpcoesCampos.Visible = blnVisivel;
        if (blnVisivel == true)
        {
            grdOpcoesCampos.DataSource = LigacaoFastOLEDB.FastExecReader("Select OpcoesCampos.Ocultar, OpcoesCampos.Descricao, OpcoesCampos.Campo From OpcoesCampos Where OpcoesCampos.Opcao=@Opcao Order By OpcoesCampos.Campo", "@Opcao", intEsta_Opcao);
            grdOpcoesCampos.DataBind();
        }
    }

    /// <summary>
    /// LerFiltro runs first so the condition reflects the current boxes; "Where 1=1" lets each
    /// optional condition start with " And ". Any exception is shown in red in lblMsg instead of
    /// propagating.
    /// </summary>
    private void CarregaGrelha(long lngNumeroEmpregado, bool blnPesquisar)
    {
        LigacaoOLEDB ligacao = new LigacaoOLEDB();
        DataTable dados = new DataTable();
        DataTable tblOcultar;
        string strSqlSelect;

        try
        {
            LerFiltro();
            strSqlSelect = "Select ConversaoNumCartaoNumEmp.NumeroCartaoPonto, ConversaoNumCartaoNumEmp.NumeroEmpregado, Pessoal.Nome, ConversaoNumCartaoNumEmp.TipoUtilizador, ConversaoNumCartaoNumEmp.Activo, ConversaoNumCartaoNumEmp.SincronizarDados, Pessoal.CentroCusto, ConversaoNumCartaoNumEmp.NumeroRelogio" +
                " From ConversaoNumCartaoNumEmp Left Join Pessoal On Pessoal.NumeroEmpregado = ConversaoNumCartaoNumEmp.NumeroEmpregado Where 1=1";
            if (lngNumeroEmpregado != 0) strSqlSelect += " And ConversaoNumCartaoNumEmp.NumeroEmpregado=@Numero";
            if (lblSqlFiltro.Text != "") strSqlSelect += " And " + lblSqlFiltro.Text;
            strSqlSelect += " Order By ConversaoNumCartaoNumEmp.NumeroEmpregado, ConversaoNumCartaoNumEmp.NumeroCartaoPonto";

            ligacao.DefinirComando(strSqlSelect, "@Numero", lngNumeroEmpregado);
            ligacao.DataAdapter.Fill(dados);
            grdDados.DataSource = dados;
            grdDados.DataBind();

            //Colunas ocultas (OpcoesCampos.Ocultar): só as células, a linha guarda os valores que a eliminação lê
            tblOcultar = LigacaoFastOLEDB.FastExecReader("Select OpcoesCampos.Campo From OpcoesCampos Where OpcoesCampos.Opcao=@Opcao And OpcoesCampos.Ocultar<>0", "@Opcao", intEsta_Opcao);
            for (int i = 0; i < grdDados.Columns.Count; i++)
            {
                BoundField coluna = grdDados.Columns[i] as BoundField;
                // Only BoundField columns are checked, and only when the grid has a header row. A
                // Campo matches either the bare field or a qualified name ending in it, so
                // "Pessoal.Nome" hides the column bound to "Nome".
                if (coluna != null && grdDados.HeaderRow != null && tblOcultar.Select("Campo='" + coluna.DataField + "' Or Campo Like '%." + coluna.DataField + "'").Length > 0)
                {
                    grdDados.HeaderRow.Cells[i].Visible = false;
                    foreach (GridViewRow linha in grdDados.Rows) linha.Cells[i].Visible = false;
                }
            }
            // Reached only when loading succeeded, so the no-records notice never replaces an
            // error.
            MsgSemRegistos(dados);
        }
        catch (Exception ex)
        {
            lblMsg.ForeColor = Color.Red;
            lblMsg.Text = "Erro: " + ex.Message;
            lblMsg.Visible = true;
        }
    }

    /// <summary>
    /// Same steps as CarregaGrelha on QryDigitais, sorted by employee and Indice, without the
    /// hidden-column pass.
    /// </summary>
    private void CarregaGrelhaDigitaisFaces(long lngNumeroEmpregado, bool blnPesquisar)
    {
        LigacaoOLEDB ligacao = new LigacaoOLEDB();
        DataTable dados = new DataTable();
        string strSqlSelect;

        try
        {
            LerFiltro();
            strSqlSelect = "Select QryDigitais.IdObjecto, QryDigitais.NumeroEmpregado, QryDigitais.Nome, QryDigitais.Indice, QryDigitais.Data" +
                " From QryDigitais Left Join Pessoal On Pessoal.NumeroEmpregado = QryDigitais.NumeroEmpregado Where 1=1";
            if (lngNumeroEmpregado != 0) strSqlSelect += " And QryDigitais.NumeroEmpregado=@Numero";
            if (lblSqlFiltro.Text != "") strSqlSelect += " And " + lblSqlFiltro.Text;
            strSqlSelect += " Order By QryDigitais.NumeroEmpregado, QryDigitais.Indice";

            ligacao.DefinirComando(strSqlSelect, "@Numero", lngNumeroEmpregado);
            ligacao.DataAdapter.Fill(dados);
            grdDadosDigitaisFaces.DataSource = dados;
            grdDadosDigitaisFaces.DataBind();
            MsgSemRegistos(dados);
        }
        catch (Exception ex)
        {
            lblMsg.ForeColor = Color.Red;
            lblMsg.Text = "Erro: " + ex.Message;
            lblMsg.Visible = true;
        }
    }

    //Filtro seleccionado, em lblSqlFiltro
    private void LerFiltro()
    {
        string strValoresInfo = "";
        // Cleared first, so with no filter selected both grid loaders add no condition; all six
        // boxes are passed, hidden or not, and the info text returned by reference is discarded.
        lblSqlFiltro.Text = "";
        if (txtFiltro.Text != "")
        {
            lblSqlFiltro.Text = LordaVex.FuncoesWeb.lerfiltroSeleccionadoPessoal(Convert.ToInt32(txtFiltro.Text), txtFiltroValor1.Text, txtFiltroValor2.Text, txtFiltroValor3.Text, txtFiltroValor4.Text, txtFiltroValor5.Text, txtFiltroValor6.Text, ref strValoresInfo);
        }
    }

    private void MsgSemRegistos(DataTable dados)
    {
        // Only when no other message is already visible, so an error or permission notice is not
        // overwritten.
        if (dados.Rows.Count == 0 && lblMsg.Visible == false)
        {
            lblMsg.ForeColor = Color.Blue;
            lblMsg.Text = "Não existem registos para o filtro indicado";
            lblMsg.Visible = true;
        }
    }

    protected void txtFiltro_SelectedIndexChanged(object sender, EventArgs e)
    {
        imputFiltro(Convert.ToInt32(txtFiltro.Text), intEsta_Opcao);
        // The grid is not reloaded here; Page_PreRender does it after all handlers, choosing the
        // grid that is visible by then.
        lblAccao.Text = "CarregaGrelha";
    }

    protected void lnkAlterardePara_Click(object sender, EventArgs e)
    {
        pnlEditAlterarDePara.Visible = true;
    }

    protected void btnDigitaisFacesRelogio_Click(object sender, ImageClickEventArgs e)
    {
        // Visibility is switched before loading so a later Page_PreRender reload targets this
        // grid.
        grdDados.Visible = false;
        grdDadosDigitaisFaces.Visible = true;
        CarregaGrelhaDigitaisFaces(0, false);
    }

    protected void btnPessoal_Click(object sender, ImageClickEventArgs e)
    {
        // Switches back to the card grid; this visibility also decides what Page_PreRender reloads
        // after a filter change.
        grdDadosDigitaisFaces.Visible = false;
        grdDados.Visible = true;
        CarregaGrelha(0, false);
    }
}
