' Drives up to six filter fields on a report search page, plus three grid-row buttons that open
' stored documents. Each field shows either a free-text box or a drop-down of looked-up values.
' CarregaComboCampoPesquisa wraps a caller's query into a list with a blank entry and reads the
' user's saved PesquisarCampo flag. It passes that flag to ActivarPesquisarCampo without saving
' it. The magnifier and hide buttons later call ActivarPesquisarCampo with saving on, which writes
' the flag to OpcoesFiltrosLinhasValores for the same filter, counter and session employee.
' lblFiltroContador carries the per-field counters between these calls, and the page-level
' blnTeclaEnter flag, set whenever a filter box changes, makes a magnifier click run Pesquisar
' instead of toggling the field.
Imports System.Data
Imports System.Web
Imports System.Web.UI.WebControls
Imports LordaVex

Partial Public Class RelatorioAnual
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' The caller's query decides the list. Its first two result columns give the code and the
    ''' description. The text before "Order By" or "ORDER BY" becomes a subquery, and a single null
    ''' row from Pessoal is joined with Union to give a blank choice. If the query returns no rows
    ''' or has neither spelling of the keyword, MontaFiltro stays empty, and the flag is neither
    ''' read nor applied and no combo is bound.
    ''' </summary>
    Private Sub CarregaComboCampoPesquisa(ByVal intNumeroCampo As Integer, ByVal strSql As String, ByVal intFiltro As Integer, ByVal txtFiltroValor As String, ByVal intContador As Integer)
        ' descricao: esta funcao tem como objectivo carregar as DropDownlist 1, 2, 3, 4, 5, 6 
        ' a funcao tem que ter parametros de entrada a do campo que se esta a modificar e o sql a executar para a combo
        ' a primeira coluna do sql tem que ser o codigo e a segunda campo tem que ser o campo descricao. 

        Dim strSqlPesquisa As String, blnFiltro As Boolean
        Dim intNcomandos As Integer, CampoCodigo As String, CampoDescricao As String
        Dim dtFiltros As New DataTable()
        Dim MontaFiltro As String = ""

        ' Any runtime error jumps to ErrorHandler, which just ends the sub. This covers either
        ' query, the flag read and the SelectedValue assignment. Steps already done stay in place
        ' and the caller sees no error.
        On Error GoTo ErrorHandler
        ' The caller's query runs here only to learn its column names and types and whether it
        ' returns rows. Its rows are never bound; the combo gets the rows of the wrapped query
        ' instead.
        dtFiltros = DAL.OLEDB.LigacaoFastOLEDB.FastExecReader(strSql)
        If dtFiltros.Rows.Count > 0 Then
            ' A first column named Nome means the query lists the name before the code. The
            ' columns are swapped, and the combo text is the bare name with no code prefix.
            If dtFiltros.Columns(0).ColumnName = "Nome" Then
                CampoCodigo = dtFiltros.Columns(1).ColumnName
                CampoDescricao = dtFiltros.Columns(0).ColumnName
                ' Only these two spellings are searched for. Mid then keeps everything before the
                ' keyword, so the caller's sort is dropped and the outer Order By applies.
                intNcomandos = InStr(strSql, "Order By")
                If intNcomandos = 0 Then intNcomandos = InStr(strSql, "ORDER BY")
                If intNcomandos > 0 Then
                    MontaFiltro = "Select Top 1 Null As Codigo, Null  As Descricao From Pessoal"
                    ' Worked example: strSql "Select Nome, NumeroEmpregado From Pessoal Order By
                    ' Nome" yields "Select Top 1 Null As Codigo, Null As Descricao From Pessoal
                    ' Union Select NumeroEmpregado As Codigo, Nome As Descricao From (Select Nome,
                    ' NumeroEmpregado From Pessoal ) As Pesquisa". Union also drops duplicate
                    ' code-description pairs. The blank row only exists if Pessoal has at least
                    ' one row.
                    MontaFiltro = MontaFiltro & " Union Select " & CampoCodigo & " As Codigo, " & CampoDescricao & " As Descricao From (" & Mid(strSql, 1, intNcomandos - 1) & ") As Pesquisa"
                    ' This branch sorts by name first.
                    MontaFiltro = MontaFiltro & " Order By Descricao, Codigo"
                End If
            Else
                ' Column names are bracketed here so names with spaces or reserved words still
                ' work in the generated query. The Nome branch uses them bare.
                CampoCodigo = "[" & dtFiltros.Columns(0).ColumnName & "]"
                ' Int32 and Int16 codes go through Str before being joined to text, while other
                ' types are joined as they are. Str puts a leading space before non-negative
                ' numbers, so code 12 with description Lisboa displays as " 12 - Lisboa".
                If dtFiltros.Columns(0).DataType.Name = "Int32" Or dtFiltros.Columns(0).DataType.Name = "Int16" Then
                    CampoDescricao = "Str([" & dtFiltros.Columns(0).ColumnName & "]) + ' - ' + [" & dtFiltros.Columns(1).ColumnName & "]"
                Else
                    CampoDescricao = "[" & dtFiltros.Columns(0).ColumnName & "] + ' - ' + [" & dtFiltros.Columns(1).ColumnName & "]"
                End If
                intNcomandos = InStr(strSql, "Order By")
                If intNcomandos = 0 Then intNcomandos = InStr(strSql, "ORDER BY")
                If intNcomandos > 0 Then
                    MontaFiltro = "Select Top 1 Null As Codigo, Null  As Descricao From Pessoal"
                    MontaFiltro = MontaFiltro & " Union Select " & CampoCodigo & " As Codigo, " & CampoDescricao & " As Descricao From (" & Mid(strSql, 1, intNcomandos - 1) & ") As Pesquisa"
                    ' This branch sorts by code first, unlike the Nome branch.
                    MontaFiltro = MontaFiltro & " Order By Codigo, Descricao"
                End If
            End If
        End If
        If MontaFiltro <> "" Then
            ' Filter, counter and session employee pick the saved row whose PesquisarCampo flag
            ' says whether this field opens in list mode.
            strSqlPesquisa = "OpcoesFiltrosLinhasValores.Filtro = " & intFiltro
            strSqlPesquisa = strSqlPesquisa & " And OpcoesFiltrosLinhasValores.Contador=" & intContador
            strSqlPesquisa = strSqlPesquisa & " And OpcoesFiltrosLinhasValores.NumeroEmpregado=" & HttpContext.Current.Session("NumeroEmpregado")
            ' With "0" passed as the fallback, CInt gives an Integer that converts to False for 0.
            ' Any other value, such as the -1 that ActivarPesquisarCampo stores, converts to True.
            blnFiltro = CInt(FuncoesWeb.LerCampoTabela("OpcoesFiltrosLinhasValores", "PesquisarCampo", strSqlPesquisa, "0"))
            ' This field's counter is recorded in the label text. ActivarPesquisarCampo later
            ' reads it back by splitting on ";" and taking position intNumeroCampo - 1.
            Me.lblFiltroContador.Text = FuncoesWeb.FiltroContador(Me.lblFiltroContador.Text, intNumeroCampo, intContador)
            ' False as the third argument applies the stored flag to the controls only. It does
            ' not write the flag back or copy the combo value into the text box.
            Call ActivarPesquisarCampo(blnFiltro, intNumeroCampo, False)

            ' The six branches differ only in which controls they touch. A field number outside 1
            ' to 6 binds no combo.
            If intNumeroCampo = 1 Then
                Me.cboCampo1.DataValueField = "Codigo"
                Me.cboCampo1.DataTextField = "Descricao"
                ' The wrapped query is executed here, so one combo load runs the caller's query,
                ' the flag read and this query against the database.
                Me.cboCampo1.DataSource = DAL.OLEDB.LigacaoFastOLEDB.FastExecReader(MontaFiltro)
                Me.cboCampo1.DataBind()
                ' Empty and single-space saved values are skipped, leaving the default selection.
                ' Any other value is selected by code, and a value not in the list raises an error
                ' that goes to ErrorHandler.
                If txtFiltroValor <> "" And txtFiltroValor <> " " Then
                    Me.cboCampo1.SelectedValue = txtFiltroValor
                End If

            ElseIf intNumeroCampo = 2 Then
                Me.cboCampo2.DataValueField = "Codigo"
                Me.cboCampo2.DataTextField = "Descricao"
                Me.cboCampo2.DataSource = DAL.OLEDB.LigacaoFastOLEDB.FastExecReader(MontaFiltro)
                Me.cboCampo2.DataBind()
                If txtFiltroValor <> "" And txtFiltroValor <> " " Then
                    Me.cboCampo2.SelectedValue = txtFiltroValor
                End If

            ElseIf intNumeroCampo = 3 Then
                Me.cboCampo3.DataValueField = "Codigo"
                Me.cboCampo3.DataTextField = "Descricao"
                Me.cboCampo3.DataSource = DAL.OLEDB.LigacaoFastOLEDB.FastExecReader(MontaFiltro)
                Me.cboCampo3.DataBind()
                If txtFiltroValor <> "" And txtFiltroValor <> " " Then
                    Me.cboCampo3.SelectedValue = txtFiltroValor
                End If

            ElseIf intNumeroCampo = 4 Then
                Me.cboCampo4.DataValueField = "Codigo"
                Me.cboCampo4.DataTextField = "Descricao"
                Me.cboCampo4.DataSource = DAL.OLEDB.LigacaoFastOLEDB.FastExecReader(MontaFiltro)
                Me.cboCampo4.DataBind()
                If txtFiltroValor <> "" And txtFiltroValor <> " " Then
                    Me.cboCampo4.SelectedValue = txtFiltroValor
                End If

            ElseIf intNumeroCampo = 5 Then
                Me.cboCampo5.DataValueField = "Codigo"
                Me.cboCampo5.DataTextField = "Descricao"
                Me.cboCampo5.DataSource = DAL.OLEDB.LigacaoFastOLEDB.FastExecReader(MontaFiltro)
                Me.cboCampo5.DataBind()
                If txtFiltroValor <> "" And txtFiltroValor <> " " Then
                    Me.cboCampo5.SelectedValue = txtFiltroValor
                End If

            ElseIf intNumeroCampo = 6 Then
                Me.cboCampo6.DataValueField = "Codigo"
                Me.cboCampo6.DataTextField = "Descricao"
                Me.cboCampo6.DataSource = DAL.OLEDB.LigacaoFastOLEDB.FastExecReader(MontaFiltro)
                Me.cboCampo6.DataBind()
                If txtFiltroValor <> "" And txtFiltroValor <> " " Then
                    Me.cboCampo6.SelectedValue = txtFiltroValor
                End If

            End If
        End If
        Exit Sub
ErrorHandler:
    End Sub

    ''' <summary>
    ''' blnPesquisarCampo is always False here, so every control of the chosen field is hidden: its
    ''' label, text box, date box, combo and both toggle buttons. Pesquisar3 to Pesquisar6 are
    ''' hidden on every call whatever the field number, and a number outside 1 to 6 hides only them.
    ''' </summary>
    Protected Sub InicializarFiltro(ByVal intNumeroCampo As Integer)
        Dim blnPesquisarCampo As Boolean = False
        Me.Pesquisar3.Visible = False
        Me.Pesquisar4.Visible = False
        Me.Pesquisar5.Visible = False
        Me.Pesquisar6.Visible = False

        If intNumeroCampo = 1 Then
            Me.LabelValor1.Visible = False
            Me.txtFiltroValor1.Visible = False
            Me.txtFiltroData1.Visible = False
            Me.cboCampo1.Visible = blnPesquisarCampo
            Me.btnPesquisarCampo1.Visible = blnPesquisarCampo
            Me.btnOcultarPesquisarCampo1.Visible = blnPesquisarCampo

        ElseIf intNumeroCampo = 2 Then
            Me.LabelValor2.Visible = False
            Me.txtFiltroValor2.Visible = False
            Me.txtFiltroData2.Visible = False
            Me.cboCampo2.Visible = blnPesquisarCampo
            Me.btnPesquisarCampo2.Visible = blnPesquisarCampo
            Me.btnOcultarPesquisarCampo2.Visible = blnPesquisarCampo

        ElseIf intNumeroCampo = 3 Then
            Me.LabelValor3.Visible = False
            Me.txtFiltroValor3.Visible = False
            Me.txtFiltroData3.Visible = False
            Me.cboCampo3.Visible = blnPesquisarCampo
            Me.btnPesquisarCampo3.Visible = blnPesquisarCampo
            Me.btnOcultarPesquisarCampo3.Visible = blnPesquisarCampo

        ElseIf intNumeroCampo = 4 Then
            Me.LabelValor4.Visible = False
            Me.txtFiltroValor4.Visible = False
            Me.txtFiltroData4.Visible = False
            Me.cboCampo4.Visible = blnPesquisarCampo
            Me.btnPesquisarCampo4.Visible = blnPesquisarCampo
            Me.btnOcultarPesquisarCampo4.Visible = blnPesquisarCampo

        ElseIf intNumeroCampo = 5 Then
            Me.LabelValor5.Visible = False
            Me.txtFiltroValor5.Visible = False
            Me.txtFiltroData5.Visible = False
            Me.cboCampo5.Visible = blnPesquisarCampo
            Me.btnPesquisarCampo5.Visible = blnPesquisarCampo
            Me.btnOcultarPesquisarCampo5.Visible = blnPesquisarCampo

        ElseIf intNumeroCampo = 6 Then
            Me.LabelValor6.Visible = False
            Me.txtFiltroValor6.Visible = False
            Me.txtFiltroData6.Visible = False
            Me.cboCampo6.Visible = blnPesquisarCampo
            Me.btnPesquisarCampo6.Visible = blnPesquisarCampo
            Me.btnOcultarPesquisarCampo6.Visible = blnPesquisarCampo

        End If

    End Sub

    ''' <summary>
    ''' List mode shows the combo and the hide button and hides the text box and magnifier; text
    ''' mode is the reverse. The database row is touched only when blnActualizarPesquisarCampo is
    ''' True.
    ''' </summary>
    Protected Sub ActivarPesquisarCampo(ByVal blnPesquisarCampo As Boolean, ByVal intNumeroCampo As Integer, ByVal blnActualizarPesquisarCampo As Boolean)
        ' se blnActualizarPesquisarCampo = true entao actualiza a BD com o valor de BlnPesquisarCampo.
        'caso contrario nao actualiza a BD. fica tempoario
        Dim intNumeroCampoContador As Integer
        Dim strCamposUpdateFiltro As String, lngResultado As Long

        If blnActualizarPesquisarCampo = True Then
            'Actualiza o campo de opcao insert-update na BD
            If InStr(Me.lblFiltroContador.Text, ";") > 0 Then
                ' Example: label "4;7;9" with field 2 takes element 1, "7", so the row with
                ' counter 7 is updated. Without a ";" the whole label is the counter. Val turns
                ' non-numeric text into 0.
                intNumeroCampoContador = Val(Me.lblFiltroContador.Text.Split(";")(intNumeroCampo - 1)) 'Contador
            Else
                intNumeroCampoContador = Val(Me.lblFiltroContador.Text)
            End If
            ' -1 and 0 are written as the flag's true and false values. CarregaComboCampoPesquisa
            ' reads any nonzero value back as True.
            strCamposUpdateFiltro = "Update OpcoesFiltrosLinhasValores Set PesquisarCampo=" & IIf(blnPesquisarCampo = True, -1, 0)
            ' The filter number comes from txtFiltro. Val gives 0 when the box is empty or not
            ' numeric.
            strCamposUpdateFiltro = strCamposUpdateFiltro & " Where OpcoesFiltrosLinhasValores.Filtro = " & Val(Me.txtFiltro.Text)
            strCamposUpdateFiltro = strCamposUpdateFiltro & " And OpcoesFiltrosLinhasValores.Contador=" & intNumeroCampoContador
            strCamposUpdateFiltro = strCamposUpdateFiltro & " And OpcoesFiltrosLinhasValores.NumeroEmpregado=" & HttpContext.Current.Session("NumeroEmpregado")
            lngResultado = DAL.OLEDB.LigacaoFastOLEDB.FastExecNonQuery(strCamposUpdateFiltro)
        End If

        If intNumeroCampo = 1 Then
            Me.cboCampo1.Visible = blnPesquisarCampo
            Me.btnPesquisarCampo1.Visible = Not blnPesquisarCampo
            Me.btnOcultarPesquisarCampo1.Visible = blnPesquisarCampo
            Me.txtFiltroValor1.Visible = Not blnPesquisarCampo
            ' Only when the user switches list mode on is the combo's current value copied into
            ' the hidden text box, so that box holds the combo's choice.
            If blnPesquisarCampo = True And blnActualizarPesquisarCampo = True Then
                Me.txtFiltroValor1.Text = Me.cboCampo1.SelectedValue
            End If

        ElseIf intNumeroCampo = 2 Then
            Me.cboCampo2.Visible = blnPesquisarCampo
            Me.btnPesquisarCampo2.Visible = Not blnPesquisarCampo
            Me.btnOcultarPesquisarCampo2.Visible = blnPesquisarCampo
            Me.txtFiltroValor2.Visible = Not blnPesquisarCampo
            If blnPesquisarCampo = True And blnActualizarPesquisarCampo = True Then
                Me.txtFiltroValor2.Text = Me.cboCampo2.SelectedValue
            End If

        ElseIf intNumeroCampo = 3 Then
            Me.cboCampo3.Visible = blnPesquisarCampo
            Me.btnPesquisarCampo3.Visible = Not blnPesquisarCampo
            Me.btnOcultarPesquisarCampo3.Visible = blnPesquisarCampo
            Me.txtFiltroValor3.Visible = Not blnPesquisarCampo
            If blnPesquisarCampo = True And blnActualizarPesquisarCampo = True Then
                Me.txtFiltroValor3.Text = Me.cboCampo3.SelectedValue
            End If

        ElseIf intNumeroCampo = 4 Then
            Me.cboCampo4.Visible = blnPesquisarCampo
            Me.btnPesquisarCampo4.Visible = Not blnPesquisarCampo
            Me.btnOcultarPesquisarCampo4.Visible = blnPesquisarCampo
            Me.txtFiltroValor4.Visible = Not blnPesquisarCampo
            If blnPesquisarCampo = True And blnActualizarPesquisarCampo = True Then
                Me.txtFiltroValor4.Text = Me.cboCampo4.SelectedValue
            End If

        ElseIf intNumeroCampo = 5 Then
            Me.cboCampo5.Visible = blnPesquisarCampo
            Me.btnPesquisarCampo5.Visible = Not blnPesquisarCampo
            Me.btnOcultarPesquisarCampo5.Visible = blnPesquisarCampo
            Me.txtFiltroValor5.Visible = Not blnPesquisarCampo
            If blnPesquisarCampo = True And blnActualizarPesquisarCampo = True Then
                Me.txtFiltroValor5.Text = Me.cboCampo5.SelectedValue
            End If

        ElseIf intNumeroCampo = 6 Then
            Me.cboCampo6.Visible = blnPesquisarCampo
            Me.btnPesquisarCampo6.Visible = Not blnPesquisarCampo
            Me.btnOcultarPesquisarCampo6.Visible = blnPesquisarCampo
            Me.txtFiltroValor6.Visible = Not blnPesquisarCampo
            If blnPesquisarCampo = True And blnActualizarPesquisarCampo = True Then
                Me.txtFiltroValor6.Text = Me.cboCampo6.SelectedValue
            End If

        End If

    End Sub

    ''' <summary>
    ''' blnTeclaEnter is set by the filter boxes' TextChanged handlers, which ASP.NET raises before
    ''' the click event in the same postback. If a box changed, the click runs the search. Otherwise
    ''' it turns list mode on for field 1 and saves that choice.
    ''' </summary>
    Protected Sub btnPesquisarCampo1_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles btnPesquisarCampo1.Click
        If blnTeclaEnter Then
            'Cenario Teclou Enter
            Call Pesquisar()
        Else
            'Cenario Clicou na lupa
            Call ActivarPesquisarCampo(True, 1, True)
        End If
    End Sub

    ''' <summary>
    ''' Turns list mode off for field 1 and saves the flag as 0, so the text box comes back on later
    ''' loads too.
    ''' </summary>
    Protected Sub btnOcultarPesquisarCampo1_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles btnOcultarPesquisarCampo1.Click
        Call ActivarPesquisarCampo(False, 1, True)
    End Sub

    ''' <summary>
    ''' Same rule as field 1: a changed filter box means search, otherwise list mode is switched on
    ''' and saved for field 2.
    ''' </summary>
    Protected Sub btnPesquisarCampo2_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles btnPesquisarCampo2.Click
        If blnTeclaEnter Then
            'Cenario Teclou Enter
            Call Pesquisar()
        Else
            'Cenario Clicou na lupa
            Call ActivarPesquisarCampo(True, 2, True)
        End If
    End Sub

    Protected Sub btnOcultarPesquisarCampo2_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles btnOcultarPesquisarCampo2.Click
        Call ActivarPesquisarCampo(False, 2, True)
    End Sub

    ''' <summary>
    ''' Field 3 follows the same search-or-toggle rule.
    ''' </summary>
    Protected Sub btnPesquisarCampo3_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles btnPesquisarCampo3.Click
        If blnTeclaEnter Then
            'Cenario Teclou Enter
            Call Pesquisar()
        Else
            'Cenario Clicou na lupa
            Call ActivarPesquisarCampo(True, 3, True)
        End If
    End Sub

    Protected Sub btnOcultarPesquisarCampo3_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles btnOcultarPesquisarCampo3.Click
        Call ActivarPesquisarCampo(False, 3, True)
    End Sub

    ''' <summary>
    ''' Field 4 follows the same search-or-toggle rule.
    ''' </summary>
    Protected Sub btnPesquisarCampo4_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles btnPesquisarCampo4.Click
        If blnTeclaEnter Then
            'Cenario Teclou Enter
            Call Pesquisar()
        Else
            'Cenario Clicou na lupa
            Call ActivarPesquisarCampo(True, 4, True)
        End If
    End Sub

    Protected Sub btnOcultarPesquisarCampo4_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles btnOcultarPesquisarCampo4.Click
        Call ActivarPesquisarCampo(False, 4, True)
    End Sub

    ''' <summary>
    ''' Field 5 follows the same search-or-toggle rule.
    ''' </summary>
    Protected Sub btnPesquisarCampo5_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles btnPesquisarCampo5.Click
        If blnTeclaEnter Then
            'Cenario Teclou Enter
            Call Pesquisar()
        Else
            'Cenario Clicou na lupa
            Call ActivarPesquisarCampo(True, 5, True)
        End If
    End Sub

    Protected Sub btnOcultarPesquisarCampo5_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles btnOcultarPesquisarCampo5.Click
        Call ActivarPesquisarCampo(False, 5, True)
    End Sub

    ''' <summary>
    ''' Field 6 follows the same search-or-toggle rule.
    ''' </summary>
    Protected Sub btnPesquisarCampo6_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles btnPesquisarCampo6.Click
        If blnTeclaEnter Then
            'Cenario Teclou Enter
            Call Pesquisar()
        Else
            'Cenario Clicou na lupa
            Call ActivarPesquisarCampo(True, 6, True)
        End If
    End Sub

    Protected Sub btnOcultarPesquisarCampo6_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles btnOcultarPesquisarCampo6.Click
        Call ActivarPesquisarCampo(False, 6, True)
    End Sub

    ''' <summary>
    ''' The combo text is checked for "code - ". With text " 12 - Lisboa" and value "12", "12 - " is
    ''' found, so the bare code is copied. A Nome-first combo shows only the name, so the check
    ''' fails and FuncoesWeb.NomeCompleto gets Val of the code and the shown text. The blank row has
    ''' value and text "", so it goes to NomeCompleto with 0.
    ''' </summary>
    Protected Sub cboCampo1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCampo1.TextChanged
        ' Pesquisar Filtro descricao da empresa quando se escolhe de uma combo
        If InStr(Me.cboCampo1.SelectedItem.Text, Me.cboCampo1.SelectedValue & " - ") = 0 Then
            Me.txtFiltroValor1.Text = FuncoesWeb.NomeCompleto(Val(Me.cboCampo1.SelectedValue), Me.cboCampo1.SelectedItem.Text)
        Else
            Me.txtFiltroValor1.Text = Me.cboCampo1.SelectedValue
        End If
        ' The search runs right after the value is copied, so choosing from a combo filters at
        ' once.
        Call Pesquisar()
    End Sub

    ''' <summary>
    ''' Same copy-then-search rule as field 1, for field 2.
    ''' </summary>
    Protected Sub cboCampo2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCampo2.TextChanged
        ' Pesquisar Filtro descricao da empresa quando se escolhe de uma combo
        If InStr(Me.cboCampo2.SelectedItem.Text, Me.cboCampo2.SelectedValue & " - ") = 0 Then
            Me.txtFiltroValor2.Text = FuncoesWeb.NomeCompleto(Val(Me.cboCampo2.SelectedValue), Me.cboCampo2.SelectedItem.Text)
        Else
            Me.txtFiltroValor2.Text = Me.cboCampo2.SelectedValue
        End If
        Call Pesquisar()
    End Sub

    ''' <summary>
    ''' Same copy-then-search rule, for field 3.
    ''' </summary>
    Protected Sub cboCampo3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCampo3.TextChanged
        ' Pesquisar Filtro descricao da empresa quando se escolhe de uma combo
        If InStr(Me.cboCampo3.SelectedItem.Text, Me.cboCampo3.SelectedValue & " - ") = 0 Then
            Me.txtFiltroValor3.Text = FuncoesWeb.NomeCompleto(Val(Me.cboCampo3.SelectedValue), Me.cboCampo3.SelectedItem.Text)
        Else
            Me.txtFiltroValor3.Text = Me.cboCampo3.SelectedValue
        End If
        Call Pesquisar()
    End Sub

    ''' <summary>
    ''' Same copy-then-search rule, for field 4.
    ''' </summary>
    Protected Sub cboCampo4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCampo4.TextChanged
        ' Pesquisar Filtro descricao da empresa quando se escolhe de uma combo
        If InStr(Me.cboCampo4.SelectedItem.Text, Me.cboCampo4.SelectedValue & " - ") = 0 Then
            Me.txtFiltroValor4.Text = FuncoesWeb.NomeCompleto(Val(Me.cboCampo4.SelectedValue), Me.cboCampo4.SelectedItem.Text)
        Else
            Me.txtFiltroValor4.Text = Me.cboCampo4.SelectedValue
        End If
        Call Pesquisar()
    End Sub


    ''' <summary>
    ''' Same copy-then-search rule, for field 5.
    ''' </summary>
    Protected Sub cboCampo5_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCampo5.TextChanged
        ' Pesquisar Filtro descricao da empresa quando se escolhe de uma combo
        If InStr(Me.cboCampo5.SelectedItem.Text, Me.cboCampo5.SelectedValue & " - ") = 0 Then
            Me.txtFiltroValor5.Text = FuncoesWeb.NomeCompleto(Val(Me.cboCampo5.SelectedValue), Me.cboCampo5.SelectedItem.Text)
        Else
            Me.txtFiltroValor5.Text = Me.cboCampo5.SelectedValue
        End If
        Call Pesquisar()
    End Sub

    ''' <summary>
    ''' Same copy-then-search rule, for field 6.
    ''' </summary>
    Protected Sub cboCampo6_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCampo6.TextChanged
        ' Pesquisar Filtro descricao da empresa quando se escolhe de uma combo
        If InStr(Me.cboCampo6.SelectedItem.Text, Me.cboCampo6.SelectedValue & " - ") = 0 Then
            Me.txtFiltroValor6.Text = FuncoesWeb.NomeCompleto(Val(Me.cboCampo6.SelectedValue), Me.cboCampo6.SelectedItem.Text)
        Else
            Me.txtFiltroValor6.Text = Me.cboCampo6.SelectedValue
        End If
        Call Pesquisar()
    End Sub

    ''' <summary>
    ''' Records that a filter text box changed in this postback. The magnifier handlers read the
    ''' flag to treat the request as a search.
    ''' </summary>
    Protected Sub txtFiltroValor1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtFiltroValor1.TextChanged
        blnTeclaEnter = True
    End Sub
    Protected Sub txtFiltroValor2_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtFiltroValor2.TextChanged
        blnTeclaEnter = True
    End Sub
    Protected Sub txtFiltroValor3_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtFiltroValor3.TextChanged
        blnTeclaEnter = True
    End Sub
    Protected Sub txtFiltroValor4_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtFiltroValor4.TextChanged
        blnTeclaEnter = True
    End Sub
    Protected Sub txtFiltroValor5_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtFiltroValor5.TextChanged
        blnTeclaEnter = True
    End Sub
    Protected Sub txtFiltroValor6_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtFiltroValor6.TextChanged
        blnTeclaEnter = True
    End Sub
    ''' <summary>
    ''' Date boxes set the same flag, so a changed date also turns a magnifier click into a search.
    ''' </summary>
    Protected Sub txtFiltroData1_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtFiltroData1.TextChanged
        blnTeclaEnter = True
    End Sub
    Protected Sub txtFiltroData2_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtFiltroData2.TextChanged
        blnTeclaEnter = True
    End Sub
    Protected Sub txtFiltroData3_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtFiltroData3.TextChanged
        blnTeclaEnter = True
    End Sub
    Protected Sub txtFiltroData4_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtFiltroData4.TextChanged
        blnTeclaEnter = True
    End Sub
    Protected Sub txtFiltroData5_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtFiltroData5.TextChanged
        blnTeclaEnter = True
    End Sub
    Protected Sub txtFiltroData6_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtFiltroData6.TextChanged
        blnTeclaEnter = True
    End Sub

    ''' <summary>
    ''' Re-evaluates the staff list's visibility whenever another material is chosen.
    ''' </summary>
    Protected Sub cboCodigoMaterialDescricao_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCodigoMaterialDescricao.SelectedIndexChanged
        Call ActualizacboNumeroEmpregado()
    End Sub

    ''' <summary>
    ''' Shows the staff list and its label when the chosen material has CodigoTipo 7. Choosing a
    ''' material of a type outside 6 to 8, the types saved with an employee, hides them again.
    ''' </summary>
    Protected Sub ActualizacboNumeroEmpregado()
        Dim lngCodigoMaterialCodigo As String, intcodigoTipo As Integer

        ' An empty selection leaves the controls as they were.
        If Me.cboCodigoMaterialDescricao.SelectedValue <> "" Then
            lngCodigoMaterialCodigo = (Me.cboCodigoMaterialDescricao.SelectedValue)
            ' The material code is kept as text and its quotes are doubled for the SQL literal. &
            ' "" turns a missing result into "", so an unknown material gives type 0, which hides
            ' the controls.
            intcodigoTipo = Val(DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select MeiosMateriais.CodigoTipo From MeiosMateriais Where MeiosMateriais.codigoMaterial='" & Replace(lngCodigoMaterialCodigo, "'", "''") & "'") & "")
            If intcodigoTipo = 7 Then
                Me.RotuloCondomino.Visible = True
                Me.cboNumeroEmpregado.Visible = True
            ElseIf intcodigoTipo < 6 Or intcodigoTipo > 8 Then
                Me.RotuloCondomino.Visible = False
                Me.cboNumeroEmpregado.Visible = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' txtIndex becomes the Order By column of the outer select, so it must be NumeroEmpregado,
    ''' Nome or DescNome.
    ''' </summary>
    Private Sub CarregaComboPessoal(ByVal txtIndex As String, ByVal lngNumeroEmpregado As Long)
        Dim strSql As String
        Dim StrFiltroSql As String
        ' Actualiza combos pessoal
        StrFiltroSql = "NumeroEmpregado>0"
        ' Only employees with NumeroEmpregado > 0 are listed. DescNome joins Str of the number,
        ' which has a leading space, to " - " and the name, so number 25 shows as " 25 - "
        ' followed by the name.
        strSql = " Select NumeroEmpregado, Nome, DescNome From (SELECT NumeroEmpregado, Nome, str(NumeroEmpregado) + ' - ' + Nome As DescNome FROM Pessoal Where " & StrFiltroSql & ") As P"

        cboNumeroEmpregado.DataValueField = "Numeroempregado"
        cboNumeroEmpregado.DataTextField = "DescNome"
        cboNumeroEmpregado.DataSource = DAL.OLEDB.LigacaoFastOLEDB.FastExecReader(strSql & " Order By " & txtIndex)
        cboNumeroEmpregado.DataBind()

        ' é secundario. use empregado da sessao

        If permissoes.Pessoal Then
            ' atribui ao que esta logado. so mostra ele.
            cboNumeroEmpregado.SelectedValue = login.NumeroEmpregado
        ElseIf lngNumeroEmpregado <> 0 Then
            ' When permissoes.Pessoal is set, the logged-in employee is selected and this argument
            ' is ignored. A value of 0 keeps the list's default first entry.
            cboNumeroEmpregado.SelectedValue = lngNumeroEmpregado
        End If

    End Sub

    ''' <summary>
    ''' The image button sits in a cell inside the GridView row, so two Parent steps reach the row.
    ''' The cell at indexEditData supplies the date passed on with the document.
    ''' </summary>
    Protected Sub btnPdfAta_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs)
        Dim row As GridViewRow = sender.parent.parent
        Dim dtmData As DateTime
        Dim lngIdObjecto As Long

        ' An empty GridView cell renders as "&nbsp;". In that case dtmData keeps the DateTime
        ' default.
        If row.Cells(indexEditData).Text.Replace("&nbsp;", "") <> "" Then
            ' CDate parses the cell text with the current culture's date format.
            dtmData = CDate(row.Cells(indexEditData).Text.Replace("&nbsp;", ""))
        End If
        ' controle de ficheira
        lngIdObjecto = Val(DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select top 1 Objectos.IdObjecto From Objectos Where Objectos.TipoObjecto=" & OBJ_ATA) & "")
        ' IdObjecto is the first Objectos row of type OBJ_ATA the query returns, with no ordering,
        ' and is 0 when there is none. It goes with the row date to
        ' FuncoesWeb.LerFicheiroObjectosImagens.
        Call FuncoesWeb.LerFicheiroObjectosImagens(OBJ_ATA, lngIdObjecto, dtmData)
    End Sub
    ''' <summary>
    ''' Same row and date handling as the minutes button, for documents of type OBJ_CONVOCATORIA.
    ''' </summary>
    Protected Sub btnPdfConvocatoria_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs)
        Dim row As GridViewRow = sender.parent.parent
        Dim dtmData As DateTime
        Dim lngIdObjecto As Long

        ' An empty cell shows "&nbsp;", which is stripped. The date then stays at the DateTime
        ' default.
        If row.Cells(indexEditData).Text.Replace("&nbsp;", "") <> "" Then
            dtmData = CDate(row.Cells(indexEditData).Text.Replace("&nbsp;", ""))
        End If
        ' controle de ficheira

        lngIdObjecto = Val(DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select top 1 Objectos.IdObjecto From Objectos Where Objectos.TipoObjecto=" & OBJ_CONVOCATORIA) & "")
        ' The object id is the first Objectos row of type OBJ_CONVOCATORIA, or 0 when none exists.
        Call FuncoesWeb.LerFicheiroObjectosImagens(OBJ_CONVOCATORIA, lngIdObjecto, dtmData)
    End Sub

    ''' <summary>
    ''' Same row and date handling, for documents of type OBJ_RELATORIO.
    ''' </summary>
    Protected Sub btnPdfRelatorio_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs)
        Dim row As GridViewRow = sender.parent.parent
        Dim dtmData As DateTime
        Dim lngIdObjecto As Long

        If row.Cells(indexEditData).Text.Replace("&nbsp;", "") <> "" Then
            dtmData = CDate(row.Cells(indexEditData).Text.Replace("&nbsp;", ""))
        End If
        ' controle de ficheira

        lngIdObjecto = Val(DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select top 1 Objectos.IdObjecto From Objectos Where Objectos.TipoObjecto=" & OBJ_RELATORIO) & "")
        ' The object id is the first Objectos row of type OBJ_RELATORIO, or 0 when none exists,
        ' passed with the row date.
        Call FuncoesWeb.LerFicheiroObjectosImagens(OBJ_RELATORIO, lngIdObjecto, dtmData)
    End Sub

End Class
