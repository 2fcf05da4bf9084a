' The per-employee punch report (/relatorios/rptPontoEmpPagina.aspx): printed from the punches page
' through the running site, then the rules of its grid formatting and of its query. Test rows use
' employee and filter numbers 8501..8513 and days of November 2032.
Imports System.Collections.Generic
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports System.Threading
Imports System.Web.UI.WebControls
Imports LordaVex.DAL.OLEDB

''' <summary>
''' The tests share the employee, filter and lookup rows numbered 8501..8513 in the test database.
''' Each test that needs them deletes and reinserts its own rows first, so a run does not depend on
''' what an earlier run left behind.
''' </summary>
Public Class RptPontoEmpPaginaTests

    ''' <summary>Employees 8501..8513: Friday 5 punched 08:00 and 17:30 (8 hours worked, 30 minutes short, 1:30 of overtime of category 8501), Saturday 6 punched 09:00 (2:00 of absence C85).</summary>
    Private Shared Sub Empregados()
        ' The deletes run before the inserts so a rerun starts from the same rows. generate_series
        ' gives all 13 employees identical punches and hours. The 480-minute row is the 8 hours
        ' worked, the 30-minute row with Sinal -1 is the shortfall, the 90-minute row carries
        ' overtime category 8501, and the 120-minute row carries absence code 8501.
        Navegador.Exec("Delete From Ponto Where NumeroEmpregado Between 8501 And 8513", "Delete From Pessoal Where NumeroEmpregado Between 8501 And 8513",
             "Delete From HorasEmpregado Where NumeroEmpregado Between 8501 And 8513",
             "Insert Into Pessoal(NumeroEmpregado, Nome) Select n, 'Relatorio ' || n From generate_series(8501, 8513) As n",
             "Insert Into Ponto(NumeroEmpregado, Data, DataHoraHorario, OrdemEntradaDia, Anulado, Manual) Select n, '2032-11-05', '2032-11-05 08:00', 1, 0, 0 From generate_series(8501, 8513) As n",
             "Insert Into Ponto(NumeroEmpregado, Data, DataHoraHorario, OrdemEntradaDia, Anulado, Manual) Select n, '2032-11-05', '2032-11-05 17:30', 2, 0, 0 From generate_series(8501, 8513) As n",
             "Insert Into Ponto(NumeroEmpregado, Data, DataHoraHorario, OrdemEntradaDia, Anulado, Manual) Select n, '2032-11-06', '2032-11-06 09:00', 1, 0, 0 From generate_series(8501, 8513) As n",
             "Insert Into HorasEmpregado(NumeroEmpregado, Data, TipoHora, Minutos, Sinal, Horas) Select n, '2032-11-05', 0, 480, 1, '1900-01-01 08:00' From generate_series(8501, 8513) As n",
             "Insert Into HorasEmpregado(NumeroEmpregado, Data, TipoHora, Minutos, Sinal, Horas) Select n, '2032-11-05', 4, 30, -1, '1900-01-01 00:30' From generate_series(8501, 8513) As n",
             "Insert Into HorasEmpregado(NumeroEmpregado, Data, TipoHora, Minutos, Sinal, CodigoExtra, JustificacaoExtra) Select n, '2032-11-05', 2, 90, 1, 8501, 8501 From generate_series(8501, 8513) As n",
             "Insert Into HorasEmpregado(NumeroEmpregado, Data, TipoHora, Minutos, Sinal, CodigoFalta) Select n, '2032-11-06', 1, 120, 1, 8501 From generate_series(8501, 8513) As n")
        ' The lookup rows supply the column headers the first test expects: Escalao 8501 gives the
        ' header 'Extra 8501' and Faltas 8501 gives the abbreviation 'C85'.
        Navegador.Exec("Delete From EspecialidadesEscaloes Where Escalao=8501", "Insert Into EspecialidadesEscaloes(Escalao, Descricao) Values(8501, 'Extra 8501')",
             "Delete From JustificacaoExtras Where JustificacaoExtra=8501", "Insert Into JustificacaoExtras(JustificacaoExtra, Descricao, TipoHora, Activa, Valor) Values(8501, 'Urgente 8501', 2, -1, 1)",
             "Delete From Faltas Where CodigoFalta=8501", "Insert Into Faltas(CodigoFalta, Descricao, Abreviatura, TipoFalta) Values(8501, 'Consulta 8501', 'C85', 0)")
        ' Filter 8501 of the punches page (option 11): Data >= ? And Data <= ?.
        Navegador.Exec("Delete From OpcoesFiltros Where Filtro=8501", "Delete From OpcoesFiltrosLinhas Where Filtro=8501",
             "Insert Into OpcoesFiltros(Filtro, Descricao, Opcao, Web) Values(8501, 'Novembro 2032', 11, -1)",
             "Insert Into OpcoesFiltrosLinhas(Filtro, Contador, Opcao, Campo, Condicao, Valor, Conjuncao) Values(8501, 1, 11, 'Data', 5, '?', 1), (8501, 2, 11, 'Data', 6, '?', 1)")
        ' The OpcoesCampos row is inserted only when it is missing, so an existing definition is
        ' neither duplicated nor overwritten. Appending "" turns the scalar into a string for the
        ' comparison with "0".
        If LigacaoFastOLEDB.FastExecScalar("Select Count(*) From OpcoesCampos Where Opcao=11 And Campo='Data'") & "" = "0" Then
            Navegador.Exec("Insert Into OpcoesCampos(Opcao, Campo, Descricao, Tipo) Values(11, 'Data', 'Data', 2)")
        End If
    End Sub

    ''' <summary>The markup of section n of the report, up to the next one.</summary>
    Private Shared Function Seccao(ByVal Pagina As String, ByVal n As Integer) As String
        ' Singleline lets the lazy .*? cross line breaks, and the lookahead ends the match at the
        ' next section or at </form>. The closing quote after n keeps section 1 from matching
        ' pnlNumeroEmpregado10. When there is no match, the result is an empty string.
        Return Regex.Match(Pagina, "id=""pnlNumeroEmpregado" & n & """.*?(?=id=""pnlNumeroEmpregado|</form>)", RegexOptions.Singleline).Value
    End Function

    <Fact>
    Public Sub ImprimeUmaSeccaoPorEmpregadoDaListagemDePontos()
        Empregados()
        Dim N As Navegador = Navegador.Entrar("pontopessoal.aspx")
        ' Picking filter 8501 posts back, so the next step sees its two '?' date conditions.
        N.Enviar("txtFiltro", New Dictionary(Of String, String) From {{"txtFiltro", "8501"}}, Nothing, True)
        ' The two dates fill the filter's Data >= ? and Data <= ? conditions, so both test days
        ' are covered.
        N.Clicar("Pesquisar", "txtFiltroData1", "05-11-2032", "txtFiltroData2", "06-11-2032")
        N.Enviar("cboTipoMapa", New Dictionary(Of String, String) From {{"cboTipoMapa", "3"}}, Nothing, True)
        ' Printing leaves the punches page for the report, with the filter number in the query
        ' string.
        N.Clicar("btnImprimir")

        Assert.EndsWith("relatorios/rptPontoEmpPagina.aspx?Filtro=8501", N.Url)
        ' There is one section per employee, 8501 to 8513, so 13 panels.
        Assert.Equal(13, Regex.Matches(N.Pagina, "id=""pnlNumeroEmpregado\d+""").Count)
        For i As Integer = 1 To 13
            Dim S As String = Seccao(N.Pagina, i)
            ' The company header, then the employee's days.
            Assert.Contains("<span id=""lblCronos" & i & """>Cronos®</span>", S)
            Assert.Contains("<span id=""lblTitulo" & i & """>Registos de ponto</span>", S)
            ' Section i holds employee 8500 + i. For example, section 1 is employee 8501, so the
            ' sections follow employee order.
            Assert.Contains("<td>" & (8500 + i) & "</td><td>Relatorio " & (8500 + i) & "</td>", S)
            Assert.Matches("<th scope=""col"">Entrada</th><th scope=""col"">Saída</th>", S)
            Assert.Matches("<td>Sexta</td><td>05-11-2032</td><td>08:00</td><td>17:30</td>", S)
            ' Then the overtime of its category in green and the absence of its code in indian red.
            Assert.Matches("<th scope=""col"">Extra 8501</th><th scope=""col"">C85</th>", S)
            ' On Friday, the 480 worked minutes show as 08:00 and the 30-minute shortfall as a red
            ' -00:30. The 90 minutes of overtime show as a green 01:30. The absence cell is empty
            ' because the absence falls on Saturday.
            Assert.Matches("<td>08:00</td><td style=""color:Red;"">-00:30</td><td style=""color:Green;"">01:30</td><td style=""color:IndianRed;"">&nbsp;</td>", S)
            Assert.Matches("<td style=""color:Red;"">Sábado</td><td>06-11-2032</td><td>09:00</td>", S)
            Assert.Matches("<td style=""color:Green;"">&nbsp;</td><td style=""color:IndianRed;"">02:00</td>", S)
            ' The technical columns at the end of the listing are hidden.
            Assert.DoesNotContain(">NumeroEmpregado2<", S)
        Next
    End Sub

    ''' <summary>The page with its grid handler at hand, set up as Page_Load leaves it.</summary>
    Private Class Pagina
        Inherits relatorios_rptPontoEmpPagina

        ''' <summary>
        ''' The constructor fills in by hand the fields the grid handler reads. The optional
        ''' argument becomes the text of lblPeriodicidadeCompensacao, which the bank-of-hours test
        ''' varies.
        ''' </summary>
        Public Sub New(Optional ByVal PeriodicidadeCompensacao As String = "")
            Navegador.ConfiguracaoDoTeste()
            IndexNotas = 8
            IndexSaldoAcumuladoBH = 9
            IndexPenalizacaoBH = 7
            blnOcultarAcumuladoDiarioBH = True
            lblPeriodicidadeCompensacao = New Label() With {.Text = PeriodicidadeCompensacao}
        End Sub

        ''' <summary>A grid of the listing's layout through grdDados_RowData, a row per (Núm, Nome, Data, Feriado, Tipo, first punch).</summary>
        Public Function Grelha(ByVal ParamArray Linhas()() As Object) As GridView
            ' Columns 0..7 are the leading ones, so the first punch is at index 8. Total sits at 8
            ' + LermaxPontosDia, which the tests call intTotal.
            Dim Dados As New DataTable()
            For Each Coluna As String In New String() {"Núm", "Nome", "Centro Custo", "Oficina", "Horario", "Localizacao", "Dia", "Data"}
                ' Only Data is typed as Date, so the handler receives a real date to format as a
                ' weekday and dd-MM-yyyy.
                Dados.Columns.Add(Coluna, If(Coluna = "Data", GetType(Date), GetType(String)))
            Next
            Dim intPontos As Integer = LordaVex.Variaveis.LermaxPontosDia()
            For i As Integer = 1 To intPontos
                ' Punch columns are named with two digits: i = 3 gives "03" and i = 12 gives "12".
                Dados.Columns.Add(Right("0" & i, 2))
            Next
            ' The tail has 13 columns. The last seven, CentroCusto2 through Tipo, are the ones the
            ' header test expects hidden. Obs is 8th from the end and Saldo BH is 9th from the
            ' end, which is C.Count - 9 in the balance test.
            For Each Coluna As String In New String() {"Total", "Saldo", "E_Extra", "F_Falta", "Saldo BH", "Obs", "CentroCusto2", "Nome2", "DiadeSemana", "Feriado", "NumeroEmpregado2", "Data2", "Tipo"}
                Dados.Columns.Add(Coluna)
            Next
            For Each L As Object() In Linhas
                Dim Linha As DataRow = Dados.NewRow()
                ' Each test row sets only its employee, date, holiday flag, type and first punch,
                ' so the other punches stay DBNull.
                Linha("Núm") = L(0) : Linha("Nome") = L(1) : Linha("Data") = L(2) : Linha("Feriado") = L(3) : Linha("Tipo") = L(4)
                ' Every row gets the same totals: Total as a time, Saldo already signed, extras as
                ' the minute count "90", and absences as a time.
                Linha("01") = L(5) : Linha("Total") = "08:00:00" : Linha("Saldo") = "-00:30" : Linha("E_Extra") = "90" : Linha("F_Falta") = "01:00:00"
                Dados.Rows.Add(Linha)
            Next
            Dim G As New GridView()
            ' The handler is attached before DataBind, so it runs for the header row and for each
            ' data row.
            AddHandler G.RowDataBound, AddressOf grdDados_RowData
            G.DataSource = Dados
            G.DataBind()
            Return G
        End Function
    End Class

    Private Shared Function Texto(ByVal Celula As TableCell) As String
        ' Empty cells render as &nbsp;, so they are stripped before comparing with "".
        Return Celula.Text.Replace("&nbsp;", "")
    End Function

    <Fact>
    Public Sub OCabecalhoNomeiaAsPicagensEEscondeAsColunasTecnicas()
        ' A single row is enough to bind the header row.
        Dim G As GridView = New Pagina().Grelha(New Object() {"8501", "Ana", #11/5/2032#, "0", "0", "09:00"})
        Dim C As TableCellCollection = G.HeaderRow.Cells
        Assert.Equal("Entrada", C(8).Text)
        Assert.Equal("Saída", C(9).Text)
        ' Extra and Falta follow Total and Saldo, at intTotal + 2 and intTotal + 3.
        Dim intTotal As Integer = 8 + LordaVex.Variaveis.LermaxPontosDia()
        Assert.Equal("Extra", C(intTotal + 2).Text)
        Assert.Equal("Falta", C(intTotal + 3).Text)
        For i As Integer = 1 To 7
            Assert.False(C(C.Count - i).Visible)
        Next
        Assert.True(C(C.Count - 8).Visible)
    End Sub

    <Fact>
    Public Sub UmDiaFormataPicagensTotaisExtrasEFaltas()
        ' The assertions expect Portuguese day names and dd-MM-yyyy dates. The previous culture is
        ' restored in Finally so later tests on the same thread keep theirs.
        Dim Cultura As CultureInfo = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = New CultureInfo("pt-PT")
        Try
            Dim P As New Pagina()
            P.strHoraVazia = "--:--"
            ' Row 0 is a Saturday with a coded punch, row 1 is a Monday holiday with no punch, and
            ' row 2 is a plain Friday. All three rows have Tipo "1".
            Dim G As GridView = P.Grelha(New Object() {"8501", "Ana", #11/6/2032#, "0", "1", "08:051"},
                                         New Object() {"8501", "Ana", #11/8/2032#, "-1", "1", DBNull.Value},
                                         New Object() {"8501", "Ana", #11/5/2032#, "0", "1", "09:00"})
            Dim intTotal As Integer = 8 + LordaVex.Variaveis.LermaxPontosDia()
            Dim C As TableCellCollection = G.Rows(0).Cells
            Assert.Equal("Sábado", C(6).Text)
            Assert.Equal(Drawing.Color.Red, C(6).ForeColor)
            Assert.Equal("06-11-2032", C(7).Text)
            ' The punch loses the colour code after HH:mm; an empty one shows strHoraVazia.
            Assert.Equal("08:05", C(8).Text)
            Assert.Equal("--:--", C(9).Text)
            ' The Total "08:00:00" is cut to HH:mm.
            Assert.Equal("08:00", C(intTotal).Text)
            Assert.Equal("-00:30", C(intTotal + 1).Text)
            Assert.Equal(Drawing.Color.Red, C(intTotal + 1).ForeColor)
            ' Extras in minutes and absences as a time become HH:mm, green and indian red.
            Assert.Equal("01:30", C(intTotal + 2).Text)
            Assert.Equal(Drawing.Color.Green, C(intTotal + 2).ForeColor)
            Assert.Equal("01:00", C(intTotal + 3).Text)
            Assert.Equal(Drawing.Color.IndianRed, C(intTotal + 3).ForeColor)
            ' A holiday (Feriado -1) on a Monday is red; a plain Friday is not.
            Assert.Equal("Segunda", G.Rows(1).Cells(6).Text)
            Assert.Equal(Drawing.Color.Red, G.Rows(1).Cells(6).ForeColor)
            Assert.Equal("Sexta", G.Rows(2).Cells(6).Text)
            Assert.True(G.Rows(2).Cells(6).ForeColor.IsEmpty)
        Finally
            Thread.CurrentThread.CurrentCulture = Cultura
        End Try
    End Sub

    <Fact>
    Public Sub UmTotalSoTemAsRegrasDeVisibilidade()
        Dim P As New Pagina()
        P.blnOcultarSaldo = True
        Dim G As GridView = P.Grelha(New Object() {"8501", "Ana", #11/6/2032#, "0", "2", "08:051"})
        Dim intTotal As Integer = 8 + LordaVex.Variaveis.LermaxPontosDia()
        Assert.Equal("", Texto(G.Rows(0).Cells(6)))
        Assert.Equal("08:051", G.Rows(0).Cells(8).Text)
        ' With blnOcultarSaldo set, the Saldo column at intTotal + 1 is hidden.
        Assert.False(G.Rows(0).Cells(intTotal + 1).Visible)
    End Sub

    <Fact>
    Public Sub UmEmpregadoNovoLeONomeEAsRepeticoesFicamEmBranco()
        ' The row's Nome is left empty, so the name shown must come from this Pessoal row.
        Navegador.Exec("Delete From Pessoal Where NumeroEmpregado=8501", "Insert Into Pessoal(NumeroEmpregado, Nome) Values(8501, 'Relatorio Nome')")
        Dim P As New Pagina()
        P.blnOcultarRepeticoes = True
        Dim G As GridView = P.Grelha(New Object() {"8501", "", #11/5/2032#, "0", "0", "09:00"},
                                     New Object() {"8501", "", #11/6/2032#, "0", "0", "09:00"})
        Assert.Equal("Relatorio Nome", G.Rows(0).Cells(1).Text)
        Assert.Equal("8501", G.Rows(0).Cells(0).Text)
        Assert.Equal("", G.Rows(1).Cells(0).Text)
        Assert.Equal("", G.Rows(1).Cells(1).Text)
    End Sub

    <Fact>
    Public Sub ALinhaSemEmpregadoMostraOSaldoDoBancoDeHoras()
        ' Balance of the period: +90 -30 minutes of daily balance, less 120 minutes of compensation absence (code 8501).
        Navegador.Exec("Delete From HorasEmpregado Where NumeroEmpregado=8501",
             "Insert Into HorasEmpregado(NumeroEmpregado, Data, TipoHora, Minutos, Sinal, CodigoFalta) Values(8501, '2032-11-02', 4, 90, 1, Null), (8501, '2032-11-03', 4, 30, -1, Null), (8501, '2032-11-04', 1, 120, 1, 8501), (8501, '2032-11-04', 1, 60, 1, 8502), (8501, '2032-11-09', 4, 600, 1, Null)")
        Dim P As New Pagina()
        ' Only absence code 8501 counts as compensation. The expected -01:00 also shows that the
        ' 60 minutes of code 8502 and the 9 November row are not counted.
        P.strCodigosFaltaCompensacao = "(8501)"
        P.dtDataInicioProcessamento = #11/1/2032#
        Dim G As GridView = P.Grelha(New Object() {"8501", "Ana", #11/5/2032#, "0", "0", "09:00"},
                                     New Object() {"", "", DBNull.Value, "0", "0", DBNull.Value})
        Dim C As TableCellCollection = G.Rows(1).Cells
        ' The balance is computed as +90 - 30 - 120 = -60 minutes, which shows as a red -01:00.
        Assert.Equal("-01:00", C(C.Count - 9).Text)
        Assert.Equal(Drawing.Color.Red, C(C.Count - 9).ForeColor)
        ' On a day's row the accumulated balance is left out.
        Assert.Equal("", G.Rows(0).Cells(C.Count - 9).Text)
        ' Compensated monthly, with no monthly maximum in a schedule: a positive balance (+90 -30, no absence of code 8599) is shown whole.
        P = New Pagina("1")
        P.strCodigosFaltaCompensacao = "(8599)"
        P.dtDataInicioProcessamento = #11/1/2032#
        G = P.Grelha(New Object() {"8501", "Ana", #11/5/2032#, "0", "0", "09:00"},
                     New Object() {"", "", DBNull.Value, "0", "0", DBNull.Value})
        ' With no absence of code 8599, only +90 - 30 = +60 minutes remain, shown as 01:00. C
        ' still comes from the first grid, which has the same column count.
        Assert.Equal("01:00", G.Rows(1).Cells(C.Count - 9).Text)
    End Sub

    <Fact>
    Public Sub ComExtrasEFaltasOcultosAsPicagensPerdemOCodigoDaCor()
        Dim P As New Pagina()
        P.blnOcultarExtrasFaltasWeb = True
        P.strHoraVazia = "--:--"
        ' The coded punch "08:051" is cut to 08:05 here too, and the empty second punch shows
        ' strHoraVazia.
        Dim G As GridView = P.Grelha(New Object() {"8501", "Ana", #11/6/2032#, "0", "1", "08:051"})
        Assert.Equal("08:05", G.Rows(0).Cells(8).Text)
        Assert.Equal("--:--", G.Rows(0).Cells(9).Text)
    End Sub

    <Theory>
    <InlineData("Select * From T Order By NumeroEmpregado2, Data2", 0, "Select * From (Select * From T) As PP Where NumeroEmpregado2=8501 Order By NumeroEmpregado2, Data2, Tipo")>
    <InlineData("Select * From T Order By [Núm], Data", 0, "Select * From (Select * From T) As PP Where NumeroEmpregado2=8501 Order By NumeroEmpregado2, Data2, Tipo")>
    <InlineData("Select * From T Order By qryPontoRefCruzada.NumeroEmpregado, qryPontoRefCruzada.Data", 2, "Select * From (Select * From T) As PP Where NumeroEmpregado2=8501 Order By NumeroEmpregado2, Semana, Data2, Tipo")>
    <InlineData("Select * From T Order By Nome", 0, "Select * From (Select * From T Order By Nome) As PP Where NumeroEmpregado2=8501 Order By NumeroEmpregado2, Data2, Tipo")>
    Public Sub ValidarstrSqlFiltraOEmpregadoEOrdenaDeNovo(ByVal Sql As String, ByVal Totais As Integer, ByVal Esperado As String)
        Dim P As New Pagina()
        P.intTotais = Totais
        ' As the cases show, ValidarstrSql wraps the query in the subselect PP and filters on the
        ' employee. It drops an inner Order By that sorts by the employee and date columns
        ' (NumeroEmpregado2/Data2, [Núm]/Data, or the qryPontoRefCruzada fields) but keeps an
        ' Order By Nome inside. It then sorts by employee, date and Tipo, and with intTotais 2 it
        ' inserts Semana before the date.
        Assert.Equal(Esperado, P.ValidarstrSql(Sql, 8501))
    End Sub

End Class
