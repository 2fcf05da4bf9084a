' Records and edits the amounts behind the annual report as rows in the material entry and exit
' tables, in warehouse "1". The new-record button writes a header row and then one line row, in
' either the entry tables or the exit tables. It chooses the tables from the movement type label
' and from which of the payment, receipt and expense boxes is filled, and takes each row number
' from ProximoNumero. The edit button finds existing lines by warehouse, material and date and
' rewrites their price; for report rows it can also set the employee on the header. The material
' and date come from the form or from the selected row of a grid, depending on lblOrigemDados.
' Both handlers build SQL text by concatenation, pass material codes through TextoSQL, and reload
' the grids only when the last statement reports affected rows.
Imports LordaVex.DAL.OLEDB.LigacaoFastOLEDB
Imports LordaVex.FuncoesWeb

Partial Class RelatorioAnual
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

#Region " Botões Comando "

    ''' <summary>
    ''' Creates one movement per click: a header row, then a line row that points back to it through
    ''' the same number and warehouse. The line's number needs the header's number, so the header
    ''' must be written first. Which pair of tables is used depends on the checks below, taken in
    ''' order.
    ''' </summary>
    Protected Sub btnNovoRegisto_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles btnNovoRegisto.Click

        Dim Preco As Double
        Dim Data As Date
        Dim Tipo, TipoMovimento, UnidadeMovimentacao As Integer
        Dim Contador, NumeroEmpregado, NumeroMovimento, TotalRegistos As Long
        Dim strSQL, Armazem, CodigoMaterial As String
        Dim Parte() As String

        ' Every row goes to warehouse "1". Exit lines are always written with UnidadeMovimentacao
        ' 0, and the edit handler finds exit lines by that same 0.
        Armazem = "1"
        UnidadeMovimentacao = 0
        TotalRegistos = 0
        ' Nothing happens when the date box is empty. CDate reads the text in the current culture
        ' and throws if it cannot parse it.
        If txtData.Text <> "" Then
            Data = CDate(txtData.Text)
            ' Val gives 0 for an empty or non-numeric label. A type that matches none of the
            ' branches below inserts nothing and leaves TotalRegistos at 0.
            TipoMovimento = CInt(Val(lblTipoMovimento.Text))

            ' When the payments box is visible, this branch wins over the general one for the same
            ' type. It always writes an entry, with no check that a material or an amount was
            ' given. NumeroEmpregado is never read here, so the header gets 0.
            If TipoMovimento = IndexFiltrosCamposgrdFiltro And txtPagamentosAnual.Visible = True Then
                ' The empty filter asks ProximoNumero for a number across the whole entry header
                ' table.
                NumeroMovimento = ProximoNumero("Entrada", "MeiosMateriaisEntradas", 1, "", 0, 1)
                CodigoMaterial = TextoSQL(cboCodigoMaterialDescricao.SelectedValue)
                ' A material with no row or no type gives "", which Val turns into type 0.
                Tipo = Val(FastExecScalar("Select MeiosMateriais.CodigoTipo From MeiosMateriais Where MeiosMateriais.codigoMaterial='" & CodigoMaterial & "'") & "")
                ' Eleven slots, 0 to 10, joined with no separator. With entry 5, type T and no
                ' employee, the text ends in Values(5, '1', T, '<year-month-day>', 0).
                ReDim Parte(10)
                Parte(0) = "Insert Into MeiosMateriaisEntradas(Entrada, Armazem, TipoEntrada, Data, NumeroEmpregado) Values("
                Parte(1) = NumeroMovimento
                Parte(2) = ", '"
                Parte(3) = Armazem
                Parte(4) = "', "
                Parte(5) = TipoMovimento
                Parte(6) = ", '"
                Parte(7) = Format(Data, "yyyy-MM-dd")
                Parte(8) = "', "
                Parte(9) = NumeroEmpregado
                Parte(IndexFiltrosCamposgrdFiltro) = ")"
                strSQL = Join(Parte, "")
                ' TotalRegistos is overwritten by each statement, so only the line insert further
                ' down decides whether the grid reloads.
                TotalRegistos = FastExecNonQuery(strSQL)

                ' The line number is scoped to this entry and warehouse, so it depends on NumeroMovimento
                ' from the header above.
                Contador = ProximoNumero("Contador", "MeiosMateriaisEntradasLinhas", 1, "Entrada=" & NumeroMovimento & " And Armazem='" & Armazem & "'", 0, 1)
                ' Val only accepts "." as the decimal point, so a comma is turned into one first:
                ' "12,50" becomes "12.50", which gives 12.5. An empty box gives 0.
                Preco = Val(txtPagamentosAnual.Text.Replace(",", "."))
                ' Thirteen slots here, because the line row has six values.
                ReDim Parte(12)
                Parte(0) = "Insert Into MeiosMateriaisEntradasLinhas(Entrada, Armazem, Contador, CodigoMaterial, Data, Preco) Values("
                Parte(1) = NumeroMovimento
                Parte(2) = ", '"
                Parte(3) = Armazem
                Parte(4) = "', "
                Parte(5) = Contador
                Parte(6) = ", '"
                Parte(7) = CodigoMaterial
                Parte(8) = "', '"
                Parte(9) = Format(Data, "yyyy-MM-dd")
                Parte(IndexFiltrosCamposgrdFiltro) = "', "
                ' Str always writes "." as the decimal point and puts a leading space before
                ' positive values, so 12.5 becomes " 12.5" in the SQL.
                Parte(indexEditTipo) = Str(Preco).Replace(",", ".")
                Parte(12) = ")"
                strSQL = Join(Parte, "")
                TotalRegistos = FastExecNonQuery(strSQL)
            ElseIf TipoMovimento = IndexFiltrosCamposgrdFiltro Then
                If txtReceita.Text <> "" And cboCodigoMaterialDescricao.SelectedValue <> "" Then
                    NumeroMovimento = ProximoNumero("Entrada", "MeiosMateriaisEntradas", 1, "", 0, 1)
                    CodigoMaterial = TextoSQL(cboCodigoMaterialDescricao.SelectedValue)
                    Tipo = Val(FastExecScalar("Select MeiosMateriais.CodigoTipo From MeiosMateriais Where MeiosMateriais.codigoMaterial='" & CodigoMaterial & "'") & "")
                    ' The employee is stored only for material types 6 or 7, and only when the
                    ' combo is shown and has a value; otherwise 0 is written. CLng throws if the
                    ' selected value is not numeric.
                    If (Tipo = 6 Or Tipo = 7) And cboNumeroEmpregado.Visible And cboNumeroEmpregado.SelectedValue <> "" Then
                        NumeroEmpregado = CLng(cboNumeroEmpregado.SelectedValue)
                    End If
                    ReDim Parte(10)
                    Parte(0) = "Insert Into MeiosMateriaisEntradas(Entrada, Armazem, TipoEntrada, Data, NumeroEmpregado) Values("
                    Parte(1) = NumeroMovimento
                    Parte(2) = ", '"
                    Parte(3) = Armazem
                    Parte(4) = "', "
                    Parte(5) = TipoMovimento
                    Parte(6) = ", '"
                    Parte(7) = Format(Data, "yyyy-MM-dd")
                    Parte(8) = "', "
                    Parte(9) = NumeroEmpregado
                    Parte(IndexFiltrosCamposgrdFiltro) = ")"
                    strSQL = Join(Parte, "")
                    TotalRegistos = FastExecNonQuery(strSQL)

                    Contador = ProximoNumero("Contador", "MeiosMateriaisEntradasLinhas", 1, "Entrada=" & NumeroMovimento & " And Armazem='" & Armazem & "'", 0, 1)
                    Preco = Val(txtReceita.Text.Replace(",", "."))
                    ReDim Parte(12)
                    Parte(0) = "Insert Into MeiosMateriaisEntradasLinhas(Entrada, Armazem, Contador, CodigoMaterial, Data, Preco) Values("
                    Parte(1) = NumeroMovimento
                    Parte(2) = ", '"
                    Parte(3) = Armazem
                    Parte(4) = "', "
                    Parte(5) = Contador
                    Parte(6) = ", '"
                    Parte(7) = CodigoMaterial
                    Parte(8) = "', '"
                    Parte(9) = Format(Data, "yyyy-MM-dd")
                    Parte(IndexFiltrosCamposgrdFiltro) = "', "
                    Parte(indexEditTipo) = Str(Preco).Replace(",", ".")
                    Parte(12) = ")"
                    strSQL = Join(Parte, "")
                    TotalRegistos = FastExecNonQuery(strSQL)

                ElseIf txtDespesa.Text <> "" Then
                    ' Exit headers are numbered separately from entries, by ProximoNumero on the
                    ' Saida column of the exit table.
                    NumeroMovimento = ProximoNumero("Saida", "MeiosMateriaisSaidas", 1, "", 0, 1)
                    ' Nine slots; the date is the last value, so slot 8 closes both the quote and
                    ' the parenthesis.
                    ReDim Parte(8)
                    Parte(0) = "Insert Into MeiosMateriaisSaidas(Saida, Armazem, TipoSaida, Data) Values("
                    Parte(1) = NumeroMovimento
                    Parte(2) = ", '"
                    Parte(3) = Armazem
                    Parte(4) = "', "
                    Parte(5) = TipoMovimento
                    Parte(6) = ", '"
                    Parte(7) = Format(Data, "yyyy-MM-dd")
                    Parte(8) = "')"
                    strSQL = Join(Parte, "")
                    TotalRegistos = FastExecNonQuery(strSQL)

                    ' The material is not checked on the expense path, so an empty selection is
                    ' written as ''.
                    CodigoMaterial = TextoSQL(cboCodigoMaterialDescricao.SelectedValue)
                    Preco = Val(txtDespesa.Text.Replace(",", "."))
                    ReDim Parte(12)
                    ' Exit lines have no Contador; the line is tied to its header only by Saida
                    ' and Armazem.
                    Parte(0) = "Insert Into MeiosMateriaisSaidasLinhas(Saida, Armazem, UnidadeMovimentacao, CodigoMaterial, Data, Preco) Values("
                    Parte(1) = NumeroMovimento
                    Parte(2) = ", '"
                    Parte(3) = Armazem
                    Parte(4) = "', "
                    Parte(5) = UnidadeMovimentacao
                    Parte(6) = ", '"
                    Parte(7) = CodigoMaterial
                    Parte(8) = "', '"
                    Parte(9) = Format(Data, "yyyy-MM-dd")
                    Parte(IndexFiltrosCamposgrdFiltro) = "', "
                    Parte(indexEditTipo) = Str(Preco).Replace(",", ".")
                    Parte(12) = ")"
                    strSQL = Join(Parte, "")
                    TotalRegistos = FastExecNonQuery(strSQL)

                End If
            ElseIf TipoMovimento = indexEditTipo Then
                If txtReceita.Text <> "" And cboCodigoMaterialDescricao.SelectedValue <> "" Then
                    NumeroMovimento = ProximoNumero("Entrada", "MeiosMateriaisEntradas", 1, "", 0, 1)
                    CodigoMaterial = TextoSQL(cboCodigoMaterialDescricao.SelectedValue)
                    Tipo = Val(FastExecScalar("Select MeiosMateriais.CodigoTipo From MeiosMateriais Where MeiosMateriais.codigoMaterial='" & CodigoMaterial & "'") & "")
                    ' The type check and the employee rule are the same as in the branch above:
                    ' types 6 or 7, a visible combo and a chosen value.
                    If (Tipo = 6 Or Tipo = 7) And cboNumeroEmpregado.Visible And cboNumeroEmpregado.SelectedValue <> "" Then
                        NumeroEmpregado = CLng(cboNumeroEmpregado.SelectedValue)
                    End If
                    ReDim Parte(10)
                    Parte(0) = "Insert Into MeiosMateriaisEntradas(Entrada, Armazem, TipoEntrada, Data, NumeroEmpregado) Values("
                    Parte(1) = NumeroMovimento
                    Parte(2) = ", '"
                    Parte(3) = Armazem
                    Parte(4) = "', "
                    Parte(5) = TipoMovimento
                    Parte(6) = ", '"
                    Parte(7) = Format(Data, "yyyy-MM-dd")
                    Parte(8) = "', "
                    Parte(9) = NumeroEmpregado
                    Parte(IndexFiltrosCamposgrdFiltro) = ")"
                    strSQL = Join(Parte, "")
                    TotalRegistos = FastExecNonQuery(strSQL)

                    Contador = ProximoNumero("Contador", "MeiosMateriaisEntradasLinhas", 1, "Entrada=" & NumeroMovimento & " And Armazem='" & Armazem & "'", 0, 1)
                    Preco = Val(txtReceita.Text.Replace(",", "."))
                    ReDim Parte(12)
                    Parte(0) = "Insert Into MeiosMateriaisEntradasLinhas(Entrada, Armazem, Contador, CodigoMaterial, Data, Preco) Values("
                    Parte(1) = NumeroMovimento
                    Parte(2) = ", '"
                    Parte(3) = Armazem
                    Parte(4) = "', "
                    Parte(5) = Contador
                    Parte(6) = ", '"
                    Parte(7) = CodigoMaterial
                    Parte(8) = "', '"
                    Parte(9) = Format(Data, "yyyy-MM-dd")
                    Parte(IndexFiltrosCamposgrdFiltro) = "', "
                    Parte(indexEditTipo) = Str(Preco).Replace(",", ".")
                    Parte(12) = ")"
                    strSQL = Join(Parte, "")
                    TotalRegistos = FastExecNonQuery(strSQL)

                ElseIf txtDespesa.Text <> "" Then
                    NumeroMovimento = ProximoNumero("Saida", "MeiosMateriaisSaidas", 1, "", 0, 1)
                    ReDim Parte(8)
                    Parte(0) = "Insert Into MeiosMateriaisSaidas(Saida, Armazem, TipoSaida, Data) Values("
                    Parte(1) = NumeroMovimento
                    Parte(2) = ", '"
                    Parte(3) = Armazem
                    Parte(4) = "', "
                    Parte(5) = TipoMovimento
                    Parte(6) = ", '"
                    Parte(7) = Format(Data, "yyyy-MM-dd")
                    Parte(8) = "')"
                    strSQL = Join(Parte, "")
                    TotalRegistos = FastExecNonQuery(strSQL)

                    CodigoMaterial = TextoSQL(cboCodigoMaterialDescricao.SelectedValue)
                    Preco = Val(txtDespesa.Text.Replace(",", "."))
                    ReDim Parte(12)
                    Parte(0) = "Insert Into MeiosMateriaisSaidasLinhas(Saida, Armazem, UnidadeMovimentacao, CodigoMaterial, Data, Preco) Values("
                    Parte(1) = NumeroMovimento
                    Parte(2) = ", '"
                    Parte(3) = Armazem
                    Parte(4) = "', "
                    Parte(5) = UnidadeMovimentacao
                    Parte(6) = ", '"
                    Parte(7) = CodigoMaterial
                    Parte(8) = "', '"
                    Parte(9) = Format(Data, "yyyy-MM-dd")
                    Parte(IndexFiltrosCamposgrdFiltro) = "', "
                    Parte(indexEditTipo) = Str(Preco).Replace(",", ".")
                    Parte(12) = ")"
                    strSQL = Join(Parte, "")
                    TotalRegistos = FastExecNonQuery(strSQL)
                End If
            End If
            ' Reloads only when the last insert reported rows. A header written without its line
            ' does not trigger a reload by itself.
            If TotalRegistos > 0 Then
                CarregaGrelha()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Updates rows that already exist instead of inserting new ones. lblOrigemDados names the
    ''' source of the material and the date: the report form itself, or the selected row of the
    ''' forecast, payments or term-account grid. Lines are matched by warehouse, material and date,
    ''' not by their number.
    ''' </summary>
    Protected Sub btnAlterarRegisto_Click(ByVal sender As Object, ByVal e As System.Web.UI.ImageClickEventArgs) Handles btnAlterarRegisto.Click

        Dim Preco As Double
        Dim Data As Date
        Dim Tipo, TipoMovimento As Integer
        Dim NumeroEmpregado, Codigo, TotalRegistos As Long
        Dim Armazem, strSQL, CodigoMaterial As String
        Dim Parte() As String

        Armazem = "1"
        ' TipoMovimento stays 0 in this handler. Its only use is to match the UnidadeMovimentacao
        ' 0 that the new-record handler writes into exit lines.
        TipoMovimento = 0
        TotalRegistos = 0
        ' Report edits also need a date in the box. A source label matching none of the four cases
        ' below changes nothing.
        If lblOrigemDados.Text = "Relatorio" And txtData.Text <> "" Then
            Data = CDate(txtData.Text)
            CodigoMaterial = TextoSQL(cboCodigoMaterialDescricao.SelectedValue)
            Tipo = Val(FastExecScalar("Select MeiosMateriais.CodigoTipo From MeiosMateriais Where MeiosMateriais.codigoMaterial='" & CodigoMaterial & "'") & "")
            ' Here types 6 to 8 allow an employee, while the new-record handler accepts only 6 or
            ' 7.
            If (Tipo >= 6 And Tipo <= 8) And cboNumeroEmpregado.Visible And cboNumeroEmpregado.SelectedValue <> "" Then
                NumeroEmpregado = CLng(cboNumeroEmpregado.SelectedValue)
            End If
            ' lblTipo "0" selects the receipt side, meaning the entry tables; any other text
            ' selects the expense side. CDbl reads the amount in the current culture and throws on
            ' an empty box, unlike the Val parsing used on insert.
            If lblTipo.Text = "0" Then
                Preco = CDbl(txtReceita.Text)
                ' The header's employee is changed only when one was chosen; otherwise the stored
                ' employee is left as it is.
                If NumeroEmpregado <> 0 Then
                    strSQL = "Select MeiosMateriaisEntradasLinhas.Entrada From MeiosMateriaisEntradasLinhas"
                    strSQL &= " Where MeiosMateriaisEntradasLinhas.Armazem='" & Armazem & "'"
                    strSQL &= " And MeiosMateriaisEntradasLinhas.CodigoMaterial='" & CodigoMaterial & "'"
                    strSQL &= " And MeiosMateriaisEntradasLinhas.Data='" & Format(Data, "yyyy-MM-dd") & "'"
                    ' The scalar gives the Entrada of the first matching line. If several entries
                    ' share the material and the date, only that one header gets the employee.
                    Codigo = CLng(FastExecScalar(strSQL))

                    strSQL = "Update MeiosMateriaisEntradas Set NumeroEmpregado=" & NumeroEmpregado
                    ReDim Parte(5)
                    Parte(0) = strSQL
                    Parte(1) = " Where MeiosMateriaisEntradas.Entrada="
                    Parte(2) = Codigo
                    Parte(3) = " And MeiosMateriaisEntradas.Armazem='"
                    Parte(4) = Armazem
                    Parte(5) = "'"
                    strSQL = Join(Parte, "")
                    TotalRegistos = FastExecNonQuery(strSQL)
                End If

                ' The price goes to every entry line with this warehouse, material and date,
                ' whatever its Entrada. Its count replaces the one from the employee update.
                strSQL = "Update MeiosMateriaisEntradasLinhas Set Preco=" & Str(Preco).Replace(",", ".")
                strSQL &= " Where MeiosMateriaisEntradasLinhas.Armazem='" & Armazem & "'"
                strSQL &= " And MeiosMateriaisEntradasLinhas.CodigoMaterial='" & CodigoMaterial & "'"
                strSQL &= " And MeiosMateriaisEntradasLinhas.Data='" & Format(Data, "yyyy-MM-dd") & "'"
                TotalRegistos = FastExecNonQuery(strSQL)

            Else
                Preco = CDbl(txtDespesa.Text)
                If NumeroEmpregado <> 0 Then
                    strSQL = "Select MeiosMateriaisSaidasLinhas.Saida From MeiosMateriaisSaidasLinhas"
                    strSQL &= " Where MeiosMateriaisSaidasLinhas.Armazem='" & Armazem & "'"
                    strSQL &= " And MeiosMateriaisSaidasLinhas.CodigoMaterial='" & CodigoMaterial & "'"
                    strSQL &= " And MeiosMateriaisSaidasLinhas.Data='" & Format(Data, "yyyy-MM-dd") & "'"
                    ' Same lookup as on the receipt side, but for the Saida of the first matching
                    ' exit line.
                    Codigo = CLng(FastExecScalar(strSQL))

                    strSQL = "Update MeiosMateriaisSaidas Set MeiosMateriaisSaidas.NumeroEmpregado=" & NumeroEmpregado
                    ReDim Parte(5)
                    Parte(0) = strSQL
                    Parte(1) = " Where MeiosMateriaisSaidas.Saida="
                    Parte(2) = Codigo
                    Parte(3) = " And MeiosMateriaisSaidas.Armazem='"
                    Parte(4) = Armazem
                    Parte(5) = "'"
                    strSQL = Join(Parte, "")
                    TotalRegistos = FastExecNonQuery(strSQL)
                End If

                ' On the exit side, the match also requires UnidadeMovimentacao to equal
                ' TipoMovimento, which is 0.
                strSQL = "Update MeiosMateriaisSaidasLinhas Set Preco=" & Str(Preco).Replace(",", ".")
                strSQL &= " Where MeiosMateriaisSaidasLinhas.Armazem='" & Armazem & "'"
                ReDim Parte(4)
                Parte(0) = strSQL
                Parte(1) = " And MeiosMateriaisSaidasLinhas.CodigoMaterial='"
                Parte(2) = CodigoMaterial
                Parte(3) = "' And MeiosMateriaisSaidasLinhas.UnidadeMovimentacao="
                Parte(4) = TipoMovimento
                strSQL = Join(Parte, "")
                strSQL &= " And MeiosMateriaisSaidasLinhas.Data='" & Format(Data, "yyyy-MM-dd") & "'"
                TotalRegistos = FastExecNonQuery(strSQL)
            End If

        ElseIf lblOrigemDados.Text = "Previsao" Then
            ' GridView renders empty cells as "&nbsp;", which is stripped before parsing. Column 7
            ' holds the date and column 6 the material. A row must be selected, or SelectedRow is
            ' Nothing.
            Data = CDate(grdDadosPrevisao.SelectedRow.Cells(indexPrevisaoData).Text.Replace("&nbsp;", ""))
            CodigoMaterial = TextoSQL(grdDadosPrevisao.SelectedRow.Cells(indexPrevisaoCodigoMaterial).Text.Replace("&nbsp;", ""))
            ' A receipt takes priority over an expense. If both boxes are empty, nothing is
            ' updated and the grids are not reloaded.
            If txtReceita.Text <> "" Then
                Preco = CDbl(txtReceita.Text)
                strSQL = "Update MeiosMateriaisEntradasLinhas Set Preco=" & Str(Preco).Replace(",", ".")
                strSQL &= " Where MeiosMateriaisEntradasLinhas.Armazem='" & Armazem & "'"
                strSQL &= " And MeiosMateriaisEntradasLinhas.CodigoMaterial='" & CodigoMaterial & "'"
                strSQL &= " And MeiosMateriaisEntradasLinhas.Data='" & Format(Data, "yyyy-MM-dd") & "'"
                TotalRegistos = FastExecNonQuery(strSQL)
            ElseIf txtDespesa.Text <> "" Then
                Preco = CDbl(txtDespesa.Text)
                strSQL = "Update MeiosMateriaisSaidasLinhas Set Preco=" & Str(Preco).Replace(",", ".")
                strSQL &= " Where MeiosMateriaisSaidasLinhas.Armazem='" & Armazem & "'"
                ReDim Parte(4)
                Parte(0) = strSQL
                Parte(1) = " And MeiosMateriaisSaidasLinhas.CodigoMaterial='"
                Parte(2) = CodigoMaterial
                Parte(3) = "' And MeiosMateriaisSaidasLinhas.UnidadeMovimentacao="
                Parte(4) = TipoMovimento
                strSQL = Join(Parte, "")
                strSQL &= " And MeiosMateriaisSaidasLinhas.Data='" & Format(Data, "yyyy-MM-dd") & "'"
                TotalRegistos = FastExecNonQuery(strSQL)
            End If

        ElseIf lblOrigemDados.Text = "Pagamentos" Then
            ' Payment amounts live only in entry lines. The date and material come from the
            ' selected payments row, which must exist.
            Preco = CDbl(txtPagamentosAnual.Text)
            Data = CDate(grdDadosPagamentos.SelectedRow.Cells(indexPagamentosData).Text.Replace("&nbsp;", ""))
            CodigoMaterial = TextoSQL(grdDadosPagamentos.SelectedRow.Cells(indexPagamentosCodigoMaterial).Text.Replace("&nbsp;", ""))
            strSQL = "Update MeiosMateriaisEntradasLinhas Set Preco=" & Str(Preco).Replace(",", ".")
            strSQL &= " Where MeiosMateriaisEntradasLinhas.Armazem='" & Armazem & "'"
            strSQL &= " And MeiosMateriaisEntradasLinhas.CodigoMaterial='" & CodigoMaterial & "'"
            strSQL &= " And MeiosMateriaisEntradasLinhas.Data='" & Format(Data, "yyyy-MM-dd") & "'"
            TotalRegistos = FastExecNonQuery(strSQL)

        ElseIf lblOrigemDados.Text = "ContaPrazo" Then
            ' Term-account edits take the amount from the receipt box and update entry lines only.
            Preco = CDbl(txtReceita.Text)
            Data = CDate(grdDadosContaPrazo.SelectedRow.Cells(indexContaPrazoData).Text.Replace("&nbsp;", ""))
            CodigoMaterial = TextoSQL(grdDadosContaPrazo.SelectedRow.Cells(indexContaPrazoCodigoMaterial).Text.Replace("&nbsp;", ""))
            strSQL = "Update MeiosMateriaisEntradasLinhas Set Preco=" & Str(Preco).Replace(",", ".")
            strSQL &= " Where MeiosMateriaisEntradasLinhas.Armazem='" & Armazem & "'"
            strSQL &= " And MeiosMateriaisEntradasLinhas.CodigoMaterial='" & CodigoMaterial & "'"
            strSQL &= " And MeiosMateriaisEntradasLinhas.Data='" & Format(Data, "yyyy-MM-dd") & "'"
            TotalRegistos = FastExecNonQuery(strSQL)

        End If
        ' In a single-line If, both calls after Then are conditional, so neither grid reloads when
        ' nothing was updated. The edit grid reloads for the source that was just edited.
        If TotalRegistos > 0 Then CarregaGrelha() : CarregaGrelhaEdit(lblOrigemDados.Text)

    End Sub

#End Region

    ''' <summary>
    ''' Appending "" turns Nothing into an empty string, and each single quote is doubled so the
    ''' value fits inside a quoted SQL literal: a'b becomes a''b.
    ''' </summary>
    Private Shared Function TextoSQL(ByVal Valor As String) As String
        Return (Valor & "").Replace("'", "''")
    End Function

End Class
