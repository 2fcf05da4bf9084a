/*
 * Serves an ASP.NET page whose handlers save or delete an employee's clocking records for a day,
 * pick and print reports listed in the FixaRelatorios table, and fill two auxiliary grids of
 * lookup tables and clock devices. Most handlers read cboNumeroEmpregadoDia or intEsta_Opcao,
 * which tie each action to the chosen employee and this page's option number. After any save or
 * delete, the day handlers call CarregaEdicaoDia for the same employee so the editor is rebuilt
 * from the database. The report handlers rely on CarregaCombosTipoMapa having seeded
 * FixaRelatorios and filled cboTipoMapa first. The grid loaders set paging, run one query and
 * bind, and their RowDataBound handlers then hide helper columns by their position from the end of
 * the row.
 */
using System;
using System.Data;
using System.Drawing;
using System.Web.UI;
using System.Web.UI.WebControls;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

public partial class pontopessoal : System.Web.UI.Page, System.Web.SessionState.IRequiresSessionState
{
    /// <summary>
    /// Saves row 9 of the day editor from that row's controls; the handlers for rows 10 to 12
    /// repeat the same steps with their own suffix, so any change here has to be copied to each of
    /// them.
    /// </summary>
    protected void btnAlterarRegistoDia9_Click(object sender, ImageClickEventArgs e)
    {
        // Conversion.Val reads only a leading number and gives 0 for empty or non-numeric text, so
        // an unselected employee skips the save; the checked cast throws OverflowException for a
        // value beyond the range of long.
        long numeroEmpregado = checked((long)Math.Round(Conversion.Val(cboNumeroEmpregadoDia.SelectedValue)));
        if (numeroEmpregado != 0L)
        {
            // The label holds the record's date and time as they were when loaded, and it is
            // passed to gravarRegisto alongside the edited values.
            DateTime dataHoraOriginal = Conversions.ToDate(lblDataHoraDiaOriginal9.Text);
            // Strings.Left keeps at most the first ten characters, so any time part typed after
            // the date is dropped; shorter text passes whole.
            DateTime dataProcessamento = Conversions.ToDate(LordaVex.FuncoesWeb.FormataStrData(Strings.Left(txtDataProcDia9.Text, 10), "#"));
            DateTime dataRegisto = Conversions.ToDate(LordaVex.FuncoesWeb.FormataStrData(Strings.Left(txtDataDia9.Text, 10), "#"));
            string hora = LordaVex.FuncoesWeb.validaHorasMinutos(txtHoraDia9.Text);
            // The empty string and false at the end are fixed for every row edit.
            gravarRegisto(numeroEmpregado, dataHoraOriginal, dataProcessamento, dataRegisto, hora, "", false);
            // Reloads the day editor for the same employee, so the rows show what was stored
            // rather than what was typed.
            CarregaEdicaoDia(numeroEmpregado);
        }
    }

    /// <summary>
    /// Same steps as the row 9 handler, bound to the row 10 controls.
    /// </summary>
    protected void btnAlterarRegistoDia10_Click(object sender, ImageClickEventArgs e)
    {
        long numeroEmpregado = checked((long)Math.Round(Conversion.Val(cboNumeroEmpregadoDia.SelectedValue)));
        if (numeroEmpregado != 0L)
        {
            DateTime dataHoraOriginal = Conversions.ToDate(lblDataHoraDiaOriginal10.Text);
            DateTime dataProcessamento = Conversions.ToDate(LordaVex.FuncoesWeb.FormataStrData(Strings.Left(txtDataProcDia10.Text, 10), "#"));
            DateTime dataRegisto = Conversions.ToDate(LordaVex.FuncoesWeb.FormataStrData(Strings.Left(txtDataDia10.Text, 10), "#"));
            string hora = LordaVex.FuncoesWeb.validaHorasMinutos(txtHoraDia10.Text);
            gravarRegisto(numeroEmpregado, dataHoraOriginal, dataProcessamento, dataRegisto, hora, "", false);
            CarregaEdicaoDia(numeroEmpregado);
        }
    }

    /// <summary>
    /// Same steps as the row 9 handler, bound to the row 11 controls.
    /// </summary>
    protected void btnAlterarRegistoDia11_Click(object sender, ImageClickEventArgs e)
    {
        long numeroEmpregado = checked((long)Math.Round(Conversion.Val(cboNumeroEmpregadoDia.SelectedValue)));
        if (numeroEmpregado != 0L)
        {
            DateTime dataHoraOriginal = Conversions.ToDate(lblDataHoraDiaOriginal11.Text);
            DateTime dataProcessamento = Conversions.ToDate(LordaVex.FuncoesWeb.FormataStrData(Strings.Left(txtDataProcDia11.Text, 10), "#"));
            DateTime dataRegisto = Conversions.ToDate(LordaVex.FuncoesWeb.FormataStrData(Strings.Left(txtDataDia11.Text, 10), "#"));
            string hora = LordaVex.FuncoesWeb.validaHorasMinutos(txtHoraDia11.Text);
            gravarRegisto(numeroEmpregado, dataHoraOriginal, dataProcessamento, dataRegisto, hora, "", false);
            CarregaEdicaoDia(numeroEmpregado);
        }
    }

    /// <summary>
    /// Same steps as the row 9 handler, bound to the row 12 controls.
    /// </summary>
    protected void btnAlterarRegistoDia12_Click(object sender, ImageClickEventArgs e)
    {
        long numeroEmpregado = checked((long)Math.Round(Conversion.Val(cboNumeroEmpregadoDia.SelectedValue)));
        if (numeroEmpregado != 0L)
        {
            DateTime dataHoraOriginal = Conversions.ToDate(lblDataHoraDiaOriginal12.Text);
            DateTime dataProcessamento = Conversions.ToDate(LordaVex.FuncoesWeb.FormataStrData(Strings.Left(txtDataProcDia12.Text, 10), "#"));
            DateTime dataRegisto = Conversions.ToDate(LordaVex.FuncoesWeb.FormataStrData(Strings.Left(txtDataDia12.Text, 10), "#"));
            string hora = LordaVex.FuncoesWeb.validaHorasMinutos(txtHoraDia12.Text);
            gravarRegisto(numeroEmpregado, dataHoraOriginal, dataProcessamento, dataRegisto, hora, "", false);
            CarregaEdicaoDia(numeroEmpregado);
        }
    }

    /// <summary>
    /// Deletes every record of the shown day for the selected employee and then reloads the editor.
    /// </summary>
    protected void btnEliminarDiaTodosRegistos_Click(object sender, ImageClickEventArgs e)
    {
        // This guard tests only for a non-empty value, unlike the row handlers that test for a
        // nonzero number, so text Val reads as 0 still reaches the delete.
        if (!string.IsNullOrEmpty(cboNumeroEmpregadoDia.SelectedValue))
        {
            long numeroEmpregado = checked((long)Math.Round(Conversion.Val(cboNumeroEmpregadoDia.SelectedValue)));
            // The day is taken from the first row's date box, whole and without the ten-character
            // cut the row handlers apply.
            DateTime dataDia = Conversions.ToDate(LordaVex.FuncoesWeb.FormataStrData(txtDataDia1.Text, "#"));
            // DateTime.MinValue goes in the slot where a single record's timestamp would otherwise
            // be given.
            eliminarRegisto(numeroEmpregado, dataDia, DateTime.MinValue);
            CarregaEdicaoDia(numeroEmpregado);
        }
    }

    /// <summary>
    /// Marks the chosen report as first in order: every report of this option gets NumOrdem back to
    /// its Numero, then only the chosen one gets 0. The reset must run first, or an earlier choice
    /// would keep its 0 and tie with the new one.
    /// </summary>
    protected void cboTipoMapa_SelectedIndexChanged(object sender, EventArgs e)
    {
        string sql = "Update FixaRelatorios Set FixaRelatorios.NumOrdem=FixaRelatorios.Numero";
        sql = sql + " WHERE FixaRelatorios.Modulo Like 'CronosWeb' And FixaRelatorios.Opcao=" + Conversions.ToString(intEsta_Opcao);
        LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecNonQuery(sql);
        // Conversions.ToInteger throws on an empty selection, and by then the reset has already
        // run.
        int numeroMapa = Conversions.ToInteger(cboTipoMapa.SelectedValue);
        sql = "Update FixaRelatorios Set FixaRelatorios.NumOrdem=0";
        sql = sql + " WHERE FixaRelatorios.Modulo Like 'CronosWeb' And FixaRelatorios.Opcao=" + Conversions.ToString(intEsta_Opcao);
        sql = sql + " And FixaRelatorios.Numero=" + Conversions.ToString(numeroMapa);
        LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecNonQuery(sql);
    }

    /// <summary>
    /// Ensures the report rows exist for this option, then binds cboTipoMapa to them in stored
    /// order with text in the current language.
    /// </summary>
    private void CarregaCombosTipoMapa()
    {
        // Only reports 1, 3 and 4 are listed; report 2 is inserted below but the In filter leaves
        // it out of the combo.
        string numerosMapas = "1,3,4";
        string opcao = Conversions.ToString(intEsta_Opcao);
        // The presence test checks report 3 alone, so reports 1, 2 and 3 are inserted together and
        // never one at a time.
        if (Conversion.Val(LordaVex.FuncoesWeb.LerCampoTabela("FixaRelatorios", "Numero", "Modulo = 'CronosWeb' And Opcao= " + opcao + " And Numero = '3'", "0")) == 0d)
        {
            LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecNonQuery("Insert into FixaRelatorios(Modulo, Opcao, Numero, Descricao, NomeRelatorio, NumOrdem, Activo)  VALUES ('CronosWeb', " + opcao + ", '1', 'Geral', 'rptPonto.aspx', 1, -1)");
            LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecNonQuery("Insert into FixaRelatorios(Modulo, Opcao, Numero, Descricao, NomeRelatorio, NumOrdem, Activo)  VALUES ('CronosWeb', " + opcao + ", '2', 'Registo entradas saídas', 'rptRegistoEntradasSaidas.aspx', 2, -1)");
            LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecNonQuery("Insert into FixaRelatorios(Modulo, Opcao, Numero, Descricao, NomeRelatorio, NumOrdem, Activo)  VALUES ('CronosWeb', " + opcao + ", '3', 'Empregado p/ página', 'rptPontoEmpPagina.aspx', 3, -1)");
        }
        // Report 4 has its own check, so it is added to a table that already holds reports 1 to 3.
        if (Conversion.Val(LordaVex.FuncoesWeb.LerCampoTabela("FixaRelatorios", "Numero", "Modulo = 'CronosWeb' And Opcao= " + opcao + " And Numero = '4'", "0")) == 0d)
        {
            LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecNonQuery("Insert into FixaRelatorios(Modulo, Opcao, Numero, Descricao, NomeRelatorio, NumOrdem, Activo)  VALUES ('CronosWeb', " + opcao + ", '4', 'Resumo do Ponto', 'rptPontoResumoMensalEmpPagina.aspx', 4, -1)");
        }

        // Concatenating "" turns a null language into an empty string, which then defaults to
        // Portugues.
        string lingua = LordaVex.Traducao.getLingua() + "";
        if (lingua == "")
        {
            lingua = "Portugues";
        }

        // The language is appended to a column name, for example DescricaoPortugues, and the Case
        // falls back to plain Descricao when that column is null.
        string sql = "SELECT FixaRelatorios.Numero, Case When FixaRelatorios.Descricao" + lingua
            + " Is Not Null Then FixaRelatorios.Descricao" + lingua
            + " Else FixaRelatorios.Descricao End AS Descricao FROM FixaRelatorios";
        sql = sql + " WHERE FixaRelatorios.Modulo Like 'CronosWeb' And FixaRelatorios.Opcao=" + opcao;
        sql = sql + " And FixaRelatorios.Numero In(" + numerosMapas + ")";
        // Sorting by NumOrdem puts the report set to 0 by cboTipoMapa_SelectedIndexChanged first;
        // Numero breaks ties.
        sql += " Order By FixaRelatorios.NumOrdem, FixaRelatorios.Numero;";
        cboTipoMapa.DataValueField = "Numero";
        cboTipoMapa.DataTextField = "Descricao";
        cboTipoMapa.DataSource = LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecReader(sql);
        cboTipoMapa.DataBind();
    }

    /// <summary>
    /// Opens the selected report page, with a 300-employee limit for the one-employee-per-page
    /// reports.
    /// </summary>
    protected void btnImprimir_Click(object sender, ImageClickEventArgs e)
    {
        int numeroMapa = Conversions.ToInteger(cboTipoMapa.SelectedValue);
        // ConcatenateObject with "" turns a null scalar into an empty string, which the next check
        // replaces with rptPonto.aspx.
        string nomeRelatorio = Conversions.ToString(Operators.ConcatenateObject(LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select FixaRelatorios.NomeRelatorio from FixaRelatorios Where FixaRelatorios.Modulo Like 'CronosWeb' And FixaRelatorios.Opcao=" + Conversions.ToString(intEsta_Opcao) + " And FixaRelatorios.Numero=" + Conversions.ToString(numeroMapa)), ""));
        if (nomeRelatorio == "")
        {
            nomeRelatorio = "rptPonto.aspx";
        }

        // The report SQL comes from LordaVex.Relatorios, the same source rptPonto.aspx reads when
        // it loads.
        string sqlRelatorio = LordaVex.Relatorios.LerSQL();
        bool temSqlMaxPontos = !string.IsNullOrEmpty(lblSqlMaxPontos.Text);
        if ((nomeRelatorio == "rptPontoEmpPagina.aspx" || nomeRelatorio == "rptPontoResumoMensalEmpPagina.aspx") && temSqlMaxPontos)
        {
            string sqlEmpregados = lblSqlMaxPontos.Text;
            // Appending "Order By" guarantees InStr finds a match, so Mid keeps the text before
            // the first "Order By", or all of it when there is none. The binary compare is
            // case-sensitive, so "order by" in lower case is not cut.
            sqlEmpregados = Strings.Mid(sqlEmpregados, 1, checked(Strings.InStr(sqlEmpregados + "Order By", "Order By", CompareMethod.Binary) - 1));
            // Wrapping the query as subquery PP and grouping on NumeroEmpregado gives one row per
            // distinct employee, so the row count is the number of pages.
            sqlEmpregados = "Select NumeroEmpregado From (" + sqlEmpregados + ") As PP";
            sqlEmpregados += " Where NumeroEmpregado Is Not Null Group By NumeroEmpregado";
            DataTable empregados = LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecReader(sqlEmpregados);
            // Exactly 300 employees still opens the report; 301 or more shows the message and
            // opens nothing.
            if (empregados.Rows.Count > 300)
            {
                lblMsg.ForeColor = Color.Blue;
                lblMsg.Text = "Seleccionar até 300 empregados p/ imprimir.";
                lblMsg.Visible = true;
            }
            else
            {
                LordaVex.FuncoesWeb.AbrePagina("~/relatorios/" + nomeRelatorio + "?Filtro=" + txtFiltro.Text);
            }
        }
        else if (Strings.InStr(sqlRelatorio, "Order By", CompareMethod.Binary) > 0)
        {
            // Other reports open only when the report SQL contains "Order By" with that exact
            // casing; otherwise the click does nothing and shows no message.
            LordaVex.FuncoesWeb.AbrePagina("~/relatorios/" + nomeRelatorio + "?Filtro=" + txtFiltro.Text);
        }
    }

    /// <summary>
    /// Fills grdDadosTabelasAuxiliares from the table named by the part of cboTabela's value before
    /// the first '-'.
    /// </summary>
    private void CarregaGrelhaTabelasAuxiliares()
    {
        try
        {
            LordaVex.DAL.OLEDB.LigacaoOLEDB ligacao = new LordaVex.DAL.OLEDB.LigacaoOLEDB();
            DataTable dados = new DataTable();
            // Only rows 1 to 6 and columns 0 and 1 are filled below; row 0 and column 2 stay null.
            string[,] filtros = new string[7, 3];
            string filtro = "";
            grdDadosTabelasAuxiliares.PageSize = LinhasPaginaTabelasAuxiliares;
            grdDadosTabelasAuxiliares.PagerSettings.Mode = PagerButtons.NumericFirstLast;
            string sql = "";
            string tabela = cboTabela.SelectedValue.Split('-')[0];
            if (tabela == "JustificacaoExtras")
            {
                // Filters apply only when txtFiltro has text and the page is on the
                // extras-justification option.
                if (!string.IsNullOrEmpty(txtFiltro.Text) && intEsta_Opcao == intEsta_OpcaoJustificacaoExtras)
                {
                    filtros[1, 0] = txtFiltroValor1.Text;
                    filtros[1, 1] = txtFiltroData1.Text;
                    filtros[2, 0] = txtFiltroValor2.Text;
                    filtros[2, 1] = txtFiltroData2.Text;
                    filtros[3, 0] = txtFiltroValor3.Text;
                    filtros[3, 1] = txtFiltroData3.Text;
                    filtros[4, 0] = txtFiltroValor4.Text;
                    filtros[4, 1] = txtFiltroData4.Text;
                    filtros[5, 0] = txtFiltroValor5.Text;
                    filtros[5, 1] = txtFiltroData5.Text;
                    filtros[6, 0] = txtFiltroValor6.Text;
                    filtros[6, 1] = txtFiltroData6.Text;
                    string filtroSaida = "";
                    // A non-numeric txtFiltro makes ToInteger throw, which the catch absorbs,
                    // leaving the grid as it was.
                    filtro = LordaVex.FuncoesWeb.CriaFiltro2(Conversions.ToInteger(txtFiltro.Text), filtros, "", ref filtroSaida);
                }
                // Every branch selects the same five columns in the same order, Codigo, Descricao,
                // Cor, Activa and Meses, because the RowDataBound handler hides cells by position
                // counted from the end of the row.
                sql = "Select JustificacaoExtras.JustificacaoExtra As Codigo, str(JustificacaoExtras.JustificacaoExtra) + ' - ' + JustificacaoExtras.Descricao As Descricao";
                sql += ", Null As Cor, JustificacaoExtras.Activa, Null As Meses";
                // Only rows with TipoHora 0 and a negative code are listed.
                sql += " From JustificacaoExtras Where JustificacaoExtras.TipoHora=0 And JustificacaoExtras.JustificacaoExtra<0";
                sql = sql + (!string.IsNullOrEmpty(filtro) ? " And " + filtro : "") + " Order By JustificacaoExtras.Descricao";
            }
            else if (tabela == "CoresGrelha")
            {
                // This description is rewritten on every load of this table, before the select
                // reads it.
                sql = "Update CoresGrelha Set CoresGrelha.Descricao='Ponto p/ Falha de Picagem' Where CoresGrelha.Codigo=-2";
                LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecNonQuery(sql);
                // Codes 0 to -8 are listed in descending order, so 0 comes first and -8 last.
                sql = "Select CoresGrelha.Codigo, CoresGrelha.Descricao, CoresGrelha.Cor, Null As Activa, Null As Meses From CoresGrelha Where Codigo In(0,-1,-2,-3,-4,-5,-6,-7,-8) Order By CoresGrelha.Codigo DESC";
            }
            else if (tabela == "FixaTiposHora")
            {
                sql = "Select FixaTiposHora.TipoHora As Codigo, FixaTiposHora.Descricao, Null As Cor, Null As Activa, FixaTiposHora.Meses From FixaTiposHora Where TipoHora=6";
            }

            // An unknown table leaves sql empty, so the grid is not rebound and keeps its earlier
            // content.
            if (sql != "")
            {
                ligacao.DataAdapter.SelectCommand.CommandText = sql;
                ligacao.DataAdapter.Fill(dados);
                grdDadosTabelasAuxiliares.DataSource = dados;
                grdDadosTabelasAuxiliares.DataBind();
            }
        }
        catch (Exception)
        {
        }
    }

    /// <summary>
    /// The grid must be rebound after the page index changes, or the new page would not be shown.
    /// </summary>
    protected void grdDadosTabelasAuxiliares_PageIndexChanging(object sender, GridViewPageEventArgs e)
    {
        grdDadosTabelasAuxiliares.PageIndex = e.NewPageIndex;
        CarregaGrelhaTabelasAuxiliares();
    }

    /// <summary>
    /// Adds missing columns when needed, then lists clock objects and clock configurations in one
    /// grid.
    /// </summary>
    private void CarregaGrelhaTabelasAuxiliaresObjectos()
    {
        try
        {
            LordaVex.DAL.OLEDB.LigacaoOLEDB ligacao = new LordaVex.DAL.OLEDB.LigacaoOLEDB();
            DataTable dados = new DataTable();
            grdDadosTabelasAuxiliaresObjectos.PageSize = LinhasPaginaTabelasAuxiliares;
            grdDadosTabelasAuxiliaresObjectos.PagerSettings.Mode = PagerButtons.NumericFirstLast;
            long resultado;
            string sql;
            // These checks run on every load, so each ALTER runs only once, the first time its
            // column is missing.
            if (!LordaVex.FuncoesWeb.TemCampo("Objectos", "Localizacao"))
            {
                sql = "ALTER TABLE Objectos Add Localizacao nVarchar(20) Null, Activo SmallInt;";
                resultado = LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecNonQuery(sql);
                // The copy into the new columns runs only when the ALTER call returns -1.
                if (resultado == -1L)
                {
                    // Descriptions containing a dot are copied to Localizacao, marked active, and
                    // have Numero cleared.
                    sql = "Update Objectos Set Objectos.Localizacao=Objectos.Descricao, Objectos.Activo=-1, Objectos.Numero=Null Where PatIndex('%.%',Objectos.Descricao) > 0";
                    LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecNonQuery(sql);
                }
            }
            if (!LordaVex.FuncoesWeb.TemCampo("sisConfiguracaoRelogios", "SincronizarHora"))
            {
                sql = "ALTER TABLE sisConfiguracaoRelogios Add SincronizarHora SmallInt;";
                LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecNonQuery(sql);
            }
            if (!LordaVex.FuncoesWeb.TemCampo("sisConfiguracaoRelogios", "ModeloPush"))
            {
                sql = "ALTER TABLE sisConfiguracaoRelogios Add ModeloPush VarChar(20);";
                LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecNonQuery(sql);
            }
            // The union joins Tipo 1 object rows and Tipo 2 clock-configuration rows, each giving
            // the same eleven columns in the same order.
            sql = "Select * From (";
            sql += "Select 1 As Tipo, Objectos.IdObjecto, Objectos.Numero, Null NumeroSerie, Null As ModeloPush, Objectos.Descricao, Objectos.Localizacao,";
            // DataUltimoRegisto is the latest DataHoraHorario in Ponto for that object, or null if
            // it has none.
            sql += " (Select Max(Ponto.DataHoraHorario) From Ponto Where Ponto.IdObjecto=Objectos.IdObjecto) As DataUltimoRegisto, Objectos.Activo, Null As SincronizarHora, Null As TipoRelogio";
            sql = sql + " From Objectos Where Objectos.TipoObjecto=" + Conversions.ToString(OBJ_RELOGIOS);
            sql += " Union";
            sql += " Select 2 As Tipo, Null As IdObjecto, sisConfiguracaoRelogios.Relogio As Numero, sisConfiguracaoRelogios.NumeroSerie, sisConfiguracaoRelogios.ModeloPush";
            sql += ", sisConfiguracaoRelogios.Descricao, Null As Localizacao, Null As DataUltimoRegisto, Null As Activo, sisConfiguracaoRelogios.SincronizarHora, sisConfiguracaoRelogios.TipoRelogio";
            sql += " From sisConfiguracaoRelogios Where Not sisConfiguracaoRelogios.Relogio Is Null";
            sql += ") As LocalizacoesRelogios";
            // Sorting by Numero then Tipo places an object and a configuration with the same
            // number next to each other.
            sql += " Order By Numero, Tipo, DataUltimoRegisto Desc, IdObjecto";
            ligacao.DataAdapter.SelectCommand.CommandText = sql;
            ligacao.DataAdapter.Fill(dados);
            grdDadosTabelasAuxiliaresObjectos.DataSource = dados;
            grdDadosTabelasAuxiliaresObjectos.DataBind();
        }
        catch (Exception)
        {
        }
    }

    /// <summary>
    /// Sets the active checkbox from the last cell, then hides cells by position for the table
    /// being shown.
    /// </summary>
    protected void grdDadosTabelasAuxiliares_RowDataBound(object sender, GridViewRowEventArgs e)
    {
        try
        {
            if (e.Row.RowType == DataControlRowType.DataRow)
            {
                if (cboTabela.SelectedValue.Split('-')[0] == "JustificacaoExtras")
                {
                    ((CheckBox)e.Row.Cells[1].FindControl("chkNotasActiva")).Checked = e.Row.Cells[checked(e.Row.Cells.Count - 1)].Text == "-1";
                }
            }
            // Header and data rows hide the same cells, so the headings stay aligned with the
            // data.
            if (e.Row.RowType == DataControlRowType.Header || e.Row.RowType == DataControlRowType.DataRow)
            {
                string tabela = cboTabela.SelectedValue.Split('-')[0];
                int totalCelulas = e.Row.Cells.Count;
                // For a row of 8 cells this hides cells 1, 3, 5, 6 and 7.
                if (tabela == "JustificacaoExtras")
                {
                    e.Row.Cells[1].Visible = false;
                    e.Row.Cells[checked(totalCelulas - 5)].Visible = false;
                    e.Row.Cells[checked(totalCelulas - 3)].Visible = false;
                    e.Row.Cells[checked(totalCelulas - 2)].Visible = false;
                    e.Row.Cells[checked(totalCelulas - 1)].Visible = false;
                }
                else if (tabela == "CoresGrelha")
                {
                    // For a row of 8 cells this hides cells 4 to 7.
                    e.Row.Cells[checked(totalCelulas - 4)].Visible = false;
                    e.Row.Cells[checked(totalCelulas - 3)].Visible = false;
                    e.Row.Cells[checked(totalCelulas - 2)].Visible = false;
                    e.Row.Cells[checked(totalCelulas - 1)].Visible = false;
                }
                else if (tabela == "FixaTiposHora")
                {
                    // For a row of 8 cells this hides cells 3, 4, 6 and 7, leaving cell 5 visible.
                    e.Row.Cells[checked(totalCelulas - 5)].Visible = false;
                    e.Row.Cells[checked(totalCelulas - 4)].Visible = false;
                    e.Row.Cells[checked(totalCelulas - 2)].Visible = false;
                    e.Row.Cells[checked(totalCelulas - 1)].Visible = false;
                }
            }
        }
        catch (Exception ex)
        {
            // Any failure while binding a row is shown in red in lblMsg.
            lblMsg.ForeColor = Color.Red;
            lblMsg.Text = "Erro: " + ex.Message;
            lblMsg.Visible = true;
        }
    }

    /// <summary>
    /// Rebinds after changing page, as the other grid's paging handler does.
    /// </summary>
    protected void grdDadosTabelasAuxiliaresObjectos_PageIndexChanging(object sender, GridViewPageEventArgs e)
    {
        grdDadosTabelasAuxiliaresObjectos.PageIndex = e.NewPageIndex;
        CarregaGrelhaTabelasAuxiliaresObjectos();
    }

    /// <summary>
    /// Formats the last-record date and shows one of two checkboxes, depending on whether cell 1
    /// has text.
    /// </summary>
    protected void grdDadosTabelasAuxiliaresObjectos_RowDataBound(object sender, GridViewRowEventArgs e)
    {
        try
        {
            if (e.Row.RowType == DataControlRowType.DataRow)
            {
                // GridView renders an empty cell as "&nbsp;", so removing it leaves "" when the
                // date is null.
                string dataUltimoRegisto = e.Row.Cells[7].Text.Replace("&nbsp;", "");
                if (dataUltimoRegisto != "")
                {
                    e.Row.Cells[7].Text = Strings.Format(Conversions.ToDate(dataUltimoRegisto), "dd-MM-yyyy HH:mm");
                }
                CheckBox chkObjectoActivo = (CheckBox)e.Row.Cells[1].FindControl("chkObjectoActivo");
                CheckBox chkSincronizarHora = (CheckBox)e.Row.Cells[1].FindControl("chkSincronizarHora");
                // With text in cell 1, the row shows chkObjectoActivo set from the last cell;
                // otherwise it shows chkSincronizarHora set from the second-to-last cell.
                if (e.Row.Cells[1].Text.Replace("&nbsp;", "") != "")
                {
                    chkObjectoActivo.Checked = e.Row.Cells[checked(e.Row.Cells.Count - 1)].Text == "-1";
                    chkObjectoActivo.Visible = true;
                    chkSincronizarHora.Visible = false;
                }
                else
                {
                    chkObjectoActivo.Visible = false;
                    chkSincronizarHora.Checked = e.Row.Cells[checked(e.Row.Cells.Count - 2)].Text == "-1";
                    chkSincronizarHora.Visible = true;
                }
            }
            if (e.Row.RowType == DataControlRowType.Header || e.Row.RowType == DataControlRowType.DataRow)
            {
                // The last three cells are hidden on header and data rows alike, and their text
                // stays readable for the checks above.
                e.Row.Cells[checked(e.Row.Cells.Count - 3)].Visible = false;
                e.Row.Cells[checked(e.Row.Cells.Count - 2)].Visible = false;
                e.Row.Cells[checked(e.Row.Cells.Count - 1)].Visible = false;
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
    /// Opens the auxiliary-table editor, passing false.
    /// </summary>
    protected void btnTabelasAuxiliares_Click(object sender, ImageClickEventArgs e)
    {
        CarregaEdicaoTabelasAuxiliares(false);
    }
}
