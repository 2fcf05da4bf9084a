/*
 * Builds one T-SQL query that turns each employee's daily punches into a row of time columns, then
 * fills up to 301 numbered page sections, one per employee. Imprimir reads the stored listing
 * query and the per-day punch limit, builds a date filter, and assembles the pivot column list,
 * the normal-hours and balance subqueries, and one correlated column for each overtime category
 * that a first database read returns. The stored query's ORDER BY tail picks the outer sort, and
 * its body, with that tail removed, is regrouped into an employee list. Each list row in turn
 * selects a numbered set of controls: a header, a day grid, a footer panel, an absences grid and
 * an overtime grid. These are filled in that order, and every section is handed the same pivot
 * query.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Data;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;

public partial class relatorios_rptPontoResumoMensalEmpPagina : System.Web.UI.Page
{
	/// <summary>
	/// Builds one pivoted day-by-day query and fills one report section per employee, in the order
	/// chosen by the report's stored query. Each section has a header, a day grid, a totals footer,
	/// an absences grid and an overtime grid.
	/// </summary>
	protected void Imprimir()
	{
		DataTable tblEmp = new DataTable();
		DataTable tblEmpregados = new DataTable();
		DataTable tblEscaloesExtras;
		int ic, maxPontosDia;
		long lNumeroEmpregado;
		string stSQL, stSQL2, stTotExtras;
		// Starts empty so that the first pass of the slot loop adds no leading comma, because the
		// IIf tests for an empty accumulator.
		string stOrdenacao2 = "";
		string stOrdenacao2Desc = "";
		string stCamposIHA = "";
		string stCampos = "";
		tblEscaloesExtras = new DataTable();
		string stWhere, stOrdenacao, stMapeamentoPonto, stSQLHorasNormais, stSQLSaldos;
		// The stored listing query is read once and used twice. Its ORDER BY tail chooses the
		// outer sort, and its body becomes the derived table that the employee list is grouped
		// from.
		string stSQLListagem = LordaVex.Relatorios.LerSQL();
		// The number of punch slots per day, and so the number of pivot columns: a value of 4
		// gives [01], [02], [03] and [04].
		maxPontosDia = LordaVex.Variaveis.LermaxPontosDia();
		// The date range is written as yyyy-MM-dd literals, and both ends are inclusive.
		stWhere = "Ponto.Data>='" + Strings.Format(dtDataInicio, "yyyy-MM-dd") + "' And Ponto.Data<='" + Strings.Format(dtDataFim, "yyyy-MM-dd") + "'";
		stWhere = LordaVex.FuncoesWeb.StrTran(stWhere, " qryPontoRefCruzada.NumeroEmpregado ", " Ponto.NumeroEmpregado ");
		stWhere = LordaVex.FuncoesWeb.StrTran(stWhere, " Data ", " Ponto.Data ");
		stTotExtras = "";
		// Each pass appends one slot to three comma-joined lists. Conversion.Str puts a leading
		// space before positive numbers, which Trim removes before the zero padding: Str(7) is "
		// 7", trimmed to "7", then "07". With maxPontosDia = 3, stOrdenacao2 ends as
		// "[01],[02],[03]".
		for (ic = 1; ic <= maxPontosDia; ic++)
		{
			// Pivot column names are the punch order, zero-padded to two digits: ic=3 gives "[03]"
			// and ic=12 gives "[12]". The names stay distinct only while maxPontosDia is at most
			// 99. At 100, Right("0100",2) gives "[00]".
			stOrdenacao2 = stOrdenacao2 + Interaction.IIf(stOrdenacao2 == "", "", ",") + "[" + Strings.Right("0" + Strings.Trim(Conversion.Str(ic)), 2) + "]";
			// Aliases alternate entry and exit and count in pairs. ic=1 gives [Entrada1], ic=2
			// gives [Saída1] (Int(1)+0), and ic=3 gives [Entrada2] (Int(1.5)+1).
			stTotExtras = stTotExtras + Interaction.IIf(stTotExtras == "", "", ",") + "[" + Strings.Right("0" + Strings.Trim(Conversion.Str(ic)), 2) + "] As " + "[" + Interaction.IIf((ic % 2) == 0, "Saída", "Entrada") + (Conversion.Int(ic / 2D) + ((ic % 2) == 0 ? 0 : 1)) + "] ";
			// Every punch column is Null except the last one, which carries the literal 'Totais'.
			// It acts as a label in the slot just before the total columns.
			stCamposIHA = stCamposIHA + Interaction.IIf(stCamposIHA == "", "", ",") + Interaction.IIf(ic == maxPontosDia, "'Totais'", "Null") + " As [" + Strings.Right("0" + Strings.Trim(Conversion.Str(ic)), 2) + "]";
		}
		// The normal-hours and balance lists are built as standalone SELECTs. They are joined
		// later as derived tables keyed on employee number and date.
		stSQLHorasNormais = "SELECT HorasEmpregado.NumeroEmpregado, HorasEmpregado.Data, HorasEmpregado.Horas";
		stSQLHorasNormais = stSQLHorasNormais + " FROM HorasEmpregado";
		// TipoHora=0 rows provide the normal hours per employee and day. Only employee numbers of
		// 1 and above are included.
		stSQLHorasNormais = stSQLHorasNormais + " WHERE HorasEmpregado.NumeroEmpregado>= 1 And HorasEmpregado.TipoHora=0 And " + stWhere.Replace("Ponto.", "HorasEmpregado.");
		// Has the same shape as the normal-hours list, plus Sinal. Both rewrite the Ponto. prefix
		// in stWhere, so "Ponto.Data>='2024-01-01'" becomes "HorasEmpregado.Data>='2024-01-01'".
		// The replacement is case-sensitive.
		stSQLSaldos = "SELECT HorasEmpregado.NumeroEmpregado, HorasEmpregado.Data, HorasEmpregado.Horas, HorasEmpregado.Sinal";
		stSQLSaldos = stSQLSaldos + " FROM HorasEmpregado";
		// TipoHora=4 rows provide the daily balance. Its Sinal value drives the sign shown in the
		// Saldo column.
		stSQLSaldos = stSQLSaldos + " WHERE HorasEmpregado.NumeroEmpregado>= 1 And HorasEmpregado.TipoHora=4 And " + stWhere.Replace("Ponto.", "HorasEmpregado.");
		// The cost centre is shown as "code-description". When the employee has no cost centre,
		// the CASE yields NULL and so does the whole column.
		stCampos = " Pessoal.CentroCusto + Case When Not Pessoal.CentroCusto Is Null Then '-' + (Select Descricao From CentroCusto Where CentroCusto= Pessoal.CentroCusto ) End As [Centro Custo]";
		// The day and date come first, then one column per punch slot in pivot order.
		stSQL = "SELECT Dia, Data" + Interaction.IIf(stOrdenacao2 != "", ", ", "") + stOrdenacao2;
		// Escalao and Descricao are grouped together, so each category appears once for each
		// distinct code and description pair.
		stSQL2 = "SELECT EspecialidadesEscaloes.Escalao, EspecialidadesEscaloes.Descricao";
		// The WHERE clause requires JustificacaoExtras.Valor=1. Only hours whose justification row
		// exists and has Valor=1 are counted, even though the join is written as RIGHT JOIN.
		stSQL2 = stSQL2 + " FROM JustificacaoExtras RIGHT JOIN (EspecialidadesEscaloes RIGHT JOIN HorasEmpregado ON EspecialidadesEscaloes.Escalao = HorasEmpregado.CodigoExtra) ON JustificacaoExtras.JustificacaoExtra = HorasEmpregado.JustificacaoExtra";
		// Types 2 and 3 are both counted as overtime. The same date filter is reused, with the
		// table prefix swapped.
		stSQL2 = stSQL2 + " WHERE ((HorasEmpregado.TipoHora=2 Or HorasEmpregado.TipoHora=3) ) And JustificacaoExtras.Valor=1" + Interaction.IIf(stWhere == "", "", " And ") + stWhere.Replace("Ponto.", "HorasEmpregado.");
		// The GROUP BY turns the individual hour rows into one row per category. Hours whose
		// CodigoExtra matches no EspecialidadesEscaloes row come back from the RIGHT JOIN as a
		// single group with a NULL Escalao.
		stSQL2 = stSQL2 + " GROUP BY EspecialidadesEscaloes.Escalao, EspecialidadesEscaloes.Descricao";
		// The list of overtime categories in the range. It decides how many overtime columns the
		// main query gets.
		tblEscaloesExtras = LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecReader(stSQL2);
		// Adds one overtime column per category that has overtime in the date range. The columns
		// appear in the order in which the grouped query returns them.
		for (ic = 0; ic < tblEscaloesExtras.Rows.Count; ic++)
		{
			// Overtime whose code has no category has no column.
			if (tblEscaloesExtras.Rows[ic]["Escalao"] is DBNull) continue;
			// Hours and minutes are taken from the summed minutes. When Minutos sums to an
			// integer, 485 minutes gives 485/60 = 8 and 485%60 = 5, shown as a non-breaking space,
			// then "8:05". The minutes are padded to two digits, and the hours are cut to their
			// last four characters. A day with no matching rows makes Sum return NULL, so the cell
			// is NULL rather than 0:00.
			stSQL = stSQL + ", (Select right('\u00a0' + ltrim(str(Sum(HorasEmpregado.Minutos)/60)),4) + ':' + right('0' + ltrim(str(Sum(HorasEmpregado.Minutos)%60)),2) AS HExtra";
			// Repeats the join and filters of the category query, so each column sums only the
			// kind of hours that the category list counted.
			stSQL = stSQL + " From JustificacaoExtras RIGHT JOIN (EspecialidadesEscaloes RIGHT JOIN HorasEmpregado ON EspecialidadesEscaloes.Escalao = HorasEmpregado.CodigoExtra) ON JustificacaoExtras.JustificacaoExtra = HorasEmpregado.JustificacaoExtra";
			// A correlated subquery tied to the outer row through NumeroEmpregado2 and Data2. The
			// category description becomes the column name, with "]" doubled so the bracketed
			// identifier stays valid. Two categories with the same description would produce
			// duplicate column names.
			stSQL = stSQL + " Where ((HorasEmpregado.TipoHora=2 Or HorasEmpregado.TipoHora=3) ) And JustificacaoExtras.Valor=1 And HorasEmpregado.CodigoExtra=" + tblEscaloesExtras.Rows[ic]["Escalao"] + " And HorasEmpregado.NumeroEmpregado=NumeroEmpregado2 And HorasEmpregado.Data=Data2) As [" + Convert.ToString(tblEscaloesExtras.Rows[ic]["Descricao"]).Replace("]", "]]") + "]";
		}
		// Keeps punches that are not annulled, and also keeps rows with no DataHoraHorario
		// whatever their Anulado value.
		stMapeamentoPonto = "Select * From Ponto Where (Ponto.Anulado=0 Or Ponto.DataHoraHorario Is Null) And " + stWhere;
		// Absence time (TipoHora=1) for the same employee and day. It uses the same H:MM format as
		// the overtime columns.
		stSQL = stSQL + ", (Select right('\u00a0' + ltrim(str(Sum(HorasEmpregado.Minutos)/60)),4) + ':' + right('0' + ltrim(str(Sum(HorasEmpregado.Minutos)%60)),2) AS HFalta";
		// The inner join to Faltas leaves out absence hours whose CodigoFalta has no Faltas row.
		stSQL = stSQL + " From Faltas INNER JOIN HorasEmpregado ON HorasEmpregado.CodigoFalta=Faltas.CodigoFalta";
		// There is no separate date filter here. The match on Data2 already pins the subquery to a
		// day that passed the range filter in the inner select.
		stSQL = stSQL + " Where HorasEmpregado.TipoHora=1 And HorasEmpregado.NumeroEmpregado=NumeroEmpregado2 And HorasEmpregado.Data=Data2) As Faltas";
		// Total and Saldo are the formatted strings from the inner select. Like every column of s
		// except DataHoraHorario and OrdemEntradaDia, they become PIVOT grouping columns. If a
		// day's punch rows carried two different values, that day would split into two output
		// rows.
		stSQL = stSQL + ", Total, Saldo";
		// Joins the absence abbreviations and the overtime justification descriptions into one
		// note. A NULL from either function becomes '' so that one NULL does not blank out the
		// whole note.
		stSQL = stSQL + ", Case When dbo.FaltasAbreviatura(NumeroEmpregado2, Data2) Is Null Then '' else dbo.FaltasAbreviatura(NumeroEmpregado2, Data2) End + Case When dbo.DescJustificacaoExtras(NumeroEmpregado2, Data2) Is Null Then '' Else dbo.DescJustificacaoExtras(NumeroEmpregado2, Data2) End As Obs";
		// NumeroEmpregado2 and Data2 are the outer columns the correlated subqueries above refer
		// to. The names must stay unchanged.
		stSQL = stSQL + ", DiadeSemana, NumeroEmpregado2, Data2, Tipo";
		// Opens derived table s, which PIVOT reads. [Núm], Nome and [Centro Custo] are not in the
		// outer select list, but as columns of s they pass through PIVOT as grouping columns and
		// stay available to the outer ORDER BY.
		stSQL = stSQL + " FROM (SELECT Ponto.NumeroEmpregado As [Núm], Pessoal.Nome, " + stCampos + ",";
		// Each punch becomes HH:MM followed by the Manual value, so 08:05 with Manual -1 gives
		// "08:05-1".
		stSQL = stSQL + " Cast(Ponto.Data As Date) as Dia, Cast(Ponto.Data As Date) as Data, right('0' + ltrim(str(Datepart(Hour, DataHoraHorario))),2) + ':' + right('0' + ltrim(str(Datepart(Minute, DataHoraHorario))),2) + cast(Manual as varchar(2))  As DataHoraHorario,";
		// Normal hours are read with DATEPART, so only the hour and minute parts of Horas are
		// shown: 1900-01-01 07:30 gives "07:30".
		stSQL = stSQL + " right('0' + ltrim(str(Datepart(Hour, qryHorasEmpregadoNormais.Horas))),2) + ':' + right('0' + ltrim(str(Datepart(Minute, qryHorasEmpregadoNormais.Horas))),2) AS Total,";
		// The balance is prefixed with '-' when Sinal is -1, and with a non-breaking space
		// otherwise, so positive and negative values line up.
		stSQL = stSQL + " Case When qryHorasEmpregadoSaldos.Sinal=-1 Then '-' Else '\u00a0' End + right('0' + ltrim(str(Datepart(Hour, qryHorasEmpregadoSaldos.Horas))),2) + ':' + right('0' + ltrim(str(Datepart(Minute, qryHorasEmpregadoSaldos.Horas))),2)  AS Saldo,";
		// The punch order is zero-padded to two digits so that its values match the pivot column
		// names "[01]", "[02]" and so on. Without the padding, values like "1" would match no
		// column.
		stSQL = stSQL + " Right('0' + RTrim(Cast(Ponto.OrdemEntradaDia as Char)), 2) As OrdemEntradaDia, DiasProcEmpregado.DiadeSemana,";
		// Data2 keeps the raw Ponto.Data, while Dia and Data are cast to date. Tipo is the
		// constant 0 on every row, so it never splits a PIVOT group.
		stSQL = stSQL + " Ponto.NumeroEmpregado As NumeroEmpregado2, Ponto.Data As Data2, 0 As Tipo";
		// DiasProcEmpregado is inner-joined on employee and day. A punch with no matching row
		// there is left out of the report.
		stSQL = stSQL + " From (CentroCusto RIGHT JOIN DiasProcEmpregado ON CentroCusto.CentroCusto = DiasProcEmpregado.CentroCusto) INNER JOIN";
		// Normal hours and the balance are left-joined, so days without them still appear, with
		// NULL in those columns.
		stSQL = stSQL + " (Pessoal INNER JOIN (( (" + stMapeamentoPonto + ") As Ponto LEFT JOIN (" + stSQLHorasNormais + ") As qryHorasEmpregadoNormais";
		// Left join on employee and date. If HorasEmpregado held two TipoHora=0 rows for one day,
		// every punch of that day would be repeated, and two different Horas values would give
		// that day two rows after the pivot.
		stSQL = stSQL + " ON (Ponto.NumeroEmpregado = qryHorasEmpregadoNormais.NumeroEmpregado) AND (Ponto.Data = qryHorasEmpregadoNormais.Data) )";
		// The balance list is joined the same way, so two TipoHora=4 rows for one employee and day
		// would repeat that day's punches in the same manner.
		stSQL = stSQL + " LEFT JOIN (" + stSQLSaldos + ") As qryHorasEmpregadoSaldos ON (Ponto.NumeroEmpregado = qryHorasEmpregadoSaldos.NumeroEmpregado) AND (Ponto.Data = qryHorasEmpregadoSaldos.Data)) ON Pessoal.NumeroEmpregado = Ponto.NumeroEmpregado)";
		// Both sides are matched by plain equality: Inicio must equal Ponto.Data exactly,
		// including any time part, for the day to appear.
		stSQL = stSQL + " ON (DiasProcEmpregado.Inicio = Ponto.Data) AND (DiasProcEmpregado.NumeroEmpregado = Ponto.NumeroEmpregado)";
		// The date filter is ANDed into the ON clause of the inner join, not into a WHERE. For an
		// inner join this removes the same rows.
		stSQL = stSQL + " And " + stWhere;
		// A PIVOT aggregate is required. Min is applied to what should be one value per
		// punch-order slot, and it turns the punch rows into one row per employee and day.
		stSQL = stSQL + " ) as s PIVOT ( Min(DataHoraHorario) ";
		// When maxPontosDia is 0 or less, two columns, [01] and [02], are pivoted so that the IN
		// list is never empty.
		stSQL = stSQL + " FOR OrdemEntradaDia In (" + Interaction.IIf(stOrdenacao2 == "", "[01],[02]", stOrdenacao2) + ") ) AS p ";
		// Everything from the first "Order By" in the stored report query onward. The match is
		// case-sensitive. The stored query must contain "Order By" exactly like that: if it
		// doesn't, InStr returns 0 and Mid throws, because its start must be at least 1.
		stOrdenacao = Strings.Mid(stSQLListagem, Strings.InStr(stSQLListagem, "Order By", CompareMethod.Binary));
		// InStr returns a 1-based position, or 0 when the text is absent. Here only the bracketed
		// alias triggers the cost-centre sort.
		if ((Strings.InStr(stOrdenacao, "[Centro Custo]", CompareMethod.Binary) > 0))
		{
			// The outer order must follow the employee list order, so the cost centre goes first
			// when the list is grouped by it.
			stSQL = stSQL + " Order By [Centro Custo], [Núm], Data";
		}
		else
		{
			// Ordering by [Núm] and then Data gives each employee's days in date order. SQL Server
			// accepts these ORDER BY columns because they are columns of p, even though they are
			// not selected.
			stSQL = stSQL + " Order By [Núm], Data";
		}
		// The stored query without its ORDER BY clause. It has to be stripped because it is
		// wrapped below as a derived table, and SQL Server does not allow ORDER BY there. This
		// also needs "Order By" to be present, or the length passed to Mid is -1 and Mid throws.
		stSQL2 = Strings.Mid(stSQLListagem, 1, Strings.InStr(stSQLListagem, "Order By", CompareMethod.Binary) - 1);
		// The employee list is grouped by cost centre when the stored ordering mentions either the
		// raw column or the [Centro Custo] alias. Otherwise it is a plain list of numbers.
		if ((Strings.InStr(stOrdenacao, "CentroCusto", CompareMethod.Binary) > 0) | (Strings.InStr(stOrdenacao, "[Centro Custo]", CompareMethod.Binary) > 0))
		{
			// Wraps the body of the stored query as derived table PP, so that body must expose
			// columns named exactly [Centro Custo] and [Núm]. Because both are grouped together,
			// an employee whose rows in PP carry two cost centres gives two list rows and so fills
			// two sections.
			stSQL2 = "Select [Centro Custo], [Núm] From (" + stSQL2 + ") As PP";
			// The ordering must be matched exactly, with no space after the comma, for this branch
			// to apply.
			if (Strings.InStr(stOrdenacao, "[Centro Custo],Nome", CompareMethod.Binary) > 0)
			{
				// Nome has to appear in the GROUP BY so the list can be ordered by name within
				// each cost centre.
				stSQL2 = stSQL2 + " Where [Núm] Is Not Null Group By [Centro Custo], [Núm], Nome Order By [Centro Custo], Nome";
			}
			else if (Strings.InStr(stOrdenacao, "CentroCusto2,Nome2", CompareMethod.Binary) > 0)
			{
				// Orders by CentroCusto2 and Nome2 from the stored query. Both must be grouped so
				// that ORDER BY can use them.
				stSQL2 = stSQL2 + " Where [Núm] Is Not Null Group By [Centro Custo],CentroCusto2,Nome2,[Núm] Order By CentroCusto2,Nome2";
			}
			else
			{
				// Any other cost-centre ordering falls back to cost centre, then employee number.
				stSQL2 = stSQL2 + " Where [Núm] Is Not Null Group By [Centro Custo], [Núm] Order By [Centro Custo], [Núm]";
			}
		}
		else
		{
			// With no cost-centre ordering, employees are listed by number only. Grouping by [Núm]
			// turns the many day rows into one row per employee.
			stSQL2 = "Select [Núm] From (" + stSQL2 + ") As PP";
			stSQL2 = stSQL2 + " Where [Núm] Is Not Null Group By [Núm] Order By [Núm]";
		}
		// One row per employee. Each row, in order, becomes one report section.
		tblEmpregados = LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecReader(stSQL2);
		// tblEmpregados is read in full before the loop, so Rows.Count is fixed while sections are
		// filled. ic is reused from the category loop and restarts at 0, and row ic always maps to
		// the control set with suffix ic + 1: ic = 0 gives slot 1, and ic = 299 gives slot 300.
		for (ic = 0; ic < tblEmpregados.Rows.Count; ic++)
		{
			// [Núm] is never null here, because every variant of the list query filters out null
			// numbers.
			lNumeroEmpregado = Conversions.ToLong(tblEmpregados.Rows[ic]["Núm"]);
			// The row position picks a fixed set of page controls, numbered 1 to 301. An employee
			// past the 301st row matches no branch and gets no section.
			if ((ic + 1) == 1)
			{
				// Within a section the header comes first, then the day grid built from the shared
				// pivot query, then the footer is made visible, then the absences grid and the
				// overtime grid are loaded.
				Cabecalho1(lNumeroEmpregado);
				// Every section gets the same stSQL text, which covers all employees in the date
				// range. lNumeroEmpregado is the only argument that differs between sections.
				CarregaGrelha1(lNumeroEmpregado, stSQL);
				// Imprimir only ever sets footer panels to visible and hides none. A slot that
				// receives no employee keeps whatever visibility the page already gave it.
				pnlRodapeTotais1.Visible = true;
				// The absences and overtime loaders receive only the employee number. Neither
				// stSQL nor the date range is passed to them from here.
				CarregaGrelhaFaltas1(lNumeroEmpregado);
				// The overtime grid is the fifth and last step for a slot, after which the loop
				// moves to the next list row.
				CarregaGrelhaExtras1(lNumeroEmpregado);
			}
			else if ((ic + 1) == 2)
			{
				// Slot 2 takes the second row of the list, not employee number 2. Under
				// cost-centre ordering it could hold employee 1203, for example, while employee 2
				// lands in a later slot or in none.
				Cabecalho2(lNumeroEmpregado);
				// The pivot query carries one overtime column for every category found across the
				// whole date range. This section's grid therefore also gets columns, holding NULL,
				// for categories its employee never used.
				CarregaGrelha2(lNumeroEmpregado, stSQL);
				pnlRodapeTotais2.Visible = true;
				CarregaGrelhaFaltas2(lNumeroEmpregado);
				CarregaGrelhaExtras2(lNumeroEmpregado);
			}
			else if ((ic + 1) == 3)
			{
				// With a three-row list this is the last branch that runs, and slots 4 to 301 are
				// not touched by this call.
				Cabecalho3(lNumeroEmpregado);
				CarregaGrelha3(lNumeroEmpregado, stSQL);
				pnlRodapeTotais3.Visible = true;
				CarregaGrelhaFaltas3(lNumeroEmpregado);
				CarregaGrelhaExtras3(lNumeroEmpregado);
			}
			else if ((ic + 1) == 4)
			{
				Cabecalho4(lNumeroEmpregado);
				CarregaGrelha4(lNumeroEmpregado, stSQL);
				pnlRodapeTotais4.Visible = true;
				CarregaGrelhaFaltas4(lNumeroEmpregado);
				CarregaGrelhaExtras4(lNumeroEmpregado);
			}
			else if ((ic + 1) == 5)
			{
				Cabecalho5(lNumeroEmpregado);
				CarregaGrelha5(lNumeroEmpregado, stSQL);
				pnlRodapeTotais5.Visible = true;
				CarregaGrelhaFaltas5(lNumeroEmpregado);
				CarregaGrelhaExtras5(lNumeroEmpregado);
			}
			else if ((ic + 1) == 6)
			{
				Cabecalho6(lNumeroEmpregado);
				CarregaGrelha6(lNumeroEmpregado, stSQL);
				pnlRodapeTotais6.Visible = true;
				CarregaGrelhaFaltas6(lNumeroEmpregado);
				CarregaGrelhaExtras6(lNumeroEmpregado);
			}
			else if ((ic + 1) == 7)
			{
				Cabecalho7(lNumeroEmpregado);
				CarregaGrelha7(lNumeroEmpregado, stSQL);
				pnlRodapeTotais7.Visible = true;
				CarregaGrelhaFaltas7(lNumeroEmpregado);
				CarregaGrelhaExtras7(lNumeroEmpregado);
			}
			else if ((ic + 1) == 8)
			{
				Cabecalho8(lNumeroEmpregado);
				CarregaGrelha8(lNumeroEmpregado, stSQL);
				pnlRodapeTotais8.Visible = true;
				CarregaGrelhaFaltas8(lNumeroEmpregado);
				CarregaGrelhaExtras8(lNumeroEmpregado);
			}
			else if ((ic + 1) == 9)
			{
				Cabecalho9(lNumeroEmpregado);
				CarregaGrelha9(lNumeroEmpregado, stSQL);
				pnlRodapeTotais9.Visible = true;
				CarregaGrelhaFaltas9(lNumeroEmpregado);
				CarregaGrelhaExtras9(lNumeroEmpregado);
			}
			else if ((ic + 1) == 10)
			{
				// The suffix 10 counts employees in list order. It is unrelated to the pivot
				// column [10], which counts punches within one day.
				Cabecalho10(lNumeroEmpregado);
				CarregaGrelha10(lNumeroEmpregado, stSQL);
				pnlRodapeTotais10.Visible = true;
				CarregaGrelhaFaltas10(lNumeroEmpregado);
				CarregaGrelhaExtras10(lNumeroEmpregado);
			}
			else if ((ic + 1) == 11)
			{
				Cabecalho11(lNumeroEmpregado);
				CarregaGrelha11(lNumeroEmpregado, stSQL);
				pnlRodapeTotais11.Visible = true;
				CarregaGrelhaFaltas11(lNumeroEmpregado);
				CarregaGrelhaExtras11(lNumeroEmpregado);
			}
			else if ((ic + 1) == 12)
			{
				Cabecalho12(lNumeroEmpregado);
				CarregaGrelha12(lNumeroEmpregado, stSQL);
				pnlRodapeTotais12.Visible = true;
				CarregaGrelhaFaltas12(lNumeroEmpregado);
				CarregaGrelhaExtras12(lNumeroEmpregado);
			}
			else if ((ic + 1) == 13)
			{
				Cabecalho13(lNumeroEmpregado);
				CarregaGrelha13(lNumeroEmpregado, stSQL);
				pnlRodapeTotais13.Visible = true;
				CarregaGrelhaFaltas13(lNumeroEmpregado);
				CarregaGrelhaExtras13(lNumeroEmpregado);
			}
			else if ((ic + 1) == 14)
			{
				Cabecalho14(lNumeroEmpregado);
				CarregaGrelha14(lNumeroEmpregado, stSQL);
				pnlRodapeTotais14.Visible = true;
				CarregaGrelhaFaltas14(lNumeroEmpregado);
				CarregaGrelhaExtras14(lNumeroEmpregado);
			}
			else if ((ic + 1) == 15)
			{
				Cabecalho15(lNumeroEmpregado);
				CarregaGrelha15(lNumeroEmpregado, stSQL);
				pnlRodapeTotais15.Visible = true;
				CarregaGrelhaFaltas15(lNumeroEmpregado);
				CarregaGrelhaExtras15(lNumeroEmpregado);
			}
			else if ((ic + 1) == 16)
			{
				Cabecalho16(lNumeroEmpregado);
				CarregaGrelha16(lNumeroEmpregado, stSQL);
				pnlRodapeTotais16.Visible = true;
				CarregaGrelhaFaltas16(lNumeroEmpregado);
				CarregaGrelhaExtras16(lNumeroEmpregado);
			}
			else if ((ic + 1) == 17)
			{
				Cabecalho17(lNumeroEmpregado);
				CarregaGrelha17(lNumeroEmpregado, stSQL);
				pnlRodapeTotais17.Visible = true;
				CarregaGrelhaFaltas17(lNumeroEmpregado);
				CarregaGrelhaExtras17(lNumeroEmpregado);
			}
			else if ((ic + 1) == 18)
			{
				Cabecalho18(lNumeroEmpregado);
				CarregaGrelha18(lNumeroEmpregado, stSQL);
				pnlRodapeTotais18.Visible = true;
				CarregaGrelhaFaltas18(lNumeroEmpregado);
				CarregaGrelhaExtras18(lNumeroEmpregado);
			}
			else if ((ic + 1) == 19)
			{
				Cabecalho19(lNumeroEmpregado);
				CarregaGrelha19(lNumeroEmpregado, stSQL);
				pnlRodapeTotais19.Visible = true;
				CarregaGrelhaFaltas19(lNumeroEmpregado);
				CarregaGrelhaExtras19(lNumeroEmpregado);
			}
			else if ((ic + 1) == 20)
			{
				// Nothing here catches exceptions. An exception from Cabecalho20 or any of its
				// loaders leaves Imprimir at once, with slots 1 to 19 filled and the rest not.
				Cabecalho20(lNumeroEmpregado);
				CarregaGrelha20(lNumeroEmpregado, stSQL);
				pnlRodapeTotais20.Visible = true;
				CarregaGrelhaFaltas20(lNumeroEmpregado);
				CarregaGrelhaExtras20(lNumeroEmpregado);
			}
			else if ((ic + 1) == 21)
			{
				Cabecalho21(lNumeroEmpregado);
				CarregaGrelha21(lNumeroEmpregado, stSQL);
				pnlRodapeTotais21.Visible = true;
				CarregaGrelhaFaltas21(lNumeroEmpregado);
				CarregaGrelhaExtras21(lNumeroEmpregado);
			}
			else if ((ic + 1) == 22)
			{
				Cabecalho22(lNumeroEmpregado);
				CarregaGrelha22(lNumeroEmpregado, stSQL);
				pnlRodapeTotais22.Visible = true;
				CarregaGrelhaFaltas22(lNumeroEmpregado);
				CarregaGrelhaExtras22(lNumeroEmpregado);
			}
			else if ((ic + 1) == 23)
			{
				Cabecalho23(lNumeroEmpregado);
				CarregaGrelha23(lNumeroEmpregado, stSQL);
				pnlRodapeTotais23.Visible = true;
				CarregaGrelhaFaltas23(lNumeroEmpregado);
				CarregaGrelhaExtras23(lNumeroEmpregado);
			}
			else if ((ic + 1) == 24)
			{
				Cabecalho24(lNumeroEmpregado);
				CarregaGrelha24(lNumeroEmpregado, stSQL);
				pnlRodapeTotais24.Visible = true;
				CarregaGrelhaFaltas24(lNumeroEmpregado);
				CarregaGrelhaExtras24(lNumeroEmpregado);
			}
			else if ((ic + 1) == 25)
			{
				Cabecalho25(lNumeroEmpregado);
				CarregaGrelha25(lNumeroEmpregado, stSQL);
				pnlRodapeTotais25.Visible = true;
				CarregaGrelhaFaltas25(lNumeroEmpregado);
				CarregaGrelhaExtras25(lNumeroEmpregado);
			}
			else if ((ic + 1) == 26)
			{
				Cabecalho26(lNumeroEmpregado);
				CarregaGrelha26(lNumeroEmpregado, stSQL);
				pnlRodapeTotais26.Visible = true;
				CarregaGrelhaFaltas26(lNumeroEmpregado);
				CarregaGrelhaExtras26(lNumeroEmpregado);
			}
			else if ((ic + 1) == 27)
			{
				Cabecalho27(lNumeroEmpregado);
				CarregaGrelha27(lNumeroEmpregado, stSQL);
				pnlRodapeTotais27.Visible = true;
				CarregaGrelhaFaltas27(lNumeroEmpregado);
				CarregaGrelhaExtras27(lNumeroEmpregado);
			}
			else if ((ic + 1) == 28)
			{
				Cabecalho28(lNumeroEmpregado);
				CarregaGrelha28(lNumeroEmpregado, stSQL);
				pnlRodapeTotais28.Visible = true;
				CarregaGrelhaFaltas28(lNumeroEmpregado);
				CarregaGrelhaExtras28(lNumeroEmpregado);
			}
			else if ((ic + 1) == 29)
			{
				Cabecalho29(lNumeroEmpregado);
				CarregaGrelha29(lNumeroEmpregado, stSQL);
				pnlRodapeTotais29.Visible = true;
				CarregaGrelhaFaltas29(lNumeroEmpregado);
				CarregaGrelhaExtras29(lNumeroEmpregado);
			}
			else if ((ic + 1) == 30)
			{
				Cabecalho30(lNumeroEmpregado);
				CarregaGrelha30(lNumeroEmpregado, stSQL);
				pnlRodapeTotais30.Visible = true;
				CarregaGrelhaFaltas30(lNumeroEmpregado);
				CarregaGrelhaExtras30(lNumeroEmpregado);
			}
			else if ((ic + 1) == 31)
			{
				Cabecalho31(lNumeroEmpregado);
				CarregaGrelha31(lNumeroEmpregado, stSQL);
				pnlRodapeTotais31.Visible = true;
				CarregaGrelhaFaltas31(lNumeroEmpregado);
				CarregaGrelhaExtras31(lNumeroEmpregado);
			}
			else if ((ic + 1) == 32)
			{
				Cabecalho32(lNumeroEmpregado);
				CarregaGrelha32(lNumeroEmpregado, stSQL);
				pnlRodapeTotais32.Visible = true;
				CarregaGrelhaFaltas32(lNumeroEmpregado);
				CarregaGrelhaExtras32(lNumeroEmpregado);
			}
			else if ((ic + 1) == 33)
			{
				Cabecalho33(lNumeroEmpregado);
				CarregaGrelha33(lNumeroEmpregado, stSQL);
				pnlRodapeTotais33.Visible = true;
				CarregaGrelhaFaltas33(lNumeroEmpregado);
				CarregaGrelhaExtras33(lNumeroEmpregado);
			}
			else if ((ic + 1) == 34)
			{
				Cabecalho34(lNumeroEmpregado);
				CarregaGrelha34(lNumeroEmpregado, stSQL);
				pnlRodapeTotais34.Visible = true;
				CarregaGrelhaFaltas34(lNumeroEmpregado);
				CarregaGrelhaExtras34(lNumeroEmpregado);
			}
			else if ((ic + 1) == 35)
			{
				Cabecalho35(lNumeroEmpregado);
				CarregaGrelha35(lNumeroEmpregado, stSQL);
				pnlRodapeTotais35.Visible = true;
				CarregaGrelhaFaltas35(lNumeroEmpregado);
				CarregaGrelhaExtras35(lNumeroEmpregado);
			}
			else if ((ic + 1) == 36)
			{
				Cabecalho36(lNumeroEmpregado);
				CarregaGrelha36(lNumeroEmpregado, stSQL);
				pnlRodapeTotais36.Visible = true;
				CarregaGrelhaFaltas36(lNumeroEmpregado);
				CarregaGrelhaExtras36(lNumeroEmpregado);
			}
			else if ((ic + 1) == 37)
			{
				Cabecalho37(lNumeroEmpregado);
				CarregaGrelha37(lNumeroEmpregado, stSQL);
				pnlRodapeTotais37.Visible = true;
				CarregaGrelhaFaltas37(lNumeroEmpregado);
				CarregaGrelhaExtras37(lNumeroEmpregado);
			}
			else if ((ic + 1) == 38)
			{
				Cabecalho38(lNumeroEmpregado);
				CarregaGrelha38(lNumeroEmpregado, stSQL);
				pnlRodapeTotais38.Visible = true;
				CarregaGrelhaFaltas38(lNumeroEmpregado);
				CarregaGrelhaExtras38(lNumeroEmpregado);
			}
			else if ((ic + 1) == 39)
			{
				Cabecalho39(lNumeroEmpregado);
				CarregaGrelha39(lNumeroEmpregado, stSQL);
				pnlRodapeTotais39.Visible = true;
				CarregaGrelhaFaltas39(lNumeroEmpregado);
				CarregaGrelhaExtras39(lNumeroEmpregado);
			}
			else if ((ic + 1) == 40)
			{
				Cabecalho40(lNumeroEmpregado);
				CarregaGrelha40(lNumeroEmpregado, stSQL);
				pnlRodapeTotais40.Visible = true;
				CarregaGrelhaFaltas40(lNumeroEmpregado);
				CarregaGrelhaExtras40(lNumeroEmpregado);
			}
			else if ((ic + 1) == 41)
			{
				Cabecalho41(lNumeroEmpregado);
				CarregaGrelha41(lNumeroEmpregado, stSQL);
				pnlRodapeTotais41.Visible = true;
				CarregaGrelhaFaltas41(lNumeroEmpregado);
				CarregaGrelhaExtras41(lNumeroEmpregado);
			}
			else if ((ic + 1) == 42)
			{
				Cabecalho42(lNumeroEmpregado);
				CarregaGrelha42(lNumeroEmpregado, stSQL);
				pnlRodapeTotais42.Visible = true;
				CarregaGrelhaFaltas42(lNumeroEmpregado);
				CarregaGrelhaExtras42(lNumeroEmpregado);
			}
			else if ((ic + 1) == 43)
			{
				Cabecalho43(lNumeroEmpregado);
				CarregaGrelha43(lNumeroEmpregado, stSQL);
				pnlRodapeTotais43.Visible = true;
				CarregaGrelhaFaltas43(lNumeroEmpregado);
				CarregaGrelhaExtras43(lNumeroEmpregado);
			}
			else if ((ic + 1) == 44)
			{
				Cabecalho44(lNumeroEmpregado);
				CarregaGrelha44(lNumeroEmpregado, stSQL);
				pnlRodapeTotais44.Visible = true;
				CarregaGrelhaFaltas44(lNumeroEmpregado);
				CarregaGrelhaExtras44(lNumeroEmpregado);
			}
			else if ((ic + 1) == 45)
			{
				Cabecalho45(lNumeroEmpregado);
				CarregaGrelha45(lNumeroEmpregado, stSQL);
				pnlRodapeTotais45.Visible = true;
				CarregaGrelhaFaltas45(lNumeroEmpregado);
				CarregaGrelhaExtras45(lNumeroEmpregado);
			}
			else if ((ic + 1) == 46)
			{
				Cabecalho46(lNumeroEmpregado);
				CarregaGrelha46(lNumeroEmpregado, stSQL);
				pnlRodapeTotais46.Visible = true;
				CarregaGrelhaFaltas46(lNumeroEmpregado);
				CarregaGrelhaExtras46(lNumeroEmpregado);
			}
			else if ((ic + 1) == 47)
			{
				Cabecalho47(lNumeroEmpregado);
				CarregaGrelha47(lNumeroEmpregado, stSQL);
				pnlRodapeTotais47.Visible = true;
				CarregaGrelhaFaltas47(lNumeroEmpregado);
				CarregaGrelhaExtras47(lNumeroEmpregado);
			}
			else if ((ic + 1) == 48)
			{
				Cabecalho48(lNumeroEmpregado);
				CarregaGrelha48(lNumeroEmpregado, stSQL);
				pnlRodapeTotais48.Visible = true;
				CarregaGrelhaFaltas48(lNumeroEmpregado);
				CarregaGrelhaExtras48(lNumeroEmpregado);
			}
			else if ((ic + 1) == 49)
			{
				Cabecalho49(lNumeroEmpregado);
				CarregaGrelha49(lNumeroEmpregado, stSQL);
				pnlRodapeTotais49.Visible = true;
				CarregaGrelhaFaltas49(lNumeroEmpregado);
				CarregaGrelhaExtras49(lNumeroEmpregado);
			}
			else if ((ic + 1) == 50)
			{
				// The 50th row's number was converted with Conversions.ToLong before this branch
				// was chosen. A [Núm] holding text that does not parse as a number throws at that
				// conversion, and no section from slot 50 onward is filled.
				Cabecalho50(lNumeroEmpregado);
				CarregaGrelha50(lNumeroEmpregado, stSQL);
				pnlRodapeTotais50.Visible = true;
				CarregaGrelhaFaltas50(lNumeroEmpregado);
				CarregaGrelhaExtras50(lNumeroEmpregado);
			}
			else if ((ic + 1) == 51)
			{
				Cabecalho51(lNumeroEmpregado);
				CarregaGrelha51(lNumeroEmpregado, stSQL);
				pnlRodapeTotais51.Visible = true;
				CarregaGrelhaFaltas51(lNumeroEmpregado);
				CarregaGrelhaExtras51(lNumeroEmpregado);
			}
			else if ((ic + 1) == 52)
			{
				Cabecalho52(lNumeroEmpregado);
				CarregaGrelha52(lNumeroEmpregado, stSQL);
				pnlRodapeTotais52.Visible = true;
				CarregaGrelhaFaltas52(lNumeroEmpregado);
				CarregaGrelhaExtras52(lNumeroEmpregado);
			}
			else if ((ic + 1) == 53)
			{
				Cabecalho53(lNumeroEmpregado);
				CarregaGrelha53(lNumeroEmpregado, stSQL);
				pnlRodapeTotais53.Visible = true;
				CarregaGrelhaFaltas53(lNumeroEmpregado);
				CarregaGrelhaExtras53(lNumeroEmpregado);
			}
			else if ((ic + 1) == 54)
			{
				Cabecalho54(lNumeroEmpregado);
				CarregaGrelha54(lNumeroEmpregado, stSQL);
				pnlRodapeTotais54.Visible = true;
				CarregaGrelhaFaltas54(lNumeroEmpregado);
				CarregaGrelhaExtras54(lNumeroEmpregado);
			}
			else if ((ic + 1) == 55)
			{
				Cabecalho55(lNumeroEmpregado);
				CarregaGrelha55(lNumeroEmpregado, stSQL);
				pnlRodapeTotais55.Visible = true;
				CarregaGrelhaFaltas55(lNumeroEmpregado);
				CarregaGrelhaExtras55(lNumeroEmpregado);
			}
			else if ((ic + 1) == 56)
			{
				Cabecalho56(lNumeroEmpregado);
				CarregaGrelha56(lNumeroEmpregado, stSQL);
				pnlRodapeTotais56.Visible = true;
				CarregaGrelhaFaltas56(lNumeroEmpregado);
				CarregaGrelhaExtras56(lNumeroEmpregado);
			}
			else if ((ic + 1) == 57)
			{
				Cabecalho57(lNumeroEmpregado);
				CarregaGrelha57(lNumeroEmpregado, stSQL);
				pnlRodapeTotais57.Visible = true;
				CarregaGrelhaFaltas57(lNumeroEmpregado);
				CarregaGrelhaExtras57(lNumeroEmpregado);
			}
			else if ((ic + 1) == 58)
			{
				Cabecalho58(lNumeroEmpregado);
				CarregaGrelha58(lNumeroEmpregado, stSQL);
				pnlRodapeTotais58.Visible = true;
				CarregaGrelhaFaltas58(lNumeroEmpregado);
				CarregaGrelhaExtras58(lNumeroEmpregado);
			}
			else if ((ic + 1) == 59)
			{
				Cabecalho59(lNumeroEmpregado);
				CarregaGrelha59(lNumeroEmpregado, stSQL);
				pnlRodapeTotais59.Visible = true;
				CarregaGrelhaFaltas59(lNumeroEmpregado);
				CarregaGrelhaExtras59(lNumeroEmpregado);
			}
			else if ((ic + 1) == 60)
			{
				Cabecalho60(lNumeroEmpregado);
				CarregaGrelha60(lNumeroEmpregado, stSQL);
				pnlRodapeTotais60.Visible = true;
				CarregaGrelhaFaltas60(lNumeroEmpregado);
				CarregaGrelhaExtras60(lNumeroEmpregado);
			}
			else if ((ic + 1) == 61)
			{
				Cabecalho61(lNumeroEmpregado);
				CarregaGrelha61(lNumeroEmpregado, stSQL);
				pnlRodapeTotais61.Visible = true;
				CarregaGrelhaFaltas61(lNumeroEmpregado);
				CarregaGrelhaExtras61(lNumeroEmpregado);
			}
			else if ((ic + 1) == 62)
			{
				Cabecalho62(lNumeroEmpregado);
				CarregaGrelha62(lNumeroEmpregado, stSQL);
				pnlRodapeTotais62.Visible = true;
				CarregaGrelhaFaltas62(lNumeroEmpregado);
				CarregaGrelhaExtras62(lNumeroEmpregado);
			}
			else if ((ic + 1) == 63)
			{
				Cabecalho63(lNumeroEmpregado);
				CarregaGrelha63(lNumeroEmpregado, stSQL);
				pnlRodapeTotais63.Visible = true;
				CarregaGrelhaFaltas63(lNumeroEmpregado);
				CarregaGrelhaExtras63(lNumeroEmpregado);
			}
			else if ((ic + 1) == 64)
			{
				Cabecalho64(lNumeroEmpregado);
				CarregaGrelha64(lNumeroEmpregado, stSQL);
				pnlRodapeTotais64.Visible = true;
				CarregaGrelhaFaltas64(lNumeroEmpregado);
				CarregaGrelhaExtras64(lNumeroEmpregado);
			}
			else if ((ic + 1) == 65)
			{
				Cabecalho65(lNumeroEmpregado);
				CarregaGrelha65(lNumeroEmpregado, stSQL);
				pnlRodapeTotais65.Visible = true;
				CarregaGrelhaFaltas65(lNumeroEmpregado);
				CarregaGrelhaExtras65(lNumeroEmpregado);
			}
			else if ((ic + 1) == 66)
			{
				Cabecalho66(lNumeroEmpregado);
				CarregaGrelha66(lNumeroEmpregado, stSQL);
				pnlRodapeTotais66.Visible = true;
				CarregaGrelhaFaltas66(lNumeroEmpregado);
				CarregaGrelhaExtras66(lNumeroEmpregado);
			}
			else if ((ic + 1) == 67)
			{
				Cabecalho67(lNumeroEmpregado);
				CarregaGrelha67(lNumeroEmpregado, stSQL);
				pnlRodapeTotais67.Visible = true;
				CarregaGrelhaFaltas67(lNumeroEmpregado);
				CarregaGrelhaExtras67(lNumeroEmpregado);
			}
			else if ((ic + 1) == 68)
			{
				Cabecalho68(lNumeroEmpregado);
				CarregaGrelha68(lNumeroEmpregado, stSQL);
				pnlRodapeTotais68.Visible = true;
				CarregaGrelhaFaltas68(lNumeroEmpregado);
				CarregaGrelhaExtras68(lNumeroEmpregado);
			}
			else if ((ic + 1) == 69)
			{
				Cabecalho69(lNumeroEmpregado);
				CarregaGrelha69(lNumeroEmpregado, stSQL);
				pnlRodapeTotais69.Visible = true;
				CarregaGrelhaFaltas69(lNumeroEmpregado);
				CarregaGrelhaExtras69(lNumeroEmpregado);
			}
			else if ((ic + 1) == 70)
			{
				Cabecalho70(lNumeroEmpregado);
				CarregaGrelha70(lNumeroEmpregado, stSQL);
				pnlRodapeTotais70.Visible = true;
				CarregaGrelhaFaltas70(lNumeroEmpregado);
				CarregaGrelhaExtras70(lNumeroEmpregado);
			}
			else if ((ic + 1) == 71)
			{
				Cabecalho71(lNumeroEmpregado);
				CarregaGrelha71(lNumeroEmpregado, stSQL);
				pnlRodapeTotais71.Visible = true;
				CarregaGrelhaFaltas71(lNumeroEmpregado);
				CarregaGrelhaExtras71(lNumeroEmpregado);
			}
			else if ((ic + 1) == 72)
			{
				Cabecalho72(lNumeroEmpregado);
				CarregaGrelha72(lNumeroEmpregado, stSQL);
				pnlRodapeTotais72.Visible = true;
				CarregaGrelhaFaltas72(lNumeroEmpregado);
				CarregaGrelhaExtras72(lNumeroEmpregado);
			}
			else if ((ic + 1) == 73)
			{
				Cabecalho73(lNumeroEmpregado);
				CarregaGrelha73(lNumeroEmpregado, stSQL);
				pnlRodapeTotais73.Visible = true;
				CarregaGrelhaFaltas73(lNumeroEmpregado);
				CarregaGrelhaExtras73(lNumeroEmpregado);
			}
			else if ((ic + 1) == 74)
			{
				Cabecalho74(lNumeroEmpregado);
				CarregaGrelha74(lNumeroEmpregado, stSQL);
				pnlRodapeTotais74.Visible = true;
				CarregaGrelhaFaltas74(lNumeroEmpregado);
				CarregaGrelhaExtras74(lNumeroEmpregado);
			}
			else if ((ic + 1) == 75)
			{
				Cabecalho75(lNumeroEmpregado);
				CarregaGrelha75(lNumeroEmpregado, stSQL);
				pnlRodapeTotais75.Visible = true;
				CarregaGrelhaFaltas75(lNumeroEmpregado);
				CarregaGrelhaExtras75(lNumeroEmpregado);
			}
			else if ((ic + 1) == 76)
			{
				Cabecalho76(lNumeroEmpregado);
				CarregaGrelha76(lNumeroEmpregado, stSQL);
				pnlRodapeTotais76.Visible = true;
				CarregaGrelhaFaltas76(lNumeroEmpregado);
				CarregaGrelhaExtras76(lNumeroEmpregado);
			}
			else if ((ic + 1) == 77)
			{
				Cabecalho77(lNumeroEmpregado);
				CarregaGrelha77(lNumeroEmpregado, stSQL);
				pnlRodapeTotais77.Visible = true;
				CarregaGrelhaFaltas77(lNumeroEmpregado);
				CarregaGrelhaExtras77(lNumeroEmpregado);
			}
			else if ((ic + 1) == 78)
			{
				Cabecalho78(lNumeroEmpregado);
				CarregaGrelha78(lNumeroEmpregado, stSQL);
				pnlRodapeTotais78.Visible = true;
				CarregaGrelhaFaltas78(lNumeroEmpregado);
				CarregaGrelhaExtras78(lNumeroEmpregado);
			}
			else if ((ic + 1) == 79)
			{
				Cabecalho79(lNumeroEmpregado);
				CarregaGrelha79(lNumeroEmpregado, stSQL);
				pnlRodapeTotais79.Visible = true;
				CarregaGrelhaFaltas79(lNumeroEmpregado);
				CarregaGrelhaExtras79(lNumeroEmpregado);
			}
			else if ((ic + 1) == 80)
			{
				Cabecalho80(lNumeroEmpregado);
				CarregaGrelha80(lNumeroEmpregado, stSQL);
				pnlRodapeTotais80.Visible = true;
				CarregaGrelhaFaltas80(lNumeroEmpregado);
				CarregaGrelhaExtras80(lNumeroEmpregado);
			}
			else if ((ic + 1) == 81)
			{
				Cabecalho81(lNumeroEmpregado);
				CarregaGrelha81(lNumeroEmpregado, stSQL);
				pnlRodapeTotais81.Visible = true;
				CarregaGrelhaFaltas81(lNumeroEmpregado);
				CarregaGrelhaExtras81(lNumeroEmpregado);
			}
			else if ((ic + 1) == 82)
			{
				Cabecalho82(lNumeroEmpregado);
				CarregaGrelha82(lNumeroEmpregado, stSQL);
				pnlRodapeTotais82.Visible = true;
				CarregaGrelhaFaltas82(lNumeroEmpregado);
				CarregaGrelhaExtras82(lNumeroEmpregado);
			}
			else if ((ic + 1) == 83)
			{
				Cabecalho83(lNumeroEmpregado);
				CarregaGrelha83(lNumeroEmpregado, stSQL);
				pnlRodapeTotais83.Visible = true;
				CarregaGrelhaFaltas83(lNumeroEmpregado);
				CarregaGrelhaExtras83(lNumeroEmpregado);
			}
			else if ((ic + 1) == 84)
			{
				Cabecalho84(lNumeroEmpregado);
				CarregaGrelha84(lNumeroEmpregado, stSQL);
				pnlRodapeTotais84.Visible = true;
				CarregaGrelhaFaltas84(lNumeroEmpregado);
				CarregaGrelhaExtras84(lNumeroEmpregado);
			}
			else if ((ic + 1) == 85)
			{
				Cabecalho85(lNumeroEmpregado);
				CarregaGrelha85(lNumeroEmpregado, stSQL);
				pnlRodapeTotais85.Visible = true;
				CarregaGrelhaFaltas85(lNumeroEmpregado);
				CarregaGrelhaExtras85(lNumeroEmpregado);
			}
			else if ((ic + 1) == 86)
			{
				Cabecalho86(lNumeroEmpregado);
				CarregaGrelha86(lNumeroEmpregado, stSQL);
				pnlRodapeTotais86.Visible = true;
				CarregaGrelhaFaltas86(lNumeroEmpregado);
				CarregaGrelhaExtras86(lNumeroEmpregado);
			}
			else if ((ic + 1) == 87)
			{
				Cabecalho87(lNumeroEmpregado);
				CarregaGrelha87(lNumeroEmpregado, stSQL);
				pnlRodapeTotais87.Visible = true;
				CarregaGrelhaFaltas87(lNumeroEmpregado);
				CarregaGrelhaExtras87(lNumeroEmpregado);
			}
			else if ((ic + 1) == 88)
			{
				Cabecalho88(lNumeroEmpregado);
				CarregaGrelha88(lNumeroEmpregado, stSQL);
				pnlRodapeTotais88.Visible = true;
				CarregaGrelhaFaltas88(lNumeroEmpregado);
				CarregaGrelhaExtras88(lNumeroEmpregado);
			}
			else if ((ic + 1) == 89)
			{
				Cabecalho89(lNumeroEmpregado);
				CarregaGrelha89(lNumeroEmpregado, stSQL);
				pnlRodapeTotais89.Visible = true;
				CarregaGrelhaFaltas89(lNumeroEmpregado);
				CarregaGrelhaExtras89(lNumeroEmpregado);
			}
			else if ((ic + 1) == 90)
			{
				Cabecalho90(lNumeroEmpregado);
				CarregaGrelha90(lNumeroEmpregado, stSQL);
				pnlRodapeTotais90.Visible = true;
				CarregaGrelhaFaltas90(lNumeroEmpregado);
				CarregaGrelhaExtras90(lNumeroEmpregado);
			}
			else if ((ic + 1) == 91)
			{
				Cabecalho91(lNumeroEmpregado);
				CarregaGrelha91(lNumeroEmpregado, stSQL);
				pnlRodapeTotais91.Visible = true;
				CarregaGrelhaFaltas91(lNumeroEmpregado);
				CarregaGrelhaExtras91(lNumeroEmpregado);
			}
			else if ((ic + 1) == 92)
			{
				Cabecalho92(lNumeroEmpregado);
				CarregaGrelha92(lNumeroEmpregado, stSQL);
				pnlRodapeTotais92.Visible = true;
				CarregaGrelhaFaltas92(lNumeroEmpregado);
				CarregaGrelhaExtras92(lNumeroEmpregado);
			}
			else if ((ic + 1) == 93)
			{
				Cabecalho93(lNumeroEmpregado);
				CarregaGrelha93(lNumeroEmpregado, stSQL);
				pnlRodapeTotais93.Visible = true;
				CarregaGrelhaFaltas93(lNumeroEmpregado);
				CarregaGrelhaExtras93(lNumeroEmpregado);
			}
			else if ((ic + 1) == 94)
			{
				Cabecalho94(lNumeroEmpregado);
				CarregaGrelha94(lNumeroEmpregado, stSQL);
				pnlRodapeTotais94.Visible = true;
				CarregaGrelhaFaltas94(lNumeroEmpregado);
				CarregaGrelhaExtras94(lNumeroEmpregado);
			}
			else if ((ic + 1) == 95)
			{
				Cabecalho95(lNumeroEmpregado);
				CarregaGrelha95(lNumeroEmpregado, stSQL);
				pnlRodapeTotais95.Visible = true;
				CarregaGrelhaFaltas95(lNumeroEmpregado);
				CarregaGrelhaExtras95(lNumeroEmpregado);
			}
			else if ((ic + 1) == 96)
			{
				Cabecalho96(lNumeroEmpregado);
				CarregaGrelha96(lNumeroEmpregado, stSQL);
				pnlRodapeTotais96.Visible = true;
				CarregaGrelhaFaltas96(lNumeroEmpregado);
				CarregaGrelhaExtras96(lNumeroEmpregado);
			}
			else if ((ic + 1) == 97)
			{
				Cabecalho97(lNumeroEmpregado);
				CarregaGrelha97(lNumeroEmpregado, stSQL);
				pnlRodapeTotais97.Visible = true;
				CarregaGrelhaFaltas97(lNumeroEmpregado);
				CarregaGrelhaExtras97(lNumeroEmpregado);
			}
			else if ((ic + 1) == 98)
			{
				Cabecalho98(lNumeroEmpregado);
				CarregaGrelha98(lNumeroEmpregado, stSQL);
				pnlRodapeTotais98.Visible = true;
				CarregaGrelhaFaltas98(lNumeroEmpregado);
				CarregaGrelhaExtras98(lNumeroEmpregado);
			}
			else if ((ic + 1) == 99)
			{
				Cabecalho99(lNumeroEmpregado);
				CarregaGrelha99(lNumeroEmpregado, stSQL);
				pnlRodapeTotais99.Visible = true;
				CarregaGrelhaFaltas99(lNumeroEmpregado);
				CarregaGrelhaExtras99(lNumeroEmpregado);
			}
			else if ((ic + 1) == 100)
			{
				// For the 100th row the chain makes 100 comparisons and only the last one matches.
				// Every branch is reached only after all earlier slot numbers have been tested.
				Cabecalho100(lNumeroEmpregado);
				// C# strings are immutable, so no loader called with stSQL can alter the query
				// text that the next section receives.
				CarregaGrelha100(lNumeroEmpregado, stSQL);
				pnlRodapeTotais100.Visible = true;
				CarregaGrelhaFaltas100(lNumeroEmpregado);
				CarregaGrelhaExtras100(lNumeroEmpregado);
			}
			else if ((ic + 1) == 101)
			{
				Cabecalho101(lNumeroEmpregado);
				CarregaGrelha101(lNumeroEmpregado, stSQL);
				pnlRodapeTotais101.Visible = true;
				CarregaGrelhaFaltas101(lNumeroEmpregado);
				CarregaGrelhaExtras101(lNumeroEmpregado);
			}
			else if ((ic + 1) == 102)
			{
				Cabecalho102(lNumeroEmpregado);
				CarregaGrelha102(lNumeroEmpregado, stSQL);
				pnlRodapeTotais102.Visible = true;
				CarregaGrelhaFaltas102(lNumeroEmpregado);
				CarregaGrelhaExtras102(lNumeroEmpregado);
			}
			else if ((ic + 1) == 103)
			{
				Cabecalho103(lNumeroEmpregado);
				CarregaGrelha103(lNumeroEmpregado, stSQL);
				pnlRodapeTotais103.Visible = true;
				CarregaGrelhaFaltas103(lNumeroEmpregado);
				CarregaGrelhaExtras103(lNumeroEmpregado);
			}
			else if ((ic + 1) == 104)
			{
				Cabecalho104(lNumeroEmpregado);
				CarregaGrelha104(lNumeroEmpregado, stSQL);
				pnlRodapeTotais104.Visible = true;
				CarregaGrelhaFaltas104(lNumeroEmpregado);
				CarregaGrelhaExtras104(lNumeroEmpregado);
			}
			else if ((ic + 1) == 105)
			{
				Cabecalho105(lNumeroEmpregado);
				CarregaGrelha105(lNumeroEmpregado, stSQL);
				pnlRodapeTotais105.Visible = true;
				CarregaGrelhaFaltas105(lNumeroEmpregado);
				CarregaGrelhaExtras105(lNumeroEmpregado);
			}
			else if ((ic + 1) == 106)
			{
				Cabecalho106(lNumeroEmpregado);
				CarregaGrelha106(lNumeroEmpregado, stSQL);
				pnlRodapeTotais106.Visible = true;
				CarregaGrelhaFaltas106(lNumeroEmpregado);
				CarregaGrelhaExtras106(lNumeroEmpregado);
			}
			else if ((ic + 1) == 107)
			{
				Cabecalho107(lNumeroEmpregado);
				CarregaGrelha107(lNumeroEmpregado, stSQL);
				pnlRodapeTotais107.Visible = true;
				CarregaGrelhaFaltas107(lNumeroEmpregado);
				CarregaGrelhaExtras107(lNumeroEmpregado);
			}
			else if ((ic + 1) == 108)
			{
				Cabecalho108(lNumeroEmpregado);
				CarregaGrelha108(lNumeroEmpregado, stSQL);
				pnlRodapeTotais108.Visible = true;
				CarregaGrelhaFaltas108(lNumeroEmpregado);
				CarregaGrelhaExtras108(lNumeroEmpregado);
			}
			else if ((ic + 1) == 109)
			{
				Cabecalho109(lNumeroEmpregado);
				CarregaGrelha109(lNumeroEmpregado, stSQL);
				pnlRodapeTotais109.Visible = true;
				CarregaGrelhaFaltas109(lNumeroEmpregado);
				CarregaGrelhaExtras109(lNumeroEmpregado);
			}
			else if ((ic + 1) == 110)
			{
				Cabecalho110(lNumeroEmpregado);
				CarregaGrelha110(lNumeroEmpregado, stSQL);
				pnlRodapeTotais110.Visible = true;
				CarregaGrelhaFaltas110(lNumeroEmpregado);
				CarregaGrelhaExtras110(lNumeroEmpregado);
			}
			else if ((ic + 1) == 111)
			{
				Cabecalho111(lNumeroEmpregado);
				CarregaGrelha111(lNumeroEmpregado, stSQL);
				pnlRodapeTotais111.Visible = true;
				CarregaGrelhaFaltas111(lNumeroEmpregado);
				CarregaGrelhaExtras111(lNumeroEmpregado);
			}
			else if ((ic + 1) == 112)
			{
				Cabecalho112(lNumeroEmpregado);
				CarregaGrelha112(lNumeroEmpregado, stSQL);
				pnlRodapeTotais112.Visible = true;
				CarregaGrelhaFaltas112(lNumeroEmpregado);
				CarregaGrelhaExtras112(lNumeroEmpregado);
			}
			else if ((ic + 1) == 113)
			{
				Cabecalho113(lNumeroEmpregado);
				CarregaGrelha113(lNumeroEmpregado, stSQL);
				pnlRodapeTotais113.Visible = true;
				CarregaGrelhaFaltas113(lNumeroEmpregado);
				CarregaGrelhaExtras113(lNumeroEmpregado);
			}
			else if ((ic + 1) == 114)
			{
				Cabecalho114(lNumeroEmpregado);
				CarregaGrelha114(lNumeroEmpregado, stSQL);
				pnlRodapeTotais114.Visible = true;
				CarregaGrelhaFaltas114(lNumeroEmpregado);
				CarregaGrelhaExtras114(lNumeroEmpregado);
			}
			else if ((ic + 1) == 115)
			{
				Cabecalho115(lNumeroEmpregado);
				CarregaGrelha115(lNumeroEmpregado, stSQL);
				pnlRodapeTotais115.Visible = true;
				CarregaGrelhaFaltas115(lNumeroEmpregado);
				CarregaGrelhaExtras115(lNumeroEmpregado);
			}
			else if ((ic + 1) == 116)
			{
				Cabecalho116(lNumeroEmpregado);
				CarregaGrelha116(lNumeroEmpregado, stSQL);
				pnlRodapeTotais116.Visible = true;
				CarregaGrelhaFaltas116(lNumeroEmpregado);
				CarregaGrelhaExtras116(lNumeroEmpregado);
			}
			else if ((ic + 1) == 117)
			{
				Cabecalho117(lNumeroEmpregado);
				CarregaGrelha117(lNumeroEmpregado, stSQL);
				pnlRodapeTotais117.Visible = true;
				CarregaGrelhaFaltas117(lNumeroEmpregado);
				CarregaGrelhaExtras117(lNumeroEmpregado);
			}
			else if ((ic + 1) == 118)
			{
				Cabecalho118(lNumeroEmpregado);
				CarregaGrelha118(lNumeroEmpregado, stSQL);
				pnlRodapeTotais118.Visible = true;
				CarregaGrelhaFaltas118(lNumeroEmpregado);
				CarregaGrelhaExtras118(lNumeroEmpregado);
			}
			else if ((ic + 1) == 119)
			{
				Cabecalho119(lNumeroEmpregado);
				CarregaGrelha119(lNumeroEmpregado, stSQL);
				pnlRodapeTotais119.Visible = true;
				CarregaGrelhaFaltas119(lNumeroEmpregado);
				CarregaGrelhaExtras119(lNumeroEmpregado);
			}
			else if ((ic + 1) == 120)
			{
				Cabecalho120(lNumeroEmpregado);
				CarregaGrelha120(lNumeroEmpregado, stSQL);
				pnlRodapeTotais120.Visible = true;
				CarregaGrelhaFaltas120(lNumeroEmpregado);
				CarregaGrelhaExtras120(lNumeroEmpregado);
			}
			else if ((ic + 1) == 121)
			{
				Cabecalho121(lNumeroEmpregado);
				CarregaGrelha121(lNumeroEmpregado, stSQL);
				pnlRodapeTotais121.Visible = true;
				CarregaGrelhaFaltas121(lNumeroEmpregado);
				CarregaGrelhaExtras121(lNumeroEmpregado);
			}
			else if ((ic + 1) == 122)
			{
				Cabecalho122(lNumeroEmpregado);
				CarregaGrelha122(lNumeroEmpregado, stSQL);
				pnlRodapeTotais122.Visible = true;
				CarregaGrelhaFaltas122(lNumeroEmpregado);
				CarregaGrelhaExtras122(lNumeroEmpregado);
			}
			else if ((ic + 1) == 123)
			{
				Cabecalho123(lNumeroEmpregado);
				CarregaGrelha123(lNumeroEmpregado, stSQL);
				pnlRodapeTotais123.Visible = true;
				CarregaGrelhaFaltas123(lNumeroEmpregado);
				CarregaGrelhaExtras123(lNumeroEmpregado);
			}
			else if ((ic + 1) == 124)
			{
				Cabecalho124(lNumeroEmpregado);
				CarregaGrelha124(lNumeroEmpregado, stSQL);
				pnlRodapeTotais124.Visible = true;
				CarregaGrelhaFaltas124(lNumeroEmpregado);
				CarregaGrelhaExtras124(lNumeroEmpregado);
			}
			else if ((ic + 1) == 125)
			{
				Cabecalho125(lNumeroEmpregado);
				CarregaGrelha125(lNumeroEmpregado, stSQL);
				pnlRodapeTotais125.Visible = true;
				CarregaGrelhaFaltas125(lNumeroEmpregado);
				CarregaGrelhaExtras125(lNumeroEmpregado);
			}
			else if ((ic + 1) == 126)
			{
				Cabecalho126(lNumeroEmpregado);
				CarregaGrelha126(lNumeroEmpregado, stSQL);
				pnlRodapeTotais126.Visible = true;
				CarregaGrelhaFaltas126(lNumeroEmpregado);
				CarregaGrelhaExtras126(lNumeroEmpregado);
			}
			else if ((ic + 1) == 127)
			{
				Cabecalho127(lNumeroEmpregado);
				CarregaGrelha127(lNumeroEmpregado, stSQL);
				pnlRodapeTotais127.Visible = true;
				CarregaGrelhaFaltas127(lNumeroEmpregado);
				CarregaGrelhaExtras127(lNumeroEmpregado);
			}
			else if ((ic + 1) == 128)
			{
				Cabecalho128(lNumeroEmpregado);
				CarregaGrelha128(lNumeroEmpregado, stSQL);
				pnlRodapeTotais128.Visible = true;
				CarregaGrelhaFaltas128(lNumeroEmpregado);
				CarregaGrelhaExtras128(lNumeroEmpregado);
			}
			else if ((ic + 1) == 129)
			{
				Cabecalho129(lNumeroEmpregado);
				CarregaGrelha129(lNumeroEmpregado, stSQL);
				pnlRodapeTotais129.Visible = true;
				CarregaGrelhaFaltas129(lNumeroEmpregado);
				CarregaGrelhaExtras129(lNumeroEmpregado);
			}
			else if ((ic + 1) == 130)
			{
				Cabecalho130(lNumeroEmpregado);
				CarregaGrelha130(lNumeroEmpregado, stSQL);
				pnlRodapeTotais130.Visible = true;
				CarregaGrelhaFaltas130(lNumeroEmpregado);
				CarregaGrelhaExtras130(lNumeroEmpregado);
			}
			else if ((ic + 1) == 131)
			{
				Cabecalho131(lNumeroEmpregado);
				CarregaGrelha131(lNumeroEmpregado, stSQL);
				pnlRodapeTotais131.Visible = true;
				CarregaGrelhaFaltas131(lNumeroEmpregado);
				CarregaGrelhaExtras131(lNumeroEmpregado);
			}
			else if ((ic + 1) == 132)
			{
				Cabecalho132(lNumeroEmpregado);
				CarregaGrelha132(lNumeroEmpregado, stSQL);
				pnlRodapeTotais132.Visible = true;
				CarregaGrelhaFaltas132(lNumeroEmpregado);
				CarregaGrelhaExtras132(lNumeroEmpregado);
			}
			else if ((ic + 1) == 133)
			{
				Cabecalho133(lNumeroEmpregado);
				CarregaGrelha133(lNumeroEmpregado, stSQL);
				pnlRodapeTotais133.Visible = true;
				CarregaGrelhaFaltas133(lNumeroEmpregado);
				CarregaGrelhaExtras133(lNumeroEmpregado);
			}
			else if ((ic + 1) == 134)
			{
				Cabecalho134(lNumeroEmpregado);
				CarregaGrelha134(lNumeroEmpregado, stSQL);
				pnlRodapeTotais134.Visible = true;
				CarregaGrelhaFaltas134(lNumeroEmpregado);
				CarregaGrelhaExtras134(lNumeroEmpregado);
			}
			else if ((ic + 1) == 135)
			{
				Cabecalho135(lNumeroEmpregado);
				CarregaGrelha135(lNumeroEmpregado, stSQL);
				pnlRodapeTotais135.Visible = true;
				CarregaGrelhaFaltas135(lNumeroEmpregado);
				CarregaGrelhaExtras135(lNumeroEmpregado);
			}
			else if ((ic + 1) == 136)
			{
				Cabecalho136(lNumeroEmpregado);
				CarregaGrelha136(lNumeroEmpregado, stSQL);
				pnlRodapeTotais136.Visible = true;
				CarregaGrelhaFaltas136(lNumeroEmpregado);
				CarregaGrelhaExtras136(lNumeroEmpregado);
			}
			else if ((ic + 1) == 137)
			{
				Cabecalho137(lNumeroEmpregado);
				CarregaGrelha137(lNumeroEmpregado, stSQL);
				pnlRodapeTotais137.Visible = true;
				CarregaGrelhaFaltas137(lNumeroEmpregado);
				CarregaGrelhaExtras137(lNumeroEmpregado);
			}
			else if ((ic + 1) == 138)
			{
				Cabecalho138(lNumeroEmpregado);
				CarregaGrelha138(lNumeroEmpregado, stSQL);
				pnlRodapeTotais138.Visible = true;
				CarregaGrelhaFaltas138(lNumeroEmpregado);
				CarregaGrelhaExtras138(lNumeroEmpregado);
			}
			else if ((ic + 1) == 139)
			{
				Cabecalho139(lNumeroEmpregado);
				CarregaGrelha139(lNumeroEmpregado, stSQL);
				pnlRodapeTotais139.Visible = true;
				CarregaGrelhaFaltas139(lNumeroEmpregado);
				CarregaGrelhaExtras139(lNumeroEmpregado);
			}
			else if ((ic + 1) == 140)
			{
				Cabecalho140(lNumeroEmpregado);
				CarregaGrelha140(lNumeroEmpregado, stSQL);
				pnlRodapeTotais140.Visible = true;
				CarregaGrelhaFaltas140(lNumeroEmpregado);
				CarregaGrelhaExtras140(lNumeroEmpregado);
			}
			else if ((ic + 1) == 141)
			{
				Cabecalho141(lNumeroEmpregado);
				CarregaGrelha141(lNumeroEmpregado, stSQL);
				pnlRodapeTotais141.Visible = true;
				CarregaGrelhaFaltas141(lNumeroEmpregado);
				CarregaGrelhaExtras141(lNumeroEmpregado);
			}
			else if ((ic + 1) == 142)
			{
				Cabecalho142(lNumeroEmpregado);
				CarregaGrelha142(lNumeroEmpregado, stSQL);
				pnlRodapeTotais142.Visible = true;
				CarregaGrelhaFaltas142(lNumeroEmpregado);
				CarregaGrelhaExtras142(lNumeroEmpregado);
			}
			else if ((ic + 1) == 143)
			{
				Cabecalho143(lNumeroEmpregado);
				CarregaGrelha143(lNumeroEmpregado, stSQL);
				pnlRodapeTotais143.Visible = true;
				CarregaGrelhaFaltas143(lNumeroEmpregado);
				CarregaGrelhaExtras143(lNumeroEmpregado);
			}
			else if ((ic + 1) == 144)
			{
				Cabecalho144(lNumeroEmpregado);
				CarregaGrelha144(lNumeroEmpregado, stSQL);
				pnlRodapeTotais144.Visible = true;
				CarregaGrelhaFaltas144(lNumeroEmpregado);
				CarregaGrelhaExtras144(lNumeroEmpregado);
			}
			else if ((ic + 1) == 145)
			{
				Cabecalho145(lNumeroEmpregado);
				CarregaGrelha145(lNumeroEmpregado, stSQL);
				pnlRodapeTotais145.Visible = true;
				CarregaGrelhaFaltas145(lNumeroEmpregado);
				CarregaGrelhaExtras145(lNumeroEmpregado);
			}
			else if ((ic + 1) == 146)
			{
				Cabecalho146(lNumeroEmpregado);
				CarregaGrelha146(lNumeroEmpregado, stSQL);
				pnlRodapeTotais146.Visible = true;
				CarregaGrelhaFaltas146(lNumeroEmpregado);
				CarregaGrelhaExtras146(lNumeroEmpregado);
			}
			else if ((ic + 1) == 147)
			{
				Cabecalho147(lNumeroEmpregado);
				CarregaGrelha147(lNumeroEmpregado, stSQL);
				pnlRodapeTotais147.Visible = true;
				CarregaGrelhaFaltas147(lNumeroEmpregado);
				CarregaGrelhaExtras147(lNumeroEmpregado);
			}
			else if ((ic + 1) == 148)
			{
				Cabecalho148(lNumeroEmpregado);
				CarregaGrelha148(lNumeroEmpregado, stSQL);
				pnlRodapeTotais148.Visible = true;
				CarregaGrelhaFaltas148(lNumeroEmpregado);
				CarregaGrelhaExtras148(lNumeroEmpregado);
			}
			else if ((ic + 1) == 149)
			{
				Cabecalho149(lNumeroEmpregado);
				CarregaGrelha149(lNumeroEmpregado, stSQL);
				pnlRodapeTotais149.Visible = true;
				CarregaGrelhaFaltas149(lNumeroEmpregado);
				CarregaGrelhaExtras149(lNumeroEmpregado);
			}
			else if ((ic + 1) == 150)
			{
				// Slot 150 and every later slot are filled only when the employee list still has
				// that many rows after its NULL filter and grouping. Duplicate cost-centre rows
				// for one employee count toward that total.
				Cabecalho150(lNumeroEmpregado);
				CarregaGrelha150(lNumeroEmpregado, stSQL);
				pnlRodapeTotais150.Visible = true;
				CarregaGrelhaFaltas150(lNumeroEmpregado);
				CarregaGrelhaExtras150(lNumeroEmpregado);
			}
			else if ((ic + 1) == 151)
			{
				Cabecalho151(lNumeroEmpregado);
				CarregaGrelha151(lNumeroEmpregado, stSQL);
				pnlRodapeTotais151.Visible = true;
				CarregaGrelhaFaltas151(lNumeroEmpregado);
				CarregaGrelhaExtras151(lNumeroEmpregado);
			}
			else if ((ic + 1) == 152)
			{
				Cabecalho152(lNumeroEmpregado);
				CarregaGrelha152(lNumeroEmpregado, stSQL);
				pnlRodapeTotais152.Visible = true;
				CarregaGrelhaFaltas152(lNumeroEmpregado);
				CarregaGrelhaExtras152(lNumeroEmpregado);
			}
			else if ((ic + 1) == 153)
			{
				Cabecalho153(lNumeroEmpregado);
				CarregaGrelha153(lNumeroEmpregado, stSQL);
				pnlRodapeTotais153.Visible = true;
				CarregaGrelhaFaltas153(lNumeroEmpregado);
				CarregaGrelhaExtras153(lNumeroEmpregado);
			}
			else if ((ic + 1) == 154)
			{
				Cabecalho154(lNumeroEmpregado);
				CarregaGrelha154(lNumeroEmpregado, stSQL);
				pnlRodapeTotais154.Visible = true;
				CarregaGrelhaFaltas154(lNumeroEmpregado);
				CarregaGrelhaExtras154(lNumeroEmpregado);
			}
			else if ((ic + 1) == 155)
			{
				Cabecalho155(lNumeroEmpregado);
				CarregaGrelha155(lNumeroEmpregado, stSQL);
				pnlRodapeTotais155.Visible = true;
				CarregaGrelhaFaltas155(lNumeroEmpregado);
				CarregaGrelhaExtras155(lNumeroEmpregado);
			}
			else if ((ic + 1) == 156)
			{
				Cabecalho156(lNumeroEmpregado);
				CarregaGrelha156(lNumeroEmpregado, stSQL);
				pnlRodapeTotais156.Visible = true;
				CarregaGrelhaFaltas156(lNumeroEmpregado);
				CarregaGrelhaExtras156(lNumeroEmpregado);
			}
			else if ((ic + 1) == 157)
			{
				Cabecalho157(lNumeroEmpregado);
				CarregaGrelha157(lNumeroEmpregado, stSQL);
				pnlRodapeTotais157.Visible = true;
				CarregaGrelhaFaltas157(lNumeroEmpregado);
				CarregaGrelhaExtras157(lNumeroEmpregado);
			}
			else if ((ic + 1) == 158)
			{
				Cabecalho158(lNumeroEmpregado);
				CarregaGrelha158(lNumeroEmpregado, stSQL);
				pnlRodapeTotais158.Visible = true;
				CarregaGrelhaFaltas158(lNumeroEmpregado);
				CarregaGrelhaExtras158(lNumeroEmpregado);
			}
			else if ((ic + 1) == 159)
			{
				Cabecalho159(lNumeroEmpregado);
				CarregaGrelha159(lNumeroEmpregado, stSQL);
				pnlRodapeTotais159.Visible = true;
				CarregaGrelhaFaltas159(lNumeroEmpregado);
				CarregaGrelhaExtras159(lNumeroEmpregado);
			}
			else if ((ic + 1) == 160)
			{
				Cabecalho160(lNumeroEmpregado);
				CarregaGrelha160(lNumeroEmpregado, stSQL);
				pnlRodapeTotais160.Visible = true;
				CarregaGrelhaFaltas160(lNumeroEmpregado);
				CarregaGrelhaExtras160(lNumeroEmpregado);
			}
			else if ((ic + 1) == 161)
			{
				Cabecalho161(lNumeroEmpregado);
				CarregaGrelha161(lNumeroEmpregado, stSQL);
				pnlRodapeTotais161.Visible = true;
				CarregaGrelhaFaltas161(lNumeroEmpregado);
				CarregaGrelhaExtras161(lNumeroEmpregado);
			}
			else if ((ic + 1) == 162)
			{
				Cabecalho162(lNumeroEmpregado);
				CarregaGrelha162(lNumeroEmpregado, stSQL);
				pnlRodapeTotais162.Visible = true;
				CarregaGrelhaFaltas162(lNumeroEmpregado);
				CarregaGrelhaExtras162(lNumeroEmpregado);
			}
			else if ((ic + 1) == 163)
			{
				Cabecalho163(lNumeroEmpregado);
				CarregaGrelha163(lNumeroEmpregado, stSQL);
				pnlRodapeTotais163.Visible = true;
				CarregaGrelhaFaltas163(lNumeroEmpregado);
				CarregaGrelhaExtras163(lNumeroEmpregado);
			}
			else if ((ic + 1) == 164)
			{
				Cabecalho164(lNumeroEmpregado);
				CarregaGrelha164(lNumeroEmpregado, stSQL);
				pnlRodapeTotais164.Visible = true;
				CarregaGrelhaFaltas164(lNumeroEmpregado);
				CarregaGrelhaExtras164(lNumeroEmpregado);
			}
			else if ((ic + 1) == 165)
			{
				Cabecalho165(lNumeroEmpregado);
				CarregaGrelha165(lNumeroEmpregado, stSQL);
				pnlRodapeTotais165.Visible = true;
				CarregaGrelhaFaltas165(lNumeroEmpregado);
				CarregaGrelhaExtras165(lNumeroEmpregado);
			}
			else if ((ic + 1) == 166)
			{
				Cabecalho166(lNumeroEmpregado);
				CarregaGrelha166(lNumeroEmpregado, stSQL);
				pnlRodapeTotais166.Visible = true;
				CarregaGrelhaFaltas166(lNumeroEmpregado);
				CarregaGrelhaExtras166(lNumeroEmpregado);
			}
			else if ((ic + 1) == 167)
			{
				Cabecalho167(lNumeroEmpregado);
				CarregaGrelha167(lNumeroEmpregado, stSQL);
				pnlRodapeTotais167.Visible = true;
				CarregaGrelhaFaltas167(lNumeroEmpregado);
				CarregaGrelhaExtras167(lNumeroEmpregado);
			}
			else if ((ic + 1) == 168)
			{
				Cabecalho168(lNumeroEmpregado);
				CarregaGrelha168(lNumeroEmpregado, stSQL);
				pnlRodapeTotais168.Visible = true;
				CarregaGrelhaFaltas168(lNumeroEmpregado);
				CarregaGrelhaExtras168(lNumeroEmpregado);
			}
			else if ((ic + 1) == 169)
			{
				Cabecalho169(lNumeroEmpregado);
				CarregaGrelha169(lNumeroEmpregado, stSQL);
				pnlRodapeTotais169.Visible = true;
				CarregaGrelhaFaltas169(lNumeroEmpregado);
				CarregaGrelhaExtras169(lNumeroEmpregado);
			}
			else if ((ic + 1) == 170)
			{
				Cabecalho170(lNumeroEmpregado);
				CarregaGrelha170(lNumeroEmpregado, stSQL);
				pnlRodapeTotais170.Visible = true;
				CarregaGrelhaFaltas170(lNumeroEmpregado);
				CarregaGrelhaExtras170(lNumeroEmpregado);
			}
			else if ((ic + 1) == 171)
			{
				Cabecalho171(lNumeroEmpregado);
				CarregaGrelha171(lNumeroEmpregado, stSQL);
				pnlRodapeTotais171.Visible = true;
				CarregaGrelhaFaltas171(lNumeroEmpregado);
				CarregaGrelhaExtras171(lNumeroEmpregado);
			}
			else if ((ic + 1) == 172)
			{
				Cabecalho172(lNumeroEmpregado);
				CarregaGrelha172(lNumeroEmpregado, stSQL);
				pnlRodapeTotais172.Visible = true;
				CarregaGrelhaFaltas172(lNumeroEmpregado);
				CarregaGrelhaExtras172(lNumeroEmpregado);
			}
			else if ((ic + 1) == 173)
			{
				Cabecalho173(lNumeroEmpregado);
				CarregaGrelha173(lNumeroEmpregado, stSQL);
				pnlRodapeTotais173.Visible = true;
				CarregaGrelhaFaltas173(lNumeroEmpregado);
				CarregaGrelhaExtras173(lNumeroEmpregado);
			}
			else if ((ic + 1) == 174)
			{
				Cabecalho174(lNumeroEmpregado);
				CarregaGrelha174(lNumeroEmpregado, stSQL);
				pnlRodapeTotais174.Visible = true;
				CarregaGrelhaFaltas174(lNumeroEmpregado);
				CarregaGrelhaExtras174(lNumeroEmpregado);
			}
			else if ((ic + 1) == 175)
			{
				Cabecalho175(lNumeroEmpregado);
				CarregaGrelha175(lNumeroEmpregado, stSQL);
				pnlRodapeTotais175.Visible = true;
				CarregaGrelhaFaltas175(lNumeroEmpregado);
				CarregaGrelhaExtras175(lNumeroEmpregado);
			}
			else if ((ic + 1) == 176)
			{
				Cabecalho176(lNumeroEmpregado);
				CarregaGrelha176(lNumeroEmpregado, stSQL);
				pnlRodapeTotais176.Visible = true;
				CarregaGrelhaFaltas176(lNumeroEmpregado);
				CarregaGrelhaExtras176(lNumeroEmpregado);
			}
			else if ((ic + 1) == 177)
			{
				Cabecalho177(lNumeroEmpregado);
				CarregaGrelha177(lNumeroEmpregado, stSQL);
				pnlRodapeTotais177.Visible = true;
				CarregaGrelhaFaltas177(lNumeroEmpregado);
				CarregaGrelhaExtras177(lNumeroEmpregado);
			}
			else if ((ic + 1) == 178)
			{
				Cabecalho178(lNumeroEmpregado);
				CarregaGrelha178(lNumeroEmpregado, stSQL);
				pnlRodapeTotais178.Visible = true;
				CarregaGrelhaFaltas178(lNumeroEmpregado);
				CarregaGrelhaExtras178(lNumeroEmpregado);
			}
			else if ((ic + 1) == 179)
			{
				Cabecalho179(lNumeroEmpregado);
				CarregaGrelha179(lNumeroEmpregado, stSQL);
				pnlRodapeTotais179.Visible = true;
				CarregaGrelhaFaltas179(lNumeroEmpregado);
				CarregaGrelhaExtras179(lNumeroEmpregado);
			}
			else if ((ic + 1) == 180)
			{
				Cabecalho180(lNumeroEmpregado);
				CarregaGrelha180(lNumeroEmpregado, stSQL);
				pnlRodapeTotais180.Visible = true;
				CarregaGrelhaFaltas180(lNumeroEmpregado);
				CarregaGrelhaExtras180(lNumeroEmpregado);
			}
			else if ((ic + 1) == 181)
			{
				Cabecalho181(lNumeroEmpregado);
				CarregaGrelha181(lNumeroEmpregado, stSQL);
				pnlRodapeTotais181.Visible = true;
				CarregaGrelhaFaltas181(lNumeroEmpregado);
				CarregaGrelhaExtras181(lNumeroEmpregado);
			}
			else if ((ic + 1) == 182)
			{
				Cabecalho182(lNumeroEmpregado);
				CarregaGrelha182(lNumeroEmpregado, stSQL);
				pnlRodapeTotais182.Visible = true;
				CarregaGrelhaFaltas182(lNumeroEmpregado);
				CarregaGrelhaExtras182(lNumeroEmpregado);
			}
			else if ((ic + 1) == 183)
			{
				Cabecalho183(lNumeroEmpregado);
				CarregaGrelha183(lNumeroEmpregado, stSQL);
				pnlRodapeTotais183.Visible = true;
				CarregaGrelhaFaltas183(lNumeroEmpregado);
				CarregaGrelhaExtras183(lNumeroEmpregado);
			}
			else if ((ic + 1) == 184)
			{
				Cabecalho184(lNumeroEmpregado);
				CarregaGrelha184(lNumeroEmpregado, stSQL);
				pnlRodapeTotais184.Visible = true;
				CarregaGrelhaFaltas184(lNumeroEmpregado);
				CarregaGrelhaExtras184(lNumeroEmpregado);
			}
			else if ((ic + 1) == 185)
			{
				Cabecalho185(lNumeroEmpregado);
				CarregaGrelha185(lNumeroEmpregado, stSQL);
				pnlRodapeTotais185.Visible = true;
				CarregaGrelhaFaltas185(lNumeroEmpregado);
				CarregaGrelhaExtras185(lNumeroEmpregado);
			}
			else if ((ic + 1) == 186)
			{
				Cabecalho186(lNumeroEmpregado);
				CarregaGrelha186(lNumeroEmpregado, stSQL);
				pnlRodapeTotais186.Visible = true;
				CarregaGrelhaFaltas186(lNumeroEmpregado);
				CarregaGrelhaExtras186(lNumeroEmpregado);
			}
			else if ((ic + 1) == 187)
			{
				Cabecalho187(lNumeroEmpregado);
				CarregaGrelha187(lNumeroEmpregado, stSQL);
				pnlRodapeTotais187.Visible = true;
				CarregaGrelhaFaltas187(lNumeroEmpregado);
				CarregaGrelhaExtras187(lNumeroEmpregado);
			}
			else if ((ic + 1) == 188)
			{
				Cabecalho188(lNumeroEmpregado);
				CarregaGrelha188(lNumeroEmpregado, stSQL);
				pnlRodapeTotais188.Visible = true;
				CarregaGrelhaFaltas188(lNumeroEmpregado);
				CarregaGrelhaExtras188(lNumeroEmpregado);
			}
			else if ((ic + 1) == 189)
			{
				Cabecalho189(lNumeroEmpregado);
				CarregaGrelha189(lNumeroEmpregado, stSQL);
				pnlRodapeTotais189.Visible = true;
				CarregaGrelhaFaltas189(lNumeroEmpregado);
				CarregaGrelhaExtras189(lNumeroEmpregado);
			}
			else if ((ic + 1) == 190)
			{
				Cabecalho190(lNumeroEmpregado);
				CarregaGrelha190(lNumeroEmpregado, stSQL);
				pnlRodapeTotais190.Visible = true;
				CarregaGrelhaFaltas190(lNumeroEmpregado);
				CarregaGrelhaExtras190(lNumeroEmpregado);
			}
			else if ((ic + 1) == 191)
			{
				Cabecalho191(lNumeroEmpregado);
				CarregaGrelha191(lNumeroEmpregado, stSQL);
				pnlRodapeTotais191.Visible = true;
				CarregaGrelhaFaltas191(lNumeroEmpregado);
				CarregaGrelhaExtras191(lNumeroEmpregado);
			}
			else if ((ic + 1) == 192)
			{
				Cabecalho192(lNumeroEmpregado);
				CarregaGrelha192(lNumeroEmpregado, stSQL);
				pnlRodapeTotais192.Visible = true;
				CarregaGrelhaFaltas192(lNumeroEmpregado);
				CarregaGrelhaExtras192(lNumeroEmpregado);
			}
			else if ((ic + 1) == 193)
			{
				Cabecalho193(lNumeroEmpregado);
				CarregaGrelha193(lNumeroEmpregado, stSQL);
				pnlRodapeTotais193.Visible = true;
				CarregaGrelhaFaltas193(lNumeroEmpregado);
				CarregaGrelhaExtras193(lNumeroEmpregado);
			}
			else if ((ic + 1) == 194)
			{
				Cabecalho194(lNumeroEmpregado);
				CarregaGrelha194(lNumeroEmpregado, stSQL);
				pnlRodapeTotais194.Visible = true;
				CarregaGrelhaFaltas194(lNumeroEmpregado);
				CarregaGrelhaExtras194(lNumeroEmpregado);
			}
			else if ((ic + 1) == 195)
			{
				Cabecalho195(lNumeroEmpregado);
				CarregaGrelha195(lNumeroEmpregado, stSQL);
				pnlRodapeTotais195.Visible = true;
				CarregaGrelhaFaltas195(lNumeroEmpregado);
				CarregaGrelhaExtras195(lNumeroEmpregado);
			}
			else if ((ic + 1) == 196)
			{
				Cabecalho196(lNumeroEmpregado);
				CarregaGrelha196(lNumeroEmpregado, stSQL);
				pnlRodapeTotais196.Visible = true;
				CarregaGrelhaFaltas196(lNumeroEmpregado);
				CarregaGrelhaExtras196(lNumeroEmpregado);
			}
			else if ((ic + 1) == 197)
			{
				Cabecalho197(lNumeroEmpregado);
				CarregaGrelha197(lNumeroEmpregado, stSQL);
				pnlRodapeTotais197.Visible = true;
				CarregaGrelhaFaltas197(lNumeroEmpregado);
				CarregaGrelhaExtras197(lNumeroEmpregado);
			}
			else if ((ic + 1) == 198)
			{
				Cabecalho198(lNumeroEmpregado);
				CarregaGrelha198(lNumeroEmpregado, stSQL);
				pnlRodapeTotais198.Visible = true;
				CarregaGrelhaFaltas198(lNumeroEmpregado);
				CarregaGrelhaExtras198(lNumeroEmpregado);
			}
			else if ((ic + 1) == 199)
			{
				Cabecalho199(lNumeroEmpregado);
				CarregaGrelha199(lNumeroEmpregado, stSQL);
				pnlRodapeTotais199.Visible = true;
				CarregaGrelhaFaltas199(lNumeroEmpregado);
				CarregaGrelhaExtras199(lNumeroEmpregado);
			}
			else if ((ic + 1) == 200)
			{
				// Under a stored CentroCusto2,Nome2 ordering, the 200th section holds the 200th
				// employee in that order. The day rows inside the shared query are still sorted by
				// [Núm] and Data unless the stored ordering also contains [Centro Custo].
				Cabecalho200(lNumeroEmpregado);
				CarregaGrelha200(lNumeroEmpregado, stSQL);
				pnlRodapeTotais200.Visible = true;
				CarregaGrelhaFaltas200(lNumeroEmpregado);
				CarregaGrelhaExtras200(lNumeroEmpregado);
			}
			else if ((ic + 1) == 201)
			{
				Cabecalho201(lNumeroEmpregado);
				CarregaGrelha201(lNumeroEmpregado, stSQL);
				pnlRodapeTotais201.Visible = true;
				CarregaGrelhaFaltas201(lNumeroEmpregado);
				CarregaGrelhaExtras201(lNumeroEmpregado);
			}
			else if ((ic + 1) == 202)
			{
				Cabecalho202(lNumeroEmpregado);
				CarregaGrelha202(lNumeroEmpregado, stSQL);
				pnlRodapeTotais202.Visible = true;
				CarregaGrelhaFaltas202(lNumeroEmpregado);
				CarregaGrelhaExtras202(lNumeroEmpregado);
			}
			else if ((ic + 1) == 203)
			{
				Cabecalho203(lNumeroEmpregado);
				CarregaGrelha203(lNumeroEmpregado, stSQL);
				pnlRodapeTotais203.Visible = true;
				CarregaGrelhaFaltas203(lNumeroEmpregado);
				CarregaGrelhaExtras203(lNumeroEmpregado);
			}
			else if ((ic + 1) == 204)
			{
				Cabecalho204(lNumeroEmpregado);
				CarregaGrelha204(lNumeroEmpregado, stSQL);
				pnlRodapeTotais204.Visible = true;
				CarregaGrelhaFaltas204(lNumeroEmpregado);
				CarregaGrelhaExtras204(lNumeroEmpregado);
			}
			else if ((ic + 1) == 205)
			{
				Cabecalho205(lNumeroEmpregado);
				CarregaGrelha205(lNumeroEmpregado, stSQL);
				pnlRodapeTotais205.Visible = true;
				CarregaGrelhaFaltas205(lNumeroEmpregado);
				CarregaGrelhaExtras205(lNumeroEmpregado);
			}
			else if ((ic + 1) == 206)
			{
				Cabecalho206(lNumeroEmpregado);
				CarregaGrelha206(lNumeroEmpregado, stSQL);
				pnlRodapeTotais206.Visible = true;
				CarregaGrelhaFaltas206(lNumeroEmpregado);
				CarregaGrelhaExtras206(lNumeroEmpregado);
			}
			else if ((ic + 1) == 207)
			{
				Cabecalho207(lNumeroEmpregado);
				CarregaGrelha207(lNumeroEmpregado, stSQL);
				pnlRodapeTotais207.Visible = true;
				CarregaGrelhaFaltas207(lNumeroEmpregado);
				CarregaGrelhaExtras207(lNumeroEmpregado);
			}
			else if ((ic + 1) == 208)
			{
				Cabecalho208(lNumeroEmpregado);
				CarregaGrelha208(lNumeroEmpregado, stSQL);
				pnlRodapeTotais208.Visible = true;
				CarregaGrelhaFaltas208(lNumeroEmpregado);
				CarregaGrelhaExtras208(lNumeroEmpregado);
			}
			else if ((ic + 1) == 209)
			{
				Cabecalho209(lNumeroEmpregado);
				CarregaGrelha209(lNumeroEmpregado, stSQL);
				pnlRodapeTotais209.Visible = true;
				CarregaGrelhaFaltas209(lNumeroEmpregado);
				CarregaGrelhaExtras209(lNumeroEmpregado);
			}
			else if ((ic + 1) == 210)
			{
				Cabecalho210(lNumeroEmpregado);
				CarregaGrelha210(lNumeroEmpregado, stSQL);
				pnlRodapeTotais210.Visible = true;
				CarregaGrelhaFaltas210(lNumeroEmpregado);
				CarregaGrelhaExtras210(lNumeroEmpregado);
			}
			else if ((ic + 1) == 211)
			{
				Cabecalho211(lNumeroEmpregado);
				CarregaGrelha211(lNumeroEmpregado, stSQL);
				pnlRodapeTotais211.Visible = true;
				CarregaGrelhaFaltas211(lNumeroEmpregado);
				CarregaGrelhaExtras211(lNumeroEmpregado);
			}
			else if ((ic + 1) == 212)
			{
				Cabecalho212(lNumeroEmpregado);
				CarregaGrelha212(lNumeroEmpregado, stSQL);
				pnlRodapeTotais212.Visible = true;
				CarregaGrelhaFaltas212(lNumeroEmpregado);
				CarregaGrelhaExtras212(lNumeroEmpregado);
			}
			else if ((ic + 1) == 213)
			{
				Cabecalho213(lNumeroEmpregado);
				CarregaGrelha213(lNumeroEmpregado, stSQL);
				pnlRodapeTotais213.Visible = true;
				CarregaGrelhaFaltas213(lNumeroEmpregado);
				CarregaGrelhaExtras213(lNumeroEmpregado);
			}
			else if ((ic + 1) == 214)
			{
				Cabecalho214(lNumeroEmpregado);
				CarregaGrelha214(lNumeroEmpregado, stSQL);
				pnlRodapeTotais214.Visible = true;
				CarregaGrelhaFaltas214(lNumeroEmpregado);
				CarregaGrelhaExtras214(lNumeroEmpregado);
			}
			else if ((ic + 1) == 215)
			{
				Cabecalho215(lNumeroEmpregado);
				CarregaGrelha215(lNumeroEmpregado, stSQL);
				pnlRodapeTotais215.Visible = true;
				CarregaGrelhaFaltas215(lNumeroEmpregado);
				CarregaGrelhaExtras215(lNumeroEmpregado);
			}
			else if ((ic + 1) == 216)
			{
				Cabecalho216(lNumeroEmpregado);
				CarregaGrelha216(lNumeroEmpregado, stSQL);
				pnlRodapeTotais216.Visible = true;
				CarregaGrelhaFaltas216(lNumeroEmpregado);
				CarregaGrelhaExtras216(lNumeroEmpregado);
			}
			else if ((ic + 1) == 217)
			{
				Cabecalho217(lNumeroEmpregado);
				CarregaGrelha217(lNumeroEmpregado, stSQL);
				pnlRodapeTotais217.Visible = true;
				CarregaGrelhaFaltas217(lNumeroEmpregado);
				CarregaGrelhaExtras217(lNumeroEmpregado);
			}
			else if ((ic + 1) == 218)
			{
				Cabecalho218(lNumeroEmpregado);
				CarregaGrelha218(lNumeroEmpregado, stSQL);
				pnlRodapeTotais218.Visible = true;
				CarregaGrelhaFaltas218(lNumeroEmpregado);
				CarregaGrelhaExtras218(lNumeroEmpregado);
			}
			else if ((ic + 1) == 219)
			{
				Cabecalho219(lNumeroEmpregado);
				CarregaGrelha219(lNumeroEmpregado, stSQL);
				pnlRodapeTotais219.Visible = true;
				CarregaGrelhaFaltas219(lNumeroEmpregado);
				CarregaGrelhaExtras219(lNumeroEmpregado);
			}
			else if ((ic + 1) == 220)
			{
				Cabecalho220(lNumeroEmpregado);
				CarregaGrelha220(lNumeroEmpregado, stSQL);
				pnlRodapeTotais220.Visible = true;
				CarregaGrelhaFaltas220(lNumeroEmpregado);
				CarregaGrelhaExtras220(lNumeroEmpregado);
			}
			else if ((ic + 1) == 221)
			{
				Cabecalho221(lNumeroEmpregado);
				CarregaGrelha221(lNumeroEmpregado, stSQL);
				pnlRodapeTotais221.Visible = true;
				CarregaGrelhaFaltas221(lNumeroEmpregado);
				CarregaGrelhaExtras221(lNumeroEmpregado);
			}
			else if ((ic + 1) == 222)
			{
				Cabecalho222(lNumeroEmpregado);
				CarregaGrelha222(lNumeroEmpregado, stSQL);
				pnlRodapeTotais222.Visible = true;
				CarregaGrelhaFaltas222(lNumeroEmpregado);
				CarregaGrelhaExtras222(lNumeroEmpregado);
			}
			else if ((ic + 1) == 223)
			{
				Cabecalho223(lNumeroEmpregado);
				CarregaGrelha223(lNumeroEmpregado, stSQL);
				pnlRodapeTotais223.Visible = true;
				CarregaGrelhaFaltas223(lNumeroEmpregado);
				CarregaGrelhaExtras223(lNumeroEmpregado);
			}
			else if ((ic + 1) == 224)
			{
				Cabecalho224(lNumeroEmpregado);
				CarregaGrelha224(lNumeroEmpregado, stSQL);
				pnlRodapeTotais224.Visible = true;
				CarregaGrelhaFaltas224(lNumeroEmpregado);
				CarregaGrelhaExtras224(lNumeroEmpregado);
			}
			else if ((ic + 1) == 225)
			{
				Cabecalho225(lNumeroEmpregado);
				CarregaGrelha225(lNumeroEmpregado, stSQL);
				pnlRodapeTotais225.Visible = true;
				CarregaGrelhaFaltas225(lNumeroEmpregado);
				CarregaGrelhaExtras225(lNumeroEmpregado);
			}
			else if ((ic + 1) == 226)
			{
				Cabecalho226(lNumeroEmpregado);
				CarregaGrelha226(lNumeroEmpregado, stSQL);
				pnlRodapeTotais226.Visible = true;
				CarregaGrelhaFaltas226(lNumeroEmpregado);
				CarregaGrelhaExtras226(lNumeroEmpregado);
			}
			else if ((ic + 1) == 227)
			{
				Cabecalho227(lNumeroEmpregado);
				CarregaGrelha227(lNumeroEmpregado, stSQL);
				pnlRodapeTotais227.Visible = true;
				CarregaGrelhaFaltas227(lNumeroEmpregado);
				CarregaGrelhaExtras227(lNumeroEmpregado);
			}
			else if ((ic + 1) == 228)
			{
				Cabecalho228(lNumeroEmpregado);
				CarregaGrelha228(lNumeroEmpregado, stSQL);
				pnlRodapeTotais228.Visible = true;
				CarregaGrelhaFaltas228(lNumeroEmpregado);
				CarregaGrelhaExtras228(lNumeroEmpregado);
			}
			else if ((ic + 1) == 229)
			{
				Cabecalho229(lNumeroEmpregado);
				CarregaGrelha229(lNumeroEmpregado, stSQL);
				pnlRodapeTotais229.Visible = true;
				CarregaGrelhaFaltas229(lNumeroEmpregado);
				CarregaGrelhaExtras229(lNumeroEmpregado);
			}
			else if ((ic + 1) == 230)
			{
				Cabecalho230(lNumeroEmpregado);
				CarregaGrelha230(lNumeroEmpregado, stSQL);
				pnlRodapeTotais230.Visible = true;
				CarregaGrelhaFaltas230(lNumeroEmpregado);
				CarregaGrelhaExtras230(lNumeroEmpregado);
			}
			else if ((ic + 1) == 231)
			{
				Cabecalho231(lNumeroEmpregado);
				CarregaGrelha231(lNumeroEmpregado, stSQL);
				pnlRodapeTotais231.Visible = true;
				CarregaGrelhaFaltas231(lNumeroEmpregado);
				CarregaGrelhaExtras231(lNumeroEmpregado);
			}
			else if ((ic + 1) == 232)
			{
				Cabecalho232(lNumeroEmpregado);
				CarregaGrelha232(lNumeroEmpregado, stSQL);
				pnlRodapeTotais232.Visible = true;
				CarregaGrelhaFaltas232(lNumeroEmpregado);
				CarregaGrelhaExtras232(lNumeroEmpregado);
			}
			else if ((ic + 1) == 233)
			{
				Cabecalho233(lNumeroEmpregado);
				CarregaGrelha233(lNumeroEmpregado, stSQL);
				pnlRodapeTotais233.Visible = true;
				CarregaGrelhaFaltas233(lNumeroEmpregado);
				CarregaGrelhaExtras233(lNumeroEmpregado);
			}
			else if ((ic + 1) == 234)
			{
				Cabecalho234(lNumeroEmpregado);
				CarregaGrelha234(lNumeroEmpregado, stSQL);
				pnlRodapeTotais234.Visible = true;
				CarregaGrelhaFaltas234(lNumeroEmpregado);
				CarregaGrelhaExtras234(lNumeroEmpregado);
			}
			else if ((ic + 1) == 235)
			{
				Cabecalho235(lNumeroEmpregado);
				CarregaGrelha235(lNumeroEmpregado, stSQL);
				pnlRodapeTotais235.Visible = true;
				CarregaGrelhaFaltas235(lNumeroEmpregado);
				CarregaGrelhaExtras235(lNumeroEmpregado);
			}
			else if ((ic + 1) == 236)
			{
				Cabecalho236(lNumeroEmpregado);
				CarregaGrelha236(lNumeroEmpregado, stSQL);
				pnlRodapeTotais236.Visible = true;
				CarregaGrelhaFaltas236(lNumeroEmpregado);
				CarregaGrelhaExtras236(lNumeroEmpregado);
			}
			else if ((ic + 1) == 237)
			{
				Cabecalho237(lNumeroEmpregado);
				CarregaGrelha237(lNumeroEmpregado, stSQL);
				pnlRodapeTotais237.Visible = true;
				CarregaGrelhaFaltas237(lNumeroEmpregado);
				CarregaGrelhaExtras237(lNumeroEmpregado);
			}
			else if ((ic + 1) == 238)
			{
				Cabecalho238(lNumeroEmpregado);
				CarregaGrelha238(lNumeroEmpregado, stSQL);
				pnlRodapeTotais238.Visible = true;
				CarregaGrelhaFaltas238(lNumeroEmpregado);
				CarregaGrelhaExtras238(lNumeroEmpregado);
			}
			else if ((ic + 1) == 239)
			{
				Cabecalho239(lNumeroEmpregado);
				CarregaGrelha239(lNumeroEmpregado, stSQL);
				pnlRodapeTotais239.Visible = true;
				CarregaGrelhaFaltas239(lNumeroEmpregado);
				CarregaGrelhaExtras239(lNumeroEmpregado);
			}
			else if ((ic + 1) == 240)
			{
				Cabecalho240(lNumeroEmpregado);
				CarregaGrelha240(lNumeroEmpregado, stSQL);
				pnlRodapeTotais240.Visible = true;
				CarregaGrelhaFaltas240(lNumeroEmpregado);
				CarregaGrelhaExtras240(lNumeroEmpregado);
			}
			else if ((ic + 1) == 241)
			{
				Cabecalho241(lNumeroEmpregado);
				CarregaGrelha241(lNumeroEmpregado, stSQL);
				pnlRodapeTotais241.Visible = true;
				CarregaGrelhaFaltas241(lNumeroEmpregado);
				CarregaGrelhaExtras241(lNumeroEmpregado);
			}
			else if ((ic + 1) == 242)
			{
				Cabecalho242(lNumeroEmpregado);
				CarregaGrelha242(lNumeroEmpregado, stSQL);
				pnlRodapeTotais242.Visible = true;
				CarregaGrelhaFaltas242(lNumeroEmpregado);
				CarregaGrelhaExtras242(lNumeroEmpregado);
			}
			else if ((ic + 1) == 243)
			{
				Cabecalho243(lNumeroEmpregado);
				CarregaGrelha243(lNumeroEmpregado, stSQL);
				pnlRodapeTotais243.Visible = true;
				CarregaGrelhaFaltas243(lNumeroEmpregado);
				CarregaGrelhaExtras243(lNumeroEmpregado);
			}
			else if ((ic + 1) == 244)
			{
				Cabecalho244(lNumeroEmpregado);
				CarregaGrelha244(lNumeroEmpregado, stSQL);
				pnlRodapeTotais244.Visible = true;
				CarregaGrelhaFaltas244(lNumeroEmpregado);
				CarregaGrelhaExtras244(lNumeroEmpregado);
			}
			else if ((ic + 1) == 245)
			{
				Cabecalho245(lNumeroEmpregado);
				CarregaGrelha245(lNumeroEmpregado, stSQL);
				pnlRodapeTotais245.Visible = true;
				CarregaGrelhaFaltas245(lNumeroEmpregado);
				CarregaGrelhaExtras245(lNumeroEmpregado);
			}
			else if ((ic + 1) == 246)
			{
				Cabecalho246(lNumeroEmpregado);
				CarregaGrelha246(lNumeroEmpregado, stSQL);
				pnlRodapeTotais246.Visible = true;
				CarregaGrelhaFaltas246(lNumeroEmpregado);
				CarregaGrelhaExtras246(lNumeroEmpregado);
			}
			else if ((ic + 1) == 247)
			{
				Cabecalho247(lNumeroEmpregado);
				CarregaGrelha247(lNumeroEmpregado, stSQL);
				pnlRodapeTotais247.Visible = true;
				CarregaGrelhaFaltas247(lNumeroEmpregado);
				CarregaGrelhaExtras247(lNumeroEmpregado);
			}
			else if ((ic + 1) == 248)
			{
				Cabecalho248(lNumeroEmpregado);
				CarregaGrelha248(lNumeroEmpregado, stSQL);
				pnlRodapeTotais248.Visible = true;
				CarregaGrelhaFaltas248(lNumeroEmpregado);
				CarregaGrelhaExtras248(lNumeroEmpregado);
			}
			else if ((ic + 1) == 249)
			{
				Cabecalho249(lNumeroEmpregado);
				CarregaGrelha249(lNumeroEmpregado, stSQL);
				pnlRodapeTotais249.Visible = true;
				CarregaGrelhaFaltas249(lNumeroEmpregado);
				CarregaGrelhaExtras249(lNumeroEmpregado);
			}
			else if ((ic + 1) == 250)
			{
				Cabecalho250(lNumeroEmpregado);
				CarregaGrelha250(lNumeroEmpregado, stSQL);
				pnlRodapeTotais250.Visible = true;
				CarregaGrelhaFaltas250(lNumeroEmpregado);
				CarregaGrelhaExtras250(lNumeroEmpregado);
			}
			else if ((ic + 1) == 251)
			{
				Cabecalho251(lNumeroEmpregado);
				CarregaGrelha251(lNumeroEmpregado, stSQL);
				pnlRodapeTotais251.Visible = true;
				CarregaGrelhaFaltas251(lNumeroEmpregado);
				CarregaGrelhaExtras251(lNumeroEmpregado);
			}
			else if ((ic + 1) == 252)
			{
				Cabecalho252(lNumeroEmpregado);
				CarregaGrelha252(lNumeroEmpregado, stSQL);
				pnlRodapeTotais252.Visible = true;
				CarregaGrelhaFaltas252(lNumeroEmpregado);
				CarregaGrelhaExtras252(lNumeroEmpregado);
			}
			else if ((ic + 1) == 253)
			{
				Cabecalho253(lNumeroEmpregado);
				CarregaGrelha253(lNumeroEmpregado, stSQL);
				pnlRodapeTotais253.Visible = true;
				CarregaGrelhaFaltas253(lNumeroEmpregado);
				CarregaGrelhaExtras253(lNumeroEmpregado);
			}
			else if ((ic + 1) == 254)
			{
				Cabecalho254(lNumeroEmpregado);
				CarregaGrelha254(lNumeroEmpregado, stSQL);
				pnlRodapeTotais254.Visible = true;
				CarregaGrelhaFaltas254(lNumeroEmpregado);
				CarregaGrelhaExtras254(lNumeroEmpregado);
			}
			else if ((ic + 1) == 255)
			{
				Cabecalho255(lNumeroEmpregado);
				CarregaGrelha255(lNumeroEmpregado, stSQL);
				pnlRodapeTotais255.Visible = true;
				CarregaGrelhaFaltas255(lNumeroEmpregado);
				CarregaGrelhaExtras255(lNumeroEmpregado);
			}
			else if ((ic + 1) == 256)
			{
				Cabecalho256(lNumeroEmpregado);
				CarregaGrelha256(lNumeroEmpregado, stSQL);
				pnlRodapeTotais256.Visible = true;
				CarregaGrelhaFaltas256(lNumeroEmpregado);
				CarregaGrelhaExtras256(lNumeroEmpregado);
			}
			else if ((ic + 1) == 257)
			{
				Cabecalho257(lNumeroEmpregado);
				CarregaGrelha257(lNumeroEmpregado, stSQL);
				pnlRodapeTotais257.Visible = true;
				CarregaGrelhaFaltas257(lNumeroEmpregado);
				CarregaGrelhaExtras257(lNumeroEmpregado);
			}
			else if ((ic + 1) == 258)
			{
				Cabecalho258(lNumeroEmpregado);
				CarregaGrelha258(lNumeroEmpregado, stSQL);
				pnlRodapeTotais258.Visible = true;
				CarregaGrelhaFaltas258(lNumeroEmpregado);
				CarregaGrelhaExtras258(lNumeroEmpregado);
			}
			else if ((ic + 1) == 259)
			{
				Cabecalho259(lNumeroEmpregado);
				CarregaGrelha259(lNumeroEmpregado, stSQL);
				pnlRodapeTotais259.Visible = true;
				CarregaGrelhaFaltas259(lNumeroEmpregado);
				CarregaGrelhaExtras259(lNumeroEmpregado);
			}
			else if ((ic + 1) == 260)
			{
				Cabecalho260(lNumeroEmpregado);
				CarregaGrelha260(lNumeroEmpregado, stSQL);
				pnlRodapeTotais260.Visible = true;
				CarregaGrelhaFaltas260(lNumeroEmpregado);
				CarregaGrelhaExtras260(lNumeroEmpregado);
			}
			else if ((ic + 1) == 261)
			{
				Cabecalho261(lNumeroEmpregado);
				CarregaGrelha261(lNumeroEmpregado, stSQL);
				pnlRodapeTotais261.Visible = true;
				CarregaGrelhaFaltas261(lNumeroEmpregado);
				CarregaGrelhaExtras261(lNumeroEmpregado);
			}
			else if ((ic + 1) == 262)
			{
				Cabecalho262(lNumeroEmpregado);
				CarregaGrelha262(lNumeroEmpregado, stSQL);
				pnlRodapeTotais262.Visible = true;
				CarregaGrelhaFaltas262(lNumeroEmpregado);
				CarregaGrelhaExtras262(lNumeroEmpregado);
			}
			else if ((ic + 1) == 263)
			{
				Cabecalho263(lNumeroEmpregado);
				CarregaGrelha263(lNumeroEmpregado, stSQL);
				pnlRodapeTotais263.Visible = true;
				CarregaGrelhaFaltas263(lNumeroEmpregado);
				CarregaGrelhaExtras263(lNumeroEmpregado);
			}
			else if ((ic + 1) == 264)
			{
				Cabecalho264(lNumeroEmpregado);
				CarregaGrelha264(lNumeroEmpregado, stSQL);
				pnlRodapeTotais264.Visible = true;
				CarregaGrelhaFaltas264(lNumeroEmpregado);
				CarregaGrelhaExtras264(lNumeroEmpregado);
			}
			else if ((ic + 1) == 265)
			{
				Cabecalho265(lNumeroEmpregado);
				CarregaGrelha265(lNumeroEmpregado, stSQL);
				pnlRodapeTotais265.Visible = true;
				CarregaGrelhaFaltas265(lNumeroEmpregado);
				CarregaGrelhaExtras265(lNumeroEmpregado);
			}
			else if ((ic + 1) == 266)
			{
				Cabecalho266(lNumeroEmpregado);
				CarregaGrelha266(lNumeroEmpregado, stSQL);
				pnlRodapeTotais266.Visible = true;
				CarregaGrelhaFaltas266(lNumeroEmpregado);
				CarregaGrelhaExtras266(lNumeroEmpregado);
			}
			else if ((ic + 1) == 267)
			{
				Cabecalho267(lNumeroEmpregado);
				CarregaGrelha267(lNumeroEmpregado, stSQL);
				pnlRodapeTotais267.Visible = true;
				CarregaGrelhaFaltas267(lNumeroEmpregado);
				CarregaGrelhaExtras267(lNumeroEmpregado);
			}
			else if ((ic + 1) == 268)
			{
				Cabecalho268(lNumeroEmpregado);
				CarregaGrelha268(lNumeroEmpregado, stSQL);
				pnlRodapeTotais268.Visible = true;
				CarregaGrelhaFaltas268(lNumeroEmpregado);
				CarregaGrelhaExtras268(lNumeroEmpregado);
			}
			else if ((ic + 1) == 269)
			{
				Cabecalho269(lNumeroEmpregado);
				CarregaGrelha269(lNumeroEmpregado, stSQL);
				pnlRodapeTotais269.Visible = true;
				CarregaGrelhaFaltas269(lNumeroEmpregado);
				CarregaGrelhaExtras269(lNumeroEmpregado);
			}
			else if ((ic + 1) == 270)
			{
				Cabecalho270(lNumeroEmpregado);
				CarregaGrelha270(lNumeroEmpregado, stSQL);
				pnlRodapeTotais270.Visible = true;
				CarregaGrelhaFaltas270(lNumeroEmpregado);
				CarregaGrelhaExtras270(lNumeroEmpregado);
			}
			else if ((ic + 1) == 271)
			{
				Cabecalho271(lNumeroEmpregado);
				CarregaGrelha271(lNumeroEmpregado, stSQL);
				pnlRodapeTotais271.Visible = true;
				CarregaGrelhaFaltas271(lNumeroEmpregado);
				CarregaGrelhaExtras271(lNumeroEmpregado);
			}
			else if ((ic + 1) == 272)
			{
				Cabecalho272(lNumeroEmpregado);
				CarregaGrelha272(lNumeroEmpregado, stSQL);
				pnlRodapeTotais272.Visible = true;
				CarregaGrelhaFaltas272(lNumeroEmpregado);
				CarregaGrelhaExtras272(lNumeroEmpregado);
			}
			else if ((ic + 1) == 273)
			{
				Cabecalho273(lNumeroEmpregado);
				CarregaGrelha273(lNumeroEmpregado, stSQL);
				pnlRodapeTotais273.Visible = true;
				CarregaGrelhaFaltas273(lNumeroEmpregado);
				CarregaGrelhaExtras273(lNumeroEmpregado);
			}
			else if ((ic + 1) == 274)
			{
				Cabecalho274(lNumeroEmpregado);
				CarregaGrelha274(lNumeroEmpregado, stSQL);
				pnlRodapeTotais274.Visible = true;
				CarregaGrelhaFaltas274(lNumeroEmpregado);
				CarregaGrelhaExtras274(lNumeroEmpregado);
			}
			else if ((ic + 1) == 275)
			{
				Cabecalho275(lNumeroEmpregado);
				CarregaGrelha275(lNumeroEmpregado, stSQL);
				pnlRodapeTotais275.Visible = true;
				CarregaGrelhaFaltas275(lNumeroEmpregado);
				CarregaGrelhaExtras275(lNumeroEmpregado);
			}
			else if ((ic + 1) == 276)
			{
				Cabecalho276(lNumeroEmpregado);
				CarregaGrelha276(lNumeroEmpregado, stSQL);
				pnlRodapeTotais276.Visible = true;
				CarregaGrelhaFaltas276(lNumeroEmpregado);
				CarregaGrelhaExtras276(lNumeroEmpregado);
			}
			else if ((ic + 1) == 277)
			{
				Cabecalho277(lNumeroEmpregado);
				CarregaGrelha277(lNumeroEmpregado, stSQL);
				pnlRodapeTotais277.Visible = true;
				CarregaGrelhaFaltas277(lNumeroEmpregado);
				CarregaGrelhaExtras277(lNumeroEmpregado);
			}
			else if ((ic + 1) == 278)
			{
				Cabecalho278(lNumeroEmpregado);
				CarregaGrelha278(lNumeroEmpregado, stSQL);
				pnlRodapeTotais278.Visible = true;
				CarregaGrelhaFaltas278(lNumeroEmpregado);
				CarregaGrelhaExtras278(lNumeroEmpregado);
			}
			else if ((ic + 1) == 279)
			{
				Cabecalho279(lNumeroEmpregado);
				CarregaGrelha279(lNumeroEmpregado, stSQL);
				pnlRodapeTotais279.Visible = true;
				CarregaGrelhaFaltas279(lNumeroEmpregado);
				CarregaGrelhaExtras279(lNumeroEmpregado);
			}
			else if ((ic + 1) == 280)
			{
				Cabecalho280(lNumeroEmpregado);
				CarregaGrelha280(lNumeroEmpregado, stSQL);
				pnlRodapeTotais280.Visible = true;
				CarregaGrelhaFaltas280(lNumeroEmpregado);
				CarregaGrelhaExtras280(lNumeroEmpregado);
			}
			else if ((ic + 1) == 281)
			{
				Cabecalho281(lNumeroEmpregado);
				CarregaGrelha281(lNumeroEmpregado, stSQL);
				pnlRodapeTotais281.Visible = true;
				CarregaGrelhaFaltas281(lNumeroEmpregado);
				CarregaGrelhaExtras281(lNumeroEmpregado);
			}
			else if ((ic + 1) == 282)
			{
				Cabecalho282(lNumeroEmpregado);
				CarregaGrelha282(lNumeroEmpregado, stSQL);
				pnlRodapeTotais282.Visible = true;
				CarregaGrelhaFaltas282(lNumeroEmpregado);
				CarregaGrelhaExtras282(lNumeroEmpregado);
			}
			else if ((ic + 1) == 283)
			{
				Cabecalho283(lNumeroEmpregado);
				CarregaGrelha283(lNumeroEmpregado, stSQL);
				pnlRodapeTotais283.Visible = true;
				CarregaGrelhaFaltas283(lNumeroEmpregado);
				CarregaGrelhaExtras283(lNumeroEmpregado);
			}
			else if ((ic + 1) == 284)
			{
				Cabecalho284(lNumeroEmpregado);
				CarregaGrelha284(lNumeroEmpregado, stSQL);
				pnlRodapeTotais284.Visible = true;
				CarregaGrelhaFaltas284(lNumeroEmpregado);
				CarregaGrelhaExtras284(lNumeroEmpregado);
			}
			else if ((ic + 1) == 285)
			{
				Cabecalho285(lNumeroEmpregado);
				CarregaGrelha285(lNumeroEmpregado, stSQL);
				pnlRodapeTotais285.Visible = true;
				CarregaGrelhaFaltas285(lNumeroEmpregado);
				CarregaGrelhaExtras285(lNumeroEmpregado);
			}
			else if ((ic + 1) == 286)
			{
				Cabecalho286(lNumeroEmpregado);
				CarregaGrelha286(lNumeroEmpregado, stSQL);
				pnlRodapeTotais286.Visible = true;
				CarregaGrelhaFaltas286(lNumeroEmpregado);
				CarregaGrelhaExtras286(lNumeroEmpregado);
			}
			else if ((ic + 1) == 287)
			{
				Cabecalho287(lNumeroEmpregado);
				CarregaGrelha287(lNumeroEmpregado, stSQL);
				pnlRodapeTotais287.Visible = true;
				CarregaGrelhaFaltas287(lNumeroEmpregado);
				CarregaGrelhaExtras287(lNumeroEmpregado);
			}
			else if ((ic + 1) == 288)
			{
				Cabecalho288(lNumeroEmpregado);
				CarregaGrelha288(lNumeroEmpregado, stSQL);
				pnlRodapeTotais288.Visible = true;
				CarregaGrelhaFaltas288(lNumeroEmpregado);
				CarregaGrelhaExtras288(lNumeroEmpregado);
			}
			else if ((ic + 1) == 289)
			{
				Cabecalho289(lNumeroEmpregado);
				CarregaGrelha289(lNumeroEmpregado, stSQL);
				pnlRodapeTotais289.Visible = true;
				CarregaGrelhaFaltas289(lNumeroEmpregado);
				CarregaGrelhaExtras289(lNumeroEmpregado);
			}
			else if ((ic + 1) == 290)
			{
				Cabecalho290(lNumeroEmpregado);
				CarregaGrelha290(lNumeroEmpregado, stSQL);
				pnlRodapeTotais290.Visible = true;
				CarregaGrelhaFaltas290(lNumeroEmpregado);
				CarregaGrelhaExtras290(lNumeroEmpregado);
			}
			else if ((ic + 1) == 291)
			{
				Cabecalho291(lNumeroEmpregado);
				CarregaGrelha291(lNumeroEmpregado, stSQL);
				pnlRodapeTotais291.Visible = true;
				CarregaGrelhaFaltas291(lNumeroEmpregado);
				CarregaGrelhaExtras291(lNumeroEmpregado);
			}
			else if ((ic + 1) == 292)
			{
				Cabecalho292(lNumeroEmpregado);
				CarregaGrelha292(lNumeroEmpregado, stSQL);
				pnlRodapeTotais292.Visible = true;
				CarregaGrelhaFaltas292(lNumeroEmpregado);
				CarregaGrelhaExtras292(lNumeroEmpregado);
			}
			else if ((ic + 1) == 293)
			{
				Cabecalho293(lNumeroEmpregado);
				CarregaGrelha293(lNumeroEmpregado, stSQL);
				pnlRodapeTotais293.Visible = true;
				CarregaGrelhaFaltas293(lNumeroEmpregado);
				CarregaGrelhaExtras293(lNumeroEmpregado);
			}
			else if ((ic + 1) == 294)
			{
				Cabecalho294(lNumeroEmpregado);
				CarregaGrelha294(lNumeroEmpregado, stSQL);
				pnlRodapeTotais294.Visible = true;
				CarregaGrelhaFaltas294(lNumeroEmpregado);
				CarregaGrelhaExtras294(lNumeroEmpregado);
			}
			else if ((ic + 1) == 295)
			{
				Cabecalho295(lNumeroEmpregado);
				CarregaGrelha295(lNumeroEmpregado, stSQL);
				pnlRodapeTotais295.Visible = true;
				CarregaGrelhaFaltas295(lNumeroEmpregado);
				CarregaGrelhaExtras295(lNumeroEmpregado);
			}
			else if ((ic + 1) == 296)
			{
				Cabecalho296(lNumeroEmpregado);
				CarregaGrelha296(lNumeroEmpregado, stSQL);
				pnlRodapeTotais296.Visible = true;
				CarregaGrelhaFaltas296(lNumeroEmpregado);
				CarregaGrelhaExtras296(lNumeroEmpregado);
			}
			else if ((ic + 1) == 297)
			{
				Cabecalho297(lNumeroEmpregado);
				CarregaGrelha297(lNumeroEmpregado, stSQL);
				pnlRodapeTotais297.Visible = true;
				CarregaGrelhaFaltas297(lNumeroEmpregado);
				CarregaGrelhaExtras297(lNumeroEmpregado);
			}
			else if ((ic + 1) == 298)
			{
				Cabecalho298(lNumeroEmpregado);
				CarregaGrelha298(lNumeroEmpregado, stSQL);
				pnlRodapeTotais298.Visible = true;
				CarregaGrelhaFaltas298(lNumeroEmpregado);
				CarregaGrelhaExtras298(lNumeroEmpregado);
			}
			else if ((ic + 1) == 299)
			{
				Cabecalho299(lNumeroEmpregado);
				CarregaGrelha299(lNumeroEmpregado, stSQL);
				pnlRodapeTotais299.Visible = true;
				CarregaGrelhaFaltas299(lNumeroEmpregado);
				CarregaGrelhaExtras299(lNumeroEmpregado);
			}
			else if ((ic + 1) == 300)
			{
				Cabecalho300(lNumeroEmpregado);
				CarregaGrelha300(lNumeroEmpregado, stSQL);
				pnlRodapeTotais300.Visible = true;
				CarregaGrelhaFaltas300(lNumeroEmpregado);
				CarregaGrelhaExtras300(lNumeroEmpregado);
			}
			else if ((ic + 1) == 301)
			{
				// This is the last branch, and the chain has no closing else. A 302nd or later row
				// still has its number read, then matches nothing, and the loop moves on without
				// any visible effect.
				Cabecalho301(lNumeroEmpregado);
				// The last section to receive the shared pivot query, on a list of 301 or more
				// rows.
				CarregaGrelha301(lNumeroEmpregado, stSQL);
				pnlRodapeTotais301.Visible = true;
				CarregaGrelhaFaltas301(lNumeroEmpregado);
				CarregaGrelhaExtras301(lNumeroEmpregado);
			}
		}
		// Empties the employee table once every section has been filled.
		tblEmp.Clear();
	}
}
