' Tests of the support library LordaVex (FuncoesWeb, Relatorios, Traducao, Variaveis, Classes) on the
' stand-in database. Test rows use employee, option and filter numbers 9201..9299.
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Web
Imports System.Web.SessionState
Imports LordaVex
Imports LordaVex.DAL.OLEDB

''' <summary>
''' Tests that touch the session or the response call Contexto first, since the library calls read
''' HttpContext.Current; the others only run SQL or plain functions. Each test deletes the rows it
''' needs before inserting them, so a rerun on the same database starts from the same state.
''' </summary>
Public Class BibliotecaTests

    ''' <summary>A request of ~/Refeicoes.aspx with a session (holding Empregado when not 0), its output going to Saida.</summary>
    Private Shared Function Contexto(ByVal Empregado As Long, Optional ByVal Saida As TextWriter = Nothing) As HttpContext
        ' When Saida is given, whatever the response writes lands in that writer, which is how
        ' ExportacaoEscreveTabelaComTitulo reads the exported HTML; otherwise the output goes to a
        ' throwaway StringWriter.
        Dim C As New HttpContext(New HttpRequest("Refeicoes.aspx", "http://localhost/Refeicoes.aspx", ""), New HttpResponse(If(Saida, New StringWriter())))
        ' The session is in-process, new and not read-only (last argument False), so library code
        ' can both read values from it and store values in it.
        SessionStateUtility.AddHttpSessionStateToContext(C, New HttpSessionStateContainer("t", New SessionStateItemCollection(), New HttpStaticObjectsCollection(),
                                                                                          20, True, HttpCookieMode.UseCookies, SessionStateMode.InProc, False))
        ' Called after the HttpContext is built, because building it is what turns
        ' ConfigurationManager away from the test configuration that the following library calls
        ' need.
        Navegador.ConfiguracaoDoTeste()
        If Empregado <> 0 Then C.Session("NumeroEmpregado") = Empregado
        ' Set last, so every static library call in the test sees this request and session; a
        ' later Contexto call replaces it, which is how tests switch employee midway.
        HttpContext.Current = C
        Return C
    End Function

    Private Shared Function Espacos(ByVal Sql As String) As String
        ' Collapses each run of whitespace to one space and trims, so expected filters can be
        ' written without the padding CriaFiltro puts around fields.
        Return Regex.Replace(Sql, "\s+", " ").Trim()
    End Function

    ''' <summary>Filter 9201 of option 9201: fields NumeroEmpregado (number), Nome (text), Data (date); its lines (Parenteses1, Campo, Condicao, Valor, Parenteses2, Conjuncao).</summary>
    Private Shared Sub Filtro(ByVal ParamArray Linhas()() As Object)
        ' Filter 9202 is deleted too because FiltroPorDefeitoEODoEmpregadoSeVisivel adds it; the
        ' fields and defaults of option 9201 are rebuilt, so each call starts with only the lines
        ' passed in. Web -1 is the True value these tables use.
        Navegador.Exec("Delete From OpcoesFiltros Where Filtro In (9201, 9202)", "Delete From OpcoesFiltrosLinhas Where Filtro=9201", "Delete From OpcoesFiltrosLinhasValores Where Filtro=9201",
             "Delete From OpcoesCampos Where Opcao=9201", "Delete From OpcoesFiltrosDefault Where Opcao=9201",
             "Insert Into OpcoesFiltros(Filtro, Descricao, Opcao, Web) Values(9201, 'Teste', 9201, -1)",
             "Insert Into OpcoesCampos(Opcao, Campo, Descricao, Tipo) Values(9201, 'NumeroEmpregado', 'Número', 1), (9201, 'Nome', 'Nome', 3), (9201, 'Data', 'Data', 2)")
        ' Contador is i + 1, so lines are numbered 1, 2, 3 in the order given, which is the order
        ' the filter functions join them.
        For i As Integer = 0 To Linhas.Length - 1
            Dim L As Object() = Linhas(i)
            ' Text columns are quoted, and Condicao and Conjuncao go in as bare numbers; a Nothing
            ' conjunction becomes Null. Example: {"", "Nome", 7, "?", "", Nothing} stores Contador
            ' 1, Condicao 7 and Conjuncao Null.
            Navegador.Exec("Insert Into OpcoesFiltrosLinhas(Filtro, Contador, Opcao, Parenteses1, Campo, Condicao, Valor, Parenteses2, Conjuncao) Values(9201, " & (i + 1) & ", 9201, '" &
                 L(0) & "', '" & L(1) & "', " & L(2) & ", '" & L(3) & "', '" & L(4) & "', " & If(L(5) Is Nothing, "Null", L(5)) & ")")
        Next
    End Sub

    <Theory>
    <InlineData(1, "Nome = 'Ana'")>
    <InlineData(7, "Nome Like '%Ana%'")>
    Public Sub FiltroUsaOOperadorDaLinha(ByVal Condicao As Integer, ByVal Esperado As String)
        Contexto(9201)
        ' The value "?" makes the line take its value from the prompt array, where index 1 holds
        ' the first line's value.
        Filtro({"", "Nome", Condicao, "?", "", Nothing})
        Assert.Equal(Esperado, Espacos(FuncoesWeb.CriaFiltro(9201, {"", "Ana"}, "", "")))
    End Sub

    <Fact>
    Public Sub FiltroJuntaLinhasComParentesesConjuncoesETipos()
        Contexto(9201)
        ' Conjuncao 1 joins with And and 2 with Or; operators 5, 7, 6 and 2 give >=, Like, <= and
        ' <>. The last line has the fixed value 9 instead of a prompt, so it stays even when every
        ' prompt is empty.
        Filtro({"(", "NumeroEmpregado", 5, "?", "", 1}, {"", "Nome", 7, "?", ")", 2}, {"", "Data", 6, "?", "", Nothing}, {"", "NumeroEmpregado", 2, "9", "", Nothing})
        Dim Valores(6, 2) As String
        Valores(1, 0) = "9201" : Valores(2, 0) = "O'Neil" : Valores(3, 1) = "31-01-2024"
        Assert.Equal("( NumeroEmpregado >= 9201 And Nome Like '%O''Neil%' ) Or Data <= #2024-01-31# And NumeroEmpregado <> 9",
                     Espacos(FuncoesWeb.CriaFiltro2(9201, Valores, "", "")))
        ' An empty prompt selects everything; the field keeps spaces around it (pages replace " NumeroEmpregado ").
        Assert.Equal("( 1=1 And 1=1 ) Or 1=1 And NumeroEmpregado <> 9", Espacos(FuncoesWeb.CriaFiltro(9201, {"", "", "", ""}, "", "")))
        ' Checked on the raw text, without Espacos, because the surrounding spaces are what the
        ' check is about.
        Assert.Contains(" NumeroEmpregado ", FuncoesWeb.CriaFiltro(9201, {"", "", "", ""}, "", ""))
    End Sub

    <Fact>
    Public Sub FiltroGuardaOsValoresQueOsPromptsMostram()
        Contexto(9201)
        Filtro({"", "NumeroEmpregado", 1, "?", "", 1}, {"", "Data", 5, "?", "", Nothing})
        Dim Valores(6, 2) As String
        Valores(1, 0) = "9201" : Valores(2, 1) = "01-02-2024"
        FuncoesWeb.CriaFiltro2(9201, Valores, "", "")
        Valores(1, 0) = "O'Neil"
        ' Running CriaFiltro2 again with a changed value replaces the stored value instead of
        ' adding one: there are still two rows, one per line, and row 0 holds "O'Neil" unescaped.
        FuncoesWeb.CriaFiltro2(9201, Valores, "", "")
        ' CriaSqlFiltro gives a query listing the filter's lines with the field description, the
        ' operator text and the current employee's stored value.
        Dim Linhas As DataTable = LigacaoFastOLEDB.FastExecReader(FuncoesWeb.CriaSqlFiltro(9201))
        Assert.Equal(2, Linhas.Rows.Count)
        ' Valor stays "?" on the line itself; the typed value is kept apart in ValorFiltro.
        Assert.Equal("?", Linhas.Rows(0)("Valor"))
        Assert.Equal("Número", Linhas.Rows(0)("Descricao"))
        Assert.Equal("=", Linhas.Rows(0)("DescricaoOperador"))
        Assert.Equal("O'Neil", Linhas.Rows(0)("ValorFiltro"))
        Assert.Equal(2, CInt(Linhas.Rows(1)("Tipo")))
        Assert.Equal("01-02-2024", Linhas.Rows(1)("ValorFiltro"))
        ' Another employee sees no values of this one.
        Contexto(9202)
        ' The stored values belong to employee 9201, so under 9202 the same line has no
        ' ValorFiltro.
        Assert.True(IsDBNull(LigacaoFastOLEDB.FastExecReader(FuncoesWeb.CriaSqlFiltro(9201)).Rows(0)("ValorFiltro")))
    End Sub

    <Fact>
    Public Sub FiltroPorDefeitoEODoEmpregadoSeVisivel()
        Contexto(9201)
        Filtro({"", "Nome", 1, "?", "", Nothing})
        ' Filter 9202 belongs to employee 9201 and is registered as that employee's default for
        ' option 9201.
        Navegador.Exec("Insert Into OpcoesFiltros(Filtro, Descricao, Opcao, Web, NumeroEmpregado) Values(9202, 'Meu', 9201, -1, 9201)",
             "Insert Into OpcoesFiltrosDefault(Filtro, Opcao, NumeroEmpregado) Values(9202, 9201, 9201)")
        Assert.Equal(9202, FuncoesWeb.FiltroFefault(9201, 9201))
        Contexto(9202)
        ' Another employee gets back the second argument, 9201, and so does the owner once the
        ' default is hidden from the Web with Web=0.
        Assert.Equal(9201, FuncoesWeb.FiltroFefault(9201, 9201))
        Contexto(9201)
        Navegador.Exec("Update OpcoesFiltros Set Web=0 Where Filtro=9202")
        Assert.Equal(9201, FuncoesWeb.FiltroFefault(9201, 9201))
    End Sub

    <Fact>
    Public Sub FiltroDePessoalAvisaQuandoNaoHaRegistos()
        Contexto(9201)
        Navegador.Exec("Delete From Pessoal Where NumeroEmpregado=9201", "Insert Into Pessoal(NumeroEmpregado, Nome) Values(9201, 'Teste Biblioteca')")
        Filtro({"", "NumeroEmpregado", 1, "?", "", 1}, {"", "Nome", 7, "?", "", Nothing})
        Dim Info As String = ""
        ' Info is passed by reference: it stays empty when the filter finds Pessoal rows, and it
        ' receives the warning when employee 9299, who has no row, is asked for.
        Assert.Equal("NumeroEmpregado = 9201 And Nome Like '%Biblio%'", Espacos(FuncoesWeb.lerfiltroSeleccionadoPessoal(9201, "9201", "Biblio", "", "", "", "", Info)))
        Assert.Equal("", Info)
        FuncoesWeb.lerfiltroSeleccionadoPessoal(9201, "9299", "", "", "", "", "", Info)
        Assert.Equal("Não existem registos para o filtro seleccionado.", Info)
    End Sub

    <Fact>
    Public Sub FiltroSeleccionadoDevolveCaixasEAno()
        Contexto(9201)
        Filtro({"", "Nome", 1, "X", "", 1}, {"", "Ano", 1, "?", "", Nothing})
        ' The result is a ;-separated list of 13 parts; the year passed as the third argument,
        ' "2023", appears at index 2 and again at index 12.
        Dim Partes As String() = FuncoesWeb.lerfiltroSeleccionado(9201, "", "", "2023", "", "", "", "", "", "", "", "", "", "").Split(";"c)
        Assert.Equal(13, Partes.Length)
        Assert.Equal("2023", Partes(2))
        Assert.Equal("2023", Partes(12))
        ' The value goes at the given 1-based position of a ;-separated list, with empty slots
        ' padded: "7" with 9 at position 3 gives "7;;9", and an empty list with 5 at position 1
        ' gives "5".
        Assert.Equal("7;;9", FuncoesWeb.FiltroContador("7", 3, 9))
        Assert.Equal("5", FuncoesWeb.FiltroContador("", 1, 5))
    End Sub

    <Fact>
    Public Sub OrdemDasLinhasMoveERenumera()
        Contexto(9201)
        Filtro({"", "A", 1, "1", "", Nothing}, {"", "B", 1, "2", "", Nothing}, {"", "C", 1, "3", "", Nothing})
        ' The stored value for line C at Contador 3 checks that stored values move with their
        ' line.
        Navegador.Exec("Insert Into OpcoesFiltrosLinhasValores(Filtro, Contador, NumeroEmpregado, Campo, ValorFiltro) Values(9201, 3, 9201, 'C', 'c')")
        FuncoesWeb.actualizarOrdemFiltrosOpcoesCampos(9201, 9201, 3, 1)
        Dim Ordem As Func(Of String) = Function() String.Join(",", From L In LigacaoFastOLEDB.FastExecReader("Select Campo, Contador From OpcoesFiltrosLinhas Where Filtro=9201 Order By Contador").Rows.Cast(Of DataRow)() Select L("Campo") & L("Contador"))
        Assert.Equal("C1,A2,B3", Ordem())
        Assert.Equal(1, CInt(LigacaoFastOLEDB.FastExecScalar("Select Contador From OpcoesFiltrosLinhasValores Where Filtro=9201 And Campo='C'")))
        ' Spreading Contador to 10, 20, 30 and then calling with 0, 0 checks that the same routine
        ' closes gaps and renumbers from 1 while keeping the order.
        Navegador.Exec("Update OpcoesFiltrosLinhas Set Contador=Contador*10 Where Filtro=9201")
        FuncoesWeb.actualizarOrdemFiltrosOpcoesCampos(9201, 9201, 0, 0)
        Assert.Equal("C1,A2,B3", Ordem())
    End Sub

    <Fact>
    Public Sub ProximoNumeroComecaEmUmOuMenosUm()
        Navegador.Exec("Delete From JustificacaoExtras Where JustificacaoExtra<=-9201 Or JustificacaoExtra>=9201")
        ' With no rows matching the condition, the next number is 1 going up and -1 going down.
        Assert.Equal(1L, FuncoesWeb.ProximoNumero("JustificacaoExtra", "JustificacaoExtras", 1, "JustificacaoExtra>=9201", 0L, 1L))
        Assert.Equal(-1L, FuncoesWeb.ProximoNumero("JustificacaoExtra", "JustificacaoExtras", -1, "JustificacaoExtra<=-9201", 0, 1))
        Navegador.Exec("Insert Into JustificacaoExtras(JustificacaoExtra, Descricao) Values(9201, 'a'), (9205, 'b'), (-9201, 'c'), (-9203, 'd')")
        ' Going up, the result is the largest match plus one (9205 + 1 = 9206); going down, it is
        ' the smallest match minus one (-9203 - 1 = -9204).
        Assert.Equal(9206L, FuncoesWeb.ProximoNumero("JustificacaoExtra", "JustificacaoExtras", 1, "JustificacaoExtra>=9201", 0, 1))
        Assert.Equal(-9204L, FuncoesWeb.ProximoNumero("JustificacaoExtra", "JustificacaoExtras", -1, "JustificacaoExtra<=-9201", 0, 1))
    End Sub

    <Fact>
    Public Sub LerCampoTabelaDevolveODefaultSemValor()
        Navegador.Exec("Delete From JustificacaoExtras Where JustificacaoExtra=9210", "Insert Into JustificacaoExtras(JustificacaoExtra, Descricao, Valor) Values(9210, Null, 7)",
             "Delete From EspecialidadesEscaloes Where Escalao=9210", "Insert Into EspecialidadesEscaloes(Escalao, LimiteHorasTransferirMesSeguinte) Values(9210, 37.5)")
        ' The default comes back when no row matches, when the column is Null, and when the
        ' condition names a column that does not exist, instead of an error.
        Assert.Equal("0", FuncoesWeb.LerCampoTabela("JustificacaoExtras", "Valor", "JustificacaoExtra=9211", 0))
        Assert.Equal("", FuncoesWeb.LerCampoTabela("JustificacaoExtras", "Descricao", "JustificacaoExtra=9210", ""))
        Assert.Equal("20", FuncoesWeb.LerCampoTabela("JustificacaoExtras", "Valor", "SemColuna=1", "20"))
        Assert.Equal("7", FuncoesWeb.LerCampoTabela("JustificacaoExtras", "Valor", "JustificacaoExtra=9210", 0))
        Assert.Equal("37.5", FuncoesWeb.LerCampoTabela("EspecialidadesEscaloes", "LimiteHorasTransferirMesSeguinte", "Escalao=9210", "0"))
        Dim Agora As Date = Now
        ' A date default comes back as text that CDate reads as the same moment, within one
        ' second.
        Assert.Equal(Agora, CDate(FuncoesWeb.LerCampoTabela("JustificacaoExtras", "Descricao", "JustificacaoExtra=9211", Agora)), TimeSpan.FromSeconds(1))
        Assert.True(FuncoesWeb.TemCampo("JustificacaoExtras", "Valor"))
        Assert.False(FuncoesWeb.TemCampo("JustificacaoExtras", "SemColuna"))
        ' The new value is an SQL expression, so a text value must bring its own quotes.
        FuncoesWeb.AlteraCampoTabela("JustificacaoExtras", "Descricao", "'x'", "JustificacaoExtra=9210")
        Assert.Equal("x", FuncoesWeb.LerCampoTabela("JustificacaoExtras", "Descricao", "JustificacaoExtra=9210", ""))
    End Sub

    <Theory>
    <InlineData("830", "08:30")>
    <InlineData("8:30", "08:30")>
    <InlineData("08.05", "08:05")>
    <InlineData("17", "17:00")>
    <InlineData("24:00", "")>
    <InlineData("ab", "")>
    Public Sub HorasTeclasSaoValidadas(ByVal Texto As String, ByVal Esperado As String)
        ' "830" splits its last two digits off as minutes, a dot works as the separator, "17" is a
        ' whole hour, and 24:00 or non-digit text give "".
        Assert.Equal(Esperado, FuncoesWeb.validaHorasMinutos(Texto))
    End Sub

    <Fact>
    Public Sub DatasEHorasFormatadas()
        ' Day-month-year text becomes year-month-day wrapped in the given delimiter, with seconds
        ' added when a time is present; empty input stays empty.
        Assert.Equal("#2023-01-15#", FuncoesWeb.FormataStrData("15-01-2023", "#"))
        Assert.Equal("'2023-01-15 08:30:00'", FuncoesWeb.FormataStrData("15-01-2023 08:30", "'"))
        Assert.Equal("", FuncoesWeb.FormataStrData("", "#"))
        Assert.Equal(#1/15/2023#, CDate(FuncoesWeb.FormataStrData("15-01-2023", "#")))
        ' Minutes become h:mm with the sign kept: -125 gives -2:05, and 2535 = 42 × 60 + 15 gives
        ' 42:15.
        Assert.Equal("-2:05", FuncoesWeb.strHorasMinutos(-125))
        Assert.Equal("42:15", FuncoesWeb.strHorasMinutos(2535L))
        Assert.Equal("0:00", FuncoesWeb.strHorasMinutos(0))
        ' Monday 3 to Sunday 16 June 2024: 10 weekdays.
        Assert.Equal(80.0, FuncoesWeb.HorasPrevistas(#6/3/2024#, #6/16/2024 11:00:00 PM#, 40))
        ' 7 June 2024 is a Friday, so the next working day forward is Monday 10, and going back
        ' from Monday gives Friday 7.
        Assert.Equal(#6/10/2024#, FuncoesWeb.ProximoDiaUtil(#6/7/2024#, False))
        Assert.Equal(#6/7/2024#, FuncoesWeb.ProximoDiaUtil(#6/10/2024#, True))
        Assert.Equal("a-b-c", FuncoesWeb.StrTran("a#b#c", "#", "-"))
        ' With 2 and 1, only the second # of "a#b#c#d" is replaced.
        Assert.Equal("a#b-c#d", FuncoesWeb.StrTran("a#b#c#d", "#", "-", 2, 1))
    End Sub

    <Fact>
    Public Sub MesFechadoBloqueia()
        ' Each year has one row covering the whole year: Situacao 2 for 2091 and 1 for 2092.
        Navegador.Exec("Delete From MesesAberturaFecho Where Ano In (2091, 2092)",
             "Insert Into MesesAberturaFecho(Ano, Mes, Situacao, DataInicio, DataFim) Values(2091, 1, 2, '2091-01-01', '2091-12-31'), (2092, 1, 1, '2092-01-01', '2092-12-31')")
        Dim Mensagem As String = ""
        ' The result is the Situacao of the period holding the dates, with a message containing
        ' "fechado" when it is 2; 2093 has no row and gives 0.
        Assert.Equal(2, FuncoesWeb.ValidaMesAberto(#3/5/2091#, #3/5/2091#, Mensagem))
        Assert.Contains("fechado", Mensagem)
        Assert.Equal(1, FuncoesWeb.ValidaMesAberto(#3/5/2092#, #3/5/2092#, ""))
        Assert.Equal(0, FuncoesWeb.ValidaMesAberto(#3/5/2093#, #3/5/2093#, ""))
    End Sub

    <Fact>
    Public Sub PermissoesDoUtilizadorPorOpcao()
        Contexto(9201)
        ' Option 9201 grants Executar, Apagar and Pessoal; option 9202 grants Alterar, Inserir,
        ' Apagar and NotPessoal, but not Executar.
        Navegador.Exec("Delete From PermissoesUtilizadores Where NumeroEmpregado=9201",
             "Insert Into PermissoesUtilizadores(NumeroEmpregado, Opcao, Executar, Alterar, Inserir, Apagar, Pessoal, NotPessoal) Values(9201, 9201, -1, 0, 0, -1, -1, 0), (9201, 9202, 0, -1, -1, -1, 0, -1)")
        Dim Login As New Classes.login
        ' getLogin takes the employee number from the session that Contexto set.
        Login.getLogin("")
        Assert.Equal(9201L, Login.NumeroEmpregado)
        Dim P As New Classes.Permissoes With {.Login = Login}
        ' An empty right name loads every flag of the option into P and returns True here, where
        ' Executar is granted.
        Assert.True(P.VerificaPermissao(9201, ""))
        Assert.True(P.Executar And P.Apagar And P.Pessoal)
        Assert.False(P.Alterar Or P.Inserir Or P.NotPessoal)
        ' Asking for one right of another option leaves the loaded rights as they are.
        Assert.False(P.VerificaPermissao(9202, "Ler"))
        ' Asking for one right returns that right of option 9202, True for Alterar and False for
        ' "Ler", while P keeps the flags loaded for 9201.
        Assert.True(P.VerificaPermissao(9202, "Alterar"))
        Assert.True(P.Executar)
        Assert.False(P.Alterar)
        ' An option with no row returns False and clears the loaded flags.
        Assert.False(P.VerificaPermissao(9203, ""))
        Assert.False(P.Executar Or P.Apagar Or P.Pessoal)
    End Sub

    <Fact>
    Public Sub LinguaEMaximoDePicagens()
        Contexto(9201)
        Navegador.Exec("Delete From logUtilizadores Where NumeroEmpregado In (9201, 9202)", "Insert Into logUtilizadores(Contador, NumeroEmpregado, Idioma) Values(92011, 9201, 'Ingles'), (92012, 9201, 'Frances')",
             "Delete From Ponto Where NumeroEmpregado=9201", "Insert Into Ponto(NumeroEmpregado, Data, OrdemEntradaDia) Values(9201, '2024-06-03', 97)")
        ' The language comes from the row with the higher Contador, 92012.
        Assert.Equal("Frances", Traducao.getLingua())
        ' Reads 97, the only OrdemEntradaDia on record for the employee.
        Assert.Equal(97, Variaveis.LermaxPontosDia())
        Navegador.Exec("Delete From Ponto Where NumeroEmpregado=9201")
        Contexto(9202)
        Assert.Equal("", Traducao.getLingua())
    End Sub

    <Fact>
    Public Sub ExportacaoEscreveTabelaComTitulo()
        Dim Saida As New StringWriter()
        Dim C As HttpContext = Contexto(9201, Saida)
        Navegador.Exec("Delete From Pessoal Where NumeroEmpregado=9201", "Insert Into Pessoal(NumeroEmpregado, Nome) Values(9201, 'Teste <Biblioteca>')")
        ' FuncoesWeb.StringWriter, not the one in System.IO, writes the query as an HTML table
        ' into the current response, titled with the third argument and encoded with the named
        ' code page.
        Call New FuncoesWeb.StringWriter().ExportarParaExcel("Select NumeroEmpregado, Nome From Pessoal Where NumeroEmpregado=9201", "", "Refeições", "windows-1252", ".xls")
        ' The ".xls" extension gives the Excel content type, and windows-1252 gives code page
        ' 1252.
        Assert.Equal("application/vnd.ms-excel", C.Response.ContentType)
        Assert.Equal(1252, C.Response.ContentEncoding.CodePage)
        Dim Html As String = Saida.ToString()
        ' The title is entity-encoded on output, so it is decoded before comparing.
        Assert.Contains("<h3>Refeições</h3>", HttpUtility.HtmlDecode(Html))
        Assert.Contains("<th>NumeroEmpregado</th><th>Nome</th>", Html)
        ' Cell text is HTML-encoded, so < and > in the name come out as &lt; and &gt;.
        Assert.Contains("<tr><td>9201</td><td>Teste &lt;Biblioteca&gt;</td></tr>", Html)
    End Sub

End Class
