Imports System.Data.OleDb
Imports System.Web.UI.WebControls
Imports LordaVex.Classes
Imports LordaVex.FuncoesWeb
Imports System.Drawing
Imports System.Net.Mail
Imports LordaVex.DAL.OLEDB

Partial Public Class Refeicoes
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Rewrites the two date cells as dd-MM-yyyy and hides the meal-type column. GridView renders
    ''' empty cells as "&amp;nbsp;", which is stripped first; an empty date then makes CDate throw,
    ''' and the Catch reports it in red.
    ''' </summary>
    Protected Sub grdDados_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles grdDados.RowDataBound
        Try
            If e.Row.RowType = DataControlRowType.Header Then

            End If

            If e.Row.RowType <> DataControlRowType.Pager Then

            End If

            If e.Row.RowType = DataControlRowType.DataRow Then
                e.Row.Cells(IndexDataRegisto).Text = Format(CDate(e.Row.Cells(IndexDataRegisto).Text.Replace("&nbsp;", "")), "dd-MM-yyyy")
                e.Row.Cells(IndexDataRefeicao).Text = Format(CDate(e.Row.Cells(IndexDataRefeicao).Text.Replace("&nbsp;", "")), "dd-MM-yyyy")
            End If

            ' The column is hidden on header and data rows alike, so headings stay over their
            ' cells while the value stays bound.
            If e.Row.RowType = DataControlRowType.Header Or e.Row.RowType = DataControlRowType.DataRow Then
                e.Row.Cells(IndexTipoRefeicao).Visible = False
            End If

        Catch ex As System.Exception
            lblMsg.ForeColor = Drawing.Color.Red
            lblMsg.Text = "Erro: " & ex.Message
            lblMsg.Visible = True
        End Try
    End Sub
    Protected Sub btnMarcacaoRefeicoes_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles btnMarcacaoRefeicoes.Click

        ' Opens the edit panel in marking mode.
        CarregaEdicao(True, False)

    End Sub
    Protected Sub btnEfectuarRefeicoes_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles btnEfectuarRefeicoes.Click

        ' Opens the edit panel in effect mode.
        CarregaEdicao(False, True)

    End Sub

    ''' <summary>
    ''' Fills cboTipoRefeicao with active meal types (Activo non-zero, so rows holding 1 or -1 both
    ''' appear) in either mode, preselecting the lerTipoRefeicao choice in marking mode. Any error
    ''' jumps to L0 and leaves silently, e.g. when the chosen type is not in the list and setting
    ''' SelectedValue throws.
    ''' </summary>
    Private Sub CarregaComboTipoRefeicao(ByVal blnMarcacaoRefeicoes As Boolean)

        On Error GoTo L0

        Dim txtSQL As String
        If blnMarcacaoRefeicoes Then
            txtSQL = "SELECT FixaTipoRefeicao.TipoRefeicao, FixaTipoRefeicao.Descricao, FixaTipoRefeicao.Activo, FixaTipoRefeicao.HoraInicio, FixaTipoRefeicao.HoraFim " & _
                                         "FROM FixaTipoRefeicao " & _
                                         "WHERE FixaTipoRefeicao.Activo<>0"
        Else
            txtSQL = "SELECT FixaTipoRefeicao.TipoRefeicao, FixaTipoRefeicao.Descricao, FixaTipoRefeicao.Activo, FixaTipoRefeicao.HoraInicio, FixaTipoRefeicao.HoraFim " & _
                                     "FROM FixaTipoRefeicao " & _
                                     "WHERE FixaTipoRefeicao.Activo<>0"
        End If
        cboTipoRefeicao.DataValueField = "TipoRefeicao"
        cboTipoRefeicao.DataTextField = "Descricao"
        cboTipoRefeicao.DataSource = LigacaoFastOLEDB.FastExecReader(txtSQL)
        cboTipoRefeicao.DataBind()
        If blnMarcacaoRefeicoes Then 'Pré definição 
            cboTipoRefeicao.SelectedValue = lerTipoRefeicao()
        End If
        Exit Sub
L0:
    End Sub

    ''' <summary>
    ''' Lists meals of the selected type plus meals with no type. The first SELECT adds one blank
    ''' row so the list starts empty; it takes Top 1 from Refeicoes, so it appears only when that
    ''' table has rows, and Union drops duplicate rows. Errors are shown in red from
    ''' Err.Description.
    ''' </summary>
    Private Sub CarregaComboRefeicao()


        On Error GoTo L0
        Dim txtSQL As String

        txtSQL = "SELECT Top 1 Null As Refeicao, '' As Abreviatura, '' As Descricao " & _
                    "FROM Refeicoes " & _
                    "Union " & _
                    "SELECT Refeicoes.Refeicao, Refeicoes.Abreviatura, Refeicoes.Descricao " & _
                    "FROM Refeicoes " & _
                    "WHERE Refeicoes.TipoRefeicao Is Null Or Refeicoes.TipoRefeicao=" & cboTipoRefeicao.SelectedValue

        cboRefeicao.DataValueField = "Refeicao"
        cboRefeicao.DataTextField = "Abreviatura"
        cboRefeicao.DataSource = LigacaoFastOLEDB.FastExecReader(txtSQL)
        cboRefeicao.DataBind()

        cboRefeicao.DataValueField = "Refeicao"
        cboRefeicao.DataTextField = "Abreviatura"
        cboRefeicao.DataSource = LigacaoFastOLEDB.FastExecReader(txtSQL)
        cboRefeicao.DataBind()
        Exit Sub
L0:
        lblMsg.ForeColor = Drawing.Color.Red
        lblMsg.Text = "Erro: " & Err.Description
        lblMsg.Visible = True
    End Sub

    ''' <summary>
    ''' Fills cboUtenteRefeicao with the same scope as the grid: Pessoal users get only themselves,
    ''' cost-centre managers get their centres (plus themselves unless NotPessoal), everyone else
    ''' every employee number above 0.
    ''' </summary>
    Private Sub CarregaComboUtente(ByVal txtIndex As String, ByVal lngNumeroEmpregado As Long)

        Dim blnGerenteAdministrador As Boolean = LerCampoTabela("PessoalCentrosCusto", "CentroCusto", "NumeroEmpregado=" & login.NumeroEmpregado, "") <> "" And Not permissoes.Pessoal
        Dim txtCustoWhere As String

        If permissoes.Pessoal Then
            txtCustoWhere = "NumeroEmpregado=" & login.NumeroEmpregado
        Else
            If blnGerenteAdministrador Then
                txtCustoWhere = "NumeroEmpregado>=1 And (Pessoal.CentroCusto In (Select PessoalCentrosCusto.CentroCusto From PessoalCentrosCusto Where PessoalCentrosCusto.NumeroEmpregado=" & login.NumeroEmpregado & ")" & IIf(permissoes.NotPessoal, "", " Or Pessoal.NumeroEmpregado = " & login.NumeroEmpregado) & ")"
            Else
                txtCustoWhere = "NumeroEmpregado>0"
            End If

        End If

        ' The blank first row lets the combo start empty. SQL Server's str pads the number to ten
        ' characters, so employee 42 shows as eight spaces, then "42 - " and the name.
        Dim txtSQL As String = "SELECT Top 1 Null As NumeroEmpregado, '' As Nome, '' As DescNome " & _
                    "FROM Pessoal " & _
                    "Union " & _
                    "Select NumeroEmpregado, Nome, DescNome " & _
                    "From " & _
                    "(SELECT NumeroEmpregado, Nome, str(NumeroEmpregado) + ' - ' + Nome As DescNome " & _
                    "FROM Pessoal Where " & txtCustoWhere & ") As P"

        cboUtenteRefeicao.DataValueField = "Numeroempregado"
        cboUtenteRefeicao.DataTextField = "DescNome"
        ' txtIndex is a column name used as the sort; the blank row has Null or '' and sorts
        ' first.
        cboUtenteRefeicao.DataSource = LigacaoFastOLEDB.FastExecReader(txtSQL & " Order By " & txtIndex)
        cboUtenteRefeicao.DataBind()
        If permissoes.Pessoal Then
            'Reservado : Caso seja uma máquina Pessoal, carrega exclusivamente o Número do Empregado da mesmo, como opção disponivel no campo cboUtenteRefeicao 
            cboUtenteRefeicao.SelectedValue = login.NumeroEmpregado
            ' Locked so a Pessoal user's selection cannot be changed in the page.
            cboUtenteRefeicao.Enabled = False

        Else

            ' 0 keeps the blank first entry selected.
            If lngNumeroEmpregado <> 0 Then
                cboUtenteRefeicao.SelectedValue = lngNumeroEmpregado
            End If

        End If
    End Sub

    ''' <summary>
    ''' Toggles the sort between Nome and NumeroEmpregado; any other text switches to Nome. The
    ''' current selection is passed back so the reload keeps it, and Val of an empty selection gives
    ''' 0, meaning no preselection.
    ''' </summary>
    Protected Sub btnIndex_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles btnIndex.Click

        If lblIndex.Text = "Nome" Then
            lblIndex.Text = "NumeroEmpregado"
        Else
            lblIndex.Text = "Nome"
        End If

        CarregaComboUtente(lblIndex.Text, Val(cboUtenteRefeicao.SelectedValue))
    End Sub

    ''' <summary>
    ''' Inserts the record for the chosen date and, when a next meal is chosen, a second one.
    ''' Nothing happens without an employee or without either meal.
    ''' </summary>
    Protected Sub btnConfirmarRefeicao_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles btnConfirmarRefeicao.Click

        Dim data As Date
        Dim intEfectuada As Integer
        Dim lngRecordsAffected As Long
        Dim txtCampos As String = ""
        Dim txtInsertSQL As String
        Dim txtValores As String = ""

        If cboUtenteRefeicao.SelectedValue = "" Or (cboRefeicao.SelectedValue = "" And cboProximaRefeicao.SelectedValue = "") Then
            Exit Sub
        End If

        ' Parses the dd-MM-yyyy text with the current culture.
        data = CDate(txtData.Text)


        txtCampos = "NumeroEmpregado, TipoRefeicao, Data, DataHora"
        txtValores = txtValores & cboUtenteRefeicao.SelectedValue & ", " & cboTipoRefeicao.SelectedValue & ", '" & Format(data, "yyyy-MM-dd") & "', '" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "'"

        ' Without a meal the first row has no Refeicao or Efectuada. With one, Efectuada is 0 in
        ' marking mode and -1 in effect mode: in effect mode, meal 5 and next meal 8 insert (5,
        ' -1) for the chosen date and then (8, 0).
        If cboRefeicao.SelectedValue <> "" Then
            If lblMarcacoes.Text = "1" Then
                intEfectuada = 0
            Else
                intEfectuada = -1
            End If

            txtCampos = txtCampos & ", Refeicao, Efectuada"
            txtValores = txtValores & ", " & cboRefeicao.SelectedValue & ", " & intEfectuada
        End If


        txtInsertSQL = "Insert Into RefeicoesUtente(" & txtCampos & ") Values(" & txtValores & ")"
        lngRecordsAffected = LigacaoFastOLEDB.FastExecNonQuery(txtInsertSQL)

        ' The second row is always dated today and left not effected.
        If cboProximaRefeicao.SelectedValue <> "" Then
            txtCampos = "NumeroEmpregado, TipoRefeicao, Data, DataHora, Refeicao, Efectuada"
            txtValores = cboUtenteRefeicao.SelectedValue & ", " & cboTipoRefeicao.SelectedValue & ", '" & Format(Now, "yyyy-MM-dd") & "', '" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "', " & cboProximaRefeicao.SelectedValue & ", 0"
            txtInsertSQL = "Insert Into RefeicoesUtente(" & txtCampos & ") Values(" & txtValores & ")"
            lngRecordsAffected = LigacaoFastOLEDB.FastExecNonQuery(txtInsertSQL)

        End If

        ' lngRecordsAffected holds the last insert's result, so with two inserts the refresh
        ' depends on the second.
        If lngRecordsAffected > 0 Then
            CarregaGrelhaRefeicoesUtente(lblMarcacoes.Text = "1") 'Carrega Grelha se Efectuar o Marcar Refeiçãoes
        End If
    End Sub

    ''' <summary>
    ''' Fills a meal-type dropdown inside a grid row; the item count check adds the items only once,
    ''' not again on later loads. The empty first item stands for no type, descriptions are cut to
    ''' 40 characters, and a Null key becomes an empty value through the "" concatenation.
    ''' </summary>
    Protected Sub dropTipoRefeicao_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dtTiposRefeicao As New DataTable
        Try
            lblMsg.Visible = False

            If CType(sender, DropDownList).Items.Count = 0 Then
                Dim index As Integer
                Dim row As GridViewRow
                row = sender.parent.parent
                Dim txtSQL As String = "SELECT FixaTipoRefeicao.TipoRefeicao, FixaTipoRefeicao.Descricao, FixaTipoRefeicao.Activo FROM FixaTipoRefeicao"
                dtTiposRefeicao = LigacaoFastOLEDB.FastExecReader(txtSQL)
                CType(sender, DropDownList).Items.Add(New ListItem("", "")) 'Sem tipo (Null)

                For index = 0 To dtTiposRefeicao.Rows.Count - 1
                    CType(sender, DropDownList).Items.Add(New ListItem(Left(dtTiposRefeicao.Rows(index)("Descricao"), 40), "" & dtTiposRefeicao.Rows(index)("TipoRefeicao")))

                Next
            End If

        Catch ex As System.Exception
            lblMsg.Text = ex.Message
            lblMsg.Visible = True
        End Try

    End Sub

    ''' <summary>
    ''' Saves the row's new type at once: cell 1 holds the value matched against Refeicoes.Refeicao,
    ''' and the empty item writes Null.
    ''' </summary>
    Protected Sub dropTipoRefeicao_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim row As GridViewRow
        row = sender.parent.parent
        Dim TipoRefeicao As Integer
        Dim NovoTipoRefeicao As Integer
        Dim result As Long
        TipoRefeicao = row.Cells(1).Text
        If CType(row.Cells(0).FindControl("dropTipoRefeicao"), DropDownList).SelectedValue <> "" Then
            NovoTipoRefeicao = CType(row.Cells(0).FindControl("dropTipoRefeicao"), DropDownList).SelectedValue
            Dim txtSQL As String = "UPDATE Refeicoes SET Refeicoes.TipoRefeicao=" & NovoTipoRefeicao & " " & "WHERE Refeicoes.Refeicao = " & TipoRefeicao
            result = LigacaoFastOLEDB.FastExecNonQuery(txtSQL)
        Else
            Dim txtSQL As String = "UPDATE Refeicoes SET Refeicoes.TipoRefeicao=Null WHERE Refeicoes.Refeicao = " & TipoRefeicao
            result = LigacaoFastOLEDB.FastExecNonQuery(txtSQL)

        End If

    End Sub


    ''' <summary>
    ''' Writes -1 or 0 into Activo for the row's meal type and reloads the auxiliary grid so the row
    ''' shows the stored value.
    ''' </summary>
    Protected Sub chkTipoRefeicaoActivo_Clicked(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim blnActivo As Boolean
        Dim result As Long
        Dim row As GridViewRow = sender.parent.parent
        Dim TipoRefeicao As Integer = row.Cells(IndexTabelasAuxiliaresTipoRefeicao).Text
        blnActivo = sender.FindControl("chkTipoRefeicaoActivo").Checked
        result = LigacaoFastOLEDB.FastExecNonQuery("UPDATE FixaTipoRefeicao SET FixaTipoRefeicao.Activo=" & IIf(blnActivo, -1, 0) & " WHERE FixaTipoRefeicao.TipoRefeicao =" & TipoRefeicao)
        CarregaGrelhaTabelasAuxiliares() 'Update na Grelha

    End Sub
    Protected Sub lnkCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lnkCancelar.Click
        CancelarEdicao()
    End Sub

    ''' <summary>
    ''' Sets or clears Anulada on one record, found by the employee number and registration time
    ''' read from the row's cells; the time text goes through FormataStrData with a single quote as
    ''' delimiter. The grid is then reloaded in the current mode.
    ''' </summary>
    Protected Sub chkRefeicoesAnular_Clicked(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim NumeroEmpregado, result As Long
        Dim blnAnulada As Boolean
        Dim DataHora As String
        Dim row As GridViewRow
        Dim Sqlstring As String
        Dim strDelimitador As String = "'"
        row = sender.parent.parent 'do Botao
        NumeroEmpregado = row.Cells(IndexRefeicoesNumeroEmpregado).Text 'Retorna contudo desde que não tenha sido ocultada, caso esteja sempre N/ dado
        DataHora = FormataStrData(row.Cells(IndexRefeicoesDataHora).Text, strDelimitador)
        blnAnulada = sender.FindControl("chkRefeicoesAnular").Checked
        Sqlstring = "UPDATE RefeicoesUtente SET RefeicoesUtente.Anulada=" & IIf(blnAnulada, -1, 0) & " WHERE RefeicoesUtente.NumeroEmpregado=" & NumeroEmpregado & " And RefeicoesUtente.DataHora=" & DataHora
        result = LigacaoFastOLEDB.FastExecNonQuery(Sqlstring)

        CarregaGrelhaRefeicoesUtente(lblMarcacoes.Text = "1") 'Update na Grelha
    End Sub

    Protected Sub grdDadosRefeicoesUtente_RowDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles grdDadosRefeicoesUtente.RowDataBound
        Try
            If e.Row.RowType = DataControlRowType.Header Then

            End If


            If e.Row.RowType = DataControlRowType.DataRow Then
                e.Row.Cells(IndexRefeicoesData).Text = Format(CDate(e.Row.Cells(IndexRefeicoesData).Text.Replace("&nbsp;", "")), "dd-MM-yyyy")
                ' Only the exact text "True" checks the box; other text such as "-1" or "&nbsp;"
                ' leaves it unchecked.
                Dim blnAnulada As Boolean = IIf(e.Row.Cells(IndexRefeicoesAnulada).Text = "True", True, False)

                CType(e.Row.Cells(0).FindControl("chkRefeicoesAnular"), CheckBox).Checked = blnAnulada


            End If

            ' Hidden on header and data rows together so columns stay aligned. Marking mode hides
            ' ProximaRefeicao, effect mode hides Data and the cancel column, and Refeicao,
            ' DataHora and Anulada are hidden in both.
            If e.Row.RowType = DataControlRowType.Header Or e.Row.RowType = DataControlRowType.DataRow Then
                If lblMarcacoes.Text = "1" Then
                    e.Row.Cells(IndexRefeicoesProximaRefeicao).Visible = False
                Else
                    e.Row.Cells(IndexRefeicoesData).Visible = False
                    e.Row.Cells(IndexRefeicoesAnular).Visible = False
                End If
                e.Row.Cells(IndexRefeicoesRefeicao).Visible = False
                e.Row.Cells(IndexRefeicoesDataHora).Visible = False
                e.Row.Cells(IndexRefeicoesAnulada).Visible = False

            End If


        Catch ex As System.Exception
            lblMsg.ForeColor = Drawing.Color.Red
            lblMsg.Text = "Erro: " & ex.Message
            lblMsg.Visible = True
        End Try
    End Sub

#Region "data"
    ''' <summary>
    ''' Steps back only while the shown date is later than now, so it cannot go back past today;
    ''' ProximoDiaUtil is called with True.
    ''' </summary>
    Protected Sub btnDiaMenosDia1_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles btnDiaMenosDia1.Click

        Dim datDataAntes As Date = CDate(txtData.Text)

        If datDataAntes > Now Then
            datDataAntes = ProximoDiaUtil(datDataAntes, True)
            txtData.Text = Format(datDataAntes, "dd-MM-yyyy")

        End If

    End Sub

    ''' <summary>
    ''' Steps forward through ProximoDiaUtil with False, with no upper limit.
    ''' </summary>
    Protected Sub btnDiaMaisDia1_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles btnDiaMaisDia1.Click

        Dim datDataDepois As Date = CDate(txtData.Text)

        datDataDepois = ProximoDiaUtil(datDataDepois, False)
        txtData.Text = Format(datDataDepois, "dd-MM-yyyy")

    End Sub

#End Region

    ''' <summary>
    ''' Reads DataProximaRefeicao from SisConfiguracao, defaulting to now. A stored date in the
    ''' future yields ProximoDiaUtil of now plus seven days, otherwise of now; the result is written
    ''' back unquoted and returned.
    ''' </summary>
    Public Function InicializarDataProximaRefeicao() As Date

        Dim datDataProximaRefeicao As Date = CDate(LerCampoTabela("SisConfiguracao", "DataProximaRefeicao", "Codigo=1", Now))


        If datDataProximaRefeicao > Now Then
            InicializarDataProximaRefeicao = ProximoDiaUtil(DateAdd(DateInterval.Day, 7, Now), False)
        Else
            InicializarDataProximaRefeicao = ProximoDiaUtil(Now, False)
        End If

        AlteraCampoTabela("SisConfiguracao", "DataProximaRefeicao", InicializarDataProximaRefeicao, "Codigo=1")

    End Function

    ''' <summary>
    ''' Same idea against sisConfiguracaoGeral with a one-week threshold: a stored date 10 days
    ''' ahead is reset from now plus 7, one 3 days ahead from now. The value is stored as a quoted
    ''' yyyy-MM-dd HH:mm literal; on any error the function returns the default Date.
    ''' </summary>
    Public Function dataProximaRefeicao() As Date

        On Error GoTo L0
        Dim datDataProximaRefeicao As Date = CDate(LerCampoTabela("sisConfiguracaoGeral", "DataProximaRefeicao", "Codigo=1", Now))


        If datDataProximaRefeicao > DateAdd(DateInterval.Day, 7, Now) Then
            datDataProximaRefeicao = ProximoDiaUtil(DateAdd(DateInterval.Day, 7, Now), False)
        Else
            datDataProximaRefeicao = ProximoDiaUtil(Now, False)
        End If

        AlteraCampoTabela("sisConfiguracaoGeral", "DataProximaRefeicao", "'" & Format(datDataProximaRefeicao, "yyyy-MM-dd HH:mm") & "'", "Codigo=1")

        dataProximaRefeicao = datDataProximaRefeicao

        Exit Function


L0:

    End Function

    ''' <summary>
    ''' Runs on each load of the text box and lifts any past date to today. Today itself also
    ''' qualifies, since it parses as midnight, earlier than Now, but is rewritten with the same
    ''' text.
    ''' </summary>
    Protected Sub txtData_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtData.Load

        If txtData.Text <> "" Then
            Dim datData As Date = CDate(txtData.Text)

            If datData < Now Then
                datData = Now
                txtData.Text = Format(datData, "dd-MM-yyyy")
            End If

        End If

    End Sub

    ''' <summary>
    ''' Picks the type to preselect, starting from the row flagged Activo = -1. From 15:00 it tries
    ''' Jantar, before 15:00 Almoço, and before 10:00 Pequeno Almoço overrides that, each only when
    ''' that row is active: at 09:00 Almoço is chosen, then replaced. On Error Resume Next skips any
    ''' failing statement.
    ''' </summary>
    Function lerTipoRefeicao() As Integer
        On Error Resume Next

        Dim TipoRefeicao As Integer = LerCampoTabela("FixaTipoRefeicao", "TipoRefeicao", "Activo = -1 ", "")
        If Hour(Now) >= 15 And Not TipoRefeicao = 3 Then
            If LerCampoTabela("FixaTipoRefeicao", "Activo", "Descricao = 'Jantar'", "") Then
                TipoRefeicao = 3
            End If
        End If

        If Hour(Now) < 15 And Not TipoRefeicao = 2 Then
            If LerCampoTabela("FixaTipoRefeicao", "Activo", "Descricao = 'Almoço'", "") Then
                TipoRefeicao = 2
            End If
        End If

        If Hour(Now) < 10 And Not TipoRefeicao = 1 Then
            If LerCampoTabela("FixaTipoRefeicao", "Activo", "Descricao = 'Pequeno Almoço'", "") Then
                TipoRefeicao = 1
            End If
        End If
        Dim txtSQLString As String
        Dim EstadoUpdate As Long
        ' Every active type is reset to 1 and the chosen one set to -1, so the next call starts
        ' from this choice; both values still count as active.
        txtSQLString = "UPDATE FixaTipoRefeicao SET Activo = 1 Where FixaTipoRefeicao.Activo <> 0"
        EstadoUpdate = LigacaoFastOLEDB.FastExecNonQuery(txtSQLString)

        txtSQLString = "UPDATE FixaTipoRefeicao SET Activo = -1 Where  FixaTipoRefeicao.TipoRefeicao=" & TipoRefeicao
        EstadoUpdate = LigacaoFastOLEDB.FastExecNonQuery(txtSQLString)
        Return TipoRefeicao

    End Function

    Protected Sub cboTipoRefeicao_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTipoRefeicao.SelectedIndexChanged

        ' The meal combo is reloaded before the grid because both depend on the new type.
        CarregaComboRefeicao()
        CarregaGrelhaRefeicoesUtente(lblMarcacoes.Text = "1") 'Carrega Grelha se Efectuar o Marcar Refeiçãoes

    End Sub
End Class
