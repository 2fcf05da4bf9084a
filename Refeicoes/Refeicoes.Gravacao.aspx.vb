Imports System.Data
Imports LordaVex.FuncoesWeb
Imports LordaVex.DAL.OLEDB.LigacaoFastOLEDB
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Class Refeicoes
    Inherits System.Web.UI.Page
    'Rotinas Novas
    Protected Sub dropConjuncao_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim row As GridViewRow
        Dim strCampo As String
        Dim intFiltro As Integer
        Dim intContador As Integer
        Dim strConjuncao As String
        Dim strUpdate As String

        Try
            If permissoesTabelasAuxiliares.Alterar Then
                ' The dropdown sits in a cell inside the grid row, so two Parent steps from the
                ' sender reach the GridViewRow whose cells give the filter, field and counter of
                ' the line being changed.
                row = CType(sender.parent.parent, GridViewRow)
                intFiltro = CInt(Val(row.Cells(IndexFiltrosCamposgrdFiltro).Text))
                strCampo = row.Cells(IndexFiltrosCamposgrdCampo).Text
                intContador = CInt(Val(row.Cells(IndexFiltrosCamposgrdContador).Text))
                strConjuncao = CType(row.Cells(1).FindControl("dropConjuncao"), DropDownList).SelectedValue
                ' An empty selection writes Null into Conjuncao; otherwise Val turns the selected
                ' value into a number. The line is found by filter, field, counter and the page's
                ' option, and the field name has each quote doubled to sit inside its SQL literal.
                strUpdate = "Update OpcoesFiltrosLinhas Set OpcoesFiltrosLinhas.Conjuncao=" & IIf(strConjuncao = "", "Null", Val(strConjuncao)) &
                            " Where OpcoesFiltrosLinhas.Filtro=" & intFiltro & " And OpcoesFiltrosLinhas.Campo='" & strCampo.Replace("'", "''") & "' And OpcoesFiltrosLinhas.Contador=" & intContador & " And OpcoesFiltrosLinhas.Opcao=" & intEsta_Opcao
                FastExecNonQuery(strUpdate)
                ' After the change, the counter box is set back to the next free Contador for this
                ' filter and option, so a following new line goes to the end by default.
                txtContador.Text = ProximoNumero("Contador", "OpcoesFiltrosLinhas", 1, "OpcoesFiltrosLinhas.Filtro=" & intFiltro & " And OpcoesFiltrosLinhas.Opcao=" & intEsta_Opcao, 0, 1)
                CarregaGrelhaOpcoesFiltrosCampos(intFiltro)
            Else
                ' Without change permission nothing is written, and the reason is shown in blue,
                ' as a warning rather than an error.
                lblMsg.ForeColor = Drawing.Color.Blue
                lblMsg.Text = "Aviso: Não tem permissão para alterar dados."
                lblMsg.Visible = True
            End If
        Catch ex As Exception
            lblMsg.ForeColor = Drawing.Color.Red
            lblMsg.Text = "Erro: " & ex.Message
            lblMsg.Visible = True
        End Try
    End Sub

    Protected Sub btnTabelaAuxiliarNovoFiltro_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles btnTabelaAuxiliarNovoFiltro.Click
        ' The filter is saved as a new record first, so the filter grid reloaded afterwards
        ' already lists it.
        TabelaAuxiliarGravar(True)
        OpcoesFiltrosCamposEdicao(True, False, 0)
        CarregaGrelhaOpcoesFiltros()
    End Sub

    Protected Sub btnTabelaAuxiliarAlterarFiltro_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles btnTabelaAuxiliarAlterarFiltro.Click
        TabelaAuxiliarGravar(False)
        CarregaGrelhaOpcoesFiltros()
    End Sub

    Protected Sub lnkTabelaAuxiliarGravar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lnkTabelaAuxiliarGravar.Click
        TabelaAuxiliarGravar(False)
    End Sub

    ''' <summary>
    ''' Saves the auxiliary table chosen in cboTabela from the code and description boxes. It
    ''' updates the row when the code already exists and inserts it otherwise, then reloads the
    ''' auxiliary grid. Any exception is shown in red in lblMsg rather than raised.
    ''' </summary>
    Protected Sub TabelaAuxiliarGravar(ByVal blnNovoRegisto As Boolean)
        Dim dtCampos As New DataTable
        Dim strSQL As String = ""
        Dim strCampoID As String = ""
        Dim strTabela As String
        Dim strCodigo As String = ""
        Dim strTabelaCodigo As String = ""
        Dim strReg As String
        Dim intFiltro As Integer
        Dim int2Contador As Integer

        Try
            strTabela = cboTabela.SelectedValue
            If strTabela = "OpcoesFiltros" Then
                ' Only a new OpcoesFiltros record takes its number from ProximoNumero; every other
                ' case keeps the code typed in the box. intFiltro stays 0 when the record is not
                ' new.
                If blnNovoRegisto Then
                    intFiltro = CInt(ProximoNumero("Filtro", "OpcoesFiltros", 1, "", 0, 1))
                    strCodigo = CStr(intFiltro)
                Else
                    strCodigo = txtTabelaAuxiliarCodigo.Text
                End If

            Else
                strCodigo = txtTabelaAuxiliarCodigo.Text
            End If

            ' Both a code and a description are needed. A missing code with a description present
            ' writes nothing and shows no message.
            If strCodigo <> "" And txtTabelaAuxiliarDescricao.Text <> "" Then
                If strTabela = "OpcoesFiltros" Then
                    strCampoID = "Filtro"
                    strTabelaCodigo = "Filtro<>0 and Filtro=" & Val(strCodigo)
                Else
                    ' The key column follows from the table name. For example, Refeicoes gives
                    ' Refeicao, so code "3" becomes the condition Refeicao=3; FixaTipoRefeicao
                    ' gives TipoRefeicao; any other table falls back to TipoEmpregado.
                    strCampoID = IIf(strTabela = "Refeicoes", "Refeicao", IIf(strTabela = "FixaTipoRefeicao", "TipoRefeicao", "TipoEmpregado"))
                    strTabelaCodigo = strCampoID & "=" & Val(strCodigo)
                End If

                ' Reads the key back to learn whether the row already exists. The value that comes
                ' back is also used, unquoted, as the key of the Update.
                strReg = FastExecScalar("Select " & strCampoID & " From " & strTabela & " Where " & strTabelaCodigo)

                If lblAccao.Text = "" Then
                    ' lblAccao also holds the line counter that btnAlterarCampo_Click reads with
                    ' Val. Val(";") is 0, so an untouched label reads there as counter 0.
                    lblAccao.Text = ";"
                End If

                ' In VB string comparison Nothing equals "", so a missing row and an empty key
                ' both lead to the insert branch.
                If strReg <> Nothing Then
                    strSQL = "Update " & strTabela & " Set Descricao = '" & txtTabelaAuxiliarDescricao.Text.Replace("'", "''") & "'"
                    If strTabela = "FixaTipoRefeicao" Then
                    ElseIf strTabela = "OpcoesFiltros" Then
                        ' Only OpcoesFiltros also stores the field its listing is sorted by.
                        ' FixaTipoRefeicao takes no extra column.
                        strSQL &= ", Ordenacao='" & cboCampo1Ordenacao.SelectedValue.Replace("'", "''") & "'"
                    End If
                    strSQL = strSQL & " Where " & strCampoID & " = " & strReg
                Else
                    ' FixaSubsidios gets no Insert here, and its grid is not reloaded at the end
                    ' either.
                    If strTabela <> "FixaSubsidios" Then
                        If strTabela = "Objectos" Then
                            strCodigo = ProximoNumero("IdObjecto", "Objectos", 1, "", 0, 1)
                        End If
                        strSQL = "Insert Into " & strTabela & "(" & strCampoID & ", Descricao"
                        If strTabela = "Objectos" Then
                            strSQL &= ", TipoObjecto, Numero"
                        End If

                        ' Each table adds its extra columns to the column list. The matching
                        ' values must be appended in the same order in the Values part below.
                        If strTabela = "JustificacaoExtras" Then
                            strSQL &= ", TipoHora"
                        End If
                        If strTabela = "OpcoesFiltros" Then
                            strSQL &= ", Opcao, Web, Ordenacao"
                        End If
                        strSQL &= ")"

                        If strTabela = "Objectos" Then
                        Else
                            If strTabela = "Objectos" Then
                            ElseIf strTabela = "JustificacaoExtras" Then
                                ' JustificacaoExtras takes the code as a number, and TipoHora is
                                ' always inserted as 0.
                                strSQL &= " Values(" & Val(strCodigo) & ", '" & txtTabelaAuxiliarDescricao.Text.Replace("'", "''") & "', 0"

                            ElseIf strTabela = "OpcoesFiltros" Then
                                ' A new filter is stored under the page's option, with Web set to
                                ' 1 and the sort field chosen in cboCampo1Ordenacao.
                                strSQL &= " Values(" & intFiltro & ", '" & txtTabelaAuxiliarDescricao.Text.Replace("'", "''") & "', " & intEsta_Opcao & ", 1, '" & cboCampo1Ordenacao.SelectedValue.Replace("'", "''") & "'"

                            Else
                                ' Other tables get the code as a quoted text literal taken
                                ' straight from the box, not the Val-converted number used in the
                                ' key lookup.
                                strSQL &= " Values('" & txtTabelaAuxiliarCodigo.Text.Replace("'", "''") & "', '" & txtTabelaAuxiliarDescricao.Text.Replace("'", "''") & "'"
                            End If
                        End If
                        strSQL &= ")"
                    End If
                End If

                FastExecNonQuery(strSQL)

            ElseIf txtTabelaAuxiliarDescricao.Text = "" Then
                lblMsg.ForeColor = Drawing.Color.Blue
                lblMsg.Text = "É necessário indicar uma descrição."
                lblMsg.Visible = True
            End If

            If strTabela <> "FixaSubsidios" Then
                CarregaGrelhaTabelasAuxiliares()
            End If
        Catch ex As Exception
            lblMsg.ForeColor = Drawing.Color.Red
            lblMsg.Text = "Erro: " & ex.Message
            lblMsg.Visible = True
        End Try
    End Sub

    Private Sub CarregaCombosCamposOpcoesFiltros(ByVal intOpcao As Integer)
        Dim strSQL As String
        Dim strIdioma As String
        Dim strCampoDescricao As String

        strIdioma = ""
        ' The language code of the user's latest sign-in becomes a column suffix. An empty code
        ' leaves the plain Descricao column.
        strIdioma = FastExecScalar("SELECT Idioma From logUtilizadores Where Contador = (SELECT Max(Contador) As Num FROM logUtilizadores WHERE logUtilizadores.NumeroEmpregado=" & Context.Current.Session("NumeroEmpregado") & ")") & ""

        ' Picks the translated description and falls back to Descricao when the translation is
        ' Null. For example, suffix EN gives Case When OpcoesCampos.DescricaoEN Is Null Then
        ' OpcoesCampos.Descricao Else OpcoesCampos.DescricaoEN End.
        strCampoDescricao = "Case When OpcoesCampos.Descricao" & strIdioma & " Is Null" & " Then OpcoesCampos.Descricao Else OpcoesCampos.Descricao" & strIdioma & " End"

        ' The TOP 1 Null row adds a blank first choice to the list. The UNION removes duplicate
        ' pairs, and ordering by Campo puts the Null entry first.
        strSQL = "SELECT TOP 1 Null AS Campo, '' AS Descricao FROM OpcoesCampos UNION SELECT OpcoesCampos.Campo, " & strCampoDescricao & " As Descricao"

        strSQL &= " FROM OpcoesCampos"
        ' Lists only the fields of the given option, leaving out any field whose name ends in
        ' Notas.
        strSQL &= " Where OpcoesCampos.Opcao = " & intOpcao & " And Not (OpcoesCampos.Campo Like '%Notas')"
        strSQL &= " Order By Campo"

        cboCamposOpcoesFiltros.DataValueField = "Campo"
        cboCamposOpcoesFiltros.DataTextField = "Descricao"
        cboCamposOpcoesFiltros.DataSource = FastExecReader(strSQL)
        cboCamposOpcoesFiltros.DataBind()
    End Sub

    Private Sub CarregaCombosCamposOrdenacao()

        Dim strSQL As String
        Dim strCampoDescricao As String
        Dim strEstrutura As String = ""
        Dim strIdioma As String
        Dim strSQLOrdenacao As String
        Dim strReg As String

        ' Only fields whose names end in NumeroEmpregado or Nome are offered for sorting. Because
        ' this text is never empty, the IIf below always adds the condition.
        strEstrutura = "OpcoesCampos.Campo Like '%NumeroEmpregado' Or "
        strEstrutura &= "OpcoesCampos.Campo Like '%Nome'"

        strIdioma = ""
        strIdioma = FastExecScalar("SELECT Idioma From logUtilizadores Where Contador = (SELECT Max(Contador) As Num FROM logUtilizadores WHERE logUtilizadores.NumeroEmpregado=" & Context.Current.Session("NumeroEmpregado") & ")") & ""

        strCampoDescricao = "Case When OpcoesCampos.Descricao" & strIdioma & " Is Null" & " Then OpcoesCampos.Descricao Else OpcoesCampos.Descricao" & strIdioma & " End"

        strSQL = "SELECT TOP 1 Null AS Campo, '' AS Descricao FROM OpcoesCampos UNION SELECT OpcoesCampos.Campo, " & strCampoDescricao & " As Descricao FROM OpcoesCampos" & " Where OpcoesCampos.Opcao = " & intEsta_Opcao & IIf(strEstrutura <> "", " And (" & strEstrutura & ")", "") & " Order By Campo"

        cboCampo1Ordenacao.DataValueField = "Campo"
        cboCampo1Ordenacao.DataTextField = "Descricao"
        cboCampo1Ordenacao.DataSource = FastExecReader(strSQL)
        cboCampo1Ordenacao.DataBind()

        strSQLOrdenacao = "Select OpcoesFiltros.Ordenacao" & " from OpcoesFiltros" & " Where OpcoesFiltros.Filtro=" & Val(txtTabelaAuxiliarCodigo.Text)
        strReg = FastExecScalar(strSQLOrdenacao) & ""
        ' Preselects the sort field saved for the filter whose code is in the box. When nothing is
        ' saved, "" matches the blank first entry.
        cboCampo1Ordenacao.SelectedValue = strReg
    End Sub

    Private Sub CarregaCombosOperadores()
        Dim strSQL As String

        ' Uses the same blank-first pattern as the field list, keyed by Codigo.
        strSQL = "SELECT TOP 1 Null AS Codigo, '' AS Descricao FROM FixaFiltrosOperadores UNION SELECT FixaFiltrosOperadores.Codigo, FixaFiltrosOperadores.Descricao"

        strSQL &= " FROM FixaFiltrosOperadores"
        strSQL &= " Order By Codigo"

        cboOperadores.DataValueField = "Codigo"
        cboOperadores.DataTextField = "Descricao"
        cboOperadores.DataSource = FastExecReader(strSQL)
        cboOperadores.DataBind()
    End Sub

    Private Sub CarregaCombosCondicao()
        Dim strSQL As String

        ' The conditions filled in here are written by btnNovoCampo_Click into the Conjuncao
        ' column of the line.
        strSQL = "SELECT TOP 1 Null AS Codigo, '' AS Descricao FROM FixaFiltrosCondicoes UNION SELECT FixaFiltrosCondicoes.Codigo, FixaFiltrosCondicoes.Descricao"

        strSQL &= " FROM FixaFiltrosCondicoes"
        strSQL &= " Order By Codigo"

        cboCondicao.DataValueField = "Codigo"
        cboCondicao.DataTextField = "Descricao"
        cboCondicao.DataSource = FastExecReader(strSQL)
        cboCondicao.DataBind()
    End Sub

    Protected Sub btnNovoCampo_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles btnNovoCampo.Click
        Dim intContador As Integer
        Dim intFiltro As Integer
        Dim intContadorDestino As Integer
        Dim strInsert As String

        ' Grid cells render an empty value as &nbsp;, and that text can reach these boxes, so it
        ' is stripped before any emptiness test or Val.
        If txtTabelaAuxiliarCodigo.Text.Replace("&nbsp;", "") <> "" Then
            intFiltro = CInt(Val(txtTabelaAuxiliarCodigo.Text.Replace("&nbsp;", "")))
        End If
        ' A line needs a saved filter (number above 0), a field, an operator and a value. If any
        ' of these is missing, the click does nothing and shows no message.
        If intFiltro > 0 And cboCamposOpcoesFiltros.SelectedValue <> "" And cboOperadores.SelectedValue <> "" And txtValor.Text.Replace("&nbsp;", "") <> "" Then
            ' The new line takes the next counter within this filter and option, which puts it
            ' last.
            intContador = ProximoNumero("Contador", "OpcoesFiltrosLinhas", 1, "OpcoesFiltrosLinhas.Filtro=" & intFiltro & " And OpcoesFiltrosLinhas.Opcao=" & intEsta_Opcao, 0, 1)
            ' An empty parenthesis box writes Null. Text values have each quote doubled, while the
            ' operator and the condition go in as numbers through Val.
            strInsert = "Insert into OpcoesFiltrosLinhas(Filtro, Contador, Opcao, Parenteses1, Campo, Condicao, Valor, Parenteses2, Conjuncao)" &
                        "Values(" & intFiltro & ", " & intContador & ", " & intEsta_Opcao & ", " & IIf(txtParenteses1.Text.Replace("&nbsp;", "") <> "", "'" & txtParenteses1.Text.Replace("&nbsp;", "").Replace("'", "''") & "'", "Null") & ", '" & cboCamposOpcoesFiltros.SelectedValue.Replace("'", "''") & "', " & Val(cboOperadores.SelectedValue) & ", '" & txtValor.Text.Replace("&nbsp;", "").Replace("'", "''") & "', " & IIf(txtParenteses2.Text.Replace("&nbsp;", "") <> "", "'" & txtParenteses2.Text.Replace("&nbsp;", "").Replace("'", "''") & "'", "Null") & ", " & IIf(cboCondicao.SelectedValue <> "", Val(cboCondicao.SelectedValue), "Null") & ")"
            FastExecNonQuery(strInsert)

            If txtContador.Text.Replace("&nbsp;", "") <> "" Then
                intContadorDestino = CInt(Val(txtContador.Text.Replace("&nbsp;", "")))
            End If

            ' When the counter box asks for a position other than the one just given, the new
            ' line's counter and the wanted counter are passed on so the line can be moved. When
            ' they match, 0 and 0 are passed instead.
            If intContador <> intContadorDestino Then
                actualizarOrdemFiltrosOpcoesCampos(intEsta_Opcao, intFiltro, intContador, intContadorDestino)
            Else
                actualizarOrdemFiltrosOpcoesCampos(intEsta_Opcao, intFiltro, 0, 0)
            End If

            ' Suggests the next position after the line just added.
            txtContador.Text = intContador + 1
            CarregaGrelhaOpcoesFiltrosCampos(intFiltro)
        End If
    End Sub

    Protected Sub btnAlterarCampo_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles btnAlterarCampo.Click
        Dim intContadorDestino As Integer
        Dim intContador As Integer
        Dim intFiltro As Integer
        Dim strOpcoesFiltros As String
        Dim strCampo As String

        If txtTabelaAuxiliarCodigo.Text.Replace("&nbsp;", "") <> "" Then
            intFiltro = CInt(Val(txtTabelaAuxiliarCodigo.Text.Replace("&nbsp;", "")))
        End If

        ' Only the parentheses and the value are rewritten. The field, operator and conjunction of
        ' an existing line stay as they were.
        If intFiltro > 0 And txtValor.Text.Replace("&nbsp;", "") <> "" Then
            ' The line being edited is identified by the counter kept in lblAccao together with
            ' the field of the grid's selected row, so a row must be selected before this runs.
            intContador = CInt(Val(lblAccao.Text))
            If txtContador.Text.Replace("&nbsp;", "") <> "" Then
                intContadorDestino = CInt(Val(txtContador.Text.Replace("&nbsp;", "")))
            End If
            strCampo = grdDadosOpcoesFiltrosCampos.SelectedRow.Cells(IndexFiltrosCamposgrdCampo).Text.Replace("&nbsp;", "")
            strOpcoesFiltros = "Update OpcoesFiltrosLinhas Set OpcoesFiltrosLinhas.Parenteses1=" & IIf(txtParenteses1.Text.Replace("&nbsp;", "") <> "", "'" & txtParenteses1.Text.Replace("&nbsp;", "").Replace("'", "''") & "'", "Null") & ", OpcoesFiltrosLinhas.Valor='" & txtValor.Text.Replace("&nbsp;", "").Replace("'", "''") & "', OpcoesFiltrosLinhas.Parenteses2=" & IIf(txtParenteses2.Text.Replace("&nbsp;", "") <> "", "'" & txtParenteses2.Text.Replace("&nbsp;", "").Replace("'", "''") & "'", "Null") & " Where OpcoesFiltrosLinhas.Filtro=" & intFiltro & " And OpcoesFiltrosLinhas.Campo='" & strCampo.Replace("'", "''") & "' And OpcoesFiltrosLinhas.Contador=" & intContador & " And OpcoesFiltrosLinhas.Opcao=" & intEsta_Opcao
            FastExecNonQuery(strOpcoesFiltros)
            ' The line is moved only when the counter box now holds a different position than the
            ' line's current counter.
            If intContador <> intContadorDestino Then
                actualizarOrdemFiltrosOpcoesCampos(intEsta_Opcao, intFiltro, intContador, intContadorDestino)
            End If
            txtContador.Text = ProximoNumero("Contador", "OpcoesFiltrosLinhas", 1, "OpcoesFiltrosLinhas.Filtro=" & intFiltro & " And OpcoesFiltrosLinhas.Opcao=" & intEsta_Opcao, 0, 1)
            CarregaGrelhaOpcoesFiltrosCampos(intFiltro)
            OpcoesFiltrosCamposEdicao(True, True, intFiltro)
        End If
    End Sub

    Protected Sub btnGravarOpoes_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles btnGravarOpoes.Click
        ' Page options are saved only for a positive number of lines per page; 0, empty or
        ' non-numeric text saves nothing.
        If Val(txtLinhasPagina.Text) > 0 Then
            ' Tries an Update of the user's row for this filter first, and inserts the row only
            ' when no row was changed.
            If FastExecNonQuery("Update OpcoesFiltrosLinhasValores Set OpcoesFiltrosLinhasValores.LinhasPagina = " & Val(txtLinhasPagina.Text) & " Where OpcoesFiltrosLinhasValores.Filtro = " & Val(txtFiltro.Text) & " And OpcoesFiltrosLinhasValores.NumeroEmpregado=" & Context.Current.Session("NumeroEmpregado")) = 0 Then FastExecNonQuery("Insert Into OpcoesFiltrosLinhasValores(Filtro, NumeroEmpregado, LinhasPagina) Values(@Filtro, @Empregado, @Linhas)", "@Linhas", Val(txtLinhasPagina.Text), "@Filtro", Val(txtFiltro.Text), "@Empregado", Context.Current.Session("NumeroEmpregado"))
            grdDados.PageSize = Val(txtLinhasPagina.Text)

            ' These three updates run after any insert above, so they also fill a row created by
            ' this same click.
            FastExecNonQuery("Update OpcoesFiltrosLinhasValores Set OpcoesFiltrosLinhasValores.PaginacaoPosicao = " & Val(cboPaginacaoPosicao.SelectedValue) & " Where OpcoesFiltrosLinhasValores.Filtro = " & Val(txtFiltro.Text) & " And OpcoesFiltrosLinhasValores.NumeroEmpregado=" & Context.Current.Session("NumeroEmpregado"))

            FastExecNonQuery("Update OpcoesFiltrosLinhasValores Set OpcoesFiltrosLinhasValores.PaginacaoTipo = " & Val(cboPaginacaoTipo.SelectedValue) & " Where OpcoesFiltrosLinhasValores.Filtro = " & Val(txtFiltro.Text) & " And OpcoesFiltrosLinhasValores.NumeroEmpregado=" & Context.Current.Session("NumeroEmpregado"))

            FastExecNonQuery("Update OpcoesFiltrosLinhasValores Set OpcoesFiltrosLinhasValores.Grelha = " & Val(cboGrelha.SelectedValue) & " Where OpcoesFiltrosLinhasValores.Filtro = " & Val(txtFiltro.Text) & " And OpcoesFiltrosLinhasValores.NumeroEmpregado=" & Context.Current.Session("NumeroEmpregado"))
            CarregaGrelha(0, 0, False)
        End If
    End Sub

    Private Sub OcultarActivarBotoes(ByVal blnOcultar As Boolean)
        ' Hiding covers all six controls, but showing again restores only the tables button,
        ' printing and the footer panel; the OpenOffice, Excel and Word buttons keep whatever
        ' visibility they had.
        If blnOcultar Then
            btnTabelasAuxiliares.Visible = False
            btnOpenOffice.Visible = False
            btnExcel.Visible = False
            btnWord.Visible = False
            btnImprimir.Visible = False
            pnlOpcoesRodape.Visible = False
        Else
            ' The tables button needs insert permission and a ConnStr setting that contains the
            ' text sqloledb.
            btnTabelasAuxiliares.Visible = permissoes.Inserir And InStr(LerWebConfig("ConnStr"), "sqloledb") <> 0
            btnImprimir.Visible = True
            pnlOpcoesRodape.Visible = True
        End If
    End Sub
End Class
