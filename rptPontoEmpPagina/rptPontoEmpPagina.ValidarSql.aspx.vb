Imports System.Data.SqlClient
Imports System.Data.OleDb

Partial Class relatorios_rptPontoEmpPagina
    Inherits System.Web.UI.Page
    Public intTotais As Integer

    Public Function ValidarstrSql(strSql As String, lngNumeroEmpregado As Long) As String

        Dim strComparar As String = ""
        Dim strsql2 As String

        strsql2 = strSql

        ' The first matching sort clause wins; the cut starts one character before it, so the
        ' preceding space is removed as well.
        If InStr(strsql2, "Order By NumeroEmpregado2") > 0 Then
            strComparar = Mid(strsql2, InStr(strsql2, "Order By NumeroEmpregado2") - 1)
        ElseIf InStr(strsql2, "Order By [Núm], Data") > 0 Then
            strComparar = Mid(strsql2, InStr(strsql2, "Order By [Núm], Data") - 1)
        ElseIf InStr(strsql2, "Order By qryPontoRefCruzada.NumeroEmpregado, qryPontoRefCruzada.Data") > 0 Then
            strComparar = Mid(strsql2, InStr(strsql2, "Order By qryPontoRefCruzada.NumeroEmpregado, qryPontoRefCruzada.Data") - 1)
        End If

        ' Everything from the sort clause to the end is dropped, because sorting is reapplied
        ' outside the wrapped query.
        If strComparar <> "" And InStr(strsql2, strComparar) <> 0 Then
            strsql2 = Mid(strsql2, 1, InStr(strsql2, strComparar) - 1)
        End If

        strsql2 = "Select * From (" & strsql2 & ") As PP"

        ' Value 2 means weekly totals, so rows also sort by week.
        If intTotais = 2 Then
            strsql2 = strsql2 & " Where NumeroEmpregado2=" & lngNumeroEmpregado & " Order By NumeroEmpregado2, Semana, Data2, Tipo"
        Else
            strsql2 = strsql2 & " Where NumeroEmpregado2=" & lngNumeroEmpregado & " Order By NumeroEmpregado2, Data2, Tipo"
        End If

        Return strsql2

    End Function

End Class
