Imports System.Data.OleDb
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web
Imports LordaVex.DAL.OLEDB.LigacaoFastOLEDB
Imports LordaVex.FuncoesWeb

Partial Public Class RelatorioAnual
    Inherits System.Web.UI.Page

#Region " Declarações "

#End Region

    ''' <summary>
    ''' Fills a conjunction dropdown inside a grid row from FixaFiltrosCondicoes, but only while the
    ''' list is still empty, so a postback that restores the items from view state does not add them
    ''' a second time.
    ''' </summary>
    Protected Sub dropConjuncao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim dtDados As New Data.DataTable
        Try
            If DirectCast(sender, System.Web.UI.WebControls.DropDownList).Items.Count = 0 Then
                Dim linhaActual As GridViewRow = sender.parent.parent
                Dim i As Integer

                ' The first SELECT yields one blank row for every row of FixaFiltrosCondicoes, and
                ' UNION removes duplicates, so the list gets exactly one blank entry however many
                ' conditions exist.
                Dim SQL As String = "Select Null As Codigo, '' As Descricao From FixaFiltrosCondicoes"
                SQL &= " Union SELECT FixaFiltrosCondicoes.Codigo, FixaFiltrosCondicoes.Descricao"
                SQL &= " FROM FixaFiltrosCondicoes"
                SQL &= " Order By Codigo"
                dtDados = LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecReader(SQL)
                For i = 0 To (dtDados.Rows.Count - 1)
                    ' The blank row is added with the value -1; every other row keeps its Codigo
                    ' as the value and Descricao as the text.
                    If (dtDados.Rows(i).Item("Descricao") = "") Then
                        DirectCast(sender, System.Web.UI.WebControls.DropDownList).Items.Add(New ListItem("", -1))
                    Else
                        DirectCast(sender, System.Web.UI.WebControls.DropDownList).Items.Add(New ListItem(dtDados.Rows(i).Item("Descricao"), dtDados.Rows(i).Item("Codigo")))
                    End If

                Next
            End If
        Catch ex As Exception
            ' Any failure while loading is reported in red on lblMsg; the dropdown is left with
            ' whatever items were added before the error.
            lblMsg.ForeColor = System.Drawing.Color.Red
            lblMsg.Text = "Erro: " & ex.Message
            lblMsg.Visible = True
        End Try
    End Sub

    ''' <summary>
    ''' Saves the conjunction picked in a grid row straight to its OpcoesFiltrosLinhas line,
    ''' identified by filter, field and contador taken from that row's cells plus intEsta_Opcao.
    ''' This needs the Alterar permission; afterwards it recomputes txtContador and reloads the
    ''' grid.
    ''' </summary>
    Protected Sub dropConjuncao_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If permissoesTabelasAuxiliares.Alterar Then

                Dim SQL As String
                ' The dropdown's parent is the grid cell and the cell's parent is the GridViewRow;
                ' the access is late-bound, so a different control nesting would fail at run time.
                Dim linhaActual As GridViewRow = sender.parent.parent
                ' Val followed by CInt turns non-numeric cell text into 0; for example a cell
                ' showing "&nbsp;" gives codFiltro = 0.
                Dim codFiltro As Integer = CInt(Val(linhaActual.Cells(IndexFiltrosCamposgrdFiltro).Text))
                Dim strCampo As String = linhaActual.Cells(IndexFiltrosCamposgrdCampo).Text
                Dim Contador As Integer = CInt(Val(linhaActual.Cells(IndexFiltrosCamposgrdContador).Text))
                Dim strConjuncao As String

                ' The dropdown is looked up in column 1 by its ID, not through one of the Index
                ' constants used for the other columns.
                strConjuncao = DirectCast(linhaActual.Cells(1).FindControl("dropConjuncao"), System.Web.UI.WebControls.DropDownList).SelectedValue

                ' An empty value is written as SQL Null; any other value is concatenated without
                ' quotes, so Conjuncao is handled as a numeric column.
                SQL = "Update OpcoesFiltrosLinhas Set OpcoesFiltrosLinhas.Conjuncao=" & IIf(strConjuncao = "", "Null", strConjuncao)
                SQL &= " Where OpcoesFiltrosLinhas.Filtro=" & codFiltro & " And OpcoesFiltrosLinhas.Campo='" & strCampo & "' And OpcoesFiltrosLinhas.Contador=" & Contador & " And OpcoesFiltrosLinhas.Opcao=" & intEsta_Opcao

                LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecNonQuery(SQL)

                ' txtContador is recomputed from OpcoesFiltrosLinhas for this filter and option,
                ' so the position box follows the stored lines.
                txtContador.Text = LordaVex.FuncoesWeb.ProximoNumero("Contador", "OpcoesFiltrosLinhas", 1, "OpcoesFiltrosLinhas.Filtro=" & codFiltro & " And OpcoesFiltrosLinhas.Opcao=" & intEsta_Opcao, 0, 1)

                CarregaGrelhaOpcoesFiltrosCampos(codFiltro)
            Else
                ' Warnings use blue and errors use red; this branch leaves before any database
                ' work.
                lblMsg.ForeColor = System.Drawing.Color.Blue
                lblMsg.Text = "Aviso: Não tem permissão para alterar dados."
                lblMsg.Visible = True
                Exit Sub

            End If

        Catch ex As Exception
            lblMsg.ForeColor = System.Drawing.Color.Red
            lblMsg.Text = "Erro: " & ex.Message
            lblMsg.Visible = True
        End Try
    End Sub

    ''' <summary>
    ''' Saves the auxiliary record as a new one, resets the action panel with (True, False, 0), and
    ''' reloads the filter grid only when the selected table is OpcoesFiltros.
    ''' </summary>
    Protected Sub btnTabelaAuxiliarNovoFiltro_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles btnTabelaAuxiliarNovoFiltro.Click
        TabelaAuxiliarGravar(True)
        OpcoesFiltrosCamposEdicao(True, False, 0) 'Visibilidade dos campos de Acção

        If cboTabela.SelectedValue = "OpcoesFiltros" Then
            CarregaGrelhaOpcoesFiltros()
        End If
    End Sub

    ''' <summary>
    ''' Runs the same save without the new-record flag; unlike the new-filter button it does not
    ''' reset the action panel.
    ''' </summary>
    Protected Sub btnTabelaAuxiliarAlterarFiltro_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles btnTabelaAuxiliarAlterarFiltro.Click
        TabelaAuxiliarGravar(False)

        If cboTabela.SelectedValue = "OpcoesFiltros" Then
            CarregaGrelhaOpcoesFiltros()
        End If
    End Sub

    ''' <summary>
    ''' Inserts or updates a row in whichever table cboTabela names. It works out the key value,
    ''' builds a WHERE clause that matches the key's type, looks the row up with FastExecScalar,
    ''' then issues an Update if the row exists or an Insert if not, and finally reloads the grid.
    ''' </summary>
    Protected Sub TabelaAuxiliarGravar(ByVal blnNovoRegisto As Boolean)
        Dim dtCampos As New Data.DataTable
        Dim codReg As Integer
        Dim intNovoFiltro As Integer
        Dim strSQL As String = ""
        Dim strCampoID As String = ""
        Dim strCampoWhere As String = ""
        Dim strCodigo As String = ""
        Dim strResultado As String = ""
        Try
            ' The key source differs per table: Objectos takes txtNumero, new JustificacaoExtras
            ' and OpcoesFiltros records get generated codes, and all others use the code text box.
            Select Case cboTabela.SelectedValue
                Case "Objectos"
                    strCodigo = txtNumero.Text
                ' strCodigo stays empty here, so the check below skips the save for this table.
                Case "FixaSubsidios" 'Esta tabela não mostra a grelha de dados
                Case "JustificacaoExtras"
                    If blnNovoRegisto = True Then
                        ' The new code comes from ProximoNumero with step -1, restricted to
                        ' existing JustificacaoExtra values below 0.
                        codReg = LordaVex.FuncoesWeb.ProximoNumero("JustificacaoExtra", "JustificacaoExtras", -1, "JustificacaoExtras.JustificacaoExtra < 0", 0, 1)
                        strCodigo = codReg
                    Else
                        strCodigo = txtTabelaAuxiliarCodigo.Text
                    End If
                Case "OpcoesFiltros"
                    If blnNovoRegisto = True Then
                        ' intNovoFiltro is assigned only on this path; when an existing filter is
                        ' saved it keeps its default value of 0.
                        intNovoFiltro = LordaVex.FuncoesWeb.ProximoNumero("Filtro", "OpcoesFiltros", 1, "", 0, 1)
                        strCodigo = intNovoFiltro
                    Else
                        strCodigo = txtTabelaAuxiliarCodigo.Text
                    End If
                Case Else
                    strCodigo = txtTabelaAuxiliarCodigo.Text
            End Select

            ' Both key and description must be non-empty. If the key is empty but a description is
            ' given, nothing is saved and no message appears.
            If strCodigo <> "" And txtDescricaoTabelaAuxiliar.Text <> "" Then 'O campo chave (código) tem que ter um valor para a tabela ficar válida.

                ' OpcoesFiltros also excludes Filtro 0, and CodigosPostais keys are compared as
                ' quoted text with doubled apostrophes. Other keys pass through Val, so "12a"
                ' becomes 12 and "abc" becomes 0.
                If cboTabela.SelectedValue = "OpcoesFiltros" Then
                    strCampoID = "Filtro"
                    strCampoWhere = "Filtro<>0 and Filtro=" & Val(strCodigo)
                ElseIf cboTabela.SelectedValue = "FixaEstadoCivil" Then
                    strCampoID = "CodigoEstadoCivil"
                    strCampoWhere = "CodigoEstadoCivil=" & Val(strCodigo)
                ElseIf cboTabela.SelectedValue = "CodigosPostais" Then
                    strCampoID = "Codigo"
                    strCampoWhere = "Codigo='" & strCodigo.Replace("'", "''") & "'"
                Else
                    strCampoID = "Codigo"
                    strCampoWhere = "Codigo=" & Val(strCodigo)
                End If

                ' The scalar result serves only as an existence test for the key.
                strResultado = LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select " & strCampoID & " From " & cboTabela.SelectedValue & " Where " & strCampoWhere)

                ' lblAccao is never left empty after a save; btnAlterarCampo reads it through Val,
                ' where ";" gives 0.
                If lblAccao.Text = "" Then
                    lblAccao.Text = ";"
                End If

                ' In VB a string compared with Nothing treats Nothing as "", so both a missing row
                ' and an empty key value send the code to the Insert branch.
                If strResultado <> Nothing Then
                    'Actualizar
                    strSQL = "Update " & cboTabela.SelectedValue & " Set Descricao = '" & txtDescricaoTabelaAuxiliar.Text.Replace("'", "''") & "'"
                    If cboTabela.SelectedValue = "Objectos" Then
                        ' @Numero is bound by the single FastExecNonQuery call below to
                        ' Val(txtNumero.Text); that argument is passed for every table, even when
                        ' the statement has no @Numero.
                        strSQL = strSQL & ", Numero=@Numero"
                    ElseIf cboTabela.SelectedValue = "FixaSubsidios" Then 'Esta tabela não mostra a grelha de dados
                    ElseIf (cboTabela.SelectedValue = "OpcoesFiltros") Then
                        ' The filter's sort field is saved from the sort combo on every update.
                        strSQL = strSQL & ", Ordenacao='" & cboCampo1Ordenacao.SelectedValue & "'"
                    End If

                    strSQL &= " Where " & strCampoWhere
                Else
                    If cboTabela.SelectedValue <> "FixaSubsidios" Then 'Esta tabela não mostra a grelha de dados
                        If cboTabela.SelectedValue = "Objectos" Then
                            ' For Objectos the key typed by the user is replaced by the next
                            ' IdObjecto before the insert is built.
                            strCodigo = LordaVex.FuncoesWeb.ProximoNumero("IdObjecto", "Objectos", 1, "", 0, 1)
                        End If

                        'Inserir
                        strSQL = "Insert Into " & cboTabela.SelectedValue & "(" & strCampoID & ", Descricao"

                        If cboTabela.SelectedValue = "Objectos" Then
                            strSQL &= ", TipoObjecto, Numero"
                        End If
                        If cboTabela.SelectedValue = "JustificacaoExtras" Then
                            ' JustificacaoExtras rows are inserted with the literal TipoHora 0,
                            ' which is added in the VALUES list below.
                            strSQL &= ", TipoHora"
                        End If

                        If (cboTabela.SelectedValue = "OpcoesFiltros") Then
                            strSQL &= ", Opcao, Web, Ordenacao"
                        End If

                        strSQL &= ")"
                        If (cboTabela.SelectedValue = "OpcoesFiltros") Then
                            ' OpcoesFiltros rows take intNovoFiltro as the key, the current
                            ' option, Web = 1 and the selected sort field.
                            strSQL &= " Values(" & intNovoFiltro & ", '" & txtDescricaoTabelaAuxiliar.Text.Replace("'", "''") & "', " & intEsta_Opcao & ", 1, '" & cboCampo1Ordenacao.SelectedValue & "'"
                        Else
                            ' All other tables receive the key as quoted text with apostrophes
                            ' doubled, whatever the column's type.
                            strSQL &= " Values('" & strCodigo.Replace("'", "''") & "', '" & txtDescricaoTabelaAuxiliar.Text.Replace("'", "''") & "'" & IIf(cboTabela.SelectedValue = "JustificacaoExtras", ", 0", "")
                        End If
                        strSQL &= ")"
                    End If
                End If

                ' One execution serves both the Update and the Insert paths.
                LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecNonQuery(strSQL, "@Numero", Val(txtNumero.Text))
            Else
                ' A message appears only for a missing description; a missing key is skipped
                ' without any message.
                If txtDescricaoTabelaAuxiliar.Text = "" Then
                    lblMsg.ForeColor = System.Drawing.Color.Blue
                    lblMsg.Text = "É necessário indicar uma descrição."
                    lblMsg.Visible = True
                End If
            End If

            ' The grid reload is skipped for FixaSubsidios because that table shows no grid.
            If cboTabela.SelectedValue = "FixaSubsidios" Then 'Esta tabela não mostra a grelha de dados
            Else
                CarregaGrelhaTabelasAuxiliares()
            End If
        Catch ex As Exception
            lblMsg.ForeColor = System.Drawing.Color.Red
            lblMsg.Text = "Erro: " & ex.Message
            lblMsg.Visible = True
        End Try
    End Sub

    ''' <summary>
    ''' Loads the filterable fields of option intOpcao, leaving out fields whose name ends in Notas.
    ''' The description comes from a language column chosen by the Idioma of the newest
    ''' logUtilizadores entry for the session's employee.
    ''' </summary>
    Private Sub CarregaCombosCamposOpcoesFiltros(ByVal intOpcao As Integer)
        Dim SQL As String
        Dim strCampoCase As String
        Dim SQLNome As String = ""
        ' Appending "" turns a Nothing result into "", and the CASE then reads plain Descricao in
        ' both branches.
        Dim strIdioma As String = LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("SELECT Idioma From logUtilizadores Where Contador = (SELECT Max(Contador) As Num FROM logUtilizadores WHERE logUtilizadores.NumeroEmpregado=" & HttpContext.Current.Session("NumeroEmpregado") & ")") & ""

        ' If Idioma holds "X", the column DescricaoX is used, falling back to Descricao where that
        ' column is Null.
        strCampoCase = "Case When OpcoesCampos.Descricao" & strIdioma & " Is Null Then OpcoesCampos.Descricao Else OpcoesCampos.Descricao" & strIdioma & " End"

        ' TOP 1 with a Null row, joined by UNION, places one blank choice among the fields.
        SQL = "SELECT TOP 1 Null AS Campo, '' AS Descricao FROM OpcoesCampos UNION SELECT OpcoesCampos.Campo, " & strCampoCase & " As Descricao"
        SQL &= " FROM OpcoesCampos"

        SQL &= " Where OpcoesCampos.Opcao = " & intOpcao & " And Not (OpcoesCampos.Campo Like '%Notas')"
        SQL &= " Order By Campo"

        cboCamposOpcoesFiltros.DataValueField = "Campo"
        cboCamposOpcoesFiltros.DataTextField = "Descricao"
        cboCamposOpcoesFiltros.DataSource = LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecReader(SQL)
        cboCamposOpcoesFiltros.DataBind()

    End Sub

    ''' <summary>
    ''' Loads the sort-field combo with the current option's fields whose names end in
    ''' NumeroEmpregado or Nome, then preselects the Ordenacao stored for the filter in
    ''' txtTabelaAuxiliarCodigo.
    ''' </summary>
    Private Sub CarregaCombosCamposOrdenacao()
        Dim SQL As String
        Dim SQLNome As String = ""
        Dim Resultado As String
        Dim SQLDefault As String = ""
        SQLDefault &= "OpcoesCampos.Campo Like '%NumeroEmpregado' Or OpcoesCampos.Campo Like '%Nome'"
        Dim strIdioma As String = LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("SELECT Idioma From logUtilizadores Where Contador = (SELECT Max(Contador) As Num FROM logUtilizadores WHERE logUtilizadores.NumeroEmpregado=" & HttpContext.Current.Session("NumeroEmpregado") & ")") & ""
        SQLNome = "Case When OpcoesCampos.Descricao" & strIdioma & " Is Null Then OpcoesCampos.Descricao Else OpcoesCampos.Descricao" & strIdioma & " End"

        SQL = "SELECT TOP 1 Null AS Campo, '' AS Descricao FROM OpcoesCampos UNION SELECT OpcoesCampos.Campo, " & SQLNome & " As Descricao"
        SQL &= " FROM OpcoesCampos"
        ' SQLDefault is always non-empty here, so the name condition is always appended.
        SQL &= " Where OpcoesCampos.Opcao = " & intEsta_Opcao & IIf(SQLDefault <> "", " And (" & SQLDefault & ")", "")
        SQL &= " Order By Campo"

        cboCampo1Ordenacao.DataValueField = "Campo"
        cboCampo1Ordenacao.DataTextField = "Descricao"
        cboCampo1Ordenacao.DataSource = LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecReader(SQL)
        cboCampo1Ordenacao.DataBind()

        'Preencher o valor defalt
        Resultado = LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select OpcoesFiltros.Ordenacao from OpcoesFiltros Where OpcoesFiltros.Filtro=" & Val(txtTabelaAuxiliarCodigo.Text)) & ""
        ' A stored Ordenacao that is not among the listed fields makes this assignment throw, and
        ' this method has no handler for it.
        cboCampo1Ordenacao.SelectedValue = Resultado
    End Sub

    ''' <summary>
    ''' Loads the operator combo from FixaFiltrosOperadores, with one blank entry from the TOP 1
    ''' Null row.
    ''' </summary>
    Private Sub CarregaCombosOperadores()
        Dim SQL As String

        SQL = "SELECT TOP 1 Null AS Codigo, '' AS Descricao FROM FixaFiltrosOperadores UNION SELECT FixaFiltrosOperadores.Codigo, FixaFiltrosOperadores.Descricao"
        SQL &= " FROM FixaFiltrosOperadores"
        SQL &= " Order By Codigo"

        cboOperadores.DataValueField = "Codigo"
        cboOperadores.DataTextField = "Descricao"
        cboOperadores.DataSource = LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecReader(SQL)
        cboOperadores.DataBind()
    End Sub

    ''' <summary>
    ''' Loads the condition combo from FixaFiltrosCondicoes in the same blank-first way; its value
    ''' becomes Conjuncao for new lines.
    ''' </summary>
    Private Sub CarregaCombosCondicao()
        Dim SQL As String

        SQL = "SELECT TOP 1 Null AS Codigo, '' AS Descricao FROM FixaFiltrosCondicoes UNION SELECT FixaFiltrosCondicoes.Codigo, FixaFiltrosCondicoes.Descricao"
        SQL &= " FROM FixaFiltrosCondicoes"
        SQL &= " Order By Codigo"

        cboCondicao.DataValueField = "Codigo"
        cboCondicao.DataTextField = "Descricao"
        cboCondicao.DataSource = LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecReader(SQL)
        cboCondicao.DataBind()
    End Sub

    ''' <summary>
    ''' Adds a condition line to the current filter. It needs a filter code above 0, a field, an
    ''' operator and a value; "&amp;nbsp;" in any box counts as empty.
    ''' </summary>
    Protected Sub btnNovoCampo_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles btnNovoCampo.Click
        Dim SQL As String
        Dim Contador As Integer, intEstaExibicao As Integer, intCodigoExibicao As Integer

        If (txtTabelaAuxiliarCodigo.Text.Replace("&nbsp;", "") <> "") Then
            intCodigoExibicao = CInt(Val(txtTabelaAuxiliarCodigo.Text.Replace("&nbsp;", "")))
        End If

        If intCodigoExibicao > 0 And cboCamposOpcoesFiltros.SelectedValue <> "" And cboOperadores.SelectedValue <> "" And txtValorOpcoesFiltros.Text.Replace("&nbsp;", "") <> "" Then
            ' The new line's Contador is computed within this filter and option only.
            intEstaExibicao = LordaVex.FuncoesWeb.ProximoNumero("Contador", "OpcoesFiltrosLinhas", 1, "OpcoesFiltrosLinhas.Filtro=" & intCodigoExibicao & " And OpcoesFiltrosLinhas.Opcao=" & intEsta_Opcao, 0, 1)

            SQL = "Insert into OpcoesFiltrosLinhas(Filtro, Contador, Opcao, Parenteses1, Campo, Condicao, Valor, Parenteses2, Conjuncao)"
            SQL &= "Values(" & intCodigoExibicao & ", " & intEstaExibicao & ", " & intEsta_Opcao & ", " & _
            IIf(txtParenteses1.Text.Replace("&nbsp;", "") <> "", "'" & txtParenteses1.Text.Replace("&nbsp;", "").Replace("'", "''") & "'", "Null") & ", '" & cboCamposOpcoesFiltros.SelectedValue & "', " & cboOperadores.SelectedValue & ", "

            ' The operator and condition codes are written unquoted; an empty condition becomes
            ' Null.
            SQL &= "'" & txtValorOpcoesFiltros.Text.Replace("&nbsp;", "").Replace("'", "''") & "', " & IIf(txtParenteses2.Text.Replace("&nbsp;", "") <> "", "'" & txtParenteses2.Text.Replace("&nbsp;", "").Replace("'", "''") & "'", "Null") & ", " & IIf(cboCondicao.SelectedValue <> "", cboCondicao.SelectedValue, "Null") & ")"

            LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecNonQuery(SQL)

            If txtContador.Text.Replace("&nbsp;", "") <> "" Then
                Contador = CInt(Val(txtContador.Text.Replace("&nbsp;", "")))
            End If

            ' For example, if the new line gets Contador 4 and txtContador holds 2, the reorder
            ' call receives (4, 2). An empty txtContador gives 0, which also differs from the new
            ' value.
            If intEstaExibicao <> Contador Then
                actualizarOrdemFiltrosOpcoesCampos(intEsta_Opcao, intCodigoExibicao, intEstaExibicao, Contador)
            Else
                actualizarOrdemFiltrosOpcoesCampos(intEsta_Opcao, intCodigoExibicao, 0, 0)
            End If

            ' The box then offers the position after the line just added.
            txtContador.Text = intEstaExibicao + 1

            CarregaGrelhaOpcoesFiltrosCampos(intCodigoExibicao)
        End If
    End Sub

    ''' <summary>
    ''' Updates only the parentheses and value of the line being edited; the field, operator and
    ''' conjunction stay unchanged. The line is located by the contador in lblAccao and the field of
    ''' the selected grid row, so a row must be selected.
    ''' </summary>
    Protected Sub btnAlterarCampo_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles btnAlterarCampo.Click
        Dim SQL As String
        Dim intContadorActual As Integer
        Dim intContadorModificar As Integer

        Dim intEstaExibicao As Integer, intCodigoExibicao As Integer
        Dim strCampo As String

        If (txtTabelaAuxiliarCodigo.Text.Replace("&nbsp;", "") <> "") Then
            intCodigoExibicao = CInt(Val(txtTabelaAuxiliarCodigo.Text.Replace("&nbsp;", "")))
        End If

        If intCodigoExibicao > 0 And txtValorOpcoesFiltros.Text.Replace("&nbsp;", "") <> "" Then
            intContadorModificar = CInt(Val(lblAccao.Text))

            If txtContador.Text.Replace("&nbsp;", "") <> "" Then
                intContadorActual = CInt(Val(txtContador.Text.Replace("&nbsp;", "")))
            End If

            strCampo = grdDadosOpcoesFiltrosCampos.SelectedRow.Cells(IndexFiltrosCamposgrdCampo).Text.Replace("&nbsp;", "")

            SQL = "Update OpcoesFiltrosLinhas Set OpcoesFiltrosLinhas.Parenteses1=" & IIf(txtParenteses1.Text.Replace("&nbsp;", "") <> "", "'" & txtParenteses1.Text.Replace("&nbsp;", "").Replace("'", "''") & "'", "Null")

            SQL &= ", OpcoesFiltrosLinhas.Valor='" & txtValorOpcoesFiltros.Text.Replace("&nbsp;", "").Replace("'", "''") & "', OpcoesFiltrosLinhas.Parenteses2=" & IIf(txtParenteses2.Text.Replace("&nbsp;", "") <> "", "'" & txtParenteses2.Text.Replace("&nbsp;", "").Replace("'", "''") & "'", "Null")

            SQL &= " Where OpcoesFiltrosLinhas.Filtro=" & intCodigoExibicao & " And OpcoesFiltrosLinhas.Campo='" & strCampo & "' And OpcoesFiltrosLinhas.Contador=" & intContadorModificar & " And OpcoesFiltrosLinhas.Opcao=" & intEsta_Opcao

            LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecNonQuery(SQL)

            ' If the user typed a new position in txtContador, the line is moved from its old
            ' Contador to that position.
            If intContadorModificar <> intContadorActual Then 'Actualizar a ordem
                actualizarOrdemFiltrosOpcoesCampos(intEsta_Opcao, intCodigoExibicao, intContadorModificar, intContadorActual)
            End If

            txtContador.Text = LordaVex.FuncoesWeb.ProximoNumero("Contador", "OpcoesFiltrosLinhas", 1, "OpcoesFiltrosLinhas.Filtro=" & intCodigoExibicao & " And OpcoesFiltrosLinhas.Opcao=" & intEsta_Opcao, 0, 1)

            CarregaGrelhaOpcoesFiltrosCampos(intCodigoExibicao)
            ' Resets the action panel for further edits of the same filter.
            OpcoesFiltrosCamposEdicao(True, True, intCodigoExibicao) 'Visibilidade dos campos de Acção

        End If
    End Sub

    ''' <summary>
    ''' Pesquisar3 through Pesquisar6 all run the same search routine.
    ''' </summary>
    Protected Sub Pesquisar3_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles Pesquisar3.Click
        Pesquisar()
    End Sub

    Protected Sub Pesquisar4_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles Pesquisar4.Click
        Pesquisar()
    End Sub

    Protected Sub Pesquisar5_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles Pesquisar5.Click
        Pesquisar()
    End Sub

    Protected Sub Pesquisar6_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles Pesquisar6.Click
        Pesquisar()
    End Sub

End Class
