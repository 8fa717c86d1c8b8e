' Testes da tela VB0408, 003_WAVlib0408: um teste por tarefa e as regras em que elas se apoiam,
' pelo Form1 do programa e pelo lado da linha do substituto da placa: uma placa 16904 de 8 portas.
' A tela começa com a monitoração de áudio marcada.
Public Class Tela003
    Inherits TelaAnalogica

    ''' <summary>
    ''' Gives the program's default Form1 instance. AbreTela calls it on the UI thread, so every
    ''' test here drives that default instance rather than a form built by the test.
    ''' </summary>
    Protected Overrides Function Form1() As Form
        Return WAVlib0408.My.MyProject.Forms.Form1
    End Function

    Protected Overrides ReadOnly Property PlacasPadrao() As String
        Get
            ' Abre uses this when a test passes no board list. The entry is the single 8-port
            ' 16904 board, which is why the startup and shutdown checks below read port 8 as the
            ' last port.
            Return "16904:8:3"
        End Get
    End Property

    ''' <summary>
    ''' Grava na porta em uso, monitorada como a tela abre, até parar.
    ''' </summary>
    Private Function Grava() As String
        ' GetTempFileName already creates the file, so the path exists before recording starts.
        ' Every caller deletes the returned file at the end of its test.
        Dim sArquivo As String = IO.Path.GetTempFileName()
        ' The path and the click go in one UI call, so the record handler reads the path just set.
        ' The wait below passes only once the handler has logged that exact path.
        NaTela(Sub()
                   C("txtArquivoDeAudio").Text = sArquivo
                   C("btnGravar").PerformClick()
               End Sub)
        Assert.True(EsperaLog("(OnRecordStart) -> Gravando no Arquivo " & sArquivo))
        Return sArquivo
    End Function

    ''' <summary>
    ''' O buffer de entrada da porta no substituto está ligado?
    ''' </summary>
    Private Function BufferLigado(ByVal nPorta As Integer) As Boolean
        ' Reads the `portas` list inside vlib through Membro and returns the `BufferEntrada` flag
        ' of one entry. The list starts at 0 while ports start at 1, so port 2 reads element 1.
        Return NaTela(Function() CBool(Membro(CType(Membro(vlib, "portas"), IList)(nPorta - 1), "BufferEntrada")))
    End Function

    <Fact>
    Public Sub Abertura_TelaParadaEVersoes()
        ' The driver is left stopped, so only Inicia Driver is enabled and the general commands
        ' stay off. The two version lines show that loading alone logs them, before any driver
        ' start.
        Abre(bInicia:=False)

        NaTela(Sub()
                   Assert.True(CBool(C("btnIniciaDriver").Enabled))
                   Assert.False(CBool(C("btnFinalizaDriver").Enabled))
                   Assert.False(CBool(C("gpbComandosGerais").Enabled))
               End Sub)
        Assert.Contains("(OnFormLoad) - Versao Lib DLL:DLL ", Log())
        Assert.Contains("(OnFormLoad) - Versao Lib OCX:OCX ", Log())
    End Sub

    <Fact>
    Public Sub Driver_IniciaConfiguraPortasMostraVersaoEFinaliza()
        Abre()

        Assert.Contains("Inicializacao da Voicerlib  - Sucesso", Log())
        NaTela(Sub()
                   ' Port 8 is the last port of the default board, so these values show that
                   ' startup setup reached the end of the port range. AudioMonitor is read on port
                   ' 1 and is 1 because the screen opens with monitoring checked.
                   Assert.Equal("False, 0, 0, True, True, 0, 5000, 20, C", vlib.Ajuste("IdleSettings", 8))
                   Assert.Equal("", vlib.Ajuste("IdleStart", 8))
                   Assert.Equal("cp_default.cfg", vlib.Ajuste("CreateCallProgress", 8))
                   Assert.Equal("4, 0", vlib.Ajuste("SetDetectionType4", 8))
                   Assert.Equal("1, 1", vlib.Ajuste("SetDetectionType1", 8))
                   Assert.Equal("-30", vlib.Ajuste("SetSilenceThreshold", 8))
                   Assert.Equal("5, 425, 0", vlib.Ajuste("SetCardDetections5", 1))
                   Assert.Equal("1", vlib.Ajuste("AudioMonitor", 1))
                   Assert.True(CBool(C("gpbDetAtendimento").Enabled))
               End Sub)

        ' The firmware version is logged for port 1, the port in use when the screen opens.
        Clique("btnMostraVersao")
        Assert.Contains("(Porta 1) - Placa 1 Versão Firmware: 100H", Log())

        ' Besides turning the driver off, finalizing hangs up and destroys call progress up to
        ' port 8, and sends 0 to port 1's monitor.
        Clique("btnFinalizaDriver")
        Assert.Contains("Voicerlib finalizada com sucesso!", Log())
        NaTela(Sub()
                   Assert.False(vlib.DriverEnabled)
                   Assert.Equal("", vlib.Ajuste("HangUp", 8))
                   Assert.Equal("", vlib.Ajuste("DestroyCallProgress", 8))
                   Assert.Equal("0", vlib.Ajuste("AudioMonitor", 1))
               End Sub)
    End Sub

    <Fact>
    Public Sub Canal_MonitoracaoVaiParaONovo()
        Abre()

        ' Changing the channel box moves monitoring. The old port 1 gets 0, the new port 3 gets 1,
        ' and nPortaEmUso follows the box value.
        Canal(3)

        Assert.Equal("0", Ajuste("AudioMonitor", 1))
        Assert.Equal("1", Ajuste("AudioMonitor", 3))
        Assert.Equal(3, NaTela(Function() CInt(C("nPortaEmUso"))))
    End Sub

    <Fact>
    Public Sub Linha_AtendeFlashDiscaEDesliga()
        Abre()
        NaTela(Sub() C("txtNumero").Text = "1234")

        ' The three buttons are clicked in this order inside one UI call. The flash log line is
        ' only read after waiting for the dial line, which comes from the button clicked last.
        Clique("btnAtende", "btnFlash", "btnDiscar")
        Assert.Equal("0", Ajuste("PickUp", 1))
        Assert.Equal("1", Ajuste("EnableCallProgress", 1))
        Assert.Equal("150, 0", Ajuste("Flash", 1))
        Assert.Equal("1234, 0, 1", Ajuste("Dial", 1))
        Assert.True(EsperaLog("(Porta 1) - (OnAfterDial) -> Supervisão de atendimento habilitada com sucesso!"))
        Assert.Contains("(Porta 1) - (OnAfterFlash) -> Terminou de Executar Flash", Log())

        Clique("btnDesliga")
        Assert.Equal("", Ajuste("HangUp", 1))
        Assert.Contains("(Porta 1) - Desligou com sucesso!", Log())
    End Sub

    <Fact>
    Public Sub Digitos_ColetaAteOTerminadorELimpa()
        Abre()

        Clique("btnGetDigits")
        ' Each character becomes one OnDigitDetected event carrying its character code, so '1',
        ' '2' and '#' arrive as 49, 50 and 35. The '#' ends collection, and the digits read back
        ' afterwards must be empty.
        Digitos(1, "12#")

        Assert.True(EsperaLog("(Porta 1) - (OnDigitsReceived) -> Recebeu digito finalizador: 12#"))
        Assert.Contains("(Porta 1) - (OnDigitDetected) -> Recebeu Digito 2", Log())
        Assert.Equal("", NaTela(Function() vlib.ReadDigits(1)))
    End Sub

    <Fact>
    Public Sub Audio_FormatoReproduzEGrava()
        Dim sTocar As String = IO.Path.GetTempFileName()
        Abre()
        NaTela(Sub()
                   ' Index 3 of the format box must reach both playback and recording as format 4,
                   ' which the SetPlayFormat and SetRecordFormat checks confirm.
                   C("cbFormatoAudio").SelectedIndex = 3
                   C("txtArquivoDeAudio").Text = sTocar
               End Sub)

        Clique("btnFalar")
        Assert.True(EsperaLog("(Porta 1) - (OnPlayStart) -> Iniciando Playback"))
        Clique("btnPararReproducao")
        Assert.True(EsperaLog("(OnPlayStop) -> Mensagem Interrompida Manualmente"))
        Assert.Equal("4", Ajuste("SetPlayFormat", 1))

        ' Recording on port 1 goes through Grava. The file it returns is deleted at the end
        ' together with the playback file.
        Dim sGravar As String = Grava()
        Assert.True(EsperaLog("(Porta 1) - (OnRecording) -> Gravando 1 segundos"))
        Assert.Equal("4", Ajuste("SetRecordFormat", 1))
        Assert.Equal("4", Ajuste("SetRecordGain", 1))
        Clique("btnPararGravacao")
        Assert.True(EsperaLog("(OnRecordStop) -> Gravação Interrompida"))
        IO.File.Delete(sTocar)
        IO.File.Delete(sGravar)
    End Sub

    <Fact>
    Public Sub Fala_OTextoNosCincoModosOuAvisa()
        Abre()

        FalaNosCincoModos()

        ' FalaNosCincoModos runs with the text the screen opens with. Once the box is emptied, a
        ' speak button only logs a warning.
        NaTela(Sub() C("txtReproduzir").Text = "")
        Clique("btnFalaDinheiro")
        Assert.Contains("(Porta 1) - ATENÇÃO: Você não informou nada a ser reproduzido", Log())
    End Sub

    <Fact>
    Public Sub Ajustes_PulsoLimiarGanhoTwistFSKStockSigsEMonitoracao()
        Abre()

        ' AjustaPulsoLimiarGanho is shared with the other analog screen, which passes its own
        ' sensitivity box name. After it, Aplicar must send twist 9, 15, and clicking the FSK box
        ' enables detection up to port 8 as 1, 0.
        AjustaPulsoLimiarGanho("txtSensPulso")
        NaTela(Sub()
                   C("btnAplicar").PerformClick()
                   Assert.Equal("9, 15", vlib.Ajuste("SetTwist", 1))
                   Clica(C("chkHabilitaFSK"))
                   Assert.Equal("1, 0", vlib.Ajuste("EnableFSKDetection", 8))
                   C("txtCaminhoStockSigs").Text = "sigs"
                   Clica(C("txtCaminhoStockSigs"))
                   Assert.Equal("sigs", vlib.StockSigPath)

                   ' The monitoring box starts checked, so two clicks send 0 and then 1 to port 1.
                   Clica(C("ckMonitorarAudio"))
                   Assert.Equal("0", vlib.Ajuste("AudioMonitor", 1))
                   Clica(C("ckMonitorarAudio"))
                   Assert.Equal("1", vlib.Ajuste("AudioMonitor", 1))
               End Sub)
    End Sub

    <Fact>
    Public Sub Eventos_DaLinhaNoLog()
        Abre()
        ' SimulaNome makes port 2's caller ID carry the name Maria, which the OnCallerID log line
        ' must show after the number.
        NaTela(Sub() vlib.SimulaNome(2, "Maria"))

        Linha(New _DvoicerlibEvents_OnCallerIDEvent(2, "1133334444"))
        Linha(New _DvoicerlibEvents_OnAnswerDetectedEvent(2, 1))
        Linha(New _DvoicerlibEvents_OnBusyDetectedEvent(3))
        Linha(New _DvoicerlibEvents_OnCallingEvent(3))
        Linha(New _DvoicerlibEvents_OnDialToneDetectedEvent(4))
        Linha(New _DvoicerlibEvents_OnErrorDetectedEvent(1, 1108))
        Linha(New _DvoicerlibEvents_OnFaxDetectedEvent(5))
        Linha(New _DvoicerlibEvents_OnLineReadyEvent(6))
        ' Audio signal 254 arrives while chkMostraEvAudio is still off, so it must not be logged;
        ' the final check that FE is missing covers it.
        Linha(New _DvoicerlibEvents_OnAudioSignalDetectedEvent(6, 254))
        Linha(New _DvoicerlibEvents_OnLineOffEvent(6))
        ' Waiting for the OnLineOff line, the event sent last, makes sure the earlier events were
        ' handled before the audio box is checked.
        Assert.True(EsperaLog("(Porta 6) - (OnLineOff) -> Desligou o Fone (Aparelho)"))
        NaTela(Sub() C("chkMostraEvAudio").Checked = True)
        ' With the box checked, 255 is logged in hexadecimal as FF.
        Linha(New _DvoicerlibEvents_OnAudioSignalDetectedEvent(6, 255))

        Assert.True(EsperaLog("(Porta 6) - (OnAudioSignalDetected) -> Audio - FF"))
        ' All the remaining checks read one log snapshot, taken after the last awaited line.
        Dim sLog As String = Log()
        Assert.Contains("(Porta 2) - (OnCallerID) -> CallerID: 1133334444 - Nome:Maria", sLog)
        Assert.Contains("(Porta 2) - (OnAnswerDetected) -> Detectou Atendimento por TIMEOUT", sLog)
        Assert.Contains("(Porta 3) - (OnBusyDetected) -> Sinal de Ocupado", sLog)
        Assert.Contains("(Porta 3) - (OnCalling) -> Chamando", sLog)
        Assert.Contains("(Porta 4) - (OnDialToneDetected) -> Pronto para Discar", sLog)
        Assert.Contains("(Porta 1) - (OnErrorDetected) -> Erro código:  - Biblioteca já inicializada", sLog)
        Assert.Contains("(Porta 5) - (OnFaxDetected) -> Detectou Fax", sLog)
        Assert.Contains("(Porta 6) - (OnLineReady) -> Pegou o Fone (Aparelho)", sLog)
        Assert.DoesNotContain("Audio - FE", sLog)
    End Sub

    <Fact>
    Public Sub LimpaLogEEscolheArquivo()
        Abre()

        Clique("btnLimpaLog")
        ' Clearing leaves the log completely empty, not just shorter.
        Assert.Equal("", Log())

        ' EscolheArquivo answers the dialog that the button opens and returns the chosen path. The
        ' check waits until the audio file box shows that path.
        Dim sEscolhido As String = EscolheArquivo(C("btnOpenDialogArquivoAudio"), C("OpenFileDialog"))
        Assert.True(Espera(Function() C("txtArquivoDeAudio").Text = sEscolhido))
    End Sub

    <Theory>
    <InlineData("22537:8:3;16904:8:3", 16)>
    <InlineData("16904:8:3;22032:4:2", 8)>
    Public Sub FaixaDeCanais_PelasPortasVB0408(ByVal sPlacas As String, ByVal nUltimo As Integer)
        ' Each row gives a board list and the expected last channel. In the first row, the two
        ' 8-port entries add up to 16. In the second row, only the 16904 entry's 8 ports count, so
        ' the 4-port entry does not extend the range.
        Abre(sPlacas)

        NaTela(Sub()
                   Assert.Equal("Primeiro Canal da Placa VB0408PCI/PCIe = 1", CStr(C("lblCanalInicial").Text))
                   Assert.Equal("Último Canal da Placa VB0408PCI/PCIe = " & nUltimo, CStr(C("lblCanalFinal").Text))
                   Assert.Equal(1, CInt(C("txtCanal").Minimum))
                   Assert.Equal(nUltimo, CInt(C("txtCanal").Maximum))
               End Sub)
    End Sub

    <Fact>
    Public Sub Canal_LevaAGravacaoEMonitoraSoQuandoMarcada()
        Abre()
        ' Recording starts on port 1 with monitoring checked, as the screen opens.
        Dim sArquivo As String = Grava()

        ' Marcada: a gravação da porta 1 para e a monitoração e o buffer vão para a porta 2
        Canal(2)
        ' Leaving port 1 must stop its recording, move the monitor and the input buffer to port 2,
        ' and log no error.
        Assert.True(EsperaLog("(Porta 1) - (OnRecordStop) -> Gravação Interrompida"))
        NaTela(Sub()
                   Assert.False(vlib.IsRecording(1))
                   Assert.Equal("0", vlib.Ajuste("AudioMonitor", 1))
                   Assert.Equal("1", vlib.Ajuste("AudioMonitor", 2))
               End Sub)
        Assert.False(BufferLigado(1))
        Assert.True(BufferLigado(2))
        Assert.DoesNotContain("Erro", Log())

        ' Desmarcada: nada vai para a porta 3
        NaTela(Sub() Clica(C("ckMonitorarAudio")))
        ' With monitoring unchecked, moving to port 3 sends no AudioMonitor at all, so Ajuste
        ' gives Nothing for a setting never sent.
        Canal(3)
        Assert.Null(Ajuste("AudioMonitor", 3))
        IO.File.Delete(sArquivo)
    End Sub

    <Theory>
    <InlineData(1, "2", Nothing)>
    <InlineData(2, "3", "0")>
    <InlineData(5, "3", "1")>
    Public Sub CaixaDeFormato_AjustaReproducaoEGravacao(ByVal nIndice As Integer, ByVal sFormato As String, ByVal sModoGSM As String)
        Abre()

        ' Only the index changes, and the format box itself sends the settings. Index 1 gives
        ' format 2 and no GSM call, index 2 gives format 3 with GSM mode 0, and index 5 gives
        ' format 3 with GSM mode 1.
        NaTela(Sub() C("cbFormatoAudio").SelectedIndex = nIndice)

        Assert.Equal(sFormato, Ajuste("SetPlayFormat", 1))
        Assert.Equal(sFormato, Ajuste("SetRecordFormat", 1))
        Assert.Equal(sModoGSM, Ajuste("SetGSMMode", 0))
    End Sub

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub DeteccaoDeAtendimento_SoComON(ByVal bLigada As Boolean)
        Abre()
        ' OFF is chosen by clicking its radio button; ON is the screen's initial choice, so the
        ' true row clicks nothing.
        If Not bLigada Then Clique("rbOFFDetecAtend")

        Clique("btnDiscar")
        Assert.True(EsperaLog("(Porta 1) - (OnAfterDial) -> Terminou de Discar"))
        Linha(New _DvoicerlibEvents_OnAnswerDetectedEvent(1, 0))
        Assert.True(EsperaLog("(Porta 1) - (OnAnswerDetected) -> Detectou Atendimento por Presença de AUDIO"))

        ' With detection ON, both the enable and the disable calls reach port 1 and read as empty
        ' strings. With OFF, neither is sent, so both read Nothing, although the answer event is
        ' logged in both rows.
        Dim sEsperado As String = If(bLigada, "", Nothing)
        Assert.Equal(sEsperado, Ajuste("EnableAnswerDetection", 1))
        Assert.Equal(sEsperado, Ajuste("DisableAnswerDetection", 1))
    End Sub

    <Fact>
    Public Sub Ring_UmaContagemParaTodasAsPortasZeradaNoDesliga()
        Abre()

        ' Rings on ports 1 and 2 share one counter, so port 2 logs 2 rings. Hanging up resets the
        ' counter, and port 3's next ring logs 1.
        Linha(New _DvoicerlibEvents_OnRingDetectedEvent(1))
        Linha(New _DvoicerlibEvents_OnRingDetectedEvent(2))
        Assert.True(EsperaLog("(Porta 2) - (OnRingDetected) -> 2 Ring(s)"))

        Clique("btnDesliga")
        Linha(New _DvoicerlibEvents_OnRingDetectedEvent(3))
        Assert.True(EsperaLog("(Porta 3) - (OnRingDetected) -> 1 Ring(s)"))
    End Sub

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub FimDaGravacao_MantemOBufferSoMonitorando(ByVal bMonitora As Boolean)
        Abre()
        Dim sArquivo As String = Grava()
        ' Desmarcar durante a gravação não desliga nada
        If Not bMonitora Then NaTela(Sub() Clica(C("ckMonitorarAudio")))

        ' After stopping, the buffer stays on only while the box is still checked. AudioMonitor on
        ' port 1 stays 1 in both rows, since the mid-recording click sent nothing.
        Clique("btnPararGravacao")
        Assert.True(EsperaLog("(OnRecordStop) -> Gravação Interrompida"))

        Assert.Equal(bMonitora, BufferLigado(1))
        Assert.Equal("1", Ajuste("AudioMonitor", 1))
        Assert.DoesNotContain("Erro", Log())
        IO.File.Delete(sArquivo)
    End Sub

    <Fact>
    Public Sub Fechar_RecusadoComODriverRodando()
        Abre()

        ' Closing is refused while the driver runs and is allowed after Finaliza Driver.
        FechaSoComODriverParado()
    End Sub
End Class
