Imports LordaVex.DAL.OLEDB

Namespace Classes

    ''' <summary>The signed-in user, from Session("NumeroEmpregado").</summary>
    Public Class login

        Public NumeroEmpregado As Long

        ''' <summary>Reads the user of the session; a visitor without one goes to the sign-in page, which comes back here.</summary>
        Public Sub getLogin(ByVal Parametro As String)
            NumeroEmpregado = FuncoesWeb.NumeroEmpregadoSessao()
            If NumeroEmpregado = 0 Then
                Dim Pedido As HttpRequest = HttpContext.Current.Request
                HttpContext.Current.Response.Redirect("~/Login.aspx?ReturnUrl=" & HttpUtility.UrlEncode(Pedido.AppRelativeCurrentExecutionFilePath & Pedido.Url.Query), True)
            End If
        End Sub

    End Class

    ''' <summary>The rights of a user on a menu option (PermissoesUtilizadores, -1 = granted).</summary>
    Public Class Permissoes

        Public Login As login
        Public Executar, Alterar, Inserir, Apagar, Pessoal, NotPessoal As Boolean

        ''' <summary>
        ''' With Accao "", loads the user's rights on Opcao into the fields and returns Executar. With an
        ''' Accao ("Ler"/"Executar", "Alterar", "Inserir", "Apagar") returns that right on Opcao and leaves
        ''' the fields as they are.
        ''' </summary>
        Public Function VerificaPermissao(ByVal Opcao As Integer, ByVal Accao As String) As Boolean
            Dim Direitos As DataTable = LigacaoFastOLEDB.FastExecReader("Select Executar, Alterar, Inserir, Apagar, Pessoal, NotPessoal From PermissoesUtilizadores Where NumeroEmpregado=@Empregado And Opcao=@Opcao",
                                                                        "@Empregado", If(Login Is Nothing, 0, Login.NumeroEmpregado), "@Opcao", Opcao)
            Dim Direito = Function(Nome As String) Direitos.Rows.Count > 0 AndAlso Val(Direitos.Rows(0)(Nome) & "") <> 0
            Select Case Accao
                Case ""
                Case "Ler", "Executar" : Return Direito("Executar")
                Case "Alterar", "Inserir", "Apagar" : Return Direito(Accao)
                Case Else : Return False
            End Select
            Executar = Direito("Executar") : Alterar = Direito("Alterar") : Inserir = Direito("Inserir")
            Apagar = Direito("Apagar") : Pessoal = Direito("Pessoal") : NotPessoal = Direito("NotPessoal")
            Return Executar
        End Function

    End Class

End Namespace
