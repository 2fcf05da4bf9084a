' Tests of the condominium annual report (Condominios/RelatorioAnual.aspx) through the running site,
' signed in as employee 1. Each test works on its own year (2071..2085) and the items RAQ, RAL, RAS, RAD, RAN.
Imports System.Collections.Generic
Imports System.Net
Imports System.Text.RegularExpressions
Imports LordaVex.DAL.OLEDB

''' <summary>
''' Tests the condominium annual report page end to end. Each test first writes its fixture straight
''' into the database, through Navegador.Exec and the helpers Ano and Movimento, then opens the page
''' with Abrir and drives postbacks with Clicar and Enviar. It checks the outcome twice: in the
''' database through Ler, Soma and Linhas, and in the returned HTML through Celulas, Campo and
''' Mensagem. The HTML helpers are regex based: Tabela cuts out one grid, Linha finds a row by a
''' cell's text, and Celulas, NaLinha and Comando read that row's cells, control names and command
''' arguments. Ano must run before Movimento, because Ano deletes the year's movements and recreates
''' the shared items RAQ to RAD.
''' </summary>
Public Class RelatorioAnualTests

    ''' <summary>
    ''' Path relative to the site, handed to Navegador.Entrar by Abrir and by the tests that open
    ''' the page without asking for a year.
    ''' </summary>
    Private Const Pagina As String = "Condominios/RelatorioAnual.aspx"

    Private Shared Function Ler(ByVal Sql As String) As Double
        ' Val of an empty string is 0, so a query that yields no value reads as 0. Soma and the
        ' deletion tests depend on this when they assert a sum of 0 after every line is gone.
        Return Val(LigacaoFastOLEDB.FastExecScalar(Sql) & "")
    End Function

    ''' <summary>Year Ano without movements and open (one period, Situacao 1); the items: owners' fees (type 7), cleaning, insurance payments (9), term deposit (10).</summary>
    Private Shared Sub Ano(ByVal A As Integer)
        ' Half-open range on Data. For A=2071 it gives Data>='2071-01-01' And Data<'2072-01-01',
        ' so the whole of 31 December is included and no date of 2072 is.
        Dim Periodo As String = " Where Data>='" & A & "-01-01' And Data<'" & (A + 1) & "-01-01'"
        ' Lines are deleted before their headers for both entries and exits. The year is left with
        ' a single open row in MesesAberturaFecho. The four items are deleted and reinserted on
        ' every call, so each test gets them back with these descriptions and types whatever an
        ' earlier test changed. RAN is not in this list; its own test handles it.
        Navegador.Exec("Delete From MeiosMateriaisEntradasLinhas" & Periodo, "Delete From MeiosMateriaisEntradas" & Periodo,
             "Delete From MeiosMateriaisSaidasLinhas" & Periodo, "Delete From MeiosMateriaisSaidas" & Periodo,
             "Delete From MesesAberturaFecho Where Ano=" & A,
             "Insert Into MesesAberturaFecho(Ano, Mes, Situacao, Abertura, DataInicio, DataFim) Values(" & A & ", 1, 1, '" & A & "-01-01', '" & A & "-01-01', '" & A & "-12-31')",
             "Delete From MeiosMateriais Where CodigoMaterial In ('RAQ', 'RAL', 'RAS', 'RAD')",
             "Insert Into MeiosMateriais(CodigoMaterial, Descricao, CodigoTipo, ImprimirEtiquetas) Values('RAQ', 'Quotas', 7, 1), ('RAL', 'Limpeza', 1, 2), ('RAS', 'Seguro', 9, 3), ('RAD', 'Prazo', 10, 4)")
    End Sub

    ''' <summary>An income (entry) or expense (exit) movement of warehouse 1: one header of type Tipo and one line.</summary>
    Private Shared Sub Movimento(ByVal Receita As Boolean, ByVal Tipo As Integer, ByVal Codigo As String, ByVal Data As String, ByVal Preco As Double, Optional ByVal Empregado As Integer = 0)
        ' T selects the table family: MeiosMateriaisEntradas/…Linhas with columns Entrada and
        ' TipoEntrada, or the same names built on Saida.
        Dim T As String = If(Receita, "Entrada", "Saida")
        ' The next movement number is Max+1 over every header of that family, whatever the year.
        ' On an empty table Ler returns 0, so the first number is 1. Each call reads Max again, so
        ' successive calls get consecutive numbers.
        Dim N As Long = CLng(Ler("Select Max(" & T & ") From MeiosMateriais" & T & "s")) + 1
        ' The header and its single line share number N and warehouse '1'; Soma joins them on
        ' exactly these two columns. Entry lines set Contador=1 and exit lines set
        ' UnidadeMovimentacao=0. Str always writes a '.' decimal separator whatever the culture,
        ' so 12.5 reaches the SQL as " 12.5", with the leading space Str adds to non-negative
        ' numbers.
        Navegador.Exec("Insert Into MeiosMateriais" & T & "s(" & T & ", Armazem, Tipo" & T & ", Data, NumeroEmpregado) Values(" & N & ", '1', " & Tipo & ", '" & Data & "', " & Empregado & ")",
             "Insert Into MeiosMateriais" & T & "sLinhas(" & T & ", Armazem, " & If(Receita, "Contador", "UnidadeMovimentacao") & ", CodigoMaterial, Data, Preco) Values(" &
             N & ", '1', " & If(Receita, 1, 0) & ", '" & Codigo & "', '" & Data & "', " & Str(Preco) & ")")
    End Sub

    ''' <summary>The sum of the line prices of item Codigo in year A, of entries (or exits) of type Tipo.</summary>
    Private Shared Function Soma(ByVal Receita As Boolean, ByVal Tipo As Integer, ByVal Codigo As String, ByVal A As Integer) As Double
        Dim T As String = If(Receita, "Entrada", "Saida")
        ' The lines are joined to their headers so that the filter can use the header's type. The
        ' date test applies to the line's Data. Example: after Movimento(True, 10, "RAL",
        ' "2071-04-01", 300), Soma(True, 10, "RAL", 2071) is 300 and Soma(True, 11, "RAL", 2071)
        ' is 0.
        Return Ler("Select Sum(L.Preco) From MeiosMateriais" & T & "sLinhas L Inner Join MeiosMateriais" & T & "s M On M." & T & "=L." & T & " And M.Armazem=L.Armazem" &
                   " Where M.Tipo" & T & "=" & Tipo & " And L.CodigoMaterial='" & Codigo & "' And L.Data>='" & A & "-01-01' And L.Data<'" & (A + 1) & "-01-01'")
    End Function

    ''' <summary>Signs in, opens the page and asks for the report of year A (filter Ano, its box typed).</summary>
    Private Shared Function Abrir(ByVal A As String) As Navegador
        ' Forces the typed box txtFiltroValor1 instead of the value list. ListaDePesquisa switches
        ' this setting to -1, and Clicar below needs the box to be there.
        Navegador.Exec("Update OpcoesFiltrosLinhasValores Set PesquisarCampo=0 Where Filtro=120")
        Dim N As Navegador = Navegador.Entrar(Pagina)
        ' A is passed as text, so a value that is not a year, such as "abc", can be sent too.
        N.Clicar("Pesquisar3", "txtFiltroValor1", A)
        Return N
    End Function

    ''' <summary>The HTML of the row of grid Grelha that has a cell reading Texto.</summary>
    Private Shared Function Linha(ByVal N As Navegador, ByVal Grelha As String, ByVal Texto As String) As String
        ' Scans the rows in document order and returns the first one that has any cell whose full
        ' text equals Texto. "Quotas" therefore does not match "Quotas - Administrador". Only rows
        ' written as a bare <tr> are seen, and rows made only of <th> cells never match.
        For Each L As Match In Regex.Matches(Tabela(N, Grelha), "<tr>(.*?)</tr>", RegexOptions.Singleline)
            For Each C As Match In Regex.Matches(L.Groups(1).Value, "<td[^>]*>(.*?)</td>", RegexOptions.Singleline)
                ' The row comes back entity-decoded, so NaLinha and Comando can match quotes and
                ' currency signs as plain characters.
                If TextoDe(C.Groups(1).Value) = Texto Then Return WebUtility.HtmlDecode(L.Groups(1).Value)
            Next
        Next
        ' Fails the test with a clear message, rather than letting the callers work on an empty
        ' string.
        Throw New Xunit.Sdk.XunitException("No row '" & Texto & "' in " & Grelha)
    End Function

    Private Shared Function Tabela(ByVal N As Navegador, ByVal Grelha As String) As String
        ' Lazy match from the grid's id to the first closing table tag. It is empty when the grid
        ' is absent, and then Linha throws.
        Return Regex.Match(N.Pagina, "id=""" & Grelha & """.*?</table>", RegexOptions.Singleline).Value
    End Function

    Private Shared Function TextoDe(ByVal Html As String) As String
        ' Tags are stripped before entities are decoded, so an encoded "&lt;" in a cell's text
        ' survives as "<" and is not removed as a tag. Example: "<span>100,00 &#8364;</span>"
        ' becomes "100,00 €".
        Return WebUtility.HtmlDecode(Regex.Replace(Html, "<[^>]*>", "")).Trim()
    End Function

    ''' <summary>The cells' texts of the row of Grelha that has a cell reading Texto.</summary>
    Private Shared Function Celulas(ByVal N As Navegador, ByVal Grelha As String, ByVal Texto As String) As String()
        Dim Textos As New List(Of String)
        ' Empty cells are kept, so each index lines up with its grid column. In the report grid,
        ' index 3 holds expenses and index 4 holds income.
        For Each C As Match In Regex.Matches(Linha(N, Grelha, Texto), "<td[^>]*>(.*?)</td>", RegexOptions.Singleline)
            Textos.Add(TextoDe(C.Groups(1).Value))
        Next
        Return Textos.ToArray()
    End Function

    ''' <summary>The full name of control Id (a button or link) in the row of Grelha that reads Texto.</summary>
    Private Shared Function NaLinha(ByVal N As Navegador, ByVal Grelha As String, ByVal Texto As String, ByVal Id As String) As String
        ' Takes the full control name, with its container prefixes, from either a name attribute
        ' or the first __doPostBack argument ending in "$" & Id. It returns an empty string when
        ' neither is found.
        Return Regex.Match(Linha(N, Grelha, Texto), "(?:name=""|__doPostBack\(')([^""']*\$" & Id & ")[""']").Groups(1).Value
    End Function

    ''' <summary>Fires the grid command (Select, Delete) of the row of Grelha that reads Texto.</summary>
    Private Shared Function Comando(ByVal N As Navegador, ByVal Grelha As String, ByVal Texto As String, ByVal Nome As String) As String
        ' Copies the grid's own command argument for that row, for example "Select$3", so the row
        ' index always comes from the rendered page. The post then targets the grid, the way a
        ' GridView command link does.
        Dim Argumento As String = Regex.Match(Linha(N, Grelha, Texto), "__doPostBack\('" & Grelha & "','(" & Nome & "\$\d+)'\)").Groups(1).Value
        Return N.Enviar(Grelha, Nothing, Argumento)
    End Function

    ''' <summary>The filter's lines as "Contador Condicao Valor;" in order.</summary>
    Private Shared Function Linhas(ByVal Filtro As Integer) As String
        Dim Texto As String = ""
        ' Ordering by Contador lets a test check values and renumbering in one string, for example
        ' "1 5 2030;2 1 ?;".
        For Each L As DataRow In LigacaoFastOLEDB.FastExecReader("Select Contador, Condicao, Valor From OpcoesFiltrosLinhas Where Filtro=" & Filtro & " Order By Contador").Rows
            Texto &= L(0) & " " & L(1) & " " & L(2) & ";"
        Next
        Return Texto
    End Function

    Private Shared Function Mensagem(ByVal N As Navegador) As String
        ' The regex is not Singleline, so only a message on one line is read. A missing or empty
        ' label gives "".
        Return TextoDe(Regex.Match(N.Pagina, "id=""lblMsg""[^>]*>(.*?)</span>").Groups(1).Value)
    End Function

    Private Shared Function Campo(ByVal N As Navegador, ByVal Id As String) As String
        ' Finds the input by its exact name, then reads its value attribute. A missing input or a
        ' missing value gives "".
        Return WebUtility.HtmlDecode(Regex.Match(Regex.Match(N.Pagina, "<input[^>]*name=""" & Id & """[^>]*>").Value, "value=""([^""]*)""").Groups(1).Value)
    End Function

    <Fact>
    Public Sub Relatorio_DoAno_MostraReceitasDespesasTotaisPrazosPrevisaoEPagamentos()
        Ano(2071)
        ' Year 2071 gets actual (type 11) income for owner 1 and actual cleaning expense, forecast
        ' (type 10) cleaning income and expense, and type-10 entries for insurance and the term
        ' deposit.
        Movimento(True, 11, "RAQ", "2071-03-01", 100, 1)
        Movimento(False, 11, "RAL", "2071-03-02", 40)
        Movimento(True, 10, "RAL", "2071-04-01", 300)
        Movimento(False, 10, "RAL", "2071-04-02", 250)
        Movimento(True, 10, "RAS", "2071-05-01", 1200)
        Movimento(True, 10, "RAD", "2071-06-01", 5000)

        Dim N As Navegador = Abrir("2071")

        Assert.Equal("", Mensagem(N))
        Assert.Contains(">2071</span>", N.Pagina)
        ' The forecast year shown is the report year plus one.
        Assert.Contains("id=""lblAnoPrevisao"">2072</span>", N.Pagina)
        ' Employee 1's row label pairs the item description with a name, and income sits in the
        ' last cell.
        Assert.Equal({"", "Quotas - Administrador", "", "", "100,00 €"}, Celulas(N, "grdDadosRelatorio", "Quotas - Administrador"))
        Assert.Equal({"", "Limpeza", "", "40,00 €", ""}, Celulas(N, "grdDadosRelatorio", "Limpeza"))
        ' The totals count only type-11 movements: 40 of expense and 100 of income.
        Assert.Equal({"", "", "Totais:", "40,00 €", "100,00 €"}, Celulas(N, "grdDadosRelatorio", "Totais:"))
        Assert.Equal("5000,00 €", Celulas(N, "grdDadosContaPrazo", "Prazo")(2))
        ' Forecast totals are 250 and 300. The type-10 insurance (1200) and term deposit (5000)
        ' entries are left out of them and appear in their own grids.
        Assert.Equal({"250,00 €", "300,00 €"}, Celulas(N, "grdDadosPrevisao", "Totais:").Skip(3).Take(2))
        ' The Totais row must be the last row of the forecast grid.
        Assert.Contains("Totais:", Regex.Matches(Tabela(N, "grdDadosPrevisao"), "<tr>.*?</tr>", RegexOptions.Singleline).Cast(Of Match)().Last().Value)
        ' The payments row shows the 1200 and, after it, 600, which is half of that amount.
        Assert.Equal({"Seguro", "1200,00 €", "600,00 €"}, Celulas(N, "grdDadosPagamentos", "Seguro").Skip(1).Take(3))
    End Sub

    <Fact>
    Public Sub Relatorio_PrimeiraVezSemAno_AbreSemErro()
        ' Removing the stored filter values makes the next opening behave as a first visit with no
        ' year.
        Navegador.Exec("Delete From OpcoesFiltrosLinhasValores Where Filtro=120")
        Dim N As Navegador = Navegador.Entrar(Pagina)

        Assert.Equal("", Mensagem(N))
        Assert.Contains("name=""txtFiltroValor1""", N.Pagina)
        ' With no year given, the forecast year label renders empty rather than failing.
        Assert.Contains("id=""lblAnoPrevisao""></span>", N.Pagina)
    End Sub

    <Fact>
    Public Sub Relatorio_AnoQueNaoEAno_MostraErro()
        ' A non-numeric year must produce a message starting with "Erro:".
        Dim N As Navegador = Abrir("abc")

        Assert.StartsWith("Erro:", Mensagem(N))
    End Sub

    <Fact>
    Public Sub Inserir_DespesaReceitaComCondominoEPrevisao_ESemDataNada()
        Ano(2072)
        Movimento(True, 10, "RAL", "2072-04-01", 300)
        Dim N As Navegador = Abrir("2072")
        N.Clicar("lnkInserir")
        ' The date is typed as dd-mm-yyyy and the amount with a comma. The insert is stored as a
        ' type-11 exit of 12.5.
        N.Clicar("btnNovoRegisto", "txtData", "15-07-2072", "cboCodigoMaterialDescricao", "RAL", "txtDespesa", "12,50")

        Assert.Equal(12.5, Soma(False, 11, "RAL", 2072))
        Assert.Equal("12,50 €", Celulas(N, "grdDadosRelatorio", "Limpeza")(3))

        ' Evento:=True posts the item list's change event. For RAQ the owner list appears.
        N.Enviar("cboCodigoMaterialDescricao", New Dictionary(Of String, String) From {{"cboCodigoMaterialDescricao", "RAQ"}}, Evento:=True)
        Assert.Contains("name=""cboNumeroEmpregado""", N.Pagina)
        ' The expense box is cleared so that this insert is read as income. The income is stored
        ' with owner 1.
        N.Clicar("btnNovoRegisto", "txtData", "16-07-2072", "txtDespesa", "", "txtReceita", "80", "cboNumeroEmpregado", "1")

        Assert.Equal(80, Soma(True, 11, "RAQ", 2072))
        Assert.Equal("80,00 €", Celulas(N, "grdDadosRelatorio", "Quotas - Administrador")(4))

        ' With no date, nothing is saved, so the income sum stays at 80.
        N.Clicar("btnNovoRegisto", "txtData", "", "txtReceita", "99")
        Assert.Equal(80, Soma(True, 11, "RAQ", 2072))

        ' A forecast movement (type 10): inserted from the edit panel opened on the forecast grid.
        Comando(N, "grdDadosPrevisao", "Limpeza", "Select")
        ' After Select on the forecast grid, the same insert button writes type 10 instead of type
        ' 11.
        N.Clicar("btnNovoRegisto", "txtData", "10-10-2072", "cboCodigoMaterialDescricao", "RAQ", "txtReceita", "70")
        Assert.Equal(70, Soma(True, 10, "RAQ", 2072))
        ' Forecast rows carry no owner name, so the label is just "Quotas".
        Assert.Equal("70,00 €", Celulas(N, "grdDadosPrevisao", "Quotas")(4))
    End Sub

    <Fact>
    Public Sub Inserir_MaterialSemTipo_OcultaOCondominoEGrava()
        Ano(2085)
        ' RAN is created with no CodigoTipo. It is deleted first so that the test can run again.
        Navegador.Exec("Delete From MeiosMateriais Where CodigoMaterial='RAN'", "Insert Into MeiosMateriais(CodigoMaterial, Descricao) Values('RAN', 'Sem tipo')")
        Dim N As Navegador = Abrir("2085")
        N.Clicar("lnkInserir")
        N.Enviar("cboCodigoMaterialDescricao", New Dictionary(Of String, String) From {{"cboCodigoMaterialDescricao", "RAQ"}}, Evento:=True)
        Assert.Contains("name=""cboNumeroEmpregado""", N.Pagina)
        ' Switching to the item without a type must hide the owner list that RAQ had shown.
        N.Enviar("cboCodigoMaterialDescricao", New Dictionary(Of String, String) From {{"cboCodigoMaterialDescricao", "RAN"}}, Evento:=True)
        Assert.DoesNotContain("name=""cboNumeroEmpregado""", N.Pagina)
        ' Even without an owner list, the income is saved as a type-11 entry.
        N.Clicar("btnNovoRegisto", "txtData", "15-07-2085", "txtReceita", "5")
        Assert.Equal(5, Soma(True, 11, "RAN", 2085))
    End Sub

    <Fact>
    Public Sub Alterar_ValorEmCadaGrelha_PeloPainelDeEdicao()
        Ano(2073)
        Movimento(True, 11, "RAQ", "2073-03-01", 100, 1)
        Movimento(True, 10, "RAL", "2073-04-01", 300)
        Movimento(True, 10, "RAS", "2073-05-01", 1200)
        Movimento(True, 10, "RAD", "2073-06-01", 5000)
        Dim N As Navegador = Abrir("2073")

        ' Report grid: the amount comes without the currency symbol, and the grid is reloaded.
        N.Clicar(NaLinha(N, "grdDadosRelatorio", "Quotas - Administrador", "btnEditarMovimento"))
        ' The edit panel shows the amount without the € sign, and the date in dd-mm-yyyy form even
        ' though it is stored as 2073-03-01.
        Assert.Equal("100,00", Campo(N, "txtReceita"))
        Assert.Equal("01-03-2073", Campo(N, "txtData"))
        N.Clicar("btnAlterarRegisto", "txtReceita", "150,00")
        Assert.Equal(150, Soma(True, 11, "RAQ", 2073))
        Assert.Equal("150,00 €", Celulas(N, "grdDadosRelatorio", "Quotas - Administrador")(4))

        ' The edit panel's grid.
        N.Enviar(NaLinha(N, "grdDadosEdit", "Quotas - Administrador", "lnkSeleccionar"), Nothing, "")
        Assert.Equal("150,00", Campo(N, "txtReceita"))
        N.Clicar("btnAlterarRegisto", "txtReceita", "175,00")
        Assert.Equal(175, Soma(True, 11, "RAQ", 2073))
        ' Both cells 4 and 5 of the edit-grid row show the new amount.
        Assert.Equal({"175,00 €", "175,00 €"}, Celulas(N, "grdDadosEdit", "Quotas - Administrador").Skip(4).Take(2))

        ' Forecast, term deposits, payments.
        Comando(N, "grdDadosPrevisao", "Limpeza", "Select")
        ' Selecting a forecast row loads its amount into the same txtReceita box.
        Assert.Equal("300,00", Campo(N, "txtReceita"))
        N.Clicar("btnAlterarRegisto", "txtReceita", "320,00")
        Assert.Equal(320, Soma(True, 10, "RAL", 2073))
        Assert.Equal("320,00 €", Celulas(N, "grdDadosPrevisao", "Limpeza")(4))

        Comando(N, "grdDadosContaPrazo", "Prazo", "Select")
        ' The term deposit is changed through the same panel and saved under type 10.
        N.Clicar("btnAlterarRegisto", "txtReceita", "5100,00")
        Assert.Equal(5100, Soma(True, 10, "RAD", 2073))

        N.Clicar(NaLinha(N, "grdDadosPagamentos", "Seguro", "btnPagamentosEditarMovimento"))
        ' Payment rows use their own box, txtPagamentosAnual.
        Assert.Equal("1200,00", Campo(N, "txtPagamentosAnual"))
        N.Clicar("btnAlterarRegisto", "txtPagamentosAnual", "1300,00")
        Assert.Equal(1300, Soma(True, 10, "RAS", 2073))
        ' The half-value cell follows the change: 1300 gives 650.
        Assert.Equal({"1300,00 €", "650,00 €"}, Celulas(N, "grdDadosPagamentos", "Seguro").Skip(2).Take(2))
    End Sub

    <Fact>
    Public Sub Alterar_NaGrelhaDeEdicao_MantemOCondomino()
        Ano(2084)
        ' A fresh owner 8684 is created so that the row label "Quotas - Condomino 8684" is
        ' predictable.
        Navegador.Exec("Delete From Pessoal Where NumeroEmpregado=8684", "Insert Into Pessoal(NumeroEmpregado, Nome) Values(8684, 'Condomino 8684')")
        Movimento(True, 11, "RAQ", "2084-03-01", 100, 8684)
        Movimento(True, 11, "RAL", "2084-04-01", 30)
        Dim N As Navegador = Abrir("2084")

        ' Opened on a row without an owner, the owners' list stays hidden.
        N.Clicar(NaLinha(N, "grdDadosRelatorio", "Limpeza", "btnEditarMovimento"))
        ' The owner-linked row is selected while the panel was opened on a row without an owner.
        N.Enviar(NaLinha(N, "grdDadosEdit", "Quotas - Condomino 8684", "lnkSeleccionar"), Nothing, "")
        N.Clicar("btnAlterarRegisto", "txtReceita", "110,00")

        Assert.Equal(110, Soma(True, 11, "RAQ", 2084))
        ' Only this header carries that date, because Ano(2084) cleared the year, so the scalar
        ' reads its owner. Saving must keep 8684.
        Assert.Equal(8684, Ler("Select NumeroEmpregado From MeiosMateriaisEntradas Where Data='2084-03-01'"))
        Assert.Equal("110,00 €", Celulas(N, "grdDadosRelatorio", "Quotas - Condomino 8684")(4))
    End Sub

    <Fact>
    Public Sub Eliminar_LinhaDoRelatorio_ComDoisCliques_ERecusadoEmMesFechado()
        Ano(2074)
        Movimento(True, 11, "RAQ", "2074-03-01", 100)
        Movimento(False, 11, "RAL", "2074-03-02", 40)
        Dim N As Navegador = Abrir("2074")

        ' The first click only arms the deletion: the message asks for a second click and the 40
        ' is still there.
        N.Clicar(NaLinha(N, "grdDadosRelatorio", "Limpeza", "btnEliminarMovimento"))
        Assert.Equal("Voltar a clicar para confirmar eliminação.", Mensagem(N))
        Assert.Equal(40, Soma(False, 11, "RAL", 2074))
        ' The second click deletes, and the Limpeza row disappears from the page.
        N.Clicar(NaLinha(N, "grdDadosRelatorio", "Limpeza", "btnEliminarMovimento"))
        Assert.Equal(0, Soma(False, 11, "RAL", 2074))
        Assert.DoesNotContain(">Limpeza<", N.Pagina)

        ' Closing the year's month makes the page refuse deletions. The second click must not get
        ' through either, so the 100 stays.
        Navegador.Exec("Update MesesAberturaFecho Set Situacao=2 Where Ano=2074")
        N.Clicar(NaLinha(N, "grdDadosRelatorio", "Quotas", "btnEliminarMovimento"))
        Assert.Contains("fechado", Mensagem(N))
        N.Clicar(NaLinha(N, "grdDadosRelatorio", "Quotas", "btnEliminarMovimento"))
        Assert.Equal(100, Soma(True, 11, "RAQ", 2074))
    End Sub

    <Fact>
    Public Sub Eliminar_NasGrelhasDePrevisaoPrazoEPagamentos()
        Ano(2079)
        Movimento(False, 10, "RAL", "2079-04-02", 250)
        Movimento(True, 10, "RAD", "2079-06-01", 5000)
        Movimento(True, 10, "RAS", "2079-05-01", 1200)
        Dim N As Navegador = Abrir("2079")

        ' Grid Delete commands also need two posts, as the report buttons do.
        Comando(N, "grdDadosPrevisao", "Limpeza", "Delete")
        Comando(N, "grdDadosPrevisao", "Limpeza", "Delete")
        Assert.Equal(0, Soma(False, 10, "RAL", 2079))

        Comando(N, "grdDadosContaPrazo", "Prazo", "Delete")
        Comando(N, "grdDadosContaPrazo", "Prazo", "Delete")
        Assert.Equal(0, Soma(True, 10, "RAD", 2079))

        ' The payments grid's own button reads its own cells (item in 4, date in 5).
        N.Clicar(NaLinha(N, "grdDadosPagamentos", "Seguro", "btnPagamentosEliminarMovimento"))
        Assert.Equal(1200, Soma(True, 10, "RAS", 2079))
        N.Clicar(NaLinha(N, "grdDadosPagamentos", "Seguro", "btnPagamentosEliminarMovimento"))
        Assert.Equal(0, Soma(True, 10, "RAS", 2079))
        ' A completed deletion leaves no message.
        Assert.Equal("", Mensagem(N))
    End Sub

    <Fact>
    Public Sub Eliminar_NaGrelhaDeEdicao_ApagaOMovimentoDaLinha()
        Ano(2080)
        Movimento(True, 11, "RAQ", "2080-03-01", 100)
        Movimento(True, 11, "RAL", "2080-03-01", 30)
        Dim N As Navegador = Abrir("2080")
        N.Clicar(NaLinha(N, "grdDadosRelatorio", "Quotas", "btnEditarMovimento"))

        ' Two posts delete only the Limpeza row's movement. The Quotas movement on the same date
        ' survives.
        N.Enviar(NaLinha(N, "grdDadosEdit", "Limpeza", "lnkEliminar"), Nothing, "")
        N.Enviar(NaLinha(N, "grdDadosEdit", "Limpeza", "lnkEliminar"), Nothing, "")

        Assert.Equal(0, Soma(True, 11, "RAL", 2080))
        Assert.Equal(100, Soma(True, 11, "RAQ", 2080))
    End Sub

    <Fact>
    Public Sub Eliminar_DespesaNaGrelhaDeEdicao_NaoApagaAReceitaDoMesmoDia()
        Ano(2082)
        Movimento(True, 10, "RAL", "2082-04-01", 300)
        Movimento(False, 10, "RAL", "2082-04-01", 250)
        Dim N As Navegador = Abrir("2082")
        ' The row is found by its amount cell, because income and expense of the same item share
        ' the same date.
        Comando(N, "grdDadosPrevisao", "250,00 €", "Select")

        N.Enviar(NaLinha(N, "grdDadosEdit", "250,00 €", "lnkEliminar"), Nothing, "")
        N.Enviar(NaLinha(N, "grdDadosEdit", "250,00 €", "lnkEliminar"), Nothing, "")

        ' Deleting the expense must leave the income of the same day, 300, untouched.
        Assert.Equal(0, Soma(False, 10, "RAL", 2082))
        Assert.Equal(300, Soma(True, 10, "RAL", 2082))
    End Sub

    <Fact>
    Public Sub Abrir_CriaOsTiposDeMovimentoUmaSoVez()
        ' Opening the page twice must still leave exactly one row each for movement types 10 and
        ' 11, in both type tables.
        Abrir("2071")
        Abrir("2071")

        Assert.Equal(2, Ler("Select Count(*) From FixaMeiosMateriaisEntradasTipos Where TipoEntrada In (10, 11)"))
        ' The exit types must also be marked active (-1).
        Assert.Equal(2, Ler("Select Count(*) From FixaMeiosMateriaisSaidasTipos Where TipoSaida In (10, 11) And Activo=-1"))
    End Sub

    <Fact>
    Public Sub Importar_PrevisaoDoAnoAnterior_UmaSoVez()
        Ano(2075)
        ' Ano(2076) clears the target year, so the sums below count only what was imported.
        Ano(2076)
        Movimento(True, 10, "RAL", "2075-04-01", 300)
        Movimento(True, 10, "RAQ", "2075-04-01", 200)
        Movimento(False, 10, "RAL", "2075-04-02", 250)
        Movimento(False, 10, "RAQ", "2075-04-02", 150)
        Movimento(True, 10, "RAS", "2075-05-01", 1200)
        Movimento(True, 10, "RAD", "2075-06-01", 5000)
        Dim N As Navegador = Abrir("2076")

        N.Clicar("btnImportarPrevisao")
        ' The second click must not import again: each sum equals its 2075 source, not double it.
        N.Clicar("btnImportarPrevisao")

        ' One movement number per step, its items' lines under one header.
        Assert.Equal({300.0, 200.0, 250.0, 150.0, 1200.0, 5000.0}, {Soma(True, 10, "RAL", 2076), Soma(True, 10, "RAQ", 2076), Soma(False, 10, "RAL", 2076), Soma(False, 10, "RAQ", 2076), Soma(True, 10, "RAS", 2076), Soma(True, 10, "RAD", 2076)})
        ' The forecast totals are 250+150=400 for expenses and 300+200=500 for income.
        Assert.Equal({"400,00 €", "500,00 €"}, Celulas(N, "grdDadosPrevisao", "Totais:").Skip(3).Take(2))
        Assert.Equal("1200,00 €", Celulas(N, "grdDadosPagamentos", "Seguro")(2))
        Assert.Equal("5000,00 €", Celulas(N, "grdDadosContaPrazo", "Prazo")(2))
    End Sub

    <Fact>
    Public Sub Filtros_CriarLinhasOrdenarActivarRenomearEApagar()
        ' Filter lines are deleted before their filters, and only those named 'Teste RA…'.
        Navegador.Exec("Delete From OpcoesFiltrosLinhas Where Filtro In (Select Filtro From OpcoesFiltros Where Descricao Like 'Teste RA%')",
             "Delete From OpcoesFiltros Where Descricao Like 'Teste RA%'")
        Dim N As Navegador = Navegador.Entrar(Pagina)
        N.Clicar("btnTabelasAuxiliares")
        ' An empty description is refused with a message.
        N.Clicar("btnTabelaAuxiliarNovoFiltro", "txtDescricaoTabelaAuxiliar", "")
        Assert.Equal("É necessário indicar uma descrição.", Mensagem(N))
        N.Clicar("btnTabelaAuxiliarNovoFiltro", "txtDescricaoTabelaAuxiliar", "Teste RA")
        ' Ler returns 0 when no filter was created, which the next assert catches.
        Dim Filtro As Integer = CInt(Ler("Select Filtro From OpcoesFiltros Where Descricao='Teste RA' And Opcao=120"))
        Assert.NotEqual(0, Filtro)

        Comando(N, "grdDadosOpcoesFiltros", "Teste RA", "Select")
        ' Each new line takes the next Contador, 1 and then 2, in the order the lines are added.
        N.Clicar("btnNovoCampo", "cboCamposOpcoesFiltros", "Ano", "cboOperadores", "5", "txtValorOpcoesFiltros", "2030", "cboCondicao", "")
        N.Clicar("btnNovoCampo", "cboCamposOpcoesFiltros", "Ano", "cboOperadores", "1", "txtValorOpcoesFiltros", "?", "cboCondicao", "")
        Assert.Equal("1 5 2030;2 1 ?;", Linhas(Filtro))

        ' The grid's drop-downs show each line's operator, and changing one saves it.
        Dim Operador As String = NaLinha(N, "grdDadosOpcoesFiltrosCampos", "2", "DropOperacao")
        Assert.Matches("selected=""selected"" value=""1""", Regex.Match(N.Pagina, "name=""" & Regex.Escape(Operador) & """.*?</select>", RegexOptions.Singleline).Value)
        ' Changing the drop-down saves the operator at once, without an edit button.
        N.Enviar(Operador, New Dictionary(Of String, String) From {{Operador, "6"}}, Evento:=True)
        Assert.Equal("1 5 2030;2 6 ?;", Linhas(Filtro))

        ' Edit line 2 and move it to the top.
        Comando(N, "grdDadosOpcoesFiltrosCampos", "2", "Select")
        N.Clicar("btnAlterarCampo", "txtValorOpcoesFiltros", "2031", "txtContador", "1")
        Assert.Equal("1 6 2031;2 5 2030;", Linhas(Filtro))

        ' Row "2" is now the 2030 line, so this deletes that line.
        Comando(N, "grdDadosOpcoesFiltrosCampos", "2", "Delete")
        Assert.Equal("1 6 2031;", Linhas(Filtro))

        N.Clicar("btnTabelaAuxiliarAlterarFiltro", "txtDescricaoTabelaAuxiliar", "Teste RA 2")
        ' Renaming keeps the same Filtro number.
        Assert.Equal(Filtro, CInt(Ler("Select Filtro From OpcoesFiltros Where Descricao='Teste RA 2'")))

        Dim Activo As String = NaLinha(N, "grdDadosOpcoesFiltros", "Teste RA 2", "chkFiltroActivo")
        Assert.Contains("checked", Regex.Match(N.Pagina, "<input[^>]*name=""" & Regex.Escape(Activo) & """[^>]*>").Value)
        ' A browser leaves an unticked box out of the form, so the checked attribute is removed
        ' from the page before posting. The post then saves Web=0.
        N.Pagina = Regex.Replace(N.Pagina, "(<input[^>]*name=""" & Regex.Escape(Activo) & """[^>]*)checked=""checked""", "$1")
        N.Enviar(Activo, Nothing, Evento:=True)
        Assert.Equal(0, Ler("Select Web From OpcoesFiltros Where Filtro=" & Filtro))
        ' Posting "on" ticks the box again and saves -1.
        N.Enviar(Activo, New Dictionary(Of String, String) From {{Activo, "on"}}, Evento:=True)
        Assert.Equal(-1, Ler("Select Web From OpcoesFiltros Where Filtro=" & Filtro))

        Comando(N, "grdDadosOpcoesFiltros", "Teste RA 2", "Delete")
        ' Deleting the filter must also remove its lines.
        Assert.Equal(0, Ler("Select Count(*) From OpcoesFiltros Where Filtro=" & Filtro))
        Assert.Equal(0, Ler("Select Count(*) From OpcoesFiltrosLinhas Where Filtro=" & Filtro))
    End Sub

    <Fact>
    Public Sub ListaDePesquisa_DoCampo_MostraEscolheEOculta()
        Ano(2077)
        Ano(2083)
        ' Year 2083 is opened first; 2077 holds the expense that the list choice must bring up.
        Movimento(False, 11, "RAL", "2077-03-02", 45)
        Dim N As Navegador = Abrir("2083")

        ' Field 1 switches to a value list. The choice is stored for employee 1 as
        ' PesquisarCampo=-1.
        N.Clicar("btnPesquisarCampo1")
        Assert.Contains("name=""cboCampo1""", N.Pagina)
        Assert.DoesNotContain("name=""txtFiltroValor1""", N.Pagina)
        Assert.Equal(-1, Ler("Select PesquisarCampo From OpcoesFiltrosLinhasValores Where Filtro=120 And Contador=1 And NumeroEmpregado=1"))

        ' Picking 2077 from the list reloads the report for that year.
        N.Enviar("cboCampo1", New Dictionary(Of String, String) From {{"cboCampo1", "2077"}}, Evento:=True)
        Assert.Contains("id=""lblAnoRelatorio"">2077</span>", N.Pagina)
        Assert.Equal("45,00 €", Celulas(N, "grdDadosRelatorio", "Limpeza")(3))

        ' Hiding the list brings the typed box back and stores 0.
        N.Clicar("btnOcultarPesquisarCampo1")
        Assert.Contains("name=""txtFiltroValor1""", N.Pagina)
        Assert.Equal(0, Ler("Select PesquisarCampo From OpcoesFiltrosLinhasValores Where Filtro=120 And Contador=1 And NumeroEmpregado=1"))
    End Sub

    <Fact>
    Public Sub Imprimir_AbreAPaginaDeImpressaoComTituloELinhas()
        Ano(2078)
        Movimento(False, 11, "RAL", "2078-03-02", 45)
        Dim N As Navegador = Abrir("2078")

        ' Printing moves to a separate report page that carries the title and the grid rows.
        N.Clicar("btnImprimir")

        Assert.EndsWith("/Condominios/relatorios/rptRelatorioAnual.aspx", N.Url)
        Assert.Contains(">Documentos</span>", N.Pagina)
        Assert.Contains(">Limpeza</td>", N.Pagina)
        Assert.Contains(">Totais:</td>", N.Pagina)
    End Sub

    <Fact>
    Public Sub Pdf_DaAtaDoMovimento_EnviaOFicheiro()
        Ano(2081)
        Movimento(True, 11, "RAQ", "2081-03-01", 100)
        ' An object of TipoObjecto 4 is added only if none exists, so the insert below always has
        ' at least one object.
        If Ler("Select Count(*) From Objectos Where TipoObjecto=4") = 0 Then Navegador.Exec("Insert Into Objectos(IdObjecto, TipoObjecto, Numero, Descricao) Values(9081, 4, 1, 'Ata')")
        ' The document is dated the same day as the RAQ movement, and that date is the only link
        ' this test sets between them.
        Navegador.Exec("Delete From ObjectosImagens Where Data='2081-03-01'",
             "Insert Into ObjectosImagens(IdObjecto, NumeroEmpregado, Indice, Data, Descricao) Select IdObjecto, 1, 1, '2081-03-01', 'ata.pdf' From Objectos Where TipoObjecto=4")
        ' convert_to stores the text as UTF8 bytes, so the response body can be compared as a
        ' string.
        Navegador.Exec("Update ObjectosImagens Set ObjectoStream=convert_to('%PDF-1.4 ata', 'UTF8') Where Data='2081-03-01'")
        Dim N As Navegador = Abrir("2081")
        N.Clicar(NaLinha(N, "grdDadosRelatorio", "Quotas", "btnEditarMovimento"))

        N.Clicar(NaLinha(N, "grdDadosEdit", "Quotas", "btnPdfAta"))

        ' The button must return the stored bytes unchanged, as a PDF response.
        Assert.Equal("application/pdf", N.Tipo)
        Assert.Equal("%PDF-1.4 ata", N.Pagina)
    End Sub

End Class
