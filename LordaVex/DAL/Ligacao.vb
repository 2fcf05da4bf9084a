Imports System.Configuration

Namespace DAL.OLEDB

    ''' <summary>
    ''' The connection of the web.config key ConnStr: its Provider names the ADO.NET provider registered
    ''' under system.data/DbProviderFactories, the rest is handed to that provider.
    ''' </summary>
    Friend Module Ligacao

        Public Function CriarLigacao() As DbConnection
            Dim Dados As New DbConnectionStringBuilder()
            Dados.ConnectionString = ConfigurationManager.AppSettings("ConnStr")
            Dim Fabrica As DbProviderFactory = DbProviderFactories.GetFactory(CStr(Dados("Provider")))
            Dados.Remove("Provider")
            Dim Ligacao As DbConnection = Fabrica.CreateConnection()
            Ligacao.ConnectionString = Dados.ConnectionString
            Return Ligacao
        End Function

        ''' <summary>A command of Sql on Ligacao with its parameters, given as name, value pairs ("@Numero", 1, …).</summary>
        Public Function CriarComando(ByVal Ligacao As DbConnection, ByVal Sql As String, ByVal ParamArray Parametros() As Object) As DbCommand
            Dim Comando As DbCommand = Ligacao.CreateCommand()
            DefinirParametros(Comando, Sql, Parametros)
            Return Comando
        End Function

        Public Sub DefinirParametros(ByVal Comando As DbCommand, ByVal Sql As String, ByVal Parametros() As Object)
            Comando.CommandText = Sql
            For i As Integer = 0 To Parametros.Length - 2 Step 2
                Dim Parametro As DbParameter = Comando.CreateParameter()
                Parametro.ParameterName = CStr(Parametros(i))
                Parametro.Value = Parametros(i + 1)
                Comando.Parameters.Add(Parametro)
            Next
        End Sub

        Public Sub RegistaErro(ByVal Sql As String, ByVal Erro As Exception)
            Trace.WriteLine("LordaVex.DAL: " & Erro.Message & " [" & Sql & "]")
        End Sub

    End Module

    ''' <summary>One statement on its own connection, opened and closed by each call.</summary>
    Public Class LigacaoFastOLEDB

        ''' <summary>Rows affected (-1 for DDL); 0 when the statement fails. Parametros: name, value pairs, as in CriarComando.</summary>
        Public Shared Function FastExecNonQuery(ByVal Sql As String, ByVal ParamArray Parametros() As Object) As Long
            Try
                Using Ligacao As DbConnection = CriarLigacao()
                    Ligacao.Open()
                    Return CriarComando(Ligacao, Sql, Parametros).ExecuteNonQuery()
                End Using
            Catch Erro As Exception
                RegistaErro(Sql, Erro)
                Return 0
            End Try
        End Function

        ''' <summary>The first column of the first row; Nothing for no row, NULL or an error.</summary>
        Public Shared Function FastExecScalar(ByVal Sql As String, ByVal ParamArray Parametros() As Object) As Object
            Try
                Using Ligacao As DbConnection = CriarLigacao()
                    Ligacao.Open()
                    Dim Valor As Object = CriarComando(Ligacao, Sql, Parametros).ExecuteScalar()
                    If Valor Is DBNull.Value Then Return Nothing
                    Return Valor
                End Using
            Catch Erro As Exception
                RegistaErro(Sql, Erro)
                Return Nothing
            End Try
        End Function

        ''' <summary>The rows of the query; an empty table on an error.</summary>
        Public Shared Function FastExecReader(ByVal Sql As String, ByVal ParamArray Parametros() As Object) As DataTable
            Dim Tabela As New DataTable()
            Try
                Dim Ligacao As New LigacaoOLEDB()
                Ligacao.DefinirComando(Sql, Parametros)
                Ligacao.DataAdapter.Fill(Tabela)
            Catch Erro As Exception
                RegistaErro(Sql, Erro)
            End Try
            Return Tabela
        End Function

    End Class

    ''' <summary>A data adapter whose select command is bound to a new connection; Fill opens and closes it.</summary>
    Public Class LigacaoOLEDB

        Public ReadOnly DataAdapter As DbDataAdapter

        Public Sub New()
            Dim Ligacao As DbConnection = CriarLigacao()
            DataAdapter = DbProviderFactories.GetFactory(Ligacao).CreateDataAdapter()
            DataAdapter.SelectCommand = CriarComando(Ligacao, "")
        End Sub

        ''' <summary>Sets the select command to Sql with its parameters given as name, value pairs ("@Numero", 1, …).</summary>
        Public Sub DefinirComando(ByVal Sql As String, ByVal ParamArray Parametros() As Object)
            DefinirParametros(DataAdapter.SelectCommand, Sql, Parametros)
        End Sub

        ''' <summary>Runs Sql with its parameters (name, value pairs) and returns the rows affected; an error is thrown.</summary>
        Public Shared Function Executar(ByVal Sql As String, ByVal ParamArray Parametros() As Object) As Integer
            Dim Ligacao As New LigacaoOLEDB()
            Ligacao.DefinirComando(Sql, Parametros)
            Dim Comando As DbCommand = Ligacao.DataAdapter.SelectCommand
            Comando.Connection.Open()
            Try
                Return Comando.ExecuteNonQuery()
            Finally
                Comando.Connection.Close()
            End Try
        End Function

    End Class

End Namespace
