' Substituto (stand-in) simples do controle da biblioteca das placas de telefonia e das próprias
' placas, que esta máquina não tem. Deixa o código dos cinco Form1 rodar: só os membros que eles
' chamam, escritos a partir desses chamadores. As placas vêm da variável de ambiente VLIB_PLACAS
' ("tipo:portas:interface" separados por ";", por exemplo "22032:4:2;19480:4:5"); as portas são
' numeradas a partir de 1, placa após placa. Cada chamada é escrita numa linha da saída padrão,
' "Nome(argumentos) = retorno", e os eventos que respondem a uma chamada chegam depois dela, pela
' fila de mensagens do próprio controle (BeginInvoke). O lado da linha (Simula e os métodos
' Simula...) serve aos testes e às experiências: faz o que a linha faria.

Public Class Axvoicerlib
    Inherits Control
    Implements ISupportInitialize

#Region "Códigos de retorno"
    Public Const VL_SUCESSO As Short = 0
    Public Const VL_SEM_PLACAS As Short = 1025
    Public Const VL_JA_INICIADA As Short = 1108
    Public Const VL_NAO_SUPORTADO As Short = 1283
    ' Códigos do próprio substituto.
    Public Const VL_NAO_INICIADA As Short = 2001
    Public Const VL_PORTA_INEXISTENTE As Short = 2002
    Public Const VL_PLACA_INEXISTENTE As Short = 2003
    Public Const VL_ARQUIVO_INEXISTENTE As Short = 2004
    Public Const VL_ERRO_ARQUIVO As Short = 2005
    Public Const VL_NAO_GRAVANDO As Short = 2006
    Public Const VL_SMS_INEXISTENTE As Short = 2007
#End Region

    Private Const VERSAO As String = "1.0 (substituto)"
    Private Const CAPACIDADE_SMS As Integer = 30

    Private Class Placa
        Public Tipo As Integer
        Public Portas As Integer
        Public Interfac As Integer
        Public PrimeiraPorta As Integer
        ' Estado dos alarmes de cada span (bits 1, 2, 4 ... 128), índice = span.
        Public Alarmes(2) As Integer
    End Class

    Private Class Porta
        Public Placa As Integer
        Public BufferEntrada As Boolean
        Public Tocando As Boolean
        Public Gravando As Boolean
        Public Segundos As Integer
        Public Relogio As Timer
        Public Digitos As String = ""
        Public ColetaMax As Integer
        Public ColetaFim As String
        Public Coletando As Boolean
        Public CallerID As String = ""
        Public Nome As String = ""
        Public Sinal As Integer
        Public SMS As New SortedDictionary(Of Integer, String)
        Public SMSLido As String = ""
        Public Confirmacao As String = ""
        Public UltimoComando As String = ""
        Public UltimaResposta As String = ""
    End Class

    Private bIniciada As Boolean
    Private placas As New List(Of Placa)
    Private portas As New List(Of Porta)
    Private ajustes As New Dictionary(Of String, String)
    Private sConfigPath As String = ""
    Private sStockSigPath As String = ""
    Private udpDebug As UdpClient
    Private nPortaDebug As Integer
    Private ocx As AxHost.State

#Region "Eventos"
    Public Event OnAfterDial As _DvoicerlibEvents_OnAfterDialEventHandler
    Public Event OnAfterFlash As _DvoicerlibEvents_OnAfterFlashEventHandler
    Public Event OnAnswerDetected As _DvoicerlibEvents_OnAnswerDetectedEventHandler
    Public Event OnAudioSignalDetected As _DvoicerlibEvents_OnAudioSignalDetectedEventHandler
    Public Event OnBusyDetected As _DvoicerlibEvents_OnBusyDetectedEventHandler
    Public Event OnCallerID As _DvoicerlibEvents_OnCallerIDEventHandler
    Public Event OnCalling As _DvoicerlibEvents_OnCallingEventHandler
    Public Event OnDialToneDetected As _DvoicerlibEvents_OnDialToneDetectedEventHandler
    Public Event OnDigitDetected As _DvoicerlibEvents_OnDigitDetectedEventHandler
    Public Event OnDigitsReceived As _DvoicerlibEvents_OnDigitsReceivedEventHandler
    Public Event OnE1Alarm As _DvoicerlibEvents_OnE1AlarmEventHandler
    Public Event OnErrorDetected As _DvoicerlibEvents_OnErrorDetectedEventHandler
    Public Event OnFaxDetected As _DvoicerlibEvents_OnFaxDetectedEventHandler
    Public Event OnFlashDetected As _DvoicerlibEvents_OnFlashDetectedEventHandler
    Public Event OnGSMError As _DvoicerlibEvents_OnGSMErrorEventHandler
    Public Event OnGSMMemory As _DvoicerlibEvents_OnGSMMemoryEventHandler
    Public Event OnGSMMemoryFull As _DvoicerlibEvents_OnGSMMemoryFullEventHandler
    Public Event OnGSMMessage As _DvoicerlibEvents_OnGSMMessageEventHandler
    Public Event OnGSMOtherCall As _DvoicerlibEvents_OnGSMOtherCallEventHandler
    Public Event OnGSMReady As _DvoicerlibEvents_OnGSMReadyEventHandler
    Public Event OnGSMReturnOK As _DvoicerlibEvents_OnGSMReturnOKEventHandler
    Public Event OnGSMSIM As _DvoicerlibEvents_OnGSMSIMEventHandler
    Public Event OnGSMSMSConfirmation As _DvoicerlibEvents_OnGSMSMSConfirmationEventHandler
    Public Event OnGSMSMSReceived As _DvoicerlibEvents_OnGSMSMSReceivedEventHandler
    Public Event OnGSMSMSSent As _DvoicerlibEvents_OnGSMSMSSentEventHandler
    Public Event OnGSMSignalQuality As _DvoicerlibEvents_OnGSMSignalQualityEventHandler
    Public Event OnGSMTimeout As _DvoicerlibEvents_OnGSMTimeoutEventHandler
    Public Event OnLineOff As _DvoicerlibEvents_OnLineOffEventHandler
    Public Event OnLineReady As _DvoicerlibEvents_OnLineReadyEventHandler
    Public Event OnPlayStart As _DvoicerlibEvents_OnPlayStartEventHandler
    Public Event OnPlayStop As _DvoicerlibEvents_OnPlayStopEventHandler
    Public Event OnRecordStart As _DvoicerlibEvents_OnRecordStartEventHandler
    Public Event OnRecordStop As _DvoicerlibEvents_OnRecordStopEventHandler
    Public Event OnRecording As _DvoicerlibEvents_OnRecordingEventHandler
    Public Event OnRingDetected As _DvoicerlibEvents_OnRingDetectedEventHandler

    ''' <summary>
    ''' Põe o evento na fila de mensagens do controle. O nome do evento sai do tipo do argumento
    ''' (_DvoicerlibEvents_OnXxxEvent dispara OnXxx), e o Visual Basic guarda os tratadores de um
    ''' evento OnXxx no campo privado OnXxxEvent.
    ''' </summary>
    Private Sub Posta(ByVal e As Object)
        If Not IsHandleCreated Then CreateHandle()
        BeginInvoke(New Action(Of Object)(AddressOf Dispara), e)
    End Sub

    Private Sub Dispara(ByVal e As Object)
        Dim sNome As String = e.GetType().Name.Replace("_DvoicerlibEvents_", "")
        Dim campo As FieldInfo = GetType(Axvoicerlib).GetField(sNome, BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim tratadores As [Delegate] = CType(campo.GetValue(Me), [Delegate])

        Registra("evento " & sNome.Substring(0, sNome.Length - 5) & "(" & DescreveCampos(e) & ")")
        If tratadores IsNot Nothing Then
            Try
                tratadores.DynamicInvoke(Me, e)
            Catch ex As TargetInvocationException
                ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
            End Try
        End If
    End Sub

    Private Shared Function DescreveCampos(ByVal e As Object) As String
        Dim partes As New List(Of String)
        For Each campo As FieldInfo In e.GetType().GetFields()
            partes.Add(campo.Name & "=" & Convert.ToString(campo.GetValue(e)))
        Next
        Return String.Join(", ", partes)
    End Function
#End Region

#Region "Registro das chamadas"
    Private Sub Registra(ByVal sLinha As String)
        Console.WriteLine(sLinha)
        If udpDebug IsNot Nothing Then
            Dim bytes() As Byte = Encoding.Default.GetBytes(sLinha)
            Try
                udpDebug.Send(bytes, bytes.Length, "127.0.0.1", nPortaDebug)
            Catch ex As SocketException
            End Try
        End If
    End Sub

    Private Function Responde(ByVal sNome As String, ByVal nRet As Short, ByVal ParamArray args() As Object) As Short
        Registra(sNome & "(" & String.Join(", ", args) & ") = " & nRet)
        Return nRet
    End Function

    ''' <summary>
    ''' Responde a um ajuste e o guarda quando a placa o aceita: chave "Nome:alvo" (alvo é a porta ou
    ''' a placa), valor os demais argumentos.
    ''' </summary>
    Private Function Ajusta(ByVal sChamada As String, ByVal nRet As Short, ByVal nAlvo As Integer, ByVal ParamArray valores() As Object) As Short
        Return AjustaChave(sChamada, sChamada, nRet, nAlvo, valores)
    End Function

    ''' <summary>
    ''' Como Ajusta, sob outra chave: a de um ajuste que tem uma opção (SetDetectionType4, ...).
    ''' </summary>
    Private Function AjustaChave(ByVal sChamada As String, ByVal sChave As String, ByVal nRet As Short, ByVal nAlvo As Integer, ByVal ParamArray valores() As Object) As Short
        If nRet = VL_SUCESSO Then ajustes(sChave & ":" & nAlvo) = String.Join(", ", valores)
        Dim args As New List(Of Object)
        args.Add(nAlvo)
        args.AddRange(valores)
        Return Responde(sChamada, nRet, args.ToArray())
    End Function

    ''' <summary>
    ''' Escreve um texto ANSI terminado em zero no buffer do chamador, cortado para caber nos seus
    ''' bytes: 100 para versões e códigos de retorno, 300 para os textos GSM.
    ''' </summary>
    Private Shared Sub EscreveTexto(ByVal buffer As IntPtr, ByVal sTexto As String, Optional ByVal nBytes As Integer = 100)
        Dim pAnsi As IntPtr = Marshal.StringToHGlobalAnsi(sTexto)
        Dim nTamanho As Integer = 0
        While nTamanho < nBytes - 1 AndAlso Marshal.ReadByte(pAnsi, nTamanho) <> 0
            nTamanho += 1
        End While
        Dim bytes(nTamanho) As Byte
        Marshal.Copy(pAnsi, bytes, 0, nTamanho)
        bytes(nTamanho) = 0
        Marshal.Copy(bytes, 0, buffer, nTamanho + 1)
        Marshal.FreeHGlobal(pAnsi)
    End Sub
#End Region

#Region "Verificações"
    Private Function VerificaPorta(ByVal nPorta As Integer) As Short
        If Not bIniciada Then Return VL_NAO_INICIADA
        If nPorta < 1 OrElse nPorta > portas.Count Then Return VL_PORTA_INEXISTENTE
        Return VL_SUCESSO
    End Function

    Private Function VerificaPlaca(ByVal nPlaca As Integer) As Short
        If Not bIniciada Then Return VL_NAO_INICIADA
        If nPlaca < 1 OrElse nPlaca > placas.Count Then Return VL_PLACA_INEXISTENTE
        Return VL_SUCESSO
    End Function

    Private Function P(ByVal nPorta As Integer) As Porta
        Return portas(nPorta - 1)
    End Function

    Private Function ExistePorta(ByVal nPorta As Integer) As Boolean
        Return VerificaPorta(nPorta) = VL_SUCESSO
    End Function

    Private Function ExistePlaca(ByVal nPlaca As Integer) As Boolean
        Return VerificaPlaca(nPlaca) = VL_SUCESSO
    End Function
#End Region

#Region "Controle"
    ''' <summary>
    ''' The property only stores and returns the value in this stub. AxHost uses OcxState to load
    ''' the saved state into the ActiveX control it hosts.
    ''' </summary>
    Public Property OcxState() As AxHost.State
        Get
            Return ocx
        End Get
        Set(ByVal value As AxHost.State)
            ocx = value
        End Set
    End Property

    ''' <summary>
    ''' BeginInit and EndInit have empty bodies in this stub, so no ActiveX control is created or
    ''' set up when the form finishes initializing. AxHost uses this pair to finish creating the
    ''' control it hosts.
    ''' </summary>
    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso udpDebug IsNot Nothing Then udpDebug.Close()
        MyBase.Dispose(disposing)
    End Sub
#End Region

#Region "Biblioteca"
    Public ReadOnly Property DriverEnabled() As Boolean
        Get
            Return bIniciada
        End Get
    End Property

    Public Property ConfigPath() As String
        Get
            Return sConfigPath
        End Get
        Set(ByVal value As String)
            sConfigPath = value
        End Set
    End Property

    Public Property StockSigPath() As String
        Get
            Return sStockSigPath
        End Get
        Set(ByVal value As String)
            sStockSigPath = value
        End Set
    End Property

    Public Function StartVoicerLib() As Short
        If bIniciada Then Return Responde("StartVoicerLib", VL_JA_INICIADA)

        placas.Clear()
        portas.Clear()
        For Each sPlaca As String In (Environment.GetEnvironmentVariable("VLIB_PLACAS") & "").Split(";"c)
            Dim partes() As String = sPlaca.Split(":"c)
            If partes.Length = 3 Then
                Dim placa As New Placa With {.Tipo = CInt(partes(0)), .Portas = CInt(partes(1)), .Interfac = CInt(partes(2)), .PrimeiraPorta = portas.Count + 1}
                placas.Add(placa)
                For i As Integer = 1 To placa.Portas
                    portas.Add(New Porta With {.Placa = placas.Count})
                Next
            End If
        Next

        If placas.Count = 0 Then Return Responde("StartVoicerLib", VL_SEM_PLACAS)
        bIniciada = True
        Return Responde("StartVoicerLib", VL_SUCESSO)
    End Function

    Public Function ShutdownVoicerLib() As Short
        If Not bIniciada Then Return Responde("ShutdownVoicerLib", VL_NAO_INICIADA)
        For Each porta As Porta In portas
            If porta.Relogio IsNot Nothing Then porta.Relogio.Dispose()
        Next
        bIniciada = False
        Return Responde("ShutdownVoicerLib", VL_SUCESSO)
    End Function

    Public Function GetLibVersion(ByVal buffer As IntPtr, ByVal nTipo As Short) As Short
        If nTipo = 0 Then
            EscreveTexto(buffer, "DLL " & VERSAO)
        ElseIf nTipo = 1 Then
            EscreveTexto(buffer, "OCX " & VERSAO)
        Else
            Return Responde("GetLibVersion", VL_NAO_SUPORTADO, buffer, nTipo)
        End If
        Return Responde("GetLibVersion", VL_SUCESSO, buffer, nTipo)
    End Function

    Public Function ReturnCodeToString(ByVal nCodigo As Integer, ByVal buffer As IntPtr) As Short
        Dim sTexto As String
        Select Case nCodigo
            Case 0 : sTexto = "Sucesso"
            Case 1024 : sTexto = "Memória insuficiente"
            Case 1025 : sTexto = "Nenhuma placa encontrada"
            Case 1028 : sTexto = "Número de portas inconsistente"
            Case 1029 : sTexto = "Erro ao iniciar o device driver"
            Case 1030 : sTexto = "Erro ao criar eventos de controle"
            Case 1108 : sTexto = "Biblioteca já inicializada"
            Case 1120 : sTexto = "Arquivo de configuração desatualizado"
            Case 1280 : sTexto = "Erro ao criar threads de controle"
            Case 1283 : sTexto = "Operação não suportada no estado atual"
            Case VL_NAO_INICIADA : sTexto = "Biblioteca não inicializada"
            Case VL_PORTA_INEXISTENTE : sTexto = "Porta inexistente"
            Case VL_PLACA_INEXISTENTE : sTexto = "Placa inexistente"
            Case VL_ARQUIVO_INEXISTENTE : sTexto = "Arquivo inexistente"
            Case VL_ERRO_ARQUIVO : sTexto = "Não foi possível criar o arquivo"
            Case VL_NAO_GRAVANDO : sTexto = "A porta não está gravando"
            Case VL_SMS_INEXISTENTE : sTexto = "Não há SMS nesse índice"
            Case Else : sTexto = "código " & nCodigo
        End Select
        EscreveTexto(buffer, sTexto)
        Return Responde("ReturnCodeToString", VL_SUCESSO, nCodigo, buffer)
    End Function

    Public Function EnableDebug(ByVal nPortaUdp As Integer) As Short
        nPortaDebug = nPortaUdp
        If udpDebug Is Nothing Then udpDebug = New UdpClient()
        Return Responde("EnableDebug", VL_SUCESSO, nPortaUdp)
    End Function
#End Region

#Region "Placas e portas"
    Public ReadOnly Property CardsCount() As Short
        Get
            Return GetCardsCount()
        End Get
    End Property

    Public Function GetCardsCount() As Short
        Return Responde("GetCardsCount", If(bIniciada, placas.Count, 0))
    End Function

    Public Function GetPortsCount() As Short
        Return Responde("GetPortsCount", If(bIniciada, portas.Count, 0))
    End Function

    Public Function GetCardType(ByVal nPlaca As Short) As Integer
        Dim nTipo As Integer = If(ExistePlaca(nPlaca), placas(nPlaca - 1).Tipo, 0)
        Registra("GetCardType(" & nPlaca & ") = " & nTipo)
        Return nTipo
    End Function

    Public Function GetCardPortsCount(ByVal nPlaca As Short) As Short
        Return Responde("GetCardPortsCount", If(ExistePlaca(nPlaca), placas(nPlaca - 1).Portas, 0), nPlaca)
    End Function

    Public Function GetCardInterface(ByVal nPlaca As Short) As Short
        Return Responde("GetCardInterface", If(ExistePlaca(nPlaca), placas(nPlaca - 1).Interfac, 0), nPlaca)
    End Function

    Public Function GetPortCardType(ByVal nPorta As Short) As Integer
        Dim nTipo As Integer = If(ExistePorta(nPorta), placas(P(nPorta).Placa - 1).Tipo, 0)
        Registra("GetPortCardType(" & nPorta & ") = " & nTipo)
        Return nTipo
    End Function

    Public Function GetPortInterface(ByVal nPorta As Short) As Short
        Return Responde("GetPortInterface", If(ExistePorta(nPorta), placas(P(nPorta).Placa - 1).Interfac, 0), nPorta)
    End Function

    ''' <summary>
    ''' O número absoluto do canal da placa, ou 0 quando a placa não tem esse canal.
    ''' </summary>
    Public Function GetAbsolutePortNumber(ByVal nPlaca As Short, ByVal nCanal As Short) As Short
        Dim nPorta As Integer = 0
        If ExistePlaca(nPlaca) AndAlso nCanal >= 1 AndAlso nCanal <= placas(nPlaca - 1).Portas Then
            nPorta = placas(nPlaca - 1).PrimeiraPorta + nCanal - 1
        End If
        Return Responde("GetAbsolutePortNumber", nPorta, nPlaca, nCanal)
    End Function

    Public Function GetCardInfo(ByVal nPlaca As Short, ByVal buffer As IntPtr) As Short
        Dim nRet As Short = VerificaPlaca(nPlaca)
        If nRet = VL_SUCESSO Then
            Dim placa As Placa = placas(nPlaca - 1)
            EscreveTexto(buffer, "Placa " & nPlaca & " - tipo " & placa.Tipo & " - " & placa.Portas & " portas")
        End If
        Return Responde("GetCardInfo", nRet, nPlaca, buffer)
    End Function

    ''' <summary>
    ''' A versão de firmware de uma placa que existe: o substituto responde 100H (1.00).
    ''' </summary>
    Public Function GetVersion(ByVal nPlaca As Short) As Short
        Return Responde("GetVersion", If(ExistePlaca(nPlaca), &H100S, 0S), nPlaca)
    End Function
#End Region

#Region "Ajustes das portas e das placas"
    Public Function CreateCallProgress(ByVal nPorta As Short, ByVal sArquivo As String) As Short
        Return Ajusta("CreateCallProgress", VerificaPorta(nPorta), nPorta, sArquivo)
    End Function

    Public Function DestroyCallProgress(ByVal nPorta As Short) As Short
        Return Ajusta("DestroyCallProgress", VerificaPorta(nPorta), nPorta)
    End Function

    Public Function EnableCallProgress(ByVal nPorta As Short, ByVal nTipo As Short) As Short
        Return Ajusta("EnableCallProgress", VerificaPorta(nPorta), nPorta, nTipo)
    End Function

    Public Function DisableCallProgress(ByVal nPorta As Short) As Short
        Return Ajusta("DisableCallProgress", VerificaPorta(nPorta), nPorta)
    End Function

    Public Function EnableAnswerDetection(ByVal nPorta As Short) As Short
        Return Ajusta("EnableAnswerDetection", VerificaPorta(nPorta), nPorta)
    End Function

    Public Function DisableAnswerDetection(ByVal nPorta As Short) As Short
        Return Ajusta("DisableAnswerDetection", VerificaPorta(nPorta), nPorta)
    End Function

    Public Function SetDetectionType(ByVal nPorta As Short, ByVal nTipo As Short, ByVal nLiga As Short) As Short
        Return AjustaChave("SetDetectionType", "SetDetectionType" & nTipo, VerificaPorta(nPorta), nPorta, nTipo, nLiga)
    End Function

    Public Function EnablePulseDetection(ByVal nPorta As Short, ByVal nSensibilidade As Short) As Short
        Return Ajusta("EnablePulseDetection", VerificaPorta(nPorta), nPorta, nSensibilidade)
    End Function

    Public Function DisablePulseDetection(ByVal nPorta As Short) As Short
        Return Ajusta("DisablePulseDetection", VerificaPorta(nPorta), nPorta)
    End Function

    Public Function EnableFSKDetection(ByVal nPorta As Short, ByVal nLiga As Short, ByVal nOpcao As Short) As Short
        Return Ajusta("EnableFSKDetection", VerificaPorta(nPorta), nPorta, nLiga, nOpcao)
    End Function

    Public Function SetSilenceThreshold(ByVal nPorta As Short, ByVal nLimiar As Short) As Short
        Return Ajusta("SetSilenceThreshold", VerificaPorta(nPorta), nPorta, nLimiar)
    End Function

    Public Function SetRecordGain(ByVal nPorta As Short, ByVal nGanho As Short) As Short
        Return Ajusta("SetRecordGain", VerificaPorta(nPorta), nPorta, nGanho)
    End Function

    Public Function SetTwist(ByVal nPorta As Short, ByVal nTwist1 As Short, ByVal nTwist2 As Short) As Short
        Return Ajusta("SetTwist", VerificaPorta(nPorta), nPorta, nTwist1, nTwist2)
    End Function

    Public Function SetFlash(ByVal nPorta As Short, ByVal nMinimo As Short, ByVal nMaximo As Short) As Short
        Return Ajusta("SetFlash", VerificaPorta(nPorta), nPorta, nMinimo, nMaximo)
    End Function

    Public Function SetPlayFormat(ByVal nPorta As Short, ByVal nFormato As Short) As Short
        Return Ajusta("SetPlayFormat", VerificaPorta(nPorta), nPorta, nFormato)
    End Function

    Public Function SetRecordFormat(ByVal nPorta As Short, ByVal nFormato As Short) As Short
        Return Ajusta("SetRecordFormat", VerificaPorta(nPorta), nPorta, nFormato)
    End Function

    Public Function SetGSMMode(ByVal nModo As Short) As Short
        Return Ajusta("SetGSMMode", If(bIniciada, VL_SUCESSO, VL_NAO_INICIADA), 0, nModo)
    End Function

    Public Function IdleSettings(ByVal nPorta As Short, ByVal ParamArray valores() As Object) As Short
        Return Ajusta("IdleSettings", VerificaPorta(nPorta), nPorta, valores)
    End Function

    Public Function IdleStart(ByVal nPorta As Short) As Short
        Return Ajusta("IdleStart", VerificaPorta(nPorta), nPorta)
    End Function

    Public Function AudioMonitor(ByVal nPorta As Short, ByVal nLiga As Short) As Short
        Return Ajusta("AudioMonitor", VerificaPorta(nPorta), nPorta, nLiga)
    End Function

    Public Function SetPortID(ByVal nPorta As Short, ByVal sID As String) As Short
        Return Ajusta("SetPortID", VerificaPorta(nPorta), nPorta, sID)
    End Function

    Public Function CreateE1Thread(ByVal nPorta As Short) As Short
        Return Ajusta("CreateE1Thread", VerificaPorta(nPorta), nPorta)
    End Function

    Public Function DestroyE1Thread(ByVal nPorta As Short) As Short
        Return Ajusta("DestroyE1Thread", VerificaPorta(nPorta), nPorta)
    End Function

    Public Function ConfigE1Thread(ByVal nPorta As Short, ByVal nOpcao As Short, ByVal nValor As Integer) As Short
        Return AjustaChave("ConfigE1Thread", "ConfigE1Thread" & nOpcao, VerificaPorta(nPorta), nPorta, nOpcao, nValor)
    End Function

    Public Function SetCardSyncMode(ByVal nPlaca As Short, ByVal nModo As Short) As Short
        Return Ajusta("SetCardSyncMode", VerificaPlaca(nPlaca), nPlaca, nModo)
    End Function

    Public Function SetAlarmMode(ByVal nPlaca As Short, ByVal nModo As Short) As Short
        Return Ajusta("SetAlarmMode", VerificaPlaca(nPlaca), nPlaca, nModo)
    End Function

    Public Function SetE1CRC4Option(ByVal nPlaca As Short, ByVal nSpan As Short, ByVal nLiga As Short) As Short
        Return AjustaChave("SetE1CRC4Option", "SetE1CRC4Option" & nSpan, VerificaPlaca(nPlaca), nPlaca, nSpan, nLiga)
    End Function

    Public Function SetCardDetections(ByVal nPlaca As Short, ByVal nTipo As Short, ByVal nValor As Integer, ByVal nOpcao As Short) As Short
        Return AjustaChave("SetCardDetections", "SetCardDetections" & nTipo, VerificaPlaca(nPlaca), nPlaca, nTipo, nValor, nOpcao)
    End Function

    ''' <summary>
    ''' Pede o estado dos alarmes: um OnE1Alarm por código (1, 2, 4 ... 128) de cada span da placa.
    ''' </summary>
    Public Function GetAlarmStatus(ByVal nPlaca As Short) As Short
        Dim nRet As Short = VerificaPlaca(nPlaca)
        Responde("GetAlarmStatus", nRet, nPlaca)
        If nRet = VL_SUCESSO Then
            Dim placa As Placa = placas(nPlaca - 1)
            For nSpan As Short = 1 To CShort(Math.Max(1, placa.Portas \ 30))
                For nBit As Integer = 0 To 7
                    Dim nCodigo As Integer = 1 << nBit
                    Posta(New _DvoicerlibEvents_OnE1AlarmEvent(nPlaca, nSpan, nCodigo, If((placa.Alarmes(nSpan) And nCodigo) <> 0, 1, 0)))
                Next
            Next
        End If
        Return nRet
    End Function
#End Region

#Region "Linha"
    Public Function PickUp(ByVal nPorta As Short, ByVal nTempo As Short) As Short
        Return Ajusta("PickUp", VerificaPorta(nPorta), nPorta, nTempo)
    End Function

    ''' <summary>
    ''' Desliga a linha; a reprodução e a gravação em curso param com stopStatus 3.
    ''' </summary>
    Public Function HangUp(ByVal nPorta As Short) As Short
        Dim nRet As Short = VerificaPorta(nPorta)
        If nRet = VL_SUCESSO Then
            ParaReproducao(nPorta)
            ParaGravacao(nPorta)
        End If
        Return Ajusta("HangUp", nRet, nPorta)
    End Function

    Public Function Dial(ByVal nPorta As Short, ByVal sNumero As String, ByVal nTempo As Short, ByVal nOpcao As Short) As Short
        Dim nRet As Short = Ajusta("Dial", VerificaPorta(nPorta), nPorta, sNumero, nTempo, nOpcao)
        If nRet = VL_SUCESSO Then Posta(New _DvoicerlibEvents_OnAfterDialEvent(nPorta))
        Return nRet
    End Function

    Public Function Flash(ByVal nPorta As Short, ByVal nTempo As Short, ByVal nOpcao As Short) As Short
        Dim nRet As Short = Ajusta("Flash", VerificaPorta(nPorta), nPorta, nTempo, nOpcao)
        If nRet = VL_SUCESSO Then Posta(New _DvoicerlibEvents_OnAfterFlashEvent(nPorta))
        Return nRet
    End Function

    Public Function SetRing(ByVal nPorta As Short, ByVal nLiga As Short, ByVal nOpcao As Short) As Short
        Return Ajusta("SetRing", VerificaPorta(nPorta), nPorta, nLiga, nOpcao)
    End Function

    Public Function GenerateMF(ByVal nPorta As Short, ByVal nTom As Short, ByVal nOpcao As Short) As Short
        Return Ajusta("GenerateMF", VerificaPorta(nPorta), nPorta, nTom, nOpcao)
    End Function

    Public Function EnableInputBuffer(ByVal nPorta As Short, ByVal nModo As Short) As Short
        Dim nRet As Short = VerificaPorta(nPorta)
        If nRet = VL_SUCESSO Then P(nPorta).BufferEntrada = True
        Return Responde("EnableInputBuffer", nRet, nPorta, nModo)
    End Function

    Public Function DisableInputBuffer(ByVal nPorta As Short) As Short
        Dim nRet As Short = VerificaPorta(nPorta)
        If nRet = VL_SUCESSO Then P(nPorta).BufferEntrada = False
        Return Responde("DisableInputBuffer", nRet, nPorta)
    End Function
#End Region

#Region "Dígitos e identificação"
    Public Function GetDigits(ByVal nPorta As Short, ByVal nMaximo As Short, ByVal sTerminadores As String, ByVal nTempoTotal As Integer, ByVal nTempoEntreDigitos As Integer) As Short
        Dim nRet As Short = VerificaPorta(nPorta)
        If nRet = VL_SUCESSO Then
            P(nPorta).ColetaMax = nMaximo
            P(nPorta).ColetaFim = sTerminadores
            P(nPorta).Coletando = True
        End If
        Return Responde("GetDigits", nRet, nPorta, nMaximo, sTerminadores, nTempoTotal, nTempoEntreDigitos)
    End Function

    Public Function ReadDigits(ByVal nPorta As Short) As String
        Dim sDigitos As String = If(ExistePorta(nPorta), P(nPorta).Digitos, "")
        Registra("ReadDigits(" & nPorta & ") = " & sDigitos)
        Return sDigitos
    End Function

    Public Function ClearDigits(ByVal nPorta As Short) As Short
        Dim nRet As Short = VerificaPorta(nPorta)
        If nRet = VL_SUCESSO Then P(nPorta).Digitos = ""
        Return Responde("ClearDigits", nRet, nPorta)
    End Function

    Public Function GetCallerID(ByVal nPorta As Short) As String
        Dim sNumero As String = If(ExistePorta(nPorta), P(nPorta).CallerID, "")
        Registra("GetCallerID(" & nPorta & ") = " & sNumero)
        Return sNumero
    End Function

    Public Function GetNameID(ByVal nPorta As Short) As String
        Dim sNome As String = If(ExistePorta(nPorta), P(nPorta).Nome, "")
        Registra("GetNameID(" & nPorta & ") = " & sNome)
        Return sNome
    End Function
#End Region

#Region "Reprodução e gravação"
    Public Function PlayFile(ByVal nPorta As Short, ByVal sArquivo As String, ByVal sTerminadores As String, ByVal nOpcao As Short) As Short
        Dim nRet As Short = VerificaPorta(nPorta)
        If nRet = VL_SUCESSO AndAlso Not IO.File.Exists(sArquivo) Then nRet = VL_ARQUIVO_INEXISTENTE
        If nRet = VL_SUCESSO Then
            P(nPorta).Tocando = True
            Posta(New _DvoicerlibEvents_OnPlayStartEvent(nPorta))
        End If
        Return Responde("PlayFile", nRet, nPorta, sArquivo, sTerminadores, nOpcao)
    End Function

    Public Function StopPlayFile(ByVal nPorta As Short) As Short
        Dim nRet As Short = VerificaPorta(nPorta)
        If nRet = VL_SUCESSO Then ParaReproducao(nPorta)
        Return Responde("StopPlayFile", nRet, nPorta)
    End Function

    Public Function IsPlaying(ByVal nPorta As Short) As Boolean
        Dim bTocando As Boolean = ExistePorta(nPorta) AndAlso P(nPorta).Tocando
        Registra("IsPlaying(" & nPorta & ") = " & bTocando)
        Return bTocando
    End Function

    Private Sub ParaReproducao(ByVal nPorta As Short)
        If P(nPorta).Tocando Then
            P(nPorta).Tocando = False
            Posta(New _DvoicerlibEvents_OnPlayStopEvent(nPorta, 3))
        End If
    End Sub

    ''' <summary>
    ''' Fala um texto (valor, data, cardinal, hora ou número): começa e termina de uma vez. A última
    ''' fala aceita fica em Ajuste, como um ajuste.
    ''' </summary>
    Private Function Fala(ByVal sNome As String, ByVal nPorta As Short, ByVal ParamArray args() As Object) As Short
        Dim nRet As Short = VerificaPorta(nPorta)
        If nRet = VL_SUCESSO Then
            Posta(New _DvoicerlibEvents_OnPlayStartEvent(nPorta))
            Posta(New _DvoicerlibEvents_OnPlayStopEvent(nPorta, 0))
        End If
        Return Ajusta(sNome, nRet, nPorta, args)
    End Function

    Public Function PlayCurrency(ByVal nPorta As Short, ByVal sTexto As String, ByVal sTerminadores As String, ByVal nOpcao As Integer) As Short
        Return Fala("PlayCurrency", nPorta, sTexto, sTerminadores, nOpcao)
    End Function

    Public Function PlayDate(ByVal nPorta As Short, ByVal sTexto As String, ByVal sFormato As String, ByVal sTerminadores As String, ByVal nOpcao As Integer) As Short
        Return Fala("PlayDate", nPorta, sTexto, sFormato, sTerminadores, nOpcao)
    End Function

    Public Function PlayTime(ByVal nPorta As Short, ByVal sTexto As String, ByVal sTerminadores As String, ByVal nOpcao As Integer) As Short
        Return Fala("PlayTime", nPorta, sTexto, sTerminadores, nOpcao)
    End Function

    Public Function PlayNumber(ByVal nPorta As Short, ByVal sTexto As String, ByVal sTerminadores As String, ByVal nOpcao As Integer) As Short
        Return Fala("PlayNumber", nPorta, sTexto, sTerminadores, nOpcao)
    End Function

    Public Function PlayCardinal(ByVal nPorta As Short, ByVal sTexto As String, ByVal sTerminadores As String, ByVal nOpcao As Integer) As Short
        Return Fala("PlayCardinal", nPorta, sTexto, sTerminadores, nOpcao)
    End Function

    ''' <summary>
    ''' Cria ou esvazia o arquivo e grava até StopRecordFile ou HangUp, com um OnRecording por
    ''' segundo.
    ''' </summary>
    Public Function RecordFile(ByVal nPorta As Short, ByVal sArquivo As String, ByVal sTerminadores As String) As Short
        Dim nRet As Short = VerificaPorta(nPorta)
        If nRet = VL_SUCESSO Then
            Try
                IO.File.Create(sArquivo).Dispose()
            Catch ex As Exception
                nRet = VL_ERRO_ARQUIVO
            End Try
        End If
        If nRet = VL_SUCESSO Then
            Dim porta As Porta = P(nPorta)
            porta.Gravando = True
            porta.Segundos = 0
            If porta.Relogio Is Nothing Then
                porta.Relogio = New Timer With {.Interval = 1000}
                AddHandler porta.Relogio.Tick, Sub()
                                                   porta.Segundos += 1
                                                   Posta(New _DvoicerlibEvents_OnRecordingEvent(nPorta, porta.Segundos))
                                               End Sub
            End If
            porta.Relogio.Start()
            Posta(New _DvoicerlibEvents_OnRecordStartEvent(nPorta))
        End If
        Return Responde("RecordFile", nRet, nPorta, sArquivo, sTerminadores)
    End Function

    Public Function StopRecordFile(ByVal nPorta As Short) As Short
        Dim nRet As Short = VerificaPorta(nPorta)
        If nRet = VL_SUCESSO AndAlso Not P(nPorta).Gravando Then nRet = VL_NAO_GRAVANDO
        If nRet = VL_SUCESSO Then ParaGravacao(nPorta)
        Return Responde("StopRecordFile", nRet, nPorta)
    End Function

    Public Function IsRecording(ByVal nPorta As Short) As Boolean
        Dim bGravando As Boolean = ExistePorta(nPorta) AndAlso P(nPorta).Gravando
        Registra("IsRecording(" & nPorta & ") = " & bGravando)
        Return bGravando
    End Function

    Private Sub ParaGravacao(ByVal nPorta As Short)
        Dim porta As Porta = P(nPorta)
        If porta.Gravando Then
            porta.Gravando = False
            porta.Relogio.Stop()
            Posta(New _DvoicerlibEvents_OnRecordStopEvent(nPorta, 3))
        End If
    End Sub
#End Region

#Region "GSM"
    ''' <summary>
    ''' Responde a uma chamada GSM e guarda o comando e a resposta que GSMGetLastCommand e
    ''' GSMGetMessage escrevem; aceita, ela fica em Ajuste como os ajustes.
    ''' </summary>
    Private Function RespondeGSM(ByVal sNome As String, ByVal nRet As Short, ByVal nPorta As Short, ByVal ParamArray args() As Object) As Short
        Dim todos As New List(Of Object)
        todos.Add(nPorta)
        todos.AddRange(args)
        If ExistePorta(nPorta) Then
            P(nPorta).UltimoComando = sNome & "(" & String.Join(", ", todos) & ")"
            P(nPorta).UltimaResposta = If(nRet = VL_SUCESSO, "OK", "ERRO " & nRet)
        End If
        Return Ajusta(sNome, nRet, nPorta, args)
    End Function

    Private Function ProntaGSM(ByVal sNome As String, ByVal nPorta As Short, ByVal ParamArray args() As Object) As Short
        Dim nRet As Short = RespondeGSM(sNome, VerificaPorta(nPorta), nPorta, args)
        If nRet = VL_SUCESSO Then Posta(New _DvoicerlibEvents_OnGSMReadyEvent(nPorta, 1))
        Return nRet
    End Function

    Public Function CreateGSMThread(ByVal nPorta As Short) As Short
        Return ProntaGSM("CreateGSMThread", nPorta)
    End Function

    Public Function EnableGSMThread(ByVal nPorta As Short) As Short
        Return ProntaGSM("EnableGSMThread", nPorta)
    End Function

    Public Function GSMRestartPort(ByVal nPorta As Short) As Short
        Return ProntaGSM("GSMRestartPort", nPorta)
    End Function

    Public Function DisableGSMThread(ByVal nPorta As Short) As Short
        Return Ajusta("DisableGSMThread", VerificaPorta(nPorta), nPorta)
    End Function

    Public Function DestroyGSMThread(ByVal nPorta As Short) As Short
        Return Ajusta("DestroyGSMThread", VerificaPorta(nPorta), nPorta)
    End Function

    Public Function ConfigGSMThread(ByVal nPorta As Short, ByVal nOpcao As Short, ByVal nValor As Integer) As Short
        Return Ajusta("ConfigGSMThread", VerificaPorta(nPorta), nPorta, nOpcao, nValor)
    End Function

    Public Function GSMCallControl(ByVal nPorta As Short, ByVal nAcao As Short, ByVal nOpcao As Short) As Short
        Return Ajusta("GSMCallControl", VerificaPorta(nPorta), nPorta, nAcao, nOpcao)
    End Function

    Public Function GSMSendSMS(ByVal nPorta As Short, ByVal sNumero As String, ByVal sMensagem As String) As Short
        Dim nRet As Short = RespondeGSM("GSMSendSMS", VerificaPorta(nPorta), nPorta, sNumero, sMensagem)
        If nRet = VL_SUCESSO Then
            P(nPorta).Confirmacao = "SMS entregue a " & sNumero
            Posta(New _DvoicerlibEvents_OnGSMSMSSentEvent(nPorta))
            Posta(New _DvoicerlibEvents_OnGSMSMSConfirmationEvent(nPorta))
        End If
        Return nRet
    End Function

    Public Function GSMGetSMSConfirmation(ByVal nPorta As Short, ByVal buffer As IntPtr) As Short
        Return EscreveGSM("GSMGetSMSConfirmation", nPorta, buffer, Function(porta) porta.Confirmacao)
    End Function

    Public Function GSMCheckSignalQuality(ByVal nPorta As Short) As Short
        Dim nRet As Short = RespondeGSM("GSMCheckSignalQuality", VerificaPorta(nPorta), nPorta)
        If nRet = VL_SUCESSO Then Posta(New _DvoicerlibEvents_OnGSMSignalQualityEvent(nPorta))
        Return nRet
    End Function

    Public Function GSMGetSignalQuality(ByVal nPorta As Short, ByVal buffer As IntPtr) As Short
        Return EscreveGSM("GSMGetSignalQuality", nPorta, buffer, Function(porta) CStr(porta.Sinal))
    End Function

    Public Function GSMListSMS(ByVal nPorta As Short, ByVal nTipo As Short) As Short
        Dim nRet As Short = RespondeGSM("GSMListSMS", VerificaPorta(nPorta), nPorta, nTipo)
        If nRet = VL_SUCESSO Then Posta(New _DvoicerlibEvents_OnGSMReturnOKEvent(nPorta, 43))
        Return nRet
    End Function

    Public Function GSMGetIndexList(ByVal nPorta As Short, ByVal buffer As IntPtr) As Short
        Return EscreveGSM("GSMGetIndexList", nPorta, buffer, Function(porta) String.Join(",", porta.SMS.Keys))
    End Function

    Public Function GSMReadAndDeleteSMS(ByVal nPorta As Short, ByVal nIndice As Short) As Short
        Dim nRet As Short = VerificaPorta(nPorta)
        If nRet = VL_SUCESSO AndAlso Not P(nPorta).SMS.ContainsKey(nIndice) Then nRet = VL_SMS_INEXISTENTE
        If nRet = VL_SUCESSO Then
            P(nPorta).SMSLido = P(nPorta).SMS(nIndice)
            P(nPorta).SMS.Remove(nIndice)
            Posta(New _DvoicerlibEvents_OnGSMSMSReceivedEvent(nPorta))
        End If
        Return RespondeGSM("GSMReadAndDeleteSMS", nRet, nPorta, nIndice)
    End Function

    Public Function GSMGetSMS(ByVal nPorta As Short, ByVal buffer As IntPtr) As Short
        Return EscreveGSM("GSMGetSMS", nPorta, buffer, Function(porta) porta.SMSLido)
    End Function

    Public Function GSMDeleteSMS(ByVal nPorta As Short, ByVal nIndice As Short) As Short
        Dim nRet As Short = VerificaPorta(nPorta)
        If nRet = VL_SUCESSO AndAlso Not P(nPorta).SMS.Remove(nIndice) Then nRet = VL_SMS_INEXISTENTE
        Return RespondeGSM("GSMDeleteSMS", nRet, nPorta, nIndice)
    End Function

    ''' <summary>
    ''' Com 1 apaga toda a memória do SIM; com 0 só pede a ocupação, que chega em OnGSMMemory.
    ''' </summary>
    Public Function GSMClearAllSMS(ByVal nPorta As Short, ByVal nApaga As Short) As Short
        Dim nRet As Short = RespondeGSM("GSMClearAllSMS", VerificaPorta(nPorta), nPorta, nApaga)
        If nRet = VL_SUCESSO Then
            If nApaga = 1 Then
                P(nPorta).SMS.Clear()
            Else
                Posta(New _DvoicerlibEvents_OnGSMMemoryEvent(nPorta))
            End If
        End If
        Return nRet
    End Function

    Public Function GSMGetMemory(ByVal nPorta As Short, ByVal buffer As IntPtr) As Short
        Return EscreveGSM("GSMGetMemory", nPorta, buffer, Function(porta) porta.SMS.Count & "/" & CAPACIDADE_SMS)
    End Function

    Public Function GSMGetLastCommand(ByVal nPorta As Short, ByVal buffer As IntPtr) As Short
        Return EscreveGSM("GSMGetLastCommand", nPorta, buffer, Function(porta) porta.UltimoComando)
    End Function

    Public Function GSMGetMessage(ByVal nPorta As Short, ByVal buffer As IntPtr) As Short
        Return EscreveGSM("GSMGetMessage", nPorta, buffer, Function(porta) porta.UltimaResposta)
    End Function

    Private Function EscreveGSM(ByVal sNome As String, ByVal nPorta As Short, ByVal buffer As IntPtr, ByVal texto As Func(Of Porta, String)) As Short
        Dim nRet As Short = VerificaPorta(nPorta)
        If nRet = VL_SUCESSO Then EscreveTexto(buffer, texto(P(nPorta)), 300)
        Return Responde(sNome, nRet, nPorta, buffer)
    End Function
#End Region

#Region "O lado da linha (testes e experiências)"
    ''' <summary>
    ''' Faz a linha mandar o evento cujo argumento é e, depois de atualizar o que ele traz: um dígito
    ''' entra no buffer da porta (e encerra a coleta de GetDigits no máximo ou num terminador), o
    ''' número de quem chama vira o CallerID da porta, um alarme E1 muda o estado do span.
    ''' </summary>
    Public Sub Simula(ByVal e As Object)
        Posta(e)
        If TypeOf e Is _DvoicerlibEvents_OnDigitDetectedEvent Then
            Dim digito As _DvoicerlibEvents_OnDigitDetectedEvent = CType(e, _DvoicerlibEvents_OnDigitDetectedEvent)
            If ExistePorta(digito.port) Then
                Dim porta As Porta = P(digito.port)
                porta.Digitos &= ChrW(digito.digit)
                If porta.Coletando Then
                    If porta.ColetaFim.Contains(ChrW(digito.digit)) Then
                        porta.Coletando = False
                        Posta(New _DvoicerlibEvents_OnDigitsReceivedEvent(digito.port, 5))
                    ElseIf porta.Digitos.Length >= porta.ColetaMax Then
                        porta.Coletando = False
                        Posta(New _DvoicerlibEvents_OnDigitsReceivedEvent(digito.port, 2))
                    End If
                End If
            End If
        ElseIf TypeOf e Is _DvoicerlibEvents_OnCallerIDEvent Then
            Dim chamada As _DvoicerlibEvents_OnCallerIDEvent = CType(e, _DvoicerlibEvents_OnCallerIDEvent)
            If ExistePorta(chamada.port) Then P(chamada.port).CallerID = chamada.number
        ElseIf TypeOf e Is _DvoicerlibEvents_OnE1AlarmEvent Then
            Dim alarme As _DvoicerlibEvents_OnE1AlarmEvent = CType(e, _DvoicerlibEvents_OnE1AlarmEvent)
            If ExistePlaca(alarme.card) AndAlso alarme.e1Id >= 1 AndAlso alarme.e1Id <= 2 Then
                Dim placa As Placa = placas(alarme.card - 1)
                If alarme.alarmData = 1 Then
                    placa.Alarmes(alarme.e1Id) = placa.Alarmes(alarme.e1Id) Or alarme.alarmCode
                Else
                    placa.Alarmes(alarme.e1Id) = placa.Alarmes(alarme.e1Id) And Not alarme.alarmCode
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' O nome de quem chama, que a linha manda junto com o número.
    ''' </summary>
    Public Sub SimulaNome(ByVal nPorta As Short, ByVal sNome As String)
        P(nPorta).Nome = sNome
    End Sub

    ''' <summary>
    ''' Um SMS que chega à memória do SIM da porta; devolve o índice em que ficou.
    ''' </summary>
    Public Function SimulaSMS(ByVal nPorta As Short, ByVal sTexto As String) As Integer
        Dim nIndice As Integer = 1
        While P(nPorta).SMS.ContainsKey(nIndice)
            nIndice += 1
        End While
        P(nPorta).SMS(nIndice) = sTexto
        Return nIndice
    End Function

    ''' <summary>
    ''' O valor de sinal que o módulo GSM da porta mede.
    ''' </summary>
    Public Sub SimulaSinal(ByVal nPorta As Short, ByVal nValor As Integer)
        P(nPorta).Sinal = nValor
    End Sub

    ''' <summary>
    ''' O último ajuste aceito (ou a última fala, ou chamada GSM): por exemplo Ajuste("SetPlayFormat",
    ''' 3) dá o formato da porta 3, e Ajuste("SetCardSyncMode", 1) o sincronismo da placa 1. Nothing
    ''' quando nunca foi aceito.
    ''' </summary>
    Public Function Ajuste(ByVal sNome As String, ByVal nAlvo As Integer) As String
        Dim sValor As String = Nothing
        ajustes.TryGetValue(sNome & ":" & nAlvo, sValor)
        Return sValor
    End Function
#End Region

End Class
