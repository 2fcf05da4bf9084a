' Copies the previous year's aggregated movements into the year shown on the page as a forecast,
' then refreshes the report grid. The import button runs four independent passes: ordinary
' entries, exits, type 9 entries and type 10 entries. Each pass first probes the target year and
' copies from the source year only when that category is still empty there. A pass that copies
' draws one new movement number, writes one header per warehouse under it and one line per
' material and warehouse, all dated on the last day of the target period. The two paging handlers
' set the new page index and rebind through the page's loading routines.
Imports System.Drawing
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class RelatorioAnual
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Each pass has the same shape: a probe over the target period, a grouped query over the
    ''' source period that also groups by CodigoTipo, Armazem and the movement type, and an insert
    ''' loop. The passes filter on different tables or CodigoTipo sets, so one click can import one
    ''' category and skip another. Clicking again after an import copies nothing for a category as
    ''' long as its probe now finds lines in the target period.
    ''' </summary>
    Protected Sub btnImportarPrevisao_Click(ByVal sender As Object, ByVal e As ImageClickEventArgs) Handles btnImportarPrevisao.Click
        Dim Ligacao As New LordaVex.DAL.OLEDB.LigacaoOLEDB
        Dim dtEntradasCorrente As New DataTable
        Dim dtEntradasAnoAnterior As New DataTable
        Dim dtSaidasCorrente As New DataTable
        Dim dtSaidasAnoAnterior As New DataTable
        Dim dt As New DataTable
        Dim SqlPrevisaoCorrente As String
        Dim SqlPrevisaoAnoAnterior As String
        Dim SqlPrestacaoServicoCorrente As String
        Dim SqlPrestacaoServicoAnoAnterior As String
        Dim SqlProdutosCorrente As String
        Dim SqlProdutosAnoAnterior As String
        Dim SqlPrevisaoCorrenteTipos As String = ""
        Dim SqlPrevisaoAnoAnteriorTipos As String = ""
        Dim SqlPrestacaoServicoCorrenteTipos As String = ""
        Dim SqlPrestacaoServicoAnoAnteriorTipos As String = ""
        Dim SqlProdutosCorrenteTipos As String = ""
        Dim SqlProdutosAnoAnteriorTipos As String = ""
        Dim SqlSelectTemEntradasCorrente As String
        Dim SqlSelectTemEntradasAnoAnterior As String
        Dim SqlSelectTemSaidasCorrente As String
        Dim SqlSelectTemSaidasAnoAnterior As String
        Dim Valor As Double
        Dim AnoOrigem As Integer
        Dim AnoPrevisao As Integer
        Dim DataInicioOrigem As Date
        Dim DataFimOrigem As Date
        Dim DataInicioPrevisao As Date
        Dim DataFimPrevisao As Date
        Dim NumeroMovimento As Long
        Dim CodigoTipo As Integer
        Dim TipoMovimento As Integer
        Dim Itens As Integer
        Dim ContaEntradas As Long
        Dim ContaSaidas As Long
        Dim Contador As Long
        Dim Empregado As Long
        Dim Resultado As Long
        Dim SqlInsert As String
        Dim Armazem As String
        Dim Codigo As String
        Dim DataMovimento As Date
        Dim strAbrirNegritoGrelha As String = "<FONT style=""BACKGROUND-COLOR: #330099"" color=""#ffffff"">"
        Dim strFecharNegritoGrelha As String = "</FONT>"

        Dim STituloEntrada As String
        Dim vTitulosORNEntrada(,) As String
        Dim MaxEntradas As Integer
        MaxEntradas = 0
        ReDim vTitulosORNEntrada(6, 2)

        ' The whole import sits in one Try, so the first failure stops every remaining pass and
        ' skips the grid reload.
        Try
            ' Val returns 0 for text that is not a number, so an empty label gives AnoPrevisao 0
            ' and AnoOrigem -1.
            AnoPrevisao = Val(lblAno.Text)
            ' AnoOrigem is the source year whose movements are read. AnoPrevisao is the year that
            ' receives the copies.
            AnoOrigem = AnoPrevisao - 1
            ' These four scalars give the first and last day of the source and target years from
            ' MesesAberturaFecho. Top 1 has no Order By, so when a year has several rows the
            ' database picks which one is returned. These dates bound every probe and copy query
            ' below, and the target end date becomes the date of every inserted movement.
            DataInicioOrigem = LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select Top 1 DataInicio From MesesAberturaFecho Where MesesAberturaFecho.Ano=" & AnoOrigem)
            DataFimOrigem = LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select Top 1 DataFim From MesesAberturaFecho Where MesesAberturaFecho.Ano=" & AnoOrigem)
            DataInicioPrevisao = LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select Top 1 DataInicio From MesesAberturaFecho Where MesesAberturaFecho.Ano=" & AnoPrevisao)
            DataFimPrevisao = LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select Top 1 DataFim From MesesAberturaFecho Where MesesAberturaFecho.Ano=" & AnoPrevisao)

            ' Probe for ordinary entries: every material type except 9 and 10, entry type 10,
            ' inside the target period. Its first column is the constant 0, so any matching row
            ' makes the scalar non-empty.
            SqlPrevisaoCorrente = "SELECT 0 AS Ordem, 0 AS Tipo, MeiosMateriais.ImprimirEtiquetas As Ordem2, Min(MeiosMateriaisEntradasLinhas.Data) As Data, MeiosMateriais.CodigoMaterial As Codigo, MeiosMateriais.Descricao, Null As Totais, Sum(MeiosMateriaisEntradasLinhas.Preco) AS Receita, Null AS Despesa"
            SqlPrevisaoCorrente += " FROM (MeiosMateriaisEntradasLinhas INNER JOIN MeiosMateriaisEntradas ON (MeiosMateriaisEntradasLinhas.Armazem = MeiosMateriaisEntradas.Armazem) AND (MeiosMateriaisEntradasLinhas.Entrada = MeiosMateriaisEntradas.Entrada)) INNER JOIN MeiosMateriais ON MeiosMateriaisEntradasLinhas.CodigoMaterial = MeiosMateriais.CodigoMaterial"
            SqlPrevisaoCorrente += " Where Not MeiosMateriais.CodigoTipo In(9,10) And MeiosMateriaisEntradas.TipoEntrada=10"
            SqlPrevisaoCorrente += " And MeiosMateriaisEntradasLinhas.Data>='" & Format(DataInicioPrevisao, "yyyy-MM-dd") & "'"
            SqlPrevisaoCorrente += " And MeiosMateriaisEntradasLinhas.Data<='" & Format(DataFimPrevisao, "yyyy-MM-dd") & "'"
            SqlPrevisaoCorrente += " GROUP BY MeiosMateriais.ImprimirEtiquetas, MeiosMateriais.CodigoMaterial, MeiosMateriais.Descricao"

            ' Appending "" turns a Nothing result into an empty string. The copy therefore runs
            ' only when the probe found no rows, and an existing forecast for this category is
            ' left as it is.
            If LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar(SqlPrevisaoCorrente) & "" = "" Then
                ' Same aggregate over the source period, grouped also by CodigoTipo, Armazem and
                ' TipoEntrada so each row carries the warehouse and entry type the inserts need.
                ' Example: one material bought in two warehouses yields two rows, each with its
                ' own Receita sum.
                SqlPrevisaoCorrente = "SELECT 0 AS Ordem, 0 AS Tipo, MeiosMateriais.ImprimirEtiquetas As Ordem2, Min(MeiosMateriaisEntradasLinhas.Data) As Data, MeiosMateriais.CodigoMaterial As Codigo, MeiosMateriais.Descricao, Null As Totais, Sum(MeiosMateriaisEntradasLinhas.Preco) AS Receita, Null AS Despesa"
                SqlPrevisaoCorrente += ", MeiosMateriais.CodigoTipo, MeiosMateriaisEntradas.Armazem, MeiosMateriaisEntradas.TipoEntrada"
                SqlPrevisaoCorrente += " FROM (MeiosMateriaisEntradasLinhas INNER JOIN MeiosMateriaisEntradas ON (MeiosMateriaisEntradasLinhas.Armazem = MeiosMateriaisEntradas.Armazem) AND (MeiosMateriaisEntradasLinhas.Entrada = MeiosMateriaisEntradas.Entrada)) INNER JOIN MeiosMateriais ON MeiosMateriaisEntradasLinhas.CodigoMaterial = MeiosMateriais.CodigoMaterial"
                SqlPrevisaoCorrente += " Where Not MeiosMateriais.CodigoTipo In(9,10) And MeiosMateriaisEntradas.TipoEntrada=10"
                SqlPrevisaoCorrente += " And MeiosMateriaisEntradasLinhas.Data>='" & Format(DataInicioOrigem, "yyyy-MM-dd") & "'"
                SqlPrevisaoCorrente += " And MeiosMateriaisEntradasLinhas.Data<='" & Format(DataFimOrigem, "yyyy-MM-dd") & "'"
                SqlPrevisaoCorrente += " GROUP BY MeiosMateriais.ImprimirEtiquetas, MeiosMateriais.CodigoMaterial, MeiosMateriais.Descricao, MeiosMateriais.CodigoTipo, MeiosMateriaisEntradas.Armazem, MeiosMateriaisEntradas.TipoEntrada"
                dtEntradasCorrente = LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecReader(SqlPrevisaoCorrente)
                ' With no source rows nothing is inserted and no movement number is drawn.
                If dtEntradasCorrente.Rows.Count > 0 Then
                    Empregado = login.NumeroEmpregado
                    ' One number is drawn for the whole pass and reused for every row, so the
                    ' headers of all warehouses share it and differ only by Armazem.
                    NumeroMovimento = LordaVex.FuncoesWeb.ProximoNumero("Entrada", "MeiosMateriaisEntradas", 1, "", 0, 1)
                    ' Copied movements carry the last day of the target period. That keeps them
                    ' inside the Data range the probe checks on the next import, which is what
                    ' stops a second copy.
                    DataMovimento = DataFimPrevisao
                    For Itens = 0 To dtEntradasCorrente.Rows.Count - 1
                        ' Doubling apostrophes lets the warehouse and material codes sit inside
                        ' the quoted literals of the concatenated inserts.
                        Armazem = CType(dtEntradasCorrente.Rows(Itens)("Armazem"), String).Replace("'", "''")
                        Codigo = CType(dtEntradasCorrente.Rows(Itens)("Codigo"), String).Replace("'", "''")
                        CodigoTipo = CType(dtEntradasCorrente.Rows(Itens)("CodigoTipo"), Integer)
                        TipoMovimento = CType(dtEntradasCorrente.Rows(Itens)("TipoEntrada"), Integer)
                        SqlInsert = "Insert Into MeiosMateriaisEntradas(Entrada, Armazem, TipoEntrada, Data, NumeroEmpregado) Values(" & NumeroMovimento & ", '" & Armazem & "', " & TipoMovimento & ", '" & Format(DataMovimento, "yyyy-MM-dd") & "', " & Empregado & ")"
                        ' The header is inserted only the first time a warehouse appears in this
                        ' pass, and later rows for the same warehouse reuse it. The check passes
                        ' the unescaped Armazem as a parameter, because parameters need no quote
                        ' doubling.
                        If LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select Entrada From MeiosMateriaisEntradas Where Entrada=@Numero And Armazem=@Armazem", "@Numero", NumeroMovimento, "@Armazem", dtEntradasCorrente.Rows(Itens)("Armazem")) & "" = "" Then Resultado = LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecNonQuery(SqlInsert)

                        ' Contador is the next line number within this header, filtered by
                        ' movement number and the escaped warehouse. Each line of one header gets
                        ' its own counter, in insert order.
                        Contador = LordaVex.FuncoesWeb.ProximoNumero("Contador", "MeiosMateriaisEntradasLinhas", 1, "Entrada=" & NumeroMovimento & " And Armazem='" & Armazem & "'", 0, 1)
                        ' Receita holds the source year's summed Preco for that material and
                        ' warehouse, and that total becomes the single Preco of the new line.
                        Valor = Val(dtEntradasCorrente.Rows(Itens)("Receita"))
                        ' Str writes the value with a point as decimal separator and a leading
                        ' space for non-negative numbers, so 1234.5 becomes " 1234.5", which the
                        ' SQL text reads as a number. The Replace turns any comma into a point.
                        SqlInsert = "Insert Into MeiosMateriaisEntradasLinhas(Entrada, Armazem, Contador, CodigoMaterial, Data, Preco) Values(" & NumeroMovimento & ", '" & Armazem & "', " & Contador & ", '" & Codigo & "', '" & Format(DataMovimento, "yyyy-MM-dd") & "', " & Str(Valor).Replace(",", ".") & ")"
                        Resultado = LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecNonQuery(SqlInsert)
                    Next Itens
                End If
            End If

            ' Probe for exits: same material-type filter and TipoSaida=10, over the target period.
            ' The first column is the constant 1, so any matching row makes the scalar non-empty.
            SqlPrevisaoCorrente = "SELECT 1 AS Ordem, 1 AS Tipo, MeiosMateriais.ImprimirEtiquetas As Ordem2, Min(MeiosMateriaisSaidasLinhas.Data) As Data, MeiosMateriais.CodigoMaterial As Codigo, MeiosMateriais.Descricao, Null As Totais, Null AS Receita, Sum(MeiosMateriaisSaidasLinhas.Preco) AS Despesa"
            SqlPrevisaoCorrente += " FROM (MeiosMateriaisSaidasLinhas INNER JOIN MeiosMateriaisSaidas ON (MeiosMateriaisSaidasLinhas.Saida = MeiosMateriaisSaidas.Saida) AND (MeiosMateriaisSaidasLinhas.Armazem = MeiosMateriaisSaidas.Armazem)) INNER JOIN MeiosMateriais ON MeiosMateriaisSaidasLinhas.CodigoMaterial = MeiosMateriais.CodigoMaterial"
            SqlPrevisaoCorrente += " Where Not MeiosMateriais.CodigoTipo In(9,10) And MeiosMateriaisSaidas.TipoSaida=10"
            SqlPrevisaoCorrente += " And MeiosMateriaisSaidasLinhas.Data>='" & Format(DataInicioPrevisao, "yyyy-MM-dd") & "'"
            SqlPrevisaoCorrente += " And MeiosMateriaisSaidasLinhas.Data<='" & Format(DataFimPrevisao, "yyyy-MM-dd") & "'"
            SqlPrevisaoCorrente += " GROUP BY MeiosMateriais.ImprimirEtiquetas, MeiosMateriais.CodigoMaterial, MeiosMateriais.Descricao"

            If LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar(SqlPrevisaoCorrente) & "" = "" Then
                ' Source-period exits, grouped also by CodigoTipo, Armazem and TipoSaida, give one
                ' row per material and warehouse with its Despesa total.
                SqlPrevisaoCorrente = "SELECT 1 AS Ordem, 1 AS Tipo, MeiosMateriais.ImprimirEtiquetas As Ordem2, Min(MeiosMateriaisSaidasLinhas.Data) As Data, MeiosMateriais.CodigoMaterial As Codigo, MeiosMateriais.Descricao, Null As Totais, Null AS Receita, Sum(MeiosMateriaisSaidasLinhas.Preco) AS Despesa"
                SqlPrevisaoCorrente += ", MeiosMateriais.CodigoTipo, MeiosMateriaisSaidas.Armazem, MeiosMateriaisSaidas.TipoSaida"
                SqlPrevisaoCorrente += " FROM (MeiosMateriaisSaidasLinhas INNER JOIN MeiosMateriaisSaidas ON (MeiosMateriaisSaidasLinhas.Saida = MeiosMateriaisSaidas.Saida) AND (MeiosMateriaisSaidasLinhas.Armazem = MeiosMateriaisSaidas.Armazem)) INNER JOIN MeiosMateriais ON MeiosMateriaisSaidasLinhas.CodigoMaterial = MeiosMateriais.CodigoMaterial"
                SqlPrevisaoCorrente += " Where Not MeiosMateriais.CodigoTipo In(9,10) And MeiosMateriaisSaidas.TipoSaida=10"
                SqlPrevisaoCorrente += " And MeiosMateriaisSaidasLinhas.Data>='" & Format(DataInicioOrigem, "yyyy-MM-dd") & "'"
                SqlPrevisaoCorrente += " And MeiosMateriaisSaidasLinhas.Data<='" & Format(DataFimOrigem, "yyyy-MM-dd") & "'"
                SqlPrevisaoCorrente += " GROUP BY MeiosMateriais.ImprimirEtiquetas, MeiosMateriais.CodigoMaterial, MeiosMateriais.Descricao"
                SqlPrevisaoCorrente += ", MeiosMateriais.CodigoTipo, MeiosMateriaisSaidas.Armazem, MeiosMateriaisSaidas.TipoSaida"

                dtEntradasCorrente = LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecReader(SqlPrevisaoCorrente)
                ' As with entries, an empty source year inserts nothing and draws no exit number.
                If dtEntradasCorrente.Rows.Count > 0 Then
                    Empregado = login.NumeroEmpregado
                    ' ProximoNumero is called here with the Saida column and the exits table, so
                    ' exit numbering is separate from entry numbering. One number again serves
                    ' every warehouse in this pass.
                    NumeroMovimento = LordaVex.FuncoesWeb.ProximoNumero("Saida", "MeiosMateriaisSaidas", 1, "", 0, 1)
                    DataMovimento = DataFimPrevisao
                    For Itens = 0 To dtEntradasCorrente.Rows.Count - 1
                        Armazem = CType(dtEntradasCorrente.Rows(Itens)("Armazem"), String).Replace("'", "''")
                        Codigo = CType(dtEntradasCorrente.Rows(Itens)("Codigo"), String).Replace("'", "''")
                        CodigoTipo = CType(dtEntradasCorrente.Rows(Itens)("CodigoTipo"), Integer)
                        TipoMovimento = CType(dtEntradasCorrente.Rows(Itens)("TipoSaida"), Integer)
                        SqlInsert = "Insert Into MeiosMateriaisSaidas(Saida, Armazem, TipoSaida, Data) Values(" & NumeroMovimento & ", '" & Armazem & "', " & TipoMovimento & ", '" & Format(DataMovimento, "yyyy-MM-dd") & "')"
                        ' Same per-warehouse header check as for entries, keyed by Saida and the
                        ' unescaped Armazem.
                        If LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select Saida From MeiosMateriaisSaidas Where Saida=@Numero And Armazem=@Armazem", "@Numero", NumeroMovimento, "@Armazem", dtEntradasCorrente.Rows(Itens)("Armazem")) & "" = "" Then Resultado = LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecNonQuery(SqlInsert)

                        ' Despesa is the summed Preco of the source exit lines for that material
                        ' and warehouse.
                        Valor = Val(dtEntradasCorrente.Rows(Itens)("Despesa"))
                        ' Exit lines are written without a Contador. UnidadeMovimentacao receives
                        ' MaxEntradas, which is set to 0 before the Try and never changed, so
                        ' every copied exit line has 0 there.
                        SqlInsert = "Insert Into MeiosMateriaisSaidasLinhas(Saida, Armazem, UnidadeMovimentacao, CodigoMaterial, Data, Preco) Values(" & NumeroMovimento & ", '" & Armazem & "', " & MaxEntradas & ", '" & Codigo & "', '" & Format(DataMovimento, "yyyy-MM-dd") & "', " & Str(Valor).Replace(",", ".") & ")"
                        Resultado = LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecNonQuery(SqlInsert)
                    Next Itens
                End If
            End If

            ' Probe for type 9 materials. It also computes Prestacao as half of Anual, but only
            ' whether the scalar is empty matters here.
            SqlPrevisaoCorrente = "SELECT 0 AS Ordem, 0 AS Tipo, MeiosMateriais.ImprimirEtiquetas As Ordem2, Min(MeiosMateriaisEntradasLinhas.Data) As Data, MeiosMateriais.CodigoMaterial As Codigo, MeiosMateriais.Descricao, Sum(MeiosMateriaisEntradasLinhas.Preco) AS Anual, Sum(MeiosMateriaisEntradasLinhas.Preco)/2 AS Prestacao"
            SqlPrevisaoCorrente += " FROM (MeiosMateriaisEntradasLinhas INNER JOIN MeiosMateriaisEntradas ON (MeiosMateriaisEntradasLinhas.Armazem = MeiosMateriaisEntradas.Armazem) AND (MeiosMateriaisEntradasLinhas.Entrada = MeiosMateriaisEntradas.Entrada)) INNER JOIN MeiosMateriais ON MeiosMateriaisEntradasLinhas.CodigoMaterial = MeiosMateriais.CodigoMaterial"
            SqlPrevisaoCorrente += " Where MeiosMateriais.CodigoTipo=9 And MeiosMateriaisEntradas.TipoEntrada=10"
            SqlPrevisaoCorrente += " And MeiosMateriaisEntradasLinhas.Data>='" & Format(DataInicioPrevisao, "yyyy-MM-dd") & "'"
            SqlPrevisaoCorrente += " And MeiosMateriaisEntradasLinhas.Data<='" & Format(DataFimPrevisao, "yyyy-MM-dd") & "'"
            SqlPrevisaoCorrente += " GROUP BY MeiosMateriais.ImprimirEtiquetas, MeiosMateriais.CodigoMaterial, MeiosMateriais.Descricao"

            If LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar(SqlPrevisaoCorrente) & "" = "" Then
                ' Source-period copy for type 9. Anual is the yearly total per material and
                ' warehouse and Prestacao is half of it: lines of 300 and 500 give Anual 800 and
                ' Prestacao 400.
                SqlPrevisaoCorrente = "SELECT 0 AS Ordem, 0 AS Tipo, MeiosMateriais.ImprimirEtiquetas As Ordem2, Min(MeiosMateriaisEntradasLinhas.Data) As Data, MeiosMateriais.CodigoMaterial As Codigo, MeiosMateriais.Descricao, Sum(MeiosMateriaisEntradasLinhas.Preco) AS Anual, Sum(MeiosMateriaisEntradasLinhas.Preco)/2 AS Prestacao"
                SqlPrevisaoCorrente += ", MeiosMateriais.CodigoTipo, MeiosMateriaisEntradas.Armazem, MeiosMateriaisEntradas.TipoEntrada"
                SqlPrevisaoCorrente += " FROM (MeiosMateriaisEntradasLinhas INNER JOIN MeiosMateriaisEntradas ON (MeiosMateriaisEntradasLinhas.Armazem = MeiosMateriaisEntradas.Armazem) AND (MeiosMateriaisEntradasLinhas.Entrada = MeiosMateriaisEntradas.Entrada)) INNER JOIN MeiosMateriais ON MeiosMateriaisEntradasLinhas.CodigoMaterial = MeiosMateriais.CodigoMaterial"
                SqlPrevisaoCorrente += " Where MeiosMateriais.CodigoTipo=9 And MeiosMateriaisEntradas.TipoEntrada=10"
                SqlPrevisaoCorrente += " And MeiosMateriaisEntradasLinhas.Data>='" & Format(DataInicioOrigem, "yyyy-MM-dd") & "'"
                SqlPrevisaoCorrente += " And MeiosMateriaisEntradasLinhas.Data<='" & Format(DataFimOrigem, "yyyy-MM-dd") & "'"
                SqlPrevisaoCorrente += " GROUP BY MeiosMateriais.ImprimirEtiquetas, MeiosMateriais.CodigoMaterial, MeiosMateriais.Descricao"
                SqlPrevisaoCorrente += ", MeiosMateriais.CodigoTipo, MeiosMateriaisEntradas.Armazem, MeiosMateriaisEntradas.TipoEntrada"
                dtEntradasCorrente = LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecReader(SqlPrevisaoCorrente)
                If dtEntradasCorrente.Rows.Count > 0 Then
                    Empregado = login.NumeroEmpregado
                    ' This pass draws its own entry number, separate from the one used by the
                    ' ordinary entries pass and the type 10 pass.
                    NumeroMovimento = LordaVex.FuncoesWeb.ProximoNumero("Entrada", "MeiosMateriaisEntradas", 1, "", 0, 1)
                    DataMovimento = DataFimPrevisao
                    For Itens = 0 To dtEntradasCorrente.Rows.Count - 1
                        Armazem = CType(dtEntradasCorrente.Rows(Itens)("Armazem"), String).Replace("'", "''")
                        Codigo = CType(dtEntradasCorrente.Rows(Itens)("Codigo"), String).Replace("'", "''")
                        CodigoTipo = CType(dtEntradasCorrente.Rows(Itens)("CodigoTipo"), Integer)
                        TipoMovimento = CType(dtEntradasCorrente.Rows(Itens)("TipoEntrada"), Integer)
                        SqlInsert = "Insert Into MeiosMateriaisEntradas(Entrada, Armazem, TipoEntrada, Data) Values(" & NumeroMovimento & ", '" & Armazem & "', " & TipoMovimento & ", '" & Format(DataMovimento, "yyyy-MM-dd") & "')"
                        ' The header goes in only once per warehouse, checked the same way as in
                        ' the first pass.
                        If LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select Entrada From MeiosMateriaisEntradas Where Entrada=@Numero And Armazem=@Armazem", "@Numero", NumeroMovimento, "@Armazem", dtEntradasCorrente.Rows(Itens)("Armazem")) & "" = "" Then Resultado = LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecNonQuery(SqlInsert)
                        ' Only Anual is copied, so the forecast line carries the full yearly total
                        ' (800 in the example above), not the halved Prestacao.
                        Valor = Val(dtEntradasCorrente.Rows(Itens)("Anual"))
                        Contador = LordaVex.FuncoesWeb.ProximoNumero("Contador", "MeiosMateriaisEntradasLinhas", 1, "Entrada=" & NumeroMovimento & " And Armazem='" & Armazem & "'", 0, 1)
                        SqlInsert = "Insert Into MeiosMateriaisEntradasLinhas(Entrada, Armazem, Contador, CodigoMaterial, Data, Preco) Values(" & NumeroMovimento & ", '" & Armazem & "', " & Contador & ", '" & Codigo & "', '" & Format(DataMovimento, "yyyy-MM-dd") & "', " & Str(Valor).Replace(",", ".") & ")"
                        Resultado = LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecNonQuery(SqlInsert)
                    Next Itens
                End If
            End If

            ' Probe for type 10 materials, summed as Receita like the ordinary entries; its
            ' constant first column 0 makes any match non-empty.
            SqlPrevisaoCorrente = "SELECT 0 AS Ordem, 0 AS Tipo, MeiosMateriais.ImprimirEtiquetas As Ordem2, Min(MeiosMateriaisEntradasLinhas.Data) As Data, MeiosMateriais.CodigoMaterial As Codigo, MeiosMateriais.Descricao, Null As Totais, Sum(MeiosMateriaisEntradasLinhas.Preco) AS Receita, Null AS Despesa"
            SqlPrevisaoCorrente += " FROM (MeiosMateriaisEntradasLinhas INNER JOIN MeiosMateriaisEntradas ON (MeiosMateriaisEntradasLinhas.Armazem = MeiosMateriaisEntradas.Armazem) AND (MeiosMateriaisEntradasLinhas.Entrada = MeiosMateriaisEntradas.Entrada)) INNER JOIN MeiosMateriais ON MeiosMateriaisEntradasLinhas.CodigoMaterial = MeiosMateriais.CodigoMaterial"
            SqlPrevisaoCorrente += " Where MeiosMateriais.CodigoTipo=10 And MeiosMateriaisEntradas.TipoEntrada=10"
            SqlPrevisaoCorrente += " And MeiosMateriaisEntradasLinhas.Data>='" & Format(DataInicioPrevisao, "yyyy-MM-dd") & "'"
            SqlPrevisaoCorrente += " And MeiosMateriaisEntradasLinhas.Data<='" & Format(DataFimPrevisao, "yyyy-MM-dd") & "'"
            SqlPrevisaoCorrente += " GROUP BY MeiosMateriais.ImprimirEtiquetas, MeiosMateriais.CodigoMaterial, MeiosMateriais.Descricao"

            If LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar(SqlPrevisaoCorrente) & "" = "" Then
                ' Source-period copy for type 10, with the same extra grouping by CodigoTipo,
                ' Armazem and TipoEntrada as the other entry passes.
                SqlPrevisaoCorrente = "SELECT 0 AS Ordem, 0 AS Tipo, MeiosMateriais.ImprimirEtiquetas As Ordem2, Min(MeiosMateriaisEntradasLinhas.Data) As Data, MeiosMateriais.CodigoMaterial As Codigo, MeiosMateriais.Descricao, Null As Totais, Sum(MeiosMateriaisEntradasLinhas.Preco) AS Receita, Null AS Despesa"
                SqlPrevisaoCorrente += ", MeiosMateriais.CodigoTipo, MeiosMateriaisEntradas.Armazem, MeiosMateriaisEntradas.TipoEntrada"
                SqlPrevisaoCorrente += " FROM (MeiosMateriaisEntradasLinhas INNER JOIN MeiosMateriaisEntradas ON (MeiosMateriaisEntradasLinhas.Armazem = MeiosMateriaisEntradas.Armazem) AND (MeiosMateriaisEntradasLinhas.Entrada = MeiosMateriaisEntradas.Entrada)) INNER JOIN MeiosMateriais ON MeiosMateriaisEntradasLinhas.CodigoMaterial = MeiosMateriais.CodigoMaterial"
                SqlPrevisaoCorrente += " Where MeiosMateriais.CodigoTipo=10 And MeiosMateriaisEntradas.TipoEntrada=10"
                SqlPrevisaoCorrente += " And MeiosMateriaisEntradasLinhas.Data>='" & Format(DataInicioOrigem, "yyyy-MM-dd") & "'"
                SqlPrevisaoCorrente += " And MeiosMateriaisEntradasLinhas.Data<='" & Format(DataFimOrigem, "yyyy-MM-dd") & "'"
                SqlPrevisaoCorrente += " GROUP BY MeiosMateriais.ImprimirEtiquetas, MeiosMateriais.CodigoMaterial, MeiosMateriais.Descricao"
                SqlPrevisaoCorrente += ", MeiosMateriais.CodigoTipo, MeiosMateriaisEntradas.Armazem, MeiosMateriaisEntradas.TipoEntrada"
                dtEntradasCorrente = LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecReader(SqlPrevisaoCorrente)
                ' Nothing is inserted and no number is drawn when the source year has no type 10
                ' rows.
                If dtEntradasCorrente.Rows.Count > 0 Then
                    Empregado = login.NumeroEmpregado
                    NumeroMovimento = LordaVex.FuncoesWeb.ProximoNumero("Entrada", "MeiosMateriaisEntradas", 1, "", 0, 1)
                    DataMovimento = DataFimPrevisao
                    For Itens = 0 To dtEntradasCorrente.Rows.Count - 1
                        Armazem = CType(dtEntradasCorrente.Rows(Itens)("Armazem"), String).Replace("'", "''")
                        Codigo = CType(dtEntradasCorrente.Rows(Itens)("Codigo"), String).Replace("'", "''")
                        CodigoTipo = CType(dtEntradasCorrente.Rows(Itens)("CodigoTipo"), Integer)
                        TipoMovimento = CType(dtEntradasCorrente.Rows(Itens)("TipoEntrada"), Integer)
                        SqlInsert = "Insert Into MeiosMateriaisEntradas(Entrada, Armazem, TipoEntrada, Data) Values(" & NumeroMovimento & ", '" & Armazem & "', " & TipoMovimento & ", '" & Format(DataMovimento, "yyyy-MM-dd") & "')"
                        If LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select Entrada From MeiosMateriaisEntradas Where Entrada=@Numero And Armazem=@Armazem", "@Numero", NumeroMovimento, "@Armazem", dtEntradasCorrente.Rows(Itens)("Armazem")) & "" = "" Then Resultado = LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecNonQuery(SqlInsert)
                        ' Receita is the source year's total Preco for this material and warehouse
                        ' and becomes the Preco of the single copied line.
                        Valor = Val(dtEntradasCorrente.Rows(Itens)("Receita"))
                        Contador = LordaVex.FuncoesWeb.ProximoNumero("Contador", "MeiosMateriaisEntradasLinhas", 1, "Entrada=" & NumeroMovimento & " And Armazem='" & Armazem & "'", 0, 1)
                        SqlInsert = "Insert Into MeiosMateriaisEntradasLinhas(Entrada, Armazem, Contador, CodigoMaterial, Data, Preco) Values(" & NumeroMovimento & ", '" & Armazem & "', " & Contador & ", '" & Codigo & "', '" & Format(DataMovimento, "yyyy-MM-dd") & "', " & Str(Valor).Replace(",", ".") & ")"
                        Resultado = LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecNonQuery(SqlInsert)
                    Next Itens
                End If
            End If
            ' The grid reloads only after all four passes have run without an exception, so it
            ' shows whatever the passes inserted.
            CarregaGrelha()

        Catch ex As Exception
            ' Any exception is shown in red in lblMsg. Rows already written by earlier passes or
            ' earlier loop iterations stay in the database, because nothing here rolls them back.
            lblMsg.ForeColor = Color.Red
            lblMsg.Text = "Erro: " & ex.Message()
            lblMsg.Visible = True
        End Try

    End Sub

    ''' <summary>
    ''' GridView raises this when a pager link is clicked. Setting PageIndex and then reloading
    ''' through CarregaGrelha rebinds the grid so the new page shows.
    ''' </summary>
    Protected Sub grdDadosPrevisao_PageIndexChanging(sender As Object, e As GridViewPageEventArgs) Handles grdDadosPrevisao.PageIndexChanging
        grdDadosPrevisao.PageIndex = e.NewPageIndex()
        CarregaGrelha()
    End Sub

    ''' <summary>
    ''' Same for the edit grid. It passes lblOrigemDados.Text so the reload uses the same
    ''' data-source label, which the label keeps across postbacks.
    ''' </summary>
    Protected Sub grdDadosEdit_PageIndexChanging(sender As Object, e As GridViewPageEventArgs) Handles grdDadosEdit.PageIndexChanging
        grdDadosEdit.PageIndex = e.NewPageIndex()
        CarregaGrelhaEdit(lblOrigemDados.Text)
    End Sub

End Class
