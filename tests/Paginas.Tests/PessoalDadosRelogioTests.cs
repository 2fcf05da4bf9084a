/*
 * Drives the staff clock-cards page end to end. Each test resets its rows with Cartoes and a
 * default saved filter with Filtro or FiltroIntervalo through Navegador.Exec. It then logs in with
 * Navegador.Entrar and works the page through Enviar, Clicar and Link. Finally it checks both the
 * returned HTML and the database, read back through Valor. The tests share one database, so every
 * test begins by deleting and reinserting the rows it depends on. Each deletion on the page is
 * expected to take two steps: a first action that only asks for confirmation and a second that
 * acts.
 */
using System.Collections.Generic;
using System.Text.RegularExpressions;
using LordaVex.DAL.OLEDB;
using Ponto.Tests;
using Xunit;

namespace Paginas.Tests
{
    /// <summary>The staff clock cards page (/Pessoal_DadosRelogio.aspx, option 15), driven through the running site.</summary>
    public class PessoalDadosRelogioTests
    {
        const string Pagina = "Pessoal_DadosRelogio.aspx";

        /// <summary>
        /// Concatenating with "" turns a null result into "" and any number into its text, so the
        /// asserts compare strings, for example a count of one as "1".
        /// </summary>
        static string Valor(string sql) { return LigacaoFastOLEDB.FastExecScalar(sql) + ""; }

        /// <summary>Staff 9201, 9202 (in the filter) and 9215 (out of it), each with one card on clock 1, Activo 0.</summary>
        static void Cartoes()
        {
            // The whole table is emptied, not just these staff, so later counts such as "3" see
            // only the cards inserted here.
            Navegador.Exec("Delete From ConversaoNumCartaoNumEmp");
            Navegador.Exec("Delete From Pessoal Where NumeroEmpregado Between 9201 And 9215");
            foreach (int numero in new[] { 9201, 9202, 9203, 9215 })
                Navegador.Exec("Insert Into Pessoal (NumeroEmpregado, Nome, CentroCusto) Values (" + numero + ", 'Pessoa " + numero + "', '1')");
            // Each card number is the staff number plus 70000, so 9201 gets 79201. Staff 9203 gets
            // no card, which the AlterarDePara and permission tests rely on.
            foreach (int numero in new[] { 9201, 9202, 9215 })
                Navegador.Exec("Insert Into ConversaoNumCartaoNumEmp (NumeroCartaoPonto, NumeroEmpregado, Activo, NumeroRelogio) Values (" + (numero + 70000) + ", " + numero + ", 0, 1)");
        }

        /// <summary>A saved filter of option 15 made the default of employee 1; a line with Valor "?" asks for its value.</summary>
        static void Filtro(int filtro, params string[] linhas)
        {
            // Every option-15 filter, line and default is removed, so the filter built here is the
            // only default the page can load.
            Navegador.Exec("Delete From OpcoesFiltros Where Opcao=15 Or Filtro=" + filtro);
            Navegador.Exec("Delete From OpcoesFiltrosLinhas Where Opcao=15");
            Navegador.Exec("Delete From OpcoesFiltrosLinhasValores Where Filtro Between 9200 And 9299");
            Navegador.Exec("Delete From OpcoesFiltrosDefault Where Opcao=15");
            Navegador.Exec("Insert Into OpcoesFiltros (Filtro, Descricao, Opcao, Web) Values (" + filtro + ", 'Filtro " + filtro + "', 15, -1)");
            Navegador.Exec("Insert Into OpcoesFiltrosDefault (Filtro, Opcao, NumeroEmpregado) Values (" + filtro + ", 15, 1)");
            for (int i = 0; i < linhas.Length; i++)
            {
                // Each line is "Campo Condicao Valor" split on spaces, so no part may contain a
                // space. Condicao goes in unquoted as a number and Contador counts from 1. For
                // example, "Pessoal.NumeroEmpregado 5 9201" gives Campo Pessoal.NumeroEmpregado,
                // Condicao 5 and Valor '9201'. With no lines, only the filter header and default
                // are inserted.
                string[] l = linhas[i].Split(' ');
                Navegador.Exec("Insert Into OpcoesFiltrosLinhas (Filtro, Contador, Opcao, Campo, Condicao, Valor, Conjuncao) Values (" + filtro + ", " + (i + 1) + ", 15, '" + l[0] + "', " + l[1] + ", '" + l[2] + "', 1)");
            }
        }

        /// <summary>Employees 9201 to 9209.</summary>
        static void FiltroIntervalo() { Filtro(9201, "Pessoal.NumeroEmpregado 5 9201", "Pessoal.NumeroEmpregado 6 9209"); }

        static string Link(Navegador n, string link) { return n.Enviar(link, null, null, true); }

        [Fact]
        public void ListaOsCartoesDoFiltroGuardado()
        {
            Cartoes();
            FiltroIntervalo();
            string pagina = Navegador.Entrar(Pagina).Pagina;
            // Staff 9215 has a card but lies outside 9201 to 9209, so its card 79215 must not
            // appear.
            Assert.Matches("<td>79201</td><td>9201</td><td>Pessoa 9201</td>", pagina);
            Assert.Contains("<td>79202</td>", pagina);
            Assert.DoesNotContain("79215", pagina);
        }

        [Fact]
        public void EliminaUmCartaoComDoisCliques()
        {
            Cartoes();
            FiltroIntervalo();
            Navegador n = Navegador.Entrar(Pagina);
            // Delete$0 targets the first grid row, expected to be 79201. The first post only
            // warns, and the count of 1 shows nothing was deleted yet.
            Assert.Contains("Voltar a clicar para eliminar.", n.Enviar("grdDados", null, "Delete$0"));
            Assert.Equal("1", Valor("Select Count(*) From ConversaoNumCartaoNumEmp Where NumeroCartaoPonto=79201"));
            string pagina = n.Enviar("grdDados", null, "Delete$0");
            Assert.Equal("0", Valor("Select Count(*) From ConversaoNumCartaoNumEmp Where NumeroCartaoPonto=79201"));
            Assert.DoesNotContain("79201", pagina);
            Assert.Contains("<td>79202</td>", pagina);
        }

        [Fact]
        public void EliminaUmCartaoComUmaColunaOculta()
        {
            Cartoes();
            FiltroIntervalo();
            // Hiding the Nome column shifts the grid's cells, which checks that the delete still
            // hits the right row.
            Navegador.Exec("Update OpcoesCampos Set Ocultar=-1 Where Opcao=15 And Campo='Pessoal.Nome'");
            Navegador n = Navegador.Entrar(Pagina);
            n.Enviar("grdDados", null, "Delete$0");
            string pagina = n.Enviar("grdDados", null, "Delete$0");
            // The column is shown again before the asserts, so a failing assert does not leave it
            // hidden for other tests.
            Navegador.Exec("Update OpcoesCampos Set Ocultar=0 Where Opcao=15");
            Assert.Equal("0", Valor("Select Count(*) From ConversaoNumCartaoNumEmp Where NumeroCartaoPonto=79201"));
            // After the delete, 79202 is the first row; the third cell may hold anything, and
            // Activo must read 0.
            Assert.Matches("<td>79202</td><td>9202</td><td>[^<]*</td><td>0</td>", pagina);
            Assert.DoesNotContain("<th scope=\"col\">Nome</th>", pagina);
        }

        [Fact]
        public void EscolherUmFiltroPedeOValorERecarregaAGrelha()
        {
            Cartoes();
            FiltroIntervalo();
            // Filter 9205 has one line whose value is asked for ('?'), and a stored value of 9215
            // for employee 1 fills that value in.
            Navegador.Exec("Insert Into OpcoesFiltros (Filtro, Descricao, Opcao, Web) Values (9205, 'Filtro 9205', 15, -1)",
                "Insert Into OpcoesFiltrosLinhas (Filtro, Contador, Opcao, Campo, Condicao, Valor, Conjuncao) Values (9205, 1, 15, 'Pessoal.NumeroEmpregado', 1, '?', 1)",
                "Insert Into OpcoesFiltrosLinhasValores (Filtro, Contador, NumeroEmpregado, Campo, ValorFiltro) Values (9205, 1, 1, 'Pessoal.NumeroEmpregado', '9215')");
            Navegador n = Navegador.Entrar(Pagina);
            // The value box appears only once the filter is chosen; posting txtFiltro=9205 must
            // show it holding 9215 and reload the grid with that staff member only.
            Assert.DoesNotContain("txtFiltroValor1", n.Pagina);
            string pagina = n.Enviar("txtFiltro", new Dictionary<string, string> { { "txtFiltro", "9205" } }, null, true);
            Assert.Matches("<span id=\"LabelValor1\">Número =:</span> <input[^>]*value=\"9215\"[^>]*name=\"txtFiltroValor1\"", pagina);
            Assert.Contains("<td>79215</td>", pagina);
            Assert.DoesNotContain("79201", pagina);
        }

        [Fact]
        public void EliminarSemPermissaoERecusado()
        {
            Cartoes();
            FiltroIntervalo();
            // Staff 9203 may run option 15 but has Apagar 0, so both delete clicks must be refused
            // and all three cards must remain.
            Navegador.Exec("Delete From PermissoesUtilizadores Where NumeroEmpregado=9203");
            Navegador.Exec("Insert Into PermissoesUtilizadores (NumeroEmpregado, Opcao, Executar, Alterar, Inserir, Apagar, Pessoal, NotPessoal) Values (9203, 15, -1, 0, 0, 0, 0, 0)");
            Navegador n = Navegador.Entrar(Pagina, 9203);
            Assert.Contains("Aviso: Não tem permissão para eliminar dados.", n.Enviar("grdDados", null, "Delete$0"));
            Assert.Contains("Aviso: Não tem permissão para eliminar dados.", n.Enviar("grdDados", null, "Delete$0"));
            Assert.Equal("3", Valor("Select Count(*) From ConversaoNumCartaoNumEmp"));
        }

        [Fact]
        public void EliminaOBlocoFiltradoDeCartoesEDeDigitais()
        {
            Cartoes();
            FiltroIntervalo();
            Navegador.Exec("Delete From ObjectosImagens Where NumeroEmpregado Between 9201 And 9215");
            // One image is inside the filter (9201) and one outside it (9215), so the block delete
            // in the images view can be checked on both sides.
            Navegador.Exec("Insert Into ObjectosImagens (IdObjecto, NumeroEmpregado, Indice, Descricao) Values (929201, 9201, 0, 'Digital 0'), (929215, 9215, 0, 'Digital 0')");
            Navegador n = Navegador.Entrar(Pagina);
            // Cancelling must leave all three cards; only the confirmed run deletes.
            Assert.Contains("Confirma eliminar todos os dados seleccionados?", n.Clicar("lnkEliminarBloco"));
            Link(n, "lnkCancelarEliminacao");
            Assert.Equal("3", Valor("Select Count(*) From ConversaoNumCartaoNumEmp"));

            // Confirming removes the cards of 9201 and 9202, leaving only 79215 and an empty grid.
            n.Clicar("lnkEliminarBloco");
            string pagina = Link(n, "lnkConfirmarEliminacao");
            Assert.Equal("79215", Valor("Select NumeroCartaoPonto From ConversaoNumCartaoNumEmp"));
            Assert.Contains("Não existem registos para o filtro indicado", pagina);

            // In the fingerprints and faces view, the same block delete must remove 929201 and
            // keep 929215.
            Assert.Contains("<td>929201</td>", n.Clicar("btnDigitaisFacesRelogio"));
            n.Clicar("lnkEliminarBloco");
            Assert.DoesNotContain("929201", Link(n, "lnkConfirmarEliminacao"));
            Assert.Equal("929215", Valor("Select IdObjecto From ObjectosImagens Where NumeroEmpregado Between 9201 And 9215"));
        }

        [Fact]
        public void ListaAsDigitaisDoFiltroPorNome()
        {
            Cartoes();
            // A single filter line on Pessoal.Nome with value 9202 is expected to select only
            // "Pessoa 9202", so only image 929202 is listed.
            Filtro(9206, "Pessoal.Nome 7 9202");
            Navegador.Exec("Delete From ObjectosImagens Where NumeroEmpregado Between 9201 And 9215",
                "Insert Into ObjectosImagens (IdObjecto, NumeroEmpregado, Indice, Descricao) Values (929201, 9201, 0, 'Digital 0'), (929202, 9202, 0, 'Digital 0')");
            string pagina = Navegador.Entrar(Pagina).Clicar("btnDigitaisFacesRelogio");
            Assert.Matches("<td>929202</td><td>9202</td><td>Pessoa 9202</td>", pagina);
            Assert.DoesNotContain("929201", pagina);
        }

        [Fact]
        public void EliminarBlocoSemFiltroPedeASeleccao()
        {
            Cartoes();
            // Filtro(9299) with no lines sets a default, and the next line deletes every option-15
            // filter, so the page opens with no usable filter and refuses the block delete.
            Filtro(9299);
            Navegador.Exec("Delete From OpcoesFiltros Where Opcao=15");
            Navegador n = Navegador.Entrar(Pagina);
            Assert.Contains("Seleccionar primeiro os dados a eliminar.", n.Clicar("lnkEliminarBloco"));
            Assert.Equal("3", Valor("Select Count(*) From ConversaoNumCartaoNumEmp"));
        }

        static string AlterarDePara(Navegador n, string campo, string de, string para)
        {
            // The field, the from value and the to value are posted together with the confirm link
            // in one request.
            return n.Enviar("lnkConfirmarAlterarDePara", new Dictionary<string, string> { { "cboCampoAlterarDePara", campo }, { "txtAlterarDe", de }, { "TxtAlterarPara", para } }, null, true);
        }

        [Fact]
        public void AlteraDeParaOsDadosDoPessoalFiltrado()
        {
            Cartoes();
            FiltroIntervalo();
            Navegador n = Navegador.Entrar(Pagina);
            AlterarDePara(n, "Activo", "0", "-1");
            // Activo goes from 0 to -1 for the filtered staff 9201, 9202 and 9203 (9203 through a
            // new row), while 9215 stays 0. Ordered by staff number, this gives -1;-1;-1;0.
            Assert.Equal("-1;-1;-1;0", Valor("Select string_agg(Activo::text, ';' Order By NumeroEmpregado) From ConversaoNumCartaoNumEmp"));
            // To -1: the unmapped staff of the filter (9203) get card = number
            Assert.Equal("-1", Valor("Select Activo From ConversaoNumCartaoNumEmp Where NumeroCartaoPonto=9203 And NumeroEmpregado=9203"));

            // Only rows with an empty TipoUtilizador inside the filter change to 3; 9215 stays
            // empty.
            AlterarDePara(n, "TipoUtilizador", "", "3");
            Assert.Equal("3", Valor("Select Min(TipoUtilizador) From ConversaoNumCartaoNumEmp Where NumeroEmpregado=9202"));
            Assert.Equal("", Valor("Select TipoUtilizador From ConversaoNumCartaoNumEmp Where NumeroEmpregado=9215"));

            // Every row is set to 0 first so that the from value 0 matches, and 9215 shows that
            // staff outside the filter keep it.
            Navegador.Exec("Update ConversaoNumCartaoNumEmp Set SincronizarDados=0");
            AlterarDePara(n, "SincronizarDados", "0", "-1");
            Assert.Equal("2", Valor("Select Count(*) From ConversaoNumCartaoNumEmp Where SincronizarDados=-1 And NumeroEmpregado In (9201, 9202)"));
            Assert.Equal("0", Valor("Select SincronizarDados From ConversaoNumCartaoNumEmp Where NumeroEmpregado=9215"));
        }

        [Fact]
        public void AlterarDeParaSemPessoalNoFiltroAvisa()
        {
            Cartoes();
            // A filter on staff number 999999 is expected to select no staff, so AlterarDePara
            // must warn and change no Activo value.
            Filtro(9202, "Pessoal.NumeroEmpregado 1 999999");
            Navegador n = Navegador.Entrar(Pagina);
            Assert.Contains("Não existem registos para o filtro seleccionado.", AlterarDePara(n, "Activo", "0", "-1"));
            Assert.Equal("0", Valor("Select Count(*) From ConversaoNumCartaoNumEmp Where Activo=-1"));
        }

        [Fact]
        public void AlterarDeParaVoltaPeloLink()
        {
            Cartoes();
            Filtro(9202, "Pessoal.NumeroEmpregado 1 999999");
            Navegador n = Navegador.Entrar(Pagina);
            // After the warning the edit box is gone, and the lnkAlterardePara link must bring it
            // back.
            Assert.DoesNotContain("TxtAlterarPara", AlterarDePara(n, "Activo", "0", "-1"));
            Assert.Contains("name=\"TxtAlterarPara\"", Link(n, "lnkAlterardePara"));
        }

        /// <summary>
        /// The clock is chosen in cboRelogios with the read button, then the confirm link performs
        /// the read.
        /// </summary>
        static string LerRelogio(Navegador n, string relogio)
        {
            n.Clicar("btnRelogioLer", "cboRelogios", relogio);
            return Link(n, "lnkConfirmarLerRelogio");
        }

        [Fact]
        public void LeOsUtilizadoresEAsDigitaisDoRelogio()
        {
            Cartoes();
            Filtro(9203, "Pessoal.NumeroEmpregado 1 ?");
            // Images of employees 1 to 3 are cleared first, so the reads below produce exactly the
            // expected rows.
            Navegador.Exec("Delete From ObjectosImagens Where NumeroEmpregado In (1, 2, 3) And (Descricao Like 'Digital%' Or Descricao='Face')");
            Navegador n = Navegador.Entrar(Pagina);
            // The read asks for confirmation and names the clock chosen.
            Assert.Contains("Confirma ler dados de todos os utilizadores, do relógio nº (1)?", n.Clicar("btnRelogioLer", "cboRelogios", "1"));
            string pagina = Link(n, "lnkConfirmarLerRelogio");
            Assert.Contains("Dados de (3) de utilizadores lidos.", pagina);
            Assert.Matches("<td>1001</td><td>1</td><td>Administrador</td><td>3</td><td>-1</td>", pagina);
            Assert.Matches("<td>1003</td><td>3</td><td>[^<]*</td><td>0</td><td>0</td>", pagina);
            // A successful read leaves no event of type 20 for employee 1, unlike the failed reads
            // in the next test.
            Assert.Equal("0", Valor("Select Count(*) From sisEventos Where TipoEvento=20 And NumeroEmpregado=1"));

            n.Clicar("btnDigitaisFacesRelogio");
            // Reading again from the fingerprints view must store Digital 0, Digital 6 and Face
            // for employee 1, with the face at Indice 50.
            Assert.Contains("Dados de (3) de utilizadores lidos.", LerRelogio(n, "1"));
            Assert.Equal("Digital 0;Digital 6;Face", Valor("Select string_agg(Descricao, ';' Order By Indice) From ObjectosImagens Where NumeroEmpregado=1 And (Descricao Like 'Digital%' Or Descricao='Face')"));
            // The stored face bytes are read back as text and compared with the expected string.
            Assert.Equal("RkFDRTAxAAAB", Valor("Select convert_from(ObjectoStream, 'SQL_ASCII') From ObjectosImagens Where NumeroEmpregado=1 And Indice=50"));
            Assert.Matches("<td>1</td><td>Administrador</td><td>50</td>", n.Pagina);
        }

        [Fact]
        public void LerRelogioSemLigacaoOuInexistenteInforma()
        {
            Cartoes();
            Filtro(9203, "Pessoal.NumeroEmpregado 1 ?");
            Navegador.Exec("Delete From sisConfiguracaoRelogios Where TipoRelogio In (8, 9)");
            Navegador.Exec("Insert Into sisConfiguracaoRelogios (Relogio, TipoRelogio, EnderecoIP, Descricao) Values (9, 9, '10.9.9.9', 'Sem rede'), (8, 8, '127.0.0.1', 'Retirado')");
            Navegador n = Navegador.Entrar(Pagina);
            Assert.Contains("Sem ligação ao relógio nº (9) em 10.9.9.9.", LerRelogio(n, "9"));
            Link(n, "lnkCancelarLerRelogio");
            Navegador.Exec("Delete From sisConfiguracaoRelogios Where TipoRelogio=8");
            Assert.Contains("Relógio nº (8) não existe.", LerRelogio(n, "8"));
            // The failed reads must log an event of type 20 for employee 1 with Status 2, and no
            // card may change.
            Assert.Equal("2", Valor("Select Status From sisEventos Where TipoEvento=20 And NumeroEmpregado=1"));
            Assert.Equal("3", Valor("Select Count(*) From ConversaoNumCartaoNumEmp"));
            // Clock 9 is removed so other tests do not list it.
            Navegador.Exec("Delete From sisConfiguracaoRelogios Where TipoRelogio=9");
        }

        [Fact]
        public void AlternaOModoDePesquisaDoCampo4()
        {
            Cartoes();
            // The fourth line asks for its value ('?'), which makes it field 4 with a search mode
            // the button toggles.
            Filtro(9204, "Pessoal.NumeroEmpregado 5 1", "Pessoal.NumeroEmpregado 6 9999", "Pessoal.Nome 7 Pessoa", "Pessoal.NumeroEmpregado 5 ?");
            Navegador n = Navegador.Entrar(Pagina);
            // The first click keeps the Editar image but stores -2; the second shows Pesquisar and
            // stores -1.
            Assert.Matches("name=\"btnEditPesquisaCampo4\"[^>]*alt=\"Editar\"", n.Pagina);
            Assert.Matches("name=\"btnEditPesquisaCampo4\"[^>]*alt=\"Editar\"", n.Clicar("btnEditPesquisaCampo4"));
            Assert.Equal("-2", Valor("Select PesquisarCampo From OpcoesFiltrosLinhasValores Where Filtro=9204 And Contador=4 And NumeroEmpregado=1"));
            Assert.Matches("name=\"btnEditPesquisaCampo4\"[^>]*alt=\"Pesquisar\"", n.Clicar("btnEditPesquisaCampo4"));
            Assert.Equal("-1", Valor("Select PesquisarCampo From OpcoesFiltrosLinhasValores Where Filtro=9204 And Contador=4 And NumeroEmpregado=1"));
        }

        [Fact]
        public void OcultaEMostraUmaColuna()
        {
            Cartoes();
            FiltroIntervalo();
            // Every option-15 column is made visible first, so Nome is shown whatever earlier
            // tests left.
            Navegador.Exec("Update OpcoesCampos Set Ocultar=0 Where Opcao=15");
            Navegador n = Navegador.Entrar(Pagina);
            Assert.Contains("<th scope=\"col\">Nome</th>", n.Pagina);
            // The checkbox name is taken from the column-settings row for Pessoal.Nome; if no row
            // matches, the name is empty.
            string caixa = Regex.Match(n.Pagina, "name=\"([^\"]*chkVisualizar)\"[^>]*checked[^>]*/></td><td>Nome</td><td>Pessoal.Nome</td>").Groups[1].Value;
            // Posting an empty value unchecks the box and hides the column (Ocultar -1), which a
            // fresh login must confirm.
            n.Enviar(caixa, new Dictionary<string, string> { { caixa, "" } }, null, true);
            Assert.Equal("-1", Valor("Select Ocultar From OpcoesCampos Where Opcao=15 And Campo='Pessoal.Nome'"));
            Assert.DoesNotContain("<th scope=\"col\">Nome</th>", Navegador.Entrar(Pagina).Pagina);

            // Posting "on" checks the box again and stores Ocultar 0.
            n.Enviar(caixa, new Dictionary<string, string> { { caixa, "on" } }, null, true);
            Assert.Equal("0", Valor("Select Ocultar From OpcoesCampos Where Opcao=15 And Campo='Pessoal.Nome'"));
        }
    }
}
