' Handles grid events on the annual report page: paging the auxiliary-table grid, loading a
' selected edit-grid row into the edit form, and deleting one material's lines from a stock entry
' or exit. Selecting and deleting read the row's cells by the indexEdit fields and are gated by
' the permissoes flags, with warnings shown in lblMsg. Deleting takes two postbacks. The first
' stores the material code in lblAccao. A second delete with the same code finds the entry or exit
' header, deletes its lines and reloads the grid through CarregaGrelha. The payments box handler
' builds a price query limited to the day typed in txtData.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports LordaVex
Imports LordaVex.FuncoesWeb
Imports System.Drawing
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class RelatorioAnual
    Inherits System.Web.UI.Page

    Implements System.Web.SessionState.IRequiresSessionState


    Protected Sub grdDadosTabelasAuxiliares_PageIndexChanging(ByVal sender As Object, ByVal e As GridViewPageEventArgs) Handles grdDadosTabelasAuxiliares.PageIndexChanging
        ' GridView does not rebind itself when paging, so the new index is stored and the grid is
        ' reloaded by CarregaGrelhaTabelasAuxiliares.
        grdDadosTabelasAuxiliares.PageIndex = e.NewPageIndex
        CarregaGrelhaTabelasAuxiliares()
    End Sub

    Protected Sub grdDadosEdit_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles grdDadosEdit.SelectedIndexChanged

        ' GridView renders empty cells as &nbsp;, so it is stripped before testing. Rows with an
        ' empty date cell do nothing on select.
        If grdDadosEdit.SelectedRow.Cells(indexEditData).Text.Replace("&nbsp;", "") <> "" Then
            If permissoes.Alterar Then
                If (grdDadosEdit.SelectedIndex > -1) Then
                    ' The stored type is one less than the cell's value, so a Tipo cell of 2 puts
                    ' 1 in lblTipo, and an empty cell gives Val("") - 1 = -1.
                    lblTipo.Text = Val(grdDadosEdit.SelectedRow.Cells(indexEditTipo).Text.Replace("&nbsp;", "")) - 1
                    Dim CodigoMaterial As String = grdDadosEdit.SelectedRow.Cells(indexEditCodigoMaterial).Text.Replace("&nbsp;", "")
                    ' Implicit string-to-Date conversion follows the current culture, and the
                    ' outer test has already ruled out an empty cell.
                    Dim DataMovimento As Date = grdDadosEdit.SelectedRow.Cells(indexEditData).Text.Replace("&nbsp;", "")
                    ' Appending an empty string keeps the value a String before it is passed to
                    ' CarregaEdicao along with the code and date.
                    Dim Despesa As String = grdDadosEdit.SelectedRow.Cells(indexEditDespesa).Text.Replace("&nbsp;", "") & ""
                    Dim Receita As String = grdDadosEdit.SelectedRow.Cells(indexEditReceita).Text.Replace("&nbsp;", "") & ""
                    CarregaEdicao(CodigoMaterial, DataMovimento, Despesa, Receita)
                Else
                    lblMsg.ForeColor = Color.Blue
                    lblMsg.Text = "Aviso:  Nenhum registo seleccionado."
                    lblMsg.Visible = True
                End If
            Else
                lblMsg.ForeColor = Color.Blue
                lblMsg.Text = "Aviso: Não tem permissão para alterar dados."
                lblMsg.Visible = True
            End If
        End If
    End Sub

    Protected Sub grdDadosEdit_RowDeleting(ByVal sender As Object, ByVal e As GridViewDeleteEventArgs) Handles grdDadosEdit.RowDeleting
        ' Both the entry type and the exit type take the same value from lblTipoMovimento, so one
        ' filter serves whichever header table is searched.
        Dim TipoEntrada As Integer = Val(lblTipoMovimento.Text)
        Dim TipoSaida As Integer = Val(lblTipoMovimento.Text)
        Dim Codigo As Long
        Dim Linhas As Long
        Dim Cod As String
        Dim CodSql As String
        Dim MsgErro As String = ""
        Dim DelimitDataInicio As String
        Dim q As String
        Dim pesquisaDevolucao As Integer
        Dim pesquisa As Integer
        Try

            ' Rows without a date value are ignored before the permission check, so no message is
            ' shown for them.
            If (e.Values(indexEditgrdData) = Nothing) Then
                Exit Sub
            End If
            If permissoes.Apagar Then
                Cod = e.Values(indexEditgrdCodigoMaterial)

                '----DATA---
                If InStr(LordaVex.FuncoesWeb.LerWebConfig("ConnStr"), "sqloledb") Then
                    DelimitDataInicio = "'"
                Else
                    DelimitDataInicio = "#"
                End If

                '----DATA---
                Dim Data As Date = e.Values(indexEditgrdData)

                Dim msgAux As String = ""
                ' A result of 2 from ValidaMesAberto stops the delete and shows the text it
                ' returned in msgAux.
                Dim validaData As Integer = ValidaMesAberto(Data, Data, msgAux)

                If validaData = 2 Then
                    lblMsg.Text = msgAux
                    lblMsg.Visible = True
                    Exit Sub
                End If

                ' This is the confirmation step. The first click on a code only remembers it.
                ' Another click with that same code goes on to delete, and any other code restarts
                ' the confirmation.
                If Cod <> "" And lblAccao.Text <> Cod Then
                    lblAccao.Text = Cod
                    lblMsg.ForeColor = Color.Blue
                    lblMsg.Text = "Voltar a clicar para confirmar eliminação."
                    lblMsg.Visible = True
                    Exit Sub
                End If

                ' Clearing the remembered code means the next delete needs a fresh confirmation.
                lblAccao.Text = ""

                ' Single quotes are doubled so the code can sit inside a quoted SQL literal.
                CodSql = Replace(Cod, "'", "''")

                'pesquisa se existe uma materia
                pesquisaDevolucao = e.Values(indexEditTipo - 1) - 1
                ' The row's Tipo (1 entry, 2 exit) less one picks the header table. 0 searches
                ' entries; any other value searches exits.
                If pesquisaDevolucao = 0 Then
                    q = "Select Top 1 MeiosMateriaisEntradas.Entrada From MeiosMateriaisEntradas "
                    q += " WHERE MeiosMateriaisEntradas.TipoEntrada=" & TipoEntrada
                    q += " AND MeiosMateriaisEntradas.Data='" & Format(Data, "yyyy-MM-dd") & "'"
                    q += " And MeiosMateriaisEntradas.Entrada In (Select MeiosMateriaisEntradasLinhas.Entrada From MeiosMateriaisEntradasLinhas Where MeiosMateriaisEntradasLinhas.CodigoMaterial='" & CodSql & "' And MeiosMateriaisEntradasLinhas.Data='" & Format(Data, "yyyy-MM-dd") & "')"
                    ' The scalar result is the Entrada number of the first matching entry header
                    ' for that type, date and material.
                    Codigo = DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar(q)
                Else
                    q = "Select Top 1 MeiosMateriaisSaidas.Saida From MeiosMateriaisSaidas "
                    q += " WHERE MeiosMateriaisSaidas.TipoSaida=" & TipoSaida
                    q += " AND MeiosMateriaisSaidas.Data='" & Format(Data, "yyyy-MM-dd") & "'"
                    q += " And MeiosMateriaisSaidas.Saida In (Select MeiosMateriaisSaidasLinhas.Saida From MeiosMateriaisSaidasLinhas Where MeiosMateriaisSaidasLinhas.CodigoMaterial='" & CodSql & "' And MeiosMateriaisSaidasLinhas.Data='" & Format(Data, "yyyy-MM-dd") & "')"
                    Codigo = DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar(q)
                End If

                ' The value is computed the same way as the search value. Only 0 (entries) and 1
                ' (exits) delete anything, and any other value leaves Linhas at 0, so the grid is
                ' not reloaded.
                pesquisa = e.Values(indexEditTipo - 1) - 1
                If pesquisa = 0 Then
                    q = "Delete From MeiosMateriaisEntradasLinhas "
                    ' The delete filters only by header number and material code, so every line of
                    ' that material under the header is removed, whatever its date.
                    q += " WHERE MeiosMateriaisEntradasLinhas.Entrada=" & Codigo
                    q += " AND MeiosMateriaisEntradasLinhas.CodigoMaterial='" & CodSql & "'"
                    Linhas = DAL.OLEDB.LigacaoFastOLEDB.FastExecNonQuery(q)
                ElseIf pesquisa = 1 Then
                    q = "Delete From MeiosMateriaisSaidasLinhas "
                    q += " WHERE MeiosMateriaisSaidasLinhas.Saida=" & Codigo
                    q += " AND MeiosMateriaisSaidasLinhas.CodigoMaterial='" & CodSql & "'"
                    Linhas = DAL.OLEDB.LigacaoFastOLEDB.FastExecNonQuery(q)
                End If

                ' The grid is reloaded only when at least one line was deleted.
                If Linhas > 0 Then
                    CarregaGrelha()
                End If
            Else
                lblMsg.ForeColor = Color.Blue
                lblMsg.Text = "Aviso: Não tem permissão para eliminar dados."
                lblMsg.Visible = True
            End If
        Catch ex As Exception
            ' Any failure during validation, lookup or delete is shown in red with the exception
            ' message, and the grid is left as it was.
            lblMsg.ForeColor = Color.Red
            lblMsg.Text = "Erro: " & ex.Message
            lblMsg.Visible = True
        End Try
    End Sub

    Protected Sub txtPagamentosAnual_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtPagamentosAnual.TextChanged
        ' The query needs a valid date, so text in txtData that does not parse as a date ends the
        ' handler.
        If Not IsDate(txtData.Text) Then Exit Sub
        Dim DataMovimento As Date = txtData.Text

        Dim q As String
        q = "SELECT MeiosMateriaisEntradasLinhas.Preco AS Anual"
        q += " FROM (MeiosMateriaisEntradasLinhas INNER JOIN MeiosMateriaisEntradas ON (MeiosMateriaisEntradasLinhas.Armazem = MeiosMateriaisEntradas.Armazem) AND (MeiosMateriaisEntradasLinhas.Entrada = MeiosMateriaisEntradas.Entrada)) INNER JOIN MeiosMateriais ON MeiosMateriaisEntradasLinhas.CodigoMaterial = MeiosMateriais.CodigoMaterial"
        ' Only materials of CodigoTipo 9 on entries of TipoEntrada 10 with a positive price are
        ' selected.
        q += " Where MeiosMateriais.CodigoTipo=9 And MeiosMateriaisEntradas.TipoEntrada=10 And MeiosMateriaisEntradasLinhas.Preco>0"
        q += " And MeiosMateriaisEntradasLinhas.Data>='" & Format(DataMovimento, "yyyy-MM-dd") & "'"
        ' The lower and upper bounds are the same day, so the range covers only the date in
        ' txtData.
        q += " And MeiosMateriaisEntradasLinhas.Data<='" & Format(DataMovimento, "yyyy-MM-dd") & "'"

    End Sub

End Class
