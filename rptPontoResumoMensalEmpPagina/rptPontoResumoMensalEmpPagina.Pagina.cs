using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Reflection;
using System.Web.UI;
using System.Web.UI.WebControls;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using Image = System.Web.UI.WebControls.Image;

public partial class relatorios_rptPontoResumoMensalEmpPagina
{
    // The controls of one section, in page order, with the fixed text of the captions. "<br" starts a
    // line; the footer panel holds what follows it, and the employee panel holds the whole section.
    private static readonly string[] ControlosCabecalho = { "ImgCabecalho", "lblNomeEmpresa", "lblCronos", "<br", "lblTitulo", "<br",
        "RotuloEmpregado=Empregado: ", "lblNumeroEmpregado", "RotuloSeparador= - ", "lblNome", "<br", "RotuloCentroCusto=Centro de custo: ", "lblCentroCusto", "<br",
        "RotuloOficina=Oficina: ", "lblOficina", "RotuloAdmissao=Admissão: ", "lblAdmissao", "grdDados" };
    private static readonly string[] ControlosRodape = { "RotuloHorasPrevistas=Horas previstas: ", "lblHorasPrevistas", "<br",
        "RotuloHorasTrabalhadas=Horas trabalhadas: ", "lblHorasTrabalhadas", "<br", "RotuloHorasSaldo=Saldo: ", "lblHorasSaldo",
        "grdDadosFaltas", "grdDadosExtras", "RotuloTexto=Tomei conhecimento.", "<br", "RotuloAssinatura=Assinatura: ______________________________" };
    // The control fields and properties the declaration files give the page, by name.
    private static readonly Dictionary<string, MemberInfo> MembrosPagina = typeof(relatorios_rptPontoResumoMensalEmpPagina)
        .GetMembers(BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.DeclaredOnly)
        .Where(m => m is FieldInfo || m is PropertyInfo).GroupBy(m => m.Name).ToDictionary(g => g.Key, g => g.First());
    private readonly Dictionary<string, Control> controlos = new Dictionary<string, Control>();
    private LordaVex.Classes.login login = new LordaVex.Classes.login();

    /// <summary>
    /// Builds the 301 sections, hidden until Imprimir fills one, inside phSeccoes.
    /// </summary>
    protected void Page_Init(object sender, EventArgs e)
    {
        Control phSeccoes = FindControl("phSeccoes");
        for (int n = 1; n <= 301; n++)
        {
            Panel pnlNumeroEmpregado = (Panel)NovoControlo("pnlNumeroEmpregado", n, phSeccoes);
            pnlNumeroEmpregado.Visible = false;
            pnlNumeroEmpregado.Style["page-break-after"] = "always";
            foreach (string nome in ControlosCabecalho) NovoControlo(nome, n, pnlNumeroEmpregado);
            Panel pnlRodapeTotais = (Panel)NovoControlo("pnlRodapeTotais", n, pnlNumeroEmpregado);
            pnlRodapeTotais.Visible = false;
            foreach (string nome in ControlosRodape) NovoControlo(nome, n, pnlRodapeTotais);
            controlos["RotuloCentroCusto" + n].Visible = false;
            controlos["lblCentroCusto" + n].Visible = false;
        }
    }

    /// <summary>
    /// Adds control nome+n to pai and gives it to the page's member of that name, if any (the grid
    /// properties wire their row handler); a day grid with no member gets grdDadosN_RowDataBound when
    /// that exists, else grdDados_RowData.
    /// </summary>
    private Control NovoControlo(string nome, int n, Control pai)
    {
        if (nome == "<br")
        {
            pai.Controls.Add(new LiteralControl("<br />"));
            return null;
        }
        string[] partes = nome.Split('=');
        Control c = partes[0].StartsWith("grd") ? new GridView() : partes[0].StartsWith("pnl") ? new Panel() : partes[0].StartsWith("Img") ? new Image { ImageUrl = "~/Imagens/Logo.jpg" } : (Control)new Label { Text = partes.Length > 1 ? partes[1] : "" };
        c.ID = partes[0] + n;
        pai.Controls.Add(c);
        controlos[c.ID] = c;
        MemberInfo membro;
        if (MembrosPagina.TryGetValue(c.ID, out membro))
        {
            if (membro is PropertyInfo) ((PropertyInfo)membro).SetValue(this, c); else ((FieldInfo)membro).SetValue(this, c);
        }
        else if (partes[0] == "grdDados")
        {
            MethodInfo metodo = typeof(relatorios_rptPontoResumoMensalEmpPagina).GetMethod(c.ID + "_RowDataBound", BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic) ?? typeof(relatorios_rptPontoResumoMensalEmpPagina).GetMethod("grdDados_RowData", BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic);
            ((GridView)c).RowDataBound += (GridViewRowEventHandler)Delegate.CreateDelegate(typeof(GridViewRowEventHandler), this, metodo);
        }
        return c;
    }

    private T Controlo<T>(string nome, int seccao) where T : Control
    {
        return (T)controlos[nome + seccao];
    }

    /// <summary>
    /// Prints the listing of the punches page (?Filtro= is its filter) over the filter's period, by
    /// default the current month.
    /// </summary>
    protected void Page_Load(object sender, EventArgs e)
    {
        login.getLogin("");
        PeriodoDoFiltro((int)Conversion.Val(Request.QueryString["Filtro"] + ""));
        if (dtDataInicio == DateTime.MinValue)
        {
            DateTime dtMes = dtDataFim == DateTime.MinValue ? DateTime.Today : dtDataFim;
            dtDataInicio = new DateTime(dtMes.Year, dtMes.Month, 1);
        }
        if (dtDataFim == DateTime.MinValue)
        {
            dtDataFim = new DateTime(dtDataInicio.Year, dtDataInicio.Month, 1).AddMonths(1).AddDays(-1);
        }
        // A negative balance prints in red, a positive one in blue.
        lngCorImpressaoFaltas = ColorTranslator.ToOle(Color.Red);
        lngCorImpressaoExtras = ColorTranslator.ToOle(Color.Blue);
        // Imprimir cuts the listing's SQL at its "Order By": without a listing there is nothing to print.
        if (Strings.InStr(LordaVex.Relatorios.LerSQL(), "Order By", CompareMethod.Binary) > 0)
        {
            Imprimir();
        }
    }

    /// <summary>
    /// The bounds the filter's lines on a date field named ...Data put on it (the value of a "?" line
    /// is the one the signed-in employee typed) go to dtDataInicio and dtDataFim.
    /// </summary>
    private void PeriodoDoFiltro(int intFiltro)
    {
        DataTable linhas = LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecReader(LordaVex.FuncoesWeb.CriaSqlFiltro(intFiltro));
        foreach (DataRow linha in linhas.Rows)
        {
            string strValor = LordaVex.FuncoesWeb.FormataStrData((linha["Valor"] + "" == "?" ? linha["ValorFiltro"] : linha["Valor"]) + "", "");
            if (Conversion.Val(linha["Tipo"] + "") != 2 || !(linha["Campo"] + "").EndsWith("Data") || !Information.IsDate(strValor)) continue;
            DateTime dt = Conversions.ToDate(strValor);
            string strOperador = linha["DescricaoOperador"] + "";
            if (strOperador == "=" || strOperador.StartsWith(">")) dtDataInicio = strOperador == ">" ? dt.AddDays(1) : dt;
            if (strOperador == "=" || strOperador.StartsWith("<") && strOperador != "<>") dtDataFim = strOperador == "<" ? dt.AddDays(-1) : dt;
        }
    }

    /// <summary>
    /// The day query of Imprimir for one employee: its Order By goes, and the rows of the employee
    /// come in date order.
    /// </summary>
    protected string ValidarstrSql(string strSql, long lngNumeroEmpregado)
    {
        int i = strSql.LastIndexOf(" Order By ", StringComparison.Ordinal);
        if (i >= 0) strSql = strSql.Substring(0, i);
        return "Select * From (" + strSql + ") As PP Where NumeroEmpregado2=" + lngNumeroEmpregado + " Order By NumeroEmpregado2, Data2, Tipo";
    }

    /// <summary>
    /// Row formatting of the day grids: the weekday and the date, each punch as HH:MM (in italics when
    /// typed in by hand), entry/exit headings on the punch columns, and the last four columns
    /// (DiadeSemana, NumeroEmpregado2, Data2, Tipo), which only feed the query, hidden.
    /// </summary>
    protected void grdDados_RowData(object sender, GridViewRowEventArgs e)
    {
        int i;
        for (i = Math.Max(0, e.Row.Cells.Count - 4); i < e.Row.Cells.Count; i++) e.Row.Cells[i].Visible = false;
        if (e.Row.RowType == DataControlRowType.Header)
        {
            // Punch columns are named 01, 02, ...: odd ones are entries, even ones exits.
            for (i = 0; i < e.Row.Cells.Count; i++)
            {
                string strTexto = e.Row.Cells[i].Text;
                if (strTexto.Length == 2 && Information.IsNumeric(strTexto)) e.Row.Cells[i].Text = Conversions.ToInteger(strTexto) % 2 == 1 ? "Entrada" : "Saída";
            }
        }
        else if (e.Row.RowType == DataControlRowType.DataRow)
        {
            DataRowView linha = (DataRowView)e.Row.DataItem;
            DateTime dtDia = Conversions.ToDate(linha["Data"]);
            e.Row.Cells[0].Text = LordaVex.FuncoesWeb.TraduzDiadeSemana((int)dtDia.DayOfWeek + 1);
            e.Row.Cells[1].Text = Strings.Format(dtDia, "dd-MM-yyyy");
            for (i = 0; i < linha.Row.Table.Columns.Count && i < e.Row.Cells.Count; i++)
            {
                string strNome = linha.Row.Table.Columns[i].ColumnName;
                string strPicagem = linha[i] + "";
                // A punch is HH:MM followed by its Manual flag: 0, or -1 when typed in by hand.
                if (strNome.Length != 2 || !Information.IsNumeric(strNome) || strPicagem.Length < 5) continue;
                e.Row.Cells[i].Text = strPicagem.Substring(0, 5);
                if (strPicagem.Substring(5).Trim() != "0" && strPicagem.Substring(5).Trim() != "") e.Row.Cells[i].Font.Italic = true;
            }
        }
    }

    /// <summary>
    /// The header of section seccao, as Cabecalho262: company name and/or logo, title, employee,
    /// cost centre, and the expected, worked and balance hours of dtDataInicio to dtDataFim.
    /// </summary>
    protected void Cabecalho(int seccao, long lngNumeroEmpregado)
    {
        double dblHorasPrevistas;
        int intValorImagemLogotipo, intSinal;
        double dblHorasSemanais;
        string strTmp;
        Label lblNomeEmpresa = Controlo<Label>("lblNomeEmpresa", seccao);
        Image ImgCabecalho = Controlo<Image>("ImgCabecalho", seccao);
        Label lblHorasSaldo = Controlo<Label>("lblHorasSaldo", seccao);
        Controlo<Panel>("pnlNumeroEmpregado", seccao).Visible = true;
        intValorImagemLogotipo = (int)Math.Round(Conversion.Val(LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select sisConfiguracaoGeral.ImprimirLogo From sisConfiguracaoGeral Where sisConfiguracaoGeral.Codigo=1") + ""));
        Controlo<Label>("lblCronos", seccao).Text = "Cronos®";
        lblNomeEmpresa.Text = LordaVex.FuncoesWeb.NomeEmpresa();
        lblNomeEmpresa.Visible = (intValorImagemLogotipo == 0) || (intValorImagemLogotipo == 2) || (intValorImagemLogotipo == 3) || (intValorImagemLogotipo == 5);
        ImgCabecalho.Visible = (intValorImagemLogotipo != 0) && (intValorImagemLogotipo != 3);
        if (ImgCabecalho.Visible)
        {
            if (!LordaVex.FuncoesWeb.ExtrairImagem("Select CabecalhosRodapes.ObjectoStream As Imagem From CabecalhosRodapes Where CabecalhosRodapes.Codigo=2", Request.PhysicalApplicationPath + "Imagens\\", "Logo.jpg"))
            {
                ImgCabecalho.Visible = false;
            }
        }
        Controlo<Label>("lblTitulo", seccao).Text = "Resumo mensal do ponto";
        if (DateTime.Compare(dtDataFim, DateTime.MinValue) == 0)
        {
            dtDataFim = DateAndTime.Now;
        }
        dblHorasSemanais = Conversion.Val(LordaVex.FuncoesWeb.LerCampoTabela("qryHorasSemanaisEmpregado", "HorasSemanais", "NumeroEmpregado=" + lngNumeroEmpregado, "0"));
        if (dblHorasSemanais == 0)
            dblHorasSemanais = 40;
        dblHorasPrevistas = LordaVex.FuncoesWeb.HorasPrevistas(dtDataInicio, dtDataFim, dblHorasSemanais);
        Controlo<Label>("lblHorasPrevistas", seccao).Text = LordaVex.FuncoesWeb.strHorasMinutos((long)Math.Round(dblHorasPrevistas * 60));
        strTmp = LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select Sum(HorasEmpregado.Minutos) From HorasEmpregado Where HorasEmpregado.TipoHora=0 And " + Periodo(lngNumeroEmpregado)) + "";
        if (strTmp != "")
        {
            Controlo<Label>("lblHorasTrabalhadas", seccao).Text = Strings.Right("\u00A0" + Strings.LTrim(Conversion.Str(Conversion.Int(Operators.DivideObject(Conversion.Int(strTmp), 60)))), 3) + ":" + Strings.Right("0" + Strings.LTrim(Conversion.Str(Conversions.ToInteger(strTmp) % 60)), 2);
        }
        strTmp = LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select Sum(HorasEmpregado.Minutos * HorasEmpregado.Sinal) From HorasEmpregado Where HorasEmpregado.TipoHora=4 And " + Periodo(lngNumeroEmpregado)) + "";
        intSinal = Conversion.Val(strTmp) < 0 ? -1 : 1;
        lblHorasSaldo.Text = LordaVex.FuncoesWeb.strHorasMinutos((long)Math.Round(Conversion.Val(strTmp)));
        lblHorasSaldo.ForeColor = intSinal == -1 ? LordaVex.FuncoesWeb.ConverterCorName(lngCorImpressaoFaltas) : LordaVex.FuncoesWeb.ConverterCorName(lngCorImpressaoExtras);
        Controlo<Label>("lblNumeroEmpregado", seccao).Text = lngNumeroEmpregado + "";
        Controlo<Label>("lblNome", seccao).Text = Conversions.ToString(LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select Pessoal.Nome From Pessoal Where Pessoal.NumeroEmpregado=" + lngNumeroEmpregado));
        strTmp = LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select Pessoal.CentroCusto From Pessoal Where Pessoal.NumeroEmpregado=" + lngNumeroEmpregado) + "";
        if (strTmp != "")
        {
            Controlo<Label>("RotuloCentroCusto", seccao).Visible = true;
            Controlo<Label>("lblCentroCusto", seccao).Visible = true;
            Controlo<Label>("lblCentroCusto", seccao).Text = strTmp + " - " + LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select CentroCusto.Descricao From CentroCusto Where CentroCusto.CentroCusto='" + strTmp.Replace("'", "''") + "'");
        }
        Controlo<Label>("RotuloOficina", seccao).Visible = false;
        Controlo<Label>("RotuloAdmissao", seccao).Visible = false;
    }

    /// <summary>The day grid of section seccao: Imprimir's query for the employee.</summary>
    protected void CarregaGrelha(int seccao, long lngNumeroEmpregado, string strSql)
    {
        DataTable dt = LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecReader(ValidarstrSql(strSql, lngNumeroEmpregado));
        GridView grdDados = Controlo<GridView>("grdDados", seccao);
        grdDados.DataSource = dt;
        grdDados.DataBind();
        dt.Clear();
    }

    /// <summary>The absences of section seccao per absence code, as H:MM, over the period.</summary>
    private void CarregaGrelhaFaltas(int seccao, long lngNumeroEmpregado)
    {
        CarregaGrelhaTotais(Controlo<GridView>("grdDadosFaltas", seccao), "SELECT (Select Faltas.Descricao From Faltas Where Faltas.CodigoFalta=HorasEmpregado.CodigoFalta) As Descricao, right('\u00A0' + ltrim(str(Sum(HorasEmpregado.Minutos)/60)),4) + ':' + right('0' + ltrim(str(Sum(HorasEmpregado.Minutos)%60)),2) AS Horas FROM HorasEmpregado  WHERE HorasEmpregado.TipoHora In (1)  And HorasEmpregado.CodigoFalta>=1 And " + Periodo(lngNumeroEmpregado) + " Group By HorasEmpregado.CodigoFalta");
    }

    /// <summary>The overtime of section seccao per category (justifications with Valor=1), as H:MM, over the period.</summary>
    private void CarregaGrelhaExtras(int seccao, long lngNumeroEmpregado)
    {
        CarregaGrelhaTotais(Controlo<GridView>("grdDadosExtras", seccao), "SELECT EspecialidadesEscaloes.Descricao, right('\u00A0' + ltrim(str(Sum(HorasEmpregado.Minutos)/60)),4) + ':' + right('0' + ltrim(str(Sum(HorasEmpregado.Minutos)%60)),2) AS Horas FROM JustificacaoExtras RIGHT JOIN (EspecialidadesEscaloes RIGHT JOIN HorasEmpregado ON EspecialidadesEscaloes.Escalao = HorasEmpregado.CodigoExtra) ON JustificacaoExtras.JustificacaoExtra = HorasEmpregado.JustificacaoExtra WHERE ((HorasEmpregado.TipoHora=2 Or HorasEmpregado.TipoHora=3) ) And JustificacaoExtras.Valor=1 And HorasEmpregado.CodigoExtra>=1 And " + Periodo(lngNumeroEmpregado) + " GROUP BY EspecialidadesEscaloes.Descricao");
    }

    private string Periodo(long lngNumeroEmpregado)
    {
        return "HorasEmpregado.NumeroEmpregado=" + lngNumeroEmpregado + " And HorasEmpregado.Data>='" + Strings.Format(dtDataInicio, "yyyy-MM-dd") + "' And HorasEmpregado.Data<='" + Strings.Format(dtDataFim, "yyyy-MM-dd") + "'";
    }

    private void CarregaGrelhaTotais(GridView grdDados, string strSql)
    {
        DataTable objDataTable = new DataTable();
        LordaVex.DAL.OLEDB.LigacaoOLEDB ligacaoOLEDB = new LordaVex.DAL.OLEDB.LigacaoOLEDB();
        try
        {
            ligacaoOLEDB.DataAdapter.SelectCommand.CommandText = strSql;
            ligacaoOLEDB.DataAdapter.Fill(objDataTable);
            grdDados.DataSource = objDataTable;
            grdDados.DataBind();
        }
        catch (Exception e)
        {
            // As in the numbered copies, a failure leaves the grid unbound without stopping the page.
            ProjectData.SetProjectError(e);
            ProjectData.ClearProjectError();
        }
    }
}
