/*
 * Fills two parallel report sections, 262 and 263, for one employee at a time, and each section
 * has its own set of controls. The header methods read the logo setting, the weekly hours and the
 * hour totals, and then show the employee's name and cost centre. The grid loaders bind a main
 * grid from caller-supplied SQL, plus absence and overtime grids grouped by code. Every query
 * reads the shared dtDataInicio and dtDataFim period. The header method sets dtDataFim to the
 * current time when it is unset, so calling it before the grid loaders gives all of them the same
 * end date.
 */
using System;
using System.Data;
using System.Web;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;
using System.Reflection.Emit;
using System.Xml.Xsl;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

public partial class relatorios_rptPontoResumoMensalEmpPagina : System.Web.UI.Page
{
    protected void Cabecalho262(long lngNumeroEmpregado)
    {
        double dblHorasPrevistas;
        int intValorImagemLogotipo, intSinal;
        double dblHorasSemanais;
        string strTmp;
        string strHorasTrabalhadas = "";
        string strHorasSaldo = "";
        this.pnlNumeroEmpregado262.Visible = true;
        // The setting is read as text and parsed with Val, so a missing row or NULL becomes 0.
        // That shows the company name and hides the image.
        intValorImagemLogotipo = (int)Math.Round(Conversion.Val(LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select sisConfiguracaoGeral.ImprimirLogo From sisConfiguracaoGeral Where sisConfiguracaoGeral.Codigo=1") + ""));
        this.lblCronos262.Text = ("Cronos®");
        this.lblNomeEmpresa262.Text = LordaVex.FuncoesWeb.NomeEmpresa();
        // Worked cases: value 0 or 3 shows the name only, 2 or 5 shows both, and 1, 4 or anything
        // else shows only the image.
        this.lblNomeEmpresa262.Visible = (intValorImagemLogotipo == 0) || (intValorImagemLogotipo == 2) || (intValorImagemLogotipo == 3) || (intValorImagemLogotipo == 5);
        ImgCabecalho262.Visible = (intValorImagemLogotipo != 0) && (intValorImagemLogotipo != 3);
        if (ImgCabecalho262.Visible)
        {
            // The image stays visible only if ExtrairImagem reports success for Imagens\Logo.jpg
            // under the application path. A failed extraction falls back to no image.
            if (!LordaVex.FuncoesWeb.ExtrairImagem("Select CabecalhosRodapes.ObjectoStream As Imagem From CabecalhosRodapes Where CabecalhosRodapes.Codigo=2", Request.PhysicalApplicationPath + ("Imagens\\"), "Logo.jpg"))
            {
                ImgCabecalho262.Visible = false;
            }
        }
        this.lblTitulo262.Text = ("Resumo mensal do ponto");
        // An unset end date becomes now, and every later query in this section and the grid
        // loaders uses it as the upper bound.
        if (DateTime.Compare(dtDataFim, DateTime.MinValue) == 0)
        {
            dtDataFim = DateAndTime.Now;
        }
        // Weekly hours come from the query with "0" as the default, and a zero result is replaced
        // by 40. An employee with no entry is therefore planned at 40 hours a week.
        dblHorasSemanais = Conversion.Val(LordaVex.FuncoesWeb.LerCampoTabela("qryHorasSemanaisEmpregado", "HorasSemanais", ("NumeroEmpregado=" + lngNumeroEmpregado), 0 + ""));
        if (dblHorasSemanais == 0)
            dblHorasSemanais = 40;
        dblHorasPrevistas = LordaVex.FuncoesWeb.HorasPrevistas(dtDataInicio, dtDataFim, dblHorasSemanais);
        // The decimal hours are shown as H:MM: 12.5 shows as "12:30".
        this.lblHorasPrevistas262.Text = LordaVex.FuncoesWeb.strHorasMinutos((long)Math.Round(dblHorasPrevistas * 60));
        // Type 0 rows are summed in minutes over the inclusive date range. Appending "" turns a
        // NULL or DBNull sum into an empty string, which skips the label.
        strTmp = (LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select Sum(HorasEmpregado.Minutos) From HorasEmpregado Where HorasEmpregado.TipoHora=0 And HorasEmpregado.NumeroEmpregado=" + lngNumeroEmpregado + " And HorasEmpregado.Data>='" + Strings.Format(dtDataInicio, ("yyyy-MM-dd")) + ("' And HorasEmpregado.Data<='") + Strings.Format(dtDataFim, ("yyyy-MM-dd")) + ("'")) + "");
        if (strTmp != ("") )
        {
            // Whole hours are right-aligned in three characters padded with a non-breaking space,
            // and minutes are zero-padded to two. For 125 minutes, 125/60 gives 2 and 125%60 gives
            // 5, so the label shows a non-breaking space, then "2:05".
            this.lblHorasTrabalhadas262.Text = (Strings.Right(("\u00A0") + Strings.LTrim(Conversion.Str(Conversion.Int(Operators.DivideObject(Conversion.Int(strTmp), 60)))), 3) + (":") + Strings.Right(("0") + Strings.LTrim(Conversion.Str(Conversions.ToInteger(strTmp) % 60)), 2));
        }
        // The type 4 balance multiplies each row's minutes by its Sinal column, so the sum is a
        // signed minute count.
        strTmp = (LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar(("Select Sum(HorasEmpregado.Minutos * HorasEmpregado.Sinal) From HorasEmpregado Where HorasEmpregado.TipoHora=4 And HorasEmpregado.NumeroEmpregado=") + lngNumeroEmpregado + ((" And HorasEmpregado.Data>='")) + Strings.Format(dtDataInicio, ("yyyy-MM-dd")) + ("' And HorasEmpregado.Data<='") + Strings.Format(dtDataFim, ("yyyy-MM-dd")) + ("'")) + "");
        // An empty result parses as 0 and counts as positive.
        intSinal = Conversion.Val(strTmp) < 0 ? -1 : 1;
        // The value is already in minutes, so unlike the planned hours it is not multiplied by 60
        // before formatting.
        this.lblHorasSaldo262.Text = LordaVex.FuncoesWeb.strHorasMinutos((long)Math.Round(Conversion.Val(strTmp)));
        // A negative balance uses the absence print colour and zero or positive uses the overtime
        // colour. For example, -90 minutes is shown in the absence colour.
        lblHorasSaldo262.ForeColor = (intSinal == -1 ? LordaVex.FuncoesWeb.ConverterCorName(lngCorImpressaoFaltas) : LordaVex.FuncoesWeb.ConverterCorName(lngCorImpressaoExtras));
        lblNumeroEmpregado262.Text = lngNumeroEmpregado + "";
        lblNome262.Text = Conversions.ToString(LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select Pessoal.Nome From Pessoal Where Pessoal.NumeroEmpregado=" + lngNumeroEmpregado));
        // The cost centre row appears only when the employee has a non-empty cost centre. It then
        // reads as the code, " - ", and the description found by a second lookup.
        strTmp = (LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select Pessoal.CentroCusto From Pessoal Where Pessoal.NumeroEmpregado=" + lngNumeroEmpregado)) + ("");
        if (strTmp != ("") )
        {
            RotuloCentroCusto262.Visible = true;
            this.lblCentroCusto262.Visible = true;
            // Single quotes in the code are doubled so the code can sit inside the SQL string
            // literal.
            lblCentroCusto262.Text = (strTmp + (" - ") + LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select CentroCusto.Descricao From CentroCusto Where CentroCusto.CentroCusto='" + strTmp.Replace("'", "''") + "'")) + ("");
        }

        // These two caption labels are always hidden in this section.
        this.RotuloOficina262.Visible = false;
        this.RotuloAdmissao262.Visible = false;
    }

    protected void CarregaGrelha262(long lngNumeroEmpregado , string strSql)
    {
        DataTable dt = new DataTable();
        // The caller's SQL is passed through ValidarstrSql with the employee number before it
        // runs.
        strSql = ValidarstrSql(strSql, lngNumeroEmpregado);
        dt = LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecReader(strSql);
        this.grdDados262.DataSource = dt;
        this.grdDados262.DataBind();
        // Clearing the table after DataBind leaves the grid intact, because GridView builds its
        // rows during DataBind.
        dt.Clear();
    }

    protected void grdDados262_RowDataBound(object sender, GridViewRowEventArgs e)
    {
        // Row formatting for this grid is handled by grdDados_RowData, which the 263 grid uses as
        // well.
        grdDados_RowData(sender, e);
    }

    private void CarregaGrelhaFaltas262(long lngNumeroEmpregado)
    {
        DataTable objDataTable;
        LordaVex.DAL.OLEDB.LigacaoOLEDB ligacaoOLEDB = new LordaVex.DAL.OLEDB.LigacaoOLEDB();
        objDataTable = new DataTable();
        String strWhere;
        String strSql;
        try
        {
            // strWhere is never empty here, so the " And " joiner is always added. Only rows with
            // an absence code of 1 or more for this employee and period are counted.
            strWhere = "HorasEmpregado.CodigoFalta>=1 And HorasEmpregado.NumeroEmpregado=" + lngNumeroEmpregado + " And HorasEmpregado.Data>='" + Strings.Format(dtDataInicio, "yyyy-MM-dd") + "' And HorasEmpregado.Data<='" + Strings.Format(dtDataFim, "yyyy-MM-dd") + "'";
            // Type 1 minutes are summed per absence code, and each description comes from a
            // correlated subquery on Faltas. The SQL formats hours in four characters: a total of
            // 95 minutes gives 95/60 = 1 and 95%60 = 35, so "1:35".
            strSql = "SELECT (Select Faltas.Descricao From Faltas Where Faltas.CodigoFalta=HorasEmpregado.CodigoFalta) As Descricao, right('\u00A0' + ltrim(str(Sum(HorasEmpregado.Minutos)/60)),4) + ':' + right('0' + ltrim(str(Sum(HorasEmpregado.Minutos)%60)),2) AS Horas FROM HorasEmpregado " + " WHERE HorasEmpregado.TipoHora In (1) " + ((strWhere == "" ? "" : " And ")) + strWhere + " Group By HorasEmpregado.CodigoFalta";
            ligacaoOLEDB.DataAdapter.SelectCommand.CommandText = strSql;
            // A new connection object is created for each call, and its adapter runs the assembled
            // text.
            ligacaoOLEDB.DataAdapter.Fill(objDataTable);
            grdDadosFaltas262.DataSource = objDataTable;
            grdDadosFaltas262.DataBind();
        }
        catch (Exception e)
        {
            // On any failure the error is recorded and cleared through ProjectData, and the method
            // returns without binding the grid.
            ProjectData.SetProjectError(e);
            Exception ex = e;
            ProjectData.ClearProjectError();
        }
    }

    private void CarregaGrelhaExtras262(long lngNumeroEmpregado)
    {
        DataTable objDataTable;
        LordaVex.DAL.OLEDB.LigacaoOLEDB ligacaoOLEDB = new LordaVex.DAL.OLEDB.LigacaoOLEDB();
        objDataTable = new DataTable();
        String strWhere;
        String strSql;
        try
        {
            // The overtime filter needs an overtime code of 1 or more, besides the employee and
            // the inclusive date range.
            strWhere = "HorasEmpregado.CodigoExtra>=1 And HorasEmpregado.NumeroEmpregado=" + lngNumeroEmpregado + " And HorasEmpregado.Data>='" + Strings.Format(dtDataInicio, "yyyy-MM-dd") + "' And HorasEmpregado.Data<='" + Strings.Format(dtDataFim, "yyyy-MM-dd") + "'";
            // Types 2 and 3 are grouped by the grade description joined on CodigoExtra. The WHERE
            // test on JustificacaoExtras.Valor=1 drops rows with no matching justification, so
            // only justified overtime with Valor 1 is counted.
            strSql = "SELECT EspecialidadesEscaloes.Descricao, right('\u00A0' + ltrim(str(Sum(HorasEmpregado.Minutos)/60)),4) + ':' + right('0' + ltrim(str(Sum(HorasEmpregado.Minutos)%60)),2) AS Horas FROM JustificacaoExtras RIGHT JOIN (EspecialidadesEscaloes RIGHT JOIN HorasEmpregado ON EspecialidadesEscaloes.Escalao = HorasEmpregado.CodigoExtra) ON JustificacaoExtras.JustificacaoExtra = HorasEmpregado.JustificacaoExtra" + "" + " WHERE ((HorasEmpregado.TipoHora=2 Or HorasEmpregado.TipoHora=3) ) And JustificacaoExtras.Valor=1" + ((strWhere == "" ? "" : " And ")) + strWhere + " GROUP BY EspecialidadesEscaloes.Descricao";
            ligacaoOLEDB.DataAdapter.SelectCommand.CommandText = strSql;
            ligacaoOLEDB.DataAdapter.Fill(objDataTable);
            // This grid gets one row per grade description with its summed hours.
            grdDadosExtras262.DataSource = objDataTable;
            grdDadosExtras262.DataBind();
        }
        catch (Exception e)
        {
            // As with absences, errors are swallowed here and the overtime grid is left unbound.
            ProjectData.SetProjectError(e);
            Exception ex = e;
            ProjectData.ClearProjectError();
        }
    }

    /// <summary>
    /// Fills the header of section 263 with the same steps and rules as Cabecalho262, writing to
    /// the 263 labels and image. It also sets dtDataFim to now when unset.
    /// </summary>
    protected void Cabecalho263(long lngNumeroEmpregado)
    {
        double dblHorasPrevistas;
        int intValorImagemLogotipo, intSinal;
        double dblHorasSemanais;
        string strTmp;
        string strHorasTrabalhadas = "";
        string strHorasSaldo = "";
        this.pnlNumeroEmpregado263.Visible = true;
        intValorImagemLogotipo = (int)Math.Round(Conversion.Val(LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select sisConfiguracaoGeral.ImprimirLogo From sisConfiguracaoGeral Where sisConfiguracaoGeral.Codigo=1") + ""));
        this.lblCronos263.Text = ("Cronos®");
        this.lblNomeEmpresa263.Text = LordaVex.FuncoesWeb.NomeEmpresa();
        this.lblNomeEmpresa263.Visible = (intValorImagemLogotipo == 0) || (intValorImagemLogotipo == 2) || (intValorImagemLogotipo == 3) || (intValorImagemLogotipo == 5);
        // The same logo-setting table as section 262 decides between company name, image or both.
        ImgCabecalho263.Visible = (intValorImagemLogotipo != 0) && (intValorImagemLogotipo != 3);
        if (ImgCabecalho263.Visible)
        {
            if (!LordaVex.FuncoesWeb.ExtrairImagem("Select CabecalhosRodapes.ObjectoStream As Imagem From CabecalhosRodapes Where CabecalhosRodapes.Codigo=2", Request.PhysicalApplicationPath + ("Imagens\\"), "Logo.jpg"))
            {
                ImgCabecalho263.Visible = false;
            }
        }
        this.lblTitulo263.Text = ("Resumo mensal do ponto");
        if (DateTime.Compare(dtDataFim, DateTime.MinValue) == 0)
        {
            dtDataFim = DateAndTime.Now;
        }
        dblHorasSemanais = Conversion.Val(LordaVex.FuncoesWeb.LerCampoTabela("qryHorasSemanaisEmpregado", "HorasSemanais", ("NumeroEmpregado=" + lngNumeroEmpregado), 0 + ""));
        if (dblHorasSemanais == 0)
            dblHorasSemanais = 40;
        dblHorasPrevistas = LordaVex.FuncoesWeb.HorasPrevistas(dtDataInicio, dtDataFim, dblHorasSemanais);
        this.lblHorasPrevistas263.Text = LordaVex.FuncoesWeb.strHorasMinutos((long)Math.Round(dblHorasPrevistas * 60));
        // The worked-hours total is formatted in the same three-character H:MM form as section
        // 262.
        strTmp = (LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select Sum(HorasEmpregado.Minutos) From HorasEmpregado Where HorasEmpregado.TipoHora=0 And HorasEmpregado.NumeroEmpregado=" + lngNumeroEmpregado + " And HorasEmpregado.Data>='" + Strings.Format(dtDataInicio, ("yyyy-MM-dd")) + ("' And HorasEmpregado.Data<='") + Strings.Format(dtDataFim, ("yyyy-MM-dd")) + ("'")) + "");
        if (!(strTmp == ("") ))
        {
            this.lblHorasTrabalhadas263.Text = (Strings.Right(("\u00A0") + Strings.LTrim(Conversion.Str(Conversion.Int(Operators.DivideObject(Conversion.Int(strTmp), 60)))), 3) + (":") + Strings.Right(("0") + Strings.LTrim(Conversion.Str(Conversions.ToInteger(strTmp) % 60)), 2));
        }
        strTmp = (LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar(("Select Sum(HorasEmpregado.Minutos * HorasEmpregado.Sinal) From HorasEmpregado Where HorasEmpregado.TipoHora=4 And HorasEmpregado.NumeroEmpregado=") + lngNumeroEmpregado + ((" And HorasEmpregado.Data>='")) + Strings.Format(dtDataInicio, ("yyyy-MM-dd")) + ("' And HorasEmpregado.Data<='") + Strings.Format(dtDataFim, ("yyyy-MM-dd")) + ("'")) + "");
        // The sign of the type 4 balance picks the label colour, as in section 262.
        intSinal = ((Conversion.Val(strTmp) < 0 ? -1 : 1));
        this.lblHorasSaldo263.Text = LordaVex.FuncoesWeb.strHorasMinutos((long)Math.Round(Conversion.Val(strTmp)));
        lblHorasSaldo263.ForeColor = (intSinal == -1 ? LordaVex.FuncoesWeb.ConverterCorName(lngCorImpressaoFaltas) : LordaVex.FuncoesWeb.ConverterCorName(lngCorImpressaoExtras));
        lblNumeroEmpregado263.Text = lngNumeroEmpregado + "";
        lblNome263.Text = Conversions.ToString(LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select Pessoal.Nome From Pessoal Where Pessoal.NumeroEmpregado=" + lngNumeroEmpregado));
        // The cost centre labels stay hidden unless the employee has a non-empty cost centre.
        strTmp = (LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select Pessoal.CentroCusto From Pessoal Where Pessoal.NumeroEmpregado=" + lngNumeroEmpregado)) + ("");
        if (!(strTmp == ("") ))
        {
            RotuloCentroCusto263.Visible = true;
            this.lblCentroCusto263.Visible = true;
            lblCentroCusto263.Text = (strTmp + (" - ") + LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select CentroCusto.Descricao From CentroCusto Where CentroCusto.CentroCusto='" + strTmp.Replace("'", "''") + "'")) + ("");
        }
        // The office and admission captions are hidden for this section too.
        RotuloOficina263.Visible = false;
        RotuloAdmissao263.Visible = false;
    }

    protected void CarregaGrelha263(long lngNumeroEmpregado, string strSql)
    {
        DataTable dt = new DataTable();
        // The caller's SQL goes through the same ValidarstrSql step as section 262 before it runs.
        strSql = ValidarstrSql(strSql, lngNumeroEmpregado);
        dt = LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecReader(strSql);
        this.grdDados263.DataSource = dt;
        this.grdDados263.DataBind();
        dt.Clear();
    }

    protected void grdDados263_RowDataBound(object sender, GridViewRowEventArgs e)
    {
        // Shares the row formatting of grdDados_RowData with the 262 grid.
        grdDados_RowData(sender, e);
    }

    private void CarregaGrelhaFaltas263(long lngNumeroEmpregado)
    {
        DataTable objDataTable;
        LordaVex.DAL.OLEDB.LigacaoOLEDB ligacaoOLEDB = new LordaVex.DAL.OLEDB.LigacaoOLEDB();
        objDataTable = new DataTable();
        String strWhere;
        String strSql;
        try
        {
            // Same absence filter as section 262, bound to the 263 absence grid.
            strWhere = "HorasEmpregado.CodigoFalta>=1 And HorasEmpregado.NumeroEmpregado=" + lngNumeroEmpregado + " And HorasEmpregado.Data>='" + Strings.Format(dtDataInicio, "yyyy-MM-dd") + "' And HorasEmpregado.Data<='" + Strings.Format(dtDataFim, "yyyy-MM-dd") + "'";
            strSql = "SELECT (Select Faltas.Descricao From Faltas Where Faltas.CodigoFalta=HorasEmpregado.CodigoFalta) As Descricao, right('\u00A0' + ltrim(str(Sum(HorasEmpregado.Minutos)/60)),4) + ':' + right('0' + ltrim(str(Sum(HorasEmpregado.Minutos)%60)),2) AS Horas FROM HorasEmpregado " + " WHERE HorasEmpregado.TipoHora In (1) " + ((strWhere == "" ? "" : " And ")) + strWhere + " Group By HorasEmpregado.CodigoFalta";
            ligacaoOLEDB.DataAdapter.SelectCommand.CommandText = strSql;
            ligacaoOLEDB.DataAdapter.Fill(objDataTable);
            grdDadosFaltas263.DataSource = objDataTable;
            grdDadosFaltas263.DataBind();
        }
        catch (Exception e)
        {
            // Failures are cleared and the 263 absence grid is left unbound.
            ProjectData.SetProjectError(e);
            Exception ex = e;
            ProjectData.ClearProjectError();
        }
    }

    private void CarregaGrelhaExtras263(long lngNumeroEmpregado)
    {
        DataTable objDataTable;
        LordaVex.DAL.OLEDB.LigacaoOLEDB ligacaoOLEDB = new LordaVex.DAL.OLEDB.LigacaoOLEDB();
        objDataTable = new DataTable();
        String strWhere;
        String strSql;
        try
        {
            strWhere = "HorasEmpregado.CodigoExtra>=1 And HorasEmpregado.NumeroEmpregado=" + lngNumeroEmpregado + " And HorasEmpregado.Data>='" + Strings.Format(dtDataInicio, "yyyy-MM-dd") + "' And HorasEmpregado.Data<='" + Strings.Format(dtDataFim, "yyyy-MM-dd") + "'";
            // Same justified type 2 and 3 overtime grouping as section 262, for the 263 grid.
            strSql = "SELECT EspecialidadesEscaloes.Descricao, right('\u00A0' + ltrim(str(Sum(HorasEmpregado.Minutos)/60)),4) + ':' + right('0' + ltrim(str(Sum(HorasEmpregado.Minutos)%60)),2) AS Horas FROM JustificacaoExtras RIGHT JOIN (EspecialidadesEscaloes RIGHT JOIN HorasEmpregado ON EspecialidadesEscaloes.Escalao = HorasEmpregado.CodigoExtra) ON JustificacaoExtras.JustificacaoExtra = HorasEmpregado.JustificacaoExtra" + "" + " WHERE ((HorasEmpregado.TipoHora=2 Or HorasEmpregado.TipoHora=3) ) And JustificacaoExtras.Valor=1" + ((strWhere == "" ? "" : " And ")) + strWhere + " GROUP BY EspecialidadesEscaloes.Descricao";
            ligacaoOLEDB.DataAdapter.SelectCommand.CommandText = strSql;
            ligacaoOLEDB.DataAdapter.Fill(objDataTable);
            grdDadosExtras263.DataSource = objDataTable;
            grdDadosExtras263.DataBind();
        }
        catch (Exception e)
        {
            // Failures are cleared and the 263 overtime grid is left unbound.
            ProjectData.SetProjectError(e);
            Exception ex = e;
            ProjectData.ClearProjectError();
        }
    }
}
