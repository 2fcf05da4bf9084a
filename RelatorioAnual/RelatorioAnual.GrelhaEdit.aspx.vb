Imports System.Data
Imports LordaVex
Imports LordaVex.DAL.OLEDB
Imports System.Web.UI.WebControls

Partial Public Class RelatorioAnual
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Fills grdDadosEdit with the individual movement lines of the type in lblTipoMovimento, for
    ''' warehouse "1". Entry lines are always read; exit lines are added only for "Previsao". When a
    ''' filter is chosen, it also ensures a MesesAberturaFecho row exists and shows the period
    ''' bounds in lblDataInicioAno and lblDataFimAno. grdDadosEdit_RowDataBound later reads those
    ''' labels to start its running balance.
    ''' </summary>
    Private Sub CarregaGrelhaEdit(ByVal strOrigemDados As String)
        Dim objDA As New LigacaoOLEDB
        Dim objDTDados As New DataTable
        Dim objDT As New DataTable
        Dim dDataFim As Date
        Dim dDataInicio As Date
        Dim lngAno As Integer
        Dim lResult As Long
        Dim strSQLStr As String = ""
        Dim strSelectReceitas As String = ""
        Dim strDespesas As String = ""
        Dim strSelectDespesas As String = ""
        Dim strOrdem As String = ""
        Dim strAbrirNegritoGrelha As String = "<FONT style=""BACKGROUND-COLOR: #330099"" color=""#ffffff"">"
        Dim strFecharNegritoGrelha As String = "</FONT>"
        ' Rows 1 to 6 take each filter's value in column 0 and its date in column 1. Row 0 and
        ' column 2 stay unset.
        Dim matFiltroValores(6, 2) As String
        Dim transacoes As String


        Try
            Dim strData2 As String = ""
            Dim strData1 As String = ""
            Dim strArmazem As String = "1"
            Dim strFiltro2 As String = ""
            ' With no filter selected, strFiltro2 stays empty. The period block is then skipped,
            ' the labels keep their earlier text and the query has no Where on the outer table.
            If txtFiltro.Text <> "" Then
                matFiltroValores(1, 0) = txtFiltroValor1.Text
                matFiltroValores(1, 1) = txtFiltroData1.Text
                matFiltroValores(2, 0) = txtFiltroValor2.Text
                matFiltroValores(2, 1) = txtFiltroData2.Text
                matFiltroValores(3, 0) = txtFiltroValor3.Text
                matFiltroValores(3, 1) = txtFiltroData3.Text
                matFiltroValores(4, 0) = txtFiltroValor4.Text
                matFiltroValores(4, 1) = txtFiltroData4.Text
                matFiltroValores(5, 0) = txtFiltroValor5.Text
                matFiltroValores(5, 1) = txtFiltroData5.Text
                matFiltroValores(6, 0) = txtFiltroValor6.Text
                matFiltroValores(6, 1) = txtFiltroData6.Text
                strFiltro2 = FuncoesWeb.CriaFiltro2(CInt(txtFiltro.SelectedValue), matFiltroValores, "", "")
                ' Only for the sqloledb provider are the filter's date literals rewritten by
                ' DatasEntreAspas.
                If strFiltro2 <> "" AndAlso InStr(FuncoesWeb.LerWebConfig("ConnStr"), "sqloledb") <> 0 Then
                    strFiltro2 = FuncoesWeb.DatasEntreAspas(strFiltro2)
                End If
            End If
            If strFiltro2 <> "" Then
                ' The result is split on ";", and fields 2, 3 and 12 are read as start date, end
                ' date and year. A string with fewer than 13 fields throws, and the Catch reports
                ' it.
                transacoes = FuncoesWeb.lerfiltroSeleccionado(CInt(txtFiltro.Text), _
                                                                        txtFiltroValor1.Text, txtFiltroData1.Text, _
                                                                        txtFiltroValor2.Text, txtFiltroData2.Text, _
                                                                        txtFiltroValor3.Text, txtFiltroData3.Text, _
                                                                        txtFiltroValor4.Text, txtFiltroData4.Text, _
                                                                        txtFiltroValor5.Text, txtFiltroData5.Text, _
                                                                        txtFiltroValor6.Text, txtFiltroData6.Text, _
                                                                        "")
                If transacoes.Split(CChar(";"))(2) <> "" Then
                    dDataInicio = CDate(transacoes.Split(CChar(";"))(2))
                End If
                ' A Date compared with Nothing tests for its default value, so an empty start
                ' field falls back to the current date and time.
                If dDataInicio = Nothing Then
                    dDataInicio = Now
                End If
                If transacoes.Split(CChar(";"))(3) <> "" Then
                    dDataFim = CDate(transacoes.Split(CChar(";"))(3))
                Else
                    ' With no end date, the period ends on 31 December of the start year, e.g. a
                    ' start of 2023-03-05 gives 2023-12-31.
                    dDataFim = CDate(Year(dDataInicio) & "-" & "12" & "-" & "31")
                End If
                ' lngAno stays 0 when field 12 is empty, which sends the labels down the Else
                ' branch below.
                If transacoes.Split(CChar(";"))(12) <> "" Then
                    lngAno = CInt(transacoes.Split(CChar(";"))(12))
                End If
                ' Appending "" turns a NULL scalar into an empty string. A missing year is then
                ' created as 1 January to 31 December, month 1, situation 1, opened today.
                If LigacaoFastOLEDB.FastExecScalar("Select Top 1 DataInicio From MesesAberturaFecho Where MesesAberturaFecho.Ano=" & Year(dDataInicio)) & "" = "" Then
                    lResult = LigacaoFastOLEDB.FastExecNonQuery("Insert Into MesesAberturaFecho(Ano, Mes, Situacao, Abertura, DataInicio, DataFim) " & _
                                                                "Values(" & Year(dDataInicio) & ", 1, 1, " & _
                                                                "'" & Format$(Now, "yyyy-MM-dd") & "', " & _
                                                                "'" & Format$(CDate(Year(dDataInicio) & "-" & "01" & "-" & "01"), "yyyy-MM-dd") & "', " & _
                                                                "'" & Format$(CDate(Year(dDataInicio) & "-" & "12" & "-" & "31"), "yyyy-MM-dd") & "')")
                End If

                If lngAno > 0 Then
                    lblDataInicioAno.Text = CStr(LigacaoFastOLEDB.FastExecScalar("Select Top 1 DataInicio From MesesAberturaFecho Where MesesAberturaFecho.Ano=" & lngAno))
                    lblDataFimAno.Text = CStr(LigacaoFastOLEDB.FastExecScalar("Select Top 1 DataFim From MesesAberturaFecho Where MesesAberturaFecho.Ano=" & lngAno))
                Else
                    lblDataInicioAno.Text = CStr(LigacaoFastOLEDB.FastExecScalar("Select Top 1 DataInicio From MesesAberturaFecho Where MesesAberturaFecho.Ano=" & Year(dDataInicio)))
                    lblDataFimAno.Text = CStr(LigacaoFastOLEDB.FastExecScalar("Select Top 1 DataFim From MesesAberturaFecho Where MesesAberturaFecho.Ano=" & Year(dDataFim)))
                End If
            End If

            strSelectReceitas = " SELECT"
            ' For forecasts (type 10), Ordem groups rows by material type: 6 gives 0, 9 gives 3
            ' and any other type gives 4. Every other movement type uses a constant Ordem of 1.
            If Val(lblTipoMovimento.Text) = 10 Then
                strSelectReceitas += " Case when MeiosMateriais.CodigoTipo In(6) Then 0 Else Case when MeiosMateriais.CodigoTipo In(9) Then 3 Else 4 End End As Ordem"
            Else
                strSelectReceitas += " 1 As Ordem"
            End If
            ' Tipo 1 marks entries and 2 marks exits. Ano is taken from the first period whose
            ' bounds contain the movement date, or NULL when none does.
            strSelectReceitas += ", 1 As Tipo, MeiosMateriaisEntradas.Entrada As Movimento, " & _
                    "(Select Top 1 MesesAberturaFecho.Ano From MesesAberturaFecho Where " & _
                    "MeiosMateriaisEntradas.Data>=MesesAberturaFecho.DataInicio And " & _
                    "MeiosMateriaisEntradas.Data<=MesesAberturaFecho.DataFim) As Ano, " & _
                    "MeiosMateriaisEntradas.Data, MeiosMateriaisEntradas.IdObjecto,"
            ' When the header has an employee number above 0, " - " and that person's name are
            ' appended to the material description.
            strSelectReceitas += " MeiosMateriais.Descricao + Case When MeiosMateriaisEntradas.NumeroEmpregado>0 Then ' - ' + (Select Pessoal.Nome From Pessoal Where Pessoal.NumeroEmpregado=MeiosMateriaisEntradas.NumeroEmpregado) Else '' End  As Descricao,"
            strSelectReceitas += " MeiosMateriaisEntradasLinhas.Contador, MeiosMateriaisEntradasLinhas.CodigoMaterial, MeiosMateriaisEntradasLinhas.UnidadeMovimentacao, MeiosMateriaisEntradasLinhas.Quantidade As QuantidadeEntrada, Null As QuantidadeSaida,"
            ' Saldo is an empty placeholder that grdDadosEdit_RowDataBound fills per row.
            strSelectReceitas += " MeiosMateriaisEntradasLinhas.Preco As Receita, Null As Despesa, '' As Saldo, MeiosMateriaisEntradas.NumeroEmpregado"
            strSelectReceitas += " FROM MeiosMateriais INNER JOIN (MeiosMateriaisEntradasLinhas INNER JOIN MeiosMateriaisEntradas ON MeiosMateriaisEntradasLinhas.Entrada = MeiosMateriaisEntradas.Entrada And MeiosMateriaisEntradasLinhas.Armazem = MeiosMateriaisEntradas.Armazem) ON MeiosMateriais.CodigoMaterial = MeiosMateriaisEntradasLinhas.CodigoMaterial"
            ' The movement type text goes straight into the SQL for both entries and exits.
            strSelectReceitas += " Where MeiosMateriaisEntradas.TipoEntrada=" & lblTipoMovimento.Text & " And MeiosMateriaisEntradas.Armazem='" & strArmazem & "'"
            ' The origin narrows entries to one material type: 6 for Previsao, 9 for Pagamentos
            ' and 10 for ContaPrazo. Any other origin leaves every material type in.
            If strOrigemDados = "Previsao" Then
                strSelectReceitas += "And MeiosMateriais.CodigoTipo In(6)" 'R
            ElseIf strOrigemDados = "Pagamentos" Then
                strSelectReceitas += "And MeiosMateriais.CodigoTipo In(9)" 'P
            ElseIf strOrigemDados = "ContaPrazo" Then
                strSelectReceitas += "And MeiosMateriais.CodigoTipo In(10)" 'C.P.
            End If

            strSelectDespesas = "SELECT 1 As Ordem, 2 As Tipo, MeiosMateriaisSaidas.Saida As Movimento, " & _
                    "(Select Top 1 MesesAberturaFecho.Ano From MesesAberturaFecho Where " & _
                    "MeiosMateriaisSaidas.Data>=MesesAberturaFecho.DataInicio And " & _
                    "MeiosMateriaisSaidas.Data<=MesesAberturaFecho.DataFim) As Ano, " & _
                    "MeiosMateriaisSaidas.Data, MeiosMateriaisSaidas.IdObjecto,"
            ' Exits are not joined to MeiosMateriais, so the description comes from a correlated
            ' subquery on the line's material code.
            strSelectDespesas += " (Select MeiosMateriais.Descricao From MeiosMateriais Where MeiosMateriais.CodigoMaterial=MeiosMateriaisSaidasLinhas.CodigoMaterial) + Case When MeiosMateriaisSaidas.NumeroEmpregado>0 Then ' - ' + (Select Pessoal.Nome From Pessoal Where Pessoal.NumeroEmpregado=MeiosMateriaisSaidas.NumeroEmpregado) Else '' End  As Descricao,"
            ' Columns must match the entries branch by position. Contador, QuantidadeEntrada and
            ' Receita are NULL here, mirroring the NULLs on the entries side.
            strSelectDespesas += " Null As Contador, MeiosMateriaisSaidasLinhas.CodigoMaterial, MeiosMateriaisSaidasLinhas.UnidadeMovimentacao, Null As QuantidadeEntrada, MeiosMateriaisSaidasLinhas.Quantidade as QuantidadeSaida,"
            strSelectDespesas += " Null As Receita, MeiosMateriaisSaidasLinhas.Preco As Despesa, '' As Saldo, MeiosMateriaisSaidas.NumeroEmpregado"
            strSelectDespesas += " FROM MeiosMateriaisSaidasLinhas INNER JOIN MeiosMateriaisSaidas ON MeiosMateriaisSaidasLinhas.Saida = MeiosMateriaisSaidas.Saida And MeiosMateriaisSaidasLinhas.Armazem = MeiosMateriaisSaidas.Armazem"
            strSelectDespesas += " Where MeiosMateriaisSaidas.TipoSaida=" & lblTipoMovimento.Text & " And MeiosMateriaisSaidas.Armazem='" & strArmazem & "'"

            ' The filter is applied to the outer derived table, so it can refer to the aliased
            ' columns such as Ano, Data and Descricao.
            If strOrigemDados = "Previsao" Then
                strSQLStr = "Select * From ( " & strSelectReceitas & " Union " & strSelectDespesas & ") As ReceitasDespesas" & IIf(strFiltro2 <> "", " Where " & strFiltro2, "")
            Else
                strSQLStr = "Select * From ( " & strSelectReceitas & ") As ReceitasDespesas" & IIf(strFiltro2 <> "", " Where " & strFiltro2, "")
            End If
            ' The sort comes from OpcoesFiltros for the chosen filter, or Data when none is
            ' stored. Val of an empty filter gives 0. Ordem always sorts first, and Tipo then
            ' Movimento break ties.
            strOrdem = LigacaoFastOLEDB.FastExecScalar("Select OpcoesFiltros.Ordenacao from OpcoesFiltros Where OpcoesFiltros.Filtro=" & Val(txtFiltro.Text)) & ""
            If strOrdem <> "" Then
                strSQLStr = strSQLStr & " Order By Ordem, " & strOrdem & ", Tipo, Movimento"
            Else
                strSQLStr = strSQLStr & " Order By Ordem, Data, Tipo, Movimento"
            End If

            objDA.DataAdapter.SelectCommand.CommandText = strSQLStr

            objDA.DataAdapter.Fill(objDT)
            grdDadosEdit.DataSource = objDT
            grdDadosEdit.DataBind()

            ' An empty result still binds, clearing the grid, and shows a blue notice instead of
            ' an error.
            If objDT.Rows.Count = 0 Then
                lblMsg.ForeColor = System.Drawing.Color.Blue
                lblMsg.Text = "Não existem registos para o filtro indicado"
                lblMsg.Visible = True
            Else
                lblMsg.Visible = False
            End If

        Catch exp As Exception
            ' A failure before DataBind leaves the grid showing whatever it was last bound to.
            lblMsg.ForeColor = System.Drawing.Color.Red
            lblMsg.Text = "Erro: " & exp.Message
            lblMsg.Visible = True
        End Try

    End Sub

    ''' <summary>
    ''' Formats each data row's date and amounts, computes its running balance through
    ''' SaldoAcumuladoPreco and hides the last eight cells of header and data rows.
    ''' </summary>
    Protected Sub grdDadosEdit_RowDataBound(ByVal sender As Object, ByVal e As GridViewRowEventArgs) Handles grdDadosEdit.RowDataBound
        ' fSoma starts at 0 on every call, so the value passed as the last argument is always 0.
        Dim fSoma As Double
        Dim sdata1 As Date
        Dim intTipo As Integer
        Dim strArmazem As String

        ' Static locals keep their values between rows of the same binding. Each one holds the key
        ' read from the last row of its kind, and both are passed on every call.
        Static lngSaldoEntrada As Long
        Static lngSaldoSaida As Long

        Try
            If e.Row.RowType = DataControlRowType.DataRow Then
                ' GridView renders NULL cells as &nbsp;. An empty Tipo cell makes CInt throw, and
                ' that row's balance is then skipped.
                intTipo = CInt(e.Row.Cells(indexEditTipo).Text.Replace("&nbsp;", ""))
                e.Row.Cells(indexEditData).Text = Format$(CDate(e.Row.DataItem("Data")), "dd-MM-yyyy")
                ' Receita and Despesa are formatted only when present, so the NULL side of each
                ' row stays blank.
                If e.Row.Cells(indexEditReceita).Text.Replace("&nbsp;", "") <> "" Then
                    e.Row.Cells(indexEditReceita).Text = Format$(e.Row.DataItem("Receita"), "F") & strMoedaSimbolo
                End If
                If e.Row.Cells(indexEditDespesa).Text.Replace("&nbsp;", "") <> "" Then
                    e.Row.Cells(indexEditDespesa).Text = Format$(e.Row.DataItem("Despesa"), "F") & strMoedaSimbolo
                End If
                ' The balance starts at the period start shown in the label, or at 1 January of
                ' the row's year when the label is empty.
                If lblDataInicioAno.Text <> "" Then
                    sdata1 = CDate(lblDataInicioAno.Text)
                Else
                    sdata1 = CDate(FuncoesWeb.FormataStrData("01-01-" & Year(e.Row.DataItem("Data")), "#"))
                End If
                ' A value of 1 in the third-from-last cell stores the eighth-from-last cell as the
                ' entry key; any other value stores it as the exit key. Both cells are hidden
                ' below.
                If Val(e.Row.Cells(e.Row.Cells.Count - 3).Text.Replace("&nbsp;", "")) = 1 Then
                    lngSaldoEntrada = CLng(Val(e.Row.Cells(e.Row.Cells.Count - 8).Text.Replace("&nbsp;", "")))
                Else
                    lngSaldoSaida = CLng(Val(e.Row.Cells(e.Row.Cells.Count - 8).Text.Replace("&nbsp;", "")))
                End If

                strArmazem = "1"

                ' The balance depends on the warehouse, both stored keys, the period start, the
                ' row date and its Tipo.
                fSoma = FuncoesWeb.SaldoAcumuladoPreco(strArmazem, lngSaldoEntrada, lngSaldoSaida, sdata1, e.Row.DataItem("Data"), intTipo, fSoma)
                e.Row.Cells(indexEditSaldo).Text = CStr(fSoma)
                ' The text was just set from CStr, so it is never empty and is always reformatted
                ' with the currency symbol.
                If e.Row.Cells(indexEditSaldo).Text.Replace("&nbsp;", "") <> "" Then
                    e.Row.Cells(indexEditSaldo).Text = Format$(CDbl(fSoma), "F") & strMoedaSimbolo
                End If
                ' Only negative balances are coloured red; zero keeps the default colour.
                If fSoma < 0 Then
                    e.Row.Cells(indexEditSaldo).ForeColor = System.Drawing.Color.Red
                End If
            End If
            ' Hiding the same eight trailing cells in the header and the data rows keeps the
            ' titles over the right columns. Footer and pager rows are left alone.
            If e.Row.RowType = DataControlRowType.Header Or e.Row.RowType = DataControlRowType.DataRow Then
                e.Row.Cells(e.Row.Cells.Count - 8).Visible = False
                e.Row.Cells(e.Row.Cells.Count - 7).Visible = False
                e.Row.Cells(e.Row.Cells.Count - 6).Visible = False
                e.Row.Cells(e.Row.Cells.Count - 5).Visible = False
                e.Row.Cells(e.Row.Cells.Count - 4).Visible = False
                e.Row.Cells(e.Row.Cells.Count - 3).Visible = False
                e.Row.Cells(e.Row.Cells.Count - 2).Visible = False
                e.Row.Cells(e.Row.Cells.Count - 1).Visible = False
            End If
        Catch ex As Exception
            ' Errors are reported per row and binding carries on, so a later row's error replaces
            ' an earlier message.
            lblMsg.ForeColor = System.Drawing.Color.Red
            lblMsg.Text = "Erro: " & ex.Message
            lblMsg.Visible = True
        End Try
    End Sub

End Class
