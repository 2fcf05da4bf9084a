' Builds a yearly income-and-expense report page from material entry and exit tables and binds it
' to four grids. CarregaGrelha first seeds the lookup rows it relies on. It then turns the first
' filter value into a year and reads that year's start and end dates from MesesAberturaFecho. Next
' it creates two SQL Server functions that the main report query calls, and composes every query
' as text with the period dates embedded. It fills the report, ContaPrazo, Previsao and Pagamentos
' grids in that order through one shared DataAdapter, hands the same SQL to Relatorios for export,
' and Pesquisar runs it and discards any error that escapes it.
Imports LordaVex
Imports LordaVex.DAL.OLEDB

Partial Public Class RelatorioAnual
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs the whole load in one pass. Its Try catches failures after the local setup, reports
    ''' them in lblMsg and abandons the remaining steps, so grids bound before the failing step keep
    ''' the data they just received.
    ''' </summary>
    Private Sub CarregaGrelha()
        ' One connection object serves all four fills, and its DataAdapter's SelectCommand text is
        ' swapped before each Fill. It is created before the Try, so a failure here goes to the
        ' handler in Pesquisar instead of lblMsg.
        Dim LigacaoOleDb As LigacaoOLEDB
        LigacaoOleDb = New LigacaoOLEDB

        ' Each grid gets its own DataTable, so reusing the adapter never mixes rows from different
        ' queries.
        Dim dtDadosRelatorio As DataTable
        dtDadosRelatorio = New DataTable
        Dim dtDadosPrevisao As DataTable
        dtDadosPrevisao = New DataTable
        Dim dtDadosPagamentos As DataTable
        dtDadosPagamentos = New DataTable
        Dim dtDadosContaPrazo As DataTable
        dtDadosContaPrazo = New DataTable

        Dim lngRetorno As Long
        Dim strSQlSelect As String = ""
        Dim strSQlSelectPagamentos As String = ""
        Dim strSQlSelectExport As String
        Dim strSQlSelectExportHeader As String = ""

        Dim strSQlSelectEntradas As String = ""
        Dim strSQlSelectSaidas As String = ""
        Dim strSQlSelectPrevisaoEntradas As String = ""
        Dim strSQlSelectPrevisaoSaidas As String = ""

        Dim strSQlSelectPrevisao As String = ""
        Dim strSQlSelectPrevisaoExp As String
        Dim strSQlSelectContaPrazo As String = ""
        Dim strSQlSelectTotais As String = ""
        Dim strSQlSelectTotaisPrevisao As String


        ' These keep the Date default unless the year branch below assigns them, and every period
        ' query formats whatever they hold.
        Dim Dt_Inicio_Periodo, Dt_Fim_Periodo As Date

        Dim strArmazem, strSQlExp As String
        Dim SqlInsereFiltro As String
        ' VB array bounds are inclusive, so this is 7 by 3. Only rows 1 to 6 are filled, column 0
        ' from a value box and column 1 from the matching date box; row 0 and column 2 stay empty.
        Dim strCampos(6, 2) As String


        ' Only the two report queries filter on this warehouse. The forecast, payment and
        ' ContaPrazo queries read every warehouse.
        strArmazem = "1"

        Try
            ' Registers this page's option number in Opcoes the first time the lookup returns the
            ' empty default passed to it.
            If FuncoesWeb.LerCampoTabela("Opcoes", "Opcao", "Opcao=" & intEsta_Opcao, "") = "" Then
                SqlInsereFiltro = "Insert into Opcoes(Opcao, Descricao) values(" & intEsta_Opcao & ", 'Condomínios relatório anual')"
                lngRetorno = LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecNonQuery(SqlInsereFiltro)
            End If

            ' Types 10 and 11 must exist in both type tables. The forecast, payment and ContaPrazo
            ' queries select movements of type 10, and the report queries take types 0 and 11. A
            ' zero from the lookup means the row is absent.
            If FuncoesWeb.LerCampoTabela("FixaMeiosMateriaisEntradasTipos", "TipoEntrada", "FixaMeiosMateriaisEntradasTipos.TipoEntrada=10", 0) = 0 Then
                SqlInsereFiltro = "Insert Into FixaMeiosMateriaisEntradasTipos(TipoEntrada, Descricao) Values(10, 'Previsões')"
                lngRetorno = LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecNonQuery(SqlInsereFiltro)
            End If

            If FuncoesWeb.LerCampoTabela("FixaMeiosMateriaisEntradasTipos", "TipoEntrada", "FixaMeiosMateriaisEntradasTipos.TipoEntrada=11", 0) = 0 Then
                SqlInsereFiltro = "Insert Into FixaMeiosMateriaisEntradasTipos(TipoEntrada, Descricao) Values(11, 'Relatório anual')"
                lngRetorno = LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecNonQuery(SqlInsereFiltro)
            End If

            ' Exit types are inserted with Activo -1, a column the entry type insert does not set.
            If FuncoesWeb.LerCampoTabela("FixaMeiosMateriaisSaidasTipos", "TipoSaida", "FixaMeiosMateriaisSaidasTipos.TipoSaida=10", 0) = 0 Then
                SqlInsereFiltro = "Insert Into FixaMeiosMateriaisSaidasTipos(TipoSaida, Descricao, Activo) Values(10, 'Previsões', -1)"
                lngRetorno = LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecNonQuery(SqlInsereFiltro)
            End If

            If FuncoesWeb.LerCampoTabela("FixaMeiosMateriaisSaidasTipos", "TipoSaida", "FixaMeiosMateriaisSaidasTipos.TipoSaida=11", 0) = 0 Then
                SqlInsereFiltro = "Insert Into FixaMeiosMateriaisSaidasTipos(TipoSaida, Descricao, Activo) Values(11, 'Relatório anual', -1)"
                lngRetorno = LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecNonQuery(SqlInsereFiltro)
            End If

            ' strSqlFiltro is not declared in this method, so it is cleared here to stop a filter
            ' from an earlier load carrying into this one.
            strSqlFiltro = ""
            If txtFiltro.Text <> "" Then
                strCampos(1, 0) = txtFiltroValor1.Text
                strCampos(1, 1) = txtFiltroData1.Text
                strCampos(2, 0) = txtFiltroValor2.Text
                strCampos(2, 1) = txtFiltroData2.Text
                strCampos(3, 0) = txtFiltroValor3.Text
                strCampos(3, 1) = txtFiltroData3.Text
                strCampos(4, 0) = txtFiltroValor4.Text
                strCampos(4, 1) = txtFiltroData4.Text
                strCampos(5, 0) = txtFiltroValor5.Text
                strCampos(5, 1) = txtFiltroData5.Text
                strCampos(6, 0) = txtFiltroValor6.Text
                strCampos(6, 1) = txtFiltroData6.Text
                ' FuncoesWeb.CriaFiltro2 turns the selected filter number and the six value/date
                ' pairs into a filter string.
                strSqlFiltro = FuncoesWeb.CriaFiltro2(CInt(txtFiltro.SelectedValue), strCampos, "", "")
                If strSqlFiltro <> "" Then
                    ' The filter passes through FuncoesWeb.DatasEntreAspas only when the
                    ' configured connection string names the sqloledb provider.
                    If InStr(FuncoesWeb.LerWebConfig("ConnStr"), "sqloledb") <> 0 Then
                        strSqlFiltro = FuncoesWeb.DatasEntreAspas(strSqlFiltro)
                    End If
                End If
            End If

            ' The year comes from the first value box, and only when a filter was produced.
            ' Otherwise the labels and period dates are left untouched.
            If strSqlFiltro <> "" And txtFiltroValor1.Text <> "" Then
                lblAno.Text = txtFiltroValor1.Text
                lblAnoRelatorio.Text = lblAno.Text
                ' The forecast label shows the next year, so "2023" gives 2024. Val reads the
                ' leading number, so "2023x" also gives 2024.
                lblAnoPrevisao.Text = CStr(Val(lblAno.Text) + 1)
                ' Fix drops any fraction so the year is a whole number in the SQL below; "2023"
                ' stays "2023".
                Dim strAno As String = CStr(Fix(Val(lblAno.Text)))

                ' testa se já esta criada
                If LigacaoFastOLEDB.FastExecScalar("Select Top 1 DataInicio From MesesAberturaFecho Where MesesAberturaFecho.Ano=" & strAno) & "" = "" Then
                    ' The first use of a year creates its period row. For 2023 this stores Mes 1,
                    ' Situacao 1, today as Abertura, DataInicio 2023-01-01 and DataFim 2023-12-31.
                    ' The dates are built from the label text, so it must hold a bare year for
                    ' CDate to parse.
                    lngRetorno = LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecNonQuery("Insert Into MesesAberturaFecho(Ano, Mes, Situacao, Abertura, DataInicio, DataFim) Values(" & strAno & ", 1, 1, '" & Format(Now, "yyyy-MM-dd") & "', '" & Format(CDate(lblAno.Text & "-01-01"), "yyyy-MM-dd") & "', '" & Format(CDate(lblAno.Text & "-12-31"), "yyyy-MM-dd") & "')")
                End If
                ' The bounds are read back rather than computed. A row that already exists for the
                ' year with other dates therefore defines the reporting period for every query
                ' below.
                Dt_Inicio_Periodo = LigacaoFastOLEDB.FastExecScalar("Select Top 1 DataInicio From MesesAberturaFecho Where MesesAberturaFecho.Ano=" & strAno)
                Dt_Fim_Periodo = LigacaoFastOLEDB.FastExecScalar("Select Top 1 DataFim From MesesAberturaFecho Where MesesAberturaFecho.Ano=" & strAno)
            End If


            ' Proprietários que locaram imóveis em entradas
            SqlInsereFiltro = "CREATE FUNCTION [dbo].[NomeCondominosEntradas](@strCodigoMaterial As VarChar(20), @dtDataInicio Date, @dtDataFim Date)"
            ' Returns the Pessoal names for every distinct NumeroEmpregado with a type 0 or 11
            ' entry of the material between the two dates, both inclusive. Names are ordered by
            ' number and joined by ' ; ', e.g. numbers 3 and 7 give "<name of 3> ; <name of 7>".
            ' It must exist before the report grid is filled, because that query calls it.
            SqlInsereFiltro = SqlInsereFiltro & " RETURNS VARCHAR(100)"
            SqlInsereFiltro = SqlInsereFiltro & " AS"
            SqlInsereFiltro = SqlInsereFiltro & " BEGIN "
            SqlInsereFiltro = SqlInsereFiltro & " DECLARE @ResultVar VARCHAR(100)"
            SqlInsereFiltro = SqlInsereFiltro & " DECLARE @ResultVar1 VARCHAR(100)"
            SqlInsereFiltro = SqlInsereFiltro & " DECLARE @NumeroEmpregado Int"
            SqlInsereFiltro = SqlInsereFiltro & " DECLARE @i Int"
            SqlInsereFiltro = SqlInsereFiltro & " Select @i = 0"
            ' The walk starts from the lowest employee number among the material's matching lines
            ' in the period.
            SqlInsereFiltro = SqlInsereFiltro & " Select @NumeroEmpregado = (Select Top 1 MeiosMateriaisEntradas.NumeroEmpregado"
            SqlInsereFiltro = SqlInsereFiltro & " FROM (MeiosMateriaisEntradasLinhas INNER JOIN MeiosMateriaisEntradas "
            SqlInsereFiltro = SqlInsereFiltro & " ON MeiosMateriaisEntradasLinhas.Armazem=MeiosMateriaisEntradas.Armazem And"
            SqlInsereFiltro = SqlInsereFiltro & " MeiosMateriaisEntradasLinhas.Entrada=MeiosMateriaisEntradas.Entrada)"
            SqlInsereFiltro = SqlInsereFiltro & " INNER JOIN MeiosMateriais"
            SqlInsereFiltro = SqlInsereFiltro & " ON MeiosMateriaisEntradasLinhas.CodigoMaterial=MeiosMateriais.CodigoMaterial"
            SqlInsereFiltro = SqlInsereFiltro & " Where MeiosMateriais.CodigoMaterial=@strCodigoMaterial And MeiosMateriaisEntradas.TipoEntrada In(0,11) And MeiosMateriaisEntradasLinhas.Data>=@dtDataInicio"
            SqlInsereFiltro = SqlInsereFiltro & " And MeiosMateriaisEntradasLinhas.Data<=@dtDataFim Order By MeiosMateriaisEntradas.NumeroEmpregado)"
            ' When no greater number is found, the Top 1 subquery yields NULL, the comparison is
            ' not true and the loop ends. A lowest number of zero or below ends it before any name
            ' is added.
            SqlInsereFiltro = SqlInsereFiltro & " While @NumeroEmpregado >0"
            SqlInsereFiltro = SqlInsereFiltro & " Begin"
            ' Each pass first reads the name for the current number, then moves to the next number
            ' above it.
            SqlInsereFiltro = SqlInsereFiltro & " Select @ResultVar1 = (Select Nome From Pessoal Where Pessoal.NumeroEmpregado=@NumeroEmpregado) Select @NumeroEmpregado = Cast((Select Top 1 MeiosMateriaisEntradas.NumeroEmpregado"
            SqlInsereFiltro = SqlInsereFiltro & " FROM (MeiosMateriaisEntradasLinhas INNER JOIN MeiosMateriaisEntradas"
            SqlInsereFiltro = SqlInsereFiltro & " ON MeiosMateriaisEntradasLinhas.Armazem=MeiosMateriaisEntradas.Armazem And"
            SqlInsereFiltro = SqlInsereFiltro & " MeiosMateriaisEntradasLinhas.Entrada=MeiosMateriaisEntradas.Entrada)"
            SqlInsereFiltro = SqlInsereFiltro & " INNER JOIN MeiosMateriais"
            SqlInsereFiltro = SqlInsereFiltro & " ON MeiosMateriaisEntradasLinhas.CodigoMaterial=MeiosMateriais.CodigoMaterial"
            SqlInsereFiltro = SqlInsereFiltro & " Where MeiosMateriais.CodigoMaterial=@strCodigoMaterial And MeiosMateriaisEntradas.TipoEntrada In(0,11) And MeiosMateriaisEntradasLinhas.Data>=@dtDataInicio"
            ' The Not ... <= condition keeps only numbers strictly above the current one. This is
            ' what makes each number appear once even when it has many lines.
            SqlInsereFiltro = SqlInsereFiltro & " And MeiosMateriaisEntradasLinhas.Data<=@dtDataFim And Not MeiosMateriaisEntradas.NumeroEmpregado<=@NumeroEmpregado Order By MeiosMateriaisEntradas.NumeroEmpregado) As Int)"
            ' @i is zero only on the first pass, so the first name is taken alone and each later
            ' one is appended after the separator.
            SqlInsereFiltro = SqlInsereFiltro & " Select @ResultVar = Case When @i > 0 Then @ResultVar + ' ; ' + @ResultVar1 Else @ResultVar1 End"
            SqlInsereFiltro = SqlInsereFiltro & " Select @i = @i + 1"
            SqlInsereFiltro = SqlInsereFiltro & " End"
            SqlInsereFiltro = SqlInsereFiltro & " RETURN @ResultVar "
            SqlInsereFiltro = SqlInsereFiltro & " END;"
            ' The function text is sent on every load, before the report query that references it
            ' is run.
            lngRetorno = LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecNonQuery(SqlInsereFiltro)

            ' Proprietários que locaram imóveis em saidas
            SqlInsereFiltro = "CREATE FUNCTION [dbo].[NomeCondominosSaidas](@strCodigoMaterial As VarChar(20), @dtDataInicio Date, @dtDataFim Date)"
            ' NomeCondominosSaidas mirrors NomeCondominosEntradas step for step. It walks exit
            ' lines of types 0 and 11, joined to their headers on Saida and Armazem.
            SqlInsereFiltro = SqlInsereFiltro & " RETURNS VARCHAR(100)"
            SqlInsereFiltro = SqlInsereFiltro & " AS"
            SqlInsereFiltro = SqlInsereFiltro & " BEGIN "
            SqlInsereFiltro = SqlInsereFiltro & " DECLARE @ResultVar VARCHAR(100)"
            SqlInsereFiltro = SqlInsereFiltro & " DECLARE @ResultVar1 VARCHAR(100)"
            SqlInsereFiltro = SqlInsereFiltro & " DECLARE @NumeroEmpregado Int"
            SqlInsereFiltro = SqlInsereFiltro & " DECLARE @i Int"
            SqlInsereFiltro = SqlInsereFiltro & " Select @i = 0"
            SqlInsereFiltro = SqlInsereFiltro & " Select @NumeroEmpregado = (Select Top 1 MeiosMateriaisSaidas.NumeroEmpregado"
            SqlInsereFiltro = SqlInsereFiltro & " FROM (MeiosMateriaisSaidasLinhas INNER JOIN MeiosMateriaisSaidas "
            SqlInsereFiltro = SqlInsereFiltro & " ON MeiosMateriaisSaidasLinhas.Armazem=MeiosMateriaisSaidas.Armazem And"
            SqlInsereFiltro = SqlInsereFiltro & " MeiosMateriaisSaidasLinhas.Saida=MeiosMateriaisSaidas.Saida)"
            SqlInsereFiltro = SqlInsereFiltro & " INNER JOIN MeiosMateriais"
            SqlInsereFiltro = SqlInsereFiltro & " ON MeiosMateriaisSaidasLinhas.CodigoMaterial=MeiosMateriais.CodigoMaterial"
            SqlInsereFiltro = SqlInsereFiltro & " Where MeiosMateriais.CodigoMaterial=@strCodigoMaterial And MeiosMateriaisSaidas.TipoSaida In(0,11) And MeiosMateriaisSaidasLinhas.Data>=@dtDataInicio"
            SqlInsereFiltro = SqlInsereFiltro & " And MeiosMateriaisSaidasLinhas.Data<=@dtDataFim Order By MeiosMateriaisSaidas.NumeroEmpregado)"
            SqlInsereFiltro = SqlInsereFiltro & " While @NumeroEmpregado >0"
            SqlInsereFiltro = SqlInsereFiltro & " Begin"
            SqlInsereFiltro = SqlInsereFiltro & " Select @ResultVar1 = (Select Nome From Pessoal Where Pessoal.NumeroEmpregado=@NumeroEmpregado) Select @NumeroEmpregado = Cast((Select Top 1 MeiosMateriaisSaidas.NumeroEmpregado"
            SqlInsereFiltro = SqlInsereFiltro & " FROM (MeiosMateriaisSaidasLinhas INNER JOIN MeiosMateriaisSaidas"
            SqlInsereFiltro = SqlInsereFiltro & " ON MeiosMateriaisSaidasLinhas.Armazem=MeiosMateriaisSaidas.Armazem And"
            SqlInsereFiltro = SqlInsereFiltro & " MeiosMateriaisSaidasLinhas.Saida=MeiosMateriaisSaidas.Saida)"
            SqlInsereFiltro = SqlInsereFiltro & " INNER JOIN MeiosMateriais"
            SqlInsereFiltro = SqlInsereFiltro & " ON MeiosMateriaisSaidasLinhas.CodigoMaterial=MeiosMateriais.CodigoMaterial"
            SqlInsereFiltro = SqlInsereFiltro & " Where MeiosMateriais.CodigoMaterial=@strCodigoMaterial And MeiosMateriaisSaidas.TipoSaida In(0,11) And MeiosMateriaisSaidasLinhas.Data>=@dtDataInicio"
            SqlInsereFiltro = SqlInsereFiltro & " And MeiosMateriaisSaidasLinhas.Data<=@dtDataFim And Not MeiosMateriaisSaidas.NumeroEmpregado<=@NumeroEmpregado Order By MeiosMateriaisSaidas.NumeroEmpregado) As Int)"
            ' Same accumulation as the entry function. The VARCHAR(100) variable cuts the joined
            ' list at 100 characters.
            SqlInsereFiltro = SqlInsereFiltro & " Select @ResultVar = Case When @i > 0 Then @ResultVar + ' ; ' + @ResultVar1 Else @ResultVar1 End"
            SqlInsereFiltro = SqlInsereFiltro & " Select @i = @i + 1"
            SqlInsereFiltro = SqlInsereFiltro & " End"
            SqlInsereFiltro = SqlInsereFiltro & " RETURN @ResultVar "
            SqlInsereFiltro = SqlInsereFiltro & " END;"
            lngRetorno = LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecNonQuery(SqlInsereFiltro)

            ' relatório
            strSQlSelectEntradas = "SELECT 0 AS Ordem, 0 AS Tipo, MeiosMateriais.ImprimirEtiquetas As Ordem2, Min(MeiosMateriaisEntradasLinhas.Data) As Data, MeiosMateriais.CodigoEstrutura, MeiosMateriais.CodigoMaterial," & _
                                    " MeiosMateriais.Descricao + Case When MeiosMateriais.CodigoTipo=7 And Max(MeiosMateriaisEntradas.NumeroEmpregado)>0 Then ' - ' + dbo.NomeCondominosEntradas(MeiosMateriais.CodigoMaterial,'" & Format(Dt_Inicio_Periodo, "yyyy-MM-dd") & "','" & Format(Dt_Fim_Periodo, "yyyy-MM-dd") & "') Else '' End  As Descricao," & _
                                    " Null As Totais, Sum(MeiosMateriaisEntradasLinhas.Preco) AS Receita, Null AS Despesa, Max(MeiosMateriaisEntradas.TipoEntrada) As TipoMovimento"

            ' Lines are matched to their header on both Armazem and Entrada, then to
            ' MeiosMateriais for the grouping and description columns.
            strSQlSelectEntradas = strSQlSelectEntradas & " FROM (MeiosMateriaisEntradasLinhas INNER JOIN MeiosMateriaisEntradas ON (MeiosMateriaisEntradasLinhas.Armazem = MeiosMateriaisEntradas.Armazem) AND (MeiosMateriaisEntradasLinhas.Entrada = MeiosMateriaisEntradas.Entrada)) INNER JOIN MeiosMateriais ON MeiosMateriaisEntradasLinhas.CodigoMaterial = MeiosMateriais.CodigoMaterial"
            ' Only types 0 and 11 enter the report. Type 10 rows are read by the forecast, payment
            ' and ContaPrazo queries instead.
            strSQlSelectEntradas = strSQlSelectEntradas & " Where MeiosMateriaisEntradas.Armazem='" & strArmazem & "' And MeiosMateriaisEntradas.TipoEntrada In(0,11)"
            strSQlSelectEntradas = strSQlSelectEntradas & " And MeiosMateriaisEntradasLinhas.Data>='" & Format(Dt_Inicio_Periodo, "yyyy-MM-dd") & "'"
            strSQlSelectEntradas = strSQlSelectEntradas & " And MeiosMateriaisEntradasLinhas.Data<='" & Format(Dt_Fim_Periodo, "yyyy-MM-dd") & "'"
            ' Gives one row per material. CodigoTipo must be grouped because the CASE in the
            ' description tests it. TipoEntrada is aggregated with Max, so a material with both
            ' type 0 and type 11 entries still yields a single row.
            strSQlSelectEntradas = strSQlSelectEntradas & " GROUP BY MeiosMateriais.ImprimirEtiquetas, MeiosMateriais.CodigoEstrutura, MeiosMateriais.CodigoMaterial, MeiosMateriais.Descricao, MeiosMateriais.CodigoTipo"

            ' Exits mirror entries, but with Ordem and Tipo 1 and the amount in Despesa, so after
            ' the final sort all entry rows come before exit rows.
            strSQlSelectSaidas = "SELECT 1 AS Ordem, 1 AS Tipo, MeiosMateriais.ImprimirEtiquetas As Ordem2, Min(MeiosMateriaisSaidasLinhas.Data) As Data, MeiosMateriais.CodigoEstrutura, MeiosMateriais.CodigoMaterial," & _
                                  " MeiosMateriais.Descricao + Case When MeiosMateriais.CodigoTipo=7 And Max(MeiosMateriaisSaidas.NumeroEmpregado)>0 Then ' - ' + dbo.NomeCondominosSaidas(MeiosMateriais.CodigoMaterial,'" & Format(Dt_Inicio_Periodo, "yyyy-MM-dd") & "','" & Format(Dt_Fim_Periodo, "yyyy-MM-dd") & "') Else '' End  As Descricao," & _
                                  " Null As Totais, Null AS Receita, Sum(MeiosMateriaisSaidasLinhas.Preco) AS Despesa, MeiosMateriaisSaidas.TipoSaida As TipoMovimento"

            strSQlSelectSaidas = strSQlSelectSaidas & " FROM (MeiosMateriaisSaidasLinhas INNER JOIN MeiosMateriaisSaidas ON (MeiosMateriaisSaidasLinhas.Saida = MeiosMateriaisSaidas.Saida) AND (MeiosMateriaisSaidasLinhas.Armazem = MeiosMateriaisSaidas.Armazem)) INNER JOIN MeiosMateriais ON MeiosMateriaisSaidasLinhas.CodigoMaterial = MeiosMateriais.CodigoMaterial"
            strSQlSelectSaidas = strSQlSelectSaidas & " Where MeiosMateriaisSaidas.Armazem='" & strArmazem & "' And MeiosMateriaisSaidas.TipoSaida In(0,11)"
            strSQlSelectSaidas = strSQlSelectSaidas & " And MeiosMateriaisSaidasLinhas.Data>='" & Format(Dt_Inicio_Periodo, "yyyy-MM-dd") & "'"
            strSQlSelectSaidas = strSQlSelectSaidas & " And MeiosMateriaisSaidasLinhas.Data<='" & Format(Dt_Fim_Periodo, "yyyy-MM-dd") & "'"
            ' Unlike entries, TipoSaida is grouped here. A material with exits of both type 0 and
            ' type 11 therefore yields two rows, one per type.
            strSQlSelectSaidas = strSQlSelectSaidas & " GROUP BY MeiosMateriais.ImprimirEtiquetas, MeiosMateriais.CodigoEstrutura, MeiosMateriais.CodigoMaterial, MeiosMateriais.Descricao, MeiosMateriais.CodigoTipo, MeiosMateriaisSaidas.TipoSaida"

            ' Forecast side: type 10 entries as Receita, one row per material, with no warehouse
            ' filter and no appended names.
            strSQlSelectPrevisaoEntradas = "SELECT 0 AS Ordem, 0 AS Tipo, MeiosMateriais.ImprimirEtiquetas As Ordem2, Min(MeiosMateriaisEntradasLinhas.Data) As Data, MeiosMateriais.CodigoMaterial As Codigo, MeiosMateriais.Descricao, Null As Totais, Sum(MeiosMateriaisEntradasLinhas.Preco) AS Receita, Null AS Despesa"
            strSQlSelectPrevisaoEntradas = strSQlSelectPrevisaoEntradas & " FROM (MeiosMateriaisEntradasLinhas INNER JOIN MeiosMateriaisEntradas ON (MeiosMateriaisEntradasLinhas.Armazem = MeiosMateriaisEntradas.Armazem) AND (MeiosMateriaisEntradasLinhas.Entrada = MeiosMateriaisEntradas.Entrada)) INNER JOIN MeiosMateriais ON MeiosMateriaisEntradasLinhas.CodigoMaterial = MeiosMateriais.CodigoMaterial"
            ' Material types 9 and 10 are excluded here because the payment and ContaPrazo queries
            ' read them.
            strSQlSelectPrevisaoEntradas = strSQlSelectPrevisaoEntradas & " Where Not MeiosMateriais.CodigoTipo In(9,10) And MeiosMateriaisEntradas.TipoEntrada=10"
            strSQlSelectPrevisaoEntradas = strSQlSelectPrevisaoEntradas & " And MeiosMateriaisEntradasLinhas.Data>='" & Format(Dt_Inicio_Periodo, "yyyy-MM-dd") & "'"
            strSQlSelectPrevisaoEntradas = strSQlSelectPrevisaoEntradas & " And MeiosMateriaisEntradasLinhas.Data<='" & Format(Dt_Fim_Periodo, "yyyy-MM-dd") & "'"
            strSQlSelectPrevisaoEntradas = strSQlSelectPrevisaoEntradas & " GROUP BY MeiosMateriais.ImprimirEtiquetas, MeiosMateriais.CodigoMaterial, MeiosMateriais.Descricao"

            ' The lowercase alias has no effect, because a UNION takes its column names from its
            ' first SELECT.
            strSQlSelectPrevisaoSaidas = "SELECT 1 AS Ordem, 1 AS Tipo, MeiosMateriais.ImprimirEtiquetas As Ordem2, Min(MeiosMateriaisSaidasLinhas.Data) As Data, MeiosMateriais.CodigoMaterial As codigo, MeiosMateriais.Descricao, Null As Totais, Null AS Receita, Sum(MeiosMateriaisSaidasLinhas.Preco) AS Despesa"
            strSQlSelectPrevisaoSaidas = strSQlSelectPrevisaoSaidas & " FROM (MeiosMateriaisSaidasLinhas INNER JOIN MeiosMateriaisSaidas ON (MeiosMateriaisSaidasLinhas.Saida = MeiosMateriaisSaidas.Saida) AND (MeiosMateriaisSaidasLinhas.Armazem = MeiosMateriaisSaidas.Armazem)) INNER JOIN MeiosMateriais ON MeiosMateriaisSaidasLinhas.CodigoMaterial = MeiosMateriais.CodigoMaterial"
            strSQlSelectPrevisaoSaidas = strSQlSelectPrevisaoSaidas & " Where Not MeiosMateriais.CodigoTipo In(9,10) And MeiosMateriaisSaidas.TipoSaida=10"
            strSQlSelectPrevisaoSaidas = strSQlSelectPrevisaoSaidas & " And MeiosMateriaisSaidasLinhas.Data>='" & Format(Dt_Inicio_Periodo, "yyyy-MM-dd") & "'"
            strSQlSelectPrevisaoSaidas = strSQlSelectPrevisaoSaidas & " And MeiosMateriaisSaidasLinhas.Data<='" & Format(Dt_Fim_Periodo, "yyyy-MM-dd") & "'"
            strSQlSelectPrevisaoSaidas = strSQlSelectPrevisaoSaidas & " GROUP BY MeiosMateriais.ImprimirEtiquetas, MeiosMateriais.CodigoMaterial, MeiosMateriais.Descricao"

            ' Payments are type 10 entries of material type 9, with Prestacao set to half of
            ' Anual. A total of 1200 gives a Prestacao of 600.
            strSQlSelectPagamentos = "SELECT 0 AS Ordem, 0 AS Tipo, MeiosMateriais.ImprimirEtiquetas As Ordem2, Min(MeiosMateriaisEntradasLinhas.Data) As Data, MeiosMateriais.CodigoMaterial As Codigo, MeiosMateriais.Descricao, Sum(MeiosMateriaisEntradasLinhas.Preco) AS Anual, Sum(MeiosMateriaisEntradasLinhas.Preco)/2 AS Prestacao"
            strSQlSelectPagamentos = strSQlSelectPagamentos & " FROM (MeiosMateriaisEntradasLinhas INNER JOIN MeiosMateriaisEntradas ON (MeiosMateriaisEntradasLinhas.Armazem = MeiosMateriaisEntradas.Armazem) AND (MeiosMateriaisEntradasLinhas.Entrada = MeiosMateriaisEntradas.Entrada)) INNER JOIN MeiosMateriais ON MeiosMateriaisEntradasLinhas.CodigoMaterial = MeiosMateriais.CodigoMaterial"
            strSQlSelectPagamentos = strSQlSelectPagamentos & " Where MeiosMateriais.CodigoTipo=9 And MeiosMateriaisEntradas.TipoEntrada=10"
            strSQlSelectPagamentos = strSQlSelectPagamentos & " And MeiosMateriaisEntradasLinhas.Data>='" & Format(Dt_Inicio_Periodo, "yyyy-MM-dd") & "'"
            strSQlSelectPagamentos = strSQlSelectPagamentos & " And MeiosMateriaisEntradasLinhas.Data<='" & Format(Dt_Fim_Periodo, "yyyy-MM-dd") & "'"
            strSQlSelectPagamentos = strSQlSelectPagamentos & " GROUP BY MeiosMateriais.ImprimirEtiquetas, MeiosMateriais.CodigoMaterial, MeiosMateriais.Descricao"

            ' ContaPrazo rows are type 10 entries of material type 10, in the same column layout
            ' as the forecast rows.
            strSQlSelectContaPrazo = "SELECT 0 AS Ordem, 0 AS Tipo, MeiosMateriais.ImprimirEtiquetas As Ordem2, Min(MeiosMateriaisEntradasLinhas.Data) As Data, MeiosMateriais.CodigoMaterial As Codigo, MeiosMateriais.Descricao, Null As Totais, Sum(MeiosMateriaisEntradasLinhas.Preco) AS Receita, Null AS Despesa"
            strSQlSelectContaPrazo = strSQlSelectContaPrazo & " FROM (MeiosMateriaisEntradasLinhas INNER JOIN MeiosMateriaisEntradas ON (MeiosMateriaisEntradasLinhas.Armazem = MeiosMateriaisEntradas.Armazem) AND (MeiosMateriaisEntradasLinhas.Entrada = MeiosMateriaisEntradas.Entrada)) INNER JOIN MeiosMateriais ON MeiosMateriaisEntradasLinhas.CodigoMaterial = MeiosMateriais.CodigoMaterial"
            strSQlSelectContaPrazo = strSQlSelectContaPrazo & " Where MeiosMateriais.CodigoTipo=10 And MeiosMateriaisEntradas.TipoEntrada=10"
            strSQlSelectContaPrazo = strSQlSelectContaPrazo & " And MeiosMateriaisEntradasLinhas.Data>='" & Format(Dt_Inicio_Periodo, "yyyy-MM-dd") & "'"
            strSQlSelectContaPrazo = strSQlSelectContaPrazo & " And MeiosMateriaisEntradasLinhas.Data<='" & Format(Dt_Fim_Periodo, "yyyy-MM-dd") & "'"
            strSQlSelectContaPrazo = strSQlSelectContaPrazo & " GROUP BY MeiosMateriais.ImprimirEtiquetas, MeiosMateriais.CodigoMaterial, MeiosMateriais.Descricao"

            ' The two branches line up by position, 11 columns each. UNION drops any rows that are
            ' identical in every column.
            strSQlSelect = "Select * From ( " & strSQlSelectEntradas & " Union " & strSQlSelectSaidas & ") As ReceitasDespesas"
            ' The totals row reuses the same union as a derived table. SUM skips NULLs, so entry
            ' rows of 500 and 300 and an exit row of 200 give Receita 800 and Despesa 200. Its
            ' Codigo column lands under CodigoMaterial because positions decide.
            strSQlSelectTotais = " SELECT 2 As Ordem, 3 As Tipo, Null As Ordem2, Null As Data, Null As CodigoEstrutura, Null As Codigo, Null As Descricao, 'Totais:' As Totais"
            strSQlSelectTotais = strSQlSelectTotais & ", Sum(ReceitasDespesas.Receita) As Receita, Sum(ReceitasDespesas.Despesa) As Despesa, Null As TipoMovimento"
            strSQlSelectTotais = strSQlSelectTotais & " FROM (" & strSQlSelect & ") As ReceitasDespesas "

            strSQlSelect = strSQlSelect & " Union " & strSQlSelectTotais
            ' Sorting by Ordem, then Tipo, gives entries, then exits, then the totals row. Within
            ' each block, Ordem2 (ImprimirEtiquetas) orders the materials.
            strSQlSelect = strSQlSelect & " Order By Ordem, Tipo, Ordem2"

            ' The forecast grid follows the same union-plus-totals pattern over nine matching
            ' columns, so the totals row's Receita and Despesa are sums of the forecast rows.
            strSQlSelectPrevisao = "Select * From ( " & strSQlSelectPrevisaoEntradas & " Union " & strSQlSelectPrevisaoSaidas & ") As ReceitasDespesas"
            strSQlSelectTotaisPrevisao = " SELECT 2 As Ordem, 3 As Tipo, Null As Ordem2, Null As Data, Null As Codigo, Null As Descricao, 'Totais:' As Totais"
            strSQlSelectTotaisPrevisao = strSQlSelectTotaisPrevisao & ", Sum(ReceitasDespesas.Receita) As Receita, Sum(ReceitasDespesas.Despesa) As Despesa"
            strSQlSelectTotaisPrevisao = strSQlSelectTotaisPrevisao & " FROM (" & strSQlSelectPrevisao & ") As ReceitasDespesas "
            strSQlSelectPrevisao = strSQlSelectPrevisao & " Union " & strSQlSelectTotaisPrevisao

            ' The main report query is given both as the first report SQL and as the export SQL.
            strSQlSelectExport = strSQlSelect
            strSQlExp = strSQlSelect
            strSQlSelectPrevisaoExp = strSQlSelectPrevisao

            ' Preenche grelha 01
            LigacaoOleDb.DataAdapter.SelectCommand.CommandText = strSQlSelect
            ' Fill runs whatever command is currently on the shared adapter, so each CommandText
            ' assignment must come before its Fill.
            LigacaoOleDb.DataAdapter.Fill(dtDadosRelatorio)
            grdDadosRelatorio.DataSource = dtDadosRelatorio
            grdDadosRelatorio.DataBind()
            ' Preenche grelha Contas a prazo
            LigacaoOleDb.DataAdapter.SelectCommand.CommandText = strSQlSelectContaPrazo
            LigacaoOleDb.DataAdapter.Fill(dtDadosContaPrazo)
            grdDadosContaPrazo.DataSource = dtDadosContaPrazo
            grdDadosContaPrazo.DataBind()
            ' Preenche grelha Previsão
            LigacaoOleDb.DataAdapter.SelectCommand.CommandText = strSQlSelectPrevisao
            LigacaoOleDb.DataAdapter.Fill(dtDadosPrevisao)
            grdDadosPrevisao.DataSource = dtDadosPrevisao
            grdDadosPrevisao.DataBind()
            ' Preenche grelha pagamentos
            LigacaoOleDb.DataAdapter.SelectCommand.CommandText = strSQlSelectPagamentos
            LigacaoOleDb.DataAdapter.Fill(dtDadosPagamentos)
            grdDadosPagamentos.DataSource = dtDadosPagamentos
            grdDadosPagamentos.DataBind()

            ' Para exportação
            Relatorios.DefinirSQL(strSQlExp)
            ' The other three queries go to Relatorios in the same order their grids were filled,
            ' and the year label is passed as the filter text.
            Relatorios.DefinirSQL2(strSQlSelectContaPrazo)
            Relatorios.DefinirSQL3(strSQlSelectPrevisaoExp)
            Relatorios.DefinirSQL4(strSQlSelectPagamentos)
            Relatorios.DefinirSqlFiltro(lblAno.Text)
            Relatorios.DefinirTitulo("Documentos")
            Relatorios.DefinirSQLExportacaoHeader(strSQlSelectExportHeader)
            Relatorios.DefinirSQLExportacao(strSQlSelectExport)

        Catch ex As Exception
            ' Any failure inside the Try ends the load here, with the exception message shown in
            ' red.
            lblMsg.ForeColor = Drawing.Color.Red
            lblMsg.Text = "Erro: " & ex.Message
            lblMsg.Visible = True
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Search entry point. An error not caught inside CarregaGrelha jumps to L0, which ends the
    ''' method with no message shown.
    ''' </summary>
    Protected Sub Pesquisar()

        On Error GoTo L0
        CarregaGrelha()
        Exit Sub
L0:

    End Sub

End Class
