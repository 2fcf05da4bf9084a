#Region " Imports "

Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.Mail
Imports System.Data.OleDb

Imports LordaVex.FuncoesWeb
Imports LordaVex.Web
Imports LordaVex.DAL.OLEDB

#End Region

Partial Public Class RelatorioAnual
    Inherits System.Web.UI.Page

#Region " Definição de Colunas "


#End Region

#Region " Definições Grelha Filtros "

#End Region

#Region " Controlos "

#End Region

#Region " Rotinas Automáticas de Edição - Contexto Horizontal "

    ''' <summary>
    ''' Binds the filter list. For header and data rows alike the last two cells are hidden, and in
    ''' data rows the checkbox in the third-to-last cell is set from the last cell, so the stored
    ''' state shows only through the checkbox.
    ''' </summary>
    Protected Sub grdDadosOpcoesFiltros_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles grdDadosOpcoesFiltros.RowDataBound

        Try

            ' Header cells are hidden the same way as data cells, so header columns stay lined up
            ' with the data columns below them.
            If e.Row.RowType = DataControlRowType.Header Then

                e.Row.Cells(e.Row.Cells.Count - 2).Visible = False
                e.Row.Cells(e.Row.Cells.Count - 1).Visible = False

            End If

            If e.Row.RowType = DataControlRowType.DataRow Then

                ' A cell counts as on when its text is "True" or any nonzero number. For example
                ' "-1" gives Val -1 and so True, while "False" or an empty cell rendered as
                ' "&nbsp;" gives 0 and so False.
                Dim bolEstado As Boolean = IIf(e.Row.Cells(e.Row.Cells.Count - 1).Text = "True" Or Val(e.Row.Cells(e.Row.Cells.Count - 1).Text) <> 0, True, False)

                ' FindControl on a cell searches the row's naming container, so the control ID,
                ' not the cell index, picks the checkbox.
                Dim chk As CheckBox = CType(e.Row.Cells(e.Row.Cells.Count - 3).FindControl("chkFiltroActivo"), CheckBox)
                chk.Checked = bolEstado


                ' These cells are hidden only after their text has been read for the checkbox
                ' state, and they match the header cells hidden above.
                e.Row.Cells(e.Row.Cells.Count - 2).Visible = False
                e.Row.Cells(e.Row.Cells.Count - 1).Visible = False

            End If

        Catch ex As Exception
            ' Each row's event is caught on its own, so a failing row shows the message in red
            ' while the other rows still bind.
            lblMsg.ForeColor = Drawing.Color.Red
            lblMsg.Text = "Erro: " & ex.Message
            lblMsg.Visible = True
        End Try

    End Sub

    ''' <summary>
    ''' Postback handler for the row checkbox. Sender is the checkbox, its parent is the cell and
    ''' the cell's parent is the row, all reached through late binding. The filter number is read
    ''' from that row and the checkbox state is written to OpcoesFiltros.Web.
    ''' </summary>
    Protected Sub chkFiltroActivo_Clicked(ByVal sender As Object, ByVal e As EventArgs)
        Dim strQuery As String

        Dim linha As GridViewRow = sender.parent.parent

        ' The cell text must be a plain integer, because CType throws on "&nbsp;" or other text
        ' and nothing in this method catches it.
        Dim intFiltro As Integer = CType(linha.Cells(IndexFiltrosFiltro).Text, Integer)

        Dim bolValor As Boolean
        bolValor = sender.FindControl("chkFiltroActivo").Checked

        If permissoesTabelasAuxiliares.Alterar Then
            ' A checked box is stored as -1 and an unchecked one as 0, the same true value the
            ' currency query tests with MoedaDefault=-1.
            strQuery = "UPDATE OpcoesFiltros SET OpcoesFiltros.Web=" & IIf(bolValor, -1, 0) & " WHERE OpcoesFiltros.Filtro =" & intFiltro

            Dim linhasAfectadas As Long = LigacaoFastOLEDB.FastExecNonQuery(strQuery)
        Else
            lblMsg.ForeColor = Drawing.Color.Blue
            lblMsg.Text = "Aviso: Não tem permissão para alterar dados."
            lblMsg.Visible = True
        End If

        ' The grid is reloaded in both branches, so when the update is refused the checkbox goes
        ' back to the value stored in the table.
        CarregaGrelhaOpcoesFiltros()

    End Sub

#End Region

#Region " Rotinas Automáticas de Edição - Contexto Vertical "

    ' ####################### Rotinas sobre a grelha de Opções dos filtros

    Private Sub CarregaGrelhaOpcoesFiltrosCampos(ByVal intFiltro As Integer)

        ' Loads one filter and its condition lines into the fields grid. Any failure in the
        ' reorder call, the query or the fill jumps to TrataErro.
        On Error GoTo TrataErro

        'Declarar variáveis
        Dim objListaRegistos, objListaCampos As New DataTable
        Dim strSQLDropDownList As String
        Dim obj As LordaVex.DAL.OLEDB.LigacaoOLEDB

        obj = New LordaVex.DAL.OLEDB.LigacaoOLEDB

        'Actualizar a ordem dos campos a apresentar no relatório
        actualizarOrdemFiltrosOpcoesCampos(intEsta_Opcao, intFiltro, 0, 0)

        ' The UNION joins two kinds of row with matching column lists. Tipo 0 is the filter
        ' itself, present only when it is shared (NumeroEmpregado 0 or Null), with its line
        ' columns left empty. Tipo 1 is each condition line, with Filtro and Descricao left Null.
        ' The columns ending in 2 carry the keys for both kinds.
        strSQLDropDownList = "SELECT * FROM ("
        strSQLDropDownList = strSQLDropDownList & " SELECT OpcoesFiltros.Filtro, OpcoesFiltros.Descricao, '' As Contador, Null As Parenteses1, Null As Campo, '' As Condicao, Null As Valor, Null As Parenteses2, '' As Conjuncao,"
        strSQLDropDownList = strSQLDropDownList & " 0 As Tipo, OpcoesFiltros.Filtro As Filtro2, OpcoesFiltros.Opcao As Opcao2, Null As Campo2, 0 As Contador2, OpcoesFiltros.NumeroEmpregado As NumeroEmpregado2"
        strSQLDropDownList = strSQLDropDownList & " FROM OpcoesFiltros"
        strSQLDropDownList = strSQLDropDownList & " WHERE (OpcoesFiltros.NumeroEmpregado = 0 Or OpcoesFiltros.NumeroEmpregado Is Null) And OpcoesFiltros.Opcao = " & intEsta_Opcao & " And OpcoesFiltros.Filtro=" & intFiltro
        strSQLDropDownList = strSQLDropDownList & " UNION SELECT Null As Filtro, Null As Descricao, OpcoesFiltrosLinhas.Contador, OpcoesFiltrosLinhas.Parenteses1, OpcoesFiltrosLinhas.Campo, OpcoesFiltrosLinhas.Condicao, OpcoesFiltrosLinhas.Valor, OpcoesFiltrosLinhas.Parenteses2, OpcoesFiltrosLinhas.Conjuncao,"
        strSQLDropDownList = strSQLDropDownList & " 1 As Tipo, OpcoesFiltrosLinhas.Filtro As Filtro2, OpcoesFiltrosLinhas.Opcao As Opcao2, OpcoesFiltrosLinhas.Campo As Campo2, OpcoesFiltrosLinhas.Contador As Contador2, Null As NumeroEmpregado2"
        strSQLDropDownList = strSQLDropDownList & " FROM OpcoesFiltrosLinhas INNER JOIN OpcoesFiltros ON OpcoesFiltrosLinhas.Filtro = OpcoesFiltros.Filtro"
        ' Both halves use the same option and filter numbers, so the grid shows only the one
        ' filter passed in.
        strSQLDropDownList = strSQLDropDownList & " WHERE OpcoesFiltrosLinhas.Opcao = " & intEsta_Opcao & " And OpcoesFiltrosLinhas.Filtro=" & intFiltro
        strSQLDropDownList = strSQLDropDownList & ") AS OpcFiltros"
        ' Within a filter, sorting on Tipo puts the filter row (0) before its lines (1) when the
        ' earlier keys tie, and the lines then follow Contador.
        strSQLDropDownList = strSQLDropDownList & " Order By NumeroEmpregado2 DESC , Filtro2, Tipo, Opcao2, Contador2, Campo2"

        ' The SQL goes straight into the adapter's select command, and the filled table becomes
        ' the grid's data source.
        obj.DataAdapter.SelectCommand.CommandText = strSQLDropDownList
        obj.DataAdapter.Fill(objListaCampos)
        grdDadosOpcoesFiltrosCampos.DataSource = objListaCampos
        grdDadosOpcoesFiltrosCampos.DataBind()

        ' Returning here keeps the success path from falling into TrataErro, which would otherwise
        ' show an error label with no error.
        Exit Sub

TrataErro:
        lblMsg.ForeColor = Drawing.Color.Red
        lblMsg.Text = "Erro: " & Err.Description
        lblMsg.Visible = True
    End Sub

    ''' <summary>
    ''' Deletes one condition line, keyed by filter, field and counter taken from the deleted row's
    ''' values. The option number is not part of the delete condition.
    ''' </summary>
    Protected Sub grdDadosOpcoesFiltrosCampos_RowDeleting(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewDeleteEventArgs) Handles grdDadosOpcoesFiltrosCampos.RowDeleting

        Try
            Dim intFiltro As Integer
            Dim strCampo As String, lngContador As Integer
            If permissoesTabelasAuxiliares.Apagar Then
                ' Val turns non-numeric text into 0, and a filter of 0 skips the delete below.
                intFiltro = CType(Val(e.Values(IndexFiltrosCamposFiltro)), Integer)
                strCampo = CType(e.Values(IndexFiltrosCamposCampo), String)
                lngContador = CType(e.Values(IndexFiltrosCamposContador), Integer)
                If intFiltro <> 0 Then

                    ' Selecting a row stores that row's counter in lblAccao, and it is cleared
                    ' here.
                    lblAccao.Text = ""

                    Dim strQuery As String
                    ' Quotes in the field name are doubled so the SQL string literal stays whole;
                    ' for example a'b becomes 'a''b'.
                    strQuery = "Delete From OpcoesFiltrosLinhas WHERE OpcoesFiltrosLinhas.Filtro=" & intFiltro & " And OpcoesFiltrosLinhas.Campo='" & Replace(strCampo, "'", "''") & "' And OpcoesFiltrosLinhas.Contador=" & lngContador

                    ' The delete runs first, so the next counter and the reloaded grid both
                    ' reflect the removed line.
                    LigacaoFastOLEDB.FastExecNonQuery(strQuery)

                    'Carregar o próximo valor na textbox do Contador
                    txtContador.Text = CStr(ProximoNumero("Contador", "OpcoesFiltrosLinhas", 1, "OpcoesFiltrosLinhas.Filtro=" & intFiltro & " And OpcoesFiltrosLinhas.Opcao=" & intEsta_Opcao, 0, 1))

                    'Actualizar grelha
                    CarregaGrelhaOpcoesFiltrosCampos(intFiltro)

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

        Exit Sub

    End Sub

    ''' <summary>
    ''' Copies the selected line's opening parenthesis, value and closing parenthesis into the edit
    ''' text boxes. The line is keyed by the filter, field and counter shown in the row plus the
    ''' current option.
    ''' </summary>
    Protected Sub grdDadosOpcoesFiltrosCampos_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles grdDadosOpcoesFiltrosCampos.SelectedIndexChanged
        Dim intFiltro As Integer
        Dim strCampo As String, lngContador As Integer

        If permissoesTabelasAuxiliares.Alterar Then
            If grdDadosOpcoesFiltrosCampos.SelectedIndex > -1 Then
                ' A GridView renders empty values as "&nbsp;", and stripping it lets Val work on
                ' an empty string; for example "&nbsp;" becomes "" and then 0.
                intFiltro = CType(Val(grdDadosOpcoesFiltrosCampos.SelectedRow.Cells(IndexFiltrosCamposgrdFiltro).Text.Replace("&nbsp;", "")), Integer)
                strCampo = grdDadosOpcoesFiltrosCampos.SelectedRow.Cells(IndexFiltrosCamposgrdCampo).Text.Replace("&nbsp;", "")
                lngContador = CType(Val(grdDadosOpcoesFiltrosCampos.SelectedRow.Cells(IndexFiltrosCamposgrdContador).Text.Replace("&nbsp;", "")), Integer)

                lblAccao.Text = lngContador
                txtContador.Text = lngContador

                ' All three lookups use the same condition, and each passes "" as the last
                ' argument of LerCampoTabela.
                txtParenteses1.Text = LerCampoTabela("OpcoesFiltrosLinhas", "Parenteses1", "Opcao=" & intEsta_Opcao & " And Filtro=" & intFiltro & " And Campo='" & Replace(strCampo, "'", "''") & "' And Contador=" & lngContador, "")
                txtValorOpcoesFiltros.Text = LerCampoTabela("OpcoesFiltrosLinhas", "Valor", "Opcao=" & intEsta_Opcao & " And Filtro=" & intFiltro & " And Campo='" & Replace(strCampo, "'", "''") & "' And Contador=" & lngContador, "")
                txtParenteses2.Text = LerCampoTabela("OpcoesFiltrosLinhas", "Parenteses2", "Opcao=" & intEsta_Opcao & " And Filtro=" & intFiltro & " And Campo='" & Replace(strCampo, "'", "''") & "' And Contador=" & lngContador, "")

                OpcoesFiltrosCamposEdicao(False, True, 0)

            End If
        Else
            lblMsg.ForeColor = Drawing.Color.Blue
            lblMsg.Text = "Aviso: Não tem permissão para alterar dados."
            lblMsg.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Binds the fields grid. The last eight cells of header and data rows are hidden, and the
    ''' three dropdowns in each data row are either hidden or preselected from those cells.
    ''' </summary>
    Protected Sub grdDadosOpcoesFiltrosCampos_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles grdDadosOpcoesFiltrosCampos.RowDataBound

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

                'Não visualizar as opções de IN NOT IN AND e OR
                'Pois não é necessário utilizá-las neste caso.
                'Coluna 14 - 8 = Contexto da opção do Filtro
                If Val(e.Row.Cells(e.Row.Cells.Count - 8).Text.Replace("&nbsp;", "") & "") = 0 Then
                    ' When the eighth-from-last cell is zero or blank after "&nbsp;" is removed,
                    ' the field, operator and conjunction lists are hidden, since Val of "" is 0.
                    CType(e.Row.Cells(2).FindControl("dropOpcoesCampos"), DropDownList).Visible = False
                    CType(e.Row.Cells(3).FindControl("DropOperacao"), DropDownList).Visible = False
                    CType(e.Row.Cells(5).FindControl("DropConjuncao"), DropDownList).Visible = False
                Else

                    Dim strDescricao As String

                    strDescricao = e.Row.Cells(e.Row.Cells.Count - 5).Text.Replace("&nbsp;", "") & ""
                    If strDescricao <> "" Then
                        ' SelectedValue must match a value already in the list, which means field
                        ' codes here and operator codes in the next block. A value that is not in
                        ' the list throws, and the catch below shows the error.
                        CType(e.Row.Cells(2).FindControl("dropOpcoesCampos"), DropDownList).SelectedValue = strDescricao
                    End If


                    ' The cells map to the dropdowns as follows: fifth-from-last to the field
                    ' list, seventh-from-last to the operator list and sixth-from-last to the
                    ' conjunction list.
                    strDescricao = e.Row.Cells(e.Row.Cells.Count - 7).Text.Replace("&nbsp;", "") & ""
                    If strDescricao <> "" Then
                        CType(e.Row.Cells(3).FindControl("DropOperacao"), DropDownList).SelectedValue = strDescricao
                    End If

                    strDescricao = e.Row.Cells(e.Row.Cells.Count - 6).Text.Replace("&nbsp;", "") & ""
                    If strDescricao <> "" Then
                        CType(e.Row.Cells(5).FindControl("DropConjuncao"), DropDownList).SelectedValue = strDescricao
                    End If

                End If


                ' These cells are hidden only after all the reads above, in the same positions as
                ' the hidden header cells.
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
            ' Errors are caught for each row separately, so a value missing from one list does not
            ' stop the other rows from binding.
            lblMsg.ForeColor = Drawing.Color.Red
            lblMsg.Text = "Erro: " & ex.Message
            lblMsg.Visible = True
        End Try

        Exit Sub

    End Sub

    ''' <summary>
    ''' Fills a row's field list the first time it loads. The item-count check keeps later Load
    ''' events, such as those on postback, from adding the items again.
    ''' </summary>
    Protected Sub dropOpcoesCampos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim strQuery As String
        Dim objListaRegistos As New DataTable
        Dim intContador As Integer

        Try
            If CType(sender, DropDownList).Items.Count = 0 Then

                Dim linha As GridViewRow = sender.parent.parent

                Dim strIdioma As String
                ' The language code comes from the employee's most recent logUtilizadores row, the
                ' one with the highest Contador. Appending "" turns no result into "", and with an
                ' empty code the CASE reads plain Descricao in both branches.
                strIdioma = LigacaoFastOLEDB.FastExecScalar("SELECT Idioma From logUtilizadores Where Contador = " & "(" & "SELECT Max(Contador) As Num FROM logUtilizadores WHERE logUtilizadores.NumeroEmpregado=" & HttpContext.Current.Session("NumeroEmpregado") & ")") & ""


                strQuery = "SELECT OpcoesCampos.Campo, "
                ' For example, a code of "EN" selects DescricaoEN and falls back to Descricao
                ' wherever DescricaoEN is Null.
                strQuery += "Case When OpcoesCampos.Descricao" & strIdioma & " Is Null Then OpcoesCampos.Descricao Else OpcoesCampos.Descricao" & strIdioma & " End As Descricao"
                strQuery += " FROM OpcoesCampos"
                strQuery += " Where OpcoesCampos.Opcao = " & intEsta_Opcao
                strQuery += " Order By Campo"


                objListaRegistos = LigacaoFastOLEDB.FastExecReader(strQuery)

                For intContador = 0 To objListaRegistos.Rows.Count - 1
                    ' A row with an empty description becomes a blank item with value 0.
                    If objListaRegistos.Rows(intContador)("Descricao") = "" Then
                        CType(sender, DropDownList).Items.Add(New ListItem("", 0))
                    Else
                        CType(sender, DropDownList).Items.Add(New ListItem(objListaRegistos.Rows(intContador)("Descricao"), objListaRegistos.Rows(intContador)("Campo")))
                    End If
                Next

            End If
        Catch ex As Exception
            lblMsg.ForeColor = Drawing.Color.Red
            lblMsg.Text = "Erro: " & ex.Message
            lblMsg.Visible = True
        End Try
    End Sub

    ''' <summary>
    ''' Changes a line's field. The old name comes from the row's cell and the new one from the
    ''' list, and the line is renamed in both OpcoesFiltrosLinhas and OpcoesFiltrosLinhasValores
    ''' before the grid reloads.
    ''' </summary>
    Protected Sub dropOpcoesCampos_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim intFiltro As Integer, intOpcao As Integer
        Dim strCampo As String, lngContador As Integer
        Dim linhasAfectadas As Long
        Dim strSQLAux As String
        Dim strTextoAux As String = ""
        Dim strNumeroAux As String = ""
        Dim strCampoAnterior As String
        Dim objListaRegistos = New DataTable

        Try

            ' Permission is checked before anything is read, and without it the method shows the
            ' warning and returns early.
            If Not permissoesTabelasAuxiliares.Alterar Then
                lblMsg.ForeColor = Drawing.Color.Blue
                lblMsg.Text = "Aviso: Não tem permissão para alterar dados."
                lblMsg.Visible = True
                Exit Sub
            End If

            intOpcao = intEsta_Opcao

            Dim linha As GridViewRow = sender.parent.parent
            intFiltro = CType(Val(linha.Cells(IndexFiltrosCamposgrdFiltro).Text), Integer)
            lngContador = Val(linha.Cells(IndexFiltrosCamposgrdContador).Text)
            ' The old field name is needed because Campo is part of the condition in both updates
            ' below.
            strCampoAnterior = linha.Cells(IndexFiltrosCamposgrdCampo).Text

            ' FindControl through cell 0 still searches the whole row, so it finds the list in
            ' whichever cell holds it.
            strCampo = CType(linha.Cells(0).FindControl("DropOpcoesCampos"), DropDownList).SelectedValue

            strSQLAux = "Update OpcoesFiltrosLinhas Set OpcoesFiltrosLinhas.Campo='" & Replace(strCampo, "'", "''") & "'"
            strSQLAux &= " Where OpcoesFiltrosLinhas.Filtro=" & intFiltro & " And OpcoesFiltrosLinhas.Opcao=" & intOpcao & " And OpcoesFiltrosLinhas.Campo='" & Replace(strCampoAnterior, "'", "''") & "' And OpcoesFiltrosLinhas.Contador=" & lngContador
            linhasAfectadas = LigacaoFastOLEDB.FastExecNonQuery(strSQLAux)

            'OpcoesFiltrosLinhasValores

            strSQLAux = "Update OpcoesFiltrosLinhasValores Set OpcoesFiltrosLinhasValores.Campo='" & Replace(strCampo, "'", "''") & "'"
            ' Saved values for the line follow the rename. Both updates match on the old name, so
            ' their order does not matter, and this one has no Opcao condition, unlike the one
            ' above.
            strSQLAux &= " Where OpcoesFiltrosLinhasValores.Filtro=" & intFiltro & " And OpcoesFiltrosLinhasValores.Campo='" & Replace(strCampoAnterior, "'", "''") & "' And OpcoesFiltrosLinhasValores.Contador=" & lngContador
            linhasAfectadas = LigacaoFastOLEDB.FastExecNonQuery(strSQLAux)


            ' Reloading redraws the row with the new field, which also updates the cell text that
            ' later edits read.
            CarregaGrelhaOpcoesFiltrosCampos(intFiltro)


        Catch ex As Exception
            lblMsg.ForeColor = Drawing.Color.Red
            lblMsg.Text = "Erro: " & ex.Message
            lblMsg.Visible = True
        End Try

        Exit Sub

    End Sub

    ''' <summary>
    ''' Fills the operator list once per control from FixaFiltrosOperadores, in Codigo order, with
    ''' the codes as item values.
    ''' </summary>
    Protected Sub dropOperacao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim strQuery As String
        Dim objListaRegistos As New DataTable
        Dim intContador As Integer

        Try
            If CType(sender, DropDownList).Items.Count = 0 Then

                Dim linha As GridViewRow = sender.parent.parent

                strQuery = "SELECT FixaFiltrosOperadores.Codigo, FixaFiltrosOperadores.Descricao"
                strQuery += " FROM FixaFiltrosOperadores"
                strQuery += " Order By Codigo"

                objListaRegistos = LigacaoFastOLEDB.FastExecReader(strQuery)

                For intContador = 0 To objListaRegistos.Rows.Count - 1
                    If objListaRegistos.Rows(intContador)("Descricao") = "" Then
                        ' An empty description gets value -1 here, whereas the field list uses 0.
                        CType(sender, DropDownList).Items.Add(New ListItem("", -1))
                    Else
                        CType(sender, DropDownList).Items.Add(New ListItem(objListaRegistos.Rows(intContador)("Descricao"), objListaRegistos.Rows(intContador)("Codigo")))
                    End If
                Next
            End If
        Catch ex As Exception
            lblMsg.ForeColor = Drawing.Color.Red
            lblMsg.Text = "Erro: " & ex.Message
            lblMsg.Visible = True
        End Try
    End Sub

    ''' <summary>
    ''' Stores the chosen operator code in Condicao for the line identified by the row's filter,
    ''' field and counter plus the current option. It then refreshes the next counter and the grid.
    ''' </summary>
    Protected Sub dropOperacao_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim intFiltro As Integer, intOperacao As Integer
        Dim strCampo As String, lngContador As Integer
        Dim strSQLAux As String

        Try

            If permissoesTabelasAuxiliares.Alterar Then
                Dim linha As GridViewRow = sender.parent.parent

                intFiltro = CType(Val(linha.Cells(IndexFiltrosCamposgrdFiltro).Text), Integer)

                strCampo = linha.Cells(IndexFiltrosCamposgrdCampo).Text

                lngContador = CType(Val(linha.Cells(IndexFiltrosCamposgrdContador).Text), Integer)

                ' SelectedValue is converted to Integer, so picking the blank item writes -1 to
                ' Condicao.
                intOperacao = CType(CType(linha.Cells(1).FindControl("dropOperacao"), DropDownList).SelectedValue, Integer)

                strSQLAux = "Update OpcoesFiltrosLinhas Set OpcoesFiltrosLinhas.Condicao=" & intOperacao
                strSQLAux &= " Where OpcoesFiltrosLinhas.Filtro=" & intFiltro & " And OpcoesFiltrosLinhas.Campo='" & Replace(strCampo, "'", "''") & "' And OpcoesFiltrosLinhas.Contador=" & lngContador & " And OpcoesFiltrosLinhas.Opcao=" & intEsta_Opcao
                LigacaoFastOLEDB.FastExecNonQuery(strSQLAux)

                'Carregar o próximo valor na textbox do Contador
                txtContador.Text = CStr(ProximoNumero("Contador", "OpcoesFiltrosLinhas", 1, "OpcoesFiltrosLinhas.Filtro=" & intFiltro & " And OpcoesFiltrosLinhas.Opcao=" & intEsta_Opcao, 0, 1))

                ' Rebinding runs dropOperacao again through the RowDataBound preselection, so the
                ' list shows the stored code.
                CarregaGrelhaOpcoesFiltrosCampos(intFiltro)
            Else
                lblMsg.ForeColor = Drawing.Color.Blue
                lblMsg.Text = "Aviso: Não tem permissão para alterar dados."
                lblMsg.Visible = True
                Exit Sub
            End If
        Catch ex As Exception
            lblMsg.ForeColor = Drawing.Color.Red
            lblMsg.Text = "Erro: " & ex.Message
            lblMsg.Visible = True
        End Try

        Exit Sub

    End Sub


#End Region


End Class
