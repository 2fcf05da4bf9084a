Imports LordaVex.DAL.OLEDB

Public Module Traducao

    ''' <summary>The language of the signed-in user's latest sign-in (logUtilizadores.Idioma); "" for Portuguese or none.</summary>
    Public Function getLingua() As String
        Dim Ligacao As New LigacaoOLEDB(), Idioma As New DataTable()
        Ligacao.DefinirComando("Select Idioma From logUtilizadores Where Contador = (Select Max(Contador) From logUtilizadores Where logUtilizadores.NumeroEmpregado=@Empregado)",
                               "@Empregado", FuncoesWeb.NumeroEmpregadoSessao())
        Try : Ligacao.DataAdapter.Fill(Idioma) : Catch : End Try
        Return If(Idioma.Rows.Count = 0, "", Idioma.Rows(0)(0) & "")
    End Function

End Module
