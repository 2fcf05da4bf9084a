Imports LordaVex.DAL.OLEDB

Public Module Variaveis

    ''' <summary>The most punches of one employee in one day (Max(Ponto.OrdemEntradaDia)), at least 2: the punch columns of the reports.</summary>
    Public Function LermaxPontosDia() As Integer
        Return Math.Max(2, CInt(Val(LigacaoFastOLEDB.FastExecScalar("Select Max(OrdemEntradaDia) From Ponto") & "")))
    End Function

End Module
