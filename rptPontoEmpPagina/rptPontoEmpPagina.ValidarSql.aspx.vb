' Rewrites a report query to return one employee's rows, wrapping it as a derived table with an
' employee filter and a fixed sort.
Imports System.Data.SqlClient
Imports System.Data.OleDb

Partial Class relatorios_rptPontoEmpPagina
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Set by the caller before ValidarstrSql; the value 2 adds Semana to the sort.
    ''' </summary>
    Public intTotais As Integer

    Public Function ValidarstrSql(strSql As String, lngNumeroEmpregado As Long) As String

        Dim strOrderBy As String = ""

        ' Starting one character before the match keeps the preceding space, so "x Order By [Núm],
        ' Data" yields " Order By [Núm], Data" and truncation leaves "x".
        If InStr(strSql, "Order By NumeroEmpregado2") > 0 Then
            strOrderBy = Mid(strSql, InStr(strSql, "Order By NumeroEmpregado2") - 1)
        ElseIf InStr(strSql, "Order By [Núm], Data") > 0 Then
            strOrderBy = Mid(strSql, InStr(strSql, "Order By [Núm], Data") - 1)
        ElseIf InStr(strSql, "Order By qryPontoRefCruzada.NumeroEmpregado, qryPontoRefCruzada.Data") > 0 Then
            strOrderBy = Mid(strSql, InStr(strSql, "Order By qryPontoRefCruzada.NumeroEmpregado, qryPontoRefCruzada.Data") - 1)
        End If

        If strOrderBy <> "" And InStr(strSql, strOrderBy) <> 0 Then
            strSql = Mid(strSql, 1, InStr(strSql, strOrderBy) - 1)
        End If

        ' SQL Server rejects ORDER BY inside a derived table without TOP, hence the earlier
        ' removal.
        strSql = "Select * From (" & strSql & ") As PP"

        If intTotais = 2 Then
            strSql = strSql & " Where NumeroEmpregado2=" & lngNumeroEmpregado & " Order By NumeroEmpregado2, Semana, Data2, Tipo"
        Else
            strSql = strSql & " Where NumeroEmpregado2=" & lngNumeroEmpregado & " Order By NumeroEmpregado2, Data2, Tipo"
        End If

        Return strSql

    End Function

End Class
