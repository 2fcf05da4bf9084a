Imports System.Data
Imports System.Data.OleDb
Imports System.Web
Imports System.Web.UI
Imports LordaVex

Partial Class RelatorioAnual
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Fills the txtFiltro list and then shows the input boxes of the chosen filter. The caller
    ''' gets the chosen filter back through the ByRef intFiltro. Any exception, including one from
    ''' setting SelectedValue to a value that is not in the bound list, is caught and its message is
    ''' shown in lblMsg.
    ''' </summary>
    Private Sub CarregaCombosFiltros(ByRef intFiltro As Integer)
        Try
            Dim lngRegistos As Long
            Dim strSql As String

            'Acertar definição do ano no campo opções
            If LerCampoTabela("OpcoesFiltros", "Opcao", "Opcao=" & intEsta_Opcao & " And OpcoesFiltros.Web<>0 And Descricao='Ano'", "") = "" Then
                ' This runs only when the current option has no web filter described as 'Ano'. It
                ' then makes sure OpcoesCampos holds an 'Ano' field of Tipo 1 for the option.
                ' Checking for that row first keeps repeated page visits from inserting it again.
                If LerCampoTabela("OpcoesCampos", "Opcao", "Opcao=" & intEsta_Opcao & " And Campo='Ano'", "") = "" Then
                    strSql = "Insert into OpcoesCampos(Opcao, Campo, Descricao, Tipo) values(" & intEsta_Opcao & ", 'Ano', 'Ano', 1)"
                    lngRegistos = DAL.OLEDB.LigacaoFastOLEDB.FastExecNonQuery(strSql)
                End If
            End If

            strSql = "SELECT Filtro, Descricao FROM OpcoesFiltros "
            strSql += " WHERE Web <> 0 And Opcao=" & intEsta_Opcao
            ' Only shared filters (NumeroEmpregado null) and those of the logged-in employee are
            ' offered. Filters that belong to other employees never reach the list.
            strSql += " And (NumeroEmpregado Is Null Or NumeroEmpregado=" & login.NumeroEmpregado & ")"
            ' The order decides which item DataBind leaves selected first. That item is the
            ' fallback read below when the caller passes 0.
            strSql = strSql & " Order By OpcoesFiltros.NumeroEmpregado DESC, FiltroDefault, OpcoesFiltros.Filtro"
            txtFiltro.DataValueField = "Filtro"
            txtFiltro.DataTextField = "Descricao"
            txtFiltro.DataSource = DAL.OLEDB.LigacaoFastOLEDB.FastExecReader(strSql)
            txtFiltro.DataBind()

            ' For an Integer, Nothing is 0, so a caller without a filter takes the value currently
            ' selected in the freshly bound list. Val turns an empty list (empty text) into 0.
            If intFiltro = Nothing Then
                intFiltro = Val(txtFiltro.Text)
            End If
            ' The candidate, possibly 0, goes through FiltroFefault together with the option.
            ' Whatever comes back becomes both the ByRef result and the selected list value.
            intFiltro = FiltroFefault(intFiltro, intEsta_Opcao)
            txtFiltro.SelectedValue = CStr(intFiltro)
            ' The input boxes are built only after the list selection is set, so the boxes and the
            ' list show the same filter.
            imputFiltro(intFiltro, intEsta_Opcao)
        Catch ex As Exception
            lblMsg.Text = ex.Message
            lblMsg.Visible = True
        End Try
    End Sub

    ''' <summary>
    ''' Changing the filter rebuilds the input boxes for the new value first. Only then does it
    ''' reload the grid through CarregaGrelha. CInt throws if the list text is empty.
    ''' </summary>
    Protected Sub txtFiltro_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFiltro.SelectedIndexChanged
        imputFiltro(CInt(txtFiltro.Text), 0)
        CarregaGrelha()
    End Sub


    ''' <summary>
    ''' Runs the SQL that FuncoesWeb.CriaSqlFiltro builds for the filter. Each returned row becomes
    ''' one condition line. The row position i (1 to 6) picks the label/value/date slot, so a row
    ''' whose Valor is not "?" leaves its slot hidden. Rows past the sixth get no box, but they can
    ''' still load a lookup combo. The function always returns "".
    ''' </summary>
    Public Function imputFiltro(ByVal Filtro As Integer, ByVal intEsta_Opcao As Integer) As String
        Dim dtsSql As New DataTable
        Dim strSql As String
        Dim i As Integer = 1

        'Chama as funções para preencher o dataTable
        strSql = FuncoesWeb.CriaSqlFiltro(Filtro)
        dtsSql = DAL.OLEDB.LigacaoFastOLEDB.FastExecReader(strSql)
        imputFiltro = ""
        ' An empty filter exits before the six slots are reset, so any boxes from a previously
        ' shown filter stay on screen under the message.
        If dtsSql.Rows.Count = 0 Then
            lblMsg.Text = "O filtro não tem nenhuma linha."
            lblMsg.Visible = True
            Exit Function
        End If

        'Inicializador das mascaras
        InicializarFiltro(1)
        ' All six slots go through InicializarFiltro, together with slot 1 just above, before any
        ' row is written. Slots that this filter does not use therefore keep whatever that reset
        ' leaves.
        InicializarFiltro(2)
        InicializarFiltro(3)
        InicializarFiltro(4)
        InicializarFiltro(5)
        InicializarFiltro(6)

        'Inserir dados nas caixas de texto
        For i = 1 To dtsSql.Rows.Count
            ' Only rows whose Valor is the literal "?" ask the user for a value. AndAlso makes the
            ' DBNull test run first, because CStr on DBNull would throw.
            If Not IsDBNull(dtsSql.Rows(i - 1)("Valor")) AndAlso CStr(dtsSql.Rows(i - 1)("Valor")) = "?" Then
                Dim strValorDescricao As String
                Dim strDescricaoOperador As String
                Dim strValorFiltro As String

                'Guarda o valor
                If IsDBNull(dtsSql.Rows(i - 1)("Descricao")) Then strValorDescricao = "" Else strValorDescricao = dtsSql.Rows(i - 1)("Descricao")
                ' The word "Semelhante" is removed from the operator description before the text
                ' is used in the slot's label, which reads "<Descricao> <operator>:".
                If IsDBNull(dtsSql.Rows(i - 1)("DescricaoOperador")) Then strDescricaoOperador = "" Else strDescricaoOperador = StrTran(dtsSql.Rows(i - 1)("DescricaoOperador"), "Semelhante", "", 0, 0)
                ' A missing ValorFiltro becomes "". The value is later placed in whichever box the
                ' slot shows and is passed to the lookup combo.
                If IsDBNull(dtsSql.Rows(i - 1)("ValorFiltro")) Then strValorFiltro = "" Else strValorFiltro = "" & CStr(dtsSql.Rows(i - 1)("ValorFiltro"))

                ' Box choice: Tipo 2 with a Campo that does not end in ")" uses the date box.
                ' Anything else uses the value box. Example: Tipo 2 with Campo "Data" goes to
                ' txtFiltroData1, while Tipo 2 with Campo "Year(Data)" goes to txtFiltroValor1.
                ' The box not chosen is cleared, so only one box carries the value.
                If i = 1 Then
                    If Val(dtsSql.Rows(i - 1)("Tipo")) = 2 And Not Right(dtsSql.Rows(i - 1)("Campo"), 1) = ")" Then
                        txtFiltroData1.Visible = True
                        txtFiltroData1.Text = strValorFiltro
                        txtFiltroValor1.Text = ""
                    Else
                        txtFiltroValor1.Visible = True
                        txtFiltroValor1.Text = strValorFiltro
                        txtFiltroData1.Text = ""
                    End If
                    LabelValor1.Visible = True
                    LabelValor1.Text = strValorDescricao & " " & strDescricaoOperador & ":"
                    ' Focus goes to the first value box even when slot 1 shows its date box
                    ' instead.
                    txtFiltroValor1.Focus()
                Else
                    ' Slots 2 to 6 repeat exactly the slot 1 rule, each with its own controls.
                    If i = 2 Then
                        If Val(dtsSql.Rows(i - 1)("Tipo")) = 2 And Not Right(dtsSql.Rows(i - 1)("Campo"), 1) = ")" Then
                            txtFiltroData2.Visible = True
                            txtFiltroData2.Text = strValorFiltro
                            txtFiltroValor2.Text = ""
                        Else
                            txtFiltroValor2.Visible = True
                            txtFiltroValor2.Text = strValorFiltro
                            txtFiltroData2.Text = ""
                        End If
                        LabelValor2.Visible = True
                        LabelValor2.Text = strValorDescricao & " " & strDescricaoOperador & ":"

                    Else
                        If i = 3 Then
                            If Val(dtsSql.Rows(i - 1)("Tipo")) = 2 And Not Right(dtsSql.Rows(i - 1)("Campo"), 1) = ")" Then
                                txtFiltroData3.Visible = True
                                txtFiltroData3.Text = strValorFiltro
                                txtFiltroValor3.Text = ""
                            Else
                                txtFiltroValor3.Visible = True
                                txtFiltroValor3.Text = strValorFiltro
                                txtFiltroData3.Text = ""
                            End If
                            LabelValor3.Visible = True
                            LabelValor3.Text = strValorDescricao & " " & strDescricaoOperador & ":"
                        Else
                            If i = 4 Then
                                If Val(dtsSql.Rows(i - 1)("Tipo")) = 2 And Not Right(dtsSql.Rows(i - 1)("Campo"), 1) = ")" Then
                                    txtFiltroData4.Visible = True
                                    txtFiltroData4.Text = strValorFiltro
                                    txtFiltroValor4.Text = ""
                                Else
                                    txtFiltroValor4.Visible = True
                                    txtFiltroValor4.Text = strValorFiltro
                                    txtFiltroData4.Text = ""
                                End If
                                LabelValor4.Visible = True
                                LabelValor4.Text = strValorDescricao & " " & strDescricaoOperador & ":"
                            Else
                                If i = 5 Then
                                    If Val(dtsSql.Rows(i - 1)("Tipo")) = 2 And Not Right(dtsSql.Rows(i - 1)("Campo"), 1) = ")" Then
                                        txtFiltroData5.Visible = True
                                        txtFiltroData5.Text = strValorFiltro
                                        txtFiltroValor5.Text = ""
                                    Else
                                        txtFiltroValor5.Visible = True
                                        txtFiltroValor5.Text = strValorFiltro
                                        txtFiltroData5.Text = ""
                                    End If
                                    LabelValor5.Visible = True
                                    LabelValor5.Text = strValorDescricao & " " & strDescricaoOperador & ":"
                                Else
                                    If i = 6 Then
                                        If Val(dtsSql.Rows(i - 1)("Tipo")) = 2 And Not Right(dtsSql.Rows(i - 1)("Campo"), 1) = ")" Then
                                            txtFiltroData6.Visible = True
                                            txtFiltroData6.Text = strValorFiltro
                                            txtFiltroValor6.Text = ""
                                        Else
                                            txtFiltroValor6.Visible = True
                                            txtFiltroValor6.Text = strValorFiltro
                                            txtFiltroData6.Text = ""
                                        End If
                                        LabelValor6.Visible = True
                                        LabelValor6.Text = strValorDescricao & " " & strDescricaoOperador & ":"
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

                'verifica se o campo tem pesquisa associada
                If Not IsDBNull(dtsSql.Rows(i - 1)("LookupSql")) Then CarregaComboCampoPesquisa(i, dtsSql.Rows(i - 1)("LookupSql"), Filtro, strValorFiltro, dtsSql.Rows(i - 1)("Contador"))
            End If
        Next

        ' After the For loop, i is one past the row count, so the search button is picked by the
        ' total number of rows, not only the "?" rows. Example: 2 rows leave i = 3, which shows
        ' Pesquisar3. 4 rows show Pesquisar4, 5 rows show Pesquisar5, and 6 or more show
        ' Pesquisar6.
        If i <= 4 Then
            Pesquisar3.Visible = True
        Else
            If i = 5 Then
                Pesquisar4.Visible = True
            Else
                If i = 6 Then
                    Pesquisar5.Visible = True
                Else
                    Pesquisar6.Visible = True
                End If
            End If
        End If
        Return imputFiltro
    End Function

    ''' <summary>
    ''' strBrao starts empty, so the print button opens rptRelatorioAnual.aspx under
    ''' ~/Condominios/relatorios/ every time.
    ''' </summary>
    Protected Sub btnImprimir_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles btnImprimir.Click
        Dim strBrao As String = ""
        If strBrao = "" Then strBrao = "rptRelatorioAnual.aspx"
        AbrePagina("~/Condominios/relatorios/" & strBrao)
    End Sub


    Protected Sub btnTabelasAuxiliares_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles btnTabelasAuxiliares.Click
        ' False means first entry: the table combo is rebuilt and the data panel is swapped for
        ' the auxiliary tables panel.
        CarregaEdicaoTabelasAuxiliares(False)
    End Sub

    Protected Sub lnkTabelaAuxiliarSair_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lnkTabelaAuxiliarSair.Click
        ' True also hides lblMsg. The data panel hidden on entry is shown again here.
        CancelarEdicao(True)
        pnlDados.Visible = True
    End Sub

    ''' <summary>
    ''' Leaves editing mode by hiding both editing panels and giving the toolbar back its
    ''' permission-based visibility. The message label is hidden only when the caller asks for it.
    ''' </summary>
    Private Sub CancelarEdicao(ByVal blnOcultarMgs As Boolean)
        pnlEdit.Visible = False
        pnlTabelasAuxiliares.Visible = False
        OcultarActivarBotoes(False)

        If blnOcultarMgs = True Then lblMsg.Visible = False
    End Sub

    ''' <summary>
    ''' With refrescar True, only the grid of the selected table is reloaded and the
    ''' code/description boxes are cleared. With False, the panels are switched, the table combo is
    ''' rebuilt (which selects OpcoesFiltros), the grid is loaded and the toolbar is hidden. In both
    ''' cases the shared block below sets every control's visibility from the selected table.
    ''' </summary>
    Private Sub CarregaEdicaoTabelasAuxiliares(ByVal refrescar As Boolean)
        If refrescar = True Then
            If cboTabela.SelectedValue = "OpcoesFiltros" Then
                CarregaGrelhaOpcoesFiltros()
            Else
                CarregaGrelhaTabelasAuxiliares()
            End If

            txtTabelaAuxiliarCodigo.Text = ""
            txtDescricaoTabelaAuxiliar.Text = ""
        Else
            pnlDados.Visible = False

            ' Carrega combos do painel
            CarregaCombosTabelasAuxiliares()

            If cboTabela.SelectedValue = "OpcoesFiltros" Then
                CarregaGrelhaOpcoesFiltros()
            Else
                CarregaGrelhaTabelasAuxiliares()
            End If

            OcultarActivarBotoes(True)
            pnlTabelasAuxiliares.Visible = True
        End If

        ' Only the filters table can create filters. The alter button stays hidden until a filter
        ' row is selected in grdDadosOpcoesFiltros_SelectedIndexChanged.
        btnTabelaAuxiliarNovoFiltro.Visible = cboTabela.SelectedValue = "OpcoesFiltros"
        btnTabelaAuxiliarAlterarFiltro.Visible = False

        ' Filters and Objectos have no code field; Objectos uses the Numero box instead. Filters
        ' are saved through their own buttons, so the generic save link is hidden for them.
        RotuloCodigoTabelaAuxiliar.Visible = (cboTabela.SelectedValue <> "OpcoesFiltros") And (cboTabela.SelectedValue <> "Objectos")
        txtTabelaAuxiliarCodigo.Visible = (cboTabela.SelectedValue <> "OpcoesFiltros") And (cboTabela.SelectedValue <> "Objectos")
        RotuloNumero.Visible = (cboTabela.SelectedValue = "Objectos")
        txtNumero.Visible = (cboTabela.SelectedValue = "Objectos")
        lnkTabelaAuxiliarGravar.Visible = (cboTabela.SelectedValue <> "OpcoesFiltros")
        RotuloOrdenacao.Visible = False
        cboCampo1Ordenacao.Visible = False
        ' The generic grid is not shown for CentroCusto or for filters. Filters use
        ' grdDadosOpcoesFiltros, and their line grid stays hidden until a filter is picked.
        grdDadosTabelasAuxiliares.Visible = (cboTabela.SelectedValue <> "CentroCusto") And (cboTabela.SelectedValue <> "OpcoesFiltros")
        grdDadosOpcoesFiltros.Visible = (cboTabela.SelectedValue = "OpcoesFiltros")
        grdDadosOpcoesFiltrosCampos.Visible = False
        ' New-record mode with blnVisivel False hides all the field-line editing controls. It also
        ' resets the value box to "?".
        OpcoesFiltrosCamposEdicao(False, False, 0)

        ' sisGrupos keeps whatever code label it already has. Every other table gets "Código:".
        If cboTabela.SelectedValue = "sisGrupos" Then
        Else
            RotuloCodigoTabelaAuxiliar.Text = "Código:"
        End If
    End Sub

    ''' <summary>
    ''' Makes sure that FixaImportacaoTabelas has a Moedas row (code 11) and an OpcoesFiltros row
    ''' (code 12) for the current option, inserting each one only when missing. It then binds
    ''' cboTabela with translated descriptions. The lookup passes "0" as its last argument and
    ''' compares the result with 0 to decide whether to insert.
    ''' </summary>
    Private Sub CarregaCombosTabelasAuxiliares()
        Dim intReg As Long
        Dim strNomeCampoTraduzido As String
        Dim strIdioma As String
        Dim strSql As String

        If LerCampoTabela("FixaImportacaoTabelas", "Opcao", "Opcao = " & intEsta_Opcao & " And CodigoTabela = 11 And Tabela = 'Moedas'", "0") = 0 Then
            strSql = "Insert into FixaImportacaoTabelas(Opcao, CodigoTabela, Tabela, Descricao) values( " & intEsta_Opcao & ", 11, 'Moedas', 'Moedas')"
            intReg = DAL.OLEDB.LigacaoFastOLEDB.FastExecNonQuery(strSql)
        End If
        If LerCampoTabela("FixaImportacaoTabelas", "Opcao", "Opcao = " & intEsta_Opcao & " And CodigoTabela = 12 And Tabela = 'OpcoesFiltros'", "0") = 0 Then
            strSql = "Insert into FixaImportacaoTabelas(Opcao, CodigoTabela, Tabela, Descricao) values( " & intEsta_Opcao & ", 12, 'OpcoesFiltros', 'Filtros')"
            intReg = DAL.OLEDB.LigacaoFastOLEDB.FastExecNonQuery(strSql)
        End If

        ' The language comes from the latest logUtilizadores row of the session employee.
        ' Appending "" turns a missing value into an empty string.
        strIdioma = DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("SELECT Idioma From logUtilizadores Where Contador = (SELECT Max(Contador) As Num FROM logUtilizadores WHERE logUtilizadores.NumeroEmpregado=" & HttpContext.Current.Session.Item("NumeroEmpregado") & ")") & ""
        ' The language is appended to the column name. For example, "EN" gives Descricao when
        ' DescricaoEN is null and DescricaoEN otherwise. An empty language reduces the expression
        ' to plain Descricao.
        strNomeCampoTraduzido = "Case When Descricao" & strIdioma & " Is Null Then Descricao Else Descricao" & strIdioma & " End"

        strSql = "SELECT Tabela, " & strNomeCampoTraduzido & " As Descricao FROM FixaImportacaoTabelas Where FixaImportacaoTabelas.Opcao=" & intEsta_Opcao
        ' Only these four table names can appear in the combo. The Moedas row inserted above is
        ' not among them.
        strSql += " And (FixaImportacaoTabelas.Tabela = 'CentroCusto' or FixaImportacaoTabelas.Tabela = 'VencimentosHora' Or FixaImportacaoTabelas.Tabela = 'Categorias'"
        strSql += " Or FixaImportacaoTabelas.Tabela = 'OpcoesFiltros')"
        cboTabela.DataValueField = "Tabela"
        cboTabela.DataTextField = "Descricao"
        cboTabela.DataSource = DAL.OLEDB.LigacaoFastOLEDB.FastExecReader(strSql & " Order By Descricao")
        cboTabela.DataBind()

        ' The combo always opens on the filters table, which is why the first load shows the
        ' filters grid.
        cboTabela.SelectedValue = "OpcoesFiltros"
    End Sub

    ''' <summary>
    ''' Of the possible selections, only Moedas builds a query here. For any other value strSql
    ''' stays "", and the grid is neither refilled nor rebound. Any error jumps to errotrap and is
    ''' shown in red in lblMsg.
    ''' </summary>
    Private Sub CarregaGrelhaTabelasAuxiliares()
        On Error GoTo errotrap
        Dim dtsTabelasAuxiliares, dtsTabelasAuxiliares2 As DataTable
        Dim objConn As New DAL.OLEDB.LigacaoOLEDB
        Dim strSql As String

        dtsTabelasAuxiliares = New DataTable
        dtsTabelasAuxiliares2 = New DataTable
        strSql = ""

        If cboTabela.SelectedValue = "Moedas" Then
            ' The aliases become the grid's column headers, and the first column holds the
            ' currency code.
            strSql = "Select Moedas.Moeda As Moeda, Moedas.Descricao As Descrição, Moedas.Simbolo, Moedas.MoedaDefault As Activa From Moedas Order By Moedas.Moeda"
        End If

        If strSql <> "" Then
            objConn.DataAdapter.SelectCommand.CommandText = strSql
            objConn.DataAdapter.Fill(dtsTabelasAuxiliares2)
            grdDadosTabelasAuxiliares.DataSource = dtsTabelasAuxiliares2
            grdDadosTabelasAuxiliares.DataBind()
        End If

        Exit Sub
errotrap:
        lblMsg.ForeColor = System.Drawing.Color.Red
        lblMsg.Text = "Erro: " & Err.Description
        lblMsg.Visible = True
    End Sub

    ''' <summary>
    ''' Deletes the clicked row when the user has permissoes.Apagar. The key is the first value of
    ''' the row. The WHERE clause always targets the CentroCusto column of the table selected in
    ''' cboTabela. Quotes are doubled so the value stays inside the literal. An empty key deletes
    ''' nothing.
    ''' </summary>
    Protected Sub grdDadosTabelasAuxiliares_RowDeleting(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewDeleteEventArgs) Handles grdDadosTabelasAuxiliares.RowDeleting
        Try
            lblMsg.Visible = False

            If permissoes.Apagar = True Then
                Dim strCampoCodigo As String
                Dim strCodigoAApagar As String = e.Values(0)
                Dim strSql As String
                Dim strTabela As String = cboTabela.SelectedValue

                strCampoCodigo = "CentroCusto"

                strSql = "CentroCusto='" & strCodigoAApagar.Replace("'", "''") & "'"

                If strCodigoAApagar <> "" Then
                    lblAccao.Text = ""
                    DAL.OLEDB.LigacaoFastOLEDB.FastExecNonQuery("Delete From " & strTabela & " WHERE " & strSql)
                    ' The grid is reloaded so the deleted row disappears. This reload only rebinds
                    ' when Moedas is selected.
                    CarregaGrelhaTabelasAuxiliares()
                End If
            Else
                lblMsg.ForeColor = System.Drawing.Color.Blue
                lblMsg.Text = "Aviso: Não tem permissão para eliminar dados."
                lblMsg.Visible = True
            End If
        Catch ex As Exception
            lblMsg.ForeColor = System.Drawing.Color.Red
            lblMsg.Text = "Erro: " & ex.Message
            lblMsg.Visible = True
        End Try
    End Sub

    ''' <summary>
    ''' Needs permissoes.Alterar. The code is taken from the selected row's second cell. Empty
    ''' GridView cells render as &amp;nbsp;, which is stripped first. For tables other than Moedas,
    ''' the description is then read by matching CentroCusto to that code.
    ''' </summary>
    Protected Sub grdDadosTabelasAuxiliares_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDadosTabelasAuxiliares.SelectedIndexChanged
        lblMsg.Visible = False

        If permissoes.Alterar = True Then
            If grdDadosTabelasAuxiliares.SelectedIndex > -1 Then
                txtTabelaAuxiliarCodigo.Text = grdDadosTabelasAuxiliares.SelectedRow.Cells.Item(1).Text.Replace("&nbsp;", "")

                Dim strCampoCodigo, strSql As String
                Dim strTabela As String = cboTabela.SelectedValue

                strCampoCodigo = "CentroCusto"

                strSql = "CentroCusto='" & txtTabelaAuxiliarCodigo.Text.Replace("'", "''") & "'"
                If strTabela = "Moedas" Then
                End If

                If strTabela <> "Moedas" Then txtDescricaoTabelaAuxiliar.Text = LerCampoTabela(strTabela, "Descricao", strSql, "")
            End If
        Else
            lblMsg.ForeColor = System.Drawing.Color.Blue
            lblMsg.Text = "Aviso: Não tem permissão para alterar dados."
            lblMsg.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' True hides the whole toolbar while an editing panel is open. False restores it: insert and
    ''' auxiliary-table buttons follow permissoes.Inserir, and print is always shown.
    ''' </summary>
    Private Sub OcultarActivarBotoes(ByVal blnOcultar As Boolean)
        If blnOcultar = True Then
            lnkInserir.Visible = False
            btnTabelasAuxiliares.Visible = False
            btnImprimir.Visible = False
        Else
            lnkInserir.Visible = permissoes.Inserir
            btnTabelasAuxiliares.Visible = permissoes.Inserir
            btnImprimir.Visible = True
        End If
    End Sub


    'OpcoesFiltros*******
    Private Sub CarregaGrelhaOpcoesFiltros()
        ' Lists only the shared filters of the current option (NumeroEmpregado 0 or null), with
        ' Web shown as Activo, so employees' personal filters never appear here. Errors go to
        ' errotrap and show in red.
        On Error GoTo errotrap
        Dim dtsTabelasAuxiliares, dtsTabelasAuxiliares2 As DataTable
        Dim objConn As New DAL.OLEDB.LigacaoOLEDB

        dtsTabelasAuxiliares = New DataTable
        dtsTabelasAuxiliares2 = New DataTable

        Dim strCondicao As String = ""
        Dim strSql As String = "SELECT OpcoesFiltros.Filtro, OpcoesFiltros.Descricao, Web As Activo"
        strSql += " FROM OpcoesFiltros"
        strSql += " WHERE (OpcoesFiltros.NumeroEmpregado = 0 Or OpcoesFiltros.NumeroEmpregado Is Null) And OpcoesFiltros.Opcao = " & intEsta_Opcao & strCondicao
        strSql += " Order By OpcoesFiltros.Filtro"

        objConn.DataAdapter.SelectCommand.CommandText = strSql
        objConn.DataAdapter.Fill(dtsTabelasAuxiliares2)
        grdDadosOpcoesFiltros.DataSource = dtsTabelasAuxiliares2
        grdDadosOpcoesFiltros.DataBind()

        Exit Sub
errotrap:
        lblMsg.ForeColor = System.Drawing.Color.Red
        lblMsg.Text = "Erro: " & Err.Description
        lblMsg.Visible = True
    End Sub

    ''' <summary>
    ''' Uses permissoesTabelasAuxiliares, not the page's general permissoes. The filter number is
    ''' the second value of the deleted row, and 0 deletes nothing.
    ''' </summary>
    Protected Sub grdDadosOpcoesFiltros_RowDeleting(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewDeleteEventArgs) Handles grdDadosOpcoesFiltros.RowDeleting
        Try
            If permissoesTabelasAuxiliares.Apagar = True Then
                Dim intFiltro As Integer = e.Values(1)

                If intFiltro <> 0 Then
                    lblAccao.Text = ""

                    ' Defaults and condition lines are deleted before the filter itself, so no
                    ' child rows remain that point at a filter number that no longer exists.
                    Dim strSql As String = "Delete From OpcoesFiltrosDefault Where OpcoesFiltrosDefault.Filtro=" & intFiltro
                    DAL.OLEDB.LigacaoFastOLEDB.FastExecNonQuery(strSql)
                    strSql = "Delete From OpcoesFiltrosLinhas Where OpcoesFiltrosLinhas.Filtro=" & intFiltro
                    DAL.OLEDB.LigacaoFastOLEDB.FastExecNonQuery(strSql)
                    strSql = "Delete From OpcoesFiltros Where OpcoesFiltros.Filtro=" & intFiltro
                    DAL.OLEDB.LigacaoFastOLEDB.FastExecNonQuery(strSql)

                    ' The line editor is hidden again and the filter grid is reloaded without the
                    ' deleted filter.
                    OpcoesFiltrosCamposEdicao(True, False, 0)
                    CarregaGrelhaOpcoesFiltros()
                End If
            Else
                lblMsg.ForeColor = System.Drawing.Color.Blue
                lblMsg.Text = "Aviso: Não tem permissão para eliminar dados."
                lblMsg.Visible = True
            End If
        Catch ex As Exception
            lblMsg.ForeColor = System.Drawing.Color.Red
            lblMsg.Text = "Erro: " & ex.Message
            lblMsg.Visible = True
        End Try
    End Sub

    ''' <summary>
    ''' Needs permissoesTabelasAuxiliares.Alterar. The filter number is read from the second-to-last
    ''' grid column, and Val turns an empty cell into 0. The code and description boxes are filled
    ''' and the line editor opens in new-line mode. Then the ordering, field, condition and operator
    ''' combos load, followed by the grid of this filter's lines.
    ''' </summary>
    Protected Sub grdDadosOpcoesFiltros_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdDadosOpcoesFiltros.SelectedIndexChanged
        Dim intFiltro As Integer
        Dim strDescricaoFil As String = ""

        If permissoesTabelasAuxiliares.Alterar = True Then
            If grdDadosOpcoesFiltros.SelectedIndex > -1 Then
                btnTabelaAuxiliarAlterarFiltro.Visible = True
                intFiltro = Val(grdDadosOpcoesFiltros.SelectedRow.Cells.Item(grdDadosOpcoesFiltros.Columns.Count - 2).Text.Replace("&nbsp;", ""))
                txtTabelaAuxiliarCodigo.Text = intFiltro
                txtDescricaoTabelaAuxiliar.Text = LerCampoTabela("OpcoesFiltros", "Descricao", "Opcao=" & intEsta_Opcao & " And Filtro=" & intFiltro, "")

                RotuloOrdenacao.Visible = True
                cboCampo1Ordenacao.Visible = True
                OpcoesFiltrosCamposEdicao(True, True, intFiltro)

                CarregaCombosCamposOrdenacao()
                CarregaCombosCamposOpcoesFiltros(intEsta_Opcao)
                CarregaCombosCondicao()
                CarregaCombosOperadores()
                CarregaGrelhaOpcoesFiltrosCampos(intFiltro)
            End If
        Else
            lblMsg.ForeColor = System.Drawing.Color.Blue
            lblMsg.Text = "Aviso: Não tem permissão para alterar dados."
            lblMsg.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Switches the filter line editor between new-line and edit-line mode. In new-line mode, every
    ''' control follows blnVisivel and the add button replaces the alter button. For a nonzero
    ''' filter, the counter gets the next free Contador of that filter's lines in the current
    ''' option. In edit mode, the field, operator and condition combos are always hidden and only
    ''' the alter button follows blnVisivel. The line grid visibility and the value text are left as
    ''' they are.
    ''' </summary>
    Protected Sub OpcoesFiltrosCamposEdicao(ByVal blnNovoRegisto As Boolean, ByVal blnVisivel As Boolean, ByVal intFiltro As Integer)
        If blnNovoRegisto = True Then
            RotuloContador.Visible = blnVisivel
            txtContador.Visible = blnVisivel
            txtParenteses1.Visible = blnVisivel
            If intFiltro <> 0 Then txtContador.Text = ProximoNumero("Contador", "OpcoesFiltrosLinhas", 1, "OpcoesFiltrosLinhas.Filtro=" & intFiltro & " And OpcoesFiltrosLinhas.Opcao=" & intEsta_Opcao, 0, 1)
            RotulocboCamposOpcoesFiltros.Visible = blnVisivel
            cboCamposOpcoesFiltros.Visible = blnVisivel
            RotuloOperador.Visible = blnVisivel
            cboOperadores.Visible = blnVisivel
            RotuloValorOpcoesFiltros.Visible = blnVisivel
            txtValorOpcoesFiltros.Visible = blnVisivel
            ' "?" is the value that imputFiltro treats as "ask the user", so a new line defaults
            ' to a prompted condition.
            txtValorOpcoesFiltros.Text = "?"
            txtParenteses2.Visible = blnVisivel
            RotuloCondicao.Visible = blnVisivel
            cboCondicao.Visible = blnVisivel
            btnNovoCampo.Visible = blnVisivel
            btnAlterarCampo.Visible = False
            grdDadosOpcoesFiltrosCampos.Visible = blnVisivel
        Else
            RotuloContador.Visible = blnVisivel
            txtContador.Visible = blnVisivel
            txtParenteses1.Visible = blnVisivel
            RotulocboCamposOpcoesFiltros.Visible = False
            cboCamposOpcoesFiltros.Visible = False
            RotuloOperador.Visible = False
            cboOperadores.Visible = False
            RotuloValorOpcoesFiltros.Visible = blnVisivel
            txtValorOpcoesFiltros.Visible = blnVisivel
            txtParenteses2.Visible = blnVisivel
            RotuloCondicao.Visible = False
            cboCondicao.Visible = False
            btnNovoCampo.Visible = False
            btnAlterarCampo.Visible = blnVisivel
        End If
    End Sub

End Class
