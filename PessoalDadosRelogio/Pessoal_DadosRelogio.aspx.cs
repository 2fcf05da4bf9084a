/*
 * Manages rows of ConversaoNumCartaoNumEmp, which pair a NumeroCartaoPonto with a NumeroEmpregado,
 * along with the images behind the digitais/faces grid, and reads data from a clock. Each handler
 * builds SQL text, runs it through LigacaoFastOLEDB, then reloads whichever grid is visible,
 * grdDados or grdDadosDigitaisFaces. The label lblAccao carries state between postbacks: a card
 * number awaiting a second delete click, a filter WHERE clause awaiting confirmation, or a marker
 * after a clock read. Destructive actions take two clicks: the first arms a confirmation and a
 * later one acts on what lblAccao holds. A clock read logs a sisEventos row, starts the read, then
 * polls that row's Status for up to about 180 seconds.
 */
using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Data.OleDb;
using System.Drawing;
using Microsoft.VisualBasic;
using LordaVex.DAL.OLEDB;
using LordaVex;

public partial class PessoalDadosRelogio : System.Web.UI.Page
{
    /// <summary>
    /// These three handlers differ only in the field position they pass (4, 5 or 6), which
    /// AlterarOrdenacaoPesquisa uses as a 1-based index into the semicolon list in
    /// lblFiltroContador.
    /// </summary>
    protected void btnEditPesquisaCampo4_Click(object sender, ImageClickEventArgs e)
    {
        AlterarOrdenacaoPesquisa(4);
    }

    protected void btnEditPesquisaCampo5_Click(object sender, ImageClickEventArgs e)
    {
        AlterarOrdenacaoPesquisa(5);
    }

    protected void btnEditPesquisaCampo6_Click(object sender, ImageClickEventArgs e)
    {
        AlterarOrdenacaoPesquisa(6);
    }

    /// <summary>
    /// Flips PesquisarCampo on one filter row owned by the session's employee, then reloads the
    /// filter through imputFiltro with the filter number and the option held in lblEsta_Opcao.
    /// </summary>
    protected void AlterarOrdenacaoPesquisa(int intNumeroCampo)
    {
        int intAlterarOrdenacao;
        long lngRegistosAfectados;
        string strSql;
        // With a semicolon list the field number selects an entry, e.g. "11;12;13;14;15;16" with
        // field 5 reads Split index 4 and gives Contador 15. Without a semicolon the whole text is
        // used whatever the field. Val reads a leading number, so text with no number gives 0
        // rather than throwing.
        if (Strings.InStr(lblFiltroContador.Text, ";", Microsoft.VisualBasic.CompareMethod.Binary) > 0)
        {
            intAlterarOrdenacao = (int)Math.Round(Conversion.Val(lblFiltroContador.Text.Split(';')[intNumeroCampo-1]));
        }
        else
        {
            intAlterarOrdenacao = (int)Math.Round(Conversion.Val(lblFiltroContador.Text));
        }
        // The CASE toggles the value: -2 becomes -1, and any other value, including -1 and null,
        // becomes -2. Rows are matched on filter, Contador and the session's NumeroEmpregado
        // together.
        strSql = "Update OpcoesFiltrosLinhasValores " +
            "Set OpcoesFiltrosLinhasValores.PesquisarCampo = " +
            "Case When OpcoesFiltrosLinhasValores.PesquisarCampo=-2 Then -1 else -2 End " +
            "Where " +
            "OpcoesFiltrosLinhasValores.Filtro = " + Convert.ToInt32(txtFiltro.Text) + " And OpcoesFiltrosLinhasValores.Contador=" + intAlterarOrdenacao +
            " And OpcoesFiltrosLinhasValores.NumeroEmpregado=" + HttpContext.Current.Session["NumeroEmpregado"];

        lngRegistosAfectados = LigacaoFastOLEDB.FastExecNonQuery(strSql);

        //* Carregar Pesquisa
        imputFiltro(Convert.ToInt32(txtFiltro.Text), (int)Math.Round(Conversion.Val(lblEsta_Opcao.Text)));
    }
    /// <summary>
    /// Passing true hides the action buttons and the footer panel while an edit panel is open.
    /// Passing false restores only some of them according to permissoes, so lnkEliminarBloco and
    /// the OpenOffice, Excel and Word buttons keep whatever visibility they had.
    /// </summary>
    private void OcultarActivarBotoes(bool blnOcultar)
    {
        if (blnOcultar == true)
        {
            lnkAlterardePara.Visible = false;
            lnkEliminarBloco.Visible = false;
            btnImportacaoDados.Visible = false;
            btnDigitaisFacesRelogio.Visible = false;
            btnPessoal.Visible = false;
            btnTabelasAuxiliares.Visible = false;
            btnOpenOffice.Visible = false;
            btnExcel.Visible = false;
            btnWord.Visible = false;
            pnlOpcoesRodape.Visible = false;
        }
        else
        {
            // The bulk-change link needs both the Alterar permission and AlteracoesBlocoVisivel.
            // The import and auxiliary-table buttons need Inserir.
            lnkAlterardePara.Visible = permissoes.Alterar && AlteracoesBlocoVisivel == true;
            btnImportacaoDados.Visible = permissoes.Inserir;
            btnDigitaisFacesRelogio.Visible = true;
            btnPessoal.Visible = true;
            btnTabelasAuxiliares.Visible = permissoes.Inserir;
            pnlOpcoesRodape.Visible = true;
        }
    }

    /// <summary>
    /// The checkbox sits inside a grid cell, so Parent.Parent reaches its GridViewRow, and the
    /// field name is read from the third cell (index 2). Ticked means shown, so Ocultar is stored
    /// as 0 when ticked and -1 when unticked, for option intEsta_Opcao. Single quotes in the name
    /// are doubled to keep the SQL literal closed.
    /// </summary>
    protected void chkVisualizar_Clicked(System.Object sender, System.EventArgs e)
    {
        GridViewRow gridViewRow = (GridViewRow)((Control)sender).Parent.Parent;
        string strCampo = gridViewRow.Cells[2].Text;
        bool blnOcultar = !((CheckBox)(((Control)sender).FindControl("chkVisualizar"))).Checked;
        LigacaoFastOLEDB.FastExecNonQuery("UPDATE OpcoesCampos SET Ocultar=" + Interaction.IIf(blnOcultar, -1, 0) + " WHERE OpcoesCampos.Opcao =" + intEsta_Opcao + " And OpcoesCampos.Campo='" + strCampo.Replace("'", "''") + "'");
    }

    /// <summary>
    /// After the edit panels close, the main grid is shown again.
    /// </summary>
    protected void lnkTabelaAuxiliarSair_Click(System.Object sender, System.EventArgs e)
    {
        CancelarEdicao();
        grdDados.Visible = true;
    }
    /// <summary>
    /// Closes every edit panel, restores the buttons, and resets the filter-field editing state via
    /// OpcoesFiltrosCamposEdicao(true, false, 0).
    /// </summary>
    private void CancelarEdicao()
    {
        pnlTabelasAuxiliares.Visible = false;
        pnlOpcoesCampos.Visible = false;
        pnlEditAlterarDePara.Visible = false;
        OcultarActivarBotoes(false);
        OpcoesFiltrosCamposEdicao(true, false, 0);
    }

    /// <summary>
    /// Row deletion needs two clicks on the same row when the user holds the Apagar permission.
    /// e.Values[0] is the card number and e.Values[7] the clock number, and both are needed to
    /// match the row being removed. Conversion errors, such as empty values, are caught and shown
    /// in lblMsg.
    /// </summary>
    protected void grdDados_RowDeleting(Object sender, GridViewDeleteEventArgs e)
    {

        long lngNumeroCartaoPonto;
        int intNumeroRelogio;

        try
        {
            if (permissoes.Apagar)
            {
                lngNumeroCartaoPonto = Convert.ToInt64(e.Values[0]);
                intNumeroRelogio = Convert.ToInt32(e.Values[7]);
                // E.g. clicking card 123 while lblAccao holds anything else stores " 123" (Str
                // prefixes a space for non-negative numbers) and returns. Clicking the same card
                // again finds the text equal, clears it and deletes. Clicking another card re-arms
                // on that card instead. A card number of 0 or less skips the confirmation and
                // deletes at once.
                if (lblAccao.Text != Conversion.Str(lngNumeroCartaoPonto) & lngNumeroCartaoPonto > 0)
                {
                    lblAccao.Text = Conversion.Str(lngNumeroCartaoPonto);
                    lblMsg.ForeColor = Color.Red;
                    lblMsg.Text = "Voltar a clicar para eliminar.";
                    lblMsg.Visible = true;
                    return;
                }
                else
                {
                    lblAccao.Text = "";
                    LigacaoFastOLEDB.FastExecNonQuery("Delete From ConversaoNumCartaoNumEmp WHERE ConversaoNumCartaoNumEmp.NumeroCartaoPonto = " + lngNumeroCartaoPonto + " And ConversaoNumCartaoNumEmp.NumeroRelogio=" + intNumeroRelogio);
                    // Reloads the grid so the removed row disappears.
                    CarregaGrelha(0, false);
                }
            }
            else
            {
                lblMsg.ForeColor = Color.Blue;
                lblMsg.Text = "Aviso: Não tem permissão para eliminar dados.";
                lblMsg.Visible = true;
            }




        }
        catch (Exception ex)
        {

            lblMsg.ForeColor = Color.Red;
            lblMsg.Text = "Erro: " + ex.Message;
            lblMsg.Visible = true;
        }

    }
    /// <summary>
    /// First step of deleting every filtered row. It acts only while the confirmation link is
    /// hidden, so repeated clicks do not re-arm it. The current filter WHERE clause is copied into
    /// lblAccao with " Pessoal.NumeroEmpregado " turned into a bare " NumeroEmpregado ", so the
    /// clause can later be applied to ConversaoNumCartaoNumEmp or QryDigitais. With no filter,
    /// nothing is armed and the user is asked to select first.
    /// </summary>
    protected void lnkEliminarBloco_Click(object sender, System.Web.UI.ImageClickEventArgs e)
    {
        try
        {
            if (lnkConfirmarEliminacao.Visible == false)
            {
                if (lblSqlFiltro.Text != "")
                {
                    lblAccao.Text = lblSqlFiltro.Text.Replace(" Pessoal.NumeroEmpregado ", " NumeroEmpregado ");
                    lblMsg.Text = "Confirma eliminar todos os dados seleccionados?";
                    lnkConfirmarEliminacao.Visible = true;
                    lnkCancelarEliminacao.Visible = true;
                }
                else
                {
                    lblMsg.Text = "Seleccionar primeiro os dados a eliminar.";
                }
                lblMsg.ForeColor = Color.Red;
                lblMsg.Visible = true;
            }
        }
        catch (Exception ex)
        {
            lblMsg.ForeColor = Color.Red;
            lblMsg.Text = "Erro: " + ex.Message;
            lblMsg.Visible = true;
        }
    }
    /// <summary>
    /// Applies the clause stored in lblAccao to the table behind the visible grid: it deletes
    /// matching ConversaoNumCartaoNumEmp rows directly, or deletes ObjectosImagens rows whose
    /// IdObjecto QryDigitais returns under that clause. If neither grid is visible, no SQL runs,
    /// yet RegistaAccao still receives the empty string.
    /// </summary>
    protected void lnkConfirmarEliminacao_Click(object sender, System.EventArgs e)
    {
        long lngRegistosAfectados;
        string strSql = "";
        if (lblAccao.Text != "")
        {
            if (grdDados.Visible == true)
            {
                strSql = "Delete From ConversaoNumCartaoNumEmp Where " + lblAccao.Text;
            }
            else if (grdDadosDigitaisFaces.Visible == true)
            {
                strSql = "Delete From ObjectosImagens Where ObjectosImagens.IdObjecto In (Select QryDigitais.IdObjecto From QryDigitais Where " + lblAccao.Text + ")";
            }
            if (strSql != "")
            {
                lngRegistosAfectados = LigacaoFastOLEDB.FastExecNonQuery(strSql);
            }

            LordaVex.FuncoesWeb.RegistaAccao(strSql);
        }
        // lblAccao is left as it is. The confirmation links are hidden, so a new delete must be
        // armed through lnkEliminarBloco.
        lnkConfirmarEliminacao.Visible = false;
        lnkCancelarEliminacao.Visible = false;
        //11-Carregar dados        
        if (grdDados.Visible == true)
        {
            CarregaGrelha(0, false);
        }
        else
        {
            CarregaGrelhaDigitaisFaces(0, false);
        }
    }
    /// <summary>
    /// Disarms the pending block delete. Clearing lblAccao also means a later row delete starts
    /// with its first, arming click.
    /// </summary>
    protected void lnkCancelarEliminacao_Click(object sender, System.EventArgs e)
    {
        lnkConfirmarEliminacao.Visible = false;
        lnkCancelarEliminacao.Visible = false;
        lblAccao.Text = "";
    }
    /// <summary>
    /// Bulk "from/to" change of one ConversaoNumCartaoNumEmp column for employees matched by the
    /// current filter. The column is chosen in cboCampoAlterarDePara, and whether the "from" box is
    /// empty decides the branch. Combinations with no branch, such as TipoUtilizador with a "from"
    /// value, run no SQL and only reload. Non-numeric input makes Convert.ToInt64 throw, and the
    /// message appears in lblMsg.
    /// </summary>
    protected void lnkConfirmarAlterarDePara_Click(object sender, System.EventArgs e)
    {
        string strSql;
        string strValoresInfo = "";
        long lngRegistosAfectados;

        try
        {

            //Le valores de pesquisa
            LordaVex.FuncoesWeb.lerfiltroSeleccionadoPessoal(Convert.ToInt32(txtFiltro.Text), txtFiltroValor1.Text, txtFiltroValor2.Text, txtFiltroValor3.Text, txtFiltroValor4.Text, txtFiltroValor5.Text, txtFiltroValor6.Text, ref strValoresInfo);

            lblAccao.Text = lblSqlFiltro.Text;


            //Emite Aviso: quando não exista qualquer registo ...
            if (strValoresInfo != "")
            {
                lblMsg.ForeColor = Color.Blue;
                lblMsg.Text = strValoresInfo;
                lblMsg.Visible = true;
                CancelarEdicao();
                return;
            }

            // Activo with an empty "from": first inserts a row for each filtered Pessoal employee
            // number of 1 or more that has no row yet, with the card number equal to the employee
            // number, TipoUtilizador 0 and Activo -1. Then it sets Activo to the "to" value only
            // where Activo is null, so the new rows are not touched. In the update, "Pessoal." is
            // rewritten so the filter refers to the updated table's columns.
            if (cboCampoAlterarDePara.SelectedValue == "Activo" & txtAlterarDe.Text == "" & TxtAlterarPara.Text != "")
            {

                strSql = "Insert Into ConversaoNumCartaoNumEmp(NumeroCartaoPonto, NumeroEmpregado, TipoUtilizador, Activo";
                strSql = strSql + ")";
                strSql = strSql + " Select NumeroEmpregado As NumeroCartaoPonto, NumeroEmpregado, 0 As TipoUtilizador, -1 As Activo From Pessoal";
                strSql = strSql + " Where Not Pessoal.NumeroEmpregado In (Select NumeroEmpregado From ConversaoNumCartaoNumEmp) And Pessoal.NumeroEmpregado >= (1)";
                strSql = strSql + " And " + lblAccao.Text;
                //AtualizarLog
                lngRegistosAfectados = LigacaoFastOLEDB.FastExecNonQuery(strSql);

                strSql = "UPDATE ConversaoNumCartaoNumEmp SET Activo=" + Convert.ToInt64(TxtAlterarPara.Text) + " Where ConversaoNumCartaoNumEmp.Activo Is Null And " + lblAccao.Text.Replace("Pessoal.", "ConversaoNumCartaoNumEmp.");
                //AtualizarLog
                lngRegistosAfectados = LigacaoFastOLEDB.FastExecNonQuery(strSql);

                LordaVex.FuncoesWeb.RegistaAccao(strSql);
            }
            else if (cboCampoAlterarDePara.SelectedValue == "Activo" & txtAlterarDe.Text != "" & TxtAlterarPara.Text != "")
            {
                // When the target is -1, missing employees are inserted first, already active. The
                // update then moves rows whose Activo equals the "from" value. E.g. from 0 to -1
                // activates inactive rows and adds absent employees as active.
                if (TxtAlterarPara.Text == "-1")
                {
                    strSql = "Insert Into ConversaoNumCartaoNumEmp(NumeroCartaoPonto, NumeroEmpregado, TipoUtilizador, Activo";
                    strSql = strSql + ")";
                    strSql = strSql + " Select NumeroEmpregado As NumeroCartaoPonto, NumeroEmpregado, 0 As TipoUtilizador, -1 As Activo From Pessoal";
                    strSql = strSql + " Where Not Pessoal.NumeroEmpregado In (Select NumeroEmpregado From ConversaoNumCartaoNumEmp) And Pessoal.NumeroEmpregado >= (1)";
                    strSql = strSql + " And " + lblAccao.Text;
                    //AtualizarLog
                    lngRegistosAfectados = LigacaoFastOLEDB.FastExecNonQuery(strSql);
                }
                strSql = "UPDATE ConversaoNumCartaoNumEmp SET Activo=" + Convert.ToInt64(TxtAlterarPara.Text) + " Where ConversaoNumCartaoNumEmp.Activo=" + Convert.ToInt64(txtAlterarDe.Text) + " And " + lblAccao.Text.Replace("Pessoal.", "ConversaoNumCartaoNumEmp.");
                //AtualizarLog
                lngRegistosAfectados = LigacaoFastOLEDB.FastExecNonQuery(strSql);

                LordaVex.FuncoesWeb.RegistaAccao(strSql);
            }
            else if (cboCampoAlterarDePara.SelectedValue == "TipoUtilizador" & txtAlterarDe.Text == "" & TxtAlterarPara.Text != "")
            {
                // TipoUtilizador has only a fill-empty form: it sets the "to" value on rows where
                // the column is null.
                strSql = "UPDATE ConversaoNumCartaoNumEmp SET TipoUtilizador=" + Convert.ToInt64(TxtAlterarPara.Text) + " Where ConversaoNumCartaoNumEmp.TipoUtilizador Is Null And " + lblAccao.Text.Replace("Pessoal.", "ConversaoNumCartaoNumEmp.");
                //AtualizarLog
                lngRegistosAfectados = LigacaoFastOLEDB.FastExecNonQuery(strSql);

                LordaVex.FuncoesWeb.RegistaAccao(strSql);

            }
            else if (cboCampoAlterarDePara.SelectedValue == "SincronizarDados" & txtAlterarDe.Text != "" & TxtAlterarPara.Text != "")
            {
                // SincronizarDados needs both values and changes only rows whose current value
                // equals the "from" value exactly.
                strSql = "UPDATE ConversaoNumCartaoNumEmp SET SincronizarDados=" + Convert.ToInt64(TxtAlterarPara.Text) + " Where ConversaoNumCartaoNumEmp.SincronizarDados=" + Convert.ToInt64(txtAlterarDe.Text) + " And " + lblAccao.Text.Replace("Pessoal.", "ConversaoNumCartaoNumEmp.");
                //AtualizarLog
                lngRegistosAfectados = LigacaoFastOLEDB.FastExecNonQuery(strSql);

                LordaVex.FuncoesWeb.RegistaAccao(strSql);

            }
            //* Carregar Pesquisa
            if (grdDados.Visible == true)
            {
                CarregaGrelha(0, false);
            }
            else
            {
                CarregaGrelhaDigitaisFaces(0, false);
            }
        }
        catch (Exception ex)
        {

            lblMsg.ForeColor = Color.Red;
            lblMsg.Text = "Erro: " + ex.Message;
            lblMsg.Visible = true;
        }


    }

    /// <summary>
    /// Prepares the confirmation for reading a clock. The clock's number and IP are loaded from
    /// sisConfiguracaoRelogios, matching TipoRelogio to the selected id. The send and delete
    /// confirmations are hidden, so only the read can be confirmed. The handler does nothing when
    /// no clock is selected.
    /// </summary>
    protected void btnRelogioLer_Click(System.Object sender, System.Web.UI.ImageClickEventArgs e)
    {
        int intIdRelogio;
        if (cboRelogios.SelectedValue != "")
        {
            pnlRelogiosConfiguracao.Visible = false;
            pnlRelogioEdit.Visible = true;
            intIdRelogio = Convert.ToInt32(cboRelogios.SelectedValue);
            lblIdRelogio.Text = Convert.ToString(intIdRelogio);
            // Appending "" turns a null or DBNull scalar into empty text, so the number box shows
            // 0 and the IP box stays empty when no configuration row exists.
            txtRelogioNumero.Text = Convert.ToString(Conversion.Val(LigacaoFastOLEDB.FastExecScalar("Select sisConfiguracaoRelogios.Relogio From sisConfiguracaoRelogios Where sisConfiguracaoRelogios.TipoRelogio=" + intIdRelogio) + ""));
            txtRelogioIP.Text = Convert.ToString(LigacaoFastOLEDB.FastExecScalar("Select sisConfiguracaoRelogios.EnderecoIP From sisConfiguracaoRelogios Where sisConfiguracaoRelogios.TipoRelogio=" + intIdRelogio) + "");
            lblAccao.Text = lblSqlFiltro.Text;


            if (grdDados.Visible == true)
            {
                lblMsgRelogio.Text = "Confirma ler dados de todos os utilizadores, do relógio nº (" + intIdRelogio + ")?";
            }
            else
            {
                lblMsgRelogio.Text = "Confirma ler digitais / faces de todos os utilizadores, do relógio nº (" + intIdRelogio + ")?";
            }
            lblMsgRelogio.ForeColor = Color.Blue;
            lblMsgRelogio.Visible = true;
            lnkConfirmarLerRelogio.Visible = true;
            lnkCancelarLerRelogio.Visible = true;
            lnkConfirmarEnvioRelogio.Visible = false;
            lnkCancelarEnvioRelogio.Visible = false;
            lnkConfirmarEliminardoRelogio.Visible = false;
            lnkCancelarEliminardoRelogio.Visible = false;




        }


    }

    /// <summary>
    /// Reads data from the clock in lblIdRelogio under event type 20: it clears old type-20 events
    /// of the session's employee, logs a fresh one, calls the ZK reader that matches the visible
    /// grid, then polls until the event finishes or the time runs out.
    /// </summary>
    protected void lnkConfirmarLerRelogio_Click(object sender, System.EventArgs e)
    {
        bool blnCarregarDigitais;
        DateTime dtmMoment;
        int intContadorSegundos = 0, intStatus, intTipoEvento;
        long lngEventoLer, lngRegistosAfectados;
        string strAuxiliar;
        string strInfo = "";
        intTipoEvento = 20;//Ler dados

        if (lblIdRelogio.Text != "")
        {

            //1-Elimina eventos possibilidade de erro de demasiados eventos
            lngEventoLer = (long)Math.Round(Conversion.Val(LigacaoFastOLEDB.FastExecScalar("Select sisEventos.Contador From sisEventos Where sisEventos.TipoEvento=" + intTipoEvento + "" + " And sisEventos.NumeroEmpregado=" + HttpContext.Current.Session["NumeroEmpregado"]) + ""));
            // A Contador of 0 means no earlier event exists, so the delete runs only when one was
            // found.
            if (lngEventoLer > 0)
            {
                lngRegistosAfectados = LigacaoFastOLEDB.FastExecNonQuery("Delete From sisEventos Where sisEventos.TipoEvento=" + intTipoEvento + " And sisEventos.NumeroEmpregado=" + HttpContext.Current.Session["NumeroEmpregado"] + "");
            }

            //2-Regista evento para registo de log
            lngEventoLer = LordaVex.FuncoesWeb.ProximoNumero("Contador", "sisEventos", 1, "", 0L, 1L);

            // The new Contador comes from ProximoNumero, and the date is written as yyyy-MM-dd
            // text.
            strAuxiliar = "Insert Into sisEventos(Contador, NumeroEmpregado, Data, TipoEvento, Descricao) Values(" + lngEventoLer + ", " + HttpContext.Current.Session["NumeroEmpregado"] + ", '" + Strings.Format(DateAndTime.Now, "yyyy-MM-dd") + "', " + intTipoEvento + ", 'Ler dados do relógio'" + ")";

            lngRegistosAfectados = LigacaoFastOLEDB.FastExecNonQuery(strAuxiliar);

            //3-Ler dados relógio em si!
            if (grdDados.Visible == true)
            {
                blnCarregarDigitais = false;
                LordaVex.Recolha.LerDadosRelogioZK(Convert.ToInt32(lblIdRelogio.Text), ref strInfo);
            }
            else if (grdDadosDigitaisFaces.Visible == true)
            {
                blnCarregarDigitais = true;
                LordaVex.Recolha.LerDigitaisRelogioZK(Convert.ToInt32(lblIdRelogio.Text), ref strInfo);
            }

            //Registar evento processado
            intStatus = (int)Math.Round(Conversion.Val(LigacaoFastOLEDB.FastExecScalar("Select sisEventos.Status From sisEventos Where sisEventos.Contador=" + lngEventoLer + "") + ""));
            lngRegistosAfectados = (long)Math.Round(Conversion.Val(LigacaoFastOLEDB.FastExecScalar("Select Count(sisEventosPessoal.NumeroEmpregado) From sisEventosPessoal Where sisEventosPessoal.Evento=" + lngEventoLer + "") + ""));

            dtmMoment = DateAndTime.Now;
            // Queries run back to back with no pause. Each pass re-reads Status and the number of
            // sisEventosPessoal rows for this event. The loop exits when Status becomes non-zero
            // or the elapsed time exceeds 180 seconds. On a timeout, Status is still 0.
            while (intStatus == 0 & intContadorSegundos <= 180)
            {
                //4-Retira status de evento
                intStatus = (int)Math.Round(Conversion.Val(LigacaoFastOLEDB.FastExecScalar("Select sisEventos.Status From sisEventos Where sisEventos.Contador=" + lngEventoLer + "") + ""));

                //5-Carrega latbel utilizadores lidos
                lngRegistosAfectados = (long)Math.Round(Conversion.Val(LigacaoFastOLEDB.FastExecScalar("Select Count(sisEventosPessoal.NumeroEmpregado) From sisEventosPessoal Where sisEventosPessoal.Evento=" + lngEventoLer + "") + ""));
                // DateDiff in seconds counts second boundaries crossed since dtmMoment, so the
                // loop stops once that count reaches 181.
                intContadorSegundos = (int)DateAndTime.DateDiff(DateInterval.Second, dtmMoment, DateAndTime.Now, Microsoft.VisualBasic.FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1);
                lblMsg.Text = "Nº de utilizadores lidos: (" + lngRegistosAfectados + ")";
                lblMsg.ForeColor = Color.Blue;
                lblMsg.Visible = true;
            }

            //Informar do Evento processado
            if (intStatus == 1)
            {


                // Only Status 1 counts as success. The message pluralises with "es" unless exactly
                // one user was read, the event row is removed, and lblAccao gets the
                // "CarregaGrelha" marker. On any other status the event row and the confirmation
                // links stay.
                lblMsg.Text = "Dados de (" + lngRegistosAfectados + ") de utilizador" + Interaction.IIf(lngRegistosAfectados == 1, "", "es") + " lidos.";
                lblMsg.ForeColor = Color.Blue;
                lblMsg.Visible = true;

                //2-Elimina inserção do evento de registo de log
                lngRegistosAfectados = LigacaoFastOLEDB.FastExecNonQuery("Delete From sisEventos Where sisEventos.Contador=" + lngEventoLer + "");

                lnkConfirmarLerRelogio.Visible = false;
                lnkCancelarLerRelogio.Visible = false;
                pnlRelogioEdit.Visible = false;
                lblAccao.Text = "CarregaGrelha";
            }
            // Text returned by the ZK reader replaces any earlier message and is shown in red.
            if (strInfo != "")
            {
                lblMsg.Text = strInfo;
                lblMsg.ForeColor = Color.Red;
                lblMsg.Visible = true;
            }
        }
    }
    /// <summary>
    /// Abandons the pending read: it clears lblAccao and hides the confirmation links and the clock
    /// edit panel.
    /// </summary>
    protected void lnkCancelarLerRelogio_Click(object sender, System.EventArgs e)
    {
        lblAccao.Text = "";
        lnkConfirmarLerRelogio.Visible = false;
        lnkCancelarLerRelogio.Visible = false;
        pnlRelogioEdit.Visible = false;
    }
}
