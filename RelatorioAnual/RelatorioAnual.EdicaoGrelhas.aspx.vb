' Drives the editing and deleting of rows in an annual report page that shows four grids: forecast
' (Previsao), report (Relatorio), payments (Pagamentos) and term account (ContaPrazo). Each grid's
' RowDataBound handler formats amount cells as fixed-point numbers followed by strMoedaSimbolo,
' hides helper columns, and in some grids hides the edit and delete buttons. Selecting a forecast
' or term-account row stores the data origin in lblOrigemDados and the movement type in
' lblTipoMovimento, then calls CarregaEdicao, which fills the edit panel and shows only the amount
' boxes that fit that origin. Deleting from those two grids needs permission, an open month and a
' second click tracked in lblAccao. It then looks up the entry or exit header id and deletes that
' material's line rows, reloading through CarregaGrelha when any row was removed. State between
' postbacks lives in label texts, not in fields.
Imports System.Data
Imports System.Data.OleDb
Imports System.Web
Imports System.Web.Security
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.WebControls.WebControl
Imports System.Web.UI.HtmlControls
Imports System.Char
Imports LordaVex
Imports LordaVex.DAL.OLEDB
Imports LordaVex.Web

Partial Public Class RelatorioAnual
    Inherits Page

    Private nAuxiliar As Long

    ''' <summary>
    ''' Fills and opens the edit panel for one selected row. It reads the origin from
    ''' lblOrigemDados, so callers must set that label first. The amounts arrive as grid cell text,
    ''' which already ends with the currency symbol added in RowDataBound. The symbol is stripped so
    ''' the boxes hold bare numbers: with strMoedaSimbolo set to "€", "12.50€" becomes "12.50".
    ''' </summary>
    Private Sub CarregaEdicao(strCodigoMaterial As String, dtData As Date, strDespesa As String, strReceita As String)
        Dim strOrigemDados As String = lblOrigemDados.Text
        strDespesa = Replace(strDespesa, strMoedaSimbolo, "") : strReceita = Replace(strReceita, strMoedaSimbolo, "")

        grdDadosEdit.Visible = True
        CarregaGrelhaEdit(strOrigemDados)

        CarregaComboDescricao()
        ' The employee combo is only reloaded when nothing is selected in it, and it is then
        ' hidden together with its label, so it never shows in this edit form.
        If cboNumeroEmpregado.SelectedValue = "" Then
            CarregaComboPessoal("NumeroEmpregado", 0)
            RotuloCondomino.Visible = False
            cboNumeroEmpregado.Visible = False
        End If

        pnlEdit.Visible = True
        txtReceita.Text = ""
        txtDespesa.Text = ""

        ' These are the default visibilities by origin. Previsao and Relatorio show both amount
        ' boxes, ContaPrazo shows only the receipt box, and Pagamentos shows only the annual
        ' payment box. Any other origin hides all of them. The branches below then narrow Previsao
        ' and Relatorio to a single box.
        RotuloReceita.Visible = strOrigemDados = "Previsao" Or strOrigemDados = "Relatorio" Or strOrigemDados = "ContaPrazo"
        txtReceita.Visible = strOrigemDados = "Previsao" Or strOrigemDados = "Relatorio" Or strOrigemDados = "ContaPrazo"
        RotuloDespesa.Visible = strOrigemDados = "Previsao" Or strOrigemDados = "Relatorio"
        txtDespesa.Visible = strOrigemDados = "Previsao" Or strOrigemDados = "Relatorio"
        RotuloPagamentosAnual.Visible = strOrigemDados = "Pagamentos"
        txtPagamentosAnual.Visible = strOrigemDados = "Pagamentos"

        txtData.Text = Format(dtData, "dd-MM-yyyy")

        ' This selection works only because CarregaComboDescricao has already bound the list of
        ' material codes above.
        cboCodigoMaterialDescricao.SelectedValue = strCodigoMaterial

        'Previsao
        If strOrigemDados = "Previsao" Then

            cboCodigoMaterialDescricao.SelectedValue = strCodigoMaterial
            ' A row carries either an expense or a receipt. A non-empty expense wins and only the
            ' expense box is shown. For example, strDespesa "30.00" with strReceita "" shows the
            ' expense box holding 30.00. An empty expense shows only the receipt box, filled from
            ' strReceita.
            If strDespesa <> "" Then
                RotuloDespesa.Visible = True
                txtDespesa.Visible = True
                txtDespesa.Text = strDespesa
                RotuloReceita.Visible = False
                txtReceita.Visible = False
            Else
                RotuloDespesa.Visible = False
                txtDespesa.Visible = False
                RotuloReceita.Visible = True
                txtReceita.Visible = True
                txtReceita.Text = strReceita
            End If

        ElseIf strOrigemDados = "Pagamentos" Then
            cboCodigoMaterialDescricao.SelectedValue = strCodigoMaterial
            ' For payments the amount travels in the strReceita parameter and lands in the annual
            ' payments box.
            txtPagamentosAnual.Text = strReceita

        ElseIf strOrigemDados = "Relatorio" Then

            ' Same expense-or-receipt rule as the Previsao branch.
            If strDespesa <> "" Then
                RotuloDespesa.Visible = True
                txtDespesa.Visible = True
                txtDespesa.Text = strDespesa
                RotuloReceita.Visible = False
                txtReceita.Visible = False
            Else
                RotuloDespesa.Visible = False
                txtDespesa.Visible = False
                RotuloReceita.Visible = True
                txtReceita.Visible = True
                txtReceita.Text = strReceita

            End If

        ElseIf strOrigemDados = "ContaPrazo" Then

            ' Term-account rows only hold receipts; the expense box stays hidden from the defaults
            ' set above.
            txtReceita.Visible = True
            txtReceita.Text = strReceita

        End If


    End Sub

    ''' <summary>
    ''' Binds the material combo to every material, ordered by description, with CodigoMaterial as
    ''' the value so that CarregaEdicao can select a row by its code. On error, only the message
    ''' shows in lblMsg and the combo keeps its previous items.
    ''' </summary>
    Private Sub CarregaComboDescricao()
        Dim strExec As String

        Try

            strExec = "SELECT CodigoMaterial, Descricao FROM MeiosMateriais "
            strExec = strExec & " Order By MeiosMateriais.Descricao"
            ' ''Build List of Items

            cboCodigoMaterialDescricao.DataValueField = "CodigoMaterial"
            cboCodigoMaterialDescricao.DataTextField = "Descricao"
            cboCodigoMaterialDescricao.DataSource = LigacaoFastOLEDB.FastExecReader(strExec)

            cboCodigoMaterialDescricao.DataBind()

        Catch ex As Exception
            lblMsg.Text = ex.Message
            lblMsg.Visible = True
        End Try

    End Sub

    ''' <summary>
    ''' Opens the edit panel for a new record. Movement type "11" marks an insert, while row
    ''' selection sets "10". The material combo is reloaded, and the employee combo is loaded and
    ''' hidden as in CarregaEdicao.
    ''' </summary>
    Protected Sub lnkInserir_Click(sender As Object, e As System.Web.UI.ImageClickEventArgs) Handles lnkInserir.Click
        lblTipoMovimento.Text = "11"

        CarregaComboDescricao()
        CarregaComboPessoal("NumeroEmpregado", 0)
        RotuloCondomino.Visible = False
        cboNumeroEmpregado.Visible = False

        pnlEdit.Visible = True

    End Sub

    ''' <summary>
    ''' Only hides the panel; the values in its fields stay until the next load.
    ''' </summary>
    Protected Sub lnkCancelar_Click(sender As Object, e As System.EventArgs) Handles lnkCancelar.Click
        pnlEdit.Visible = False
    End Sub

    ''' <summary>
    ''' Formats the forecast grid's amounts and hides its last three columns. Cells are hidden in
    ''' both header and data rows so that the headers stay aligned with the data.
    ''' </summary>
    Protected Sub grdDadosPrevisao_RowDataBound(sender As System.Object, e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles grdDadosPrevisao.RowDataBound
        Dim iTipo As Integer

        Try

            If e.Row.RowType = DataControlRowType.Header Then
            Else
                If e.Row.RowType <> DataControlRowType.Pager Then
                    'Nao faz nada
                End If
            End If

            If e.Row.RowType = DataControlRowType.DataRow Then

                If iTipo <> 3 Then

                    ' GridView renders an empty value as &nbsp;, so stripping it keeps blank
                    ' amounts blank instead of showing 0.00.
                    If e.Row.Cells(indexPrevisaoReceita).Text.Replace("&nbsp;", "") <> "" Then
                        ' The value comes from the raw data item, not from the cell text, so the
                        ' "F" format works on the number. 1234.5 becomes "1234.50" (decimal
                        ' separator per the current culture) followed by the symbol.
                        e.Row.Cells(indexPrevisaoReceita).Text = Format(e.Row.DataItem("Receita"), "F") & strMoedaSimbolo 'currency
                    End If

                    If e.Row.Cells(indexPrevisaoDespesa).Text.Replace("&nbsp;", "") <> "" Then
                        e.Row.Cells(indexPrevisaoDespesa).Text = Format(e.Row.DataItem("Despesa"), "F") & strMoedaSimbolo 'currency
                    End If

                End If

            End If

            ' Hiding is counted from the end of the row, so these must stay the last three columns
            ' of the grid.
            If e.Row.RowType = DataControlRowType.Header Or e.Row.RowType = DataControlRowType.DataRow Then
                e.Row.Cells(e.Row.Cells.Count - 3).Visible = False
                e.Row.Cells(e.Row.Cells.Count - 2).Visible = False
                e.Row.Cells(e.Row.Cells.Count - 1).Visible = False
            End If

        Catch ex As Exception
            ' An error in one row is shown in red and does not stop the binding of the following
            ' rows.
            lblMsg.ForeColor = Drawing.Color.Red
            lblMsg.Text = "Erro: " & ex.Message
            lblMsg.Visible = True
        End Try

    End Sub

    ''' <summary>
    ''' Deletes the line rows for one material and date from a forecast row. The steps are:
    ''' permission check, open-month check, two-click confirmation, header lookup, delete, and
    ''' reload. The same filter value is used as both the entry type and the exit type.
    ''' </summary>
    Protected Sub grdDadosPrevisao_RowDeleting(sender As Object, e As System.Web.UI.WebControls.GridViewDeleteEventArgs) Handles grdDadosPrevisao.RowDeleting
        Dim iTipoEntrada As Integer = RelatorioAnual.IndexFiltrosCamposgrdFiltro
        Dim iTipoSaida As Integer = iTipoEntrada
        Dim Marcador As String
        Dim nEntrada, lngLinhasApagadas As Long
        Dim strCodigoMaterial As String
        Dim strCodigoMaterialSql As String
        Dim strMensAux As String = ""
        Dim iTipo As Integer
        Dim dtData As Date
        Dim strExec As String

        Try
            ' With no data the grid can still raise this event, so a row whose first value is
            ' empty leaves at once.
            If e.Values(0) = Nothing Then 'evita crash gridview qd n tem dados
                Return
            End If

            If permissoes.Apagar Then
                strCodigoMaterial = e.Values(indexPrevisaogrdCodigoMaterial)

                If InStr(FuncoesWeb.LerWebConfig("ConnStr"), "sqloledb") <> 0 Then
                    Marcador = "'"
                Else
                    Marcador = "#"
                End If

                dtData = e.Values(indexPrevisaogrdData)
                ' A result of 2 from ValidaMesAberto means the month is not open, and the delete
                ' stops with its message. The same date is passed as both ends of the range, so
                ' only that date's month is checked.
                If FuncoesWeb.ValidaMesAberto(dtData, dtData, strMensAux) = 2 Then
                    lblMsg.Text = strMensAux
                    lblMsg.Visible = True
                    Exit Sub
                End If

                ' Two-click confirmation. The first click on code A1 stores "A1" in lblAccao,
                ' shows the prompt and stops. A second click on A1 passes this test and goes on.
                ' Clicking B2 in between replaces the stored code and asks again. An empty code
                ' skips the confirmation.
                If strCodigoMaterial <> "" And lblAccao.Text <> strCodigoMaterial Then
                    lblAccao.Text = strCodigoMaterial
                    lblMsg.ForeColor = Drawing.Color.Blue
                    lblMsg.Text = "Voltar a clicar para confirmar eliminação."
                    lblMsg.Visible = True
                    Exit Sub
                End If

                ' Cleared so that the next delete needs two clicks again.
                lblAccao.Text = ""

                ' Single quotes are doubled for the SQL literals, so a code like AB'1 becomes
                ' AB''1.
                strCodigoMaterialSql = Replace(strCodigoMaterial, "'", "''")

                ' A type of 0 works on entries. Any other value looks up an exit, but only 1
                ' deletes. For other values lngLinhasApagadas stays 0 and the grid is not reloaded.
                iTipo = e.Values(indexPrevisaogrdTipo)

                '1º Obter valor para Delete
                If iTipo = 0 Then
                    ' Finds the entry header with the filter type and date that contains a line
                    ' for this material on that date. Top 1 means that when several headers match,
                    ' only one of them is used. The dates are written as quoted yyyy-MM-dd.
                    strExec = "Select Top 1 MeiosMateriaisEntradas.Entrada From MeiosMateriaisEntradas "
                    strExec = strExec & " WHERE MeiosMateriaisEntradas.TipoEntrada=" & CStr(iTipoEntrada)
                    strExec = strExec & " AND MeiosMateriaisEntradas.Data=" & "'" & Format(dtData, "yyyy-MM-dd") & "'"
                    strExec = strExec & " And MeiosMateriaisEntradas.Entrada In (Select MeiosMateriaisEntradasLinhas.Entrada From MeiosMateriaisEntradasLinhas Where MeiosMateriaisEntradasLinhas.CodigoMaterial='" & strCodigoMaterialSql & "' And MeiosMateriaisEntradasLinhas.Data='" & Format(dtData, "yyyy-MM-dd") & "')"
                    nEntrada = LigacaoFastOLEDB.FastExecScalar(strExec)

                Else
                    strExec = "Select Top 1 MeiosMateriaisSaidas.Saida From MeiosMateriaisSaidas "
                    strExec = strExec & " WHERE MeiosMateriaisSaidas.TipoSaida=" & CStr(iTipoSaida)
                    strExec = strExec & " AND MeiosMateriaisSaidas.Data=" & "'" & Format(dtData, "yyyy-MM-dd") & "'"
                    strExec = strExec & " And MeiosMateriaisSaidas.Saida In (Select MeiosMateriaisSaidasLinhas.Saida From MeiosMateriaisSaidasLinhas Where MeiosMateriaisSaidasLinhas.CodigoMaterial='" & strCodigoMaterialSql & "' And MeiosMateriaisSaidasLinhas.Data='" & Format(dtData, "yyyy-MM-dd") & "')"
                    nEntrada = LigacaoFastOLEDB.FastExecScalar(strExec)

                End If

                '2º Delete

                If iTipo = 0 Then
                    ' Only this material's lines inside the found header are deleted; the header
                    ' row itself is kept.
                    strExec = "Delete From MeiosMateriaisEntradasLinhas "
                    strExec = strExec & " WHERE MeiosMateriaisEntradasLinhas.Entrada=" & nEntrada
                    strExec = strExec & " AND MeiosMateriaisEntradasLinhas.CodigoMaterial='" & strCodigoMaterialSql & "'"
                    lngLinhasApagadas = LigacaoFastOLEDB.FastExecNonQuery(strExec)
                Else
                    If iTipo = 1 Then
                        strExec = "Delete From MeiosMateriaisSaidasLinhas "
                        strExec = strExec & " WHERE MeiosMateriaisSaidasLinhas.Saida=" & nEntrada
                        strExec = strExec & " AND MeiosMateriaisSaidasLinhas.CodigoMaterial='" & strCodigoMaterialSql & "'"
                        lngLinhasApagadas = LigacaoFastOLEDB.FastExecNonQuery(strExec)
                    End If
                End If

                ' The grid is reloaded only when the delete removed at least one row.
                If lngLinhasApagadas > 0 Then
                    CarregaGrelha()
                End If
            Else
                lblMsg.ForeColor = Drawing.Color.Blue
                lblMsg.Text = "Aviso: Não tem permissão para eliminar dados."
                lblMsg.Visible = True
            End If

        Catch ex As Exception
            lblMsg.ForeColor = Drawing.Color.Red
            lblMsg.Text = "Erro: " & ex.Message
            lblMsg.Visible = True
        End Try

    End Sub

    Protected Sub btnMovimentos_Click(sender As Object, e As System.Web.UI.ImageClickEventArgs) Handles btnMovimentos.Click

    End Sub

    ''' <summary>
    ''' Formats the report grid. Rows whose movement type differs from indexEditTipo lose their edit
    ''' and delete buttons in cell 0. Amounts are formatted as in the forecast grid, and the four
    ''' helper columns are hidden by their index.
    ''' </summary>
    Protected Sub grdDadosRelatorio_RowDataBound(sender As System.Object, e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles grdDadosRelatorio.RowDataBound
        Dim iTipo As Integer
        Try

            If e.Row.RowType = DataControlRowType.Header Then
            Else
                If e.Row.RowType <> DataControlRowType.Pager Then
                    'Nao faz nada
                End If
            End If

            If e.Row.RowType = DataControlRowType.DataRow Then
                ' Val reads the leading number of the cell text, so "12" gives 12, while blank or
                ' non-numeric text gives 0.
                iTipo = Val(e.Row.Cells(indexRelatorioTipoMovimento).Text.Replace("&nbsp;", ""))
                If iTipo <> indexEditTipo Then
                    CType(e.Row.Cells(0).FindControl("btnEliminarMovimento"), ImageButton).Visible = False
                    CType(e.Row.Cells(0).FindControl("btnEditarMovimento"), ImageButton).Visible = False
                End If
                If e.Row.Cells(indexRelatorioReceita).Text.Replace("&nbsp;", "") <> "" Then
                    e.Row.Cells(indexRelatorioReceita).Text = Format(e.Row.DataItem("Receita"), "F") & strMoedaSimbolo
                End If

                If e.Row.Cells(indexRelatorioDespesa).Text.Replace("&nbsp;", "") <> "" Then
                    e.Row.Cells(indexRelatorioDespesa).Text = Format(e.Row.DataItem("Despesa"), "F") & strMoedaSimbolo
                End If
            End If

            If e.Row.RowType = DataControlRowType.Header Or e.Row.RowType = DataControlRowType.DataRow Then
                e.Row.Cells(indexRelatorioTipo).Visible = False
                e.Row.Cells(indexRelatorioTipoMovimento).Visible = False
                e.Row.Cells(indexRelatorioCodigoMaterial).Visible = False
                e.Row.Cells(indexRelatorioData).Visible = False
            End If

        Catch ex As Exception
            lblMsg.ForeColor = Drawing.Color.Red
            lblMsg.Text = "Erro: " & ex.Message
            lblMsg.Visible = True
        End Try

    End Sub

    ''' <summary>
    ''' Formats the payments grid: hides the buttons on rows without a code, formats the annual and
    ''' installment amounts, and hides the last two columns.
    ''' </summary>
    Protected Sub grdDadosPagamentos_RowDataBound(sender As System.Object, e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles grdDadosPagamentos.RowDataBound

        Try

            If e.Row.RowType = DataControlRowType.Header Then
            Else
                If e.Row.RowType <> DataControlRowType.Pager Then
                    'Nao faz nada
                End If
            End If

            If e.Row.RowType = DataControlRowType.DataRow Then

                ' Only a row without a material code loses its buttons.
                If IsDBNull(e.Row.DataItem("Codigo")) Then
                    CType(e.Row.Cells(0).FindControl("btnPagamentosEliminarMovimento"), ImageButton).Visible = False
                    CType(e.Row.Cells(0).FindControl("btnPagamentosEditarMovimento"), ImageButton).Visible = False
                End If

                ' When the annual cell text is exactly "0", both it and the installment cell are
                ' blanked. Any other non-blank text, "0.00" included, is formatted from the data
                ' item.
                If e.Row.Cells(indexPagamentosAnual).Text.Replace("&nbsp;", "") = "0" Then ' 2ª verificação
                    e.Row.Cells(indexPagamentosAnual).Text = ""
                    e.Row.Cells(indexPagamentosPrestacao).Text = ""
                Else
                    If e.Row.Cells(indexPagamentosAnual).Text.Replace("&nbsp;", "") <> "" Then
                        e.Row.Cells(indexPagamentosAnual).Text = Format(e.Row.DataItem("Anual"), "F") & strMoedaSimbolo
                    End If
                    If e.Row.Cells(indexPagamentosPrestacao).Text.Replace("&nbsp;", "") <> "" Then
                        e.Row.Cells(indexPagamentosPrestacao).Text = Format(e.Row.DataItem("Prestacao"), "F") & strMoedaSimbolo
                    End If
                End If

            End If

            If e.Row.RowType = DataControlRowType.Header Or e.Row.RowType = DataControlRowType.DataRow Then
                e.Row.Cells(e.Row.Cells.Count - 2).Visible = False
                e.Row.Cells(e.Row.Cells.Count - 1).Visible = False
            End If

        Catch ex As Exception
            lblMsg.ForeColor = Drawing.Color.Red
            lblMsg.Text = "Erro: " & ex.Message
            lblMsg.Visible = True
        End Try


    End Sub

    ''' <summary>
    ''' Formats the term-account grid. Only the receipt is formatted, and the last two columns are
    ''' hidden in header and data rows.
    ''' </summary>
    Protected Sub grdDadosContaPrazo_RowDataBound(sender As System.Object, e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles grdDadosContaPrazo.RowDataBound

        Try

            If e.Row.RowType = DataControlRowType.Header Then
            Else
                If e.Row.RowType <> DataControlRowType.Pager Then
                    'Nao faz nada
                End If
            End If

            If e.Row.RowType = DataControlRowType.DataRow Then

                If e.Row.Cells(indexContaPrazoReceita).Text.Replace("&nbsp;", "") <> "" Then
                    e.Row.Cells(indexContaPrazoReceita).Text = Format(e.Row.DataItem("Receita"), "F") & strMoedaSimbolo
                End If

            End If

            If e.Row.RowType = DataControlRowType.Header Or e.Row.RowType = DataControlRowType.DataRow Then
                e.Row.Cells(e.Row.Cells.Count - 2).Visible = False
                e.Row.Cells(e.Row.Cells.Count - 1).Visible = False
            End If

        Catch ex As Exception
            lblMsg.ForeColor = Drawing.Color.Red
            lblMsg.Text = "Erro: " & ex.Message
            lblMsg.Visible = True
        End Try

    End Sub

    ''' <summary>
    ''' Opens a term-account row for editing. A selected row whose cell 1 is blank is ignored with
    ''' no message. lblOrigemDados must be set to "ContaPrazo" before CarregaEdicao runs, because
    ''' that method reads it.
    ''' </summary>
    Protected Sub grdDadosContaPrazo_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles grdDadosContaPrazo.SelectedIndexChanged

        If grdDadosContaPrazo.SelectedRow.Cells(1).Text.Replace("&nbsp;", "") <> "" Then

            If permissoes.Alterar Then
                RotuloCondomino.Visible = False
                cboNumeroEmpregado.Visible = False

                If grdDadosContaPrazo.SelectedIndex > -1 Then

                    Dim dtData As Date
                    Dim strCodigoMaterial As String
                    Dim strReceita As String

                    lblTipoMovimento.Text = "10" 'vem do gridview Coluna Origem
                    lblOrigemDados.Text = "ContaPrazo"

                    strReceita = grdDadosContaPrazo.SelectedRow.Cells(indexContaPrazoReceita).Text.Replace("&nbsp;", "")
                    strCodigoMaterial = grdDadosContaPrazo.SelectedRow.Cells(indexContaPrazoCodigoMaterial).Text.Replace("&nbsp;", "")
                    ' The cell text is converted to a Date using the current culture's date
                    ' format.
                    dtData = grdDadosContaPrazo.SelectedRow.Cells(indexContaPrazoData).Text.Replace("&nbsp;", "")

                    ' The expense is passed empty, so only the receipt box is filled. The receipt
                    ' text still carries the currency symbol, which CarregaEdicao strips.
                    CarregaEdicao(strCodigoMaterial, dtData, "", strReceita) 'Passar Valor Columna TipoLinhaGrelha
                Else
                    lblMsg.ForeColor = Drawing.Color.Blue
                    lblMsg.Text = "Aviso:  Nenhum registo seleccionado."
                    lblMsg.Visible = True

                End If
            Else
                lblMsg.ForeColor = Drawing.Color.Blue
                lblMsg.Text = "Aviso: Não tem permissão para alterar dados."
                lblMsg.Visible = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same delete flow as the forecast grid, but the type is fixed at 0. Term-account rows are
    ''' therefore always looked up and deleted as entries, never as exits.
    ''' </summary>
    Protected Sub grdDadosContaPrazo_RowDeleting(sender As Object, e As System.Web.UI.WebControls.GridViewDeleteEventArgs) Handles grdDadosContaPrazo.RowDeleting
        Dim iTipoEntrada As Integer = RelatorioAnual.IndexFiltrosCamposgrdFiltro
        Dim iTipoSaida As Integer = iTipoEntrada
        Dim Marcador As String
        Dim nEntrada, lngLinhasApagadas As Long
        Dim strCodigoMaterial As String
        Dim strCodigoMaterialSql As String
        Dim strMensAux As String = ""
        Dim iTipo As Integer
        Dim dtData As Date
        Dim strExec As String

        Try
            If e.Values(0) = Nothing Then 'evita crash gridview qd n tem dados
                Return
            End If

            If permissoes.Apagar Then
                strCodigoMaterial = e.Values(indexContaPrazogrdCodigoMaterial)

                If InStr(FuncoesWeb.LerWebConfig("ConnStr"), "sqloledb") <> 0 Then
                    Marcador = "'"
                Else
                    Marcador = "#"
                End If

                dtData = e.Values(indexContaPrazogrdData)
                If FuncoesWeb.ValidaMesAberto(dtData, dtData, strMensAux) = 2 Then
                    lblMsg.Text = strMensAux
                    lblMsg.Visible = True
                    Exit Sub
                End If

                If strCodigoMaterial <> "" And lblAccao.Text <> strCodigoMaterial Then
                    lblAccao.Text = strCodigoMaterial
                    lblMsg.ForeColor = Drawing.Color.Blue
                    lblMsg.Text = "Voltar a clicar para confirmar eliminação."
                    lblMsg.Visible = True
                    Exit Sub
                End If

                lblAccao.Text = ""

                strCodigoMaterialSql = Replace(strCodigoMaterial, "'", "''")

                ' With iTipo fixed at 0, the exit branches below are never taken in this handler.
                iTipo = 0 ' Receita

                '1º Obter valor para Delete
                If iTipo = 0 Then
                    strExec = "Select Top 1 MeiosMateriaisEntradas.Entrada From MeiosMateriaisEntradas "
                    strExec = strExec & " WHERE MeiosMateriaisEntradas.TipoEntrada=" & CStr(iTipoEntrada)
                    strExec = strExec & " AND MeiosMateriaisEntradas.Data=" & "'" & Format(dtData, "yyyy-MM-dd") & "'"
                    strExec = strExec & " And MeiosMateriaisEntradas.Entrada In (Select MeiosMateriaisEntradasLinhas.Entrada From MeiosMateriaisEntradasLinhas Where MeiosMateriaisEntradasLinhas.CodigoMaterial='" & strCodigoMaterialSql & "' And MeiosMateriaisEntradasLinhas.Data='" & Format(dtData, "yyyy-MM-dd") & "')"
                    nEntrada = LigacaoFastOLEDB.FastExecScalar(strExec)

                Else
                    strExec = "Select Top 1 MeiosMateriaisSaidas.Saida From MeiosMateriaisSaidas "
                    strExec = strExec & " WHERE MeiosMateriaisSaidas.TipoSaida=" & CStr(iTipoSaida)
                    strExec = strExec & " AND MeiosMateriaisSaidas.Data=" & "'" & Format(dtData, "yyyy-MM-dd") & "'"
                    strExec = strExec & " And MeiosMateriaisSaidas.Saida In (Select MeiosMateriaisSaidasLinhas.Saida From MeiosMateriaisSaidasLinhas Where MeiosMateriaisSaidasLinhas.CodigoMaterial='" & strCodigoMaterialSql & "' And MeiosMateriaisSaidasLinhas.Data='" & Format(dtData, "yyyy-MM-dd") & "')"
                    nEntrada = LigacaoFastOLEDB.FastExecScalar(strExec)

                End If

                '2º Delete

                If iTipo = 0 Then
                    strExec = "Delete From MeiosMateriaisEntradasLinhas "
                    strExec = strExec & " WHERE MeiosMateriaisEntradasLinhas.Entrada=" & nEntrada
                    strExec = strExec & " AND MeiosMateriaisEntradasLinhas.CodigoMaterial='" & strCodigoMaterialSql & "'"
                    lngLinhasApagadas = LigacaoFastOLEDB.FastExecNonQuery(strExec)
                Else
                    If iTipo = 1 Then
                        strExec = "Delete From MeiosMateriaisSaidasLinhas "
                        strExec = strExec & " WHERE MeiosMateriaisSaidasLinhas.Saida=" & nEntrada
                        strExec = strExec & " AND MeiosMateriaisSaidasLinhas.CodigoMaterial='" & strCodigoMaterialSql & "'"
                        lngLinhasApagadas = LigacaoFastOLEDB.FastExecNonQuery(strExec)
                    End If
                End If

                If lngLinhasApagadas > 0 Then
                    CarregaGrelha()
                End If
            Else
                lblMsg.ForeColor = Drawing.Color.Blue
                lblMsg.Text = "Aviso: Não tem permissão para eliminar dados."
                lblMsg.Visible = True
            End If

        Catch ex As Exception
            lblMsg.ForeColor = Drawing.Color.Red
            lblMsg.Text = "Erro: " & ex.Message
            lblMsg.Visible = True
        End Try

    End Sub

    ''' <summary>
    ''' Opens a forecast row for editing. The row's Tipo is kept in lblTipo, both amounts are
    ''' passed, and CarregaEdicao decides which box to show. A blank cell 1 ignores the selection
    ''' with no message.
    ''' </summary>
    Protected Sub grdDadosPrevisao_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles grdDadosPrevisao.SelectedIndexChanged
        Dim nItem As Integer

        If grdDadosPrevisao.SelectedRow.Cells(1).Text.Replace("&nbsp;", "") <> "" Then

            If permissoes.Alterar Then
                RotuloCondomino.Visible = False
                cboNumeroEmpregado.Visible = False

                nItem = grdDadosPrevisao.SelectedIndex

                If nItem > -1 Then
                    ' Cell 5 holds the Tipo that is shown as the edit type.
                    lblTipo.Text = grdDadosPrevisao.SelectedRow.Cells(indexPrevisaoTipo).Text.Replace("&nbsp;", "") 'Tipo 
                    Dim dtData As Date
                    Dim strCodigoMaterial As String
                    Dim strDespesa As String
                    Dim strReceita As String


                    lblTipoMovimento.Text = "10" 'vem do gridview Coluna Origem
                    strCodigoMaterial = grdDadosPrevisao.SelectedRow.Cells(indexPrevisaoCodigoMaterial).Text.Replace("&nbsp;", "") 'CodigoMaterial
                    dtData = grdDadosPrevisao.SelectedRow.Cells(indexPrevisaoData).Text.Replace("&nbsp;", "") 'Data
                    strDespesa = grdDadosPrevisao.SelectedRow.Cells(indexPrevisaoDespesa).Text.Replace("&nbsp;", "") & "" 'Despesa
                    strReceita = grdDadosPrevisao.SelectedRow.Cells(indexPrevisaoReceita).Text.Replace("&nbsp;", "") & "" 'Receita
                    ' This must be set before CarregaEdicao, which chooses the visible boxes from
                    ' this label.
                    lblOrigemDados.Text = "Previsao"

                    CarregaEdicao(strCodigoMaterial, dtData, strDespesa, strReceita) 'Passar Valor Columna TipoLinhaGrelha

                Else
                    lblMsg.ForeColor = Drawing.Color.Blue
                    lblMsg.Text = "Aviso:  Nenhum registo seleccionado."
                    lblMsg.Visible = True

                End If
            Else
                lblMsg.ForeColor = Drawing.Color.Blue
                lblMsg.Text = "Aviso: Não tem permissão para alterar dados."
                lblMsg.Visible = True
            End If
        End If

    End Sub

End Class
