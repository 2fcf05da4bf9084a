' Tests of the meals page (Refeicoes.aspx) through the running site, signed in through the sign-in
' stand-in. Test rows use employee, meal, meal type, employee type and filter numbers 7001..7099.
Imports System.Collections.Generic
Imports System.Net
Imports System.Text.RegularExpressions
Imports LordaVex.DAL.OLEDB

''' <summary>
''' Each test starts with Dados, signs in through Navegador.Entrar and then drives the page by
''' posting its forms. Results are read both from the returned HTML, with regular expressions, and
''' from the database, with Ler, so each check covers what the page shows and what it stored.
''' </summary>
Public Class RefeicoesTests

    ''' <summary>
    ''' Relative to Navegador.Base; Entrar passes it as the return address of the sign-in page.
    ''' </summary>
    Private Const Pagina As String = "Refeicoes.aspx"

    Private Shared Function Ler(ByVal Sql As String) As String
        ' Appending "" turns Nothing or DBNull into "", so a missing row or a Null column compares
        ' as "", as when Bolo's meal type is cleared.
        Return LigacaoFastOLEDB.FastExecScalar(Sql) & ""
    End Function

    ''' <summary>
    ''' Employees 7001 (every right) and 7002 (none); meal types 7001 Merenda (inactive) and 7002 Ceia sete; meals
    ''' 7001 Bolo (of Ceia sete) and 7002 Fruta (of no type); no bookings, filters or grid options of theirs.
    ''' </summary>
    Private Shared Sub Dados()
        ' Filters are also deleted by description because DesenhaFiltro creates one whose number
        ' the page chooses, possibly outside 7001..7099; lines and stored values are deleted
        ' before the filters they belong to.
        Navegador.Exec("Delete From Pessoal Where NumeroEmpregado Between 7001 And 7099", "Delete From PermissoesUtilizadores Where NumeroEmpregado Between 7001 And 7099",
             "Delete From RefeicoesUtente Where NumeroEmpregado Between 7001 And 7099", "Delete From FixaTipoRefeicao Where TipoRefeicao Between 7001 And 7099",
             "Delete From Refeicoes Where Refeicao Between 7001 And 7099", "Delete From FixaTipoEmpregados Where TipoEmpregado Between 7001 And 7099",
             "Delete From OpcoesFiltrosLinhasValores Where NumeroEmpregado Between 7001 And 7099 Or Filtro Between 7001 And 7099",
             "Delete From OpcoesFiltrosLinhas Where Filtro Between 7001 And 7099 Or Filtro In (Select Filtro From OpcoesFiltros Where Descricao Like 'Filtro 70%')", "Delete From OpcoesFiltros Where Filtro Between 7001 And 7099 Or Descricao Like 'Filtro 70%'",
             "Insert Into Pessoal(NumeroEmpregado, Nome, CentroCusto) Values(7001, 'Utente Sete', '1'), (7002, 'Outro Utente', '1')",
             "Insert Into FixaTipoRefeicao(TipoRefeicao, Descricao, Activo) Values(7001, 'Merenda', 0), (7002, 'Ceia sete', 1)",
             "Insert Into Refeicoes(Refeicao, Descricao, Abreviatura, Valor, TipoRefeicao) Values(7001, 'Bolo', 'Bolo', 1, 7002), (7002, 'Fruta', 'Fruta', 1, Null)")
        ' Only 7001 gets rights: it may change and delete, and Pessoal 0 means its list is not
        ' limited to its own rows.
        Direitos(7001, -1, -1, 0)
    End Sub

    ''' <summary>The rights of an employee on the page (option 40) and its lookup tables (63); exports (100, 102) with Executar.</summary>
    Private Shared Sub Direitos(ByVal Empregado As Integer, ByVal Alterar As Integer, ByVal Apagar As Integer, ByVal Pessoal As Integer)
        ' All four options get the same row, with Executar and Inserir always -1 and NotPessoal
        ' always 0.
        For Each Opcao As Integer In {40, 63, 100, 102}
            Navegador.Exec("Insert Into PermissoesUtilizadores(NumeroEmpregado, Opcao, Executar, Alterar, Inserir, Apagar, Pessoal, NotPessoal) Values(" &
                 Empregado & ", " & Opcao & ", -1, " & Alterar & ", -1, " & Apagar & ", " & Pessoal & ", 0)")
        Next
    End Sub

    ''' <summary>A booking of today (Efectuada 0) of the employee, of meal 7001 of type 7002.</summary>
    Private Shared Sub Marcacao(ByVal Empregado As Integer, ByVal Segundos As Integer)
        ' DataHora is midnight today plus Segundos, so several bookings on one day get distinct
        ' times; Efectuada and Anulada 0 make it a plain booking.
        Navegador.Exec("Insert Into RefeicoesUtente(NumeroEmpregado, TipoRefeicao, Refeicao, Data, DataHora, Efectuada, Anulada) Values(" & Empregado & ", 7002, 7001, '" &
             Format(Today, "yyyy-MM-dd") & "', '" & Format(Today.AddSeconds(Segundos), "yyyy-MM-dd HH:mm:ss") & "', 0, 0)")
    End Sub

    ''' <summary>Filter 7001 of the page (option 301), shared and for the Web, with one line: Campo Condicao Valor.</summary>
    Private Shared Sub Filtro(ByVal Campo As String, ByVal Condicao As Integer, ByVal Valor As String)
        ' Option 301 is the page's filter option, the one DesenhaFiltro finds its new filter
        ' under; with no Conjuncao, the single line ends the filter.
        Navegador.Exec("Insert Into OpcoesFiltros(Filtro, Descricao, Opcao, Web) Values(7001, 'Filtro 7001', 301, -1)",
             "Insert Into OpcoesFiltrosLinhas(Filtro, Contador, Opcao, Campo, Condicao, Valor) Values(7001, 1, 301, '" & Campo & "', " & Condicao & ", '" & Valor & "')")
    End Sub

    ' ---- the page as a browser sees it ----

    ''' <summary>An AutoPostBack control (check box or list) set to Valor, or a grid command when Valor is Nothing.</summary>
    Private Shared Function Evento(ByVal N As Navegador, ByVal Controlo As String, Optional ByVal Valor As String = Nothing, Optional ByVal Argumento As String = Nothing) As String
        ' Evento True makes Enviar post Controlo as __EVENTTARGET, as an AutoPostBack control or a
        ' grid command does. With Valor, the control's own field is set as well, e.g. "on" for a
        ' check box or "7002" for a list, and Argumento carries a command such as "Select$1".
        Return N.Enviar(Controlo, If(Valor Is Nothing, Nothing, New Dictionary(Of String, String) From {{Controlo, Valor}}), Argumento, True)
    End Function

    ''' <summary>The data rows (inner HTML) of a grid.</summary>
    Private Shared Function Linhas(ByVal N As Navegador, ByVal Grelha As String) As List(Of String)
        ' The match is non-greedy up to the first </table> after the grid's id. Rows without a
        ' <td> are dropped (the header is made of <th>), so index 0 is the first data row, the
        ' same numbering that commands such as "Delete$0" use.
        Dim Tabela As Match = Regex.Match(N.Pagina, "<table[^>]*id=""" & Grelha & """.*?</table>", RegexOptions.Singleline)
        Return Regex.Matches(Tabela.Value, "<tr[^>]*>(.*?)</tr>", RegexOptions.Singleline).Cast(Of Match)().Select(Function(M) M.Groups(1).Value).Where(Function(L) L.Contains("<td")).ToList()
    End Function

    ''' <summary>The index of the grid's data row that has a cell holding Texto; -1 when none.</summary>
    Private Shared Function Linha(ByVal N As Navegador, ByVal Grelha As String, ByVal Texto As String) As Integer
        ' Matches a cell whose whole text is Texto, so "Bolo" does not match a cell holding more
        ' text around it.
        Return Linhas(N, Grelha).FindIndex(Function(L) L.Contains("<td>" & Texto & "</td>"))
    End Function

    ''' <summary>The form name of the control Id in that data row of the grid.</summary>
    Private Shared Function NaLinha(ByVal N As Navegador, ByVal Grelha As String, ByVal Indice As Integer, ByVal Id As String) As String
        ' Grid controls share an ID on every row, so the full $-separated name is taken from that
        ' row's HTML only.
        Return Regex.Match(Linhas(N, Grelha)(Indice), "name=""([^""]*\$" & Id & ")""").Groups(1).Value
    End Function

    Private Shared Function Mensagem(ByVal N As Navegador) As String
        ' The text of the message label up to its first tag, with entities decoded.
        Return WebUtility.HtmlDecode(Regex.Match(N.Pagina, "id=""lblMsg""[^>]*>([^<]*)<").Groups(1).Value)
    End Function

    Private Shared Function Texto(ByVal N As Navegador, ByVal Caixa As String) As String
        ' The input whose name matches exactly, with its value decoded.
        Dim Entrada As String = Regex.Match(N.Pagina, "<input[^>]*name=""" & Caixa & """[^>]*>").Value
        Return WebUtility.HtmlDecode(Regex.Match(Entrada, "value=""([^""]*)""").Groups(1).Value)
    End Function

    Private Shared Function Opcoes(ByVal N As Navegador, ByVal Lista As String) As String
        ' The whole decoded select element, so tests can look for an option's markup or for its
        ' text between > and <.
        Return WebUtility.HtmlDecode(Regex.Match(N.Pagina, "<select name=""" & Lista & """.*?</select>", RegexOptions.Singleline).Value)
    End Function

    ' ---- 1. the list, under a saved filter, paged, scoped ----

    <Fact>
    Public Sub ListaRefeicoesComFiltro()
        Dados()
        Marcacao(7001, 1)
        Marcacao(7002, 2)
        Filtro("NumeroEmpregado", 1, "?")
        Dim N As Navegador = Navegador.Entrar(Pagina, 7001)
        ' Choosing the saved filter posts back and shows a prompt for its "?" line, labelled with
        ' the field description and the operator.
        Evento(N, "txtFiltro", "7001")
        Assert.Contains("Número =:", WebUtility.HtmlDecode(N.Pagina))
        ' Only 7001's booking is listed: Efectuada 0 shows as Marcada, and the meal type and the
        ' dd-MM-yyyy date appear in their own cells.
        N.Clicar("Pesquisar", "txtFiltroValor1", "7001")
        Assert.Contains("<td>Utente Sete</td>", N.Pagina)
        Assert.DoesNotContain("Outro Utente", N.Pagina)
        Assert.Contains("<td>Marcada</td>", N.Pagina)
        Assert.Contains("<td>Ceia sete</td>", N.Pagina)
        Assert.Contains("<td>" & Format(Today, "dd-MM-yyyy") & "</td>", N.Pagina)
    End Sub

    <Fact>
    Public Sub FiltroSemelhanteIgnoraMaiusculas()
        Dados()
        Marcacao(7001, 1)
        Marcacao(7002, 2)
        Filtro("Nome", 7, "?")
        Dim N As Navegador = Navegador.Entrar(Pagina, 7001)
        Evento(N, "txtFiltro", "7001")
        ' "sete" finds "Utente Sete".
        N.Clicar("Pesquisar", "txtFiltroValor1", "sete")
        Assert.Contains("<td>Utente Sete</td>", N.Pagina)
        Assert.DoesNotContain("Outro Utente", N.Pagina)
        ' A # typed in the text stays a #, as the dates' # become quotes.
        Navegador.Exec("Update Pessoal Set Nome='Utente #7' Where NumeroEmpregado=7001")
        ' After the name is changed in the database, a search for "#7" must match it literally.
        N.Clicar("Pesquisar", "txtFiltroValor1", "#7")
        Assert.Contains("<td>Utente #7</td>", N.Pagina)
        Assert.DoesNotContain("Outro Utente", N.Pagina)
    End Sub

    <Fact>
    Public Sub UtentePessoalSoVeAsSuas()
        Dados()
        Navegador.Exec("Insert Into Pessoal(NumeroEmpregado, Nome, CentroCusto) Values(7003, 'Utente Tres', '1')")
        ' 7003 may only see its own rows (Pessoal -1) and may neither change nor delete.
        Direitos(7003, 0, 0, -1)
        Marcacao(7001, 1)
        Marcacao(7003, 2)
        ' A filter line joined by Or stays inside the user's scope.
        Navegador.Exec("Insert Into OpcoesFiltros(Filtro, Descricao, Opcao, Web) Values(7001, 'Filtro 7001', 301, -1)",
             "Insert Into OpcoesFiltrosLinhas(Filtro, Contador, Opcao, Campo, Condicao, Valor, Conjuncao) Values(7001, 1, 301, 'NumeroEmpregado', 1, '7003', 2), (7001, 2, 301, 'NumeroEmpregado', 1, '7001', Null)")
        Dim N As Navegador = Navegador.Entrar(Pagina, 7003)
        ' Even before any filter is chosen, the list is limited to 7003's own booking.
        Assert.Contains("<td>Utente Tres</td>", N.Pagina)
        Assert.DoesNotContain("Utente Sete", N.Pagina)
        Evento(N, "txtFiltro", "7001")
        Assert.Contains("<td>Utente Tres</td>", N.Pagina)
        Assert.DoesNotContain("Utente Sete", N.Pagina)
        ' Another employee's number in the address does not widen it either.
        N.Abrir(Pagina & "?EmpregadoEdicao=7001")
        Assert.Contains("<td>Utente Tres</td>", N.Pagina)
        Assert.DoesNotContain("Utente Sete", N.Pagina)
    End Sub

    <Fact>
    Public Sub SemPermissaoNaoLista()
        Dados()
        Marcacao(7001, 1)
        Dim N As Navegador = Navegador.Entrar(Pagina, 7002)
        ' An employee with no rights on option 40 gets the warning and no list.
        Assert.Equal("Aviso: Não tem permissão para executar esta opção.", Mensagem(N))
        Assert.DoesNotContain("Utente Sete", N.Pagina)
    End Sub

    ' ---- 2. exports ----

    <Fact>
    Public Sub ExportaParaExcelEWord()
        Dados()
        Marcacao(7001, 1)
        Dim N As Navegador = Navegador.Entrar(Pagina, 7001)
        N.Clicar("btnExcel")
        Assert.Contains("application/vnd.ms-excel", N.Tipo)
        Assert.Contains("<td>Utente Sete</td>", N.Pagina)
        ' The export answers with a document rather than a form, so the page is opened again
        ' before the second export.
        N.Abrir(Pagina)
        N.Clicar("btnWord")
        Assert.Contains("application/msword", N.Tipo)
        Assert.Contains("<td>Utente Sete</td>", N.Pagina)
    End Sub

    ' ---- 3. booking: days, type and meal, today's bookings, cancelling ----

    <Fact>
    Public Sub MarcaEAnulaRefeicao()
        Dados()
        Dim N As Navegador = Navegador.Entrar(Pagina, 7001)
        N.Clicar("btnMarcacaoRefeicoes")
        ' The booking panel opens on today's date.
        Assert.Equal(Format(Today, "dd-MM-yyyy"), Texto(N, "txtData"))
        ' The meal type of the hour: breakfast before 10h, lunch before 15h, then dinner.
        Dim Tipo As Integer = If(Hour(Now) < 10, 1, If(Hour(Now) < 15, 2, 3))
        Assert.Contains("<option selected=""selected"" value=""" & Tipo & """>", Opcoes(N, "cboTipoRefeicao"))
        Dim Seguinte As Date = LordaVex.FuncoesWeb.ProximoDiaUtil(Today, False)
        ' The day buttons step by working day: forward to ProximoDiaUtil(Today, False), then back
        ' from there to the working day before it.
        N.Clicar("btnDiaMaisDia1")
        Assert.Equal(Format(Seguinte, "dd-MM-yyyy"), Texto(N, "txtData"))
        N.Clicar("btnDiaMenosDia1")
        Assert.Equal(Format(LordaVex.FuncoesWeb.ProximoDiaUtil(Seguinte, True), "dd-MM-yyyy"), Texto(N, "txtData"))
        ' The meals follow the meal type chosen.
        N.Clicar("btnMarcacaoRefeicoes")
        ' Choosing type 7002 refills cboRefeicao: Bolo belongs to that type, Fruta has no type and
        ' is offered as well, and Carne is not offered.
        Evento(N, "cboTipoRefeicao", "7002")
        Assert.Contains(">Bolo<", Opcoes(N, "cboRefeicao"))
        Assert.Contains(">Fruta<", Opcoes(N, "cboRefeicao"))
        Assert.DoesNotContain(">Carne<", Opcoes(N, "cboRefeicao"))
        ' Confirming books employee 7001 for Bolo as a booking not yet served (Efectuada 0).
        N.Clicar("btnConfirmarRefeicao", "cboUtenteRefeicao", "7001", "cboRefeicao", "7001")
        Assert.Equal("0", Ler("Select Efectuada From RefeicoesUtente Where NumeroEmpregado=7001 And TipoRefeicao=7002 And Refeicao=7001 And Data='" & Format(Today, "yyyy-MM-dd") & "'"))
        Dim i As Integer = Linha(N, "grdDadosRefeicoesUtente", "Utente Sete")
        Assert.True(i >= 0)
        ' The cancel box of the row found for Utente Sete.
        Dim Anular As String = NaLinha(N, "grdDadosRefeicoesUtente", i, "chkRefeicoesAnular")
        ' Ticking it posts back at once and sets Anulada to -1, and the box is still checked in
        ' the redrawn grid.
        Evento(N, Anular, "on")
        Assert.Equal("-1", Ler("Select Anulada From RefeicoesUtente Where NumeroEmpregado=7001"))
        Assert.Contains("checked", Linhas(N, "grdDadosRefeicoesUtente")(Linha(N, "grdDadosRefeicoesUtente", "Utente Sete")))
    End Sub

    <Fact>
    Public Sub MarcacaoSemUtenteNaoGrava()
        Dados()
        Dim N As Navegador = Navegador.Entrar(Pagina, 7001)
        N.Clicar("btnMarcacaoRefeicoes")
        Evento(N, "cboTipoRefeicao", "7002")
        ' With no employee chosen, nothing is saved and the edit panel stays on the page.
        N.Clicar("btnConfirmarRefeicao", "cboUtenteRefeicao", "", "cboRefeicao", "7001")
        Assert.Equal("0", Ler("Select Count(*) From RefeicoesUtente Where Refeicao=7001"))
        Assert.Contains("pnlEditRefeicao", N.Pagina)
    End Sub

    ' ---- 4. serving ----

    <Fact>
    Public Sub EfectuaRefeicao()
        Dados()
        Dim N As Navegador = Navegador.Entrar(Pagina, 7001)
        N.Clicar("btnEfectuarRefeicoes")
        ' Serving mode lists Ceia sete among the meal types and opens on today's date.
        Assert.Contains(">Ceia sete<", Opcoes(N, "cboTipoRefeicao"))
        Assert.Equal(Format(Today, "dd-MM-yyyy"), Texto(N, "txtData"))
        Evento(N, "cboTipoRefeicao", "7002")
        N.Clicar("btnConfirmarRefeicao", "cboUtenteRefeicao", "7001", "cboRefeicao", "7001")
        ' Confirming here stores the booking with Efectuada -1, already served.
        Assert.Equal("-1", Ler("Select Efectuada From RefeicoesUtente Where NumeroEmpregado=7001 And Refeicao=7001 And Data='" & Format(Today, "yyyy-MM-dd") & "'"))
    End Sub

    ' ---- 5. lookup tables ----

    <Fact>
    Public Sub TabelasAuxiliares()
        Dados()
        Dim N As Navegador = Navegador.Entrar(Pagina, 7001)
        N.Clicar("btnTabelasAuxiliares")
        ' Meal types: activate one, then select one and save its description.
        Evento(N, "cboTabela", "FixaTipoRefeicao")
        Dim i As Integer = Linha(N, "grdDadosTabelasAuxiliares", "Merenda")
        ' Merenda starts inactive, so its row has no checked box; ticking the box stores Activo
        ' -1.
        Assert.DoesNotContain("checked", Linhas(N, "grdDadosTabelasAuxiliares")(i))
        Evento(N, NaLinha(N, "grdDadosTabelasAuxiliares", i, "chkTipoRefeicaoActivo"), "on")
        Assert.Equal("-1", Ler("Select Activo From FixaTipoRefeicao Where TipoRefeicao=7001"))
        ' Selecting a row fills the code and description boxes, and the button then saves the new
        ' description typed.
        Evento(N, "grdDadosTabelasAuxiliares", Argumento:="Select$" & Linha(N, "grdDadosTabelasAuxiliares", "Ceia sete"))
        Assert.Equal("7002", Texto(N, "txtTabelaAuxiliarCodigo"))
        Assert.Equal("Ceia sete", Texto(N, "txtTabelaAuxiliarDescricao"))
        N.Clicar("btnTabelaAuxiliarAlterarFiltro", "txtTabelaAuxiliarDescricao", "Ceia tardia")
        Assert.Equal("Ceia tardia", Ler("Select Descricao From FixaTipoRefeicao Where TipoRefeicao=7002"))
        ' Meals: each shows its type; set one.
        Evento(N, "cboTabela", "Refeicoes")
        ' In the meals table, each row's type list has its meal's type selected; for Fruta, which
        ' has none, the empty option is selected.
        Assert.Contains("<option selected=""selected"" value=""7002"">", Linhas(N, "grdDadosTabelasAuxiliares")(Linha(N, "grdDadosTabelasAuxiliares", "Bolo")))
        i = Linha(N, "grdDadosTabelasAuxiliares", "Fruta")
        Assert.Contains("<option selected=""selected"" value="""">", Linhas(N, "grdDadosTabelasAuxiliares")(i))
        ' Changing a row's list saves at once, and choosing the empty option stores Null, which
        ' Ler reads as "".
        Evento(N, NaLinha(N, "grdDadosTabelasAuxiliares", i, "dropTipoRefeicao"), "7002")
        Assert.Equal("7002", Ler("Select TipoRefeicao From Refeicoes Where Refeicao=7002"))
        Evento(N, NaLinha(N, "grdDadosTabelasAuxiliares", Linha(N, "grdDadosTabelasAuxiliares", "Bolo"), "dropTipoRefeicao"), "")
        Assert.Equal("", Ler("Select TipoRefeicao From Refeicoes Where Refeicao=7001"))
    End Sub

    <Fact>
    Public Sub ApagaSoOQueNaoEstaEmUso()
        Dados()
        Marcacao(7001, 1)
        Navegador.Exec("Insert Into FixaTipoEmpregados(TipoEmpregado, Descricao) Values(7001, 'Tipo sete')")
        Dim N As Navegador = Navegador.Entrar(Pagina, 7001)
        N.Clicar("btnTabelasAuxiliares")
        Evento(N, "cboTabela", "FixaTipoRefeicao")
        ' Type 7002 has a booking, so the delete is refused and the row remains.
        Evento(N, "grdDadosTabelasAuxiliares", Argumento:="Delete$" & Linha(N, "grdDadosTabelasAuxiliares", "Ceia sete"))
        Assert.Equal("Registo associado a Empregados, não pode ser eliminado.", Mensagem(N))
        Assert.Equal("1", Ler("Select Count(*) From FixaTipoRefeicao Where TipoRefeicao=7002"))
        Evento(N, "cboTabela", "Refeicoes")
        ' Fruta is in no booking, so it is deleted and leaves the grid.
        Evento(N, "grdDadosTabelasAuxiliares", Argumento:="Delete$" & Linha(N, "grdDadosTabelasAuxiliares", "Fruta"))
        Assert.Equal("0", Ler("Select Count(*) From Refeicoes Where Refeicao=7002"))
        Assert.Equal(-1, Linha(N, "grdDadosTabelasAuxiliares", "Fruta"))
        ' Employee types list their own rows, not those of the table shown before.
        Evento(N, "cboTabela", "FixaTipoEmpregados")
        Assert.True(Linha(N, "grdDadosTabelasAuxiliares", "Tipo sete") >= 0)
        Assert.Equal(-1, Linha(N, "grdDadosTabelasAuxiliares", "Bolo"))
    End Sub

    <Fact>
    Public Sub ApagarSemPermissao()
        Dados()
        Navegador.Exec("Insert Into Pessoal(NumeroEmpregado, Nome, CentroCusto) Values(7004, 'Utente Quatro', '1')")
        ' 7004 may run the page but may neither change nor delete.
        Direitos(7004, 0, 0, 0)
        Dim N As Navegador = Navegador.Entrar(Pagina, 7004)
        N.Clicar("btnTabelasAuxiliares")
        Evento(N, "cboTabela", "Refeicoes")
        ' The delete is refused with a warning, and the row stays.
        Evento(N, "grdDadosTabelasAuxiliares", Argumento:="Delete$" & Linha(N, "grdDadosTabelasAuxiliares", "Fruta"))
        Assert.Equal("Aviso: Não tem permissão para eliminar dados.", Mensagem(N))
        Assert.Equal("1", Ler("Select Count(*) From Refeicoes Where Refeicao=7002"))
    End Sub

    <Fact>
    Public Sub ActivarFiltroSemPermissao()
        Dados()
        Filtro("Nome", 7, "?")
        ' With the filter off for the Web, ticking its active box would set Web; without Alterar,
        ' the page warns instead and Web stays 0.
        Navegador.Exec("Update OpcoesFiltros Set Web=0 Where Filtro=7001",
             "Insert Into Pessoal(NumeroEmpregado, Nome, CentroCusto) Values(7004, 'Utente Quatro', '1')")
        Direitos(7004, 0, 0, 0)
        Dim N As Navegador = Navegador.Entrar(Pagina, 7004)
        N.Clicar("btnTabelasAuxiliares")
        Evento(N, NaLinha(N, "grdDadosOpcoesFiltros", Linha(N, "grdDadosOpcoesFiltros", "Filtro 7001"), "chkFiltroActivo"), "on")
        Assert.Equal("Aviso: Não tem permissão para alterar dados.", Mensagem(N))
        Assert.Equal("0", Ler("Select Web From OpcoesFiltros Where Filtro=7001"))
    End Sub

    <Fact>
    Public Sub GravarGuardaCodigoEDescricao()
        Dados()
        Dim N As Navegador = Navegador.Entrar(Pagina, 7001)
        N.Clicar("btnTabelasAuxiliares")
        Evento(N, "cboTabela", "Refeicoes")
        ' The save control is a link, so it is posted as __EVENTTARGET (Evento:=True) together
        ' with the code and description typed into the boxes.
        N.Enviar("lnkTabelaAuxiliarGravar", New Dictionary(Of String, String) From {{"txtTabelaAuxiliarCodigo", "7003"}, {"txtTabelaAuxiliarDescricao", "Sopa"}}, Evento:=True)
        Assert.Equal("Sopa", Ler("Select Descricao From Refeicoes Where Refeicao=7003"))
        ' After the save, the new meal also shows in the grid.
        Assert.True(Linha(N, "grdDadosTabelasAuxiliares", "Sopa") >= 0)
    End Sub

    ' ---- 6. saved-filter designer ----

    <Fact>
    Public Sub DesenhaFiltro()
        Dados()
        Dim N As Navegador = Navegador.Entrar(Pagina, 7001)
        N.Clicar("btnTabelasAuxiliares")
        N.Clicar("btnTabelaAuxiliarNovoFiltro", "txtTabelaAuxiliarDescricao", "")
        ' An empty description is refused with a message.
        Assert.Equal("É necessário indicar uma descrição.", Mensagem(N))
        N.Clicar("btnTabelaAuxiliarNovoFiltro", "txtTabelaAuxiliarDescricao", "Filtro 70 novo")
        ' The page chooses the new filter's number, so the test reads it back by description and
        ' option 301.
        Dim Filtro As String = Ler("Select Filtro From OpcoesFiltros Where Descricao='Filtro 70 novo' And Opcao=301")
        Assert.NotEqual("", Filtro)
        ' Selecting the filter in its grid makes it the one that is edited and that later lines
        ' are added to.
        Evento(N, "grdDadosOpcoesFiltros", Argumento:="Select$" & Linha(N, "grdDadosOpcoesFiltros", "Filtro 70 novo"))
        N.Clicar("btnTabelaAuxiliarAlterarFiltro", "txtTabelaAuxiliarDescricao", "Filtro 70")
        Assert.Equal("Filtro 70", Ler("Select Descricao From OpcoesFiltros Where Filtro=" & Filtro))
        Dim Onde As String = " From OpcoesFiltrosLinhas Where Filtro=" & Filtro & " Order By Contador"
        ' Lines: two added at the end, a third placed first.
        N.Clicar("btnNovoCampo", "cboCamposOpcoesFiltros", "NumeroEmpregado", "cboOperadores", "1", "txtValor", "?", "cboCondicao", "1")
        N.Clicar("btnNovoCampo", "cboCamposOpcoesFiltros", "Nome", "cboOperadores", "7", "txtValor", "?", "cboCondicao", "")
        ' txtContador 1 inserts this line at position 1 and pushes the other two down; the first
        ' two calls leave it empty, so their lines go at the end.
        N.Clicar("btnNovoCampo", "cboCamposOpcoesFiltros", "Data", "cboOperadores", "5", "txtValor", "01-01-2020", "cboCondicao", "1", "txtContador", "1")
        Assert.Equal("Data;NumeroEmpregado;Nome", String.Join(";", LigacaoFastOLEDB.FastExecReader("Select Campo" & Onde).Rows.Cast(Of DataRow)().Select(Function(R) R(0))))
        ' Edit the first line's value and move it to the end.
        Evento(N, "grdDadosOpcoesFiltrosCampos", Argumento:="Select$1")
        Assert.Equal("01-01-2020", Texto(N, "txtValor"))
        ' Saving with txtContador 3 moves the edited line to the end, and the other lines close up
        ' to 1 and 2.
        N.Clicar("btnAlterarCampo", "txtValor", "01-02-2020", "txtContador", "3")
        Assert.Equal("1 NumeroEmpregado ?;2 Nome ?;3 Data 01-02-2020", String.Join(";", LigacaoFastOLEDB.FastExecReader("Select Contador, Campo, Valor" & Onde).Rows.Cast(Of DataRow)().Select(Function(R) R(0) & " " & R(1) & " " & R(2))))
        ' Change a line's operator in the grid, then delete a line.
        Evento(N, NaLinha(N, "grdDadosOpcoesFiltrosCampos", 1, "dropOperacao"), "2")
        Assert.Equal("2", Ler("Select Condicao From OpcoesFiltrosLinhas Where Filtro=" & Filtro & " And Campo='NumeroEmpregado'"))
        ' Deleting a line renumbers the rest without a gap.
        Evento(N, "grdDadosOpcoesFiltrosCampos", Argumento:="Delete$2")
        Assert.Equal("1 NumeroEmpregado;2 Data", String.Join(";", LigacaoFastOLEDB.FastExecReader("Select Contador, Campo" & Onde).Rows.Cast(Of DataRow)().Select(Function(R) R(0) & " " & R(1))))
        ' Delete the filter with its lines.
        Evento(N, "grdDadosOpcoesFiltros", Argumento:="Delete$" & Linha(N, "grdDadosOpcoesFiltros", "Filtro 70"))
        Assert.Equal("0", Ler("Select Count(*) From OpcoesFiltros Where Filtro=" & Filtro))
        ' Deleting the filter also removes its lines.
        Assert.Equal("0", Ler("Select Count(*)" & Onde.Replace(" Order By Contador", "")))
    End Sub

    ' ---- 7. grid options ----

    <Fact>
    Public Sub GravaLinhasPorPagina()
        Dados()
        For s As Integer = 1 To 3
            ' Three bookings with distinct times, one more than fits on a page of 2.
            Marcacao(7001, s)
        Next
        Dim N As Navegador = Navegador.Entrar(Pagina, 7001)
        ' The lines per page are stored among employee 7001's rows of OpcoesFiltrosLinhasValores,
        ' and the grid gets a link to page 2.
        N.Clicar("btnGravarOpoes", "txtLinhasPagina", "2")
        Assert.Equal("2", Ler("Select Max(LinhasPagina) From OpcoesFiltrosLinhasValores Where NumeroEmpregado=7001"))
        Assert.Contains("Page$2", N.Pagina)
        N.Abrir(Pagina)
        ' Opening the page again brings back 2 from the stored value.
        Assert.Equal("2", Texto(N, "txtLinhasPagina"))
        Evento(N, "grdDados", Argumento:="Page$2")
        ' On page 2, a link back to page 1 appears.
        Assert.Contains("Page$1", N.Pagina)
        ' No lines per page is no change.
        N.Clicar("btnGravarOpoes", "txtLinhasPagina", "0")
        ' The grid still shows, and the stored value stays 2.
        Assert.Contains("id=""grdDados""", N.Pagina)
        Assert.Equal("2", Ler("Select Max(LinhasPagina) From OpcoesFiltrosLinhasValores Where NumeroEmpregado=7001"))
    End Sub

End Class
