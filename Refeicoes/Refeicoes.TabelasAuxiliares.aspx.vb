' Maintains the lookup tables and saved filters behind the meals page. It first makes sure four
' tables are registered in FixaImportacaoTabelas for the current option, and fills cboTabela with
' their descriptions in the user's language. The value chosen in cboTabela then decides which
' table grdDadosTabelasAuxiliares lists, and which table the select and delete handlers read or
' delete from. A second grid lists shared filters (OpcoesFiltros). From it a filter can be toggled
' for web use, deleted together with its lines and defaults, or opened for editing. imputFiltro
' shows up to six value boxes for the filter lines whose value is "?". All queries are scoped by
' intEsta_Opcao, and lblMsg shows warnings in blue and errors in red.
Imports LordaVex.DAL.OLEDB
Imports LordaVex

Imports System.Data
Imports System.Math
Imports System.Data.OleDb


Partial Class Refeicoes
    Inherits System.Web.UI.Page

    '********************************************************************************
    '* CarregaCombosTabelasAuxiliares
    '********************************************************************************
    Private Sub CarregaCombosTabelasAuxiliares()

        ' Each registration block below inserts its row only when the lookup returns its default
        ' 0, so running this on every load adds no duplicates. The combo is then filled from the
        ' same four rows, which is why the preselected value at the end is sure to exist in the
        ' list.
        Dim strInsert As String, sSQLFast As String, Readerfast As OleDbDataReader
        Dim lngRegistos As Long, LinguaCodigo As String
        Dim strSelect As String


        If LordaVex.FuncoesWeb.LerCampoTabela("FixaImportacaoTabelas", "Opcao", "Opcao = " & intEsta_Opcao & " And CodigoTabela = 8 And Tabela = 'FixaTipoEmpregados'", 0) = 0 Then
            strInsert = "Insert into FixaImportacaoTabelas(Opcao, CodigoTabela, Tabela, Descricao) " & " values( " & intEsta_Opcao & ", 8, 'FixaTipoEmpregados', 'Tipo Empregados')"
            lngRegistos = LigacaoFastOLEDB.FastExecNonQuery(strInsert)
        End If

        If LordaVex.FuncoesWeb.LerCampoTabela("FixaImportacaoTabelas", "Opcao", "Opcao = " & intEsta_Opcao & " And CodigoTabela = 12 And Tabela = 'OpcoesFiltros'", 0) = 0 Then
            strInsert = "Insert into FixaImportacaoTabelas(Opcao, CodigoTabela, Tabela, Descricao) " & " values( " & intEsta_Opcao & ", 12, 'OpcoesFiltros', 'Filtros')"
            lngRegistos = LigacaoFastOLEDB.FastExecNonQuery(strInsert)
        End If

        If LordaVex.FuncoesWeb.LerCampoTabela("FixaImportacaoTabelas", "Opcao", "Opcao = " & intEsta_Opcao & " And CodigoTabela = 2 And Tabela = 'Refeicoes'", 0) = 0 Then
            strInsert = "Insert into FixaImportacaoTabelas(Opcao, CodigoTabela, Tabela, Descricao) " & " values( " & intEsta_Opcao & ", 2, 'Refeicoes', 'Refeições')"
            lngRegistos = LigacaoFastOLEDB.FastExecNonQuery(strInsert)
        End If

        If LordaVex.FuncoesWeb.LerCampoTabela("FixaImportacaoTabelas", "Opcao", "Opcao = " & intEsta_Opcao & " And CodigoTabela = 3 And Tabela = 'FixaTipoRefeicao'", 0) = 0 Then
            strInsert = "Insert into FixaImportacaoTabelas(Opcao, CodigoTabela, Tabela, Descricao) " & " values( " & intEsta_Opcao & ", 3, 'FixaTipoRefeicao', 'Tipo Refeição')"
            lngRegistos = LigacaoFastOLEDB.FastExecNonQuery(strInsert)
        End If

        ' The language code comes from the user's newest logUtilizadores row, the one with the
        ' highest Contador. Appending "" turns a missing result into an empty string, so with no
        ' log row the expression falls back to plain Descricao.
        LinguaCodigo = LigacaoFastOLEDB.FastExecScalar("SELECT Idioma From logUtilizadores" & " Where Contador = (SELECT Max(Contador) As Num FROM logUtilizadores" & " WHERE logUtilizadores.NumeroEmpregado=" & System.Web.HttpContext.Current.Session("NumeroEmpregado") & ")") & ""
        ' With a language code C this yields "Case When DescricaoC Is Null Then Descricao Else
        ' DescricaoC End", so an untranslated row still shows its base description.
        strSelect = "Case When Descricao" & LinguaCodigo & " Is Null Then Descricao Else Descricao" & LinguaCodigo & " End"

        sSQLFast = "SELECT Tabela, " & strSelect & " As Descricao FROM FixaImportacaoTabelas" & " Where FixaImportacaoTabelas.Opcao=" & intEsta_Opcao
        sSQLFast = sSQLFast & " And (FixaImportacaoTabelas.Tabela = 'FixaTipoEmpregados' Or FixaImportacaoTabelas.Tabela = 'OpcoesFiltros' Or FixaImportacaoTabelas.Tabela = 'Refeicoes'"
        sSQLFast = sSQLFast & " Or FixaImportacaoTabelas.Tabela = 'FixaTipoRefeicao')"
        Me.cboTabela.DataValueField = "Tabela"
        Me.cboTabela.DataTextField = "Descricao"
        ' The sort uses the Descricao alias, so the list is ordered by the translated text the
        ' user sees.
        Me.cboTabela.DataSource = LigacaoFastOLEDB.FastExecReader(sSQLFast & " Order By Descricao")
        Me.cboTabela.DataBind()
        Me.cboTabela.SelectedValue = "OpcoesFiltros"

    End Sub

    ''' <summary>
    ''' Refuses the delete while the code is still referenced elsewhere, then deletes by the same
    ''' condition used for that check and reloads the grid.
    ''' </summary>
    Protected Sub grdDadosTabelasAuxiliares_RowDeleting(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewDeleteEventArgs) Handles grdDadosTabelasAuxiliares.RowDeleting
        Dim SqlApagarFast As String, controlo As String, Tabela As String
        Dim ReaderFast As OleDbDataReader
        Dim strCondicao As String, strFieldName As String


        Try
            lblMsg.Visible = False
            If permissoes.Apagar = True Then

                ' The first value of the deleted row is its code. It is used both for the usage
                ' check and for the delete.
                controlo = e.Values(0)
                Tabela = Me.cboTabela.SelectedValue
                strFieldName = "TipoEmpregado"
                ' This quoted-text condition is kept for any table other than the three named
                ' below.
                strCondicao = "TipoEmpregado='" & Replace(controlo, "'", "''") & "'"
                If Tabela = "FixaTipoEmpregados" Then
                    strFieldName = "TipoEmpregado"
                    ' Numeric keys go through CodigoNumerico, so "007" becomes "7". Text that is
                    ' not a whole number throws and ends in the catch, which shows "Erro:" plus
                    ' the message in red.
                    strCondicao = "TipoEmpregado=" & CodigoNumerico(controlo)
                ElseIf Tabela = "FixaTipoRefeicao" Then
                    strFieldName = "TipoRefeicao"
                    strCondicao = "TipoRefeicao=" & CodigoNumerico(controlo)
                ElseIf Tabela = "Refeicoes" Then
                    strFieldName = "Refeicao"
                    strCondicao = "Refeicao=" & CodigoNumerico(controlo)
                End If

                ' The lookup's default is "", so any other result means a meal booked (an employee in
                ' Pessoal, for employee types) still uses this code. The delete must then be refused.
                If LordaVex.FuncoesWeb.LerCampoTabela(IIf(Tabela = "FixaTipoEmpregados", "Pessoal", "RefeicoesUtente"), strFieldName, strCondicao, "") <> "" Then
                    lblMsg.ForeColor = System.Drawing.Color.Blue
                    lblMsg.Text = "Registo associado a Empregados, não pode ser eliminado."
                    lblMsg.Visible = True
                    Exit Sub
                End If

                ' An empty code skips the delete. lblAccao is cleared only when a delete actually
                ' runs.
                If controlo <> "" Then
                    lblAccao.Text = ""
                    ' The table name comes from cboTabela, so the delete always hits the table the
                    ' grid is showing.
                    SqlApagarFast = "Delete From " & Tabela & " WHERE " & strCondicao
                    LigacaoFastOLEDB.FastExecNonQuery(SqlApagarFast)
                    ' Reloading rebinds the grid, so the deleted row disappears at once.
                    CarregaGrelhaTabelasAuxiliares()
                End If
            Else
                lblMsg.ForeColor = System.Drawing.Color.Blue
                lblMsg.Text = "Aviso: Não tem permissão para eliminar dados."
                lblMsg.Visible = True
            End If
        Catch oErr As System.Exception
            lblMsg.ForeColor = System.Drawing.Color.Red
            lblMsg.Text = "Erro: " & oErr.Message
            lblMsg.Visible = True
        End Try

    End Sub

    ''' <summary>
    ''' Empty input is returned unchanged. Otherwise the value is parsed as an invariant integer,
    ''' where surrounding spaces and a leading sign are allowed, and then written back. So " 42"
    ''' gives "42" and "-5" gives "-5". "4.2" throws FormatException, and a value beyond the Long
    ''' range throws OverflowException.
    ''' </summary>
    Private Function CodigoNumerico(ByVal strValor As String) As String
        If strValor = "" Then Return strValor
        Return Long.Parse(strValor, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Copies the selected row's code into the edit box and loads its description from the chosen
    ''' table. It then shows the change button.
    ''' </summary>
    Protected Sub grdDadosTabelasAuxiliares_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDadosTabelasAuxiliares.SelectedIndexChanged
        Dim strCodigo As String, valorControlo As String, Tabela As String

        strCodigo = ""
        lblMsg.Visible = False
        If permissoes.Alterar = True Then
            If Me.grdDadosTabelasAuxiliares.SelectedIndex > -1 Then
                ' GridView renders an empty cell as "&nbsp;", so it is stripped before use as a
                ' code.
                valorControlo = Me.grdDadosTabelasAuxiliares.SelectedRow.Cells(1).Text.Replace("&nbsp;", "")
                txtTabelaAuxiliarCodigo.Text = valorControlo

                Tabela = Me.cboTabela.SelectedValue
                ' The code is appended without quotes, so these three keys are numeric. For any
                ' other table the condition stays empty.
                If Tabela = "FixaTipoRefeicao" Then
                    strCodigo = "TipoRefeicao=" & txtTabelaAuxiliarCodigo.Text
                ElseIf Tabela = "Refeicoes" Then
                    strCodigo = "Refeicao=" & txtTabelaAuxiliarCodigo.Text
                ElseIf Tabela = "FixaTipoEmpregados" Then
                    strCodigo = "TipoEmpregado=" & txtTabelaAuxiliarCodigo.Text
                End If
                txtTabelaAuxiliarDescricao.Text = LordaVex.FuncoesWeb.LerCampoTabela(Tabela, "Descricao", strCodigo, "")
                btnTabelaAuxiliarAlterarFiltro.Visible = True
            End If
        Else
            lblMsg.ForeColor = System.Drawing.Color.Blue
            lblMsg.Text = "Aviso: Não tem permissão para alterar dados."
            lblMsg.Visible = True
        End If

    End Sub

    '********************************************************************************
    '* CarregaCombosFiltros
    '********************************************************************************
    Private Sub CarregaCombosFiltros(ByRef intFiltro As Integer)

        ' intFiltro is ByRef, so the caller gets back the filter that was finally selected. Only
        ' filters with Web <> 0 for this option are listed. These are the shared ones
        ' (NumeroEmpregado Null) and the logged-in user's own, sorted by NumeroEmpregado
        ' descending, then FiltroDefault, then Filtro.
        Dim strSQL As String

        Try
            strSQL = "SELECT Filtro, Descricao FROM OpcoesFiltros " & " WHERE Web <> 0 And Opcao=" & intEsta_Opcao & " And (NumeroEmpregado Is Null Or NumeroEmpregado=" & login.NumeroEmpregado & ") Order By OpcoesFiltros.NumeroEmpregado DESC, FiltroDefault, OpcoesFiltros.Filtro"
            txtFiltro.DataValueField = "Filtro"
            txtFiltro.DataTextField = "Descricao"
            txtFiltro.DataSource = LigacaoFastOLEDB.FastExecReader(strSQL)
            txtFiltro.DataBind()
            ' With no filter requested, the first item after binding is taken. Val turns an empty
            ' list's "" into 0.
            If intFiltro = 0 Then
                intFiltro = Val(txtFiltro.Text)
            End If
            ' The resolved number is selected in the list and then used to build the value boxes.
            ' Both steps need the same number so the list and the boxes agree.
            intFiltro = LordaVex.FuncoesWeb.FiltroFefault(intFiltro, intEsta_Opcao)
            txtFiltro.SelectedValue = intFiltro
            imputFiltro(intFiltro, intEsta_Opcao)
        Catch oErr As Exception
            lblMsg.Text = oErr.Message
            lblMsg.Visible = True
        End Try

    End Sub

    Protected Sub txtFiltro_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFiltro.SelectedIndexChanged
        ' Rebuilds the value boxes for the newly chosen filter, then reloads the main grid.
        imputFiltro(Me.txtFiltro.Text, 0)
        CarregaGrelha(0, 0, False)
    End Sub

    Protected Sub btnExcel_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles btnExcel.Click

        Dim vsSQLExportar As String

        ' In Visual Basic a string compared with Nothing is treated as "", so an empty export SQL
        ' also skips the export.
        vsSQLExportar = Relatorios.LerSQLExportacao
        If vsSQLExportar <> Nothing Then
            ' The same SQL is exported to a .xls file encoded as windows-1252 and titled
            ' "Refeições".
            Exportacao.ExportarParaExcel(vsSQLExportar, "", "Refeições", "windows-1252", ".xls")
        End If

    End Sub

    Protected Sub btnWord_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles btnWord.Click

        Dim vsSQLExportar As String

        ' Uses the same stored SQL and the same empty-check as the Excel export, with a Word file
        ' as output.
        vsSQLExportar = Relatorios.LerSQLExportacao
        If vsSQLExportar <> Nothing Then
            Exportacao.ExportarParaWord(vsSQLExportar, "", "Refeições")
        End If

    End Sub

    ''' <summary>
    ''' Rows are matched to boxes by position, so the J-th filter line drives box J. Only lines
    ''' whose Valor is "?" get a box, and a seventh or later line has none. For example, lines with
    ''' Valor "?", "5", "?" show boxes 1 and 3 and leave box 2 hidden.
    ''' </summary>
    Function imputFiltro(ByVal Filtro As Integer, ByVal intEsta_Opcao As Integer) As String

        Dim tblFiltros As New DataTable, SQL_Filtro As String, StrHTML As String
        Dim J As Integer, ValorFiltro As String, strFiltroValor As String, strFiltroDescricao As String
        Dim strFiltroOperador As String

        J = 1
        SQL_Filtro = FuncoesWeb.CriaSqlFiltro(Filtro)
        tblFiltros = LigacaoFastOLEDB.FastExecReader(SQL_Filtro)
        StrHTML = ""
        ' With no rows, the boxes and Pesquisar keep whatever visibility they had before.
        If tblFiltros.Rows.Count = 0 Then
            lblMsg.Text = "O filtro não tem nenhuma linha."
            lblMsg.Visible = True
        Else
            ' All six boxes are hidden first so that none left over from a previously chosen
            ' filter stay on screen.
            txtFiltroValor1.Visible = False
            LabelValor1.Visible = False
            txtFiltroValor2.Visible = False
            LabelValor2.Visible = False
            txtFiltroValor3.Visible = False
            LabelValor3.Visible = False
            txtFiltroValor4.Visible = False
            LabelValor4.Visible = False
            txtFiltroValor5.Visible = False
            LabelValor5.Visible = False
            txtFiltroValor6.Visible = False
            LabelValor6.Visible = False

            J = 1
            While J <= tblFiltros.Rows.Count
                ' AndAlso stops CStr from ever being applied to a DBNull Valor.
                If (Not IsDBNull(tblFiltros.Rows(J - 1).Item("Valor"))) AndAlso CStr(tblFiltros.Rows(J - 1).Item("Valor")) = "?" Then
                    If IsDBNull(tblFiltros.Rows(J - 1).Item("Descricao")) Then
                        strFiltroDescricao = ""
                    Else
                        strFiltroDescricao = tblFiltros.Rows(J - 1).Item("Descricao")
                    End If
                    If IsDBNull(tblFiltros.Rows(J - 1).Item("DescricaoOperador")) Then
                        strFiltroOperador = ""
                    Else
                        strFiltroOperador = tblFiltros.Rows(J - 1).Item("DescricaoOperador")
                    End If
                    If IsDBNull(tblFiltros.Rows(J - 1).Item("ValorFiltro")) Then
                        strFiltroValor = ""
                    Else
                        ' Concatenating with "" converts any stored type to text for the box.
                        strFiltroValor = "" & tblFiltros.Rows(J - 1).Item("ValorFiltro")
                    End If
                    ' Each label reads description, space, operator, colon. With Descricao "Data"
                    ' and no operator it becomes "Data :".
                    If J = 1 Then
                        txtFiltroValor1.Visible = True
                        txtFiltroValor1.Text = strFiltroValor
                        LabelValor1.Visible = True
                        LabelValor1.Text = strFiltroDescricao & " " & strFiltroOperador & ":"
                        ' Focus is set only for box 1, so no box gets focus when the first line is
                        ' not a "?" line.
                        Me.txtFiltroValor1.Focus()
                    ElseIf J = 2 Then
                        txtFiltroValor2.Visible = True
                        txtFiltroValor2.Text = strFiltroValor
                        LabelValor2.Visible = True
                        LabelValor2.Text = strFiltroDescricao & " " & strFiltroOperador & ":"
                    ElseIf J = 3 Then
                        txtFiltroValor3.Visible = True
                        txtFiltroValor3.Text = strFiltroValor
                        LabelValor3.Visible = True
                        LabelValor3.Text = strFiltroDescricao & " " & strFiltroOperador & ":"
                    ElseIf J = 4 Then
                        txtFiltroValor4.Visible = True
                        txtFiltroValor4.Text = strFiltroValor
                        LabelValor4.Visible = True
                        LabelValor4.Text = strFiltroDescricao & " " & strFiltroOperador & ":"
                    ElseIf J = 5 Then
                        txtFiltroValor5.Visible = True
                        txtFiltroValor5.Text = strFiltroValor
                        LabelValor5.Visible = True
                        LabelValor5.Text = strFiltroDescricao & " " & strFiltroOperador & ":"
                    ElseIf J = 6 Then
                        txtFiltroValor6.Visible = True
                        txtFiltroValor6.Text = strFiltroValor
                        LabelValor6.Visible = True
                        LabelValor6.Text = strFiltroDescricao & " " & strFiltroOperador & ":"
                    End If
                End If
                J = J + 1
            End While
            ' The search button is shown whenever the filter has rows, even when none of them
            ' asked for a value.
            Pesquisar.Visible = True
        End If
        imputFiltro = StrHTML

    End Function

    Protected Sub cboTabela_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTabela.TextChanged

        ' Changing the chosen table reloads the editing area for the new table.
        CarregaEdicaoTabelasAuxiliares(True)

    End Sub


    '********************************************************************************
    '* CarregaGrelhaTabelasAuxiliares
    '********************************************************************************
    Private Sub CarregaGrelhaTabelasAuxiliares()

        ' Any error ends the routine with its message in lblMsg and leaves the grid bound to its
        ' previous data.
        On Error GoTo TrataErro

        ' Every branch returns the same eight columns (Codigo, Descricao, Valor, Abreviatura,
        ' TipoRefeicao, Activo, HoraInicio, HoraFim), with Null filling the ones a table lacks.
        ' This lets one grid layout serve all three tables.
        Dim rsDados As DataTable, rsFiltroGrelha As DataTable, strFiltroGrelha As String
        Dim AdaptadorDados As LigacaoOLEDB

        AdaptadorDados = New LigacaoOLEDB
        rsDados = New DataTable
        rsFiltroGrelha = New DataTable

        strFiltroGrelha = ""
        If Me.cboTabela.SelectedValue = "FixaTipoRefeicao" Then
            strFiltroGrelha = "Select FixaTipoRefeicao.TipoRefeicao As Codigo, FixaTipoRefeicao.Descricao, Null As Valor, " & " Null As Abreviatura, FixaTipoRefeicao.TipoRefeicao, FixaTipoRefeicao.Activo, FixaTipoRefeicao.HoraInicio, FixaTipoRefeicao.HoraFim" & " From FixaTipoRefeicao Order By FixaTipoRefeicao.TipoRefeicao"
        ElseIf Me.cboTabela.SelectedValue = "Refeicoes" Then
            strFiltroGrelha = "Select Refeicoes.Refeicao As Codigo, Refeicoes.Descricao, Refeicoes.Valor," & " Refeicoes.Abreviatura, Refeicoes.TipoRefeicao, Null As Activo, Null As HoraInicio, Null As HoraFim" & " From Refeicoes Order By Refeicoes.Refeicao"
        ElseIf Me.cboTabela.SelectedValue = "FixaTipoEmpregados" Then
            strFiltroGrelha = "Select TipoEmpregado As Codigo, Descricao, Null As Valor, Null As Abreviatura, Null As TipoRefeicao, Null As Activo, Null As HoraInicio, Null As HoraFim From FixaTipoEmpregados Order By TipoEmpregado"
        End If

        ' For OpcoesFiltros or any other value nothing is bound, and the grid keeps its earlier
        ' rows.
        If strFiltroGrelha <> "" Then

            ' The adapter's select text is replaced before Fill, so the new DataTable holds only
            ' this query's rows.
            AdaptadorDados.DataAdapter.SelectCommand.CommandText = strFiltroGrelha
            AdaptadorDados.DataAdapter.Fill(rsDados)

            Me.grdDadosTabelasAuxiliares.DataSource = rsDados
            Me.grdDadosTabelasAuxiliares.DataBind()

        End If

        Exit Sub
TrataErro:
        lblMsg.ForeColor = System.Drawing.Color.Red
        lblMsg.Text = "Erro: " & Err.Description
        lblMsg.Visible = True
    End Sub

    Protected Sub grdDadosTabelasAuxiliares_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles grdDadosTabelasAuxiliares.RowDataBound

        Dim chkActivo As CheckBox, blnActivo As Boolean

        Try
            If e.Row.RowType = DataControlRowType.DataRow Then
                If Me.cboTabela.SelectedValue = "FixaTipoRefeicao" Then
                    ' Only the text "0" unchecks. A Null Activo renders as "&nbsp;" and therefore
                    ' shows as checked. Cell 10 must be the Activo column in the grid layout.
                    blnActivo = IIf(e.Row.Cells(IndexTabelasAuxiliaresActivo).Text = "0", False, True)
                    ' If the checkbox is not in cell 0, chkActivo is Nothing. Setting Checked then
                    ' throws, and the catch shows the error in red.
                    chkActivo = e.Row.Cells(0).FindControl("chkTipoRefeicaoActivo")
                    chkActivo.Checked = blnActivo
                End If
            End If
        Catch oErr As System.Exception
            lblMsg.ForeColor = System.Drawing.Color.Red
            lblMsg.Text = "Erro: " & oErr.Message
            lblMsg.Visible = True
        End Try

    End Sub

    '********************************************************************************
    '* CarregaGrelhaOpcoesFiltros
    '********************************************************************************
    Private Sub CarregaGrelhaOpcoesFiltros()

        ' Any error ends the routine with its message in lblMsg and leaves the grid bound to its
        ' previous data.
        On Error GoTo TrataErro

        ' Lists only filters of this option that no employee owns (NumeroEmpregado 0 or Null). Web
        ' is renamed Activo for the grid.
        Dim rsDados As DataTable, rsFiltroGrelha As DataTable, strFiltroGrelha As String
        Dim AdaptadorDados As LigacaoOLEDB, strCondicao As String

        AdaptadorDados = New LigacaoOLEDB
        rsDados = New DataTable
        rsFiltroGrelha = New DataTable

        strCondicao = ""
        strFiltroGrelha = "SELECT OpcoesFiltros.Filtro, OpcoesFiltros.Descricao, Web As Activo" & " FROM OpcoesFiltros WHERE (OpcoesFiltros.NumeroEmpregado = 0 Or" & " OpcoesFiltros.NumeroEmpregado Is Null) And OpcoesFiltros.Opcao = " & intEsta_Opcao & strCondicao & " Order By OpcoesFiltros.Filtro"

        AdaptadorDados.DataAdapter.SelectCommand.CommandText = strFiltroGrelha
        AdaptadorDados.DataAdapter.Fill(rsDados)

        Me.grdDadosOpcoesFiltros.DataSource = rsDados
        Me.grdDadosOpcoesFiltros.DataBind()

        Exit Sub
TrataErro:
        lblMsg.ForeColor = System.Drawing.Color.Red
        lblMsg.Text = "Erro: " & Err.Description
        lblMsg.Visible = True
    End Sub

    '********************************************************************************
    '* OpcoesFiltrosCamposEdicao
    '********************************************************************************
    Protected Sub OpcoesFiltrosCamposEdicao(ByVal blnNovoRegisto As Boolean, ByVal blnVisivel As Boolean, ByVal intFiltro As Integer)
        ' True means add mode. Every input follows blnVisivel, the value resets to "?", and a
        ' nonzero intFiltro prefills the next Contador among that filter's lines. False means
        ' change mode. Field, operator and condition are always hidden, and only the counter,
        ' value, parentheses and change button follow blnVisivel.
        If blnNovoRegisto = True Then
            Me.RotuloContador.Visible = blnVisivel
            Me.txtContador.Visible = blnVisivel
            Me.txtParenteses1.Visible = blnVisivel
            If intFiltro <> 0 Then
                Me.txtContador.Text = LordaVex.FuncoesWeb.ProximoNumero("Contador", "OpcoesFiltrosLinhas", 1, "OpcoesFiltrosLinhas.Filtro=" & intFiltro & " And OpcoesFiltrosLinhas.Opcao=" & intEsta_Opcao, 0, 1)
            End If
            Me.RotulocboCamposOpcoesFiltros.Visible = blnVisivel
            Me.cboCamposOpcoesFiltros.Visible = blnVisivel
            Me.RotuloOperador.Visible = blnVisivel
            Me.cboOperadores.Visible = blnVisivel
            Me.RotuloValor.Visible = blnVisivel
            Me.txtValor.Visible = blnVisivel
            ' "?" is the marker imputFiltro turns into a value box, so a new line asks the user
            ' for its value unless this text is changed.
            Me.txtValor.Text = "?"
            Me.txtParenteses2.Visible = blnVisivel
            Me.RotuloCondicao.Visible = blnVisivel
            Me.cboCondicao.Visible = blnVisivel
            Me.btnNovoCampo.Visible = blnVisivel
            ' Add mode never shows the change button. Change mode never shows the add button.
            Me.btnAlterarCampo.Visible = False
            Me.grdDadosOpcoesFiltrosCampos.Visible = blnVisivel
        Else
            Me.RotuloContador.Visible = blnVisivel
            Me.txtContador.Visible = blnVisivel
            Me.txtParenteses1.Visible = blnVisivel
            Me.cboCamposOpcoesFiltros.Visible = False
            Me.RotuloOperador.Visible = False
            Me.cboOperadores.Visible = False
            Me.RotuloValor.Visible = blnVisivel
            Me.txtValor.Visible = blnVisivel
            Me.txtParenteses2.Visible = blnVisivel
            Me.RotuloCondicao.Visible = False
            Me.cboCondicao.Visible = False
            Me.btnNovoCampo.Visible = False
            Me.btnAlterarCampo.Visible = blnVisivel
        End If
    End Sub

    ''' <summary>
    ''' Child rows go first: defaults, then lines, then the filter itself, so no child row is left
    ''' pointing at a removed filter. The edit panel is then hidden, and passing 0 skips the counter
    ''' lookup, before the list is reloaded.
    ''' </summary>
    Protected Sub grdDadosOpcoesFiltros_RowDeleting(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewDeleteEventArgs) Handles grdDadosOpcoesFiltros.RowDeleting
        Dim SqlApagarFast As String, controlo As Integer
        Dim ReaderFast As OleDbDataReader
        Dim LocalizacaoCodigoInterno As String

        Try
            If permissoesTabelasAuxiliares.Apagar = True Then

                ' The second key/value of the row is the filter number. It converts implicitly to
                ' Integer, so a non-numeric value throws into the catch.
                controlo = e.Values(1)
                If controlo <> 0 Then
                    lblAccao.Text = ""
                    SqlApagarFast = "Delete From OpcoesFiltrosDefault Where OpcoesFiltrosDefault.Filtro=" & controlo
                    LigacaoFastOLEDB.FastExecNonQuery(SqlApagarFast)
                    SqlApagarFast = "Delete From OpcoesFiltrosLinhas Where OpcoesFiltrosLinhas.Filtro=" & controlo
                    LigacaoFastOLEDB.FastExecNonQuery(SqlApagarFast)
                    SqlApagarFast = "Delete From OpcoesFiltros Where OpcoesFiltros.Filtro=" & controlo
                    LigacaoFastOLEDB.FastExecNonQuery(SqlApagarFast)
                    OpcoesFiltrosCamposEdicao(True, False, 0)
                    CarregaGrelhaOpcoesFiltros()
                End If
            Else
                lblMsg.ForeColor = System.Drawing.Color.Blue
                lblMsg.Text = "Aviso: Não tem permissão para eliminar dados."
                lblMsg.Visible = True
            End If
        Catch oErr As System.Exception
            lblMsg.ForeColor = System.Drawing.Color.Red
            lblMsg.Text = "Erro: " & oErr.Message
            lblMsg.Visible = True
        End Try

    End Sub

    Protected Sub grdDadosOpcoesFiltros_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDadosOpcoesFiltros.SelectedIndexChanged
        Dim strCodigo As String, intControlo As Integer
        Dim AdaptadorDados As LigacaoOLEDB

        strCodigo = ""
        If permissoesTabelasAuxiliares.Alterar = True Then
            If Me.grdDadosOpcoesFiltros.SelectedIndex > -1 Then
                Me.btnTabelaAuxiliarAlterarFiltro.Visible = True
                ' The filter number sits in the second-to-last cell. RowDataBound hides that cell
                ' from display, but its text stays readable here. Val of an empty cell gives 0.
                intControlo = Val(Me.grdDadosOpcoesFiltros.SelectedRow.Cells(Me.grdDadosOpcoesFiltros.Columns.Count - 2).Text.Replace("&nbsp;", ""))
                txtTabelaAuxiliarCodigo.Text = intControlo
                txtTabelaAuxiliarDescricao.Text = LordaVex.FuncoesWeb.LerCampoTabela("OpcoesFiltros", "Descricao", "Opcao=" & intEsta_Opcao & " And Filtro=" & intControlo, "")

                Me.RotuloOrdenacao.Visible = True
                Me.cboCampo1Ordenacao.Visible = True
                ' Opens the panel in add mode for this filter, then fills the ordering, field,
                ' condition and operator combos and the grid of its lines.
                OpcoesFiltrosCamposEdicao(True, True, intControlo)
                CarregaCombosCamposOrdenacao()
                CarregaCombosCamposOpcoesFiltros(intEsta_Opcao)
                CarregaCombosCondicao()
                CarregaCombosOperadores()
                CarregaGrelhaOpcoesFiltrosCampos(intControlo)
            End If
        Else
            lblMsg.ForeColor = System.Drawing.Color.Blue
            lblMsg.Text = "Aviso: Não tem permissão para alterar dados."
            lblMsg.Visible = True
        End If
    End Sub

    Protected Sub grdDadosOpcoesFiltros_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles grdDadosOpcoesFiltros.RowDataBound

        Dim chkWeb As CheckBox, blnActivo As Boolean

        Try
            ' The last two columns, the filter number and the raw Web flag, are hidden in the
            ' header and in each data row. Their text is still read by the select handler and by
            ' the checkbox logic below.
            If e.Row.RowType = DataControlRowType.Header Then
                e.Row.Cells(e.Row.Cells.Count - 2).Visible = False
                e.Row.Cells(e.Row.Cells.Count - 1).Visible = False
            End If
            If e.Row.RowType = DataControlRowType.DataRow Then
                ' Only the exact text "True" checks the box. "False", or "&nbsp;" for a Null
                ' value, leaves it unchecked.
                blnActivo = IIf(e.Row.Cells(e.Row.Cells.Count - 1).Text = "True", True, False)
                chkWeb = e.Row.Cells(e.Row.Cells.Count - 3).FindControl("chkFiltroActivo")
                chkWeb.Checked = blnActivo
                e.Row.Cells(e.Row.Cells.Count - 2).Visible = False
                e.Row.Cells(e.Row.Cells.Count - 1).Visible = False
            End If
        Catch oErr As System.Exception
            lblMsg.ForeColor = System.Drawing.Color.Red
            lblMsg.Text = "Erro: " & oErr.Message
            lblMsg.Visible = True
        End Try

    End Sub

    ''' <summary>
    ''' The grid row is two parents up from the checkbox: checkbox, then cell, then row. The filter
    ''' number is read from that row's cell at IndexFiltrosFiltro.
    ''' </summary>
    Protected Sub chkFiltroActivo_Clicked(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim blnFiltroActivo As Boolean, intControlo As Integer
        Dim oRow As GridViewRow = sender.parent.parent

        intControlo = oRow.Cells(IndexFiltrosFiltro).Text
        blnFiltroActivo = sender.FindControl("chkFiltroActivo").Checked
        If permissoesTabelasAuxiliares.Alterar = True Then
            ' Checked stores -1, the value Visual Basic's True converts to, and unchecked stores
            ' 0. This matches the Web <> 0 test used when the filter list is filled.
            LigacaoFastOLEDB.FastExecNonQuery("UPDATE OpcoesFiltros SET OpcoesFiltros.Web=" & IIf(blnFiltroActivo = True, -1, 0) & " WHERE OpcoesFiltros.Filtro =" & intControlo)
        Else
            lblMsg.ForeColor = System.Drawing.Color.Blue
            lblMsg.Text = "Aviso: Não tem permissão para alterar dados."
            lblMsg.Visible = True
        End If
        ' The grid is reloaded in both branches. Without permission, the checkbox therefore
        ' returns to the stored value rather than keeping the user's click.
        CarregaGrelhaOpcoesFiltros()

    End Sub

End Class
