Imports System.Configuration
Imports System.Drawing
Imports System.Globalization
Imports System.IO
Imports LordaVex.DAL.OLEDB

''' <summary>
''' Helpers the pages call bare (Imports LordaVex / LordaVex.FuncoesWeb): table reads and writes,
''' configuration, report headers, dates, hours and text. The filter engine and the exports are in
''' FuncoesWeb.Filtros.vb and FuncoesWeb.Exportacao.vb.
''' </summary>
Partial Public Module FuncoesWeb

    ''' <summary>Hour types of HorasEmpregado.TipoHora.</summary>
    Public Enum TiposDeHora
        THRTrabalhadas = 0
        THRFaltas = 1
        THRExtrasValor1 = 2
        THRExtrasValor2 = 3
        THRSaldo = 4
    End Enum

    Private ReadOnly CulturaPT As New CultureInfo("pt-PT")

#Region " Tabelas "

    ''' <summary>
    ''' The first value of Campo in Tabela [Where Condicao], as text; ValorDefault when there is no row,
    ''' the value is NULL or the query fails. Numbers come back with a decimal point (callers use Val).
    ''' </summary>
    Public Function LerCampoTabela(ByVal Tabela As String, ByVal Campo As String, ByVal Condicao As String, ByVal ValorDefault As Object) As String
        Dim Sql As String = "Select Top 1 " & Campo & " From " & Tabela & If(Condicao <> "", " Where " & Condicao, "")
        Dim Dados As DataTable = LigacaoFastOLEDB.FastExecReader(Sql)
        If Dados.Rows.Count = 0 OrElse IsDBNull(Dados.Rows(0)(0)) Then Return CStr(ValorDefault)
        Return TextoDoValor(Dados.Rows(0)(0))
    End Function

    Private Function TextoDoValor(ByVal Valor As Object) As String
        If TypeOf Valor Is Date OrElse TypeOf Valor Is String Then Return CStr(Valor)
        If TypeOf Valor Is Boolean Then Return If(CBool(Valor), "-1", "0")
        Return Convert.ToString(Valor, CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' The next key: Max(Campo) + Incremento (Min(Campo) + Incremento when Incremento is negative) over
    ''' Tabela [Where Condicao]; Inicial (with the sign of Incremento) when no row matches.
    ''' Reservado is 0 in every caller.
    ''' </summary>
    Public Function ProximoNumero(ByVal Campo As String, ByVal Tabela As String, ByVal Incremento As Integer, ByVal Condicao As String,
                                  Optional ByVal Reservado As Long = 0, Optional ByVal Inicial As Long = 1) As Long
        Dim Sql As String = "Select " & If(Incremento < 0, "Min(", "Max(") & Campo & ") From " & Tabela & If(Condicao <> "", " Where " & Condicao, "")
        Dim Valor As Object = LigacaoFastOLEDB.FastExecScalar(Sql)
        If Valor Is Nothing Then Return If(Incremento < 0, -Inicial, Inicial)
        Return CLng(Valor) + Incremento
    End Function

    ''' <summary>True when Tabela has a column Campo.</summary>
    Public Function TemCampo(ByVal Tabela As String, ByVal Campo As String) As Boolean
        Return LigacaoFastOLEDB.FastExecReader("Select * From " & Tabela & " Where 1=0").Columns.Contains(Campo)
    End Function

    ''' <summary>Update Tabela Set Campo = Valor [Where Condicao]. A String goes in as given (the caller quotes it).</summary>
    Public Sub AlteraCampoTabela(ByVal Tabela As String, ByVal Campo As String, ByVal Valor As Object, ByVal Condicao As String)
        LigacaoFastOLEDB.FastExecNonQuery("Update " & Tabela & " Set " & Campo & "=" & ValorSql(Valor) & If(Condicao <> "", " Where " & Condicao, ""))
    End Sub

    ''' <summary>A value as an SQL literal: dates quoted yyyy-MM-dd HH:mm:ss, numbers with a point, strings as given.</summary>
    Private Function ValorSql(ByVal Valor As Object) As String
        If Valor Is Nothing OrElse IsDBNull(Valor) Then Return "Null"
        If TypeOf Valor Is Date Then Return "'" & CDate(Valor).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & "'"
        Return TextoDoValor(Valor)
    End Function

    ''' <summary>Records an action of the signed-in user (who, when, what) in the trace log.</summary>
    Public Sub RegistaAccao(ByVal Accao As String)
        Trace.WriteLine("LordaVex.RegistaAccao: " & Now.ToString("yyyy-MM-dd HH:mm:ss") & " [" & NumeroEmpregadoSessao() & "] " & Accao)
    End Sub

    ''' <summary>The employee number in the session, 0 when there is none.</summary>
    Friend Function NumeroEmpregadoSessao() As Long
        If HttpContext.Current Is Nothing OrElse HttpContext.Current.Session Is Nothing Then Return 0
        Return CLng(Val(HttpContext.Current.Session("NumeroEmpregado") & ""))
    End Function

    ''' <summary>Text as an SQL string literal.</summary>
    Friend Function Aspas(ByVal Texto As String) As String
        Return "'" & Replace(Texto & "", "'", "''") & "'"
    End Function

#End Region

#Region " Configuração e navegação "

    ''' <summary>The appSettings value of Chave (else the connection string of that name); "" when missing.</summary>
    Public Function LerWebConfig(ByVal Chave As String) As String
        Dim Valor As String = ConfigurationManager.AppSettings(Chave)
        If Valor Is Nothing AndAlso ConfigurationManager.ConnectionStrings(Chave) IsNot Nothing Then Valor = ConfigurationManager.ConnectionStrings(Chave).ConnectionString
        Return If(Valor, "")
    End Function

    ''' <summary>Sends the browser to Url (app-relative "~/..." allowed).</summary>
    Public Sub AbrePagina(ByVal Url As String)
        HttpContext.Current.Response.Redirect(Url, False)
    End Sub

#End Region

#Region " Cabeçalhos dos relatórios "

    ''' <summary>The company name of the report headers (sisConfiguracaoGeral.NomeEmpresa).</summary>
    Public Function NomeEmpresa() As String
        Return LerCampoTabela("sisConfiguracaoGeral", "NomeEmpresa", "Codigo=1", "")
    End Function

    ''' <summary>
    ''' Writes the image (column 1 of the first row of Sql) to Pasta + Ficheiro. False when there is no
    ''' image or its bytes are not a JPEG, PNG, GIF or BMP picture.
    ''' </summary>
    Public Function ExtrairImagem(ByVal Sql As String, ByVal Pasta As String, ByVal Ficheiro As String) As Boolean
        Dim Bytes As Byte() = TryCast(LigacaoFastOLEDB.FastExecScalar(Sql), Byte())
        If Bytes Is Nothing OrElse Bytes.Length < 4 Then Return False
        Dim Assinatura As String = BitConverter.ToString(Bytes, 0, 4)
        If Not (Assinatura.StartsWith("FF-D8") OrElse Assinatura = "89-50-4E-47" OrElse Assinatura.StartsWith("47-49-46") OrElse Assinatura.StartsWith("42-4D")) Then Return False
        Try
            Pasta = Pasta.Replace("\"c, Path.DirectorySeparatorChar)
            Directory.CreateDirectory(Pasta)
            File.WriteAllBytes(Path.Combine(Pasta, Ficheiro), Bytes)
            Return True
        Catch Erro As Exception
            Trace.WriteLine("LordaVex.ExtrairImagem: " & Erro.Message)
            Return False
        End Try
    End Function

    ''' <summary>Expected hours from Inicio to Fim (days included): HorasSemanais / 5 for each weekday.</summary>
    Public Function HorasPrevistas(ByVal Inicio As Date, ByVal Fim As Date, ByVal HorasSemanais As Double) As Double
        Dim Dias As Integer = 0
        Dim Dia As Date = Inicio.Date
        While Dia <= Fim.Date
            If Dia.DayOfWeek <> DayOfWeek.Saturday AndAlso Dia.DayOfWeek <> DayOfWeek.Sunday Then Dias += 1
            Dia = Dia.AddDays(1)
        End While
        Return Dias * HorasSemanais / 5
    End Function

    ''' <summary>Signed minutes as [-]H:MM (-125 gives "-2:05").</summary>
    Public Function strHorasMinutos(ByVal Minutos As Long) As String
        Return If(Minutos < 0, "-", "") & (Math.Abs(Minutos) \ 60) & ":" & (Math.Abs(Minutos) Mod 60).ToString("00")
    End Function

    ''' <summary>A stored OLE colour (CoresGrelha.Cor) as a Color.</summary>
    Public Function ConverterCorName(ByVal Cor As Long) As Color
        Return ColorTranslator.FromOle(CInt(Cor))
    End Function

#End Region

#Region " Datas, horas e texto "

    ''' <summary>
    ''' A dd-MM-yyyy[ HH:mm[:ss]] text as an SQL date literal between Delimitador: "#2023-01-15#",
    ''' "'2023-01-15 08:30:00'". "" when the text is not a date.
    ''' </summary>
    Public Function FormataStrData(ByVal Texto As String, ByVal Delimitador As String) As String
        Dim Data As Date
        If Not Date.TryParse(Trim(Texto), CulturaPT, DateTimeStyles.None, Data) Then Return ""
        Return Delimitador & Data.ToString(If(Data.TimeOfDay.Ticks = 0, "yyyy-MM-dd", "yyyy-MM-dd HH:mm:ss"), CultureInfo.InvariantCulture) & Delimitador
    End Function

    ''' <summary>Hours typed as "830", "8:30", "08.30" or "8" as "08:30"; "" when not a valid time of day.</summary>
    Public Function validaHorasMinutos(ByVal Texto As String) As String
        Dim Partes As String() = Trim(Texto & "").Replace(".", ":").Replace(",", ":").Replace("h", ":").Split(":"c)
        Dim Horas, Minutos As Integer
        If Partes.Length = 1 AndAlso Partes(0).Length > 2 Then
            Partes = {Partes(0).Substring(0, Partes(0).Length - 2), Partes(0).Substring(Partes(0).Length - 2)}
        End If
        If Partes.Length > 2 OrElse Not Integer.TryParse(Partes(0), Horas) Then Return ""
        If Partes.Length = 2 AndAlso Partes(1) <> "" AndAlso Not Integer.TryParse(Partes(1), Minutos) Then Return ""
        If Horas < 0 OrElse Horas > 23 OrElse Minutos < 0 OrElse Minutos > 59 Then Return ""
        Return Horas.ToString("00") & ":" & Minutos.ToString("00")
    End Function

    ''' <summary>
    ''' Replaces Procura by Substitui in Texto (case-sensitive). Inicio: the first occurrence replaced
    ''' (1-based; 0 = the first); Vezes: how many are replaced (0 = all).
    ''' </summary>
    Public Function StrTran(ByVal Texto As String, ByVal Procura As String, ByVal Substitui As String,
                            Optional ByVal Inicio As Integer = 0, Optional ByVal Vezes As Integer = 0) As String
        If Texto Is Nothing OrElse Procura = "" Then Return If(Texto, "")
        Dim Resultado As New System.Text.StringBuilder()
        Dim Posicao, Encontrada, Ocorrencia, Trocadas As Integer
        Do
            Encontrada = Texto.IndexOf(Procura, Posicao, StringComparison.Ordinal)
            If Encontrada < 0 Then Exit Do
            Ocorrencia += 1
            Resultado.Append(Texto, Posicao, Encontrada - Posicao)
            If Ocorrencia >= Math.Max(Inicio, 1) AndAlso (Vezes = 0 OrElse Trocadas < Vezes) Then
                Resultado.Append(Substitui)
                Trocadas += 1
            Else
                Resultado.Append(Procura)
            End If
            Posicao = Encontrada + Procura.Length
        Loop
        Return Resultado.Append(Texto.Substring(Posicao)).ToString()
    End Function

    ''' <summary>
    ''' 2 (and the reason in Mensagem) when a period of MesesAberturaFecho that meets DataInicio..DataFim
    ''' is closed (Situacao 2); otherwise the Situacao found (1 = open), or 0 when no period covers them.
    ''' </summary>
    Public Function ValidaMesAberto(ByVal DataInicio As Date, ByVal DataFim As Date, ByRef Mensagem As String) As Integer
        Dim Situacao As Integer = CInt(Val(LigacaoFastOLEDB.FastExecScalar("Select Max(Situacao) From MesesAberturaFecho Where DataInicio<=@Fim And DataFim>=@Inicio",
                                                                          "@Fim", DataFim.Date, "@Inicio", DataInicio.Date) & ""))
        If Situacao = 2 Then Mensagem = "Aviso: O período de " & DataInicio.ToString("dd-MM-yyyy") & " está fechado."
        Return Situacao
    End Function

    ''' <summary>The next working day after Data (Monday to Friday), or the previous one when Anterior.</summary>
    Public Function ProximoDiaUtil(ByVal Data As Date, ByVal Anterior As Boolean) As Date
        Do
            Data = Data.AddDays(If(Anterior, -1, 1))
        Loop While Data.DayOfWeek = DayOfWeek.Saturday OrElse Data.DayOfWeek = DayOfWeek.Sunday
        Return Data
    End Function

    ''' <summary>
    ''' The balance of warehouse Armazem at a movement of the date Data: the prices of its income lines
    ''' minus those of its expense lines from DataInicio, counting on that date the income movements up
    ''' to SaldoEntrada and the expense movements up to SaldoSaida.
    ''' </summary>
    Public Function SaldoAcumuladoPreco(ByVal Armazem As String, ByVal SaldoEntrada As Long, ByVal SaldoSaida As Long, ByVal DataInicio As Date,
                                        ByVal Data As Object, ByVal Tipo As Integer, ByVal SomaAnterior As Double) As Double
        Dim Soma = Function(Sql As String) CDbl(If(LigacaoFastOLEDB.FastExecScalar(Sql, "@Armazem", Armazem & "", "@Inicio", DataInicio.Date, "@Dia", CDate(Data), "@Entrada", SaldoEntrada, "@Saida", SaldoSaida), 0))
        Return Soma("Select Sum(MeiosMateriaisEntradasLinhas.Preco) From MeiosMateriaisEntradasLinhas Inner Join MeiosMateriaisEntradas On MeiosMateriaisEntradasLinhas.Entrada = MeiosMateriaisEntradas.Entrada And MeiosMateriaisEntradasLinhas.Armazem = MeiosMateriaisEntradas.Armazem" &
            " Where MeiosMateriaisEntradas.Armazem=@Armazem And MeiosMateriaisEntradas.Data>=@Inicio" &
            " And (MeiosMateriaisEntradas.Data<@Dia Or (MeiosMateriaisEntradas.Data=@Dia And MeiosMateriaisEntradas.Entrada<=@Entrada))") -
            Soma("Select Sum(MeiosMateriaisSaidasLinhas.Preco) From MeiosMateriaisSaidasLinhas Inner Join MeiosMateriaisSaidas On MeiosMateriaisSaidasLinhas.Saida = MeiosMateriaisSaidas.Saida And MeiosMateriaisSaidasLinhas.Armazem = MeiosMateriaisSaidas.Armazem" &
            " Where MeiosMateriaisSaidas.Armazem=@Armazem And MeiosMateriaisSaidas.Data>=@Inicio" &
            " And (MeiosMateriaisSaidas.Data<@Dia Or (MeiosMateriaisSaidas.Data=@Dia And MeiosMateriaisSaidas.Saida<=@Saida))")
    End Function

#End Region

End Module
