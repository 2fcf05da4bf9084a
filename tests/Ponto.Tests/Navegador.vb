Imports System.Collections.Generic
Imports System.IO
Imports System.Net
Imports System.Reflection
Imports System.Text
Imports System.Text.RegularExpressions

''' <summary>
''' Drives the running site as a browser does: keeps the session cookie, reads the form of the last page
''' and posts it back with its hidden fields (__VIEWSTATE, __EVENTVALIDATION …) and the control that fires.
''' </summary>
Public Class Navegador

    Public Shared ReadOnly Base As String = If(Environment.GetEnvironmentVariable("PONTO_URL"), "http://127.0.0.1:8080/")

    Private ReadOnly Cookies As New CookieContainer()
    Public Pagina As String = ""
    Public Url As String = ""
    Public Tipo As String = ""

    ''' <summary>A navegador signed in through the sign-in page, then on the page asked for.</summary>
    Public Shared Function Entrar(ByVal Caminho As String, Optional ByVal NumeroEmpregado As Long = 1) As Navegador
        Dim N As New Navegador()
        N.Abrir("Login.aspx?ReturnUrl=" & Uri.EscapeDataString("~/" & Caminho))
        N.Enviar("btnEntrar", New Dictionary(Of String, String) From {{"txtNumeroEmpregado", CStr(NumeroEmpregado)}})
        Return N
    End Function

    ''' <summary>Runs each statement on the test database.</summary>
    Public Shared Sub Exec(ByVal ParamArray Sqls() As String)
        For Each Sql As String In Sqls
            LordaVex.DAL.OLEDB.LigacaoFastOLEDB.FastExecNonQuery(Sql)
        Next
    End Sub

    ''' <summary>
    ''' A page or a request context starts Mono's HttpRuntime, which turns ConfigurationManager to the
    ''' configuration of a web application (there is none here): this puts back the test assembly's.
    ''' </summary>
    Public Shared Sub ConfiguracaoDoTeste()
        Dim Sistema As FieldInfo = GetType(System.Configuration.ConfigurationManager).GetField("configSystem", BindingFlags.NonPublic Or BindingFlags.Static)
        Sistema.SetValue(Nothing, Activator.CreateInstance(Sistema.FieldType.Assembly.GetType("System.Configuration.ClientConfigurationSystem"), True))
    End Sub

    Public Function Abrir(ByVal Caminho As String) As String
        Return Pedir(New Uri(New Uri(Base), Caminho), Nothing)
    End Function

    ''' <summary>
    ''' Posts the page's form back. Controlo is a button's name (sent as a submit) or, with Argumento or
    ''' Evento = True, the __EVENTTARGET of a postback link, a grid command or an AutoPostBack control.
    ''' </summary>
    Public Function Enviar(ByVal Controlo As String, Optional ByVal Campos As Dictionary(Of String, String) = Nothing,
                           Optional ByVal Argumento As String = Nothing, Optional ByVal Evento As Boolean = False) As String
        Dim Valores As Dictionary(Of String, String) = CamposDoFormulario()
        If Campos IsNot Nothing Then
            For Each Campo In Campos
                Valores(NomeDoCampo(Campo.Key)) = Campo.Value
            Next
        End If
        If Argumento IsNot Nothing OrElse Evento Then
            Valores("__EVENTTARGET") = NomeDoCampo(Controlo)
            Valores("__EVENTARGUMENT") = If(Argumento, "")
        ElseIf Controlo <> "" Then
            Valores(NomeDoCampo(Controlo)) = ValorDoBotao(NomeDoCampo(Controlo))
        End If
        Dim Corpo As New StringBuilder()
        For Each Campo In Valores
            If Corpo.Length > 0 Then Corpo.Append("&")
            Corpo.Append(Uri.EscapeDataString(Campo.Key)).Append("=").Append(Uri.EscapeDataString(Campo.Value))
        Next
        Dim Accao As Match = Regex.Match(Pagina, "<form[^>]*action=""([^""]*)""", RegexOptions.IgnoreCase)
        Dim Destino As New Uri(New Uri(Url), WebUtility.HtmlDecode(Accao.Groups(1).Value))
        Return Pedir(Destino, Corpo.ToString())
    End Function

    ''' <summary>Clicks an image button (its ID, or its full name in a grid) after typing the fields given as name, value pairs.</summary>
    Public Function Clicar(ByVal Botao As String, ByVal ParamArray Campos() As String) As String
        Dim Valores As New Dictionary(Of String, String)
        For i As Integer = 0 To Campos.Length - 2 Step 2
            Valores(Campos(i)) = Campos(i + 1)
        Next
        Dim Nome As String = NomeDoCampo(Botao)
        Valores(Nome & ".x") = "1"
        Valores(Nome & ".y") = "1"
        Return Enviar("", Valores)
    End Function

    ''' <summary>The full name of a control of the form whose name ends with the ID given ($ separated).</summary>
    Public Function NomeDoCampo(ByVal Id As String) As String
        If Id.StartsWith("__") OrElse Id.Contains("$") Then Return Id
        Dim Nome As Match = Regex.Match(Pagina, "name=""((?:[^""$]*\$)*" & Regex.Escape(Id) & ")""")
        Return If(Nome.Success, Nome.Groups(1).Value, Id)
    End Function

    Private Function ValorDoBotao(ByVal Nome As String) As String
        Dim Botao As Match = Regex.Match(Pagina, "<input[^>]*name=""" & Regex.Escape(Nome) & """[^>]*>")
        Dim Valor As Match = Regex.Match(Botao.Value, "value=""([^""]*)""")
        Return If(Valor.Success, WebUtility.HtmlDecode(Valor.Groups(1).Value), "")
    End Function

    Private Function CamposDoFormulario() As Dictionary(Of String, String)
        Dim Valores As New Dictionary(Of String, String)
        For Each Entrada As Match In Regex.Matches(Pagina, "<input[^>]*>", RegexOptions.IgnoreCase)
            Dim Tipo As String = Atributo(Entrada.Value, "type").ToLower()
            Dim Nome As String = Atributo(Entrada.Value, "name")
            If Nome = "" OrElse Tipo = "submit" OrElse Tipo = "button" OrElse Tipo = "image" Then Continue For
            If (Tipo = "checkbox" OrElse Tipo = "radio") AndAlso Not Entrada.Value.Contains("checked") Then Continue For
            Valores(Nome) = If(Tipo = "checkbox" AndAlso Atributo(Entrada.Value, "value") = "", "on", Atributo(Entrada.Value, "value"))
        Next
        For Each Lista As Match In Regex.Matches(Pagina, "<select[^>]*name=""([^""]*)""[^>]*>(.*?)</select>", RegexOptions.Singleline Or RegexOptions.IgnoreCase)
            Dim Opcoes As MatchCollection = Regex.Matches(Lista.Groups(2).Value, "<option[^>]*>", RegexOptions.IgnoreCase)
            Dim Escolhida As String = Nothing
            For Each Opcao As Match In Opcoes
                If Escolhida Is Nothing OrElse Opcao.Value.Contains("selected") Then Escolhida = Atributo(Opcao.Value, "value")
                If Opcao.Value.Contains("selected") Then Exit For
            Next
            If Escolhida IsNot Nothing Then Valores(WebUtility.HtmlDecode(Lista.Groups(1).Value)) = Escolhida
        Next
        For Each Texto As Match In Regex.Matches(Pagina, "<textarea[^>]*name=""([^""]*)""[^>]*>(.*?)</textarea>", RegexOptions.Singleline Or RegexOptions.IgnoreCase)
            Valores(WebUtility.HtmlDecode(Texto.Groups(1).Value)) = WebUtility.HtmlDecode(Texto.Groups(2).Value).TrimStart(ChrW(13), ChrW(10))
        Next
        Return Valores
    End Function

    Private Shared Function Atributo(ByVal Elemento As String, ByVal Nome As String) As String
        Dim Valor As Match = Regex.Match(Elemento, "\s" & Nome & "=""([^""]*)""", RegexOptions.IgnoreCase)
        Return WebUtility.HtmlDecode(Valor.Groups(1).Value)
    End Function

    Private Function Pedir(ByVal Endereco As Uri, ByVal Corpo As String) As String
        Dim Pedido As HttpWebRequest = CType(WebRequest.Create(Endereco), HttpWebRequest)
        Pedido.CookieContainer = Cookies
        Pedido.Timeout = 300000
        If Corpo IsNot Nothing Then
            Pedido.Method = "POST"
            Pedido.ContentType = "application/x-www-form-urlencoded"
            Dim Bytes As Byte() = Encoding.UTF8.GetBytes(Corpo)
            Using Fluxo As Stream = Pedido.GetRequestStream()
                Fluxo.Write(Bytes, 0, Bytes.Length)
            End Using
        End If
        Dim Resposta As HttpWebResponse
        Try
            Resposta = CType(Pedido.GetResponse(), HttpWebResponse)
        Catch Erro As WebException When Erro.Response IsNot Nothing
            Resposta = CType(Erro.Response, HttpWebResponse)
        End Try
        Using Resposta
            Url = Resposta.ResponseUri.ToString()
            Tipo = Resposta.ContentType
            Dim Codificacao As Encoding = Encoding.UTF8
            If Resposta.ContentType.Contains("charset=") Then
                Try
                    Codificacao = Encoding.GetEncoding(Resposta.CharacterSet)
                Catch
                End Try
            End If
            Using Leitor As New StreamReader(Resposta.GetResponseStream(), Codificacao)
                Pagina = Leitor.ReadToEnd()
            End Using
        End Using
        Return Pagina
    End Function

End Class
