Option Explicit On

Imports System.Web.UI.WebControls
Imports LordaVex
Imports FirstDayOfWeek = Microsoft.VisualBasic.FirstDayOfWeek ' System.Web.UI.WebControls has a FirstDayOfWeek of its own, where Sunday is 0

Partial Public Class relatorios_rptPontoEmpPagina
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' One handler formats every row of the grdDados248 to grdDados288 grids. Header rows turn
    ''' numbered punch headers into Entrada/Saída, strip the E_/F_/S_ prefixes and record where the
    ''' extras and absence columns end. Data rows fill in employee, schedule, location, weekday,
    ''' date, punch times and bank-hours balance, using page-level fields carried from earlier rows.
    ''' Header and data rows then go through the same column-hiding pass. Exceptions are swallowed,
    ''' so a failing row keeps whatever formatting it had reached.
    ''' </summary>
    Protected Sub grdDados_RowData(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.GridViewRowEventArgs) Handles grdDados248.RowDataBound, grdDados249.RowDataBound, grdDados250.RowDataBound, grdDados251.RowDataBound, grdDados252.RowDataBound, grdDados253.RowDataBound, grdDados254.RowDataBound, grdDados255.RowDataBound, grdDados256.RowDataBound, grdDados257.RowDataBound, grdDados258.RowDataBound, grdDados259.RowDataBound, grdDados260.RowDataBound, grdDados261.RowDataBound, grdDados262.RowDataBound, grdDados263.RowDataBound, grdDados264.RowDataBound, grdDados265.RowDataBound, grdDados266.RowDataBound, grdDados267.RowDataBound, grdDados268.RowDataBound, grdDados269.RowDataBound, grdDados270.RowDataBound, grdDados271.RowDataBound, grdDados272.RowDataBound, grdDados273.RowDataBound, grdDados274.RowDataBound, grdDados275.RowDataBound, grdDados276.RowDataBound, grdDados277.RowDataBound, grdDados278.RowDataBound, grdDados279.RowDataBound, grdDados280.RowDataBound, grdDados281.RowDataBound, grdDados282.RowDataBound, grdDados283.RowDataBound, grdDados284.RowDataBound, grdDados285.RowDataBound, grdDados286.RowDataBound, grdDados287.RowDataBound, grdDados288.RowDataBound
        Dim intPrimeiraColunaHorarios, i As Integer
        Dim intColunasHorarios, intCor As Integer

        Dim blnAcumulado As Boolean
        Dim dtSaldoBH, dtMaximoBHMensal, dtTotalHorasGozadas As Date

        Dim dtHoraIF As Date

        Dim intCodigoCor As Integer
        Dim intPulaColuna As Integer

        Dim lngHorarioEmp As Long


        Dim lngCorPicagem As Long
        Dim lngLocalizacao As Long

        Dim strHora, strCodigoCor As String
        Dim strData As String
        Dim strHoraData As String
        Dim strLocalizacao As String

        Dim strCorHora As String
        Dim sinModoTrabalho As Integer

        Dim strSQL As String = ""
        Dim strMaximoBHMensalHorario As String
        Dim strMaximoBHMensal As String

        ' LermaxPontosDia gives the number of punch columns. Header labels loop from 0 to that
        ' number inclusive, but only numeric header texts are changed. Data rows loop up to one
        ' less.
        intColunasHorarios = LermaxPontosDia()

        Try
            blnAcumulado = lngNumeroPessoal > 0 And Not (lngNumeroPessoal = Val(e.Row.Cells(0).Text.Replace("&nbsp;", "")))
            If blnAcumulado = True Then
            End If

            ' Punch columns start at cell 8. Cells 0 to 7 hold employee number, name, cost centre,
            ' workshop, schedule, location, weekday and date, as the data row code below writes
            ' them.
            intPrimeiraColunaHorarios = 8
            If e.Row.RowType = DataControlRowType.Header Then
                intPrimeiraColunaHorarios = 8

                'Meter header das picagens
                sinModoTrabalho = 1
                ' A numeric header text is the punch's position, and odd positions become
                ' "Entrada" and even ones "Saída". Example: headers 1, 2, 3, 4 become Entrada,
                ' Saída, Entrada, Saída. For connection strings without "sqloledb", the cells are
                ' shifted by 2 when blnOcultarExtrasFaltasWeb is set.
                For i = 0 To intColunasHorarios
                    If InStr(LerWebConfig("ConnStr"), "sqloledb") Then
                        If IsNumeric(e.Row.Cells(intPrimeiraColunaHorarios + i).Text)
                            e.Row.Cells(intPrimeiraColunaHorarios + i).Text = IIf(CInt(e.Row.Cells(intPrimeiraColunaHorarios + i).Text) Mod 2 = 1, "Entrada", "Saída")
                        End If
                    Else
                        If IsNumeric(e.Row.Cells(CInt(intPrimeiraColunaHorarios + i + IIf(blnOcultarExtrasFaltasWeb, 2, 0))).Text) Then
                            e.Row.Cells(CInt(intPrimeiraColunaHorarios + i + IIf(blnOcultarExtrasFaltasWeb, 2, 0))).Text = IIf(CInt(e.Row.Cells(CInt(intPrimeiraColunaHorarios + i + IIf(blnOcultarExtrasFaltasWeb, 2, 0))).Text) Mod 2 = 1, "Entrada", "Saída")
                        End If
                    End If


                Next i
                If Not blnOcultarExtrasFaltasWeb Then
                    ' The columns after the punches, total and saldo carry prefixed names. E_
                    ' marks extras (found at position 1 or 2), F_ marks absences and S_ is only
                    ' stripped. Mid keeps the text after "E_", so "E_X" and "xE_X" both become
                    ' "X". The last E_ and F_ indexes go into page fields that data rows use to
                    ' colour those columns.
                    For i = intPrimeiraColunaHorarios + intColunasHorarios + 2 To e.Row.Cells.Count - 1
                        If InStr(e.Row.Cells(i).Text, "E_") = 1 Or InStr(e.Row.Cells(i).Text, "E_") = 2 Then
                            e.Row.Cells(i).Text = Mid(e.Row.Cells(i).Text, InStr(e.Row.Cells(i).Text, "E_") + 2)
                            UltimaColunaExtras = i
                        End If
                        If Left(e.Row.Cells(i).Text, 2) = "F_" Then
                            e.Row.Cells(i).Text = Mid(e.Row.Cells(i).Text, 3)
                            UltimaColunaFaltas = i
                        End If

                        If Left(e.Row.Cells(i).Text, 2) = "S_" Then
                            e.Row.Cells(i).Text = Mid(e.Row.Cells(i).Text, 3)
                        End If
                    Next i
                End If


                ' On sqloledb connections, the trailing 7 cells are hidden, or 8 when intTotais is
                ' 2, plus the notes cell when extras are hidden. Data rows repeat the same hiding
                ' so the body stays aligned with the header.
                If InStr(LerWebConfig("ConnStr"), "sqloledb") Then
                    If blnOcultarExtrasFaltasWeb Then
                        e.Row.Cells(e.Row.Cells.Count - IndexNotas).Visible = False
                    End If

                    If intTotais = 2 Then
                        e.Row.Cells(e.Row.Cells.Count - 8).Visible = False
                        e.Row.Cells(e.Row.Cells.Count - 7).Visible = False
                        e.Row.Cells(e.Row.Cells.Count - 6).Visible = False
                        e.Row.Cells(e.Row.Cells.Count - 5).Visible = False
                        e.Row.Cells(e.Row.Cells.Count - 4).Visible = False
                        e.Row.Cells(e.Row.Cells.Count - 3).Visible = False
                        e.Row.Cells(e.Row.Cells.Count - 2).Visible = False
                        e.Row.Cells(e.Row.Cells.Count - 1).Visible = False
                    Else
                        e.Row.Cells(e.Row.Cells.Count - 7).Visible = False
                        e.Row.Cells(e.Row.Cells.Count - 6).Visible = False
                        e.Row.Cells(e.Row.Cells.Count - 5).Visible = False
                        e.Row.Cells(e.Row.Cells.Count - 4).Visible = False
                        e.Row.Cells(e.Row.Cells.Count - 3).Visible = False
                        e.Row.Cells(e.Row.Cells.Count - 2).Visible = False
                        e.Row.Cells(e.Row.Cells.Count - 1).Visible = False
                    End If


                End If


            End If



            If e.Row.RowType = DataControlRowType.DataRow Then
                sinModoTrabalho = 3

                If InStr(LerWebConfig("ConnStr"), "sqloledb") Then
                    If blnOcultarExtrasFaltasWeb Then
                        e.Row.Cells(e.Row.Cells.Count - IndexNotas).Visible = False
                    End If
                    If intTotais = 2 Then
                        e.Row.Cells(e.Row.Cells.Count - 8).Visible = False
                        e.Row.Cells(e.Row.Cells.Count - 7).Visible = False
                        e.Row.Cells(e.Row.Cells.Count - 6).Visible = False
                        e.Row.Cells(e.Row.Cells.Count - 5).Visible = False
                        e.Row.Cells(e.Row.Cells.Count - 4).Visible = False
                        e.Row.Cells(e.Row.Cells.Count - 3).Visible = False
                        e.Row.Cells(e.Row.Cells.Count - 2).Visible = False
                        e.Row.Cells(e.Row.Cells.Count - 1).Visible = False
                    Else
                        e.Row.Cells(e.Row.Cells.Count - 7).Visible = False
                        e.Row.Cells(e.Row.Cells.Count - 6).Visible = False
                        e.Row.Cells(e.Row.Cells.Count - 5).Visible = False
                        e.Row.Cells(e.Row.Cells.Count - 4).Visible = False
                        e.Row.Cells(e.Row.Cells.Count - 3).Visible = False
                        e.Row.Cells(e.Row.Cells.Count - 2).Visible = False
                        e.Row.Cells(e.Row.Cells.Count - 1).Visible = False
                    End If

                End If

                ' The saldo cell sits right after the total, at 8 + punch count + 1. Any "-" in it
                ' turns it red.
                If InStr(e.Row.Cells(intPrimeiraColunaHorarios + intColunasHorarios + 1).Text, "-") > 0 Then
                    e.Row.Cells(intPrimeiraColunaHorarios + intColunasHorarios + 1).ForeColor = Drawing.Color.Red
                End If

                ' Bank-hours handling runs only when compensation absence codes are configured.
                ' Rows with an employee number and a Data are daily rows. Other rows are treated
                ' as total rows in the Else branch below.
                If strCodigosFaltaCompensacao <> "" Then
                    If e.Row.Cells(0).Text.Replace("&nbsp;", "") <> "" And Not IsDBNull(e.Row.DataItem("Data")) Then
                        dtData = CDate(e.Row.DataItem("Data"))

                        If Not blnOcultarAcumuladoDiarioBH Then
                            SaldoAcumBH = SaldoAcumuladoBH(e.Row.DataItem("Núm"), _
                              dtDataInicioProcessamento, _
                              dtData, _
                              strCodigosFaltaCompensacao, _
                              Val(lblPeriodicidadeCompensacao.Text))
                        End If

                        If blnOcultarAcumuladoDiarioBH Then
                            e.Row.Cells(e.Row.Cells.Count - IndexSaldoAcumuladoBH).Text = ""
                        Else
                            ' Tipo 0 rows store their own displayed balance in strSaldoBH. Rows of
                            ' any other Tipo copy the last stored value. The result therefore
                            ' depends on a Tipo 0 row being bound before the rows that follow it.
                            If e.Row.DataItem("Tipo") = 0 Then
                                strSaldoBH = e.Row.Cells(e.Row.Cells.Count - IndexSaldoAcumuladoBH).Text.Replace("&nbsp;", "")
                            Else
                                e.Row.Cells(e.Row.Cells.Count - IndexSaldoAcumuladoBH).Text = strSaldoBH
                                If InStr(e.Row.Cells(e.Row.Cells.Count - IndexSaldoAcumuladoBH).Text, "-") > 0 Then
                                    e.Row.Cells(e.Row.Cells.Count - IndexSaldoAcumuladoBH).ForeColor = Drawing.Color.Red
                                End If
                            End If
                        End If

                    Else
                        ' In a total row with the daily balance hidden, the overall balance is
                        ' recomputed for the current employee up to dtData. It is then capped by
                        ' the first non-null LimiteHorasTransferirMesSeguinte found.
                        sinModoTrabalho = 4
                        If blnOcultarAcumuladoDiarioBH Then
                            strSaldoBH = SaldoAcumuladoBHTotal(lngNumeroPessoal, _
                                   dtDataInicioProcessamento, dtData, strCodigosFaltaCompensacao)
                            strMaximoBHMensal = DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select Top 1 EspecialidadesEscaloes.LimiteHorasTransferirMesSeguinte From EspecialidadesEscaloes Where EspecialidadesEscaloes.Escalao>=1 And EspecialidadesEscaloes.CodigoBancoHoras>=1 And Not LimiteHorasTransferirMesSeguinte Is Null") & ""

                            If strMaximoBHMensal <> "" And strSaldoBH <> "" Then
                                ' The balance is compared as a number after ":" becomes ".", so
                                ' "12:30" compares as 12.3. The cap is then formatted as hours.
                                ' Example: a limit "8,5" becomes "8:5" and is padded to "8:50". A
                                ' limit "10" becomes "10:00".
                                If Val(strSaldoBH.Replace(":", ".")) > Val(strMaximoBHMensal) Then
                                    strSaldoBH = strMaximoBHMensal.Replace(",", ":")
                                    If InStr(strSaldoBH, ":") = 0 Then
                                        strSaldoBH = strSaldoBH & ":00"
                                    End If
                                    If Len(strSaldoBH) < 5 Then
                                        strSaldoBH = strSaldoBH & "0"
                                    End If
                                End If
                            End If


                        End If

                        ' When the periodicity is "1" and the balance is positive, it is also
                        ' capped by the MaximoBHMensal of the schedule in force on dtData. That is
                        ' the latest HorarioEmpregado row with DataVigor on or before that date.
                        ' Both values are compared as times and the cap is written as HH:mm.
                        If lblPeriodicidadeCompensacao.Text = "1" Then
                            If strSaldoBH <> "" And InStr(strSaldoBH, "-") = 0 Then
                                lngHorarioEmp = CLng(Val(DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select Top 1 HorarioEmpregado.Horario From HorarioEmpregado Where HorarioEmpregado.NumeroEmpregado=" & lngNumeroPessoal & " And HorarioEmpregado.DataVigor<='" & Format(dtData, "yyyy-MM-dd") & "' Order By HorarioEmpregado.DataVigor Desc") & ""))
                                strSQL = "Select Horarios.MaximoBHMensal From Horarios Where Horarios.Horario=" & lngHorarioEmp
                                strMaximoBHMensalHorario = DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar(strSQL) & ""

                                If strMaximoBHMensalHorario <> "" Then
                                    dtMaximoBHMensal = CDate(strMaximoBHMensalHorario)
                                End If
                                strSaldoBH = strSaldoBH.Replace("-", "")
                                dtSaldoBH = ConverteHorasData(strSaldoBH)
                                If strMaximoBHMensalHorario <> "" AndAlso dtSaldoBH > dtMaximoBHMensal Then
                                    strSaldoBH = Format(dtMaximoBHMensal, "HH:mm")
                                End If

                            End If
                        End If

                        ' The balance, capped or not, is written to the accumulated-balance cell.
                        ' A negative value turns red.
                        e.Row.Cells(e.Row.Cells.Count - IndexSaldoAcumuladoBH).Text = strSaldoBH

                        If InStr(e.Row.Cells(e.Row.Cells.Count - IndexSaldoAcumuladoBH).Text, "-") > 0 Then
                            e.Row.Cells(e.Row.Cells.Count - IndexSaldoAcumuladoBH).ForeColor = Drawing.Color.Red
                        End If

                    End If
                End If

                ' Rows whose marker cell, counted back from the end past intColunasExtra, holds
                ' "2" get only the column-hiding pass. They exit before any employee, date or
                ' punch formatting.
                If e.Row.Cells(e.Row.Cells.Count - (1 + intColunasExtra)).Text.Replace("&nbsp;", "") = "2" Then
                    If e.Row.RowType = DataControlRowType.Header Or e.Row.RowType = DataControlRowType.DataRow Then
                        sinModoTrabalho = 2
                        e.Row.Cells(2).Visible = Not blnOcultarCentroCusto
                        e.Row.Cells(3).Visible = Not blnOcultarOficina
                        e.Row.Cells(4).Visible = Not blnOcultarHorario
                        e.Row.Cells(5).Visible = Not blnOcultarLocalizacao Or Not blnOcultarLocalizacaoDescricao

                        If Not blnOcultarExtrasFaltasWeb And blnOcultarFalhaPicagem Then
                            e.Row.Cells(e.Row.Cells.Count - IndexPenalizacaoBH).Visible = False
                        End If
                        If (strCodigosFaltaCompensacao <> "" Or Not blnOcultarExtrasFaltasWeb) And blnOcultarAcumuladoBH Then
                            e.Row.Cells(e.Row.Cells.Count - IndexSaldoAcumuladoBH).Visible = False
                        End If
                        If blnOcultarNotas Then
                            e.Row.Cells(e.Row.Cells.Count - IndexNotas).Visible = False
                        End If
                        If blnOcultarSaldo Then
                            e.Row.Cells(intPrimeiraColunaHorarios + intColunasHorarios + 1).Visible = False
                        End If
                    End If

                    Exit Sub
                End If

                ' A change of employee number starts a new group and updates lngNumeroPessoal.
                ' Name, cost centre and workshop are looked up only when the row's name cell is
                ' blank. Cost centre and workshop are shown as "code - description".
                If lngNumeroPessoal <> Val(e.Row.Cells(0).Text.Replace("&nbsp;", "")) Then
                    sinModoTrabalho = 5
                    lngNumeroPessoal = Val(e.Row.Cells(0).Text.Replace("&nbsp;", ""))

                    If e.Row.Cells(1).Text.Replace("&nbsp;", "") = "" Then
                        strNome = DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select Pessoal.Nome From Pessoal Where Pessoal.NumeroEmpregado=" & lngNumeroPessoal) & ""
                        e.Row.Cells(1).Text = strNome
                        If Not blnOcultarCentroCusto Then
                            strCentroCusto = DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select Pessoal.CentroCusto From Pessoal Where Pessoal.NumeroEmpregado=" & lngNumeroPessoal) & ""
                            If strCentroCusto <> "" Then
                                strCentroCusto = strCentroCusto & " - " & DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select CentroCusto.Descricao From CentroCusto Where CentroCusto='" & strCentroCusto.Replace("'", "''") & "'") & ""
                            End If
                            e.Row.Cells(2).Text = strCentroCusto
                        End If
                        If Not blnOcultarOficina Then
                            strOficina = DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select Pessoal.Oficina From Pessoal Where Pessoal.NumeroEmpregado=" & lngNumeroPessoal) & ""
                            If strOficina <> "" Then
                                strOficina = strOficina & " - " & DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar("Select Oficinas.Descricao From Oficinas Where Oficina='" & strOficina.Replace("'", "''") & "'") & ""
                            End If
                            e.Row.Cells(3).Text = strOficina
                        End If
                    End If
                Else
                    ' Within the same employee, blank name and cost-centre cells are refilled from
                    ' the stored values. With blnOcultarRepeticoes, cells 0 to 2 are cleared
                    ' instead. Example: rows for 101, 101, 102 show the employee data only on the
                    ' first 101 row and on the 102 row.
                    If Not blnOcultarRepeticoes Then
                        If e.Row.Cells(1).Text.Replace("&nbsp;", "") = "" Then
                            e.Row.Cells(1).Text = strNome
                            e.Row.Cells(2).Text = strCentroCusto
                        End If
                    Else
                        e.Row.Cells(0).Text = ""
                        e.Row.Cells(1).Text = ""
                        e.Row.Cells(2).Text = ""
                    End If
                End If



                If Not blnOcultarHorario Then
                    ' strNomeHorario remembers the last schedule shown. An unchanged schedule is
                    ' blanked only when repetitions are hidden.
                    If strNomeHorario <> e.Row.Cells(4).Text.Replace("&nbsp;", "") Then
                        strNomeHorario = e.Row.Cells(4).Text.Replace("&nbsp;", "")
                    Else
                        If blnOcultarRepeticoes Then
                            e.Row.Cells(4).Text = ""
                        End If
                    End If
                End If
                ' The location cell holds an IdObjecto of type OBJ_RELOGIOS. It is replaced by
                ' Localizacao, Descricao, or both joined by " - ", depending on which of the two
                ' hide flags is off. CLng throws on non-numeric text, and the handler's Catch then
                ' ends formatting for that row.
                If (Not blnOcultarLocalizacao Or Not blnOcultarLocalizacaoDescricao) Then
                    If e.Row.Cells(5).Text.Replace("&nbsp;", "") <> "" Then
                        lngLocalizacao = CLng(e.Row.Cells(5).Text.Replace("&nbsp;", ""))
                        If Not blnOcultarLocalizacao And Not blnOcultarLocalizacaoDescricao Then
                            strSQL = " Select Top 1 Objectos.Localizacao + ' - ' + Objectos.Descricao From Objectos Where Objectos.TipoObjecto=" & OBJ_RELOGIOS & " And Objectos.IdObjecto=" & lngLocalizacao
                        ElseIf Not blnOcultarLocalizacao Then
                            strSQL = " Select Top 1 Objectos.Localizacao From Objectos Where Objectos.TipoObjecto=" & OBJ_RELOGIOS & " And Objectos.IdObjecto=" & lngLocalizacao
                        ElseIf Not blnOcultarLocalizacaoDescricao Then
                            strSQL = " Select Top 1 Objectos.Descricao From Objectos Where Objectos.TipoObjecto=" & OBJ_RELOGIOS & " And Objectos.IdObjecto=" & lngLocalizacao
                        End If
                        strLocalizacao = DAL.OLEDB.LigacaoFastOLEDB.FastExecScalar(strSQL) & ""
                        e.Row.Cells(5).Text = strLocalizacao
                    End If
                End If

                'Data
                intPrimeiraColunaHorarios = 8
                ' A null Data leaves dtData as it was from an earlier row, so weekday and date
                ' then repeat that earlier value.
                If Not IsDBNull(e.Row.DataItem("Data")) Then
                    dtData = CDate(e.Row.DataItem("Data"))
                End If

                ' With Sunday as first day, Weekday returns 1 for Sunday and 7 for Saturday,
                ' matching vbSunday and vbSaturday. Weekend days, or rows whose fourth-from-last
                ' cell is "-1", get a red weekday in cell 6.
                e.Row.Cells(6).Text = TraduzDiadeSemana(Weekday(dtData, FirstDayOfWeek.Sunday))
                If blnOcultarExtrasFaltasWeb Then
                    If Weekday(dtData, FirstDayOfWeek.Sunday) = _
                                  vbSunday Or Weekday(dtData, FirstDayOfWeek.Sunday) = vbSaturday Or e.Row.Cells(e.Row.Cells.Count - 4).Text = "-1" Then
                        e.Row.Cells(intPrimeiraColunaHorarios - 1 - 1).ForeColor = Drawing.Color.Red
                    End If
                Else
                    If Weekday(dtData, FirstDayOfWeek.Sunday) = _
                                  vbSunday Or Weekday(dtData, FirstDayOfWeek.Sunday) = vbSaturday Or e.Row.Cells(e.Row.Cells.Count - 4).Text = "-1" Then
                        e.Row.Cells(intPrimeiraColunaHorarios - 1 - 1).ForeColor = Drawing.Color.Red
                    End If
                End If

                ' Cell 7 shows the date as dd-MM-yyyy.
                e.Row.Cells(intPrimeiraColunaHorarios - 1).Text = Format(dtData, "dd-MM-yyyy")

                If blnOcultarExtrasFaltasWeb Then
                    intPulaColuna = 2
                Else
                    intPulaColuna = 0
                End If
                If InStr(LerWebConfig("ConnStr"), "sqloledb") = 0 And blnOcultarExtrasFaltasWeb Then
                    intPulaColuna = 2
                Else
                    intPulaColuna = 0
                End If

                ' With extras hidden, every punch cell is reduced to its first five characters
                ' (the HH:mm time). Empty punches, tested on the data item at the same position,
                ' show strHoraVazia.
                If blnOcultarExtrasFaltasWeb Then
                    sinModoTrabalho = 6
                    intPulaColuna = 0
                    For i = 0 To intColunasHorarios - 1
                        If e.Row.DataItem(intPrimeiraColunaHorarios + i + intPulaColuna) & "" <> "" Then
                            strHora = Left(RTrim(e.Row.Cells(intPrimeiraColunaHorarios + i + intPulaColuna).Text), 5)
                            strData = Left(e.Row.DataItem("Data"), 10) & " " & strHora
                            dtData = CDate(strData)
                            strHoraData = Right("0" & Day(dtData), 2) & "-" & Right("0" & Month(dtData), 2) & "-" & Year(dtData) & " " & strHora
                            strCodigoCor = Mid(e.Row.Cells(intPrimeiraColunaHorarios + i + intPulaColuna).Text, 6)
                            If strCodigoCor = "" Or Not IsNumeric(strCodigoCor) Then
                                intCodigoCor = 0
                            Else
                                intCodigoCor = CInt(strCodigoCor)
                            End If
                            lngCorPicagem = IIf(intCodigoCor = 0, intCor0, _
                                          IIf(intCodigoCor = -1, intCor1, _
                                           IIf(intCodigoCor = -2, intCor2, _
                                            IIf(intCodigoCor = -3, intCor3, _
                                             IIf(intCodigoCor = -4, intCor4, _
                                              IIf(intCodigoCor = -5, intCor5, _
                                               IIf(intCodigoCor = -6, intCor6, intCor7)))))))
                            e.Row.Cells(intPrimeiraColunaHorarios + i + intPulaColuna).Text = strHora
                        Else
                            dtData = CDate(Left(e.Row.DataItem("Data"), 10))
                            strData = Right("0" & Day(dtData), 2) & "-" & Right("0" & Month(dtData), 2) & "-" & Year(dtData)
                            e.Row.Cells(intPrimeiraColunaHorarios + i + intPulaColuna).Text = strHoraVazia
                        End If
                    Next i
                End If


                ' With extras shown, only rows whose Tipo is not 0 get their punch, total, saldo
                ' and trailing columns rewritten. Tipo 0 rows keep their raw cells.
                If Not blnOcultarExtrasFaltasWeb Then
                    If e.Row.DataItem("Tipo") <> 0 Then
                        sinModoTrabalho = 7
                        intPulaColuna = 0
                        For i = 0 To intColunasHorarios - 1
                            If e.Row.DataItem(intPrimeiraColunaHorarios + i + intPulaColuna) & "" <> "" Then
                                strHora = Left(RTrim(e.Row.Cells(intPrimeiraColunaHorarios + i + intPulaColuna).Text), 5)
                                strData = Left(e.Row.DataItem("Data"), 10) & " " & strHora
                                dtData = CDate(strData)
                                strHoraData = Right("0" & Day(dtData), 2) & "-" & Right("0" & Month(dtData), 2) & "-" & Year(dtData) & " " & strHora
                                strCodigoCor = Mid(e.Row.Cells(intPrimeiraColunaHorarios + i + intPulaColuna).Text, 6)
                                If strCodigoCor = "" Or Not IsNumeric(strCodigoCor) Then
                                    intCodigoCor = 0
                                Else
                                    intCodigoCor = CInt(strCodigoCor)
                                End If
                                lngCorPicagem = IIf(intCodigoCor = 0, intCor0, _
                                              IIf(intCodigoCor = -1, intCor1, _
                                               IIf(intCodigoCor = -2, intCor2, _
                                                IIf(intCodigoCor = -3, intCor3, _
                                                 IIf(intCodigoCor = -4, intCor4, _
                                                  IIf(intCodigoCor = -5, intCor5, _
                                                   IIf(intCodigoCor = -6, intCor6, intCor7)))))))
                                e.Row.Cells(intPrimeiraColunaHorarios + i + intPulaColuna).Text = strHora
                            Else
                                dtData = CDate(Left(e.Row.DataItem("Data"), 10))
                                strData = Right("0" & Day(dtData), 2) & "-" & Right("0" & Month(dtData), 2) & "-" & Year(dtData)
                                e.Row.Cells(intPrimeiraColunaHorarios + i + intPulaColuna).Text = strHoraVazia
                            End If
                        Next i
                        ' On sqloledb connections, the total is cut to 5 characters (HH:mm). The
                        ' saldo keeps 6 when negative ("-01:30") and 5 otherwise.
                        If InStr(LerWebConfig("ConnStr"), "sqloledb") Then
                            If Not IsDBNull(e.Row.DataItem("Total")) Then
                                e.Row.Cells(intPrimeiraColunaHorarios + intColunasHorarios).Text = Left(e.Row.DataItem("Total"), 5)
                            End If
                            If Left(e.Row.Cells(intPrimeiraColunaHorarios + intColunasHorarios + 1).Text, 1) = "-" Then
                                e.Row.Cells(intPrimeiraColunaHorarios + intColunasHorarios + 1).Text = Left(e.Row.DataItem("Saldo"), 6)
                            Else
                                e.Row.Cells(intPrimeiraColunaHorarios + intColunasHorarios + 1).Text = Left(e.Row.DataItem("Saldo"), 5)
                            End If

                        Else
                            e.Row.Cells(intPrimeiraColunaHorarios + intColunasHorarios).Text = e.Row.DataItem("Total")
                            e.Row.Cells(intPrimeiraColunaHorarios + intColunasHorarios + 1).Text = e.Row.DataItem("Saldo")
                        End If
                        ' Trailing columns are coloured by the indexes recorded from the header:
                        ' green up to UltimaColunaExtras, IndianRed up to UltimaColunaFaltas, and
                        ' black after that. This assumes the extras columns come before the
                        ' absence columns. On sqloledb connections, their time or numeric values
                        ' are first reformatted with strSomaHoras.
                        For i = intPrimeiraColunaHorarios + intColunasHorarios + 2 To e.Row.Cells.Count - 1
                            If i <= UltimaColunaExtras Then
                                If InStr(LerWebConfig("ConnStr"), "sqloledb") Then
                                    If IsDate(e.Row.Cells(i).Text) And Len(e.Row.Cells(i).Text) > 6 And InStr(e.Row.Cells(i).Text, ":") Then
                                        e.Row.Cells(i).Text = strSomaHoras(CDate(e.Row.Cells(i).Text))
                                    ElseIf IsNumeric(e.Row.Cells(i).Text)
                                        e.Row.Cells(i).Text = strSomaHoras(e.Row.Cells(i).Text)
                                    End If
                                End If
                                e.Row.Cells(i).ForeColor = Drawing.Color.Green
                            ElseIf i <= UltimaColunaFaltas Then
                                If InStr(LerWebConfig("ConnStr"), "sqloledb") Then
                                    If IsDate(e.Row.Cells(i).Text) And Len(e.Row.Cells(i).Text) > 6 And InStr(e.Row.Cells(i).Text, ":") Then
                                        e.Row.Cells(i).Text = strSomaHoras(CDate(e.Row.Cells(i).Text))
                                    ElseIf IsNumeric(e.Row.Cells(i).Text)
                                        e.Row.Cells(i).Text = strSomaHoras(e.Row.Cells(i).Text)
                                    End If
                                End If
                                e.Row.Cells(i).ForeColor = Drawing.Color.IndianRed
                            Else
                                e.Row.Cells(i).ForeColor = Drawing.Color.Black
                            End If
                        Next i
                    End If
                End If
            End If


            ' Column hiding for both header and data rows, so both hide the same cells. Cost
            ' centre, workshop and schedule follow their flags. Location stays visible while
            ' either of its two parts is shown. Penalisation, accumulated balance, notes and saldo
            ' are hidden according to their settings.
            If e.Row.RowType = DataControlRowType.Header Or e.Row.RowType = DataControlRowType.DataRow Then
                sinModoTrabalho = 2
                e.Row.Cells(2).Visible = Not blnOcultarCentroCusto
                e.Row.Cells(3).Visible = Not blnOcultarOficina
                e.Row.Cells(4).Visible = Not blnOcultarHorario
                e.Row.Cells(5).Visible = Not blnOcultarLocalizacao Or Not blnOcultarLocalizacaoDescricao

                If Not blnOcultarExtrasFaltasWeb And blnOcultarFalhaPicagem Then
                    e.Row.Cells(e.Row.Cells.Count - IndexPenalizacaoBH).Visible = False
                End If
                If (strCodigosFaltaCompensacao <> "" Or Not blnOcultarExtrasFaltasWeb) And blnOcultarAcumuladoBH Then
                    e.Row.Cells(e.Row.Cells.Count - IndexSaldoAcumuladoBH).Visible = False
                End If
                If blnOcultarNotas Then
                    e.Row.Cells(e.Row.Cells.Count - IndexNotas).Visible = False
                End If
                If blnOcultarSaldo Then
                    e.Row.Cells(intPrimeiraColunaHorarios + intColunasHorarios + 1).Visible = False
                End If
            End If


        Catch ex As Exception

        End Try


    End Sub


End Class
