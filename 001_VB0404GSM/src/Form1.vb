' Drives a VoicerLib ActiveX control (vlib) from a test form for GSM ports. Buttons start and stop
' the library, set up per-port GSM threads, and send voice and SMS commands to the port typed in
' txtPorta, while vlib event handlers log what the hardware reports. The expected order is: start
' the library, create the threads, wait for OnGSMReady to set a port's slot in nFlagReady to 1,
' then use the per-port buttons, most of which refuse to act until then. Many commands only return
' a status code, and their data arrives later in an event, such as a signal request answered in
' OnGSMSignalQuality. Text results come back through unmanaged buffers that are read as ANSI
' strings and freed in the same handler.
Imports System.Runtime.InteropServices
Imports System.IO
Imports VB0404GSM.Module1

Public Class Form1

    ''' <summary>
    ''' Highest port number the ready-flag array is sized for.
    ''' </summary>
    Public Const MAXCANAIS As Integer = 4

    ''' <summary>
    ''' Ready flag per port, where 1 means the last OnGSMReady for that port reported a non-zero
    ''' state. The array is declared with upper bound MAXCANAIS, so it holds MAXCANAIS+1 elements
    ''' and ports 1 to 4 index their own slot directly. It is reset to 0 when threads are created
    ''' and set to 1 only in vlib_OnGSMReady.
    ''' </summary>
    Private nFlagReady(MAXCANAIS) As Integer
    ''' <summary>
    ''' Restriction mode passed to ConfigGSMThread. It is 1 for optSim, 0 for optNao and 2
    ''' otherwise, and is kept in step by the CheckedChanged handlers and recomputed in
    ''' btnConfigurar_Click.
    ''' </summary>
    Private nRestricao As Integer
    ''' <summary>
    ''' Non-zero turns on the command and message dump in vlib_OnGSMMessage; at 0 that handler does
    ''' nothing.
    ''' </summary>
    Private nDebug As Integer = 0

    ''' <summary>
    ''' Points the control at its configuration folder and starts the library. The send button is
    ''' enabled whatever Ret is, because MostraRetorno only receives the code.
    ''' </summary>
    Private Sub btnIniciaVoicerlib_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIniciaVoicerlib.Click
        Dim Ret As Short
        ' A path with a leading backslash is relative to the root of the current drive. The
        ' Portuguese folder name is tried first, then the English one. If neither exists,
        ' ConfigPath keeps its previous value.
        If (Directory.Exists("\Arquivos de Programas")) Then
            vlib.ConfigPath = "\Arquivos de Programas\VoicerLib4"
        ElseIf (Directory.Exists("\Program Files")) Then
            vlib.ConfigPath = "\Program Files\VoicerLib4"
        End If

        Ret = vlib.StartVoicerLib()
        MostraRetorno(0, Ret, "VoicerLib ok")

        btnEnviarSMS.Enabled = True
    End Sub

    ''' <summary>
    ''' Shuts the library down on close only if the driver reports itself enabled. This way closing
    ''' the form without ever pressing start makes no shutdown call.
    ''' </summary>
    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim Ret As Short
        If (vlib.DriverEnabled) Then
            Ret = vlib.ShutdownVoicerLib()
            If (Ret <> 0) Then
                MostraStatus(0, "(FormClosed) - Erro ao finalizar a VoicerLib.nRet " & Ret)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads both library version strings into one 100-byte unmanaged buffer, reusing it for the
    ''' second call, then frees it. PtrToStringAnsi stops at the first zero byte, so each call's
    ''' text must fit with its terminator. Ret is not checked here.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Ret As Short
        Dim pRet As IntPtr
        Dim strRet As String = " "

        pRet = Marshal.AllocHGlobal(100)

        Ret = vlib.GetLibVersion(pRet, 0)
        strRet = Marshal.PtrToStringAnsi(pRet)
        MostraStatus(0, "(OnFormLoad) - Versao Lib DLL:" & strRet)

        Ret = vlib.GetLibVersion(pRet, 1)
        strRet = Marshal.PtrToStringAnsi(pRet)
        MostraStatus(0, "(OnFormLoad) - Versao Lib OCX:" & strRet)

        Marshal.FreeHGlobal(pRet)

        ' Default audio file in the application folder, used by both RecordFile and PlayFile.
        txtArquivo.Text = AppDomain.CurrentDomain.BaseDirectory & "teste.wav"
    End Sub

    Private Sub btnLeiaMe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLeiaMe.Click
        ' Process.Start on a .txt path opens it with the shell's associated program.
        System.Diagnostics.Process.Start(AppDomain.CurrentDomain.BaseDirectory & "LeiaMe.txt")
    End Sub

    ''' <summary>
    ''' Sets up every port reported by GetPortsCount in a fixed order: GSM thread, call progress
    ''' from cp_default.cfg, record format, play format, then the input buffer. The first failure
    ''' stops the whole loop, so later ports are left untouched. For example, with 4 ports and a
    ''' failure in SetPlayFormat on port 3, ports 1 and 2 are fully set up, port 3 has its thread,
    ''' call progress and record format, and port 4 has nothing.
    ''' </summary>
    Private Sub btnCriaThread_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCriaThread.Click
        MostraStatus(0, "Inicializando os modulos GSM aguarde...")
        Dim I, nRet As Short
        Dim nMaximo As Short

        nMaximo = vlib.GetPortsCount()

        For I = 1 To nMaximo
            ' Clears readiness before creating the thread, so per-port buttons stay blocked until
            ' a fresh OnGSMReady reports the port OK.
            nFlagReady(I) = 0

            nRet = vlib.CreateGSMThread(I)
            If (nRet <> 0) Then
                MostraRetorno(I, nRet, "CreateGSMThread")
                Exit Sub
            End If
            nRet = vlib.CreateCallProgress(I, "cp_default.cfg")
            If (nRet <> 0) Then
                MostraRetorno(I, nRet, "CreateCallProgress")
                Exit Sub
            End If
            nRet = vlib.SetRecordFormat(I, 0) '0 - Wave U-Law audio data, 1 Wave A-Law audio data,  2 - Wave PCM audio data
            If (nRet <> 0) Then
                MostraRetorno(I, nRet, "SetRecordFormat WaveULaw")
                Exit Sub
            End If
            nRet = vlib.SetPlayFormat(I, 0) '0 - Wave U-Law audio data, 1 Wave A-Law audio data,  2 - Wave PCM audio data
            If (nRet <> 0) Then
                MostraRetorno(I, nRet, "SetPlayFormat WaveULaw")
                Exit Sub
            End If
            nRet = vlib.EnableInputBuffer(I, 1) 'Dtmfs gerados pela placa sao reconhecidos
            If (nRet <> 0) Then
                MostraRetorno(I, nRet, "EnableInputBuffer")
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Unlike Form1_FormClosed, this calls shutdown without checking DriverEnabled and always
    ''' reports the code.
    ''' </summary>
    Private Sub btnFinalizaVoicerlib_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinalizaVoicerlib.Click
        Dim Ret As Short

        Ret = vlib.ShutdownVoicerLib()
        MostraRetorno(0, Ret, "ShutdownVoicerLib")
    End Sub

    ''' <summary>
    ''' Tears ports down in roughly the reverse of btnCriaThread: call progress first, then the GSM
    ''' thread, then the input buffer. Like setup, it stops at the first failing port.
    ''' </summary>
    Private Sub btnDestroiThread_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDestroiThread.Click
        Dim I, nRet As Short
        Dim nMaximo As Short

        nMaximo = vlib.GetPortsCount()

        For I = 1 To nMaximo
            nRet = vlib.DestroyCallProgress(I)
            If (nRet <> 0) Then
                MostraRetorno(I, nRet, "DestroyCallProgress")
                Exit Sub
            End If
            nRet = vlib.DestroyGSMThread(I)
            If (nRet <> 0) Then
                MostraRetorno(I, nRet, "DestroyGSMThread")
                Exit Sub
            End If
            ' Reached only when DestroyGSMThread returned 0, so this reports the success code for
            ' each port.
            MostraRetorno(I, nRet, "DestroyGSMThread")
            nRet = vlib.DisableInputBuffer(I)
            If (nRet <> 0) Then
                MostraRetorno(I, nRet, "DisableInputBuffer")
                Exit Sub
            End If
        Next

        btnEnviarSMS.Enabled = True
    End Sub

    ''' <summary>
    ''' Call progress supervision is switched on only after the dial completes. btnDesligar_Click
    ''' switches it off again after hanging up.
    ''' </summary>
    Private Sub vlib_OnAfterDial(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnAfterDialEvent) Handles vlib.OnAfterDial
        Dim Ret As Short

        MostraStatus(e.port, "(OnAfterDial) - Discou com sucesso")

        Ret = vlib.EnableCallProgress(e.port, 1) '0 - Supervisao Dial Tone, 1 - Supervisao DT+BT+RT

        If (Ret <> 0) Then
            MostraRetorno(e.port, Ret, "(OnAfterDial) - Habilitou supervisao de linha ALL")
        End If
    End Sub
    Private Sub vlib_OnAnswerDetected(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnAnswerDetectedEvent) Handles vlib.OnAnswerDetected
        MostraStatus(e.port, "(vlib_OnAnswerDetected) - Atendeu")
    End Sub
    Private Sub vlib_OnBusyDetected(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnBusyDetectedEvent) Handles vlib.OnBusyDetected
        MostraStatus(e.port, "(vlib_OnBusyDetected) - Ocupado")
    End Sub
    Private Sub vlib_OnCallerID(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnCallerIDEvent) Handles vlib.OnCallerID
        MostraStatus(e.port, "(OnCallerID) ID: " & e.number)
    End Sub
    Private Sub vlib_OnCalling(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnCallingEvent) Handles vlib.OnCalling
        MostraStatus(e.port, "(OnCalling) - Chamando...")
    End Sub
    ''' <summary>
    ''' A GSM error triggers a signal-quality request. The reading itself is fetched later in
    ''' vlib_OnGSMSignalQuality, which updates txtSignal.
    ''' </summary>
    Private Sub vlib_OnGSMError(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnGSMErrorEvent) Handles vlib.OnGSMError
        Dim Ret As Short

        MostraStatus(e.port, "(OnGSMError) - State " & e.state)

        Ret = vlib.GSMCheckSignalQuality(e.port)

        If (Ret <> 0) Then
            MostraRetorno(e.port, Ret, "(OnGSMError) - Erro ao solicitar a qualidade do sinal")
        End If

    End Sub
    ''' <summary>
    ''' GSMGetMemory fills a 300-byte buffer whose text is logged. Its return code is not checked,
    ''' so whatever the buffer holds is read.
    ''' </summary>
    Private Sub vlib_OnGSMMemory(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnGSMMemoryEvent) Handles vlib.OnGSMMemory
        Dim pRet As IntPtr
        Dim strRet As String = " "

        pRet = Marshal.AllocHGlobal(300)

        vlib.GSMGetMemory(e.port, pRet)

        strRet = Marshal.PtrToStringAnsi(pRet)
        MostraStatus(e.port, "(OnGSMMemory) - " & strRet)

        Marshal.FreeHGlobal(pRet)
    End Sub
    Private Sub vlib_OnGSMMemoryFull(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnGSMMemoryFullEvent) Handles vlib.OnGSMMemoryFull
        MsgBox("(OnGSMMemoryFull) - Porta " & e.port & " com memoria cheia")
    End Sub
    ''' <summary>
    ''' When nDebug is set, the last command and the modem message are fetched into two separate
    ''' 300-byte buffers. Each is logged even if its call failed, then both buffers are freed.
    ''' </summary>
    Private Sub vlib_OnGSMMessage(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnGSMMessageEvent) Handles vlib.OnGSMMessage
        Dim Ret As Short
        Dim strRet1 As String = " "
        Dim strRet2 As String = " "
        Dim pRet1 As IntPtr
        Dim pRet2 As IntPtr

        If (nDebug <> 0) Then
            pRet1 = Marshal.AllocHGlobal(300)
            pRet2 = Marshal.AllocHGlobal(300)

            Ret = vlib.GSMGetLastCommand(e.port, pRet1)
            strRet1 = Marshal.PtrToStringAnsi(pRet1)
            If (Ret <> 0) Then
                MostraRetornoGSM(e.port, Ret, "(OnGSMMessage) - LastCommand")
            End If
            MostraStatus(e.port, "(OnGSMMessage) - LastCommand -" & strRet1)

            Ret = vlib.GSMGetMessage(e.port, pRet2)
            strRet2 = Marshal.PtrToStringAnsi(pRet2)
            If (Ret <> 0) Then
                MostraRetornoGSM(e.port, Ret, "(OnGSMMessage) - Message")
            End If
            MostraStatus(e.port, "(OnGSMMessage) - Message - " & strRet2)

            Marshal.FreeHGlobal(pRet2)
            Marshal.FreeHGlobal(pRet1)
        End If
    End Sub
    Private Sub vlib_OnGSMOtherCall(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnGSMOtherCallEvent) Handles vlib.OnGSMOtherCall
        Dim strCallerID As String

        strCallerID = vlib.GetCallerID(e.port)

        MostraStatus(e.port, "(OnGSMOtherCall) - CallerID ->>" & strCallerID)
    End Sub
    ''' <summary>
    ''' State 0 marks the port not ready and any other state marks it ready. This is the only place
    ''' the flag becomes 1, so every per-port button that checks nFlagReady depends on this event.
    ''' </summary>
    Private Sub vlib_OnGSMReady(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnGSMReadyEvent) Handles vlib.OnGSMReady
        If (e.state = 0) Then
            MostraStatus(e.port, "(OnGSMReady) - Porta nao OK")
            nFlagReady(e.port) = 0
        Else
            MostraStatus(e.port, "(OnGSMReady) - Porta OK")
            nFlagReady(e.port) = 1


        End If
    End Sub
    ''' <summary>
    ''' The buffer is allocated and freed on every call but filled only when state is 43. In that
    ''' case the index list is read and logged; btnListaSMS_Click relies on this to show the stored
    ''' SMS indexes.
    ''' </summary>
    Private Sub vlib_OnGSMReturnOK(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnGSMReturnOKEvent) Handles vlib.OnGSMReturnOK
        Dim Ret As Short
        Dim strRet As String = " "
        Dim pRet As IntPtr

        pRet = Marshal.AllocHGlobal(300)

        If (e.state = 43) Then
            Ret = vlib.GSMGetIndexList(e.port, pRet)
            strRet = Marshal.PtrToStringAnsi(pRet)
            If (Ret <> 0) Then
                MostraRetorno(e.port, Ret, "(OnGSMReturnOK) - GSMGetIndexListSMS")
            End If
            MostraStatus(e.port, "(OnGSMReturnOK) - GSMGetIndexListSMS" & strRet)
        End If
        Marshal.FreeHGlobal(pRet)
    End Sub
    ''' <summary>
    ''' Answers requests made by btnSignal_Click, vlib_OnGSMError and vlib_OnGSMTimeout. strRet
    ''' starts as a single space, which IsNumeric rejects, so a failed call leaves txtSignal as it
    ''' was.
    ''' </summary>
    Private Sub vlib_OnGSMSignalQuality(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnGSMSignalQualityEvent) Handles vlib.OnGSMSignalQuality
        Dim Ret As Short
        Dim strRet As String = " "
        Dim pRet As IntPtr

        pRet = Marshal.AllocHGlobal(300)

        Ret = vlib.GSMGetSignalQuality(e.port, pRet)
        ' Com erro o buffer não foi escrito
        If (Ret = 0) Then strRet = Marshal.PtrToStringAnsi(pRet)

        If (Ret <> 0) Then
            MostraRetornoGSM(e.port, Ret, "(OnGSMSignalQuality)")
        End If

        ' Converts the reported value into dBm with -113 + 2 × value. For example, 15 gives -113 +
        ' 30 = -83 dBm. Without a number the box keeps what it had.
        If IsNumeric(strRet) Then txtSignal.Text = -113 + 2 * CInt(strRet)

        Marshal.FreeHGlobal(pRet)
    End Sub
    ''' <summary>
    ''' Removing the SIM only logs. Inserting one restarts the port. Neither case changes
    ''' nFlagReady, which waits for the next OnGSMReady.
    ''' </summary>
    Private Sub vlib_OnGSMSIM(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnGSMSIMEvent) Handles vlib.OnGSMSIM
        Dim Ret As Short

        If (e.state = 0) Then
            MostraStatus(e.port, "(OnGSMSIM) - Retirou SIM Card")
        Else
            MostraStatus(e.port, "(OnGSMSIM) - Inseriu SIM Card")

            Ret = vlib.GSMRestartPort(e.port)
            If (Ret <> 0) Then
                MostraRetorno(e.port, Ret, "(OnGSMSIM) - GSMRestartPort")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Delivery confirmation for a sent SMS, read into a 300-byte buffer; the return code of
    ''' GSMGetSMSConfirmation is not checked.
    ''' </summary>
    Private Sub vlib_OnGSMSMSConfirmation(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnGSMSMSConfirmationEvent) Handles vlib.OnGSMSMSConfirmation
        Dim strRet As String = " "
        Dim pRet As IntPtr

        pRet = Marshal.AllocHGlobal(300)
        vlib.GSMGetSMSConfirmation(e.port, pRet)
        strRet = Marshal.PtrToStringAnsi(pRet)
        MostraStatus(e.port, "(OnGSMSMSConfirmation)" & strRet)
        Marshal.FreeHGlobal(pRet)
    End Sub
    ''' <summary>
    ''' The received SMS text is logged even when GSMGetSMS returned an error; the error is reported
    ''' first.
    ''' </summary>
    Private Sub vlib_OnGSMSMSReceived(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnGSMSMSReceivedEvent) Handles vlib.OnGSMSMSReceived
        Dim Ret As Short
        Dim strRet As String = " "
        Dim pRet As IntPtr

        pRet = Marshal.AllocHGlobal(300)

        Ret = vlib.GSMGetSMS(e.port, pRet)
        strRet = Marshal.PtrToStringAnsi(pRet)

        If (Ret <> 0) Then
            MostraRetornoGSM(e.port, Ret, "(OnGSMSMSReceived) - GSMGetSMS")
        End If

        MostraStatus(e.port, "(OnGSMSMSReceived) - GSMSMS - " & strRet)

        Marshal.FreeHGlobal(pRet)
    End Sub
    ''' <summary>
    ''' Re-enables the send button that btnEnviarSMS_Click disabled, so a new message can be sent
    ''' once the previous one is done.
    ''' </summary>
    Private Sub vlib_OnGSMSMSSent(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnGSMSMSSentEvent) Handles vlib.OnGSMSMSSent
        MostraStatus(e.port, "(OnGSMSMSSent)")
        btnEnviarSMS.Enabled = True
    End Sub
    Private Sub vlib_OnGSMTimeout(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnGSMTimeoutEvent) Handles vlib.OnGSMTimeout
        Dim Ret As Short

        MostraStatus(e.port, "(OnGSMTimeout) - State " & e.state)

        Ret = vlib.GSMCheckSignalQuality(e.port)
        If (Ret <> 0) Then
            MostraStatus(e.port, "(OnGSMTimeout) - Erro ao solicitar a qualidade do sinal.nRet " & Ret)
        End If
    End Sub
    Private Sub btnLimpaLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLimpaLog.Click
        memLog.Clear()
    End Sub
    ''' <summary>
    ''' CShort throws on non-numeric port text, and the number must lie within nFlagReady's bounds.
    ''' txtPorta.Text is then passed as text and converted implicitly to the port argument.
    ''' </summary>
    Private Sub btnDiscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiscar.Click
        Dim Ret As Short
        If (nFlagReady(CShort(txtPorta.Text)) = 0) Then
            MostraStatus(txtPorta.Text, " (btnDiscar_Click) - Evento OnGSMReady nao OK para a porta especificada")
            Exit Sub
        End If

        MostraStatus(txtPorta.Text, " (btnDiscar_Click) - Discando para: " & txtNumero.Text)

        Ret = vlib.Dial(txtPorta.Text, txtNumero.Text, 100, 1) 'Funciona com 100 ms de tempo morto 'com 1 atendimento rapido
        If (Ret <> 0) Then
            MostraRetorno(txtPorta.Text, Ret, "Dial")
        End If
    End Sub

    ''' <summary>
    ''' Checks in order: port readiness, non-empty number, then non-empty message. The first check
    ''' that fails logs and returns.
    ''' </summary>
    Private Sub btnEnviarSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnviarSMS.Click
        Dim I, Ret As Integer
        Dim strMensagem As String = ""
        If (nFlagReady(CShort(txtPorta.Text)) = 0) Then
            MostraStatus(txtPorta.Text, "(btnEnviarSMS_Click) - Evento OnGSMReady nao OK para a porta especificada")
            Exit Sub
        End If

        If (txtNumero.Text = "") Then
            MostraStatus(txtPorta.Text, "(btnEnviarSMS_Click) - Insira um numero")
            Exit Sub
        End If

        If (memMensagem.Text = "") Then
            MostraStatus(txtPorta.Text, "(btnEnviarSMS_Click) - Insira uma mensagem")
            Exit Sub
        End If

        ' Disabling the button blocks a second send. Only vlib_OnGSMSMSSent or a failed GSMSendSMS
        ' turns it back on.
        btnEnviarSMS.Enabled = False

        ' Lines are joined with no separator. For example, "Ola" and "mundo" on two lines are sent
        ' as "Olamundo".
        For I = 0 To memMensagem.Lines.Count - 1
            strMensagem = strMensagem & memMensagem.Lines(I)
        Next
        Ret = vlib.GSMSendSMS(txtPorta.Text, txtNumero.Text, strMensagem) 'O eventConfirmSMS  gerado -- OnGSMSMSConfirmation

        If (Ret <> 0) Then
            MostraRetornoGSM(txtPorta.Text, Ret, "GSMSendSMS")
            btnEnviarSMS.Enabled = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Hangs up and then disables call progress. The second step runs even if HangUp failed, and
    ''' each failure is reported separately.
    ''' </summary>
    Private Sub btnDesligar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDesligar.Click
        Dim Ret As Short

        If (nFlagReady(CShort(txtPorta.Text)) = 0) Then
            MostraStatus(txtPorta.Text, "(btnDesligar_Click) - Evento OnGSMReady nao OK para a porta especificada")
            Exit Sub
        End If

        Ret = vlib.HangUp(txtPorta.Text)
        If (Ret <> 0) Then
            MostraRetorno(txtPorta.Text, Ret, "Hangup")
        End If

        Ret = vlib.DisableCallProgress(txtPorta.Text)
        If (Ret <> 0) Then
            MostraRetorno(txtPorta.Text, Ret, "DisableCallProgress")
        End If

    End Sub
    ''' <summary>
    ''' Logs why playback ended, based on stopStatus 0 to 3. Other values log nothing.
    ''' </summary>
    Private Sub vlib_OnPlayStop(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnPlayStopEvent) Handles vlib.OnPlayStop
        Select Case e.stopStatus
            Case 0
                MostraStatus(e.port, "(OnPlayStop) - A mensagem foi falada por completo (terminou normalmente)")
            Case 1
                MostraStatus(e.port, "(OnPlayStop) - A mensagem foi interrompida pelo recebimento de um dos digitos passados como parametro para interrupcao da mensagem. O digito deve ser  recuperado na propriedade Digits")
            Case 2
                MostraStatus(e.port, "(OnPlayStop) - A mensagem foi interrompida por causa de algum erro indeterminado")
            Case 3
                MostraStatus(e.port, "(OnPlayStop) - A mensagem foi interrompida pela chamada do metodo StopPlayFile")
        End Select
    End Sub
    Private Sub vlib_OnRecording(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnRecordingEvent) Handles vlib.OnRecording
        MostraStatus(e.port, "(OnRecording) - Gravando...")
    End Sub

    ''' <summary>
    ''' Same mapping as vlib_OnPlayStop, but for recording.
    ''' </summary>
    Private Sub vlib_OnRecordStop(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnRecordStopEvent) Handles vlib.OnRecordStop
        Select Case e.stopStatus
            Case 0
                MostraStatus(e.port, "(OnRecordStop) - A mensagem foi interrompida com sucesso")
            Case 1
                MostraStatus(e.port, "(OnRecordStop) - A mensagem foi interrompida pelo recebimento de um dos digitos passados como parametro para interrupcao da mensagem. O digito deve ser  recuperado na propriedade Digits")
            Case 2
                MostraStatus(e.port, "(OnRecordStop) - A mensagem foi interrompida por causa de algum erro indeterminado")
            Case 3
                MostraStatus(e.port, "(OnRecordStop) - A mensagem foi interrompida pela chamada do metodo StopRecordFile ")
        End Select
    End Sub
    Private Sub vlib_OnRingDetected(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnRingDetectedEvent) Handles vlib.OnRingDetected
        MostraStatus(e.port, "(OnRingDetected)...")
    End Sub

    ''' <summary>
    ''' Only sends the request; the reading arrives in vlib_OnGSMSignalQuality.
    ''' </summary>
    Private Sub btnSignal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSignal.Click
        Dim Ret As Short
        If (nFlagReady(CShort(txtPorta.Text)) = 0) Then
            MostraStatus(txtPorta.Text, "(btnSignal_Click) - Evento OnGSMReady nao OK para a porta especificada")
            Exit Sub
        End If

        Ret = vlib.GSMCheckSignalQuality(txtPorta.Text)
        If (Ret <> 0) Then
            MostraRetornoGSM(txtPorta.Text, Ret, "GSMCheckSignalQuality")
        End If
    End Sub

    ''' <summary>
    ''' Reapplies the restriction option by disabling the GSM thread, configuring it and enabling it
    ''' again. Errors are reported but do not stop the sequence, so EnableGSMThread is always
    ''' attempted.
    ''' </summary>
    Private Sub btnConfigurar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfigurar.Click
        Dim Ret As Short

        If (nFlagReady(CShort(txtPorta.Text)) = 0) Then
            MostraStatus(txtPorta.Text, "(btnConfigurar_Click)- Evento OnGSMReady nao OK para a porta especificada")
            Exit Sub
        End If

        ' Recomputed from the radio buttons so the value sent matches what is on screen, with the
        ' same mapping the CheckedChanged handlers use.
        If (optSim.Checked) Then
            nRestricao = 1
        ElseIf (optNao.Checked) Then
            nRestricao = 0
        Else
            nRestricao = 2
        End If

        Ret = vlib.DisableGSMThread(txtPorta.Text)
        If (Ret <> 0) Then
            MostraRetorno(txtPorta.Text, Ret, "DisableGSMThread")
        End If

        Ret = vlib.ConfigGSMThread(txtPorta.Text, 1, nRestricao)
        If (Ret <> 0) Then
            MostraRetorno(txtPorta.Text, Ret, "ConfigGSMThread")
        End If

        Ret = vlib.EnableGSMThread(txtPorta.Text)
        If (Ret <> 0) Then
            MostraRetorno(txtPorta.Text, Ret, "EnableGSMThread ")
        End If
    End Sub
    Private Sub btnIniciaGravacao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIniciaGravacao.Click
        Dim Ret As Short

        If (nFlagReady(CShort(txtPorta.Text)) = 0) Then
            MostraStatus(txtPorta.Text, "(btnIniciaGravacao_Click)- Evento OnGSMReady nao OK para a porta especificada")
            Exit Sub
        End If

        ' Records to the file named in txtArquivo until StopRecordFile or the library ends it; the
        ' end is reported in vlib_OnRecordStop.
        Ret = vlib.RecordFile(txtPorta.Text, txtArquivo.Text, "") 'Sem DTMFs finalizadoras, deve-se passar o comprimento, ou uso do timeout
        If (Ret <> 0) Then
            MostraRetorno(txtPorta.Text, Ret, "RecordFile")
        End If
    End Sub
    Private Sub btnParaGravacao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnParaGravacao.Click
        Dim Ret As Short

        If (nFlagReady(CShort(txtPorta.Text)) = 0) Then
            MostraStatus(txtPorta.Text, "(btnParaGravacao_Click)- Evento OnGSMReady nao OK para a porta especificada")
            Exit Sub
        End If

        ' A successful stop is later reported through vlib_OnRecordStop with stopStatus 3.
        Ret = vlib.StopRecordFile(txtPorta.Text)
        If (Ret <> 0) Then
            MostraRetorno(txtPorta.Text, Ret, "StopRecordFile")
        End If
    End Sub

    Private Sub btnReproduzArquivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReproduzArquivo.Click
        Dim Ret As Short

        If (nFlagReady(CShort(txtPorta.Text)) = 0) Then
            MostraStatus(txtPorta.Text, "(btnReproduzArquivo_Click) - Evento OnGSMReady nao OK para a porta especificada")
            Exit Sub
        End If

        ' Plays txtArquivo on the port; how it ended is reported in vlib_OnPlayStop. Errors are
        ' passed to MostraRetorno with an empty label.
        Ret = vlib.PlayFile(txtPorta.Text, txtArquivo.Text, "PlayFile", 0) 'Sem delimitadores de final de linha
        If (Ret <> 0) Then
            MostraRetorno(txtPorta.Text, Ret, "")
        End If
    End Sub
    Private Sub btnAtender_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAtender.Click
        Dim Ret As Short

        If (nFlagReady(CShort(txtPorta.Text)) = 0) Then
            MostraStatus(txtPorta.Text, "(btnAtender_Click)- Evento OnGSMReady nao OK para a porta especificada")
            Exit Sub
        End If

        ' Answers the call on the typed port, passing 100 as the second argument.
        Ret = vlib.PickUp(txtPorta.Text, 100)
        If (Ret <> 0) Then
            MostraRetorno(txtPorta.Text, Ret, "Pickup")
        End If
    End Sub
    Private Sub btnLerSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLerSMS.Click
        Dim Ret As Short

        If (nFlagReady(CShort(txtPorta.Text)) = 0) Then
            MostraStatus(txtPorta.Text, "(btnLerSMS_Click)- Evento OnGSMReady nao ok para a porta especificada")
            Exit Sub
        End If

        ' The message index is taken from txtIndiceMgs and converted implicitly to the index
        ' argument.
        Ret = vlib.GSMReadAndDeleteSMS(txtPorta.Text, txtIndiceMgs.Text)

        If (Ret <> 0) Then
            MostraRetorno(txtPorta.Text, Ret, "GSMReadAndDeleteSMS")
        End If
    End Sub
    Private Sub btnRestartar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestartar.Click
        Dim Ret As Short
        If (nFlagReady(CShort(txtPorta.Text)) = 0) Then
            MostraStatus(txtPorta.Text, "(btnRestartar_Click)- Evento OnGSMReady nao ok para a porta especificada")
            Exit Sub
        End If

        ' Same restart that vlib_OnGSMSIM issues when a SIM is inserted.
        Ret = vlib.GSMRestartPort(txtPorta.Text)
        If (Ret <> 0) Then
            MostraRetorno(txtPorta.Text, Ret, "GSMRestartPort")
        End If
    End Sub
    Private Sub btnApagarSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApagarSMS.Click
        Dim Ret As Short
        If (nFlagReady(CShort(txtPorta.Text)) = 0) Then
            MostraStatus(txtPorta.Text, "(btnApagarSMS_Click)- Evento OnGSMReady nao ok para a porta especificada")
            Exit Sub
        End If

        ' Deletes only the message at the index in txtIndiceMgs, where btnApagarTodosSMS_Click
        ' clears them all.
        Ret = vlib.GSMDeleteSMS(txtPorta.Text, txtIndiceMgs.Text)
        If (Ret <> 0) Then
            MostraRetorno(txtPorta.Text, Ret, "GSMDeleteSMS")
        End If
    End Sub

    Private Sub btnApagarTodosSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApagarTodosSMS.Click
        Dim Ret As Short

        If (nFlagReady(CShort(txtPorta.Text)) = 0) Then
            MostraStatus(txtPorta.Text, "(btnApagarTodosSMS_Click) - Evento OnGSMReady nao OK para a porta especificada")
            Exit Sub
        End If

        ' Called with 1 here, while btnListaQtdeSMS_Click calls the same method with 0.
        Ret = vlib.GSMClearAllSMS(txtPorta.Text, 1)

        If (Ret <> 0) Then
            MostraRetorno(txtPorta.Text, Ret, "GSMClearAllSMS")
        End If

    End Sub

    ''' <summary>
    ''' This button and the next two skip the readiness check and report the return code even when
    ''' it is 0. They differ only in the second argument passed to GSMCallControl.
    ''' </summary>
    Private Sub btnColocaEmEspera_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnColocaEmEspera.Click
        Dim Ret As Short

        Ret = vlib.GSMCallControl(txtPorta.Text, 2, 0)
        MostraRetorno(txtPorta.Text, Ret, "GSMCallControl")
    End Sub

    Private Sub btnConferencia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConferencia.Click
        Dim Ret As Short

        Ret = vlib.GSMCallControl(txtPorta.Text, 3, 0)
        MostraRetorno(txtPorta.Text, Ret, "GSMCallControl")
    End Sub

    Private Sub btnDesligaTodas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDesligaTodas.Click
        Dim Ret As Short

        Ret = vlib.GSMCallControl(txtPorta.Text, 1, 0)
        MostraRetorno(txtPorta.Text, Ret, "GSMCallControl")
    End Sub

    ''' <summary>
    ''' Calls GSMClearAllSMS with 0 for every port. Unlike btnCriaThread_Click, a failing port is
    ''' reported and the loop moves on to the next one.
    ''' </summary>
    Private Sub btnListaQtdeSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnListaQtdeSMS.Click
        Dim I, nRet As Short
        Dim nMaximo As Short

        nMaximo = vlib.GetPortsCount()

        For I = 1 To nMaximo
            nRet = vlib.GSMClearAllSMS(I, 0)
            'Trata os eventos: - GSM_MEMORY
            If (nRet <> 0) Then
                MostraRetorno(I, nRet, "GSMClearAllSMS")
            End If
        Next

    End Sub

    ''' <summary>
    ''' CheckedChanged also fires when a radio button is unchecked. The Checked test makes only the
    ''' newly selected option write nRestricao.
    ''' </summary>
    Private Sub optSim_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSim.CheckedChanged
        If (optSim.Checked = True) Then
            nRestricao = 1
        End If
    End Sub

    Private Sub optNao_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optNao.CheckedChanged
        If (optNao.Checked = True) Then
            nRestricao = 0
        End If
    End Sub

    Private Sub optIgnora_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optIgnora.CheckedChanged
        If (optIgnora.Checked = True) Then
            nRestricao = 2
        End If
    End Sub

    ''' <summary>
    ''' The buffer is freed on both exit paths, including the early return when the port is not
    ''' ready.
    ''' </summary>
    Private Sub btnListaSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnListaSMS.Click
        Dim Ret As Short
        Dim strList As String = " "
        Dim pList As IntPtr

        pList = Marshal.AllocHGlobal(300)
        ' GSMListSMS não escreve no buffer: a lista vem no OnGSMReturnOK
        Marshal.WriteByte(pList, 0)

        If (nFlagReady(CShort(txtPorta.Text)) = 0) Then
            MostraStatus(txtPorta.Text, "(btnListaSMS_Click) - Evento OnGSMReady nao OK para a porta especificada")
            Marshal.FreeHGlobal(pList)
            Exit Sub
        End If

        Ret = vlib.GSMListSMS(txtPorta.Text, 4) 'Lista Indices de SMS armazenados na placa

        strList = Marshal.PtrToStringAnsi(pList)

        If (Ret <> 0) Then
            MostraRetorno(txtPorta.Text, Ret, "GSMListSMS")
        End If

        MostraStatus(txtPorta.Text, "GSMListSMS - " & strList)

        Marshal.FreeHGlobal(pList)
    End Sub

End Class
