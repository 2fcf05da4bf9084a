/*
 * Lists attendance punches (Ponto) as one row per employee and day, with a column per punch, the
 * day's total and balance, a column for each extras category and absence found in the listed days,
 * and a few trailing technical columns. CarregaGrelha builds that SQL from the chosen filter's
 * prompt boxes, binds it to grdDados and hands the same text to the report layer; the static
 * FormatarLinha formats each row for both the grid and the report. A second area edits one
 * employee's punches 1 to 12 for a day, where gravarRegisto and eliminarRegisto change Ponto and
 * OrdenarRegistos renumbers OrdemEntradaDia afterwards. A third panel lists four auxiliary tables,
 * registering each in FixaImportacaoTabelas when it is missing.
 */
using System;
using System.Data;
using System.Drawing;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using LordaVex.DAL.OLEDB;

public partial class pontopessoal
{
    protected DropDownList txtFiltro;
    protected Label LabelValor1, LabelValor2, LabelValor3, LabelValor4, LabelValor5, LabelValor6;
    protected TextBox txtFiltroValor1, txtFiltroValor2, txtFiltroValor3, txtFiltroValor4, txtFiltroValor5, txtFiltroValor6;
    protected TextBox txtFiltroData1, txtFiltroData2, txtFiltroData3, txtFiltroData4, txtFiltroData5, txtFiltroData6;
    protected ImageButton Pesquisar;
    protected GridView grdDados;
    protected Label lblSqlMaxPontos;
    protected Label lblMsg;
    protected DropDownList cboTipoMapa;
    protected ImageButton btnImprimir;
    protected DropDownList cboNumeroEmpregadoDia;
    protected TextBox txtDataDia1;
    protected Label lblDataHoraDiaOriginal9, lblDataHoraDiaOriginal10, lblDataHoraDiaOriginal11, lblDataHoraDiaOriginal12;
    protected TextBox txtDataProcDia9, txtDataProcDia10, txtDataProcDia11, txtDataProcDia12;
    protected TextBox txtDataDia9, txtDataDia10, txtDataDia11, txtDataDia12;
    protected TextBox txtHoraDia9, txtHoraDia10, txtHoraDia11, txtHoraDia12;
    protected ImageButton btnAlterarRegistoDia9, btnAlterarRegistoDia10, btnAlterarRegistoDia11, btnAlterarRegistoDia12;
    protected ImageButton btnEliminarDiaTodosRegistos;
    protected ImageButton btnTabelasAuxiliares;
    protected Panel pnlTabelasAuxiliares;
    protected DropDownList cboTabela;
    protected GridView grdDadosTabelasAuxiliares;
    protected GridView grdDadosTabelasAuxiliaresObjectos;
    protected LinkButton lnkTabelaAuxiliarSair;

    /// <summary>
    /// The option number that keys the OpcoesFiltros list and the FixaImportacaoTabelas rows of
    /// this page.
    /// </summary>
    public int intEsta_Opcao = 11;
    public const int intEsta_OpcaoJustificacaoExtras = 64;

    // Linhas por página das grelhas das tabelas auxiliares
    public const int LinhasPaginaTabelasAuxiliares = 10;

    // Objectos.TipoObjecto dos relógios
    public const int OBJ_RELOGIOS = 57;

    // Registos do dia editáveis (OrdemEntradaDia 1 a 12)
    public const int MAX_REGISTOS_DIA = 12;

    // Colunas técnicas no fim da listagem (CentroCusto2 ... Tipo), ocultas na grelha
    public const int ColunasTecnicas = 7;

    private LordaVex.Classes.login login = new LordaVex.Classes.login();

    protected void Page_Load(object sender, EventArgs e)
    {
        login.getLogin("");
        lblMsg.Visible = false;
        if (!IsPostBack)
        {
            int filtro = 0;
            // The filter boxes are filled before CarregaGrelha reads them, and the employee list
            // is bound before CarregaEdicaoDia reads its selected value.
            CarregaCombosFiltros(ref filtro);
            CarregaCombosTipoMapa();
            CarregaComboEmpregados();
            txtDataDia1.Text = Strings.Format(DateAndTime.Now, "dd-MM-yyyy");
            CarregaGrelha();
            // Val gives 0 for an empty selection; the checked cast throws if the value is outside
            // the long range.
            CarregaEdicaoDia(checked((long)Math.Round(Conversion.Val(cboNumeroEmpregadoDia.SelectedValue))));
        }
    }

    // ********************************************************************************
    // * Filtros
    // ********************************************************************************
    private void CarregaCombosFiltros(ref int intFiltro)
    {
        // intFiltro 0 means take the first listed filter; FiltroFefault settles the final choice,
        // which is selected, gets its prompt boxes and goes back to the caller by reference.
        // Errors are shown in lblMsg.
        try
        {
            string strSql = "SELECT Filtro, Descricao FROM OpcoesFiltros WHERE Web <> 0 And Opcao=@Opcao";
            strSql = strSql + " And (NumeroEmpregado Is Null Or NumeroEmpregado=@Numero)";
            strSql += " Order By OpcoesFiltros.NumeroEmpregado DESC, FiltroDefault, OpcoesFiltros.Filtro";
            txtFiltro.DataValueField = "Filtro";
            txtFiltro.DataTextField = "Descricao";
            txtFiltro.DataSource = LigacaoFastOLEDB.FastExecReader(strSql, "@Opcao", intEsta_Opcao, "@Numero", login.NumeroEmpregado);
            txtFiltro.DataBind();
            if (txtFiltro.Items.Count > 0)
            {
                if (intFiltro == 0)
                {
                    intFiltro = checked((int)Math.Round(Conversion.Val(txtFiltro.Text)));
                }
                intFiltro = LordaVex.FuncoesWeb.FiltroFefault(intFiltro, intEsta_Opcao);
                txtFiltro.SelectedValue = Conversions.ToString(intFiltro);
                imputFiltro(intFiltro, intEsta_Opcao);
            }
        }
        catch (Exception ex)
        {
            lblMsg.Text = ex.Message;
            lblMsg.Visible = true;
        }
    }

    protected void txtFiltro_SelectedIndexChanged(object sender, EventArgs e)
    {
        imputFiltro(Conversions.ToInteger(txtFiltro.Text), intEsta_Opcao);
        // Back to the first page, since the old page index may not exist in the new result.
        grdDados.PageIndex = 0;
        CarregaGrelha();
    }

    protected void Pesquisar_Click(object sender, ImageClickEventArgs e)
    {
        grdDados.PageIndex = 0;
        CarregaGrelha();
    }

    /// <summary>
    /// Shows each prompted slot in a date box or a value box and always returns an empty string. A
    /// row of Tipo 2 whose Campo does not end in ")" gets the date box; an expression ending in ")"
    /// gets the value box even when Tipo is 2. The other box of the slot is emptied, because
    /// CarregaGrelha passes both to the filter.
    /// </summary>
    public string imputFiltro(int Filtro, int intEsta_Opcao)
    {
        Label[] rotulos = { LabelValor1, LabelValor2, LabelValor3, LabelValor4, LabelValor5, LabelValor6 };
        TextBox[] valores = { txtFiltroValor1, txtFiltroValor2, txtFiltroValor3, txtFiltroValor4, txtFiltroValor5, txtFiltroValor6 };
        TextBox[] datas = { txtFiltroData1, txtFiltroData2, txtFiltroData3, txtFiltroData4, txtFiltroData5, txtFiltroData6 };
        DataTable linhas = LigacaoFastOLEDB.FastExecReader(LordaVex.FuncoesWeb.CriaSqlFiltro(Filtro));
        if (linhas.Rows.Count == 0)
        {
            lblMsg.Text = "O filtro não tem nenhuma linha.";
            lblMsg.Visible = true;
            return "";
        }
        // Hides all six slots first so no box from the previous filter stays on screen.
        for (int i = 0; i < 6; i++)
        {
            rotulos[i].Visible = false;
            valores[i].Visible = false;
            datas[i].Visible = false;
        }
        // Only "?" lines prompt; the slot is the line's position, as in the other pages.
        for (int i = 0; i < linhas.Rows.Count && i < 6; i++)
        {
            DataRow linha = linhas.Rows[i];
            if (linha["Valor"] + "" == "?")
            {
                string valorFiltro = linha["ValorFiltro"] + "";
                if (Conversion.Val(linha["Tipo"] + "") == 2d && Strings.Right(linha["Campo"] + "", 1) != ")")
                {
                    datas[i].Visible = true;
                    datas[i].Text = valorFiltro;
                    valores[i].Text = "";
                }
                else
                {
                    valores[i].Visible = true;
                    valores[i].Text = valorFiltro;
                    datas[i].Text = "";
                }
                rotulos[i].Visible = true;
                // "Semelhante" is removed from the operator text before it becomes the prompt
                // label.
                rotulos[i].Text = linha["Descricao"] + " " + LordaVex.FuncoesWeb.StrTran(linha["DescricaoOperador"] + "", "Semelhante", "", 0, 0) + ":";
            }
        }
        return "";
    }

    // ********************************************************************************
    // * CarregaGrelha: registos de ponto por empregado e dia
    // ********************************************************************************
    private void CarregaGrelha()
    {
        try
        {
            LigacaoOLEDB ligacao = new LigacaoOLEDB();
            DataTable dados = new DataTable();
            string strSqlFiltro = "";
            if (txtFiltro.Text != "")
            {
                // Rows 1 to 6 match slots 1 to 6 and row 0 stays empty; column 0 holds the value
                // box and column 1 the date box, and column 2 is never set.
                string[,] filtros = new string[7, 3];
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
                // The descriptive text returned by reference in filtroSaida is not used.
                strSqlFiltro = LordaVex.FuncoesWeb.CriaFiltro2(Conversions.ToInteger(txtFiltro.Text), filtros, "", ref filtroSaida);
                if (strSqlFiltro != "")
                {
                    // Padding with spaces lets a field at the very start or end match; only
                    // space-delimited NumeroEmpregado and Data are qualified, e.g.
                    // "NumeroEmpregado = 5" becomes " Ponto.NumeroEmpregado = 5 ", since Pessoal
                    // is joined and also has NumeroEmpregado.
                    strSqlFiltro = LordaVex.FuncoesWeb.StrTran(" " + strSqlFiltro + " ", " NumeroEmpregado ", " Ponto.NumeroEmpregado ", 0, 0);
                    strSqlFiltro = LordaVex.FuncoesWeb.StrTran(strSqlFiltro, " Data ", " Ponto.Data ", 0, 0);
                    // The check for "sqloledb" in the connection string is case-sensitive.
                    if (Strings.InStr(LordaVex.FuncoesWeb.LerWebConfig("ConnStr"), "sqloledb", CompareMethod.Binary) != 0)
                    {
                        strSqlFiltro = LordaVex.FuncoesWeb.DatasEntreAspas(strSqlFiltro);
                    }
                }
            }

            string strFrom = " FROM Ponto INNER JOIN Pessoal ON Pessoal.NumeroEmpregado = Ponto.NumeroEmpregado";
            // Cancelled punches and employee numbers below 1 are always excluded; the filter sits
            // in parentheses so an Or inside it cannot escape the And.
            string strWhere = " Where Ponto.Anulado=0 And Ponto.NumeroEmpregado>=1" + (strSqlFiltro != "" ? " And (" + strSqlFiltro + ")" : "");

            // Registos por empregado e dia: o número de empregados que a impressão conta.
            lblSqlMaxPontos.Text = "Select Ponto.NumeroEmpregado, Ponto.Data, Count(Ponto.DataHoraHorario) As Pontos" + strFrom + strWhere
                + " Group By Ponto.NumeroEmpregado, Ponto.Data Order By Ponto.NumeroEmpregado, Ponto.Data";

            // Uma coluna por registo do dia ([01], [02] ...), com a hora HH:mm seguida do código Manual (0 relógio, -1 manual), como no resumo mensal.
            int maxPontosDia = LordaVex.Variaveis.LermaxPontosDia();
            // {0} appears twice and is filled with a date-time expression; str, ltrim and
            // right('0'+…,2) pad each part, so 8:05 becomes "08:05".
            string strHora = "right('0' + ltrim(str(DatePart(Hour, {0}))),2) + ':' + right('0' + ltrim(str(DatePart(Minute, {0}))),2)";
            string strPontos = "";
            for (int i = 1; i <= maxPontosDia; i++)
            {
                // Min over the Case takes the punch with that order in each employee-day group.
                // The alias pads the number, so 3 gives [03] and 12 gives [12]. The value carries
                // Manual's text, so a manual punch at 08:05 reads "08:05-1" and a clock punch
                // "08:050".
                strPontos += ", Min(Case When Ponto.OrdemEntradaDia=" + Conversions.ToString(i) + " Then " + string.Format(strHora, "Ponto.DataHoraHorario")
                    + " + cast(Coalesce(Ponto.Manual, 0) as varchar(2)) End) As [" + Strings.Right("0" + Conversions.ToString(i), 2) + "]";
            }

            // As horas do dia de cada categoria de extras ([E_categoria]) e de cada falta ([F_abreviatura]) que há nos dias listados, como no resumo mensal.
            string strDias = " And Exists (Select Ponto.Data" + strFrom + strWhere + " And Ponto.NumeroEmpregado=HorasEmpregado.NumeroEmpregado And Ponto.Data=HorasEmpregado.Data)";
            string strDoDia = " And HorasEmpregado.NumeroEmpregado=Ponto.NumeroEmpregado And HorasEmpregado.Data=Ponto.Data) As [";
            // Sums the day's minutes as HH:MM, e.g. 135 minutes gives "02:15".
            string strMinutos = "(Select right('0' + ltrim(str(Sum(HorasEmpregado.Minutos)/60)),2) + ':' + right('0' + ltrim(str(Sum(HorasEmpregado.Minutos)%60)),2)";
            // Extras are HorasEmpregado rows of TipoHora 2 or 3 whose justification has Valor 1.
            string strExtras = " From JustificacaoExtras RIGHT JOIN (EspecialidadesEscaloes RIGHT JOIN HorasEmpregado ON EspecialidadesEscaloes.Escalao = HorasEmpregado.CodigoExtra) ON JustificacaoExtras.JustificacaoExtra = HorasEmpregado.JustificacaoExtra"
                + " Where (HorasEmpregado.TipoHora=2 Or HorasEmpregado.TipoHora=3) And JustificacaoExtras.Valor=1";
            string strFaltas = " From Faltas INNER JOIN HorasEmpregado ON HorasEmpregado.CodigoFalta=Faltas.CodigoFalta Where HorasEmpregado.TipoHora=1";
            string strExtrasFaltas = "";
            foreach (DataRow categoria in LigacaoFastOLEDB.FastExecReader("Select EspecialidadesEscaloes.Escalao, EspecialidadesEscaloes.Descricao" + strExtras + strDias
                + " Group By EspecialidadesEscaloes.Escalao, EspecialidadesEscaloes.Descricao Order By EspecialidadesEscaloes.Escalao").Rows)
            {
                // Extras de um código sem categoria não têm coluna.
                if (categoria["Escalao"] is DBNull) continue;
                // A "]" in a description is doubled so it cannot close the bracketed alias early;
                // the E_ prefix is stripped from the header by FormatarLinha.
                strExtrasFaltas += ", " + strMinutos + strExtras + " And HorasEmpregado.CodigoExtra=" + Conversions.ToString(categoria["Escalao"]) + strDoDia + "E_" + (categoria["Descricao"] + "").Replace("]", "]]") + "]";
            }
            foreach (DataRow falta in LigacaoFastOLEDB.FastExecReader("Select Faltas.CodigoFalta, Faltas.Abreviatura" + strFaltas + strDias + " Group By Faltas.CodigoFalta, Faltas.Abreviatura Order By Faltas.CodigoFalta").Rows)
            {
                // Falls back to the numeric code when the abbreviation is empty.
                string abreviatura = falta["Abreviatura"] + "" != "" ? falta["Abreviatura"] + "" : Conversions.ToString(falta["CodigoFalta"]);
                strExtrasFaltas += ", " + strMinutos + strFaltas + " And Faltas.CodigoFalta=" + Conversions.ToString(falta["CodigoFalta"]) + strDoDia + "F_" + abreviatura.Replace("]", "]]") + "]";
            }

            string strSqlSelect = "SELECT Ponto.NumeroEmpregado As [Núm], Pessoal.Nome";
            // Shows "code-description"; with no cost centre the Case yields null and so does the
            // whole column.
            strSqlSelect += ", Pessoal.CentroCusto + Case When Not Pessoal.CentroCusto Is Null Then '-' + (Select Descricao From CentroCusto Where CentroCusto= Pessoal.CentroCusto ) End As [Centro Custo]";
            // Horario: o horário em vigor no dia (sem Order By, que os relatórios procuram para cortar a SQL).
            // Localizacao: o IdObjecto do relógio do dia, de que a grelha e o relatório por empregado mostram a localização.
            strSqlSelect += ", Pessoal.Oficina, (Select Min(HorarioEmpregado.Horario) From HorarioEmpregado Where HorarioEmpregado.NumeroEmpregado=Ponto.NumeroEmpregado And HorarioEmpregado.DataVigor="
                + "(Select Max(H.DataVigor) From HorarioEmpregado As H Where H.NumeroEmpregado=Ponto.NumeroEmpregado And H.DataVigor<=Ponto.Data)) As Horario, Min(Ponto.IdObjecto) As Localizacao, dbo.DiaSemana(DatePart(dw, Ponto.Data)) As Dia, Ponto.Data" + strPontos;
            // Total is the day's TipoHora 0 hours as HH:mm, null when there is none.
            strSqlSelect += ", (Select Min(" + string.Format(strHora, "HorasEmpregado.Horas") + ") From HorasEmpregado Where HorasEmpregado.TipoHora=0 And HorasEmpregado.NumeroEmpregado=Ponto.NumeroEmpregado And HorasEmpregado.Data=Ponto.Data) As Total";
            // Saldo is the day's TipoHora 4 hours, with a leading "-" when Sinal is -1, and an
            // empty string when there is none.
            strSqlSelect += ", Coalesce((Select Min(Case When HorasEmpregado.Sinal=-1 Then '-' Else '' End + " + string.Format(strHora, "HorasEmpregado.Horas") + ") From HorasEmpregado Where HorasEmpregado.TipoHora=4 And HorasEmpregado.NumeroEmpregado=Ponto.NumeroEmpregado And HorasEmpregado.Data=Ponto.Data), '') As Saldo";
            strSqlSelect += strExtrasFaltas;
            strSqlSelect += ", Coalesce(dbo.FaltasAbreviatura(Ponto.NumeroEmpregado, Ponto.Data), '') As Obs";
            // These trailing columns keep the order that FormatarLinha hides by count.
            strSqlSelect += ", Pessoal.CentroCusto As CentroCusto2, Pessoal.Nome As Nome2, DatePart(dw, Ponto.Data) As DiadeSemana, 0 As Feriado";
            // Tipo 1: a linha de um dia, que o relatório por empregado formata (0 traz o saldo do banco de horas, 2 os totais).
            strSqlSelect += ", Ponto.NumeroEmpregado As NumeroEmpregado2, Ponto.Data As Data2, 1 As Tipo";
            strSqlSelect += strFrom + strWhere;
            // One row per employee and day; Nome, CentroCusto and Oficina are grouped so they can
            // be selected alongside the aggregates.
            strSqlSelect += " Group By Ponto.NumeroEmpregado, Pessoal.Nome, Pessoal.CentroCusto, Pessoal.Oficina, Ponto.Data";
            strSqlSelect += " Order By [Núm], Data";

            // The SQL carries all its values inline, so the command text is set with no
            // parameters.
            ligacao.DataAdapter.SelectCommand.CommandText = strSqlSelect;
            ligacao.DataAdapter.Fill(dados);
            grdDados.DataSource = dados;
            grdDados.DataBind();

            if (dados.Rows.Count == 0)
            {
                lblMsg.ForeColor = Color.Blue;
                lblMsg.Text = "Não existem registos para o filtro indicado";
                lblMsg.Visible = true;
            }

            // The report receives exactly the SQL the grid showed, under a fixed title.
            LordaVex.Relatorios.DefinirSQL(strSqlSelect);
            LordaVex.Relatorios.DefinirTitulo("Registos de ponto");
        }
        catch (Exception ex)
        {
            lblMsg.ForeColor = Color.Red;
            lblMsg.Text = "Erro: " + ex.Message;
            lblMsg.Visible = true;
        }
    }

    protected void grdDados_PageIndexChanging(object sender, GridViewPageEventArgs e)
    {
        grdDados.PageIndex = e.NewPageIndex;
        // The grid is rebuilt from the database for the new page.
        CarregaGrelha();
    }

    protected void grdDados_RowDataBound(object sender, GridViewRowEventArgs e)
    {
        FormatarLinha(sender, e);
    }

    // A linha da listagem como a grelha a mostra; o relatório geral (rptPonto.aspx) formata as suas com ela.
    public static void FormatarLinha(object sender, GridViewRowEventArgs e)
    {
        if (e.Row.RowType == DataControlRowType.Header || e.Row.RowType == DataControlRowType.DataRow)
        {
            // Hides the last seven cells of header and data rows, e.g. cells 23 to 29 of a 30-cell
            // row.
            for (int i = e.Row.Cells.Count - ColunasTecnicas; i < e.Row.Cells.Count; i++)
            {
                e.Row.Cells[i].Visible = false;
            }
        }
        if (e.Row.RowType == DataControlRowType.Header)
        {
            foreach (TableCell celula in e.Row.Cells)
            {
                // Removes the two-letter prefix, so "E_x" shows as "x".
                if (celula.Text.StartsWith("E_") || celula.Text.StartsWith("F_")) celula.Text = celula.Text.Substring(2);
            }
        }
        if (e.Row.RowType == DataControlRowType.DataRow)
        {
            e.Row.Cells[7].Text = Strings.Format(DataBinder.Eval(e.Row.DataItem, "Data"), "dd-MM-yyyy");
            DataRowView linha = (DataRowView)e.Row.DataItem;
            // Replaces the clock id with that clock's HTML-encoded Localizacao, queried once per
            // row; an id with no match gives an empty cell.
            if (!(linha["Localizacao"] is DBNull))
                e.Row.Cells[5].Text = HttpUtility.HtmlEncode(LigacaoFastOLEDB.FastExecScalar("Select Objectos.Localizacao From Objectos Where Objectos.TipoObjecto=@Tipo And Objectos.IdObjecto=@Objecto", "@Tipo", OBJ_RELOGIOS, "@Objecto", linha["Localizacao"]) + "");
            // Os registos ([01] ... até Total) mostram só a hora HH:mm, sem o código Manual.
            for (int i = 8; i < linha.DataView.Table.Columns.IndexOf("Total"); i++)
            {
                if (!(linha[i] is DBNull)) e.Row.Cells[i].Text = Strings.Left(linha[i] + "", 5);
            }
        }
    }

    // ********************************************************************************
    // * Edição do dia: registos 1 a 12 do empregado no dia txtDataDia1
    // ********************************************************************************
    private void CarregaComboEmpregados()
    {
        cboNumeroEmpregadoDia.DataValueField = "NumeroEmpregado";
        cboNumeroEmpregadoDia.DataTextField = "Nome";
        // The list text shows the number and the name separated by " - ".
        cboNumeroEmpregadoDia.DataSource = LigacaoFastOLEDB.FastExecReader("Select Pessoal.NumeroEmpregado, Ltrim(Str(Pessoal.NumeroEmpregado)) + ' - ' + Pessoal.Nome As Nome From Pessoal Where Pessoal.NumeroEmpregado>=1 Order By Pessoal.NumeroEmpregado");
        cboNumeroEmpregadoDia.DataBind();
    }

    protected void cboNumeroEmpregadoDia_SelectedIndexChanged(object sender, EventArgs e)
    {
        CarregaEdicaoDia(checked((long)Math.Round(Conversion.Val(cboNumeroEmpregadoDia.SelectedValue))));
    }

    /// <summary>
    /// Fills slots 1 to 12 with the employee's non-cancelled punches for the day in txtDataDia1,
    /// matched by OrdemEntradaDia. The processing date is always the chosen day, while the punch
    /// date comes from the punch itself and can differ from it. Errors are shown in red.
    /// </summary>
    private void CarregaEdicaoDia(long numeroEmpregado)
    {
        try
        {
            DateTime dia = Conversions.ToDate(LordaVex.FuncoesWeb.FormataStrData(Strings.Left(txtDataDia1.Text, 10), "#"));
            DataTable registos = Ler("Select Ponto.OrdemEntradaDia, Ponto.DataHoraHorario From Ponto Where Ponto.NumeroEmpregado=@Numero And Ponto.Data=@Data And Ponto.Anulado=0 Order By Ponto.DataHoraHorario",
                "@Numero", numeroEmpregado, "@Data", dia);
            for (int i = 1; i <= MAX_REGISTOS_DIA; i++)
            {
                // If more than one punch shares an order number, only the first is shown.
                DataRow[] registo = registos.Select("OrdemEntradaDia=" + Conversions.ToString(i));
                // Sem registo: DateTime.MinValue, que gravarRegisto insere como novo.
                DateTime dataHora = registo.Length > 0 ? Conversions.ToDate(registo[0]["DataHoraHorario"]) : DateTime.MinValue;
                ((Label)FindControl("lblDataHoraDiaOriginal" + Conversions.ToString(i))).Text = Strings.Format(dataHora, "yyyy-MM-dd HH:mm:ss");
                ((TextBox)FindControl("txtDataProcDia" + Conversions.ToString(i))).Text = Strings.Format(dia, "dd-MM-yyyy");
                ((TextBox)FindControl("txtDataDia" + Conversions.ToString(i))).Text = Strings.Format(registo.Length > 0 ? dataHora : dia, "dd-MM-yyyy");
                ((TextBox)FindControl("txtHoraDia" + Conversions.ToString(i))).Text = registo.Length > 0 ? Strings.Format(dataHora, "HH:mm") : "";
            }
        }
        catch (Exception ex)
        {
            lblMsg.ForeColor = Color.Red;
            lblMsg.Text = "Erro: " + ex.Message;
            lblMsg.Visible = true;
        }
    }

    protected void txtDataDia1_TextChanged(object sender, EventArgs e)
    {
        CarregaEdicaoDia(checked((long)Math.Round(Conversion.Val(cboNumeroEmpregadoDia.SelectedValue))));
    }

    // Altera o registo dataHoraOriginal (DateTime.MinValue: novo registo) para dataRegisto + hora, no dia de processamento.
    private void gravarRegisto(long numeroEmpregado, DateTime dataHoraOriginal, DateTime dataProcessamento, DateTime dataRegisto, string hora, string idObjecto, bool anulado)
    {
        // An empty time is rejected before anything is written.
        if (hora == "")
        {
            lblMsg.ForeColor = Color.Blue;
            lblMsg.Text = "Hora inválida.";
            lblMsg.Visible = true;
            return;
        }
        // TimeSpan.Parse turns "08:05" into 8 h 5 min, added to the date of dataRegisto; a
        // malformed time throws here.
        DateTime dataHora = dataRegisto.Date.Add(TimeSpan.Parse(hora));
        object objecto = idObjecto == "" ? (object)DBNull.Value : Conversion.Val(idObjecto);
        // A MinValue original, or an original not found for the employee, leads to an insert;
        // otherwise the found row is updated.
        DataTable original = dataHoraOriginal == DateTime.MinValue ? new DataTable()
            : Ler("Select Ponto.Data From Ponto Where Ponto.NumeroEmpregado=@Numero And Ponto.DataHoraHorario=@Original", "@Numero", numeroEmpregado, "@Original", dataHoraOriginal);
        if (original.Rows.Count == 0)
        {
            // Every written punch is marked Manual -1, and Anulado is stored as -1 or 0.
            LigacaoOLEDB.Executar("Insert Into Ponto (NumeroEmpregado, Data, DataHoraHorario, Anulado, Manual, IdObjecto) Values (@Numero, @Data, @DataHora, @Anulado, -1, @Objecto)",
                "@Numero", numeroEmpregado, "@Data", dataProcessamento, "@DataHora", dataHora, "@Anulado", anulado ? -1 : 0, "@Objecto", objecto);
        }
        else
        {
            LigacaoOLEDB.Executar("Update Ponto Set Data=@Data, DataHoraHorario=@DataHora, Anulado=@Anulado, Manual=-1, IdObjecto=@Objecto Where NumeroEmpregado=@Numero And DataHoraHorario=@Original",
                "@Data", dataProcessamento, "@DataHora", dataHora, "@Anulado", anulado ? -1 : 0, "@Objecto", objecto, "@Numero", numeroEmpregado, "@Original", dataHoraOriginal);
            // Renumbers the day the punch came from; the call after this one renumbers the day it
            // now belongs to, and both are needed when a punch moves between days.
            OrdenarRegistos(numeroEmpregado, Conversions.ToDate(original.Rows[0][0]));
        }
        OrdenarRegistos(numeroEmpregado, dataProcessamento);
    }

    // Apaga o registo dataHora do dia, ou todos os registos do dia com DateTime.MinValue.
    private void eliminarRegisto(long numeroEmpregado, DateTime dataDia, DateTime dataHora)
    {
        // Deleting a whole day leaves nothing to renumber, so only a single deletion calls
        // OrdenarRegistos.
        if (dataHora == DateTime.MinValue)
        {
            LigacaoOLEDB.Executar("Delete From Ponto Where NumeroEmpregado=@Numero And Data=@Data", "@Numero", numeroEmpregado, "@Data", dataDia);
        }
        else
        {
            LigacaoOLEDB.Executar("Delete From Ponto Where NumeroEmpregado=@Numero And Data=@Data And DataHoraHorario=@DataHora", "@Numero", numeroEmpregado, "@Data", dataDia, "@DataHora", dataHora);
            OrdenarRegistos(numeroEmpregado, dataDia);
        }
    }

    // OrdemEntradaDia: a posição de cada registo válido do dia pela hora.
    private static void OrdenarRegistos(long numeroEmpregado, DateTime dataDia)
    {
        // Each non-cancelled punch gets the count of that day's non-cancelled punches at or before
        // its time. Example: 08:00, 12:00, 13:00 become 1, 2, 3; after deleting 12:00, 13:00
        // becomes 2. Equal times share a number, and cancelled punches keep their old one.
        LigacaoOLEDB.Executar("Update Ponto Set OrdemEntradaDia=(Select Count(*) From Ponto As P Where P.NumeroEmpregado=Ponto.NumeroEmpregado And P.Data=Ponto.Data And P.Anulado=0 And P.DataHoraHorario<=Ponto.DataHoraHorario)"
            + " Where NumeroEmpregado=@Numero And Data=@Data And Anulado=0", "@Numero", numeroEmpregado, "@Data", dataDia);
    }

    /// <summary>
    /// Parameters come as name/value pairs, as in the other queries; each call opens its own
    /// connection object and returns a filled table.
    /// </summary>
    private static DataTable Ler(string sql, params object[] parametros)
    {
        LigacaoOLEDB ligacao = new LigacaoOLEDB();
        ligacao.DefinirComando(sql, parametros);
        DataTable dados = new DataTable();
        ligacao.DataAdapter.Fill(dados);
        return dados;
    }

    // ********************************************************************************
    // * Tabelas auxiliares
    // ********************************************************************************
    private void CarregaEdicaoTabelasAuxiliares(bool refrescar)
    {
        // With refrescar false the panel is opened, meaning the main grid is hidden and the table
        // list is filled; with true only the selected table's grid is reloaded.
        if (!refrescar)
        {
            grdDados.Visible = false;
            CarregaCombosTabelasAuxiliares();
            pnlTabelasAuxiliares.Visible = true;
        }
        // The combo value is "Tabela-Codigo", so "Objectos-16" gives "Objectos", which has its own
        // grid.
        string tabela = cboTabela.SelectedValue.Split('-')[0];
        grdDadosTabelasAuxiliares.PageIndex = 0;
        grdDadosTabelasAuxiliaresObjectos.PageIndex = 0;
        if (tabela == "Objectos")
        {
            CarregaGrelhaTabelasAuxiliaresObjectos();
        }
        else
        {
            CarregaGrelhaTabelasAuxiliares();
        }
        grdDadosTabelasAuxiliares.Visible = tabela != "Objectos";
        grdDadosTabelasAuxiliaresObjectos.Visible = tabela == "Objectos";
    }

    private void CarregaCombosTabelasAuxiliares()
    {
        string opcao = Conversions.ToString(intEsta_Opcao);
        // Each row holds a table code, table name and description; any pair missing from
        // FixaImportacaoTabelas for this option is inserted so the list query below finds all
        // four.
        string[,] tabelas = { { "13", "JustificacaoExtras", "Justificação de extras" }, { "14", "CoresGrelha", "Cores da grelha" }, { "15", "FixaTiposHora", "Tipos de hora" }, { "16", "Objectos", "Relógios" } };
        for (int i = 0; i <= tabelas.GetUpperBound(0); i++)
        {
            // The lookup defaults to "0" when no row exists, which Val turns into 0 and triggers
            // the insert.
            if (Conversion.Val(LordaVex.FuncoesWeb.LerCampoTabela("FixaImportacaoTabelas", "Opcao", "Opcao = " + opcao + " And CodigoTabela = " + tabelas[i, 0] + " And Tabela = '" + tabelas[i, 1] + "'", "0")) == 0d)
            {
                LigacaoOLEDB.Executar("Insert into FixaImportacaoTabelas(Opcao, CodigoTabela, Tabela, Descricao) values(@Opcao, @Codigo, @Tabela, @Descricao)",
                    "@Opcao", intEsta_Opcao, "@Codigo", Conversions.ToInteger(tabelas[i, 0]), "@Tabela", tabelas[i, 1], "@Descricao", tabelas[i, 2]);
            }
        }
        string lingua = LordaVex.Traducao.getLingua() + "";
        // When the language-specific description column is null, the plain Descricao is shown.
        string sql = "SELECT Tabela + '-' + Ltrim(Str(CodigoTabela)) As Tabela, Case When Descricao" + lingua + " Is Null Then Descricao Else Descricao" + lingua + " End As Descricao";
        sql += " FROM FixaImportacaoTabelas Where FixaImportacaoTabelas.Opcao=@Opcao And CodigoTabela In (13, 14, 15, 16) Order By CodigoTabela";
        cboTabela.DataValueField = "Tabela";
        cboTabela.DataTextField = "Descricao";
        cboTabela.DataSource = LigacaoFastOLEDB.FastExecReader(sql, "@Opcao", intEsta_Opcao);
        cboTabela.DataBind();
    }

    protected void cboTabela_SelectedIndexChanged(object sender, EventArgs e)
    {
        CarregaEdicaoTabelasAuxiliares(true);
    }

    protected void lnkTabelaAuxiliarSair_Click(object sender, EventArgs e)
    {
        // Leaving the panel brings the main grid back without reloading it.
        pnlTabelasAuxiliares.Visible = false;
        grdDados.Visible = true;
    }
}
