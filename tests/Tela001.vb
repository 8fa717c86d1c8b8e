' Testes da tela GSM, 001_VB0404GSM: cada teste passa pelo Form1 que o programa cria (a instância
' padrão) e joga a linha pelo substituto da placa, uma placa GSM de 4 portas.
Public Class Tela001
    Inherits TelaDeTeste

    ''' <summary>
    ''' The base class takes the name of the log control from this override; memLog is also the box
    ''' that Log_LimpaEFiltraPelaPorta reads directly and expects empty after the clear button.
    ''' </summary>
    Protected Overrides ReadOnly Property NomeDoLog() As String
        Get
            Return "memLog"
        End Get
    End Property

    Private Sub Abre()
        ' The form is handed over as a function, not read here, because the default Form1 instance
        ' is per thread and so has to be read on the screen thread; 4004:4:4 is the same layout
        ' the Programas test gives VB0404GSM.exe.
        AbreTela("4004:4:4", Function() VB0404GSM.My.MyProject.Forms.Form1)
    End Sub

    ''' <summary>
    ''' Abre a tela e inicia a biblioteca; com bProntas, cria as threads GSM e espera as 4 portas
    ''' ficarem prontas.
    ''' </summary>
    Private Sub Prepara(Optional ByVal bProntas As Boolean = True)
        Abre()
        Clique("btnIniciaVoicerlib")
        If bProntas Then
            Clique("btnCriaThread")
            ' The line for port 4 is taken as the sign that all four ports have had their
            ' OnGSMReady.
            Assert.True(EsperaLog("(Porta 4) - (OnGSMReady) - Porta OK"))
        End If
    End Sub

    <Fact>
    Public Sub Abre_MostraAsVersoesEOArquivoNaPastaDoPrograma()
        Abre()

        Assert.Contains("(OnFormLoad) - Versao Lib DLL:DLL 1.0 (substituto)", Log())
        Assert.Contains("(OnFormLoad) - Versao Lib OCX:OCX 1.0 (substituto)", Log())
        ' The expected path joins teste.wav straight onto the base directory, with no separator
        ' added, so it holds only because AcertaPastaBase in Tela has already given the base
        ' directory its trailing separator.
        Assert.Equal(AppDomain.CurrentDomain.BaseDirectory & "teste.wav", NaTela(Function() C("txtArquivo").Text))
    End Sub

    <Fact>
    Public Sub IniciaEFinaliza_RetornoNoLogEOFechamentoFinaliza()
        Abre()

        ' The second click on the start button must be refused as already initialised; that is the
        ' middle entry in the pattern checked below.
        Clique("btnIniciaVoicerlib", "btnIniciaVoicerlib")
        Assert.True(vlib.DriverEnabled)
        Clique("btnFinalizaVoicerlib")
        Assert.False(vlib.DriverEnabled)
        Clique("btnIniciaVoicerlib")
        ' Closing the form while the library is running must shut it down by itself, which the
        ' next assertion and the third log entry both check.
        NaTela(Sub() tela.Close())

        Assert.False(vlib.DriverEnabled)
        ' The pattern fixes the order of the three entries; each \s+<.+> skips the line break and
        ' the timestamp prefix of the next entry.
        Assert.Matches("> - VoicerLib ok - Sucesso\s+<.+> - VoicerLib ok - Biblioteca já inicializada\s+<.+> - ShutdownVoicerLib - Sucesso", Log())
    End Sub

    <Fact>
    Public Sub CriaEDestroiThread_PreparaAsPortasQueServemDepoisDoOnGSMReady()
        ' Without bProntas the threads are not created, so no port has had OnGSMReady yet.
        Prepara(False)

        ' Discar antes do OnGSMReady: recusado
        Clique("btnCriaThread", "btnDiscar")
        Assert.Contains("(Porta 1) -  (btnDiscar_Click) - Evento OnGSMReady nao OK", Log())
        Assert.True(EsperaLog("(Porta 4) - (OnGSMReady) - Porta OK"))
        NaTela(Sub()
                   For nPorta As Integer = 1 To 4
                       ' An empty string means the call was made with no recorded arguments; a
                       ' call never made gives Nothing, as the refused SMS test asserts.
                       Assert.Equal("", vlib.Ajuste("CreateGSMThread", nPorta))
                       Assert.Equal("cp_default.cfg", vlib.Ajuste("CreateCallProgress", nPorta))
                       Assert.Equal("0", vlib.Ajuste("SetRecordFormat", nPorta))
                       Assert.Equal("0", vlib.Ajuste("SetPlayFormat", nPorta))
                   Next
                   C("btnDestroiThread").PerformClick()
                   For nPorta As Integer = 1 To 4
                       Assert.Equal("", vlib.Ajuste("DestroyCallProgress", nPorta))
                       Assert.Equal("", vlib.Ajuste("DestroyGSMThread", nPorta))
                   Next
                   ' Buffers liberados: criar de novo passa
                   C("btnCriaThread").PerformClick()
               End Sub)
        Assert.Contains("(Porta 4) - DestroyGSMThread - Sucesso", Log())
        ' Neither create nor destroy may touch the input buffer in this program.
        Assert.DoesNotContain("EnableInputBuffer", Log())
    End Sub

    <Fact>
    Public Sub Chamadas_DiscaAtendeDesligaELogaOsEventos()
        Prepara()

        NaTela(Sub()
                   C("txtNumero").Text = "5551234"
                   C("btnDiscar").PerformClick()
                   ' The dialled number comes first, followed by the two other arguments the
                   ' button always passes.
                   Assert.Equal("5551234, 100, 1", vlib.Ajuste("Dial", 1))
               End Sub)
        ' The call progress is switched on later, off the click, so the test polls for it instead
        ' of asserting at once.
        Assert.True(Espera(Function() vlib.Ajuste("EnableCallProgress", 1) = "1"))
        NaTela(Sub()
                   C("btnAtender").PerformClick()
                   C("btnDesligar").PerformClick()
                   Assert.Equal("100", vlib.Ajuste("PickUp", 1))
                   Assert.Equal("", vlib.Ajuste("HangUp", 1))
                   Assert.Equal("", vlib.Ajuste("DisableCallProgress", 1))
                   vlib.Simula(New _DvoicerlibEvents_OnCallingEvent(1))
                   vlib.Simula(New _DvoicerlibEvents_OnAnswerDetectedEvent(1, 1))
                   vlib.Simula(New _DvoicerlibEvents_OnBusyDetectedEvent(1))
                   vlib.Simula(New _DvoicerlibEvents_OnRingDetectedEvent(2))
                   vlib.Simula(New _DvoicerlibEvents_OnCallerIDEvent(2, "5559876"))
                   vlib.Simula(New _DvoicerlibEvents_OnGSMOtherCallEvent(2))
               End Sub)

        ' Only the event simulated last is waited for; the earlier lines, from events queued
        ' before it, are then expected to be in the log already.
        Assert.True(EsperaLog("(Porta 2) - (OnGSMOtherCall) - CallerID ->>5559876"))
        For Each sLinha As String In {"(Porta 1) - (OnAfterDial) - Discou com sucesso", "(Porta 1) - (OnCalling) - Chamando...",
                                      "(Porta 1) - (vlib_OnAnswerDetected) - Atendeu", "(Porta 1) - (vlib_OnBusyDetected) - Ocupado",
                                      "(Porta 2) - (OnRingDetected)...", "(Porta 2) - (OnCallerID) ID: 5559876"}
            Assert.Contains(sLinha, Log())
        Next
    End Sub

    <Fact>
    Public Sub EnviarSMS_JuntaAsLinhasEReligaOBotaoNoOnGSMSMSSent()
        Prepara()

        NaTela(Sub()
                   C("txtNumero").Text = "5551234"
                   C("memMensagem").Lines = {"ab", "cd"}
                   C("btnEnviarSMS").PerformClick()
                   Assert.False(C("btnEnviarSMS").Enabled)
                   ' The two lines are joined with no separator between them: ab and cd give abcd.
                   Assert.Equal("5551234, abcd", vlib.Ajuste("GSMSendSMS", 1))
               End Sub)

        ' The button stays disabled after sending and comes back only when the OnGSMSMSSent event
        ' arrives.
        Assert.True(Espera(Function() C("btnEnviarSMS").Enabled))
        Assert.True(EsperaLog("(Porta 1) - (OnGSMSMSConfirmation)SMS entregue a 5551234"))
    End Sub

    <Theory>
    <InlineData("", "oi", "Insira um numero")>
    <InlineData("5551234", "", "Insira uma mensagem")>
    Public Sub EnviarSMS_SemNumeroOuSemTextoRecusa(ByVal sNumero As String, ByVal sTexto As String, ByVal sAviso As String)
        Prepara()

        NaTela(Sub()
                   C("txtNumero").Text = sNumero
                   C("memMensagem").Text = sTexto
                   C("btnEnviarSMS").PerformClick()
                   Assert.True(C("btnEnviarSMS").Enabled)
                   ' Nothing means the send was never called, not that it was called with empty
                   ' text.
                   Assert.Null(vlib.Ajuste("GSMSendSMS", 1))
               End Sub)
        Assert.Contains("(Porta 1) - (btnEnviarSMS_Click) - " & sAviso, Log())
    End Sub

    <Fact>
    Public Sub SMSGuardados_LeListaApagaEContaEmTodasAsPortas()
        Prepara()
        ' Um SMS de 160 caracteres volta inteiro
        Dim sPrimeiro As String = "primeiro " & New String("x"c, 151)

        NaTela(Sub()
                   vlib.SimulaSMS(1, sPrimeiro)
                   vlib.SimulaSMS(1, "segundo")
                   vlib.SimulaSMS(1, "terceiro")
                   C("btnListaSMS").PerformClick()
               End Sub)
        ' The three stored messages come back as indexes 1, 2 and 3, in the order they were
        ' stored.
        Assert.True(EsperaLog("(Porta 1) - (OnGSMReturnOK) - GSMGetIndexListSMS1,2,3"))
        ' A lista vem no OnGSMReturnOK; o botão não tem lista para mostrar
        Assert.Contains("(Porta 1) - GSMListSMS - " & vbNewLine, Log())
        ' Reading index 1 must return the whole 160-character text: 9 characters of "primeiro "
        ' plus 151 x.
        Clique("btnLerSMS")
        Assert.True(EsperaLog("(Porta 1) - (OnGSMSMSReceived) - GSMSMS - " & sPrimeiro & vbNewLine))

        NaTela(Sub()
                   ' O índice 1 já foi lido e apagado
                   C("btnLerSMS").PerformClick()
                   ' Deleting index 2 records just the index as its argument.
                   C("txtIndiceMgs").Text = "2"
                   C("btnApagarSMS").PerformClick()
                   Assert.Equal("2", vlib.Ajuste("GSMDeleteSMS", 1))
                   C("btnApagarTodosSMS").PerformClick()
                   C("btnListaQtdeSMS").PerformClick()
               End Sub)
        ' After delete-all, every port reports 0 of 30; port 4 is waited for, and port 1 is then
        ' checked in the log.
        Assert.True(EsperaLog("(Porta 4) - (OnGSMMemory) - 0/30"))
        Assert.Contains("(Porta 1) - GSMReadAndDeleteSMS - Não há SMS nesse índice", Log())
        Assert.Contains("(Porta 1) - (OnGSMMemory) - 0/30", Log())

        Linha(New _DvoicerlibEvents_OnGSMMemoryFullEvent(1))
        ' The full-memory event opens a modal message box; RespondeCaixa answers it with OK and
        ' returns its text.
        Assert.Equal("(OnGSMMemoryFull) - Porta 1 com memoria cheia", RespondeCaixa())
    End Sub

    <Fact>
    Public Sub Sinal_PoeOsDBmNaCaixaPeloBotaoEPeloOnGSMErrorEOnGSMTimeout()
        Prepara()

        ' -113 + 2 x valor
        For Each caso As Object() In {New Object() {1, 15, Nothing, "-83"},
                                      New Object() {2, 0, New _DvoicerlibEvents_OnGSMErrorEvent(2, 3), "-113"},
                                      New Object() {3, 31, New _DvoicerlibEvents_OnGSMTimeoutEvent(3, 4), "-51"}}
            ' Case 1 sets port 1 to 15 and clicks the button, giving -113 + 30 = -83; cases 2 and
            ' 3 reach the box through the error and timeout events, with 0 giving -113 and 31
            ' giving -51.
            NaTela(Sub()
                       vlib.SimulaSinal(caso(0), caso(1))
                       If caso(2) Is Nothing Then C("btnSignal").PerformClick() Else vlib.Simula(caso(2))
                   End Sub)
            ' The box is filled when the answer event arrives, so the test polls for it.
            Assert.True(Espera(Function() C("txtSignal").Text = caso(3)))
        Next
        Assert.Contains("(Porta 2) - (OnGSMError) - State 3", Log())
        Assert.Contains("(Porta 3) - (OnGSMTimeout) - State 4", Log())

        ' A biblioteca finalizada antes da resposta: o erro vai ao log e a caixa fica como estava
        Clique("btnSignal", "btnFinalizaVoicerlib")
        Assert.True(EsperaLog("(Porta 1) - (OnGSMSignalQuality) - Biblioteca não inicializada"))
        ' -51 is what the last case left, and the failed reply must leave it unchanged.
        Assert.Equal("-51", NaTela(Function() C("txtSignal").Text))
    End Sub

    <Fact>
    Public Sub RestricaoDeBINA_ConfiguraComAOpcaoMarcada()
        Prepara()

        For Each caso As String() In {New String() {"optSim", "1, 1"}, New String() {"optNao", "1, 0"}, New String() {"optIgnora", "1, 2"}}
            NaTela(Sub()
                       C(caso(0)).Checked = True
                       C("btnConfigurar").PerformClick()
                       ' The second argument follows the option: Sim 1, Nao 0, Ignora 2; each
                       ' configure also disables and then re-enables the GSM thread.
                       Assert.Equal(caso(1), vlib.Ajuste("ConfigGSMThread", 1))
                       Assert.Equal("", vlib.Ajuste("DisableGSMThread", 1))
                       Assert.Equal("", vlib.Ajuste("EnableGSMThread", 1))
                   End Sub)
        Next
    End Sub

    <Fact>
    Public Sub GravaParaEReproduzOArquivo_EventosPeloStatus()
        Prepara()

        Clique("btnIniciaGravacao")
        Assert.True(EsperaLog("(Porta 1) - (OnRecording) - Gravando..."))
        ' After these clicks both stops must be logged as caused by the StopPlayFile and
        ' StopRecordFile methods.
        Clique("btnParaGravacao", "btnReproduzArquivo", "btnDesligar")
        Assert.True(EsperaLog("(Porta 1) - (OnPlayStop) - A mensagem foi interrompida pela chamada do metodo StopPlayFile"))
        Assert.Contains("(Porta 1) - (OnRecordStop) - A mensagem foi interrompida pela chamada do metodo StopRecordFile", Log())

        NaTela(Sub()
                   ' Status 0 from the board gives the messages for a completed play and a
                   ' successful record stop.
                   vlib.Simula(New _DvoicerlibEvents_OnRecordStopEvent(1, 0))
                   vlib.Simula(New _DvoicerlibEvents_OnPlayStopEvent(1, 0))
               End Sub)
        Assert.True(EsperaLog("(Porta 1) - (OnPlayStop) - A mensagem foi falada por completo"))
        Assert.Contains("(Porta 1) - (OnRecordStop) - A mensagem foi interrompida com sucesso", Log())
    End Sub

    <Fact>
    Public Sub Restartar_EOSIMPostoReiniciamAPorta()
        Prepara()

        ' The log is cleared first, so the OnGSMReady waited for next can only come from the
        ' restart and not from Prepara.
        Clique("btnLimpaLog", "btnRestartar")
        Assert.True(EsperaLog("(Porta 1) - (OnGSMReady) - Porta OK"))

        NaTela(Sub()
                   C("btnLimpaLog").PerformClick()
                   ' SIM removed on port 2 (0) and inserted on port 3 (1); only the insertion may
                   ' be followed by OnGSMReady.
                   vlib.Simula(New _DvoicerlibEvents_OnGSMSIMEvent(2, 0))
                   vlib.Simula(New _DvoicerlibEvents_OnGSMSIMEvent(3, 1))
               End Sub)
        Assert.True(EsperaLog("(Porta 3) - (OnGSMReady) - Porta OK"))
        Assert.Contains("(Porta 2) - (OnGSMSIM) - Retirou SIM Card", Log())
        Assert.Contains("(Porta 3) - (OnGSMSIM) - Inseriu SIM Card", Log())
        Assert.DoesNotContain("(Porta 2) - (OnGSMReady)", Log())
    End Sub

    <Fact>
    Public Sub ControleDeChamadas_AtuaSemOOnGSMReady()
        Prepara(False)

        ' Call control works without OnGSMReady; hold sends 2, conference 3 and drop-all 1, each
        ' with 0 as the second argument.
        For Each caso As String() In {New String() {"btnColocaEmEspera", "2, 0"}, New String() {"btnConferencia", "3, 0"}, New String() {"btnDesligaTodas", "1, 0"}}
            NaTela(Sub()
                       C(caso(0)).PerformClick()
                       Assert.Equal(caso(1), vlib.Ajuste("GSMCallControl", 1))
                   End Sub)
        Next
        Assert.Contains("(Porta 1) - GSMCallControl - Sucesso", Log())
    End Sub

    <Fact>
    Public Sub Log_LimpaEFiltraPelaPorta()
        Prepara()

        NaTela(Sub()
                   C("btnLimpaLog").PerformClick()
                   Assert.Equal("", C("memLog").Text)
                   C("txtPortaFiltro").Text = "2"
                   ' With the filter set to port 2, the already-initialised line carries no port
                   ' and is kept out of the log.
                   C("btnIniciaVoicerlib").PerformClick()
                   C("btnListaQtdeSMS").PerformClick()
                   vlib.Simula(New _DvoicerlibEvents_OnRingDetectedEvent(2))
               End Sub)
        Assert.True(EsperaLog("(OnRingDetected)"))
        ' The anchored pattern requires the whole log to hold just the two port-2 lines; the
        ' memory counts for ports 1, 3 and 4 are filtered out.
        Assert.Matches("^<[^>]+> - \(Porta 2\) - \(OnGSMMemory\) - 0/30\s+<[^>]+> - \(Porta 2\) - \(OnRingDetected\)\.\.\.\s*$", Log())

        NaTela(Sub()
                   C("txtPortaFiltro").Text = ""
                   C("btnIniciaVoicerlib").PerformClick()
               End Sub)
        ' With the filter empty again, the line without a port reaches the log.
        Assert.Matches("\n<[^>]+> - VoicerLib ok - Biblioteca já inicializada\s*$", Log())
    End Sub

    <Fact>
    Public Sub LeiaMe_PedeOLeiaMeDaPastaDoPrograma()
        Abre()
        Assert.Contains("Cria Thread GSM", IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "LeiaMe.txt")))

        ' O Mono não abre um documento por Process.Start: o arquivo existe, mas não é executável, e
        ' ele responde "acesso negado" (5); um arquivo que não existisse daria 2.
        Dim erro As Exception = Assert.ThrowsAny(Of Exception)(Sub() Clique("btnLeiaMe"))
        ' GetBaseException reaches the innermost exception, whatever wrapping the click path adds
        ' around it.
        Assert.Equal(5, CType(erro.GetBaseException(), ComponentModel.Win32Exception).NativeErrorCode)
    End Sub

    <Fact>
    Public Sub PortaNaoPronta_CadaBotaoRecusaComUmaLinhaNoLog()
        Prepara()
        ' Status 0 marks port 1 as not ready, and every button on the list must then refuse.
        Linha(New _DvoicerlibEvents_OnGSMReadyEvent(1, 0))
        Assert.True(EsperaLog("(Porta 1) - (OnGSMReady) - Porta nao OK"))

        For Each sBotao As String In {"btnDiscar", "btnAtender", "btnDesligar", "btnEnviarSMS", "btnLerSMS", "btnListaSMS", "btnApagarSMS",
                                      "btnApagarTodosSMS", "btnSignal", "btnConfigurar", "btnIniciaGravacao", "btnParaGravacao",
                                      "btnReproduzArquivo", "btnRestartar"}
            ' The log is cleared before each button, so the anchored pattern matches a single
            ' line; it is case-insensitive and allows extra spaces and a missing space before the
            ' dash, because the buttons word the refusal slightly differently.
            Clique("btnLimpaLog", sBotao)
            Assert.Matches("(?i)^<[^>]+> - \(Porta 1\) - +\(" & sBotao & "_Click\) ?- Evento OnGSMReady nao ok para a porta especificada\s*$", Log())
        Next
    End Sub
End Class
