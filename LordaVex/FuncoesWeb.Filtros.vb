Imports LordaVex.DAL.OLEDB

''' <summary>
''' The saved filters of a menu option (Opcao): OpcoesFiltros (the filter), OpcoesFiltrosLinhas (its
''' lines by Contador: Parenteses1 Campo Condicao Valor Parenteses2 Conjuncao), OpcoesCampos (caption,
''' Tipo 1 number / 2 date / 3 text, LookupSql), FixaFiltrosOperadores and FixaFiltrosCondicoes (the SQL
''' operator and conjunction in Descricao; "Semelhante" is Like), OpcoesFiltrosLinhasValores (what each
''' employee last typed for each line), OpcoesFiltrosDefault (each employee's default filter).
''' A line whose Valor is "?" asks the user for its value in the box of the line's position (1 to 6).
''' </summary>
Partial Public Module FuncoesWeb

    ''' <summary>
    ''' The query of the filter's lines, ordered by Contador, with the columns the prompt boxes use:
    ''' Contador, Campo, Valor, Descricao, DescricaoOperador, Tipo, LookupSql and ValorFiltro (the value
    ''' the signed-in employee last typed).
    ''' </summary>
    Public Function CriaSqlFiltro(ByVal Filtro As Integer) As String
        Return "Select OpcoesFiltrosLinhas.Contador, OpcoesFiltrosLinhas.Campo, OpcoesFiltrosLinhas.Valor, OpcoesCampos.Descricao," &
            " FixaFiltrosOperadores.Descricao As DescricaoOperador, OpcoesCampos.Tipo, OpcoesCampos.LookupSql," &
            " (Select Max(OpcoesFiltrosLinhasValores.ValorFiltro) From OpcoesFiltrosLinhasValores Where OpcoesFiltrosLinhasValores.Filtro=OpcoesFiltrosLinhas.Filtro" &
            " And OpcoesFiltrosLinhasValores.Contador=OpcoesFiltrosLinhas.Contador And OpcoesFiltrosLinhasValores.NumeroEmpregado=" & NumeroEmpregadoSessao() & ") As ValorFiltro" &
            " From (OpcoesFiltrosLinhas Left Join OpcoesCampos On OpcoesCampos.Opcao=OpcoesFiltrosLinhas.Opcao And OpcoesCampos.Campo=OpcoesFiltrosLinhas.Campo)" &
            " Left Join FixaFiltrosOperadores On FixaFiltrosOperadores.Codigo=OpcoesFiltrosLinhas.Condicao" &
            " Where OpcoesFiltrosLinhas.Filtro=" & Filtro & " Order By OpcoesFiltrosLinhas.Contador"
    End Function

    ''' <summary>
    ''' The WHERE fragment of the filter, with the values of its "?" lines from Valores(k, 0), or from
    ''' Valores(k, 1) (the date box) for date fields, k being the line's position. Dates come between #.
    ''' The values typed are kept for the employee. Extra and Saida are not used ("" in every caller).
    ''' </summary>
    Public Function CriaFiltro2(ByVal Filtro As Integer, ByVal Valores(,) As String, ByVal Extra As String, ByRef Saida As String) As String
        Return MontaFiltro(Filtro, Function(k As Integer, Data As Boolean)
                                       If Valores Is Nothing OrElse k > Valores.GetUpperBound(0) Then Return ""
                                       If Data AndAlso Valores.GetUpperBound(1) >= 1 AndAlso Valores(k, 1) <> "" Then Return Valores(k, 1)
                                       Return Valores(k, 0)
                                   End Function)
    End Function

    ''' <summary>As CriaFiltro2, with one value per line position in Valores(k).</summary>
    Public Function CriaFiltro(ByVal Filtro As Integer, ByVal Valores() As String, ByVal Extra As String, ByRef Saida As String) As String
        Return MontaFiltro(Filtro, Function(k As Integer, Data As Boolean) If(Valores Is Nothing OrElse k > Valores.GetUpperBound(0), "", Valores(k)))
    End Function

    Private Function MontaFiltro(ByVal Filtro As Integer, ByVal Valor As Func(Of Integer, Boolean, String)) As String
        Dim Linhas As DataTable = LigacaoFastOLEDB.FastExecReader("Select OpcoesFiltrosLinhas.Contador, OpcoesFiltrosLinhas.Parenteses1, OpcoesFiltrosLinhas.Campo, OpcoesFiltrosLinhas.Valor," &
            " OpcoesFiltrosLinhas.Parenteses2, OpcoesCampos.Tipo, FixaFiltrosOperadores.Descricao As Operador, FixaFiltrosCondicoes.Descricao As Conjuncao" &
            " From ((OpcoesFiltrosLinhas Left Join OpcoesCampos On OpcoesCampos.Opcao=OpcoesFiltrosLinhas.Opcao And OpcoesCampos.Campo=OpcoesFiltrosLinhas.Campo)" &
            " Left Join FixaFiltrosOperadores On FixaFiltrosOperadores.Codigo=OpcoesFiltrosLinhas.Condicao)" &
            " Left Join FixaFiltrosCondicoes On FixaFiltrosCondicoes.Codigo=OpcoesFiltrosLinhas.Conjuncao" &
            " Where OpcoesFiltrosLinhas.Filtro=@Filtro Order By OpcoesFiltrosLinhas.Contador", "@Filtro", Filtro)
        Dim Sql As String = ""
        For k As Integer = 1 To Linhas.Rows.Count
            Dim Linha As DataRow = Linhas.Rows(k - 1)
            Dim Campo As String = Linha("Campo") & ""
            Dim Tipo As Integer = CInt(Val(Linha("Tipo") & ""))
            Dim Data As Boolean = Tipo = 2 AndAlso Not Campo.EndsWith(")")
            Dim Texto As String = Linha("Valor") & ""
            If Texto = "?" Then
                Texto = Trim(Valor(k, Data) & "")
                GuardaValorFiltro(Filtro, CInt(Linha("Contador")), Campo, Texto)
            End If
            If k > 1 Then Sql &= " " & If(Linhas.Rows(k - 2)("Conjuncao") & "" = "", "And", Linhas.Rows(k - 2)("Conjuncao") & "") & " "
            Sql &= Linha("Parenteses1") & " " & CondicaoFiltro(Campo, Linha("Operador") & "", Texto, Tipo, Data) & " " & Linha("Parenteses2")
        Next
        Return Sql
    End Function

    ''' <summary>
    ''' Sql, a fragment of CriaFiltro2 or CriaFiltro, with the # around its dates turned into the quotes SQL
    ''' Server expects; a # typed inside a quoted text is kept.
    ''' </summary>
    Public Function DatasEntreAspas(ByVal Sql As String) As String
        Return Text.RegularExpressions.Regex.Replace(Sql & "", "'(?:[^']|'')*'|#([^#']*)#", Function(m) If(m.Groups(1).Success, "'" & m.Groups(1).Value & "'", m.Value))
    End Function

    ''' <summary>"Campo Operador Valor"; "1=1" when the value is empty (the line then selects everything).</summary>
    Private Function CondicaoFiltro(ByVal Campo As String, ByVal Operador As String, ByVal Texto As String, ByVal Tipo As Integer, ByVal Data As Boolean) As String
        If Texto = "" Then Return "1=1"
        If Operador.Contains("Semelhante") Then
            Texto = Texto.Replace("*", "%")
            Return Campo & " Like " & Aspas(If(Texto.Contains("%"), Texto, "%" & Texto & "%"))
        End If
        If Operador = "" Then Operador = "="
        If Data AndAlso FormataStrData(Texto, "#") <> "" Then Return Campo & " " & Operador & " " & FormataStrData(Texto, "#")
        If Tipo <> 3 AndAlso IsNumeric(Texto) Then Return Campo & " " & Operador & " " & CDbl(Texto).ToString(Globalization.CultureInfo.InvariantCulture)
        Return Campo & " " & Operador & " " & Aspas(Texto)
    End Function

    ''' <summary>Keeps the value the signed-in employee typed for a line (OpcoesFiltrosLinhasValores.ValorFiltro).</summary>
    Private Sub GuardaValorFiltro(ByVal Filtro As Integer, ByVal Contador As Integer, ByVal Campo As String, ByVal Texto As String)
        Dim Empregado As Long = NumeroEmpregadoSessao()
        If Empregado = 0 Then Exit Sub
        Dim Valores As Object() = {"@Filtro", Filtro, "@Contador", Contador, "@Empregado", Empregado, "@Campo", Campo, "@Valor", Texto}
        If LigacaoFastOLEDB.FastExecNonQuery("Update OpcoesFiltrosLinhasValores Set ValorFiltro=@Valor, Campo=@Campo Where Filtro=@Filtro And Contador=@Contador And NumeroEmpregado=@Empregado", Valores) = 0 Then
            LigacaoFastOLEDB.FastExecNonQuery("Insert Into OpcoesFiltrosLinhasValores (Filtro, Contador, NumeroEmpregado, Campo, ValorFiltro) Values (@Filtro, @Contador, @Empregado, @Campo, @Valor)", Valores)
        End If
    End Sub

    ''' <summary>The signed-in employee's default filter of option Opcao (OpcoesFiltrosDefault), else Filtro.</summary>
    Public Function FiltroFefault(ByVal Filtro As Integer, ByVal Opcao As Integer) As Integer
        Dim Empregado As Long = NumeroEmpregadoSessao()
        Dim Valor As Object = LigacaoFastOLEDB.FastExecScalar("Select Max(OpcoesFiltrosDefault.Filtro) From OpcoesFiltrosDefault Inner Join OpcoesFiltros On OpcoesFiltros.Filtro=OpcoesFiltrosDefault.Filtro" &
            " Where OpcoesFiltrosDefault.Opcao=@Opcao And OpcoesFiltrosDefault.NumeroEmpregado=@Empregado" &
            " And OpcoesFiltros.Web<>0 And (OpcoesFiltros.NumeroEmpregado Is Null Or OpcoesFiltros.NumeroEmpregado=@Empregado)", "@Opcao", Opcao, "@Empregado", Empregado)
        Return If(Valor Is Nothing, Filtro, CInt(Valor))
    End Function

    ''' <summary>
    ''' The values of the filter boxes as "v1;d1;v2;d2;...;v6;d6;Ano" (d = date box), Ano being the
    ''' value given for the filter's line on a field named Ano (its year when a date). Info is not used.
    ''' </summary>
    Public Function lerfiltroSeleccionado(ByVal Filtro As Integer, ByVal Valor1 As String, ByVal Data1 As String, ByVal Valor2 As String, ByVal Data2 As String,
                                          ByVal Valor3 As String, ByVal Data3 As String, ByVal Valor4 As String, ByVal Data4 As String,
                                          ByVal Valor5 As String, ByVal Data5 As String, ByVal Valor6 As String, ByVal Data6 As String, ByRef Info As String) As String
        Dim Caixas As String() = {Valor1, Data1, Valor2, Data2, Valor3, Data3, Valor4, Data4, Valor5, Data5, Valor6, Data6}
        Dim Ano As String = ""
        Dim Linhas As DataTable = LigacaoFastOLEDB.FastExecReader("Select Campo, Valor From OpcoesFiltrosLinhas Where Filtro=@Filtro Order By Contador", "@Filtro", Filtro)
        For k As Integer = 1 To Math.Min(6, Linhas.Rows.Count)
            If Ano = "" AndAlso (Linhas.Rows(k - 1)("Campo") & "").EndsWith("Ano") AndAlso Linhas.Rows(k - 1)("Valor") & "" = "?" Then
                Ano = Trim(If(Caixas(2 * k - 2) & "" <> "", Caixas(2 * k - 2), Caixas(2 * k - 1)) & "")
                If IsDate(Ano) Then Ano = CStr(Year(CDate(Ano)))
            End If
        Next
        Return String.Join(";", Caixas) & ";" & Ano
    End Function

    ''' <summary>
    ''' The WHERE fragment of the filter with the values of the six boxes; Info gets a warning when no
    ''' employee of Pessoal meets it.
    ''' </summary>
    Public Function lerfiltroSeleccionadoPessoal(ByVal Filtro As Integer, ByVal Valor1 As String, ByVal Valor2 As String, ByVal Valor3 As String,
                                                 ByVal Valor4 As String, ByVal Valor5 As String, ByVal Valor6 As String, ByRef Info As String) As String
        Dim Sql As String = CriaFiltro(Filtro, {"", Valor1, Valor2, Valor3, Valor4, Valor5, Valor6}, "", "")
        If InStr(LerWebConfig("ConnStr"), "sqloledb") <> 0 Then Sql = DatasEntreAspas(Sql)
        If CLng(Val(LigacaoFastOLEDB.FastExecScalar("Select Count(*) From Pessoal" & If(Sql <> "", " Where " & Sql, "")) & "")) = 0 Then
            Info = "Não existem registos para o filtro seleccionado."
        End If
        Return Sql
    End Function

    ''' <summary>Atual ("c1;c2;...") with the counter of field NumeroCampo (position NumeroCampo - 1) set to Contador.</summary>
    Public Function FiltroContador(ByVal Atual As String, ByVal NumeroCampo As Integer, ByVal Contador As Integer) As String
        Dim Contadores As New List(Of String)((Atual & "").Split(";"c))
        While Contadores.Count < NumeroCampo
            Contadores.Add("")
        End While
        Contadores(NumeroCampo - 1) = CStr(Contador)
        Return String.Join(";", Contadores)
    End Function

    ''' <summary>
    ''' Renumbers the lines of the filter 1..n by Contador (and their OpcoesFiltrosLinhasValores rows),
    ''' first moving the line at ContadorLinha to position ContadorDestino when both are not 0.
    ''' </summary>
    Public Sub actualizarOrdemFiltrosOpcoesCampos(ByVal Opcao As Integer, ByVal Filtro As Integer, ByVal ContadorLinha As Integer, ByVal ContadorDestino As Integer)
        Dim Onde As String = " Where Opcao=@Opcao And Filtro=@Filtro"
        Dim Linhas As DataTable = LigacaoFastOLEDB.FastExecReader("Select Contador, Campo From OpcoesFiltrosLinhas" & Onde & " And Contador>0 Order By Contador", "@Opcao", Opcao, "@Filtro", Filtro)
        Dim Ordem As New List(Of DataRow)(Linhas.Select())
        Dim Movida As DataRow = Ordem.Find(Function(Linha) CInt(Linha("Contador")) = ContadorLinha)
        If ContadorLinha <> 0 AndAlso ContadorDestino <> 0 AndAlso Movida IsNot Nothing Then
            Ordem.Remove(Movida)
            Ordem.Insert(Math.Max(0, Math.Min(Ordem.Count, ContadorDestino - 1)), Movida)
        End If
        ' Negative counters first, so that no two lines share a counter half way.
        For i As Integer = 0 To Ordem.Count - 1
            Dim Linha As Object() = {"@Opcao", Opcao, "@Filtro", Filtro, "@Novo", -(i + 1), "@Contador", CInt(Ordem(i)("Contador")), "@Campo", Ordem(i)("Campo") & ""}
            LigacaoFastOLEDB.FastExecNonQuery("Update OpcoesFiltrosLinhas Set Contador=@Novo" & Onde & " And Contador=@Contador And Campo=@Campo", Linha)
            LigacaoFastOLEDB.FastExecNonQuery("Update OpcoesFiltrosLinhasValores Set Contador=@Novo Where Filtro=@Filtro And Contador=@Contador And Campo=@Campo", Linha)
        Next
        LigacaoFastOLEDB.FastExecNonQuery("Update OpcoesFiltrosLinhas Set Contador=-Contador" & Onde & " And Contador<0", "@Opcao", Opcao, "@Filtro", Filtro)
        LigacaoFastOLEDB.FastExecNonQuery("Update OpcoesFiltrosLinhasValores Set Contador=-Contador Where Filtro=@Filtro And Contador<0", "@Filtro", Filtro)
    End Sub

    ''' <summary>The full name (Pessoal.Nome) of employee Codigo; Texto when there is none.</summary>
    Public Function NomeCompleto(ByVal Codigo As Double, ByVal Texto As String) As String
        Return LerCampoTabela("Pessoal", "Nome", "NumeroEmpregado=" & CLng(Codigo), Texto)
    End Function

End Module
