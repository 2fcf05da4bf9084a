' Deletes and edits material movement lines from the annual report page, through two grids: the
' report grid, which holds type 11 movements, and the payments grid, which holds type 10 entries.
' Each delete path follows the same steps. It checks permissoes.Apagar, rejects dates that
' ValidaMesAberto flags with 2, and asks for a second click, with the pending material code kept
' in lblAccao between postbacks. It then finds the first matching header on that date, removes
' that material's lines from it, and calls CarregaGrelha when a line was removed. Each edit path
' checks permissoes.Alterar, sets lblTipo, lblTipoMovimento and lblOrigemDados, and passes the
' row's values to CarregaEdicao. Feedback and errors go to lblMsg.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports LordaVex.FuncoesWeb

Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports LordaVex.DAL
Imports LordaVex.DAL.OLEDB
Imports LordaVex.DAL.OLEDB.LigacaoFastOLEDB
Imports LordaVex.Classes


Partial Class RelatorioAnual
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs when grdDadosPagamentos raises its own delete command, so the key values come from
    ''' e.Values rather than from cell text. The movement type used in the lookup is whatever
    ''' IndexFiltrosCamposgrdFiltro holds at that moment.
    ''' </summary>
    Protected Sub grdDadosPagamentos_RowDeleting(sender As Object, e As GridViewDeleteEventArgs) Handles grdDadosPagamentos.RowDeleting

        Dim TipoMovimentoTag As Integer
        Dim TipoMovimento As Integer = IndexFiltrosCamposgrdFiltro
        Dim Tipo As Integer = IndexFiltrosCamposgrdFiltro
        Dim Entrada, linhasAfectadas As Long
        Dim CodigoMaterial As String
        Dim DataMovimento As Date
        Dim TextoAviso As String = ""
        Dim SqlCmd As String
        Dim Delim As String
        Dim ex As Exception

        Try

            'Obter Chave do registo
            If e.Values(0) = Nothing Then
                ' A row whose first key value is empty is ignored without any message.
                Exit Sub
            End If

            ' Without delete permission, nothing is queried and only a blue notice is shown.
            If permissoes.Apagar = True Then

                CodigoMaterial = e.Values(indexPagamentosgrdCodigoMaterial)
                If InStr(LerWebConfig("ConnStr"), "sqloledb") <> 0 Then
                    Delim = "'"
                Else
                    Delim = "#"
                End If

                'Validar Datas
                'Validar data
                DataMovimento = e.Values(indexPagamentosgrdData)

                ' A result of 2 from ValidaMesAberto blocks the delete, and the text it put in
                ' TextoAviso is shown instead.
                If ValidaMesAberto(DataMovimento, DataMovimento, TextoAviso) = 2 Then
                    lblMsg.Text = TextoAviso
                    lblMsg.Visible = True
                    Exit Sub
                End If

                ' Two-click confirmation: on the first click for material "A12", lblAccao is
                ' empty, so "A12" is stored and the handler stops. On a second click for "A12",
                ' the stored value matches and the delete goes ahead. An empty material code skips
                ' the confirmation.
                If CodigoMaterial <> "" And lblAccao.Text <> CodigoMaterial Then

                    lblAccao.Text = CodigoMaterial
                    lblMsg.ForeColor = Drawing.Color.Blue
                    lblMsg.Text = "Voltar a clicar para confirmar eliminação."
                    lblMsg.Visible = True
                    Exit Sub

                End If

                ' Clearing the stored code means the next delete of the same material needs two
                ' clicks again.
                lblAccao.Text = ""

                ' Fixed at 0, so this handler only ever looks up and deletes entry lines.
                TipoMovimentoTag = 0

                'Procura tem em existencia
                If TipoMovimentoTag = 0 Then
                    ' Finds an entry header of this movement type, dated the row's date, that has
                    ' a line for this material on that same date. With no Order By, Top 1 leaves
                    ' it to the database which header is taken when several match. Dates go in as
                    ' yyyy-MM-dd inside single quotes, and quotes in the material code are doubled
                    ' so the literal stays whole.
                    SqlCmd = "Select Top 1 MeiosMateriaisEntradas.Entrada From MeiosMateriaisEntradas "
                    SqlCmd += " WHERE MeiosMateriaisEntradas.TipoEntrada=" & TipoMovimento
                    SqlCmd += " AND MeiosMateriaisEntradas.Data='" & Format(DataMovimento, "yyyy-MM-dd") & "'"
                    SqlCmd += " And MeiosMateriaisEntradas.Entrada In (Select MeiosMateriaisEntradasLinhas.Entrada From MeiosMateriaisEntradasLinhas Where MeiosMateriaisEntradasLinhas.CodigoMaterial='" & Replace(CodigoMaterial, "'", "''") & "' And MeiosMateriaisEntradasLinhas.Data='" & Format(DataMovimento, "yyyy-MM-dd") & "')"
                    Entrada = FastExecScalar(SqlCmd)
                End If

                If TipoMovimentoTag = 0 Then
                    'Remove Artigo
                    SqlCmd = "Delete From MeiosMateriaisEntradasLinhas "
                    ' Removes every line of that entry for this material, so repeated lines of the
                    ' same material in one entry all go at once.
                    SqlCmd = SqlCmd & " WHERE MeiosMateriaisEntradasLinhas.Entrada=" & Entrada
                    SqlCmd = SqlCmd & " AND MeiosMateriaisEntradasLinhas.CodigoMaterial='" & Replace(CodigoMaterial, "'", "''") & "'"
                    linhasAfectadas = FastExecNonQuery(SqlCmd)
                End If


                ' The grid is reloaded only when at least one line was removed; a count of 0
                ' leaves the grid and the message as they are.
                If linhasAfectadas > 0 Then
                    CarregaGrelha()
                End If
            Else
                lblMsg.ForeColor = Drawing.Color.Blue
                lblMsg.Text = "Aviso: Não tem permissão para eliminar dados."
                lblMsg.Visible = True

            End If

        Catch ex

            ' Any exception raised in the steps above ends here and its message is shown in red.
            lblMsg.ForeColor = Drawing.Color.Red
            lblMsg.Text = "Erro: " & ex.Message
            lblMsg.Visible = True

        End Try

    End Sub

    'Botao Entradas Consumos
    Protected Sub btnEditarMovimento_Click(sender As Object, e As ImageClickEventArgs)

        Dim Dados As New DataTable
        ' The image button sits in a cell and the cell in the GridViewRow, so two Parent steps
        ' reach the row; this late-bound call needs Option Strict Off.
        Dim row As GridViewRow = sender.parent.parent
        Dim Data As Date
        Dim TipoMovimentoTag As Integer
        Dim CodigoMaterial, Receita, Despesa, Exist As String
        Dim Condomino As Long

        ' GridView renders empty cells as &nbsp;, so stripping it turns a blank cell into "". A
        ' row with nothing in cell 1 is ignored.
        If row.Cells(1).Text.Replace("&nbsp;", "") = "" Then Exit Sub

        ' Without change permission, no label is set and a blue notice is shown instead.
        If permissoes.Alterar = True Then

            ' The employee label and picker start hidden and are shown again below only when an
            ' employee number is found.
            RotuloCondomino.Visible = False

            cboNumeroEmpregado.Visible = False

            lblTipo.Text = row.Cells(indexRelatorioTipo).Text.Replace("&nbsp;", "")
            ' The report edit always uses movement type 11, and the lookups below filter on this
            ' same label text.
            lblTipoMovimento.Text = "11"
            CodigoMaterial = row.Cells(indexRelatorioCodigoMaterial).Text.Replace("&nbsp;", "") 'CodigoMaterial
            ' The cell text is converted to Date using the current culture, so it must be in a
            ' format that culture parses.
            Data = row.Cells(indexRelatorioData).Text.Replace("&nbsp;", "") 'Data
            Despesa = row.Cells(indexRelatorioDespesa).Text.Replace("&nbsp;", "") 'Despesa
            Receita = row.Cells(indexRelatorioReceita).Text.Replace("&nbsp;", "") 'Receita

            ' Reads the material's category code; only codes 6 to 8 inclusive go on to the
            ' employee lookup.
            TipoMovimentoTag = LigacaoFastOLEDB.FastExecScalar("Select MeiosMateriais.CodigoTipo From MeiosMateriais Where MeiosMateriais.codigoMaterial='" & Replace(CodigoMaterial, "'", "''") & "'") & ""

            'Utensilio, Armas, Fardamento
            If TipoMovimentoTag >= 6 And TipoMovimentoTag <= 8 Then

                ' A Receita value looks up the number on entries; otherwise a Despesa value looks it
                ' up on exits. With neither, Condomino stays 0.
                If Receita <> "" Then
                    ' Joins the entry header to its lines on both Armazem and the entry number,
                    ' then filters by movement type, material and date; the first NumeroEmpregado
                    ' returned is used.
                    Exist = "Select MeiosMateriaisEntradas.NumeroEmpregado"
                    Exist += " FROM MeiosMateriaisEntradasLinhas INNER JOIN MeiosMateriaisEntradas "
                    Exist += " ON MeiosMateriaisEntradasLinhas.Armazem=MeiosMateriaisEntradas.Armazem And"
                    Exist += " MeiosMateriaisEntradasLinhas.Entrada=MeiosMateriaisEntradas.Entrada"
                    Exist += " Where MeiosMateriaisEntradas.TipoEntrada=" & lblTipoMovimento.Text & " And MeiosMateriaisEntradasLinhas.CodigoMaterial='" & Replace(CodigoMaterial, "'", "''") & "'"
                    Exist += " And MeiosMateriaisEntradas.Data='" & Format(Data, "yyyy-MM-dd") & "'"
                    ' Appending "" and applying Val gives 0 when the query finds nothing, because
                    ' Val("") is 0, and that keeps the picker hidden.
                    Condomino = Val(LigacaoFastOLEDB.FastExecScalar(Exist) & "")

                ElseIf Despesa <> "" Then
                    ' Same lookup as above, but on the exit header and exit line tables, joined on
                    ' Armazem and Saida.
                    Exist = "Select MeiosMateriaisSaidas.NumeroEmpregado"
                    Exist += " FROM MeiosMateriaisSaidasLinhas INNER JOIN MeiosMateriaisSaidas "
                    Exist += " ON MeiosMateriaisSaidasLinhas.Armazem=MeiosMateriaisSaidas.Armazem And"
                    Exist += " MeiosMateriaisSaidasLinhas.Saida=MeiosMateriaisSaidas.Saida"
                    Exist += " Where MeiosMateriaisSaidas.TipoSaida=" & lblTipoMovimento.Text & " And MeiosMateriaisSaidasLinhas.CodigoMaterial='" & Replace(CodigoMaterial, "'", "''") & "'"
                    Exist += " And MeiosMateriaisSaidas.Data='" & Format(Data, "yyyy-MM-dd") & "'"
                    Condomino = Val(LigacaoFastOLEDB.FastExecScalar(Exist) & "")

                End If

                ' A non-zero number shows the picker and passes that number to CarregaComboPessoal
                ' together with the field name.
                If Condomino <> 0 Then
                    RotuloCondomino.Visible = True
                    cboNumeroEmpregado.Visible = True
                    CarregaComboPessoal("NumeroEmpregado", Condomino)
                End If
            End If

            ' Marks the edit as coming from the report grid; the payments edit sets "Pagamentos"
            ' instead.
            lblOrigemDados.Text = "Relatorio"
            ' Despesa and Receita are passed exactly as read, so either one may be an empty
            ' string.
            CarregaEdicao(CodigoMaterial, Data, Despesa, Receita)

        Else
            lblMsg.ForeColor = Drawing.Color.Blue
            lblMsg.Text = "Aviso: Não tem permissão para alterar dados."
            lblMsg.Visible = True

        End If

    End Sub

    ' Eliminar entradas consumos
    Protected Sub btnEliminarMovimento_Click(sender As Object, e As ImageClickEventArgs)

        ' Deletes the clicked report row's material line from either an entry or an exit, chosen
        ' by the row's type cell. It uses the same confirmation and date checks as the other
        ' delete paths.
        Dim row As GridViewRow
        Dim TextoAviso As String = ""
        Dim Delim, SqlCmd As String
        Dim DataMovimento As Date
        Dim TipoMovimentoTag, TipoMovimento As Integer
        Dim Entrada, Saida, linhasAfectadas As Long
        Dim CodigoMaterial As String
        Dim ex As Exception

        Try

            'Obter Chave do registo
            row = sender.parent.parent
            ' A blank first cell ends the handler silently, before the permission check.
            If row.Cells(1).Text.Replace("&nbsp;", "") = "" Then
                Exit Sub
            End If

            If permissoes.Apagar = True Then

                ' The type cell text is converted to Integer; a blank cell raises a conversion
                ' error, which the Catch shows in red.
                TipoMovimentoTag = row.Cells(indexRelatorioTipo).Text.Replace("&nbsp;", "") 'Tabela 0 -> Entradas, 1 -> Saidas
                ' The string "11" becomes the Integer 11, the same movement type the report edit
                ' uses.
                TipoMovimento = "11" 'lblmov
                CodigoMaterial = row.Cells(indexRelatorioCodigoMaterial).Text.Replace("&nbsp;", "") 'CodigoMaterial
                'Validar data
                DataMovimento = row.Cells(indexRelatorioData).Text.Replace("&nbsp;", "") 'Data
                If InStr(LerWebConfig("ConnStr"), "sqloledb") <> 0 Then
                    Delim = "'"
                Else
                    Delim = "#"
                End If

                ' A result of 2 blocks the delete before the confirmation step, so a rejected date
                ' never leaves a code pending in lblAccao.
                If ValidaMesAberto(DataMovimento, DataMovimento, TextoAviso) = 2 Then
                    lblMsg.Text = TextoAviso
                    lblMsg.Visible = True
                    Exit Sub
                End If

                ' All three delete handlers share lblAccao and key it only by material code. A
                ' first click in one of them and a second click on any row with the same code, in
                ' the same or another handler, therefore confirms the delete.
                If CodigoMaterial <> "" And lblAccao.Text <> CodigoMaterial Then

                    lblAccao.Text = CodigoMaterial
                    lblMsg.ForeColor = Drawing.Color.Blue
                    lblMsg.Text = "Voltar a clicar para confirmar eliminação."
                    lblMsg.Visible = True
                    Exit Sub

                End If

                lblAccao.Text = ""

                'Procura tem em existencia
                If TipoMovimentoTag = 0 Then
                    ' Tag 0 looks up an entry header; any other tag, including values other than
                    ' 1, takes the Else branch and looks up an exit header.
                    SqlCmd = "Select Top 1 MeiosMateriaisEntradas.Entrada From MeiosMateriaisEntradas "
                    SqlCmd += " WHERE MeiosMateriaisEntradas.TipoEntrada=" & TipoMovimento
                    SqlCmd += " AND MeiosMateriaisEntradas.Data='" & Format(DataMovimento, "yyyy-MM-dd") & "'"
                    SqlCmd += " And MeiosMateriaisEntradas.Entrada In (Select MeiosMateriaisEntradasLinhas.Entrada From MeiosMateriaisEntradasLinhas Where MeiosMateriaisEntradasLinhas.CodigoMaterial='" & Replace(CodigoMaterial, "'", "''") & "' And MeiosMateriaisEntradasLinhas.Data='" & Format(DataMovimento, "yyyy-MM-dd") & "')"
                    Entrada = FastExecScalar(SqlCmd)
                Else
                    SqlCmd = "Select Top 1 MeiosMateriaisSaidas.Saida From MeiosMateriaisSaidas "
                    SqlCmd += " WHERE MeiosMateriaisSaidas.TipoSaida=" & TipoMovimento
                    SqlCmd += " AND MeiosMateriaisSaidas.Data='" & Format(DataMovimento, "yyyy-MM-dd") & "'"
                    SqlCmd += " And MeiosMateriaisSaidas.Saida In (Select MeiosMateriaisSaidasLinhas.Saida From MeiosMateriaisSaidasLinhas Where MeiosMateriaisSaidasLinhas.CodigoMaterial='" & Replace(CodigoMaterial, "'", "''") & "' And MeiosMateriaisSaidasLinhas.Data='" & Format(DataMovimento, "yyyy-MM-dd") & "')"
                    Saida = FastExecScalar(SqlCmd)
                End If

                ' Only tags 0 and 1 delete anything. For example, tag 2 runs the exit lookup, but
                ' no delete matches it, so linhasAfectadas stays 0 and the grid is not reloaded.
                If TipoMovimentoTag = 0 Then
                    'Remove Artigo
                    SqlCmd = "Delete From MeiosMateriaisEntradasLinhas "
                    SqlCmd = SqlCmd & " WHERE MeiosMateriaisEntradasLinhas.Entrada=" & Entrada
                    SqlCmd = SqlCmd & " AND MeiosMateriaisEntradasLinhas.CodigoMaterial='" & Replace(CodigoMaterial, "'", "''") & "'"
                    linhasAfectadas = FastExecNonQuery(SqlCmd)
                ElseIf TipoMovimentoTag = 1 Then
                    'Remove Artigo
                    SqlCmd = "Delete From MeiosMateriaisSaidasLinhas "
                    SqlCmd = SqlCmd & " WHERE MeiosMateriaisSaidasLinhas.Saida=" & Saida
                    SqlCmd = SqlCmd & " AND MeiosMateriaisSaidasLinhas.CodigoMaterial='" & Replace(CodigoMaterial, "'", "''") & "'"
                    linhasAfectadas = FastExecNonQuery(SqlCmd)
                End If


                ' The grid is reloaded only after a line was actually removed.
                If linhasAfectadas > 0 Then
                    CarregaGrelha()
                End If
            Else
                lblMsg.ForeColor = Drawing.Color.Blue
                lblMsg.Text = "Aviso: Não tem permissão para eliminar dados."
                lblMsg.Visible = True

            End If

        Catch ex

            ' Errors from the conversions and queries in this handler all end here and are shown
            ' in red.
            lblMsg.ForeColor = Drawing.Color.Red
            lblMsg.Text = "Erro: " & ex.Message
            lblMsg.Visible = True

        End Try

    End Sub

    ' Btn pagamentos Editar entrada/consumo
    Protected Sub btnPagamentosEditarMovimento_Click(sender As Object, e As ImageClickEventArgs)

        ' Opens the edit form for a payments grid row. It reads the material, date and annual
        ' value from the row's cells and runs no database lookup first.
        Dim Dados As New DataTable
        Dim Data As Date
        Dim row As GridViewRow
        Dim CodigoMaterial As String
        Dim Despesa As String = ""
        Dim Anual As String = ""

        ' As in the report handlers, two Parent steps go from the clicked image button to its
        ' GridViewRow.
        row = sender.parent.parent

        If row.Cells(1).Text.Replace("&nbsp;", "") = "" Then Exit Sub

        If permissoes.Alterar = True Then

            ' Fixed type 0 and movement 10 mark this edit as a payment. Despesa stays "" because
            ' payment rows carry no expense here.
            lblTipo.Text = "0"
            lblTipoMovimento.Text = "10"
            lblOrigemDados.Text = "Pagamentos"
            ' Payment grid column positions: 2 annual, 4 material, 5 date.
            CodigoMaterial = row.Cells(indexPagamentosCodigoMaterial).Text.Replace("&nbsp;", "") 'CodigoMaterial
            Data = row.Cells(indexPagamentosData).Text.Replace("&nbsp;", "") 'Data
            Anual = row.Cells(indexPagamentosAnual).Text.Replace("&nbsp;", "") 'Anual

            ' Anual fills the fourth argument, the position where the report edit passes Receita.
            CarregaEdicao(CodigoMaterial, Data, Despesa, Anual)

        Else
            lblMsg.ForeColor = Drawing.Color.Blue
            lblMsg.Text = "Aviso: Não tem permissão para alterar dados."
            lblMsg.Visible = True

        End If

    End Sub

    ' Btn Pagamentos Eliminar entradas/consumos
    Protected Sub btnPagamentosEliminarMovimento_Click(sender As Object, e As ImageClickEventArgs)

        ' Deletes the clicked payments row's material line from a type 10 entry, using the same
        ' confirmation and date checks as the report delete.
        Dim row As GridViewRow
        Dim TextoAviso As String = ""
        Dim Delim, SqlCmd As String
        Dim DataMovimento As Date
        Dim TipoMovimentoTag, TipoMovimento As Integer
        Dim Entrada, Saida, linhasAfectadas As Long
        Dim CodigoMaterial As String
        Dim ex As Exception

        Try

            'Obter Chave do registo
            row = sender.parent.parent
            If row.Cells(1).Text.Replace("&nbsp;", "") = "" Then
                Exit Sub
            End If

            If permissoes.Apagar = True Then

                ' Payments are type 10 entries; this grid holds the material in cell 4 and the date
                ' in cell 5.
                TipoMovimentoTag = 0 'Tabela 0 -> Entradas, 1 -> Saidas
                TipoMovimento = "10" 'lblmov
                CodigoMaterial = row.Cells(indexPagamentosCodigoMaterial).Text.Replace("&nbsp;", "") 'CodigoMaterial
                'Validar data
                DataMovimento = row.Cells(indexPagamentosData).Text.Replace("&nbsp;", "") 'Data
                If InStr(LerWebConfig("ConnStr"), "sqloledb") <> 0 Then
                    Delim = "'"
                Else
                    Delim = "#"
                End If

                If ValidaMesAberto(DataMovimento, DataMovimento, TextoAviso) = 2 Then
                    lblMsg.Text = TextoAviso
                    lblMsg.Visible = True
                    Exit Sub
                End If

                ' The code stored here is the same lblAccao value used by the other two delete
                ' handlers.
                If CodigoMaterial <> "" And lblAccao.Text <> CodigoMaterial Then

                    lblAccao.Text = CodigoMaterial
                    lblMsg.ForeColor = Drawing.Color.Blue
                    lblMsg.Text = "Voltar a clicar para confirmar eliminação."
                    lblMsg.Visible = True
                    Exit Sub

                End If

                lblAccao.Text = ""

                'Procura tem em existencia
                If TipoMovimentoTag = 0 Then
                    ' Finds an entry header of type 10 on the row's date that holds a line for
                    ' this material on that date.
                    SqlCmd = "Select Top 1 MeiosMateriaisEntradas.Entrada From MeiosMateriaisEntradas "
                    SqlCmd += " WHERE MeiosMateriaisEntradas.TipoEntrada=" & TipoMovimento
                    SqlCmd += " AND MeiosMateriaisEntradas.Data='" & Format(DataMovimento, "yyyy-MM-dd") & "'"
                    SqlCmd += " And MeiosMateriaisEntradas.Entrada In (Select MeiosMateriaisEntradasLinhas.Entrada From MeiosMateriaisEntradasLinhas Where MeiosMateriaisEntradasLinhas.CodigoMaterial='" & Replace(CodigoMaterial, "'", "''") & "' And MeiosMateriaisEntradasLinhas.Data='" & Format(DataMovimento, "yyyy-MM-dd") & "')"
                    Entrada = FastExecScalar(SqlCmd)
                Else
                    ' Not reached, because the tag above is fixed at 0.
                    SqlCmd = "Select Top 1 MeiosMateriaisSaidas.Saida From MeiosMateriaisSaidas "
                    SqlCmd += " WHERE MeiosMateriaisSaidas.TipoSaida=" & TipoMovimento
                    SqlCmd += " AND MeiosMateriaisSaidas.Data='" & Format(DataMovimento, "yyyy-MM-dd") & "'"
                    SqlCmd += " And MeiosMateriaisSaidas.Saida In (Select MeiosMateriaisSaidasLinhas.Saida From MeiosMateriaisSaidasLinhas Where MeiosMateriaisSaidasLinhas.CodigoMaterial='" & Replace(CodigoMaterial, "'", "''") & "' And MeiosMateriaisSaidasLinhas.Data='" & Format(DataMovimento, "yyyy-MM-dd") & "')"
                    Saida = FastExecScalar(SqlCmd)
                End If

                If TipoMovimentoTag = 0 Then
                    'Remove Artigo
                    SqlCmd = "Delete From MeiosMateriaisEntradasLinhas "
                    SqlCmd = SqlCmd & " WHERE MeiosMateriaisEntradasLinhas.Entrada=" & Entrada
                    SqlCmd = SqlCmd & " AND MeiosMateriaisEntradasLinhas.CodigoMaterial='" & Replace(CodigoMaterial, "'", "''") & "'"
                    ' Removes all of this material's lines from the entry found above.
                    linhasAfectadas = FastExecNonQuery(SqlCmd)
                ElseIf TipoMovimentoTag = 1 Then
                    'Remove Artigo
                    SqlCmd = "Delete From MeiosMateriaisSaidasLinhas "
                    SqlCmd = SqlCmd & " WHERE MeiosMateriaisSaidasLinhas.Saida=" & Saida
                    SqlCmd = SqlCmd & " AND MeiosMateriaisSaidasLinhas.CodigoMaterial='" & Replace(CodigoMaterial, "'", "''") & "'"
                    linhasAfectadas = FastExecNonQuery(SqlCmd)
                End If


                ' A count of 0 leaves the payments grid unchanged.
                If linhasAfectadas > 0 Then
                    CarregaGrelha()
                End If
            Else
                lblMsg.ForeColor = Drawing.Color.Blue
                lblMsg.Text = "Aviso: Não tem permissão para eliminar dados."
                lblMsg.Visible = True

            End If

        Catch ex

            ' Conversion and query errors from this handler are shown in red.
            lblMsg.ForeColor = Drawing.Color.Red
            lblMsg.Text = "Erro: " & ex.Message
            lblMsg.Visible = True

        End Try

    End Sub

End Class
