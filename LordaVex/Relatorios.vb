''' <summary>
''' What a listing page hands to its print and export pages, kept in the session: the listing's SQL,
''' the title and the export queries.
''' </summary>
Public Module Relatorios

    Private Sub Guarda(ByVal Chave As String, ByVal Valor As String)
        HttpContext.Current.Session("Relatorios." & Chave) = Valor
    End Sub

    Private Function Le(ByVal Chave As String) As String
        If HttpContext.Current Is Nothing OrElse HttpContext.Current.Session Is Nothing Then Return ""
        Return HttpContext.Current.Session("Relatorios." & Chave) & ""
    End Function

    Public Sub DefinirSQL(ByVal Sql As String)
        Guarda("SQL", Sql)
    End Sub

    ''' <summary>The listing's SQL; "" when none was set.</summary>
    Public Function LerSQL() As String
        Return Le("SQL")
    End Function

    Public Sub DefinirSQL2(ByVal Sql As String)
        Guarda("SQL2", Sql)
    End Sub

    Public Sub DefinirSQL3(ByVal Sql As String)
        Guarda("SQL3", Sql)
    End Sub

    Public Sub DefinirSQL4(ByVal Sql As String)
        Guarda("SQL4", Sql)
    End Sub

    ''' <summary>The caption of the filter in use.</summary>
    Public Sub DefinirSqlFiltro(ByVal Texto As String)
        Guarda("SqlFiltro", Texto)
    End Sub

    Public Sub DefinirTitulo(ByVal Titulo As String)
        Guarda("Titulo", Titulo)
    End Sub

    Public Function LerTitulo() As String
        Return Le("Titulo")
    End Function

    Public Sub DefinirSQLExportacaoHeader(ByVal Sql As String)
        Guarda("SQLExportacaoHeader", Sql)
    End Sub

    Public Sub DefinirSQLExportacao(ByVal Sql As String)
        Guarda("SQLExportacao", Sql)
    End Sub

    ''' <summary>The export query; "" when none was set.</summary>
    Public Function LerSQLExportacao() As String
        Return Le("SQLExportacao")
    End Function

End Module
