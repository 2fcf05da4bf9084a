Option Strict Off

Imports LordaVex.DAL.OLEDB

''' <summary>
''' Reading of the ZK time clocks through the vendor's COM SDK (zkemkeeper.CZKEM, late bound). The clock is
''' the sisConfiguracaoRelogios row of TipoRelogio = IdRelogio (Relogio number, EnderecoIP). Each user read
''' goes into sisEventosPessoal for the pending read event of the signed-in user (sisEventos, TipoEvento 20),
''' whose Status ends 1 (done) or 2 (failed, with the reason in Info).
''' </summary>
Public Module Recolha

    Private Const PortaZK As Integer = 4370
    Private Const IndiceFace As Integer = 50

    ''' <summary>The users of the clock and their cards, into ConversaoNumCartaoNumEmp.</summary>
    Public Sub LerDadosRelogioZK(ByVal IdRelogio As Integer, ByRef Info As String)
        LerRelogioZK(IdRelogio, False, Info)
    End Sub

    ''' <summary>The fingerprint (Indice 0-9) and face (Indice 50) templates of the clock's users, into ObjectosImagens.</summary>
    Public Sub LerDigitaisRelogioZK(ByVal IdRelogio As Integer, ByRef Info As String)
        LerRelogioZK(IdRelogio, True, Info)
    End Sub

    Private Sub LerRelogioZK(ByVal IdRelogio As Integer, ByVal Digitais As Boolean, ByRef Info As String)
        Dim Evento As Long = CLng(Val(LigacaoFastOLEDB.FastExecScalar("Select Max(sisEventos.Contador) From sisEventos Where sisEventos.TipoEvento=20 And sisEventos.NumeroEmpregado=@Empregado", "@Empregado", NumeroEmpregadoSessao()) & ""))
        Dim Relogio As DataTable = LigacaoFastOLEDB.FastExecReader("Select sisConfiguracaoRelogios.Relogio, sisConfiguracaoRelogios.EnderecoIP From sisConfiguracaoRelogios Where sisConfiguracaoRelogios.TipoRelogio=@Relogio", "@Relogio", IdRelogio)
        Dim Status As Integer = 2

        ' Event numbers come back (ProximoNumero is Max + 1): users recorded under an earlier event of this number go first.
        LigacaoOLEDB.Executar("Delete From sisEventosPessoal Where Evento=@Evento", "@Evento", Evento)
        If Relogio.Rows.Count = 0 Then
            Info = "Relógio nº (" & IdRelogio & ") não existe."
        Else
            Dim Numero As Integer = CInt(Val(Relogio.Rows(0)("Relogio") & ""))
            Dim Endereco As String = Relogio.Rows(0)("EnderecoIP") & ""
            Try
                Dim Zk As Object = CreateObject("zkemkeeper.CZKEM")
                If Not Zk.Connect_Net(Endereco, PortaZK) Then
                    Info = "Sem ligação ao relógio nº (" & IdRelogio & ") em " & Endereco & "."
                Else
                    Try
                        Zk.EnableDevice(Numero, False)
                        LerUtilizadores(Zk, Numero, Digitais, Evento)
                        Status = 1
                    Finally
                        Zk.EnableDevice(Numero, True)
                        Zk.Disconnect()
                    End Try
                End If
            Catch Erro As Exception
                Info = "Erro: " & Erro.Message
            End Try
        End If
        LigacaoOLEDB.Executar("Update sisEventos Set Status=@Status Where Contador=@Evento", "@Status", Status, "@Evento", Evento)
    End Sub

    Private Sub LerUtilizadores(ByVal Zk As Object, ByVal Numero As Integer, ByVal Digitais As Boolean, ByVal Evento As Long)
        Dim Utilizador As String = "", Nome As String = "", Senha As String = "", Cartao As String = ""
        Dim Privilegio As Integer, Activo As Boolean
        Dim Modelo As String = "", Tamanho As Integer

        Zk.ReadAllUserID(Numero)
        If Digitais Then Zk.ReadAllTemplate(Numero)
        While Zk.SSR_GetAllUserInfo(Numero, Utilizador, Nome, Senha, Privilegio, Activo)
            Dim Empregado As Long = CLng(Val(Utilizador))
            If Not Digitais Then
                Cartao = ""
                Zk.GetStrCardNumber(Cartao)
                If Val(Cartao) = 0 Then Cartao = Utilizador
                LigacaoOLEDB.Executar("Delete From ConversaoNumCartaoNumEmp Where NumeroEmpregado=@Empregado And NumeroRelogio=@Relogio", "@Empregado", Empregado, "@Relogio", Numero)
                LigacaoOLEDB.Executar("Insert Into ConversaoNumCartaoNumEmp (NumeroCartaoPonto, NumeroEmpregado, TipoUtilizador, Activo, NumeroRelogio) Values (@Cartao, @Empregado, @Tipo, @Activo, @Relogio)",
                                      "@Cartao", CLng(Val(Cartao)), "@Empregado", Empregado, "@Tipo", Privilegio, "@Activo", CShort(If(Activo, -1, 0)), "@Relogio", Numero)
            Else
                For Indice As Integer = 0 To 9
                    If Zk.SSR_GetUserTmpStr(Numero, Utilizador, Indice, Modelo, Tamanho) Then GuardaModelo(Empregado, Indice, "Digital " & Indice, Modelo)
                Next
                If Zk.GetUserFaceStr(Numero, Utilizador, IndiceFace, Modelo, Tamanho) Then GuardaModelo(Empregado, IndiceFace, "Face", Modelo)
            End If
            LigacaoOLEDB.Executar("Insert Into sisEventosPessoal (Evento, NumeroEmpregado) Values (@Evento, @Empregado)", "@Evento", Evento, "@Empregado", Empregado)
        End While
    End Sub

    ''' <summary>One template of a user, replacing the one kept with the same Indice.</summary>
    Private Sub GuardaModelo(ByVal Empregado As Long, ByVal Indice As Integer, ByVal Descricao As String, ByVal Modelo As String)
        LigacaoOLEDB.Executar("Delete From ObjectosImagens Where NumeroEmpregado=@Empregado And Indice=@Indice", "@Empregado", Empregado, "@Indice", Indice)
        LigacaoOLEDB.Executar("Insert Into ObjectosImagens (IdObjecto, NumeroEmpregado, Indice, Data, Descricao, ObjectoStream) Values (@Objecto, @Empregado, @Indice, @Data, @Descricao, @Modelo)",
                              "@Objecto", ProximoNumero("IdObjecto", "ObjectosImagens", 1, "", 0, 1), "@Empregado", Empregado, "@Indice", Indice, "@Data", Now, "@Descricao", Descricao, "@Modelo", System.Text.Encoding.ASCII.GetBytes(Modelo))
    End Sub

End Module
