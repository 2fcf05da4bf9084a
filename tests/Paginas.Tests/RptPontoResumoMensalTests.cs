/*
 * Prints the monthly punch summary the way a user would and checks it one employee section at a
 * time. Empregados and Filtro write a range of employees, their processed days and a saved
 * option-11 filter bounded by dates and employee numbers. Imprimir then searches March 2031 on the
 * punches page, picks map 4 and prints, asserting that the report URL carries the filter. Seccao
 * cuts the printed page into one slice per pnlNumeroEmpregadoN div, numbered from 1, so one
 * employee's assertions can't match another's rows.
 */
using System.Collections.Generic;
using System.Linq;
using System.Text.RegularExpressions;
using LordaVex.DAL.OLEDB;
using Ponto.Tests;
using Xunit;

namespace Paginas.Tests
{
    /// <summary>The monthly punch summary (/relatorios/rptPontoResumoMensalEmpPagina.aspx), printed from the punches page.</summary>
    public class RptPontoResumoMensalTests
    {
        const string Relatorio = "relatorios/rptPontoResumoMensalEmpPagina.aspx";
        /// <summary>
        /// A non-breaking space may come out as the numeric entity or as the raw character, so both
        /// are matched.
        /// </summary>
        const string Nbsp = "(&#160;|\u00a0)";


        /// <summary>Removes the rows of employees de..ate and adds them (Pessoal, and DiasProcEmpregado for the days given).</summary>
        static void Empregados(int de, int ate, string centroCusto, params string[] dias)
        {
            // Empties all four tables for the range before inserting, so old punches and hours
            // don't change the totals.
            foreach (string tabela in new[] { "Pessoal", "Ponto", "HorasEmpregado", "DiasProcEmpregado" })
                Navegador.Exec("Delete From " + tabela + " Where NumeroEmpregado>=" + de + " And NumeroEmpregado<=" + ate);
            // The range is inclusive: 94001..94002 gives ate - de + 1 = 2 numbers.
            IEnumerable<int> numeros = Enumerable.Range(de, ate - de + 1);
            // centroCusto goes into the SQL as written, so callers pass a literal such as "'CC94'"
            // or "Null".
            Navegador.Exec("Insert Into Pessoal (NumeroEmpregado, Nome, CentroCusto) Values " + string.Join(", ", numeros.Select(n => "(" + n + ", 'Resumo " + n + "', " + centroCusto + ")")));
            // One DiasProcEmpregado row for each employee and each given day, always with
            // DiadeSemana 2.
            Navegador.Exec("Insert Into DiasProcEmpregado (NumeroEmpregado, Inicio, DiadeSemana, CentroCusto) Values " + string.Join(", ", numeros.SelectMany(n => dias.Select(d => "(" + n + ", '" + d + "', 2, " + centroCusto + ")"))));
        }

        /// <summary>A filter of the punches page's option (11): Data &gt;= ? And Data &lt;= ? And the employees de..ate.</summary>
        static string Filtro(int filtro, int de, int ate)
        {
            Navegador.Exec("Delete From OpcoesFiltros Where Filtro=" + filtro);
            Navegador.Exec("Delete From OpcoesFiltrosLinhas Where Filtro=" + filtro);
            Navegador.Exec("Insert Into OpcoesFiltros (Filtro, Descricao, Opcao, Web) Values (" + filtro + ", 'Resumo " + filtro + "', 11, -1)");
            if (LigacaoFastOLEDB.FastExecScalar("Select Count(*) From OpcoesCampos Where Opcao=11 And Campo='Data'") + "" == "0")
                Navegador.Exec("Insert Into OpcoesCampos (Opcao, Campo, Descricao, Tipo) Values (11, 'Data', 'Data', 2)");
            // The two '?' lines on Data take the page's dates. The two NumeroEmpregado lines hold
            // de and ate, which limit the filter to the range.
            Navegador.Exec("Insert Into OpcoesFiltrosLinhas (Filtro, Contador, Opcao, Campo, Condicao, Valor, Conjuncao) Values (" + filtro + ", 1, 11, 'Data', 5, '?', 1), ("
                + filtro + ", 2, 11, 'Data', 6, '?', 1), (" + filtro + ", 3, 11, 'NumeroEmpregado', 5, '" + de + "', 1), (" + filtro + ", 4, 11, 'NumeroEmpregado', 6, '" + ate + "', 1)");
            return filtro.ToString();
        }

        /// <summary>As a user: signs in, lists the punches of the filter over March 2031 and prints the monthly summary.</summary>
        static Navegador Imprimir(string filtro)
        {
            Navegador n = Navegador.Entrar("pontopessoal.aspx");
            n.Enviar("txtFiltro", new Dictionary<string, string> { { "txtFiltro", filtro } }, null, true);
            // An image button is sent as its .x and .y coordinates, so the search is posted
            // together with the two dates.
            n.Enviar("", new Dictionary<string, string> { { "txtFiltroData1", "01-03-2031" }, { "txtFiltroData2", "31-03-2031" }, { "Pesquisar.x", "1" }, { "Pesquisar.y", "1" } });
            // Map 4 is chosen and printed in a single post.
            n.Enviar("", new Dictionary<string, string> { { "cboTipoMapa", "4" }, { "btnImprimir.x", "1" }, { "btnImprimir.y", "1" } });
            Assert.Contains(Relatorio + "?Filtro=" + filtro, n.Url);
            return n;
        }

        static string Seccao(string pagina, int n)
        {
            // The lookahead stops at the next section's div, or at </form> for the last section. A
            // missing section gives "".
            return Regex.Match(pagina, "(?s)<div id=\"pnlNumeroEmpregado" + n + "\".*?(?=<div id=\"pnlNumeroEmpregado|</form>)").Value;
        }

        [Fact]
        public void ImprimeOResumoMensalDeCadaEmpregadoDoFiltro()
        {
            Empregados(94001, 94002, "'CC94'", "2031-03-03", "2031-03-04");
            Navegador.Exec("Delete From CentroCusto Where CentroCusto='CC94'");
            Navegador.Exec("Insert Into CentroCusto (CentroCusto, Descricao) Values ('CC94', 'Oficina 94')");
            Navegador.Exec("Delete From Faltas Where CodigoFalta=94");
            Navegador.Exec("Insert Into Faltas (CodigoFalta, Descricao, Abreviatura) Values (94, 'Consulta médica', 'CM')");
            Navegador.Exec("Delete From JustificacaoExtras Where JustificacaoExtra=94");
            Navegador.Exec("Insert Into JustificacaoExtras (JustificacaoExtra, Descricao, TipoHora, Activa, Valor) Values (94, 'Urgência', 2, -1, 1)");
            Navegador.Exec("Delete From EspecialidadesEscaloes Where Escalao=94");
            Navegador.Exec("Insert Into EspecialidadesEscaloes (Escalao, Descricao) Values (94, 'Extra 94')");
            // 94001: four punches on Monday (the third typed in by hand), two on Tuesday; 94002: two on Monday.
            Navegador.Exec("Insert Into Ponto (NumeroEmpregado, Data, DataHoraHorario, OrdemEntradaDia, Anulado, Manual) Values (94001, '2031-03-03', '2031-03-03 08:00', 1, 0, 0),"
                + " (94001, '2031-03-03', '2031-03-03 12:00', 2, 0, 0), (94001, '2031-03-03', '2031-03-03 13:00', 3, 0, -1), (94001, '2031-03-03', '2031-03-03 19:00', 4, 0, 0),"
                + " (94001, '2031-03-04', '2031-03-04 09:00', 1, 0, 0), (94001, '2031-03-04', '2031-03-04 13:00', 2, 0, 0), (94002, '2031-03-03', '2031-03-03 08:30', 1, 0, 0), (94002, '2031-03-03', '2031-03-03 17:30', 2, 0, 0)");
            // Worked hours, 2:00 of overtime of category 94, a 4:00 absence, the daily balances; 94002 has overtime of a code with no category.
            Navegador.Exec("Insert Into HorasEmpregado (NumeroEmpregado, Data, TipoHora, Minutos, Sinal, Horas, CodigoFalta, CodigoExtra, JustificacaoExtra) Values"
                + " (94001, '2031-03-03', 0, 600, 1, '1900-01-01 10:00', Null, Null, Null), (94001, '2031-03-03', 2, 120, 1, '1900-01-01 02:00', Null, 94, 94),"
                + " (94001, '2031-03-03', 4, 120, 1, '1900-01-01 02:00', Null, Null, Null), (94001, '2031-03-04', 0, 240, 1, '1900-01-01 04:00', Null, Null, Null),"
                + " (94001, '2031-03-04', 1, 240, 1, '1900-01-01 04:00', 94, Null, Null), (94001, '2031-03-04', 4, 240, -1, '1900-01-01 04:00', Null, Null, Null),"
                + " (94002, '2031-03-03', 0, 540, 1, '1900-01-01 09:00', Null, Null, Null), (94002, '2031-03-03', 2, 60, 1, '1900-01-01 01:00', Null, 9499, 94)");

            string pagina = Imprimir(Filtro(9401, 94001, 94002)).Pagina;

            string seccao1 = Seccao(pagina, 1);
            Assert.Contains("Resumo mensal do ponto", seccao1);
            Assert.Matches("(?s)lblNumeroEmpregado1\">94001<.*lblNome1\">Resumo 94001<.*lblCentroCusto1\">CC94 - Oficina 94<", seccao1);
            // There are two Entrada/Saída pairs because the longest day has four punches. The
            // extras column is named after category 94, and no column exists for 94002's code
            // 9499.
            Assert.Matches("<th scope=\"col\">Dia</th><th scope=\"col\">Data</th><th scope=\"col\">Entrada</th><th scope=\"col\">Saída</th><th scope=\"col\">Entrada</th><th scope=\"col\">Saída</th><th scope=\"col\">Extra 94</th><th scope=\"col\">Faltas</th><th scope=\"col\">Total</th><th scope=\"col\">Saldo</th><th scope=\"col\">Obs</th>", seccao1);
            // The manual 13:00 is italic, and the 2:00 overtime falls under Extra 94.
            Assert.Matches("<td>Segunda</td><td>03-03-2031</td><td>08:00</td><td>12:00</td><td style=\"font-style:italic;\">13:00</td><td>19:00</td><td>" + Nbsp + "2:00</td><td>&nbsp;</td><td>10:00</td>", seccao1);
            // The 4:00 absence shows under Faltas, and its abbreviation CM shows under Obs.
            Assert.Matches("<td>Terça</td><td>04-03-2031</td><td>09:00</td><td>13:00</td><td>&nbsp;</td><td>&nbsp;</td><td>&nbsp;</td><td>" + Nbsp + "4:00</td><td>04:00</td><td>-04:00</td><td>CM</td>", seccao1);
            // Expected hours of March 2031 (21 weekdays of 8 hours), worked hours and the negative balance in red.
            Assert.Contains("lblHorasPrevistas1\">168:00<", seccao1);
            // The TipoHora 0 rows add up to 600 + 240 = 840 minutes, i.e. 14:00.
            Assert.Matches("lblHorasTrabalhadas1\">" + Nbsp + "14:00<", seccao1);
            // The TipoHora 4 balances are +120 and -240 minutes, totalling -120, i.e. -2:00.
            Assert.Contains("lblHorasSaldo1\" style=\"color:Red;\">-2:00<", seccao1);
            Assert.Matches("(?s)grdDadosFaltas1.*<td>Consulta m(é|&#233;)dica</td><td>" + Nbsp + "4:00</td>.*grdDadosExtras1.*<td>Extra 94</td><td>" + Nbsp + "2:00</td>", seccao1);

            string seccao2 = Seccao(pagina, 2);
            Assert.Contains("lblNome2\">Resumo 94002<", seccao2);
            Assert.Contains("<td>Segunda</td><td>03-03-2031</td><td>08:30</td><td>17:30</td>", seccao2);
            // 94002 has no balance rows, so its balance is 0:00, shown in blue.
            Assert.Contains("lblHorasSaldo2\" style=\"color:Blue;\">0:00<", seccao2);
            // The filter covers two employees, so the page has exactly two sections.
            Assert.DoesNotContain("pnlNumeroEmpregado3\"", pagina);
        }

        [Fact]
        public void UmVisitanteSemSessaoVaiParaOLogin()
        {
            // This browser never signed in, so the report sends it to the login page with a
            // ReturnUrl.
            Navegador n = new Navegador();
            n.Abrir(Relatorio + "?Filtro=1");
            Assert.Contains("/Login.aspx?ReturnUrl=", n.Url);
        }

        [Fact]
        public void AsSeccoes262a265ImprimemComoAsOutras()
        {
            // 265 employees with no cost centre, each with only 03-03-2031 as a processed day.
            Empregados(95001, 95265, "Null", "2031-03-03");
            Navegador.Exec("Insert Into Ponto (NumeroEmpregado, Data, DataHoraHorario, OrdemEntradaDia, Anulado, Manual) Values "
                + string.Join(", ", Enumerable.Range(95001, 265).Select(n => "(" + n + ", '2031-03-03', '2031-03-03 08:" + (n % 60).ToString("00") + "', 1, 0, 0)")));
            Navegador.Exec("Insert Into HorasEmpregado (NumeroEmpregado, Data, TipoHora, Minutos, Sinal, Horas) Values "
                + string.Join(", ", Enumerable.Range(95001, 265).Select(n => "(" + n + ", '2031-03-03', 4, 30, -1, '1900-01-01 00:30')")));

            string pagina = Imprimir(Filtro(9501, 95001, 95265)).Pagina;

            // Checks the first section and sections 261 to 265.
            foreach (int s in new[] { 1, 261, 262, 263, 264, 265 })
            {
                string seccao = Seccao(pagina, s);
                Assert.Contains("lblNumeroEmpregado" + s + "\">" + (95000 + s) + "<", seccao);
                Assert.Contains("<td>08:" + ((95000 + s) % 60).ToString("00") + "</td>", seccao);
                Assert.Contains("lblHorasPrevistas" + s + "\">168:00<", seccao);
                Assert.Contains("lblHorasSaldo" + s + "\" style=\"color:Red;\">-0:30<", seccao);
            }
            // With 265 employees, no section 266 may exist.
            Assert.DoesNotContain("pnlNumeroEmpregado266\"", pagina);
        }
    }
}
