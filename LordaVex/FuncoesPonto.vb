Imports Microsoft.VisualBasic
Imports LordaVex.DAL.OLEDB

' Hour helpers of the punch reports.
Partial Public Module FuncoesWeb

    ''' <summary>
    ''' Weekday name of Weekday(d, FirstDayOfWeek.Sunday): 1 is Sunday.
    ''' </summary>
    Public Function TraduzDiadeSemana(ByVal DiaSemana As Integer) As String
        Dim Dias() As String = {"Domingo", "Segunda", "Terça", "Quarta", "Quinta", "Sexta", "Sábado"}
        If DiaSemana < 1 Or DiaSemana > 7 Then Return ""
        Return Dias(DiaSemana - 1)
    End Function

    ''' <summary>
    ''' Hours as "HH:mm": a Date gives its time of day, a number is taken as minutes. Anything
    ''' else comes back as text.
    ''' </summary>
    Public Function strSomaHoras(ByVal Valor As Object) As String
        Dim lngMinutos As Long
        If TypeOf Valor Is Date Then
            lngMinutos = CLng(CDate(Valor).TimeOfDay.TotalMinutes)
        ElseIf IsNumeric(Valor) Then
            lngMinutos = CLng(Val(Valor))
        Else
            Return Valor & ""
        End If
        Return IIf(lngMinutos < 0, "-", "") & Format(Math.Abs(lngMinutos) \ 60, "00") & ":" & Format(Math.Abs(lngMinutos) Mod 60, "00")
    End Function

    ''' <summary>
    ''' "HH:mm" (hours may pass 24) as a Date counted from Date.MinValue, the base CDate gives a
    ''' time such as "10:00", so both compare.
    ''' </summary>
    Public Function ConverteHorasData(ByVal Horas As String) As Date
        Dim Partes() As String = (Horas & "").Trim.Split(":"c)
        Return Date.MinValue.AddHours(Val(Partes(0))).AddMinutes(IIf(Partes.Length > 1, Val(Partes(Partes.Length - 1)), 0))
    End Function

    ''' <summary>
    ''' Bank-of-hours balance of an employee from DataInicio to Data, both included, as "[-]HH:mm":
    ''' the signed daily balances (HorasEmpregado.TipoHora=4, Sinal -1 negative) less the absences
    ''' with a compensation code (TipoHora=1, CodigoFalta in Codigos, a list such as "(7,12)").
    ''' Periodicidade 1 counts from the first day of Data's month.
    ''' </summary>
    Public Function SaldoAcumuladoBH(ByVal NumeroEmpregado As Object, ByVal DataInicio As Date, ByVal Data As Date, ByVal Codigos As String, ByVal Periodicidade As Double) As String
        If Periodicidade = 1 And DataInicio < DateSerial(Year(Data), Month(Data), 1) Then DataInicio = DateSerial(Year(Data), Month(Data), 1)
        ' The list is SQL text: only digits, signs, commas and brackets may pass.
        If Codigos = "" Or Codigos Like "*[!0-9,() -]*" Then Codigos = "(Null)"
        Dim strSql As String = "Select Sum(Case When TipoHora=4 And Sinal=-1 Then -Minutos When TipoHora=4 Then Minutos Else -Minutos End) From HorasEmpregado" & _
            " Where NumeroEmpregado=@Empregado And Data>=@Inicio And Data<=@Fim" & _
            " And (TipoHora=4 Or (TipoHora=1 And CodigoFalta In " & Codigos & "))"
        Return strSomaHoras(CLng(Val(LigacaoFastOLEDB.FastExecScalar(strSql, "@Empregado", CLng(Val(NumeroEmpregado & "")), "@Inicio", DataInicio.Date, "@Fim", Data.Date) & "")))
    End Function

    ''' <summary>
    ''' The balance of SaldoAcumuladoBH over the whole period.
    ''' </summary>
    Public Function SaldoAcumuladoBHTotal(ByVal NumeroEmpregado As Long, ByVal DataInicio As Date, ByVal Data As Date, ByVal Codigos As String) As String
        Return SaldoAcumuladoBH(NumeroEmpregado, DataInicio, Data, Codigos, 0)
    End Function

End Module
