/*
 * Builds two identical copies, suffixed 264 and 265, of an employee's monthly attendance summary.
 * Each header shows the expected, worked and balance hours, the employee's name and their cost
 * centre. Each copy also has three grids: one from SQL passed in by the caller, one of absences
 * and one of extras. The absence and extras grids each group one employee's hours by code. Every
 * query filters on the shared dtDataInicio and dtDataFim fields. The header methods are the only
 * code here that replaces an unset end date, so they should run before the grid loaders of the
 * same copy.
 */
using System;
using System.Data;
using System.Web;
using System.Web.SessionState;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.HtmlControls;
using System.Data.Common;
using System.Data.OleDb;
using LordaVex;
using DAL = LordaVex.DAL;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

public partial class relatorios_rptPontoResumoMensalEmpPagina : System.Web.UI.Page
{
    public long lngCorImpressaoFaltas;    // cor das linhas de faltas a serem impressas
    public long lngCorImpressaoExtras;      // cor das linhas de extras a serem impressas
    /// <summary>
    /// Every method here takes its own lngNumeroEmpregado parameter, which hides this field inside
    /// them.
    /// </summary>
    private long lngNumeroEmpregado;
    /// <summary>
    /// First day of the reporting range. Queries compare it as a 'yyyy-MM-dd' text literal, so the
    /// range starts at the beginning of that day.
    /// </summary>
    private DateTime dtDataInicio;
    /// <summary>
    /// Last day of the range, inclusive. DateTime.MinValue means unset; the header methods replace
    /// it with the current date and time.
    /// </summary>
    private DateTime dtDataFim;

    /// <summary>
    /// Fills the 264 header labels from configuration, HorasEmpregado and Pessoal for one employee
    /// over dtDataInicio..dtDataFim, and may set dtDataFim as a side effect.
    /// </summary>
    protected void Cabecalho264(long lngNumeroEmpregado)
    {
        double dblHorasPrevistas = 0.0;
        double dblHorasSemanais=0.0;
        int intSinal;
        string strCentroCusto;
        string strMinutosTrabalhados = "";
        string stHorasSaldo;
        int intImprimirLogo;

        pnlNumeroEmpregado264.Visible = true;
        // Appending "" turns a null result into "", and Val of "" is 0. A missing configuration
        // row therefore behaves like value 0: company name shown, image hidden.
        intImprimirLogo = Convert.ToInt32(Math.Round(Conversion.Val(DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select sisConfiguracaoGeral.ImprimirLogo From sisConfiguracaoGeral Where sisConfiguracaoGeral.Codigo=1") + "")));
        lblCronos264.Text = "Cronos®";
        lblNomeEmpresa264.Text = FuncoesWeb.NomeEmpresa();
        // Traced case by case: 0 and 3 give the name only, 1 and 4 give the image only, and 2 and
        // 5 give both.
        lblNomeEmpresa264.Visible = (intImprimirLogo == 0 | intImprimirLogo == 2 | intImprimirLogo == 3 | intImprimirLogo == 5);
        ImgCabecalho264.Visible = (intImprimirLogo != 0 & intImprimirLogo != 3);
        if (ImgCabecalho264.Visible)
        {
            // The image stays visible only if ExtrairImagem reports success for the
            // CabecalhosRodapes row with Codigo 2; otherwise the header falls back to no image.
            if (!(FuncoesWeb.ExtrairImagem("Select CabecalhosRodapes.ObjectoStream As Imagem From CabecalhosRodapes Where CabecalhosRodapes.Codigo=2", Request.PhysicalApplicationPath + @"Imagens\", "Logo.jpg")))
            {
                ImgCabecalho264.Visible = false;
            }
        }
        lblTitulo264.Text = "Resumo mensal do ponto";
        // This must run before any query in this copy that uses dtDataFim. With an unset end date
        // the range would end at '0001-01-01', and the query would find no rows.
        if ((dtDataFim.CompareTo(DateTime.MinValue) == 0)) { dtDataFim = DateAndTime.Now; }
        // The lookup's default is "0", so a missing row and an explicit zero both fall through to
        // the 40-hour default below.
        dblHorasSemanais = Conversion.Val(FuncoesWeb.LerCampoTabela("qryHorasSemanaisEmpregado", "HorasSemanais", "NumeroEmpregado=" + lngNumeroEmpregado.ToString(), 0.0.ToString()));
        if ((dblHorasSemanais == 0.0))
        {
            dblHorasSemanais = 40.0;
        }
        dblHorasPrevistas = FuncoesWeb.HorasPrevistas(dtDataInicio, dtDataFim, dblHorasSemanais);
        // The decimal hours are shown as H:MM: 7.5 shows as "7:30".
        lblHorasPrevistas264.Text = FuncoesWeb.strHorasMinutos(Convert.ToInt64(Math.Round(dblHorasPrevistas * 60)));

        // Sums only rows of the worked-hours type for this employee. Both date bounds are
        // inclusive.
        strMinutosTrabalhados = "" + DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select Sum(HorasEmpregado.Minutos) From HorasEmpregado " + "Where HorasEmpregado.TipoHora=" + (int)FuncoesWeb.TiposDeHora.THRTrabalhadas + " And HorasEmpregado.NumeroEmpregado=" + lngNumeroEmpregado + " And HorasEmpregado.Data>='" + Strings.Format(dtDataInicio, "yyyy-MM-dd") + "' And HorasEmpregado.Data<='" + Strings.Format(dtDataFim, "yyyy-MM-dd") + "'");

        // An empty result, such as one with no matching rows, leaves the worked-hours label with
        // its markup value.
        if (Operators.CompareString(strMinutosTrabalhados, "", false) != 0)
        {
            lblHorasTrabalhadas264.Text = Strings.Right("\x00A0" + Strings.LTrim(Conversion.Str(Conversion.Int(Operators.DivideObject(Conversion.Int(strMinutosTrabalhados), 60)))), 3) + ":" + Strings.Right("0" + Strings.LTrim(Conversion.Str(Conversions.ToInteger(strMinutosTrabalhados) % 60)), 2);
        }
        // Each row's minutes are multiplied by its Sinal, so the total is a net signed balance and
        // may be negative.
        stHorasSaldo = "" + DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select Sum(HorasEmpregado.Minutos * HorasEmpregado.Sinal) From HorasEmpregado Where HorasEmpregado.TipoHora=" + (int)FuncoesWeb.TiposDeHora.THRSaldo + " And HorasEmpregado.NumeroEmpregado=" + lngNumeroEmpregado + " And HorasEmpregado.Data>='" + Strings.Format(dtDataInicio, "yyyy-MM-dd") + "' And HorasEmpregado.Data<='" + Strings.Format(dtDataFim, "yyyy-MM-dd") + "'");

        // Val of an empty result is 0, so a missing balance counts as positive.
        intSinal = Conversion.Val(stHorasSaldo) < 0 ? -1 : 1;
        lblHorasSaldo264.Text = FuncoesWeb.strHorasMinutos(Convert.ToInt64(Math.Round(Conversion.Val(stHorasSaldo))));
        // A negative balance uses the absence colour; a zero or positive balance uses the extras
        // colour.
        lblHorasSaldo264.ForeColor = (intSinal == -1 ? FuncoesWeb.ConverterCorName(lngCorImpressaoFaltas) : FuncoesWeb.ConverterCorName(lngCorImpressaoExtras));
        lblNumeroEmpregado264.Text = lngNumeroEmpregado + "";
        lblNome264.Text = Conversions.ToString(DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select Pessoal.Nome From Pessoal Where Pessoal.NumeroEmpregado=" + lngNumeroEmpregado));
        // An empty cost centre skips the block below, so its label and caption keep whatever
        // visibility the markup gives them.
        strCentroCusto = "" + DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select Pessoal.CentroCusto From Pessoal Where Pessoal.NumeroEmpregado=" + lngNumeroEmpregado);
        if (Operators.CompareString(strCentroCusto, "", false) != 0)
        {
            RotuloCentroCusto264.Visible = true;
            lblCentroCusto264.Visible = true;
            // Single quotes in the code are doubled so that it stays one SQL string literal.
            lblCentroCusto264.Text = strCentroCusto + " - " + DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select CentroCusto.Descricao From CentroCusto Where CentroCusto.CentroCusto='" + strCentroCusto.Replace("'", "''") + "'");
        }
        // These two captions are hidden on every call, whatever data the employee has.
        RotuloOficina264.Visible = false;
        RotuloAdmissao264.Visible = false;
    }

    /// <summary>
    /// Passes the caller's SQL through ValidarstrSql together with the employee number, runs the
    /// result, and binds it to the general grid.
    /// </summary>
    protected void CarregaGrelha264(long lngNumeroEmpregado, string strSql)
    {
        DataTable rstGrelha;

        rstGrelha = new DataTable();
        strSql = ValidarstrSql(strSql, lngNumeroEmpregado);
        rstGrelha = DAL.OLEDB.LigacaoFastOLEDB.FastExecReader(strSql);
        grdDados264.DataSource = rstGrelha;
        grdDados264.DataBind();
        // DataBind has already built the grid rows, so clearing the table afterwards leaves the
        // rendered grid intact.
        rstGrelha.Clear();
    }

    protected void grdDados264_RowDataBound(object sender, GridViewRowEventArgs e)
    {
        // Sends both copies' general grids through the shared grdDados_RowData handler, so their
        // rows are formatted the same way.
        grdDados_RowData(sender, e);
    }

    /// <summary>
    /// Lists absence hours per CodigoFalta for the employee and range. A failure leaves the grid
    /// unbound, and the page carries on.
    /// </summary>
    private void CarregaGrelhaFaltas264(long lngNumeroEmpregado)
    {
        DataTable rstSql;
        DAL.OLEDB.LigacaoOLEDB ligacao = new DAL.OLEDB.LigacaoOLEDB();
        rstSql = new DataTable();
        string strSql;
        string strWhere = "";
        try
        {
            // CodigoFalta >= 1 keeps only rows tied to an absence code. The filter is never empty,
            // so the " And " joiner below is always added.
            strWhere = "HorasEmpregado.CodigoFalta>=1 " + "And HorasEmpregado.NumeroEmpregado=" + lngNumeroEmpregado + " " + "And HorasEmpregado.Data>='" + Strings.Format(dtDataInicio, "yyyy-MM-dd") + "' " + "And HorasEmpregado.Data<='" + Strings.Format(dtDataFim, "yyyy-MM-dd") + "'";
            strSql = "SELECT (Select Faltas.Descricao From Faltas Where Faltas.CodigoFalta=HorasEmpregado.CodigoFalta) As Descricao, " + "right('\x00A0' + ltrim(str(Sum(HorasEmpregado.Minutos)/60)),4) + ':' + " + "right('0' + ltrim(str(Sum(HorasEmpregado.Minutos)%60)),2) AS Horas " + "FROM HorasEmpregado  WHERE HorasEmpregado.TipoHora " + "In (" + ((int)FuncoesWeb.TiposDeHora.THRFaltas).ToString() + ") " + (Operators.CompareString(strWhere, "", false) == 0 ? "" : " And ") + strWhere + " Group By HorasEmpregado.CodigoFalta";
            ligacao.DataAdapter.SelectCommand.CommandText = strSql;
            ligacao.DataAdapter.Fill(rstSql);
            grdDadosFaltas264.DataSource = rstSql;
            grdDadosFaltas264.DataBind();
        }
        catch (Exception ex)
        {
            // The exception is recorded and cleared at once, so nothing reaches the caller, and
            // the VB error state is left clean.
            ProjectData.SetProjectError(ex);
            ProjectData.ClearProjectError();
        }
    }

    /// <summary>
    /// Lists extra hours for the employee and range, grouped by the EspecialidadesEscaloes
    /// description. Failures are absorbed the same way as for absences.
    /// </summary>
    private void CarregaGrelhaExtras264(long lngNumeroEmpregado)
    {
        DataTable rstSql;
        DAL.OLEDB.LigacaoOLEDB ligacao = new DAL.OLEDB.LigacaoOLEDB();
        rstSql = new DataTable();
        string strSql;
        string strWhere = "";
        try
        {
            // CodigoExtra >= 1 keeps only rows carrying an extras code, and this filter is always
            // appended after the fixed conditions.
            strWhere = "HorasEmpregado.CodigoExtra>=1 " + "And HorasEmpregado.NumeroEmpregado=" + lngNumeroEmpregado + " " + "And HorasEmpregado.Data>='" + Strings.Format(dtDataInicio, "yyyy-MM-dd") + "' " + "And HorasEmpregado.Data<='" + Strings.Format(dtDataFim, "yyyy-MM-dd") + "'";

            // Keeps rows of either extras hour type whose justification has Valor 1. CodigoExtra
            // is matched to Escalao to find the description, and the hours use the same H:MM
            // formatting as the absence grid.
            strSql = "SELECT EspecialidadesEscaloes.Descricao, " + "right('\x00A0' + ltrim(str(Sum(HorasEmpregado.Minutos)/60)),4) + ':' + " + "right('0' + ltrim(str(Sum(HorasEmpregado.Minutos)%60)),2) AS Horas " + "FROM JustificacaoExtras RIGHT JOIN (EspecialidadesEscaloes RIGHT JOIN HorasEmpregado ON EspecialidadesEscaloes.Escalao = HorasEmpregado.CodigoExtra) ON JustificacaoExtras.JustificacaoExtra = HorasEmpregado.JustificacaoExtra " + "WHERE ((HorasEmpregado.TipoHora=" + ((int)FuncoesWeb.TiposDeHora.THRExtrasValor1).ToString() + " Or HorasEmpregado.TipoHora=" + ((int)FuncoesWeb.TiposDeHora.THRExtrasValor2).ToString() + ") ) " + "And JustificacaoExtras.Valor=1" + (Operators.CompareString(strWhere, "", false) == 0 ? "" : " And ") + strWhere + " GROUP BY EspecialidadesEscaloes.Descricao";

            ligacao.DataAdapter.SelectCommand.CommandText = strSql;
            ligacao.DataAdapter.Fill(rstSql);

            grdDadosExtras264.DataSource = rstSql;
            grdDadosExtras264.DataBind();
        }
        catch (Exception ex)
        {
            // Any failure while building, filling or binding is swallowed here, and the grid keeps
            // its previous state.
            ProjectData.SetProjectError(ex);
            ProjectData.ClearProjectError();
        }
    }

    /// <summary>
    /// Does the same work as Cabecalho264 but writes to the 265 controls. A change to one header
    /// has to be made in the other as well.
    /// </summary>
    protected void Cabecalho265(long lngNumeroEmpregado)
    {
        double dblHorasPrevistas = 0.0;
        double dblHorasSemanais=0.0;
        int intSinal;
        string strCentroCusto;
        string strMinutosTrabalhados = "";
        string stHorasSaldo;
        int intImprimirLogo;

        pnlNumeroEmpregado265.Visible = true;
        // The same configuration value as in copy 264: 0 or a missing row shows the name and hides
        // the image.
        intImprimirLogo = Convert.ToInt32(Math.Round(Conversion.Val(DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select sisConfiguracaoGeral.ImprimirLogo From sisConfiguracaoGeral Where sisConfiguracaoGeral.Codigo=1") + "")));
        lblCronos265.Text = "Cronos®";
        lblNomeEmpresa265.Text = FuncoesWeb.NomeEmpresa();
        lblNomeEmpresa265.Visible = (intImprimirLogo == 0 | intImprimirLogo == 2 | intImprimirLogo == 3 | intImprimirLogo == 5);
        ImgCabecalho265.Visible = (intImprimirLogo != 0 & intImprimirLogo != 3);
        if (ImgCabecalho265.Visible)
        {
            if (!(FuncoesWeb.ExtrairImagem("Select CabecalhosRodapes.ObjectoStream As Imagem From CabecalhosRodapes Where CabecalhosRodapes.Codigo=2", Request.PhysicalApplicationPath + @"Imagens\", "Logo.jpg"))) { ImgCabecalho265.Visible = false; }
        }
        lblTitulo265.Text = "Resumo mensal do ponto";
        // Like Cabecalho264, this fills in an unset end date, so grids in copy 265 depend on it
        // running first.
        if ((dtDataFim.CompareTo(DateTime.MinValue) == 0)) { dtDataFim = DateAndTime.Now; }
        dblHorasSemanais = Conversion.Val(FuncoesWeb.LerCampoTabela("qryHorasSemanaisEmpregado", "HorasSemanais", "NumeroEmpregado=" + lngNumeroEmpregado.ToString(), 0.0.ToString()));
        // A missing or zero weekly figure becomes 40 hours before the expected hours are computed.
        if ((dblHorasSemanais == 0.0)) { dblHorasSemanais = 40.0; }
        dblHorasPrevistas = FuncoesWeb.HorasPrevistas(dtDataInicio, dtDataFim, dblHorasSemanais);
        lblHorasPrevistas265.Text = FuncoesWeb.strHorasMinutos(Convert.ToInt64(Math.Round(dblHorasPrevistas * 60)));

        strMinutosTrabalhados = "" + DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select Sum(HorasEmpregado.Minutos) From HorasEmpregado " + "Where HorasEmpregado.TipoHora=" + (int)FuncoesWeb.TiposDeHora.THRTrabalhadas + " And HorasEmpregado.NumeroEmpregado=" + lngNumeroEmpregado + " And HorasEmpregado.Data>='" + Strings.Format(dtDataInicio, "yyyy-MM-dd") + "' And HorasEmpregado.Data<='" + Strings.Format(dtDataFim, "yyyy-MM-dd") + "'");

        if (Operators.CompareString(strMinutosTrabalhados, "", false) != 0)
        {
            // The same H:MM formatting as in copy 264: 135 minutes gives " 2:15", and hours of 100
            // or more lose the leading padding.
            lblHorasTrabalhadas265.Text = Strings.Right("\x00A0" + Strings.LTrim(Conversion.Str(Conversion.Int(Operators.DivideObject(Conversion.Int(strMinutosTrabalhados), 60)))), 3) + ":" + Strings.Right("0" + Strings.LTrim(Conversion.Str(Conversions.ToInteger(strMinutosTrabalhados) % 60)), 2);
        }

        stHorasSaldo = "" + DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select Sum(HorasEmpregado.Minutos * HorasEmpregado.Sinal) From HorasEmpregado Where HorasEmpregado.TipoHora=" + (int)FuncoesWeb.TiposDeHora.THRSaldo + " And HorasEmpregado.NumeroEmpregado=" + lngNumeroEmpregado + " And HorasEmpregado.Data>='" + Strings.Format(dtDataInicio, "yyyy-MM-dd") + "' And HorasEmpregado.Data<='" + Strings.Format(dtDataFim, "yyyy-MM-dd") + "'");

        // Only the sign of the net balance is used here, and it picks the label colour below.
        intSinal = Conversion.Val(stHorasSaldo) < 0 ? -1 : 1;
        lblHorasSaldo265.Text = FuncoesWeb.strHorasMinutos(Convert.ToInt64(Math.Round(Conversion.Val(stHorasSaldo))));
        lblHorasSaldo265.ForeColor = (intSinal == -1 ? FuncoesWeb.ConverterCorName(lngCorImpressaoFaltas) : FuncoesWeb.ConverterCorName(lngCorImpressaoExtras));
        lblNumeroEmpregado265.Text = lngNumeroEmpregado + "";
        lblNome265.Text = Conversions.ToString(DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select Pessoal.Nome From Pessoal Where Pessoal.NumeroEmpregado=" + lngNumeroEmpregado));
        strCentroCusto = "" + DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select Pessoal.CentroCusto From Pessoal Where Pessoal.NumeroEmpregado=" + lngNumeroEmpregado);
        if (Operators.CompareString(strCentroCusto, "", false) != 0)
        {
            RotuloCentroCusto265.Visible = true;
            lblCentroCusto265.Visible = true;
            // The cost-centre code is shown first, followed by its description looked up with
            // single quotes doubled.
            lblCentroCusto265.Text = strCentroCusto + " - " + DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select CentroCusto.Descricao From CentroCusto Where CentroCusto.CentroCusto='" + strCentroCusto.Replace("'", "''") + "'");
        }
        RotuloOficina265.Visible = false;
        RotuloAdmissao265.Visible = false;
    }

    /// <summary>
    /// Runs the caller's SQL after ValidarstrSql and binds the result to the 265 general grid.
    /// </summary>
    protected void CarregaGrelha265(long lngNumeroEmpregado, string strSql)
    {
        DataTable rstGrelha;

        rstGrelha = new DataTable();
        strSql = ValidarstrSql(strSql, lngNumeroEmpregado);
        rstGrelha = DAL.OLEDB.LigacaoFastOLEDB.FastExecReader(strSql);
        grdDados265.DataSource = rstGrelha;
        grdDados265.DataBind();
        // Clearing after DataBind does not affect the rows that are already rendered.
        rstGrelha.Clear();
    }

    protected void grdDados265_RowDataBound(object sender, GridViewRowEventArgs e)
    {
        // Uses the same row handler as copy 264, so both general grids format rows identically.
        grdDados_RowData(sender, e);
    }

    /// <summary>
    /// Builds the absence summary for copy 265 with the same query as CarregaGrelhaFaltas264.
    /// </summary>
    private void CarregaGrelhaFaltas265(long lngNumeroEmpregado)
    {
        DataTable rstSql;
        DAL.OLEDB.LigacaoOLEDB ligacao = new DAL.OLEDB.LigacaoOLEDB();
        rstSql = new DataTable();
        string strSql;
        string strWhere = "";
        try
        {
            strWhere = "HorasEmpregado.CodigoFalta>=1 " + "And HorasEmpregado.NumeroEmpregado=" + lngNumeroEmpregado + " " + "And HorasEmpregado.Data>='" + Strings.Format(dtDataInicio, "yyyy-MM-dd") + "' " + "And HorasEmpregado.Data<='" + Strings.Format(dtDataFim, "yyyy-MM-dd") + "'";
            // Hours are formatted in SQL as padded H:MM, with one row per absence code.
            strSql = "SELECT (Select Faltas.Descricao From Faltas Where Faltas.CodigoFalta=HorasEmpregado.CodigoFalta) As Descricao, " + "right('\x00A0' + ltrim(str(Sum(HorasEmpregado.Minutos)/60)),4) + ':' + " + "right('0' + ltrim(str(Sum(HorasEmpregado.Minutos)%60)),2) AS Horas " + "FROM HorasEmpregado  WHERE HorasEmpregado.TipoHora " + "In (" + ((int)FuncoesWeb.TiposDeHora.THRFaltas).ToString() + ") " + (Operators.CompareString(strWhere, "", false) == 0 ? "" : " And ") + strWhere + " Group By HorasEmpregado.CodigoFalta";
            ligacao.DataAdapter.SelectCommand.CommandText = strSql;
            ligacao.DataAdapter.Fill(rstSql);
            grdDadosFaltas265.DataSource = rstSql;
            grdDadosFaltas265.DataBind();
        }
        catch (Exception ex)
        {
            // Errors are recorded and cleared at once, so the grid stays unbound and the page goes
            // on.
            ProjectData.SetProjectError(ex);
            ProjectData.ClearProjectError();
        }
    }

    /// <summary>
    /// Builds the extras summary for copy 265 with the same joins and Valor 1 filter as
    /// CarregaGrelhaExtras264.
    /// </summary>
    private void CarregaGrelhaExtras265(long lngNumeroEmpregado)
    {
        DataTable rstSql;
        DAL.OLEDB.LigacaoOLEDB ligacao = new DAL.OLEDB.LigacaoOLEDB();
        rstSql = new DataTable();
        string strSql;
        string strWhere = "";
        try
        {
            strWhere = "HorasEmpregado.CodigoExtra>=1 " + "And HorasEmpregado.NumeroEmpregado=" + lngNumeroEmpregado + " " + "And HorasEmpregado.Data>='" + Strings.Format(dtDataInicio, "yyyy-MM-dd") + "' " + "And HorasEmpregado.Data<='" + Strings.Format(dtDataFim, "yyyy-MM-dd") + "'";

            // Only the two extras hour types with a justification of Valor 1 are counted, grouped
            // by escalão description.
            strSql = "SELECT EspecialidadesEscaloes.Descricao, " + "right('\x00A0' + ltrim(str(Sum(HorasEmpregado.Minutos)/60)),4) + ':' + " + "right('0' + ltrim(str(Sum(HorasEmpregado.Minutos)%60)),2) AS Horas " + "FROM JustificacaoExtras RIGHT JOIN (EspecialidadesEscaloes RIGHT JOIN HorasEmpregado ON EspecialidadesEscaloes.Escalao = HorasEmpregado.CodigoExtra) ON JustificacaoExtras.JustificacaoExtra = HorasEmpregado.JustificacaoExtra " + "WHERE ((HorasEmpregado.TipoHora=" + ((int)FuncoesWeb.TiposDeHora.THRExtrasValor1).ToString() + " Or HorasEmpregado.TipoHora=" + ((int)FuncoesWeb.TiposDeHora.THRExtrasValor2).ToString() + ") ) " + "And JustificacaoExtras.Valor=1" + (Operators.CompareString(strWhere, "", false) == 0 ? "" : " And ") + strWhere + " GROUP BY EspecialidadesEscaloes.Descricao";

            ligacao.DataAdapter.SelectCommand.CommandText = strSql;
            ligacao.DataAdapter.Fill(rstSql);
            grdDadosExtras265.DataSource = rstSql;
            grdDadosExtras265.DataBind();
        }
        catch (Exception ex)
        {
            // The exception is absorbed here, so a failed query leaves the grid unbound without
            // stopping the page.
            ProjectData.SetProjectError(ex);
            ProjectData.ClearProjectError();
        }
    }
}
