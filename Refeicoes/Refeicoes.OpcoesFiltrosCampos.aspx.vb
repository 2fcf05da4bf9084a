Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Drawing
Imports System.Math
Imports LordaVex
Imports LordaVex.FuncoesWeb
Imports LordaVex.DAL.OLEDB

Partial Class Refeicoes
    Inherits System.Web.UI.Page

    Private Sub CarregaGrelhaOpcoesFiltrosCampos(ByVal intFiltro As Integer)
        On Error GoTo eTrata
        Dim strSQL As String
        Dim dtLinhas As New DataTable
        Dim dtResultados2_Tags As New DataTable
        Dim ligacao As New LigacaoOLEDB

        ' Runs for this option and filter, passing zeros for the last two arguments, before the
        ' select, so the grid is read only after that call has finished.
        actualizarOrdemFiltrosOpcoesCampos(Me.intEsta_Opcao, intFiltro, 0, 0)

        ' The union stacks two row kinds into one column set, with Null or empty padding. The
        ' filter header from OpcoesFiltros gets Tipo 0 and an empty Contador, and only shared
        ' headers (NumeroEmpregado 0 or Null) are included. Each condition line from
        ' OpcoesFiltrosLinhas gets Tipo 1. The columns ending in 2 copy the key values so the sort
        ' can run on them. Contador2 is 0 for the header and the line number for lines.
        strSQL = "SELECT * FROM ( " & _
            "SELECT OpcoesFiltros.Filtro, OpcoesFiltros.Descricao, '' As Contador, Null As Parenteses1, Null As Campo, '' As Condicao, Null As Valor, Null As Parenteses2, '' As Conjuncao, 0 As Tipo, OpcoesFiltros.Filtro As Filtro2, OpcoesFiltros.Opcao As Opcao2, Null As Campo2, 0 As Contador2, OpcoesFiltros.NumeroEmpregado As NumeroEmpregado2 " & _
                "FROM OpcoesFiltros WHERE (OpcoesFiltros.NumeroEmpregado = 0 Or OpcoesFiltros.NumeroEmpregado Is Null) And OpcoesFiltros.Opcao = " & Me.intEsta_Opcao & " And OpcoesFiltros.Filtro=" & intFiltro & " " & _
                "UNION " & _
                "SELECT Null As Filtro, Null As Descricao, OpcoesFiltrosLinhas.Contador, OpcoesFiltrosLinhas.Parenteses1, OpcoesFiltrosLinhas.Campo, OpcoesFiltrosLinhas.Condicao, OpcoesFiltrosLinhas.Valor, OpcoesFiltrosLinhas.Parenteses2, OpcoesFiltrosLinhas.Conjuncao, 1 As Tipo, OpcoesFiltrosLinhas.Filtro As Filtro2, OpcoesFiltrosLinhas.Opcao As Opcao2, OpcoesFiltrosLinhas.Campo As Campo2, OpcoesFiltrosLinhas.Contador As Contador2, Null As NumeroEmpregado2 " & _
                    "FROM OpcoesFiltrosLinhas INNER JOIN OpcoesFiltros ON OpcoesFiltrosLinhas.Filtro = OpcoesFiltros.Filtro WHERE OpcoesFiltrosLinhas.Opcao = " & Me.intEsta_Opcao & " And OpcoesFiltrosLinhas.Filtro=" & intFiltro & ") " & _
            "AS OpcFiltros Order By NumeroEmpregado2 DESC , Filtro2, Tipo, Opcao2, Contador2, Campo2"

        ' The same adapter fills dtLinhas. An empty result still binds, and the grid then shows no
        ' rows.
        ligacao.DataAdapter.SelectCommand.CommandText = strSQL
        ligacao.DataAdapter.Fill(dtLinhas)

        Me.grdDadosOpcoesFiltrosCampos.DataSource = dtLinhas
        Me.grdDadosOpcoesFiltrosCampos.DataBind()
        Exit Sub
' Any error jumps here, so the grid keeps whatever it was last bound to and only lblMsg changes.
eTrata:
        Me.lblMsg.ForeColor = Color.Red
        Me.lblMsg.Text = "Erro: " & Err.Description
        Me.lblMsg.Visible = True
    End Sub

    ''' <summary>
    ''' Removes one condition line from the open filter. It then proposes the next free Contador and
    ''' rebinds the grid so the hidden key cells match the remaining lines.
    ''' </summary>
    Protected Sub grdDadosOpcoesFiltrosCampos_RowDeleting(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewDeleteEventArgs) Handles grdDadosOpcoesFiltrosCampos.RowDeleting
        Dim strSQL As String
        Dim intFiltro As Integer
        Dim CampoOriginal As String
        Dim ContadorOriginal As Integer

        Try
            If Me.permissoesTabelasAuxiliares.Apagar Then
                ' Val turns an empty or non-numeric filter value into 0, which skips the delete. A
                ' non-numeric Contador value throws instead, and the Catch shows that error.
                intFiltro = Val(e.Values(Me.IndexFiltrosCamposFiltro))
                CampoOriginal = e.Values(Me.IndexFiltrosCamposCampo)
                ContadorOriginal = e.Values(Me.IndexFiltrosCamposContador)

                If intFiltro <> 0 Then
                    lblAccao.Text = ""
                    ' The line is identified by filter, field and Contador. The field text has
                    ' single quotes doubled, so a name such as O'X is written as 'O''X'.
                    strSQL = "Delete From OpcoesFiltrosLinhas" & _
                                " WHERE OpcoesFiltrosLinhas.Filtro=" & intFiltro & " And OpcoesFiltrosLinhas.Campo='" & Replace(CampoOriginal, "'", "''") & "' And OpcoesFiltrosLinhas.Contador=" & ContadorOriginal
                    LigacaoFastOLEDB.FastExecNonQuery(strSQL)

                    ' After the delete, the next Contador is computed over this filter's remaining
                    ' lines for the current option, so a new line gets a free number.
                    txtContador.Text = ProximoNumero("Contador", "OpcoesFiltrosLinhas", 1, "OpcoesFiltrosLinhas.Filtro=" & intFiltro & " And OpcoesFiltrosLinhas.Opcao=" & Me.intEsta_Opcao, 0, 1)

                    Call CarregaGrelhaOpcoesFiltrosCampos(intFiltro)
                End If
            Else
                Me.lblMsg.ForeColor = Color.Blue
                Me.lblMsg.Text = "Aviso: Não tem permissão para eliminar dados."
                Me.lblMsg.Visible = True
            End If
        Catch ex As Exception
            Me.lblMsg.ForeColor = Color.Red
            Me.lblMsg.Text = "Erro: " & ex.Message
            Me.lblMsg.Visible = True
        End Try
    End Sub

    ''' <summary>
    ''' Loads the chosen line into the edit boxes. The key comes from three hidden cells, and the
    ''' rest is read back from OpcoesFiltrosLinhas rather than from the grid.
    ''' </summary>
    Protected Sub grdDadosOpcoesFiltrosCampos_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDadosOpcoesFiltrosCampos.SelectedIndexChanged
        Dim intFiltro As Integer
        Dim strCampo As String
        Dim intContador As Integer

        If Me.permissoesTabelasAuxiliares.Alterar Then
            If Me.grdDadosOpcoesFiltrosCampos.SelectedIndex > -1 Then

                ' GridView renders an empty cell as "&nbsp;". Stripping it lets Val return 0 for a
                ' header row or blank cell.
                intFiltro = Val(Me.grdDadosOpcoesFiltrosCampos.SelectedRow.Cells(Me.IndexFiltrosCamposgrdFiltro).Text.Replace("&nbsp;", ""))

                strCampo = Me.grdDadosOpcoesFiltrosCampos.SelectedRow.Cells(Me.IndexFiltrosCamposgrdCampo).Text.Replace("&nbsp;", "")

                intContador = Val(Me.grdDadosOpcoesFiltrosCampos.SelectedRow.Cells(Me.IndexFiltrosCamposgrdContador).Text.Replace("&nbsp;", ""))

                ' lblAccao and txtContador both receive the Contador of the line being edited.
                Me.lblAccao.Text = intContador
                Me.txtContador.Text = intContador

                ' Each lookup uses the full key of option, filter, field and Contador, and falls
                ' back to "" when no row matches. The same condition string is rebuilt for all
                ' three columns.
                Me.txtParenteses1.Text = LerCampoTabela("OpcoesFiltrosLinhas", "Parenteses1", "Opcao=" & Me.intEsta_Opcao & " And Filtro=" & intFiltro & " And Campo='" & Replace(strCampo, "'", "''") & "' And Contador=" & intContador, "")
                Me.txtValor.Text = LerCampoTabela("OpcoesFiltrosLinhas", "Valor", "Opcao=" & Me.intEsta_Opcao & " And Filtro=" & intFiltro & " And Campo='" & Replace(strCampo, "'", "''") & "' And Contador=" & intContador, "")
                Me.txtParenteses2.Text = LerCampoTabela("OpcoesFiltrosLinhas", "Parenteses2", "Opcao=" & Me.intEsta_Opcao & " And Filtro=" & intFiltro & " And Campo='" & Replace(strCampo, "'", "''") & "' And Contador=" & intContador, "")
                ' Edit mode with visible set to True shows the value, parentheses and change
                ' button. It hides the field, operator and condition pickers, so only these boxes
                ' can change.
                Call OpcoesFiltrosCamposEdicao(False, True, 0)
            End If
        Else
            Me.lblMsg.ForeColor = Color.Blue
            Me.lblMsg.Text = "Aviso: Não tem permissão para alterar dados."
            Me.lblMsg.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' The last eight cells hold bound key values. They are hidden in both the header and the data
    ''' rows so they stay readable on the server without being shown.
    ''' </summary>
    Protected Sub grdDadosOpcoesFiltrosCampos_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles grdDadosOpcoesFiltrosCampos.RowDataBound
        Dim valor As String

        Try
            If e.Row.RowType = DataControlRowType.Header Then
                e.Row.Cells(e.Row.Cells.Count - 8).Visible = False
                e.Row.Cells(e.Row.Cells.Count - 7).Visible = False
                e.Row.Cells(e.Row.Cells.Count - 6).Visible = False
                e.Row.Cells(e.Row.Cells.Count - 5).Visible = False
                e.Row.Cells(e.Row.Cells.Count - 4).Visible = False
                e.Row.Cells(e.Row.Cells.Count - 3).Visible = False
                e.Row.Cells(e.Row.Cells.Count - 2).Visible = False
                e.Row.Cells(e.Row.Cells.Count - 1).Visible = False
            End If

            If e.Row.RowType = DataControlRowType.DataRow Then

                ' The cell at Count - 8 decides the row kind. A value of 0, including an empty
                ' cell after stripping "&nbsp;", hides the three pickers for that row.
                If Val(e.Row.Cells(e.Row.Cells.Count - 8).Text.Replace("&nbsp;", "")) = 0 Then
                    DirectCast(e.Row.Cells(2).FindControl("dropOpcoesCampos"), DropDownList).Visible = False

                    DirectCast(e.Row.Cells(3).FindControl("DropOperacao"), DropDownList).Visible = False

                    DirectCast(e.Row.Cells(5).FindControl("DropConjuncao"), DropDownList).Visible = False
                Else
                    ' Count - 5, Count - 2 and Count - 1 supply the stored field, operator and
                    ' conjunction for the pickers. An empty value leaves each picker on its
                    ' default. Setting a value that is not in the list throws, and the Catch then
                    ' skips the hiding below for this row.
                    valor = e.Row.Cells(e.Row.Cells.Count - 5).Text.Replace("&nbsp;", "")
                    If valor <> "" Then
                        DirectCast(e.Row.Cells(2).FindControl("dropOpcoesCampos"), DropDownList).SelectedValue = valor
                    End If

                    valor = e.Row.Cells(e.Row.Cells.Count - 2).Text.Replace("&nbsp;", "")
                    If valor <> "" Then
                        DirectCast(e.Row.Cells(3).FindControl("DropOperacao"), DropDownList).SelectedValue = valor
                    End If

                    valor = e.Row.Cells(e.Row.Cells.Count - 1).Text.Replace("&nbsp;", "")
                    If valor <> "" Then
                        DirectCast(e.Row.Cells(5).FindControl("DropConjuncao"), DropDownList).SelectedValue = valor
                    End If
                End If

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
            Me.lblMsg.ForeColor = Color.Red
            Me.lblMsg.Text = "Erro: " & ex.Message
            Me.lblMsg.Visible = True
        End Try
    End Sub

    ''' <summary>
    ''' Fills a field picker once. When Items is already filled, for example restored on postback,
    ''' nothing is queried again.
    ''' </summary>
    Protected Sub dropOpcoesCampos_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dtEstados As New DataTable
        Dim intRegistos As Integer
        Dim strSQL As String
        Dim linha As GridViewRow
        Dim strIdioma As String
        Dim CamposDescricao As String

        Try
            If DirectCast(sender, DropDownList).Items.Count = 0 Then
                linha = sender.parent.parent

                ' The language is taken from the employee's latest logUtilizadores row, the one
                ' with the highest Contador. The trailing & "" turns a missing result into "".
                strIdioma = LigacaoFastOLEDB.FastExecScalar("SELECT Idioma From logUtilizadores Where Contador = (SELECT Max(Contador) As Num FROM logUtilizadores WHERE logUtilizadores.NumeroEmpregado=" & HttpContext.Current.Session("NumeroEmpregado") & ")") & ""

                ' With a code, the Case reads Descricao plus that code and falls back to Descricao
                ' when it is Null. With "", both branches give Descricao.
                CamposDescricao = "Case When OpcoesCampos.Descricao" & strIdioma & " Is Null Then OpcoesCampos.Descricao Else OpcoesCampos.Descricao" & strIdioma & " End"

                strSQL = "SELECT OpcoesCampos.Campo, " & CamposDescricao & " As Descricao FROM OpcoesCampos Where OpcoesCampos.Opcao = " & intEsta_Opcao & " Order By Campo"

                dtEstados = LigacaoFastOLEDB.FastExecReader(strSQL)

                For intRegistos = 0 To dtEstados.Rows.Count - 1
                    ' A field with an empty description is added as a blank item with value 0.
                    If dtEstados.Rows(intRegistos)("Descricao") = "" Then
                        DirectCast(sender, DropDownList).Items.Add(New ListItem("", 0))
                    Else
                        DirectCast(sender, DropDownList).Items.Add(New ListItem(dtEstados.Rows(intRegistos)("Descricao"), dtEstados.Rows(intRegistos)("Campo")))
                    End If
                Next
            End If
        Catch ex As Exception
            Me.lblMsg.ForeColor = Color.Red
            Me.lblMsg.Text = "Erro: " & ex.Message
            Me.lblMsg.Visible = True
        End Try
    End Sub

    ''' <summary>
    ''' Renames the field of one line. The grid cells still hold the old field name until the rebind
    ''' at the end, so both updates can find the row by its original key.
    ''' </summary>
    Protected Sub dropOpcoesCampos_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dtEstados As New DataTable
        Dim intFiltro As Integer
        Dim intContador, intOpcao As Integer
        Dim linha As GridViewRow
        Dim strSQL As String
        Dim Resultado As Long
        Dim NovoCampo As String
        Dim CampoOriginal As String
        Dim strWhere1 As String = ""
        Dim strWhere21 As String = ""

        Try
            If Me.permissoesTabelasAuxiliares.Alterar Then
                intOpcao = intEsta_Opcao
                linha = sender.parent.parent

                ' These cells are read without stripping "&nbsp;". Val still gives 0 for such
                ' text, but a blank field cell is compared as the literal "&nbsp;".
                intFiltro = Val(linha.Cells(Me.IndexFiltrosCamposgrdFiltro).Text)
                intContador = Val(linha.Cells(Me.IndexFiltrosCamposgrdContador).Text)

                CampoOriginal = linha.Cells(Me.IndexFiltrosCamposgrdCampo).Text
                ' FindControl searches the row's naming container, so the picker is found
                ' whichever cell is passed.
                NovoCampo = DirectCast(linha.Cells(0).FindControl("DropOpcoesCampos"), DropDownList).SelectedValue

                strSQL = "Update OpcoesFiltrosLinhas Set OpcoesFiltrosLinhas.Campo='" & Replace(NovoCampo, "'", "''") & "' Where OpcoesFiltrosLinhas.Filtro=" & intFiltro & " And OpcoesFiltrosLinhas.Opcao=" & intOpcao & " And OpcoesFiltrosLinhas.Campo='" & Replace(CampoOriginal, "'", "''") & "' And OpcoesFiltrosLinhas.Contador=" & intContador
                Resultado = LigacaoFastOLEDB.FastExecNonQuery(strSQL)

                ' Rows in OpcoesFiltrosLinhasValores that point at the old field and Contador are
                ' moved to the new field, so their values stay attached to the renamed line.
                strSQL = "Update OpcoesFiltrosLinhasValores Set OpcoesFiltrosLinhasValores.Campo='" & Replace(NovoCampo, "'", "''") & "' Where OpcoesFiltrosLinhasValores.Filtro=" & intFiltro & " And OpcoesFiltrosLinhasValores.Campo='" & Replace(CampoOriginal, "'", "''") & "' And OpcoesFiltrosLinhasValores.Contador=" & intContador
                Resultado = LigacaoFastOLEDB.FastExecNonQuery(strSQL)

                ' Rebinding reloads the hidden key cells with the new field name, which any later
                ' change on this row needs.
                Call CarregaGrelhaOpcoesFiltrosCampos(intFiltro)
            Else
                Me.lblMsg.ForeColor = Color.Blue
                Me.lblMsg.Text = "Aviso: Não tem permissão para alterar dados."
                Me.lblMsg.Visible = True
                Exit Sub
            End If
        Catch ex As Exception
            Me.lblMsg.ForeColor = Color.Red
            Me.lblMsg.Text = "Erro: " & ex.Message
            Me.lblMsg.Visible = True
        End Try
    End Sub

    ''' <summary>
    ''' Fills an operator picker once from FixaFiltrosOperadores in code order. An empty description
    ''' becomes a blank item with value -1.
    ''' </summary>
    Protected Sub dropOperacao_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dtEstados As New DataTable
        Dim intRegistos As Integer
        Dim strSQL As String
        Dim linha As GridViewRow

        Try
            If DirectCast(sender, DropDownList).Items.Count = 0 Then
                linha = sender.parent.parent

                strSQL = "SELECT FixaFiltrosOperadores.Codigo, FixaFiltrosOperadores.Descricao FROM FixaFiltrosOperadores Order By Codigo"

                dtEstados = LigacaoFastOLEDB.FastExecReader(strSQL)

                For intRegistos = 0 To dtEstados.Rows.Count - 1
                    If dtEstados.Rows(intRegistos)("Descricao") = "" Then
                        DirectCast(sender, DropDownList).Items.Add(New ListItem("", -1))
                    Else
                        DirectCast(sender, DropDownList).Items.Add(New ListItem(dtEstados.Rows(intRegistos)("Descricao"), dtEstados.Rows(intRegistos)("Codigo")))
                    End If
                Next
            End If
        Catch ex As Exception
            Me.lblMsg.ForeColor = Color.Red
            Me.lblMsg.Text = "Erro: " & ex.Message
            Me.lblMsg.Visible = True
        End Try
    End Sub

    Protected Sub dropOperacao_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim intFiltro As Integer
        Dim linha As GridViewRow
        Dim intContador As Integer
        Dim strSQL As String
        Dim strCampo As String
        Dim NovoCondicao As Integer

        Try
            If Me.permissoesTabelasAuxiliares.Alterar Then
                linha = sender.parent.parent

                intFiltro = Val(linha.Cells(Me.IndexFiltrosCamposgrdFiltro).Text)

                strCampo = linha.Cells(Me.IndexFiltrosCamposgrdCampo).Text
                intContador = Val(linha.Cells(Me.IndexFiltrosCamposgrdContador).Text)

                ' SelectedValue is converted to Integer. The blank item therefore stores -1, and a
                ' non-numeric value throws into the Catch.
                NovoCondicao = DirectCast(linha.Cells(1).FindControl("dropOperacao"), DropDownList).SelectedValue

                ' The chosen operator code is written to the Condicao column of the line keyed by
                ' filter, field, Contador and option.
                strSQL = "Update OpcoesFiltrosLinhas Set OpcoesFiltrosLinhas.Condicao=" & NovoCondicao & " Where OpcoesFiltrosLinhas.Filtro=" & intFiltro & " And OpcoesFiltrosLinhas.Campo='" & Replace(strCampo, "'", "''") & "' And OpcoesFiltrosLinhas.Contador=" & intContador & " And OpcoesFiltrosLinhas.Opcao=" & Me.intEsta_Opcao
                Call LigacaoFastOLEDB.FastExecNonQuery(strSQL)

                ' The proposed Contador is recomputed, and the grid is rebound so the picker and
                ' the hidden Count - 2 cell agree.
                txtContador.Text = ProximoNumero("Contador", "OpcoesFiltrosLinhas", 1, "OpcoesFiltrosLinhas.Filtro=" & intFiltro & " And OpcoesFiltrosLinhas.Opcao=" & Me.intEsta_Opcao, 0, 1)

                Call CarregaGrelhaOpcoesFiltrosCampos(intFiltro)
            Else
                Me.lblMsg.ForeColor = Color.Blue
                Me.lblMsg.Text = "Aviso: Não tem permissão para alterar dados."
                Me.lblMsg.Visible = True
                Exit Sub
            End If
        Catch ex As Exception
            Me.lblMsg.ForeColor = Color.Red
            Me.lblMsg.Text = "Erro: " & ex.Message
            Me.lblMsg.Visible = True
        End Try
    End Sub

    Protected Sub dropConjuncao_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dtEstados As New DataTable
        Dim intRegistos As Integer
        Dim strSQL As String
        Dim linha As GridViewRow

        Try
            If DirectCast(sender, DropDownList).Items.Count = 0 Then
                linha = sender.parent.parent

                ' The first select adds one Null, empty-text row for each FixaFiltrosCondicoes
                ' row. UNION collapses these into one blank choice. When the table is empty,
                ' neither the blank choice nor any other item appears.
                strSQL = "Select Null As Codigo, '' As Descricao From FixaFiltrosCondicoes " & _
                    "Union SELECT FixaFiltrosCondicoes.Codigo, FixaFiltrosCondicoes.Descricao FROM FixaFiltrosCondicoes Order By Codigo"

                dtEstados = LigacaoFastOLEDB.FastExecReader(strSQL)

                For intRegistos = 0 To dtEstados.Rows.Count - 1
                    ' The blank conjunction is given value -1, matching the blank operator item.
                    If dtEstados.Rows(intRegistos)("Descricao") = "" Then
                        DirectCast(sender, DropDownList).Items.Add(New ListItem("", -1))
                    Else
                        DirectCast(sender, DropDownList).Items.Add(New ListItem(dtEstados.Rows(intRegistos)("Descricao"), dtEstados.Rows(intRegistos)("Codigo")))
                    End If
                Next
            End If
        Catch ex As Exception
            Me.lblMsg.ForeColor = Color.Red
            Me.lblMsg.Text = "Erro: " & ex.Message
            Me.lblMsg.Visible = True
        End Try
    End Sub


End Class
