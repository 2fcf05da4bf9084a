Imports System.Web.UI.WebControls
Imports LordaVex
Imports System.Drawing.Printing
Imports System.Web
Imports System.Web.UI
Imports LordaVex.Web
Imports RVDll

Partial Class relatorios_rptPontoEmpPagina
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Builds the compensation code list first, then one page (a header plus a grid) for each
    ''' employee the report query returns, in the order that query sorts them.
    ''' </summary>
    Protected Sub Imprimir()
        ' The empty table made here is replaced by the query result before any row is read, so the
        ' first loop walks the table that FastExecReader returns for TipoFalta=4.
        Dim dtFaltaTempoCasaSala As New Data.DataTable
        ' This table is filled once, from strNovoSQL, after the sort text has been examined. Its
        ' row count sets how many employee pages the second loop attempts, and [Núm] is the only
        ' column read from it.
        Dim dtEmpregados As New Data.DataTable
        ' Only absence codes with TipoFalta=4 go into the compensation list; the rest of the
        ' Faltas table is ignored here.
        dtFaltaTempoCasaSala = LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecReader("Select CodigoFalta From Faltas Where TipoFalta=4")
        ' intT drives both loops. Here it indexes the code rows, and later it is set back to 0 to
        ' index the employee rows, so between the loops it holds the number of codes read.
        Dim intT As Int32 = 0
        ' An empty result skips the loop, so strCodigosFaltaCompensacao stays as it was on entry.
        Do While intT <= dtFaltaTempoCasaSala.Rows.Count - 1
            ' Gives a bracketed, comma-separated list such as "(7,12,30)" for codes 7, 12 and 30.
            ' The first code gets "(" only when the field is empty, so it must be empty on entry
            ' for the list to start with the bracket. Codes are added without quotes.
            strCodigosFaltaCompensacao = strCodigosFaltaCompensacao & IIf(strCodigosFaltaCompensacao = "", "(", ",") & dtFaltaTempoCasaSala.Rows(intT)(0)
            ' With three code rows, intT takes 0, 1 and 2. The loop stops when intT reaches 3,
            ' because 3 is greater than Count - 1 = 2.
            intT += 1
        Loop
        ' The closing bracket is added only when at least one code was found, so an empty list
        ' stays "" and the check below can still see it.
        If strCodigosFaltaCompensacao <> "" Then
            ' For a single code 7 the string goes from "(7" to "(7)". This runs once after the
            ' loop, so one call adds at most one closing bracket.
            strCodigosFaltaCompensacao &= ")"
        End If
        ' The codes are already copied into the string, so the rows are no longer needed.
        dtFaltaTempoCasaSala.Clear()
        ' With no compensation codes, blnOcultarAcumuladoBH is set to True. It is never set back
        ' to False here, so a True value from earlier stays.
        If strCodigosFaltaCompensacao = "" Then
            ' The test reads the whole field, so a value carried in from an earlier call also
            ' keeps this line from running. If the field held "(3)" on entry and the query
            ' returned no rows, it stays "(3)" and the flag keeps its previous value.
            blnOcultarAcumuladoBH = True
        End If

        ' This holds the employee number of the current row and is overwritten on each pass before
        ' the matching grid loader gets it, so each page gets the number from its own row. CLng
        ' throws for text that is not numeric or for a number outside the Long range.
        Dim lngNumEmpregado As Long
        ' This gets its text from Mid below. After the branch on cost-centre columns it is not
        ' read again, so its content only decides which employee query is built.
        Dim strSQLOrder As String
        ' The report query must contain "Order By" in exactly this case, because the search is
        ' binary. If it is missing, InStr returns 0 and Mid is called with a start of 0 at this
        ' line and a length of -1 on the next, and both throw.
        Dim SQL As String = LordaVex.Relatorios.LerSQL()
        ' strSQLOrder holds everything from "Order By" to the end. It is only searched for column
        ' names and is never run, so the sort text chosen below replaces it.
        strSQLOrder = Mid(SQL, InStr(SQL, "Order By", CompareMethod.Binary))

        ' Keeps everything before "Order By". For "Select ... From T Order By [Núm]", SQL becomes
        ' "Select ... From T " and strSQLOrder becomes "Order By [Núm]". The Order By has to go
        ' because SQL is wrapped as a derived table below and is also passed to every grid loader.
        SQL = Mid(LordaVex.Relatorios.LerSQL(), 1, InStr(LordaVex.Relatorios.LerSQL(), "Order By", CompareMethod.Binary) - 1)
        ' The flag is read once here, so a change to it later in this method does not alter the
        ' SQL. Replace matches exact text with case, so only ", Km" with one space after the comma
        ' is removed, and ",Km" or ", KM" stays. The two replacements do not overlap, because ",
        ' Null As Km" has no ", Km" inside it.
        If blnOcultarKmViaturaPropria = True Then
            ' Both forms of the Km column are removed, the plain column and the Null placeholder.
            ' SQL is changed before strNovoSQL copies it and before it reaches the grid loaders,
            ' so the employee list and every grid use the same column set.
            SQL = SQL.Replace(", Km", "").Replace(", Null As Km", "")
        End If

        ' strNovoSQL only builds the list of employees. SQL itself stays as the body that each
        ' page loader gets.
        Dim strNovoSQL As String = SQL

        ' Any sort on the cost centre, written as CentroCusto, CentroCusto2 or [Centro Custo],
        ' gives an employee list grouped by cost centre. Any other sort gives a list ordered by
        ' number only.
        If InStr(strSQLOrder, "CentroCusto", CompareMethod.Binary) > 0 Or InStr(strSQLOrder, "[Centro Custo]", CompareMethod.Binary) > 0 Then
            ' Wrapping the query as the derived table PP lets the Group By below work on its
            ' output columns. That gives one row per employee however many rows the report has for
            ' that employee.
            strNovoSQL = "Select [Centro Custo], [Núm] From (" & strNovoSQL & ") As PP"

            ' The match needs the exact text "[Centro Custo],Nome" with no space after the comma.
            ' A different spacing falls through to the later branches.
            If InStr(strSQLOrder, "[Centro Custo],Nome", CompareMethod.Binary) > 0 Then
                ' Nome is grouped because it is also in the Order By. Without it the query would
                ' sort on a column that is not grouped. The Is Not Null filter keeps DBNull out of
                ' the CLng conversion in the page loop.
                strNovoSQL &= " Where [Núm] Is Not Null Group By [Centro Custo], [Núm], Nome Order By [Centro Custo], Nome"
            ElseIf InStr(strSQLOrder, "CentroCusto2,Nome2", CompareMethod.Binary) > 0 Then
                ' CentroCusto2 and Nome2 are grouped only so they can be sorted on. They are not
                ' selected, so the page loop still reads only [Núm].
                strNovoSQL &= " Where [Núm] Is Not Null Group By [Centro Custo],CentroCusto2,Nome2,[Núm] Order By CentroCusto2,Nome2"
            Else
                ' Any other cost-centre sort orders the employees by number within each cost
                ' centre.
                strNovoSQL &= " Where [Núm] Is Not Null Group By [Centro Custo], [Núm] Order By [Centro Custo], [Núm]"
            End If
        Else
            ' Without a cost-centre sort only the employee number is needed. Grouping on it
            ' removes duplicates, and the filter removes rows with no number.
            strNovoSQL = "Select [Núm] From (" & strNovoSQL & ") As PP"
            ' For source rows numbered 5, 5, 9 and Null, the derived table PP yields 5, 5, 9 and
            ' Null. The filter drops the Null row and grouping merges the two 5s, so dtEmpregados
            ' gets two rows, 5 then 9, and two pages are drawn.
            strNovoSQL &= " Where [Núm] Is Not Null Group By [Núm] Order By [Núm]"
        End If
        ' Each row of this table is one printed page, and its position in the table decides which
        ' numbered header and grid pair draws it.
        dtEmpregados = LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecReader(strNovoSQL)

        ' The counter still holds the number of compensation codes from the first loop. Without
        ' this reset, three codes would leave it at 3, the loop would start at the fourth employee
        ' with the pair numbered 4, and rows 0 to 2 would never be drawn.
        intT = 0
        ' No rows means no header or grid is drawn at all.
        Do While intT < dtEmpregados.Rows.Count
            ' This conversion relies on the Is Not Null filter in every query form above.
            lngNumEmpregado = CLng(dtEmpregados.Rows(intT)("Núm"))
            ' Row position intT + 1 picks the matching numbered pair: position 1 uses Cabecalho1
            ' and CarregaGrelha1, position 2 uses the pair numbered 2, and so on. The header is
            ' always drawn before the grid for the same employee, and each grid gets the employee
            ' number and the same SQL body.
            If intT + 1 = 1 Then
                ' Only row index 0, the first employee in the sorted list, reaches this pair.
                ' Under the cost-centre and name sort, that is the first name in the first cost
                ' centre in sort order.
                Cabecalho1()
                ' The number passed comes from row 0. SQL is the report query with its Order By
                ' removed, and with the Km columns dropped when that flag is set. It is not the
                ' grouped employee query held in strNovoSQL.
                CarregaGrelha1(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 2 Then
                ' Reaching this pair takes two comparisons, because each ElseIf computes intT + 1
                ' again and the chain stops at its first true test. The employee at row index 1
                ' lands here.
                Cabecalho2()
                ' The number here comes from row index 1, which is not necessarily the
                ' second-lowest employee number. Under a cost-centre and name sort, it is
                ' whichever employee sorts second by cost centre and then by name.
                CarregaGrelha2(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 3 Then
                ' Exactly one pair runs in each pass. The chain stops at the first true test, so
                ' one row never triggers two header calls.
                Cabecalho3()
                ' For each row the header call comes first and then the grid loader. The next
                ' row's header only runs after this loader returns, so pages are produced one
                ' employee at a time, in row order.
                CarregaGrelha3(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 4 Then
                Cabecalho4()
                CarregaGrelha4(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 5 Then
                Cabecalho5()
                CarregaGrelha5(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 6 Then
                Cabecalho6()
                CarregaGrelha6(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 7 Then
                Cabecalho7()
                CarregaGrelha7(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 8 Then
                Cabecalho8()
                CarregaGrelha8(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 9 Then
                Cabecalho9()
                CarregaGrelha9(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 10 Then
                ' With exactly ten employees, this is the last pair used. Pairs 11 to 301 are not
                ' reached in that run, because the loop ends when intT becomes 10.
                Cabecalho10()
                ' The tenth grid loader gets the number from row index 9, whatever that number is.
                ' Employee number 10 is drawn here only if it happens to sort tenth.
                CarregaGrelha10(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 11 Then
                Cabecalho11()
                CarregaGrelha11(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 12 Then
                Cabecalho12()
                CarregaGrelha12(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 13 Then
                Cabecalho13()
                CarregaGrelha13(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 14 Then
                Cabecalho14()
                CarregaGrelha14(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 15 Then
                Cabecalho15()
                CarregaGrelha15(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 16 Then
                Cabecalho16()
                CarregaGrelha16(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 17 Then
                Cabecalho17()
                CarregaGrelha17(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 18 Then
                Cabecalho18()
                CarregaGrelha18(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 19 Then
                Cabecalho19()
                CarregaGrelha19(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 20 Then
                Cabecalho20()
                CarregaGrelha20(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 21 Then
                Cabecalho21()
                CarregaGrelha21(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 22 Then
                Cabecalho22()
                CarregaGrelha22(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 23 Then
                Cabecalho23()
                CarregaGrelha23(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 24 Then
                Cabecalho24()
                CarregaGrelha24(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 25 Then
                ' The 25th row, index 24, is drawn here. The pair is chosen by row position, not
                ' by employee number, so employee number 25 may be drawn by another pair, or by
                ' none if it is not in the list.
                Cabecalho25()
                ' The list behind this call is the grouped one. An employee with many report rows
                ' still gets a single call here, unless the grouping columns split that employee
                ' into several rows.
                CarregaGrelha25(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 26 Then
                Cabecalho26()
                CarregaGrelha26(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 27 Then
                Cabecalho27()
                CarregaGrelha27(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 28 Then
                Cabecalho28()
                CarregaGrelha28(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 29 Then
                Cabecalho29()
                CarregaGrelha29(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 30 Then
                Cabecalho30()
                CarregaGrelha30(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 31 Then
                Cabecalho31()
                CarregaGrelha31(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 32 Then
                Cabecalho32()
                CarregaGrelha32(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 33 Then
                Cabecalho33()
                CarregaGrelha33(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 34 Then
                Cabecalho34()
                CarregaGrelha34(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 35 Then
                Cabecalho35()
                CarregaGrelha35(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 36 Then
                Cabecalho36()
                CarregaGrelha36(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 37 Then
                Cabecalho37()
                CarregaGrelha37(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 38 Then
                Cabecalho38()
                CarregaGrelha38(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 39 Then
                Cabecalho39()
                CarregaGrelha39(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 40 Then
                Cabecalho40()
                CarregaGrelha40(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 41 Then
                Cabecalho41()
                CarregaGrelha41(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 42 Then
                Cabecalho42()
                CarregaGrelha42(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 43 Then
                Cabecalho43()
                CarregaGrelha43(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 44 Then
                Cabecalho44()
                CarregaGrelha44(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 45 Then
                Cabecalho45()
                CarregaGrelha45(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 46 Then
                Cabecalho46()
                CarregaGrelha46(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 47 Then
                Cabecalho47()
                CarregaGrelha47(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 48 Then
                Cabecalho48()
                CarregaGrelha48(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 49 Then
                Cabecalho49()
                CarregaGrelha49(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 50 Then
                ' Under the plain sort on [Núm], row index 49 holds the 50th distinct employee
                ' number in ascending order. Gaps in numbering, such as 1 to 40 and then 100
                ' upward, leave no pair unused between 1 and the row count.
                Cabecalho50()
                ' Each grid loader from 1 to 301 gets the same SQL text for the whole run, so a
                ' change to SQL before the loop reaches every page. Only the employee number
                ' differs from one call to the next.
                CarregaGrelha50(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 51 Then
                Cabecalho51()
                CarregaGrelha51(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 52 Then
                Cabecalho52()
                CarregaGrelha52(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 53 Then
                Cabecalho53()
                CarregaGrelha53(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 54 Then
                Cabecalho54()
                CarregaGrelha54(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 55 Then
                Cabecalho55()
                CarregaGrelha55(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 56 Then
                Cabecalho56()
                CarregaGrelha56(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 57 Then
                Cabecalho57()
                CarregaGrelha57(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 58 Then
                Cabecalho58()
                CarregaGrelha58(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 59 Then
                Cabecalho59()
                CarregaGrelha59(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 60 Then
                Cabecalho60()
                CarregaGrelha60(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 61 Then
                Cabecalho61()
                CarregaGrelha61(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 62 Then
                Cabecalho62()
                CarregaGrelha62(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 63 Then
                Cabecalho63()
                CarregaGrelha63(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 64 Then
                Cabecalho64()
                CarregaGrelha64(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 65 Then
                Cabecalho65()
                CarregaGrelha65(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 66 Then
                Cabecalho66()
                CarregaGrelha66(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 67 Then
                Cabecalho67()
                CarregaGrelha67(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 68 Then
                Cabecalho68()
                CarregaGrelha68(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 69 Then
                Cabecalho69()
                CarregaGrelha69(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 70 Then
                Cabecalho70()
                CarregaGrelha70(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 71 Then
                Cabecalho71()
                CarregaGrelha71(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 72 Then
                Cabecalho72()
                CarregaGrelha72(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 73 Then
                Cabecalho73()
                CarregaGrelha73(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 74 Then
                Cabecalho74()
                CarregaGrelha74(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 75 Then
                ' If the row count is 74 or fewer, this pair and every later pair are skipped in
                ' that run, because the loop ends first.
                Cabecalho75()
                ' The header and grid calls run before intT moves forward, and nothing in this
                ' method catches an exception. If either call throws, the remaining employees are
                ' not drawn and the closing Clear after the loop is not reached.
                CarregaGrelha75(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 76 Then
                Cabecalho76()
                CarregaGrelha76(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 77 Then
                Cabecalho77()
                CarregaGrelha77(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 78 Then
                Cabecalho78()
                CarregaGrelha78(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 79 Then
                Cabecalho79()
                CarregaGrelha79(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 80 Then
                Cabecalho80()
                CarregaGrelha80(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 81 Then
                Cabecalho81()
                CarregaGrelha81(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 82 Then
                Cabecalho82()
                CarregaGrelha82(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 83 Then
                Cabecalho83()
                CarregaGrelha83(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 84 Then
                Cabecalho84()
                CarregaGrelha84(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 85 Then
                Cabecalho85()
                CarregaGrelha85(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 86 Then
                Cabecalho86()
                CarregaGrelha86(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 87 Then
                Cabecalho87()
                CarregaGrelha87(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 88 Then
                Cabecalho88()
                CarregaGrelha88(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 89 Then
                Cabecalho89()
                CarregaGrelha89(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 90 Then
                Cabecalho90()
                CarregaGrelha90(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 91 Then
                Cabecalho91()
                CarregaGrelha91(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 92 Then
                Cabecalho92()
                CarregaGrelha92(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 93 Then
                Cabecalho93()
                CarregaGrelha93(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 94 Then
                Cabecalho94()
                CarregaGrelha94(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 95 Then
                Cabecalho95()
                CarregaGrelha95(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 96 Then
                Cabecalho96()
                CarregaGrelha96(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 97 Then
                Cabecalho97()
                CarregaGrelha97(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 98 Then
                Cabecalho98()
                CarregaGrelha98(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 99 Then
                Cabecalho99()
                CarregaGrelha99(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 100 Then
                ' At row index 99, one hundred comparisons are evaluated before this pair runs.
                ' The cost of the chain grows with position, so the last employee of a long list
                ' needs the most tests.
                Cabecalho100()
                ' The hundredth employee's number comes from the same CLng conversion as every
                ' other row, so a Null that got past the filter would throw before this call
                ' rather than inside it.
                CarregaGrelha100(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 101 Then
                Cabecalho101()
                CarregaGrelha101(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 102 Then
                Cabecalho102()
                CarregaGrelha102(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 103 Then
                Cabecalho103()
                CarregaGrelha103(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 104 Then
                Cabecalho104()
                CarregaGrelha104(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 105 Then
                Cabecalho105()
                CarregaGrelha105(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 106 Then
                Cabecalho106()
                CarregaGrelha106(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 107 Then
                Cabecalho107()
                CarregaGrelha107(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 108 Then
                Cabecalho108()
                CarregaGrelha108(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 109 Then
                Cabecalho109()
                CarregaGrelha109(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 110 Then
                Cabecalho110()
                CarregaGrelha110(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 111 Then
                Cabecalho111()
                CarregaGrelha111(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 112 Then
                Cabecalho112()
                CarregaGrelha112(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 113 Then
                Cabecalho113()
                CarregaGrelha113(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 114 Then
                Cabecalho114()
                CarregaGrelha114(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 115 Then
                Cabecalho115()
                CarregaGrelha115(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 116 Then
                Cabecalho116()
                CarregaGrelha116(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 117 Then
                Cabecalho117()
                CarregaGrelha117(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 118 Then
                Cabecalho118()
                CarregaGrelha118(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 119 Then
                Cabecalho119()
                CarregaGrelha119(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 120 Then
                ' Row index 119 selects this pair. The pair number is always the row index plus
                ' one, so changing the starting value of intT would move every employee to a
                ' different pair.
                Cabecalho120()
                CarregaGrelha120(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 121 Then
                Cabecalho121()
                CarregaGrelha121(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 122 Then
                Cabecalho122()
                CarregaGrelha122(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 123 Then
                Cabecalho123()
                CarregaGrelha123(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 124 Then
                Cabecalho124()
                CarregaGrelha124(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 125 Then
                Cabecalho125()
                CarregaGrelha125(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 126 Then
                Cabecalho126()
                CarregaGrelha126(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 127 Then
                Cabecalho127()
                CarregaGrelha127(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 128 Then
                Cabecalho128()
                CarregaGrelha128(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 129 Then
                Cabecalho129()
                CarregaGrelha129(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 130 Then
                Cabecalho130()
                CarregaGrelha130(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 131 Then
                Cabecalho131()
                CarregaGrelha131(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 132 Then
                Cabecalho132()
                CarregaGrelha132(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 133 Then
                Cabecalho133()
                CarregaGrelha133(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 134 Then
                Cabecalho134()
                CarregaGrelha134(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 135 Then
                Cabecalho135()
                CarregaGrelha135(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 136 Then
                Cabecalho136()
                CarregaGrelha136(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 137 Then
                Cabecalho137()
                CarregaGrelha137(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 138 Then
                Cabecalho138()
                CarregaGrelha138(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 139 Then
                Cabecalho139()
                CarregaGrelha139(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 140 Then
                Cabecalho140()
                CarregaGrelha140(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 141 Then
                Cabecalho141()
                CarregaGrelha141(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 142 Then
                Cabecalho142()
                CarregaGrelha142(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 143 Then
                Cabecalho143()
                CarregaGrelha143(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 144 Then
                Cabecalho144()
                CarregaGrelha144(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 145 Then
                Cabecalho145()
                CarregaGrelha145(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 146 Then
                Cabecalho146()
                CarregaGrelha146(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 147 Then
                Cabecalho147()
                CarregaGrelha147(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 148 Then
                Cabecalho148()
                CarregaGrelha148(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 149 Then
                Cabecalho149()
                CarregaGrelha149(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 150 Then
                ' When the fallback cost-centre sort is used, row index 149 is the 150th employee
                ' ordered by cost centre and then by number within it. Pages of one cost centre
                ' therefore stay next to each other.
                Cabecalho150()
                CarregaGrelha150(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 151 Then
                Cabecalho151()
                CarregaGrelha151(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 152 Then
                Cabecalho152()
                CarregaGrelha152(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 153 Then
                Cabecalho153()
                CarregaGrelha153(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 154 Then
                Cabecalho154()
                CarregaGrelha154(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 155 Then
                Cabecalho155()
                CarregaGrelha155(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 156 Then
                Cabecalho156()
                CarregaGrelha156(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 157 Then
                Cabecalho157()
                CarregaGrelha157(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 158 Then
                Cabecalho158()
                CarregaGrelha158(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 159 Then
                Cabecalho159()
                CarregaGrelha159(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 160 Then
                Cabecalho160()
                CarregaGrelha160(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 161 Then
                Cabecalho161()
                CarregaGrelha161(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 162 Then
                Cabecalho162()
                CarregaGrelha162(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 163 Then
                Cabecalho163()
                CarregaGrelha163(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 164 Then
                Cabecalho164()
                CarregaGrelha164(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 165 Then
                Cabecalho165()
                CarregaGrelha165(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 166 Then
                Cabecalho166()
                CarregaGrelha166(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 167 Then
                Cabecalho167()
                CarregaGrelha167(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 168 Then
                Cabecalho168()
                CarregaGrelha168(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 169 Then
                Cabecalho169()
                CarregaGrelha169(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 170 Then
                Cabecalho170()
                CarregaGrelha170(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 171 Then
                Cabecalho171()
                CarregaGrelha171(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 172 Then
                Cabecalho172()
                CarregaGrelha172(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 173 Then
                Cabecalho173()
                CarregaGrelha173(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 174 Then
                Cabecalho174()
                CarregaGrelha174(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 175 Then
                ' With the [Centro Custo],Nome sort, rows that share both cost centre and name
                ' have no fixed order between them in the query. Which of these pairs draws each
                ' such employee can change from one run to the next.
                Cabecalho175()
                CarregaGrelha175(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 176 Then
                Cabecalho176()
                CarregaGrelha176(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 177 Then
                Cabecalho177()
                CarregaGrelha177(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 178 Then
                Cabecalho178()
                CarregaGrelha178(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 179 Then
                Cabecalho179()
                CarregaGrelha179(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 180 Then
                Cabecalho180()
                CarregaGrelha180(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 181 Then
                Cabecalho181()
                CarregaGrelha181(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 182 Then
                Cabecalho182()
                CarregaGrelha182(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 183 Then
                Cabecalho183()
                CarregaGrelha183(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 184 Then
                Cabecalho184()
                CarregaGrelha184(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 185 Then
                Cabecalho185()
                CarregaGrelha185(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 186 Then
                Cabecalho186()
                CarregaGrelha186(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 187 Then
                Cabecalho187()
                CarregaGrelha187(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 188 Then
                Cabecalho188()
                CarregaGrelha188(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 189 Then
                Cabecalho189()
                CarregaGrelha189(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 190 Then
                Cabecalho190()
                CarregaGrelha190(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 191 Then
                Cabecalho191()
                CarregaGrelha191(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 192 Then
                Cabecalho192()
                CarregaGrelha192(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 193 Then
                Cabecalho193()
                CarregaGrelha193(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 194 Then
                Cabecalho194()
                CarregaGrelha194(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 195 Then
                Cabecalho195()
                CarregaGrelha195(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 196 Then
                Cabecalho196()
                CarregaGrelha196(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 197 Then
                Cabecalho197()
                CarregaGrelha197(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 198 Then
                Cabecalho198()
                CarregaGrelha198(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 199 Then
                Cabecalho199()
                CarregaGrelha199(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 200 Then
                ' Grouping in the CentroCusto2,Nome2 branch includes both columns along with
                ' [Núm]. A number that appears with two different values of either column gives
                ' two rows, so it is drawn twice, by two pairs.
                Cabecalho200()
                ' As with every loader, only [Núm] from the current row is passed here.
                ' CentroCusto2 and Nome2 decide this row's position but never reach the call.
                CarregaGrelha200(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 201 Then
                Cabecalho201()
                CarregaGrelha201(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 202 Then
                Cabecalho202()
                CarregaGrelha202(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 203 Then
                Cabecalho203()
                CarregaGrelha203(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 204 Then
                Cabecalho204()
                CarregaGrelha204(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 205 Then
                Cabecalho205()
                CarregaGrelha205(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 206 Then
                Cabecalho206()
                CarregaGrelha206(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 207 Then
                Cabecalho207()
                CarregaGrelha207(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 208 Then
                Cabecalho208()
                CarregaGrelha208(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 209 Then
                Cabecalho209()
                CarregaGrelha209(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 210 Then
                Cabecalho210()
                CarregaGrelha210(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 211 Then
                Cabecalho211()
                CarregaGrelha211(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 212 Then
                Cabecalho212()
                CarregaGrelha212(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 213 Then
                Cabecalho213()
                CarregaGrelha213(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 214 Then
                Cabecalho214()
                CarregaGrelha214(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 215 Then
                Cabecalho215()
                CarregaGrelha215(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 216 Then
                Cabecalho216()
                CarregaGrelha216(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 217 Then
                Cabecalho217()
                CarregaGrelha217(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 218 Then
                Cabecalho218()
                CarregaGrelha218(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 219 Then
                Cabecalho219()
                CarregaGrelha219(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 220 Then
                Cabecalho220()
                CarregaGrelha220(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 221 Then
                Cabecalho221()
                CarregaGrelha221(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 222 Then
                Cabecalho222()
                CarregaGrelha222(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 223 Then
                Cabecalho223()
                CarregaGrelha223(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 224 Then
                Cabecalho224()
                CarregaGrelha224(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 225 Then
                ' This pair is used only when the grouped query returns at least 225 rows. For any
                ' row count from 1 to 301, exactly that many pairs run, starting with pair 1 and
                ' with no gaps.
                Cabecalho225()
                CarregaGrelha225(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 226 Then
                Cabecalho226()
                CarregaGrelha226(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 227 Then
                Cabecalho227()
                CarregaGrelha227(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 228 Then
                Cabecalho228()
                CarregaGrelha228(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 229 Then
                Cabecalho229()
                CarregaGrelha229(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 230 Then
                Cabecalho230()
                CarregaGrelha230(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 231 Then
                Cabecalho231()
                CarregaGrelha231(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 232 Then
                Cabecalho232()
                CarregaGrelha232(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 233 Then
                Cabecalho233()
                CarregaGrelha233(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 234 Then
                Cabecalho234()
                CarregaGrelha234(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 235 Then
                Cabecalho235()
                CarregaGrelha235(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 236 Then
                Cabecalho236()
                CarregaGrelha236(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 237 Then
                Cabecalho237()
                CarregaGrelha237(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 238 Then
                Cabecalho238()
                CarregaGrelha238(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 239 Then
                Cabecalho239()
                CarregaGrelha239(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 240 Then
                Cabecalho240()
                CarregaGrelha240(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 241 Then
                Cabecalho241()
                CarregaGrelha241(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 242 Then
                Cabecalho242()
                CarregaGrelha242(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 243 Then
                Cabecalho243()
                CarregaGrelha243(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 244 Then
                Cabecalho244()
                CarregaGrelha244(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 245 Then
                Cabecalho245()
                CarregaGrelha245(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 246 Then
                Cabecalho246()
                CarregaGrelha246(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 247 Then
                Cabecalho247()
                CarregaGrelha247(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 248 Then
                Cabecalho248()
                CarregaGrelha248(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 249 Then
                Cabecalho249()
                CarregaGrelha249(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 250 Then
                ' Row index 249 lands here. If the Km flag is set, this page's grid gets the same
                ' reduced column set as the employee list, because both came from the same edited
                ' SQL.
                Cabecalho250()
                CarregaGrelha250(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 251 Then
                Cabecalho251()
                CarregaGrelha251(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 252 Then
                Cabecalho252()
                CarregaGrelha252(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 253 Then
                Cabecalho253()
                CarregaGrelha253(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 254 Then
                Cabecalho254()
                CarregaGrelha254(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 255 Then
                Cabecalho255()
                CarregaGrelha255(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 256 Then
                Cabecalho256()
                CarregaGrelha256(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 257 Then
                Cabecalho257()
                CarregaGrelha257(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 258 Then
                Cabecalho258()
                CarregaGrelha258(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 259 Then
                Cabecalho259()
                CarregaGrelha259(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 260 Then
                Cabecalho260()
                CarregaGrelha260(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 261 Then
                Cabecalho261()
                CarregaGrelha261(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 262 Then
                Cabecalho262()
                CarregaGrelha262(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 263 Then
                Cabecalho263()
                CarregaGrelha263(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 264 Then
                Cabecalho264()
                CarregaGrelha264(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 265 Then
                Cabecalho265()
                CarregaGrelha265(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 266 Then
                Cabecalho266()
                CarregaGrelha266(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 267 Then
                Cabecalho267()
                CarregaGrelha267(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 268 Then
                Cabecalho268()
                CarregaGrelha268(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 269 Then
                Cabecalho269()
                CarregaGrelha269(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 270 Then
                Cabecalho270()
                CarregaGrelha270(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 271 Then
                Cabecalho271()
                CarregaGrelha271(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 272 Then
                Cabecalho272()
                CarregaGrelha272(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 273 Then
                Cabecalho273()
                CarregaGrelha273(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 274 Then
                Cabecalho274()
                CarregaGrelha274(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 275 Then
                ' Reaching row index 274 needs 275 tests of intT + 1. A row with no matching pair
                ' tests all 301 conditions before it falls to the Else.
                Cabecalho275()
                CarregaGrelha275(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 276 Then
                Cabecalho276()
                CarregaGrelha276(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 277 Then
                Cabecalho277()
                CarregaGrelha277(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 278 Then
                Cabecalho278()
                CarregaGrelha278(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 279 Then
                Cabecalho279()
                CarregaGrelha279(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 280 Then
                Cabecalho280()
                CarregaGrelha280(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 281 Then
                Cabecalho281()
                CarregaGrelha281(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 282 Then
                Cabecalho282()
                CarregaGrelha282(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 283 Then
                Cabecalho283()
                CarregaGrelha283(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 284 Then
                Cabecalho284()
                CarregaGrelha284(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 285 Then
                Cabecalho285()
                CarregaGrelha285(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 286 Then
                Cabecalho286()
                CarregaGrelha286(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 287 Then
                Cabecalho287()
                CarregaGrelha287(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 288 Then
                Cabecalho288()
                CarregaGrelha288(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 289 Then
                Cabecalho289()
                CarregaGrelha289(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 290 Then
                Cabecalho290()
                CarregaGrelha290(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 291 Then
                Cabecalho291()
                CarregaGrelha291(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 292 Then
                Cabecalho292()
                CarregaGrelha292(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 293 Then
                Cabecalho293()
                CarregaGrelha293(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 294 Then
                Cabecalho294()
                CarregaGrelha294(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 295 Then
                Cabecalho295()
                CarregaGrelha295(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 296 Then
                Cabecalho296()
                CarregaGrelha296(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 297 Then
                Cabecalho297()
                CarregaGrelha297(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 298 Then
                Cabecalho298()
                CarregaGrelha298(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 299 Then
                Cabecalho299()
                CarregaGrelha299(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 300 Then
                ' Row index 299, the 300th employee, is drawn by this pair. Only one numbered pair
                ' follows it.
                Cabecalho300()
                ' Pair 300 gets the same SQL body as pair 1. Any filter SQL applies to the
                ' employee list therefore also applies to the data this loader receives.
                CarregaGrelha300(lngNumEmpregado, SQL)
            ElseIf intT + 1 = 301 Then
                ' This is the last numbered pair, for row index 300, the 301st employee. With 305
                ' rows, pairs 1 to 301 run, and rows 301 to 304 go to the Else, where nothing is
                ' drawn but intT still moves forward.
                Cabecalho301()
                ' After this call, a list of exactly 301 rows is finished. intT becomes 301, which
                ' equals the row count, and the loop exits.
                CarregaGrelha301(lngNumEmpregado, SQL)
            Else
                'pagina em branco?
                intT = intT

            End If
            ' This is the only place intT moves forward. It runs after every branch, including the
            ' one that draws nothing, so the loop still ends.
            intT = intT + 1
        Loop
        ' This clears the compensation table again, which was already emptied after the codes were
        ' read. The employee table is left as it is.
        dtFaltaTempoCasaSala.Clear()


    End Sub


End Class
