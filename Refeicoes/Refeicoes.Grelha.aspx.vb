Partial Class Refeicoes
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim intLinhasPagina As Integer

        ' The login is loaded and handed to both permission objects before any VerificaPermissao
        ' call, so every check below runs against the same login.
        login.getLogin("")
        permissoes.Login = login
        permissoesTabelasAuxiliares.Login = login
        ' The results of these two checks are discarded; the code below reads permissoes.Executar,
        ' Alterar, Pessoal and NotPessoal instead.
        permissoes.VerificaPermissao(40, "")
        permissoesTabelasAuxiliares.VerificaPermissao(63, "")
        ' Each export button stays visible only when the matching "Ler" check returns True.
        btnExcel.Visible = permissoes.VerificaPermissao(100, "Ler")
        btnWord.Visible = permissoes.VerificaPermissao(102, "Ler")

        ' Concatenating "" turns a Null ImprimirLogo into an empty string, which Val reads as 0.
        ' So Null, 1 or 2 leave the print button unchanged, while 3 or more make its client click
        ' set the form target to _blank, and the print postback then opens in a new window.
        If Val(LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select sisConfiguracaoGeral.ImprimirLogo From sisConfiguracaoGeral Where sisConfiguracaoGeral.Codigo=1") & "") >= 3 Then
            btnImprimir.OnClientClick = "target='_blank'"
        End If

        ' Hidden at the start of every request; any step below that needs the message shows it
        ' again.
        lblMsg.Visible = False

        If Not Page.IsPostBack Then

            ' Without Executar the page only shows the blue warning and never binds grdDados.
            If permissoes.Executar = True Then

                Dim intFiltro As Integer = 0

                ' The edit request is recorded only when the user may alter and the query string
                ' has acc=e; lblAccao then holds the three query values joined as
                ' Empregado;Ano;SaldoInicial.
                If permissoes.Alterar AndAlso Request("acc") = "e" Then
                    lblAccao.Text = Request("EmpregadoEdicao") & ";" & Request("AnoEdicao") & ";" & Request("SaldoInicialEdicao")
                End If

                ' Both branches pass 0, so intFiltro is 0 whatever EmpregadoEdicao holds, and the
                ' page-size lookup below always uses filter 0.
                If Val(Request("EmpregadoEdicao")) = 0 Then
                    intFiltro = 0
                    CarregaCombosFiltros(intFiltro)
                Else
                    CarregaCombosFiltros(intFiltro)
                End If

                ' The user's own page size comes from OpcoesFiltrosLinhasValores for filter 0 and
                ' the session employee, with "0" when no row exists. That 0 falls through to the
                ' menu default for option 412, and to 20 when that row is missing too: no user row
                ' and no menu row gives 20.
                intLinhasPagina = LordaVex.FuncoesWeb.LerCampoTabela("OpcoesFiltrosLinhasValores", "LinhasPagina", "OpcoesFiltrosLinhasValores.Filtro = " & intFiltro & " And OpcoesFiltrosLinhasValores.NumeroEmpregado=" & System.Web.HttpContext.Current.Session("NumeroEmpregado"), "0")

                If intLinhasPagina = 0 Then
                    intLinhasPagina = LordaVex.FuncoesWeb.LerCampoTabela("FixaOpcoesMenus", "LinhasPagina", "OpcaoMenu=412", "20")
                End If
                txtLinhasPagina.Text = CStr(intLinhasPagina)
                ' PageSize is set before the first bind so the first page already uses it.
                grdDados.PageSize = intLinhasPagina

                ' A missing or non-numeric EmpregadoEdicao gives Val 0, so the grid then uses the
                ' access scope plus the text filter instead of a single employee.
                Me.CarregaGrelha(Val(Request("EmpregadoEdicao")), Request("AnoEdicao"), False)
            Else

                lblMsg.ForeColor = Drawing.Color.Blue
                lblMsg.Text = "Aviso: Não tem permissão para executar esta opção."
                lblMsg.Visible = True

            End If

        End If

    End Sub

    ''' <summary>
    ''' Builds the meal-record query, narrows it to the user's access scope, appends the text filter
    ''' when no employee is given, binds the result to grdDados and hands the final SQL to the
    ''' report helpers. Any failure is caught and shown in red in lblMsg, and the report helpers are
    ''' then not called.
    ''' </summary>
    Private Sub CarregaGrelha(ByVal lngNumeroEmpregado As Long, ByVal intAno As Integer, ByVal blnPesquisar As Boolean)
        Dim objCmd As System.Data.OleDb.OleDbCommand
        Dim objConn As System.Data.OleDb.OleDbConnection
        Dim objDtAdapt As New LordaVex.DAL.OLEDB.LigacaoOLEDB
        Dim objDTSel As New DataTable
        Dim TabCentroCusto As New DataTable

        Dim strSqlSelect As String
        Dim strMsgFiltro As String = ""
        Dim strSQLOriginal As String
        Dim strSqlSelectExport As String
        Dim strSqlSelectExportHeader As String = ""
        Dim strColor As String
        Dim strEndColor As String

        strColor = "<FONT style=""BACKGROUND-COLOR: #330099"" color=""#ffffff"">"
        strEndColor = "</FONT>"

        Try

            Dim campoCodigoReporte As String
            Dim campoCentroCusto As String
            Dim campoCodpost As String
            Dim CampoTipoCliente As String
            Dim ClienteAnulado As String
            Const quote As String = "'"

            ClienteAnulado = ""
            CampoTipoCliente = ""
            ' PermissoesPorCC is not declared in this method and is set again on each load; it is
            ' True only when the user has at least one row in PessoalCentrosCusto (the "" default
            ' means none) and is not a Pessoal user.
            PermissoesPorCC = Not (LordaVex.FuncoesWeb.LerCampoTabela("PessoalCentrosCusto", "CentroCusto", "NumeroEmpregado=" & login.NumeroEmpregado, "") = "") And Not permissoes.Pessoal

            campoCodigoReporte = "'"
            ' Builds "code-description" for the cost centre; when Pessoal.CentroCusto is Null the
            ' CASE has no ELSE, so the whole column comes out Null.
            campoCentroCusto = " Pessoal.CentroCusto + Case When Not Pessoal.CentroCusto Is Null Then '-' + (Select Descricao From CentroCusto Where CentroCusto= Pessoal.CentroCusto ) End As CentroCusto,"

            ' Situacao tests Efectuada before Anulada, so a record flagged both ways shows
            ' 'Efectuada' and one with neither shows 'Marcada'. PessoalIefp and the course tables
            ' are outer-joined so records without a course still appear, while the inner joins
            ' drop records whose employee, meal type or meal has no match.
            strSqlSelect = "SELECT RefeicoesUtente.NumeroEmpregado As Utente, Pessoal.Nome," & campoCentroCusto & " dbo.DiaSemana(datePart(dw,RefeicoesUtente.DataHora)) As DiaRegisto, RefeicoesUtente.DataHora, dbo.DiaSemana(datePart(dw,RefeicoesUtente.Data)) As DiaRefeicao, RefeicoesUtente.Data, Refeicoes.Descricao As DescRefeicao, Case When RefeicoesUtente.Efectuada<>0 Then 'Efectuada' Else Case When RefeicoesUtente.Anulada<>0 Then 'Anulada' Else 'Marcada' End End As Situacao, FixaTipoRefeicao.Descricao As DescTipoRefeicao, RefeicoesUtente.TipoRefeicao " &
                            "FROM Refeicoes INNER JOIN (Pessoal INNER JOIN (FixaTipoRefeicao INNER JOIN (Cursos RIGHT JOIN (CursosAccoes RIGHT JOIN (RefeicoesUtente LEFT JOIN PessoalIefp ON RefeicoesUtente.NumeroEmpregado = PessoalIefp.NumeroEmpregado) ON (CursosAccoes.Accao = PessoalIefp.Accao) AND (CursosAccoes.Curso = PessoalIefp.Curso)) ON Cursos.Curso = CursosAccoes.Curso) ON FixaTipoRefeicao.TipoRefeicao = RefeicoesUtente.TipoRefeicao) ON Pessoal.NumeroEmpregado = RefeicoesUtente.NumeroEmpregado) ON Refeicoes.Refeicao = RefeicoesUtente.Refeicao"

            strSqlSelectExport = strSqlSelect
            ' Scope order: an explicit employee wins for non-Pessoal users; Pessoal users see only
            ' their own records; cost-centre managers see their centres; everyone else gets WHERE
            ' 1=1, so the filter below can always be appended with And.
            If lngNumeroEmpregado <> 0 AndAlso Not permissoes.Pessoal Then
                strSqlSelect &= " WHERE RefeicoesUtente.NumeroEmpregado=" & lngNumeroEmpregado
                strSqlSelectExport &= " WHERE RefeicoesUtente.NumeroEmpregado=" & lngNumeroEmpregado
            ElseIf permissoes.Pessoal Then
                strSqlSelect &= " WHERE RefeicoesUtente.NumeroEmpregado=" & login.NumeroEmpregado
                strSqlSelectExport &= " WHERE RefeicoesUtente.NumeroEmpregado=" & login.NumeroEmpregado
            ElseIf PermissoesPorCC Then

                ' For manager 7 with NotPessoal False this adds "Pessoal.CentroCusto In (centres
                ' of 7) Or Pessoal.NumeroEmpregado = 7"; with NotPessoal True the user's own
                ' records appear only through their centre.
                strSqlSelect &= (" WHERE (Pessoal.CentroCusto In (Select PessoalCentrosCusto.CentroCusto From PessoalCentrosCusto Where PessoalCentrosCusto.NumeroEmpregado =" & login.NumeroEmpregado & ")" & IIf(permissoes.NotPessoal, "", " Or Pessoal.NumeroEmpregado = " & login.NumeroEmpregado) & ")")
                strSqlSelectExport &= (" WHERE (Pessoal.CentroCusto In (Select PessoalCentrosCusto.CentroCusto From PessoalCentrosCusto Where PessoalCentrosCusto.NumeroEmpregado =" & login.NumeroEmpregado & ")" & IIf(permissoes.NotPessoal, "", " Or Pessoal.NumeroEmpregado = " & login.NumeroEmpregado) & ")")
            Else
                strSqlSelect &= " WHERE 1=1"
                strSqlSelectExport &= " WHERE 1=1"
            End If

            ' The text filter applies only to the listing without an employee. strSqlFiltro is not
            ' declared here and is cleared only in this branch, so with an employee its current
            ' value is still appended below.
            If lngNumeroEmpregado = 0 Then

                strSqlFiltro = ""
                If txtFiltro.Text <> "" Then
                    ' Slot 0 stays Nothing; slots 1 to 6 line up with the six value boxes.
                    Dim StrValoresFiltro(6) As String

                    StrValoresFiltro(1) = txtFiltroValor1.Text
                    StrValoresFiltro(2) = txtFiltroValor2.Text
                    StrValoresFiltro(3) = txtFiltroValor3.Text
                    StrValoresFiltro(4) = txtFiltroValor4.Text
                    StrValoresFiltro(5) = txtFiltroValor5.Text
                    StrValoresFiltro(6) = txtFiltroValor6.Text

                    ' Obtem o filtro
                    strSqlFiltro = LordaVex.FuncoesWeb.CriaFiltro(txtFiltro.Text, StrValoresFiltro, "", "")

                    If strSqlFiltro <> "" Then
                        ' Pessoal, RefeicoesUtente and PessoalIefp all have a NumeroEmpregado
                        ' column, so a bare name from the filter would be ambiguous; only
                        ' occurrences with a space on each side are rewritten.
                        strSqlFiltro = LordaVex.FuncoesWeb.StrTran(strSqlFiltro, " NumeroEmpregado ", " RefeicoesUtente.NumeroEmpregado ", 0, 0)
                        ' Only when the connection string contains lowercase "sqloledb" (InStr
                        ' compares case-sensitively by default) are the filter's dates put between
                        ' quotes by DatasEntreAspas.
                        If InStr(LordaVex.FuncoesWeb.LerWebConfig("ConnStr"), "sqloledb") <> 0 Then
                            strSqlFiltro = LordaVex.FuncoesWeb.DatasEntreAspas(strSqlFiltro)
                        End If
                    End If
                End If

            End If

            ' The filter is wrapped in parentheses so an Or inside it cannot widen the scope
            ' condition.
            If strSqlFiltro <> "" Then strSqlSelect &= " And (" & strSqlFiltro & ")"

            ' Records group by course and action first; in SQL Server, rows with a Null course and
            ' action (no PessoalIefp row) sort before the others.
            strSqlSelect &= " Order By PessoalIefp.Curso, PessoalIefp.Accao, RefeicoesUtente.NumeroEmpregado, RefeicoesUtente.Data"

            strSQLOriginal = strSqlSelect

            ' From here the screen query, strSQLOriginal and the export query are the same text,
            ' scope, filter and order included.
            strSqlSelectExport = strSqlSelect


            ' Only the command text of the adapter's SelectCommand is set; Fill opens and closes
            ' the connection itself when it finds it closed.
            objDtAdapt.DataAdapter.SelectCommand.CommandText = strSqlSelect
            objDtAdapt.DataAdapter.Fill(objDTSel)

            ' The whole result is bound; the GridView pages it in memory using PageSize and the
            ' PageIndex set by the paging handler.
            grdDados.DataSource = objDTSel
            grdDados.DataBind()

            ' An empty result is reported in blue as information, not as an error.
            If objDTSel.Rows.Count = 0 Then
                lblMsg.ForeColor = Drawing.Color.Blue
                lblMsg.Text = "Não existem registos para o filtro indicado"
                lblMsg.Visible = True
            Else
                lblMsg.Visible = False
            End If

            LordaVex.Relatorios.DefinirSQL(strSqlSelectExport)
            LordaVex.Relatorios.DefinirTitulo("Refeições")
            LordaVex.Relatorios.DefinirSQLExportacaoHeader(strSqlSelectExportHeader)
            LordaVex.Relatorios.DefinirSQLExportacao(strSQLOriginal)

        Catch ex As Exception
            lblMsg.ForeColor = Drawing.Color.Red
            lblMsg.Text = "Erro: " & ex.Message
            lblMsg.Visible = True
        End Try

    End Sub

    ''' <summary>
    ''' Fills the lower grid of the edit panel with today's non-effected records of the meal type
    ''' chosen in cboTipoRefeicao. Callers pass lblMarcacoes = "1": True builds the marking query,
    ''' False adds the ProximaRefeicao subquery for the effect screen. Both queries return the same
    ''' nine columns in the same order.
    ''' </summary>
    Private Sub CarregaGrelhaRefeicoesUtente(ByVal blnMarcacaoRefeicoes As Boolean)
        Dim objDtAdapt As New LordaVex.DAL.OLEDB.LigacaoOLEDB
        Dim objDTSel As New DataTable
        Dim TabCentroCusto As New DataTable

        Dim strSqlInterval As String = ""
        Dim strWhere As String = ""
        Dim strSqlSelect As String
        Dim dataProximaRefeicao As DateTime
        Dim dataFimProximaRefeicao As DateTime
        Dim dataInicioProximaRefeicao As DateTime
        Dim strDataHora As String

        Dim strColor As String
        Dim strEndColor As String

        strColor = "<FONT style=""BACKGROUND-COLOR: #330099"" color=""#ffffff"">"
        strEndColor = "</FONT>"

        Dim StrValoresFiltro(6) As String
        Dim strSqlProximaRefeicao As String = ""

        Try

            Dim campoCodigoReporte As String
            Dim campoCentroCusto As String
            Dim campoCodpost As String
            Dim CampoTipoCliente As String
            Dim ClienteAnulado As String
            Const quote As String = "'"

            ' Falls back to Now when the configuration row has no value.
            dataProximaRefeicao = LordaVex.FuncoesWeb.LerCampoTabela("SisConfiguracaoGeral", "DataProximaRefeicao", "Codigo=1", Now)
            ClienteAnulado = ""
            CampoTipoCliente = ""
            PermissoesPorCC = Not (LordaVex.FuncoesWeb.LerCampoTabela("PessoalCentrosCusto", "CentroCusto", "NumeroEmpregado=" & login.NumeroEmpregado, "") = "") And Not permissoes.Pessoal

            campoCodigoReporte = "'"
            campoCentroCusto = " Pessoal.CentroCusto + Case When Not Pessoal.CentroCusto Is Null Then '-' + (Select Descricao From CentroCusto Where CentroCusto= Pessoal.CentroCusto ) End As CentroCusto,"


            ' In marking mode both bounds are Now and formatting drops the time, so the range
            ' reduces to Data equal to today's date.
            If blnMarcacaoRefeicoes Then

                dataFimProximaRefeicao = Now
                dataInicioProximaRefeicao = dataFimProximaRefeicao

                ' ProximaRefeicao is a Null placeholder here so the column list matches the effect
                ' query.
                strSqlSelect = "SELECT RefeicoesUtente.NumeroEmpregado, Pessoal.Nome, RefeicoesUtente.TipoRefeicao, RefeicoesUtente.Refeicao, Null As ProximaRefeicao, Refeicoes.Descricao As DescRefeicao, RefeicoesUtente.Data, RefeicoesUtente.DataHora, RefeicoesUtente.Anulada" &
                            " FROM Refeicoes RIGHT JOIN (Pessoal INNER JOIN (FixaTipoRefeicao INNER JOIN RefeicoesUtente ON FixaTipoRefeicao.TipoRefeicao = RefeicoesUtente.TipoRefeicao) ON Pessoal.NumeroEmpregado = RefeicoesUtente.NumeroEmpregado) ON Refeicoes.Refeicao = RefeicoesUtente.Refeicao" &
                            " WHERE RefeicoesUtente.NumeroEmpregado<>0"

                strSqlSelect &= " AND RefeicoesUtente.Data>='" & Format(dataInicioProximaRefeicao, "yyyy-MM-dd") & "' AND RefeicoesUtente.Data<='" & Format(dataFimProximaRefeicao, "yyyy-MM-dd") & "'"
                ' Val turns an empty type selection into 0, so the query then matches only records
                ' of type 0.
                strSqlSelect &= " AND RefeicoesUtente.Efectuada=0 AND RefeicoesUtente.TipoRefeicao=" & Val(cboTipoRefeicao.SelectedValue)

                strSqlSelect &= " ORDER BY RefeicoesUtente.DataHora DESC, RefeicoesUtente.Data DESC"

            Else

                dataFimProximaRefeicao = dataProximaRefeicao
                dataInicioProximaRefeicao = dataFimProximaRefeicao

                ' This subquery is not tied to the outer row: it takes the first description found
                ' for any record dated on the configured DataProximaRefeicao, so every row shows
                ' the same value.
                strSqlProximaRefeicao = "(SELECT Top 1 Refeicoes.Descricao"
                strSqlProximaRefeicao &= " FROM Refeicoes INNER JOIN RefeicoesUtente ON Refeicoes.Refeicao = RefeicoesUtente.Refeicao"
                strSqlProximaRefeicao &= " WHERE RefeicoesUtente.Data=(select sisConfiguracaoGeral.DataProximaRefeicao From SisConfiguracaoGeral)) As ProximaRefeicao"

                ' Effect mode lists only today's records that are not yet effected, for the
                ' selected type, newest registration first.
                strSqlSelect = "SELECT RefeicoesUtente.NumeroEmpregado, Pessoal.Nome, RefeicoesUtente.TipoRefeicao, RefeicoesUtente.Refeicao, " & strSqlProximaRefeicao & _
                ", Refeicoes.Descricao As DescRefeicao, RefeicoesUtente.Data, RefeicoesUtente.DataHora, RefeicoesUtente.Anulada FROM Refeicoes RIGHT JOIN (Pessoal INNER JOIN (FixaTipoRefeicao INNER JOIN RefeicoesUtente ON FixaTipoRefeicao.TipoRefeicao = RefeicoesUtente.TipoRefeicao) ON Pessoal.NumeroEmpregado = RefeicoesUtente.NumeroEmpregado) ON Refeicoes.Refeicao = RefeicoesUtente.Refeicao" & _
                " WHERE ((RefeicoesUtente.Data='" & Format(Now, "yyyy-MM-dd") & "') AND ((RefeicoesUtente.Efectuada)=0) AND RefeicoesUtente.TipoRefeicao=" & Val(cboTipoRefeicao.SelectedValue) & ")"

                strSqlSelect &= " Order By RefeicoesUtente.DataHora DESC"
            End If

            objDtAdapt.DataAdapter.SelectCommand.CommandText = strSqlSelect
            objDtAdapt.DataAdapter.Fill(objDTSel)

            grdDadosRefeicoesUtente.DataSource = objDTSel
            grdDadosRefeicoesUtente.DataBind()

        Catch ex As Exception
            ' Errors are shown in red instead of being raised, and the edit panel stays open.
            lblMsg.ForeColor = Drawing.Color.Red
            lblMsg.Text = "Erro: " & ex.Message
            lblMsg.Visible = True
        End Try

    End Sub

    Protected Sub Pesquisar_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles Pesquisar.Click
        ' Employee 0 makes CarregaGrelha rebuild the text filter from the filter boxes.
        Me.CarregaGrelha(0, 0, True)
    End Sub

    Protected Sub grdDados_PageIndexChanging(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewPageEventArgs) Handles grdDados.PageIndexChanging
        ' The new index must be set before rebinding; the data is queried again because the
        ' DataTable is not kept between requests, and employee 0 means the filtered listing is the
        ' one rebuilt.
        grdDados.PageIndex = e.NewPageIndex
        CarregaGrelha(0, 0, False)
    End Sub

    Protected Sub btnTabelasAuxiliares_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles btnTabelasAuxiliares.Click
        ' False opens the panel from scratch, hiding grdDados and loading the combos.
        CarregaEdicaoTabelasAuxiliares(False)
    End Sub

    ' Sair de tabelas auxiliares
    Protected Sub lnkTabelaAuxiliarSair_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lnkTabelaAuxiliarSair.Click
        CancelarEdicao()
        ' grdDados is shown again because opening the auxiliary tables hid it.
        grdDados.Visible = True
    End Sub

    ''' <summary>
    ''' Closes both panels and restores the button and filter-field states; shared by the cancel
    ''' link and the auxiliary-table exit.
    ''' </summary>
    Private Sub CancelarEdicao()
        pnlEditRefeicao.Visible = False
        pnlTabelasAuxiliares.Visible = False
        OcultarActivarBotoes(False)
        OpcoesFiltrosCamposEdicao(True, False, 0)
    End Sub

    ''' <summary>
    ''' Opens the edit panel in marking or effect mode. lblMarcacoes keeps the mode for later
    ''' postbacks ("1" marking, "" effect), since a Label's text is kept in view state. The
    ''' meal-type combo is loaded first because the meal combo and the grid both read its
    ''' SelectedValue.
    ''' </summary>
    Private Sub CarregaEdicao(ByVal blnMarcacaoRefeicoes As Boolean, ByVal blnEfectuarRefeicoes As Boolean)
        pnlEditRefeicao.Visible = True
        If blnMarcacaoRefeicoes Then
            txtData.Text = Format(Now, "dd-MM-yyyy")
            RotuloRefeicoes.Text = "Marcação de Refeições"
            RotuloRefeicao.Text = "Refeição:"

            RotuloProximaRefeicao.Visible = False
            cboProximaRefeicao.Visible = False

            RotuloDataProximaRefeicao.Visible = False
            txtDataProximaRefeicao.Visible = False
            lblMarcacoes.Text = "1"
        Else
            txtData.Text = Format(Now, "dd-MM-yyyy")
            RotuloRefeicoes.Text = "Efectuar Refeições"
            RotuloRefeicao.Text = "Refeição p/ hoje:"

            RotuloProximaRefeicao.Visible = True
            cboProximaRefeicao.Visible = True

            RotuloDataProximaRefeicao.Visible = True
            txtDataProximaRefeicao.Visible = True
            lblMarcacoes.Text = ""
        End If
        CarregaComboTipoRefeicao(blnMarcacaoRefeicoes)
        ' Sorts employees by the column named in lblIndex; 0 means no preselected employee, except
        ' for Pessoal users.
        CarregaComboUtente(lblIndex.Text, 0)
        CarregaComboRefeicao()
        CarregaGrelhaRefeicoesUtente(blnMarcacaoRefeicoes)
    End Sub

    ' Carrega tabelas auxiliares
    Private Sub CarregaEdicaoTabelasAuxiliares(ByVal refrescar As Boolean)
        Dim sqlSelectFull As String

        If refrescar = True Then
            If cboTabela.SelectedValue = "OpcoesFiltros" Then
                CarregaGrelhaOpcoesFiltros()
            Else
                CarregaGrelhaTabelasAuxiliares()
            End If

            txtTabelaAuxiliarCodigo.Text = ""
            txtTabelaAuxiliarDescricao.Text = ""
        Else
            grdDados.Visible = False

            CarregaCombosTabelasAuxiliares()

            If cboTabela.SelectedValue = "OpcoesFiltros" Then
                CarregaGrelhaOpcoesFiltros()
            Else
                CarregaGrelhaTabelasAuxiliares()
            End If

            OcultarActivarBotoes(True)

            pnlTabelasAuxiliares.Visible = True
        End If

        ' OpcoesFiltros rows are handled through the filter buttons, so the plain save link is
        ' hidden for that table.
        lnkTabelaAuxiliarGravar.Visible = cboTabela.SelectedValue <> "OpcoesFiltros"
        btnTabelaAuxiliarNovoFiltro.Visible = cboTabela.SelectedValue = "OpcoesFiltros"
        btnTabelaAuxiliarAlterarFiltro.Visible = cboTabela.SelectedValue = "OpcoesFiltros"

        RotuloOrdenacao.Visible = False
        cboCampo1Ordenacao.Visible = False

        ' CentroCusto shows neither grid; OpcoesFiltros shows only the filter grid.
        grdDadosTabelasAuxiliares.Visible = Not (cboTabela.SelectedValue = "CentroCusto") And Not (cboTabela.SelectedValue = "OpcoesFiltros")
        grdDadosOpcoesFiltros.Visible = (cboTabela.SelectedValue = "OpcoesFiltros")
        grdDadosOpcoesFiltrosCampos.Visible = False
        OpcoesFiltrosCamposEdicao(False, False, 0)

        If cboTabela.SelectedValue = "sisGrupos" Then

        Else
            RotuloTabelaAuxiliarCodigo.Text = "Código:"
        End If
    End Sub

End Class
