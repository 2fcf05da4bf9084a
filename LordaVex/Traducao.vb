Imports LordaVex.DAL.OLEDB

Public Module Traducao

    ''' <summary>The language of the signed-in user's latest sign-in (logUtilizadores.Idioma); "" for Portuguese or none.</summary>
    Public Function getLingua() As String
        Return LigacaoFastOLEDB.FastExecScalar("Select Idioma From logUtilizadores Where Contador = (Select Max(Contador) From logUtilizadores Where logUtilizadores.NumeroEmpregado=@Empregado)",
                                               "@Empregado", FuncoesWeb.NumeroEmpregadoSessao()) & ""
    End Function

End Module
