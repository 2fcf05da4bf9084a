/*
 * Drives the punches page through the running site. Helpers write employees, punches and a saved
 * period filter straight into the database. A Navegador then signs in, posts form fields and
 * clicks buttons. Each test checks either the returned markup, scraped with regular expressions,
 * or the rows left in the tables. Each test deletes its own employee numbers in the 93000s before
 * inserting them, so a rerun starts from the same rows. Listar has to come before printing, since
 * the printed URLs carry the filter it picked, and Dia loads one employee's day before that day's
 * row buttons are clicked.
 */
using System.Collections.Generic;
using System.Text.RegularExpressions;
using LordaVex.DAL.OLEDB;
using Ponto.Tests;
using Xunit;

namespace Paginas.Tests
{
    /// <summary>The punches page (/pontopessoal.aspx) and its general report, driven through the running site.</summary>
    public class PontoPessoalTests
    {
        /// <summary>
        /// Relative address: Navegador.Entrar opens it, and one test checks that a refused print
        /// stays on it by comparing the end of the URL.
        /// </summary>
        const string Pagina = "pontopessoal.aspx";

        /// <summary>
        /// Concatenating with "" turns the scalar into text, so a Count(*) with no rows compares as
        /// "0" and a null result comes back as "".
        /// </summary>
        static string Valor(string sql) { return LigacaoFastOLEDB.FastExecScalar(sql) + ""; }

        static void Empregado(int numero, string nome)
        {
            // Clears the employee's punches and row before inserting, so a rerun does not meet the
            // rows of the last one.
            Navegador.Exec("Delete From Ponto Where NumeroEmpregado=" + numero);
            Navegador.Exec("Delete From Pessoal Where NumeroEmpregado=" + numero);
            Navegador.Exec("Insert Into Pessoal (NumeroEmpregado, Nome, CentroCusto) Values (" + numero + ", '" + nome + "', '1')");
        }

        static void Registo(int numero, string dia, string hora, int ordem)
        {
            // dia is yyyy-MM-dd and DataHoraHorario joins it to hora, e.g. "2030-03-04 08:00".
            // Manual starts at 0, which lets the edit test see it turn to -1.
            Navegador.Exec("Insert Into Ponto (NumeroEmpregado, Data, DataHoraHorario, OrdemEntradaDia, Anulado, Manual) Values (" + numero + ", '" + dia + "', '" + dia + " " + hora + "', " + ordem + ", 0, 0)");
        }

        /// <summary>A saved filter of the page's option (11): Data &gt;= ? And Data &lt;= ?.</summary>
        static int FiltroPeriodo()
        {
            // Filter 9301 is rebuilt on every call: its header and lines are deleted first, so
            // repeated calls don't pile up duplicate lines.
            Navegador.Exec("Delete From OpcoesFiltros Where Filtro=9301");
            Navegador.Exec("Delete From OpcoesFiltrosLinhas Where Filtro=9301");
            Navegador.Exec("Insert Into OpcoesFiltros (Filtro, Descricao, Opcao, Web) Values (9301, 'Período', 11, -1)");
            // OpcoesCampos is never cleared here, so the Data field of option 11 is added only
            // when it is missing.
            if (Valor("Select Count(*) From OpcoesCampos Where Opcao=11 And Campo='Data'") == "0")
                Navegador.Exec("Insert Into OpcoesCampos (Opcao, Campo, Descricao, Tipo) Values (11, 'Data', 'Data', 2)");
            // Two lines on Data whose '?' values are filled from the page's date boxes
            // txtFiltroData1 and txtFiltroData2, which Listar sets.
            Navegador.Exec("Insert Into OpcoesFiltrosLinhas (Filtro, Contador, Opcao, Campo, Condicao, Valor, Conjuncao) Values (9301, 1, 11, 'Data', 5, '?', 1), (9301, 2, 11, 'Data', 6, '?', 1)");
            // Callers compare report URLs against this number, e.g. "?Filtro=9301".
            return 9301;
        }

        /// <summary>Signed in, with the period filter chosen and the listing loaded for de..ate.</summary>
        static Navegador Listar(string de, string ate)
        {
            Navegador n = Navegador.Entrar(Pagina);
            // Picks the filter first and then clicks Pesquisar with de and ate in the two date
            // boxes. These take dd-MM-yyyy, while the helpers insert yyyy-MM-dd.
            n.Enviar("txtFiltro", new Dictionary<string, string> { { "txtFiltro", FiltroPeriodo().ToString() } }, null, true);
            n.Clicar("Pesquisar", "txtFiltroData1", de, "txtFiltroData2", ate);
            return n;
        }

        static string Campo(Navegador n, string id)
        {
            // Takes the first input tag whose name is id. [^>]* keeps the match inside that one
            // tag. A missing input or value attribute gives "", because Groups[1] of a failed
            // match is empty.
            Match entrada = Regex.Match(n.Pagina, "<input[^>]*name=\"" + id + "\"[^>]*>");
            return Regex.Match(entrada.Value, "value=\"([^\"]*)\"").Groups[1].Value;
        }

        /// <summary>The markup of the grid id of the page.</summary>
        static string Grelha(string pagina, string id)
        {
            // (?s) lets . span lines, and the lazy .*? ends at the first </table> after the id.
            // The result is "" when no such grid exists.
            return Regex.Match(pagina, "(?s)<table[^>]*id=\"" + id + "\".*?</table>").Value;
        }

        static void Dia(Navegador n, int numero, string dia)
        {
            // The employee is posted before the day, each in its own post.
            n.Enviar("cboNumeroEmpregadoDia", new Dictionary<string, string> { { "cboNumeroEmpregadoDia", numero.ToString() } }, null, true);
            n.Enviar("txtDataDia1", new Dictionary<string, string> { { "txtDataDia1", dia } }, null, true);
        }

        [Fact]
        public void ListaOsRegistosPorEmpregadoEDiaComOFiltro()
        {
            Empregado(93011, "Listagem Um");
            Registo(93011, "2030-03-04", "08:00", 1);
            Registo(93011, "2030-03-04", "17:30", 2);
            Registo(93011, "2030-04-01", "09:00", 1);
            string pagina = Listar("01-03-2030", "31-03-2030").Pagina;
            // The two March punches of 04-03 must appear on one row in time order. The April punch
            // lies outside the filter's dates and must not show.
            Assert.Matches("(?s)93011</td><td>Listagem Um</td>.*04-03-2030</td><td>08:00</td><td>17:30</td>", pagina);
            Assert.DoesNotContain("01-04-2030", pagina);
        }

        [Fact]
        public void AlteraORegistoNoveEApagaOsDoDia()
        {
            Empregado(93021, "Dia Nove");
            // i runs 1..9, giving hours (7+i):00, so the ninth row is (7+9) = 16:00.
            for (int i = 1; i <= 9; i++) Registo(93021, "2030-05-06", (7 + i).ToString("00") + ":00", i);
            Navegador n = Navegador.Entrar(Pagina);
            Dia(n, 93021, "06-05-2030");
            Assert.Equal("16:00", Campo(n, "txtHoraDia9"));

            // Typed as "1630", the time comes back as "16:30". The count stays at 9, so the punch
            // is changed in place and is then marked Manual -1.
            n.Clicar("btnAlterarRegistoDia9", "txtHoraDia9", "1630");
            Assert.Equal("16:30", Campo(n, "txtHoraDia9"));
            Assert.Equal("9", Valor("Select Count(*) From Ponto Where NumeroEmpregado=93021"));
            Assert.Equal("-1", Valor("Select Manual From Ponto Where NumeroEmpregado=93021 And OrdemEntradaDia=9"));

            // A time that is not one is refused and nothing changes.
            string pagina = n.Clicar("btnAlterarRegistoDia9", "txtHoraDia9", "25:70");
            Assert.Contains("Hora inválida.", pagina);
            Assert.Equal("16:30", Campo(n, "txtHoraDia9"));

            // Deleting the whole day removes all nine punches and empties the first row.
            n.Clicar("btnEliminarDiaTodosRegistos");
            Assert.Equal("0", Valor("Select Count(*) From Ponto Where NumeroEmpregado=93021"));
            Assert.Equal("", Campo(n, "txtHoraDia1"));
        }

        [Fact]
        public void UmaHoraNumaLinhaVaziaEUmRegistoNovoNaSuaOrdem()
        {
            Empregado(93022, "Dia Novo");
            Registo(93022, "2030-05-07", "08:00", 1);
            Registo(93022, "2030-05-07", "17:00", 2);
            Navegador n = Navegador.Entrar(Pagina);
            Dia(n, 93022, "07-05-2030");
            // A time typed into empty row 9 becomes a new punch placed by its time. 12:00 lands in
            // row 2, pushes 17:00 to row 3 and leaves row 9 empty.
            n.Clicar("btnAlterarRegistoDia9", "txtHoraDia9", "12:00");
            Assert.Equal("12:00", Campo(n, "txtHoraDia2"));
            Assert.Equal("17:00", Campo(n, "txtHoraDia3"));
            Assert.Equal("", Campo(n, "txtHoraDia9"));
        }

        [Fact]
        public void ImprimeORelatorioEscolhido()
        {
            Empregado(93031, "Impressao Um");
            Registo(93031, "2030-06-03", "08:00", 1);
            // The page adds the reports again, with none chosen (another test may have chosen one).
            Navegador.Exec("Delete From FixaRelatorios Where Modulo='CronosWeb' And Opcao=11");
            Navegador n = Listar("01-06-2030", "30-06-2030");

            // The default report: the general report shows the title and rows of the listing.
            n.Clicar("btnImprimir");
            // With no report chosen, printing goes to the general report with the listing's
            // filter.
            Assert.EndsWith("relatorios/rptPonto.aspx?Filtro=9301", n.Url);
            Assert.Contains("Registos de ponto", n.Pagina);
            Assert.Contains("Impressao Um", n.Pagina);

            n = Listar("01-06-2030", "30-06-2030");
            n.Enviar("cboTipoMapa", new Dictionary<string, string> { { "cboTipoMapa", "3" } }, null, true);
            // Choosing map 3 stores NumOrdem 0 for report 3, while report 4 keeps 4.
            Assert.Equal("0", Valor("Select NumOrdem From FixaRelatorios Where Modulo='CronosWeb' And Opcao=11 And Numero=3"));
            Assert.Equal("4", Valor("Select NumOrdem From FixaRelatorios Where Modulo='CronosWeb' And Opcao=11 And Numero=4"));
            n.Clicar("btnImprimir");
            Assert.EndsWith("relatorios/rptPontoEmpPagina.aspx?Filtro=9301", n.Url);

            n = Listar("01-06-2030", "30-06-2030");
            n.Enviar("cboTipoMapa", new Dictionary<string, string> { { "cboTipoMapa", "4" } }, null, true);
            n.Clicar("btnImprimir");
            Assert.EndsWith("relatorios/rptPontoResumoMensalEmpPagina.aspx?Filtro=9301", n.Url);
            // After the reports are added again, option 11 holds four of them.
            Assert.Equal("4", Valor("Select Count(*) From FixaRelatorios Where Modulo='CronosWeb' And Opcao=11"));
        }

        [Fact]
        public void ORelatorioGeralMostraAsCelulasDaListagem()
        {
            Empregado(93041, "Geral Um");
            Registo(93041, "2030-08-05", "08:00", 1);
            // The second punch is inserted with Manual -1.
            Navegador.Exec("Insert Into Ponto (NumeroEmpregado, Data, DataHoraHorario, OrdemEntradaDia, Anulado, Manual) Values (93041, '2030-08-05', '2030-08-05 12:30', 2, 0, -1)");
            Navegador.Exec("Delete From Faltas Where CodigoFalta=9304", "Insert Into Faltas (CodigoFalta, Descricao, Abreviatura, TipoFalta) Values (9304, 'Falta 9304', 'G93', 0)");
            // A 60-minute absence with its own code, so the day has something beyond punches.
            Navegador.Exec("Delete From HorasEmpregado Where NumeroEmpregado=93041", "Insert Into HorasEmpregado (NumeroEmpregado, Data, TipoHora, Minutos, CodigoFalta) Values (93041, '2030-08-05', 1, 60, 9304)");
            Navegador n = Listar("05-08-2030", "05-08-2030");
            string listagem = Grelha(n.Pagina, "grdDados");
            Assert.Contains("<td>05-08-2030</td><td>08:00</td><td>12:30</td>", listagem);

            n.Enviar("cboTipoMapa", new Dictionary<string, string> { { "cboTipoMapa", "1" } }, null, true);
            n.Clicar("btnImprimir");
            Assert.EndsWith("relatorios/rptPonto.aspx?Filtro=9301", n.Url);
            // The printed grid must be equal, byte for byte, to the listing's grid.
            Assert.Equal(listagem, Grelha(n.Pagina, "grdDados"));
        }

        [Fact]
        public void UmDiaListadoMostraOHorarioEmVigorEALocalizacaoDoRelogio()
        {
            Empregado(93051, "Horario Um");
            // Schedules take effect from 01-01, 09-01 and 09-03. On 09-02 the latest DataVigor not
            // after the day is 09-01, hence schedule 51 in the expected row.
            Navegador.Exec("Delete From HorarioEmpregado Where NumeroEmpregado=93051",
                "Insert Into HorarioEmpregado (NumeroEmpregado, DataVigor, Horario) Values (93051, '2030-01-01', 50), (93051, '2030-09-01', 51), (93051, '2030-09-03', 52)");
            Navegador.Exec("Delete From Objectos Where IdObjecto=9351", "Insert Into Objectos (IdObjecto, TipoObjecto, Numero, Descricao, Localizacao) Values (9351, 57, 5, 'Relogio 9351', 'Portaria 9351')");
            Navegador.Exec("Insert Into Ponto (NumeroEmpregado, Data, DataHoraHorario, OrdemEntradaDia, Anulado, Manual, IdObjecto) Values (93051, '2030-09-02', '2030-09-02 08:00', 1, 0, 0, 9351)");
            string pagina = Listar("02-09-2030", "02-09-2030").Pagina;
            // The row must show schedule 51 and the Localizacao of the object the punch
            // references.
            Assert.Contains("<td>93051</td><td>Horario Um</td><td>1-Geral</td><td>&nbsp;</td><td>51</td><td>Portaria 9351</td>", pagina);
        }

        [Fact]
        public void RecusaImprimirMaisDeTrezentosEmpregados()
        {
            // 93101..93401 is 301 employees, one more than the print limit.
            Navegador.Exec("Delete From Ponto Where NumeroEmpregado Between 93101 And 93401");
            Navegador.Exec("Delete From Pessoal Where NumeroEmpregado Between 93101 And 93401");
            // generate_series and || are PostgreSQL syntax, so this test needs that database.
            Navegador.Exec("Insert Into Pessoal (NumeroEmpregado, Nome) Select n, 'Massa ' || n From generate_series(93101, 93401) As n");
            Navegador.Exec("Insert Into Ponto (NumeroEmpregado, Data, DataHoraHorario, OrdemEntradaDia, Anulado) Select n, '2030-07-01', '2030-07-01 08:00', 1, 0 From generate_series(93101, 93401) As n");
            try
            {
                Navegador n = Listar("01-07-2030", "01-07-2030");
                n.Enviar("cboTipoMapa", new Dictionary<string, string> { { "cboTipoMapa", "3" } }, null, true);
                string pagina = n.Clicar("btnImprimir");
                // The refusal message appears and the browser stays on the punches page instead of
                // going to a report.
                Assert.Contains("Seleccionar até 300 empregados p/ imprimir.", pagina);
                Assert.EndsWith(Pagina, n.Url);
            }
            finally
            {
                // Runs even when an assertion fails, so the 301 rows never reach other tests'
                // listings.
                Navegador.Exec("Delete From Ponto Where NumeroEmpregado Between 93101 And 93401");
                Navegador.Exec("Delete From Pessoal Where NumeroEmpregado Between 93101 And 93401");
            }
        }

        [Fact]
        public void MostraAsTabelasAuxiliaresEOsRelogios()
        {
            // Two extras justifications, one with Activa -1 and one with 0, to compare how each
            // row's checkbox shows.
            Navegador.Exec("Delete From JustificacaoExtras Where JustificacaoExtra In (-931, -932)");
            Navegador.Exec("Insert Into JustificacaoExtras (JustificacaoExtra, Descricao, TipoHora, Activa) Values (-931, 'Activa 931', 0, -1), (-932, 'Inactiva 932', 0, 0)");
            Navegador.Exec("Delete From Objectos Where IdObjecto=9341");
            Navegador.Exec("Insert Into Objectos (IdObjecto, TipoObjecto, Numero, Descricao) Values (9341, 57, 4, 'Porta.Sul')");
            // The clocks list adds these columns itself when they are missing.
            Navegador.Exec("Alter Table Objectos Drop Column If Exists Localizacao, Drop Column If Exists Activo");

            Navegador n = Navegador.Entrar(Pagina);
            string pagina = n.Clicar("btnTabelasAuxiliares");
            Assert.Matches("931 - Activa 931</td><td><span[^>]*><input[^>]*checked=\"checked\"", pagina);
            // The inactive row's checkbox is expected disabled, while the active one is checked.
            Assert.Matches("932 - Inactiva 932</td><td><span[^>]*><input[^>]*disabled=\"disabled\" />", pagina);

            // The combo value joins a table name and a number, e.g. "CoresGrelha-14".
            n.Enviar("cboTabela", new Dictionary<string, string> { { "cboTabela", "CoresGrelha-14" } }, null, true);
            Assert.Contains("<td>Ponto p/ Falha de Picagem</td><td>16777215</td>", n.Pagina);

            pagina = n.Enviar("cboTabela", new Dictionary<string, string> { { "cboTabela", "Objectos-16" } }, null, true);
            // After the columns are dropped, the clocks list fills Localizacao with the Descricao,
            // so 'Porta.Sul' shows twice.
            Assert.Matches("(?s)<td>9341</td><td>&nbsp;</td>.*<td>Porta.Sul</td><td>Porta.Sul</td>", pagina);
            Assert.Contains("gio ZK</td>", pagina);
            // The re-created Activo column holds -1 for the existing clock.
            Assert.Equal("-1", Valor("Select Activo From Objectos Where IdObjecto=9341"));
            // Opening the clocks list also leaves a SincronizarHora field in
            // sisConfiguracaoRelogios.
            Assert.True(LordaVex.FuncoesWeb.TemCampo("sisConfiguracaoRelogios", "SincronizarHora"));
        }

        [Fact]
        public void OsTiposDeHoraMostramOsMeses()
        {
            // Changes a shared row of FixaTiposHora, which this test does not restore.
            Navegador.Exec("Update FixaTiposHora Set Meses=9 Where TipoHora=6");
            Navegador n = Navegador.Entrar(Pagina);
            n.Clicar("btnTabelasAuxiliares");
            string grelha = Grelha(n.Enviar("cboTabela", new Dictionary<string, string> { { "cboTabela", "FixaTiposHora-15" } }, null, true), "grdDadosTabelasAuxiliares");
            // The grid needs a Meses header, and a cell of 9 must follow it.
            Assert.Matches("<th scope=\"col\">Meses</th>(?s).*</td><td>9</td>", grelha);
        }
    }
}
