' Testes da tela FXS/FXO, 002_WAVlibDiag0404FXS: um teste por tarefa e as regras em que elas se
' apoiam, pelo Form1 do programa e pelo lado da linha do substituto da placa: portas 1 a 4 FXO
' (22032), 5 a 8 FXS (19480).
Public Class Tela002
    Inherits TelaAnalogica

    ''' <summary>
    ''' Per the file header, the first board holds FXO ports 1 to 4 and the second FXS ports 5 to 8.
    ''' </summary>
    Private Const PLACAS_FX As String = "22032:4:2;19480:4:5"

    Protected Overrides Function Form1() As Form
        ' A function and not a stored value, because the default Form1 instance is per thread.
        Return WAVlibDiag0404FXS.My.MyProject.Forms.Form1
    End Function

    Protected Overrides ReadOnly Property PlacasPadrao() As String
        Get
            ' This is the layout used when Abre is called without one; the theories pass their own
            ' layout instead.
            Return PLACAS_FX
        End Get
    End Property

    <Fact>
    Public Sub Abertura_MostraVersoesDaBiblioteca()
        ' The driver is not started, so only the OnFormLoad version lines can be in the log.
        Abre(bInicia:=False)

        Assert.Contains("(OnFormLoad) - Versao Lib DLL:DLL ", Log())
        Assert.Contains("(OnFormLoad) - Versao Lib OCX:OCX ", Log())
    End Sub

    <Fact>
    Public Sub Driver_IniciaConfiguraPortasMostraVersaoEFinaliza()
        Abre()

        Assert.Contains("> - 2 placa(s) detectada(s)", Log())
        Assert.Contains("(Porta 2) - Info:Placa 2 - tipo 19480 - 4 portas", Log())
        Assert.Contains("(Porta 4) - (4)Interface FXO", Log())
        Assert.Contains("(Porta 5) - (5)Interface FXS", Log())
        NaTela(Sub()
                   Assert.True(vlib.DriverEnabled)
                   ' Port 8 is the last FXS port, so these checks show that the setup reached
                   ' every port of both boards.
                   Assert.Equal("4, 0", vlib.Ajuste("SetDetectionType4", 8))
                   Assert.Equal("1, 1", vlib.Ajuste("SetDetectionType1", 8))
                   Assert.Equal("-30", vlib.Ajuste("SetSilenceThreshold", 8))
                   Assert.Equal("cp_default.cfg", vlib.Ajuste("CreateCallProgress", 8))
                   ' The speak box opens with 1234,56, the text the speaking buttons use by
                   ' default.
                   Assert.Equal("1234,56", C("txtReproduzir").Text)
               End Sub)

        Clique("btnMostraVersao")
        Assert.Contains("(Porta 2) - Placa 2 Versão Firmware: 100H", Log())

        Clique("btnFinalizaDriver")
        Assert.Contains("Placa finalizada com sucesso!", Log())
        NaTela(Sub()
                   Assert.False(vlib.DriverEnabled)
                   ' Stopping the driver hangs up and destroys the call progress on each port down
                   ' to 8, and then enables the start button again.
                   Assert.Equal("", vlib.Ajuste("HangUp", 8))
                   Assert.Equal("", vlib.Ajuste("DestroyCallProgress", 8))
                   Assert.True(CBool(C("btnIniciaDriver").Enabled))
               End Sub)
    End Sub

    <Fact>
    Public Sub Canal_PortaFXOMostraDiscagem()
        Abre()

        Canal(2)

        NaTela(Sub()
                   ' FXO port 2 shows the dialling group and hides configuration and ring start,
                   ' which belong to FXS ports.
                   Assert.True(CBool(C("gpbDiscagem").Visible))
                   Assert.False(CBool(C("gpbConfigurar").Visible))
                   Assert.False(CBool(C("btnIniciaRing").Visible))
                   ' Choosing the channel also sets the port in use on the form.
                   Assert.Equal(2, CInt(C("nPortaEmUso")))
               End Sub)
    End Sub

    <Fact>
    Public Sub Ring_BinaAntesDoRingEDesligaRing()
        Abre()
        Canal(5)

        ' O ring só depois do fim da Bina, no OnAfterDial
        NaTela(Sub()
                   C("btnIniciaRing").PerformClick()
                   ' The ring starts with a caller ID dial on FXS port 5; SetRing is not called
                   ' yet, only after OnAfterDial reports the end of the caller ID.
                   Assert.Equal("A1122223333C, 20, 1", vlib.Ajuste("Dial", 5))
                   Assert.Null(vlib.Ajuste("SetRing", 5))
               End Sub)
        Assert.True(EsperaLog("(Porta 5) - (OnAfterDial) -> Iniciou ring com sucesso!"))
        Assert.Equal("1, 1", Ajuste("SetRing", 5))

        Clique("btnDesligaRing")
        Assert.Equal("0, 1", Ajuste("SetRing", 5))
        Assert.Contains("(Porta 5) - Desligou ring com sucesso!", Log())
    End Sub

    <Fact>
    Public Sub Linha_DiscaAtendeFlashDesligaESetFlash()
        Abre()
        Canal(2)
        NaTela(Sub() C("txtNumero").Text = "1234")

        Clique("btnDiscar", "btnAtende", "btnFlash", "btnDesliga")
        Assert.True(EsperaLog("(Porta 2) - (OnAfterDial) -> Supervisão de linha ALL habilitada com sucesso!"))
        ' FXO port 2 dials with 0 as the second argument, unlike the GSM screen's 100; flash goes
        ' out with 150, 0.
        Assert.Equal("1234, 0, 1", Ajuste("Dial", 2))
        Assert.Equal("1", Ajuste("EnableCallProgress", 2))
        Assert.Equal("0", Ajuste("PickUp", 2))
        Assert.Equal("150, 0", Ajuste("Flash", 2))
        Assert.Equal("", Ajuste("HangUp", 2))

        Canal(5)
        Clique("btnSetFlash")
        ' SetFlash is applied on an FXS port, with 100 and 650 as its two arguments.
        Assert.Equal("100, 650", Ajuste("SetFlash", 5))
    End Sub

    <Fact>
    Public Sub Digitos_ColetaAteOTerminadorELimpa()
        Abre()
        Canal(5)

        Clique("btnGetDigits")
        Digitos(5, "12#")

        Assert.True(EsperaLog("(Porta 5) - (OnDigitsReceived) -> Recebeu digito finalizador: 12#"))
        Assert.Contains("(Porta 5) - (OnDigitDetected) -> Recebeu Digito 1", Log())
        ' The terminator stops the tone on FXS port 5 (MF 0), and the digit buffer is empty after
        ' the digits are shown.
        Assert.Equal("0, 0", Ajuste("GenerateMF", 5))
        Assert.Equal("", NaTela(Function() vlib.ReadDigits(5)))
    End Sub

    <Fact>
    Public Sub Audio_ReproduzParaGravaEPara()
        Dim sTocar As String = IO.Path.GetTempFileName()
        ' The recording goes to a new name, the temporary play file plus .wav, so playing and
        ' recording never share a file.
        Dim sGravar As String = sTocar & ".wav"
        Abre()
        Canal(5)
        NaTela(Sub() C("txtArquivoAudio").Text = sTocar)

        Clique("btnReproduzir")
        Assert.True(EsperaLog("(Porta 5) - (OnPlayStart) -> Iniciando Playback"))
        Clique("btnPararReproducao")
        Assert.True(EsperaLog("(OnPlayStop) -> Mensagem Interrompida Manualmente"))
        Assert.Equal("0", Ajuste("SetPlayFormat", 5))

        NaTela(Sub() C("txtArquivoAudio").Text = sGravar)
        Clique("btnGravar")
        Assert.True(EsperaLog("(OnRecordStart) -> Gravando no Arquivo " & sGravar))
        Assert.True(EsperaLog("(Porta 5) - (OnRecording) -> Gravando 1 segundos"))
        Assert.Equal("0", Ajuste("SetRecordFormat", 5))
        Assert.Equal("4", Ajuste("SetRecordGain", 5))
        Clique("btnPararGravacao")
        Assert.True(EsperaLog("(OnRecordStop) -> Gravação Interrompida"))

        ' O buffer de entrada foi liberado: gravar de novo funciona
        Clique("btnGravar")
        ' Two start messages show that the second recording also began, so stopping freed the
        ' input buffer.
        Assert.Equal(2, Conta("Gravação inicializada com sucesso!"))
        ' Both temporary files are removed only when every assertion above has passed.
        IO.File.Delete(sTocar)
        IO.File.Delete(sGravar)
    End Sub

    <Fact>
    Public Sub Fala_OTextoNosCincoModos()
        Abre()

        FalaNosCincoModos()
    End Sub

    <Fact>
    Public Sub Ajustes_PulsoLimiarGanhoTwistFSKEStockSigs()
        Abre()

        AjustaPulsoLimiarGanho("txtSensibilidadePulso")
        NaTela(Sub()
                   C("btnAplicarTwist").PerformClick()
                   ' Twist goes to port 1 as 9, 15.
                   Assert.Equal("9, 15", vlib.Ajuste("SetTwist", 1))

                   ' FSK só nas portas FXO
                   Clica(C("chkHabilitaFSK"))
                   ' The FSK box switches detection on FXO port 4 and never calls it on FXS port
                   ' 5; a second click turns it off again (0, 0).
                   Assert.Equal("1, 0", vlib.Ajuste("EnableFSKDetection", 4))
                   Assert.Null(vlib.Ajuste("EnableFSKDetection", 5))
                   Clica(C("chkHabilitaFSK"))
                   Assert.Equal("0, 0", vlib.Ajuste("EnableFSKDetection", 4))

                   C("txtCaminhoStockSigs").Text = "sigs"
                   ' The text box has no PerformClick, so its OnClick is called to apply the path.
                   Clica(C("txtCaminhoStockSigs"))
                   Assert.Equal("sigs", vlib.StockSigPath)
               End Sub)
    End Sub

    <Fact>
    Public Sub Eventos_BinaComNomeAudioErroFaxEFlash()
        Abre()
        ' The name is set before the caller ID event, so that event logs it together with the
        ' number.
        NaTela(Sub() vlib.SimulaNome(1, "Maria"))

        Linha(New _DvoicerlibEvents_OnCallerIDEvent(1, "1133334444"))
        ' With the audio box still unchecked, 254 must not be logged (FE); after checking it, 255
        ' appears in hexadecimal as FF.
        Linha(New _DvoicerlibEvents_OnAudioSignalDetectedEvent(1, 254))
        Linha(New _DvoicerlibEvents_OnErrorDetectedEvent(2, 7))
        Linha(New _DvoicerlibEvents_OnFaxDetectedEvent(3))
        Assert.True(EsperaLog("(Porta 3) - (OnFaxDetected) -> Detectou Fax"))
        NaTela(Sub() C("chkMostraEventosAudio").Checked = True)
        Linha(New _DvoicerlibEvents_OnAudioSignalDetectedEvent(1, 255))
        Linha(New _DvoicerlibEvents_OnFlashDetectedEvent(4))

        Assert.True(EsperaLog("(Porta 4) - (OnFlashDetected) -> Detectou Flash"))
        Assert.Contains("(Porta 1) - (OnCallerID) -> CallerID: 1133334444 - Nome:Maria", Log())
        Assert.Contains("(Porta 2) - (OnErrorDetected) -> Erro código: 7", Log())
        Assert.Contains("(OnAudioSignalDetected) -> Audio - FF", Log())
        Assert.DoesNotContain("Audio - FE", Log())
    End Sub

    <Fact>
    Public Sub LimpaLogEEscolheArquivo()
        Abre(bInicia:=False)

        Clique("btnLimpaLog")
        Assert.Equal("", Log())

        Dim sEscolhido As String = EscolheArquivo(C("btnOpenDialog"), C("OpenFileDialog"))
        ' The file name reaches the text box after the dialog closes, so the test polls for it.
        Assert.True(Espera(Function() C("txtArquivoAudio").Text = sEscolhido))
    End Sub

    <Theory>
    <InlineData(PLACAS_FX, 1, 8, "Primeiro Canal da Placa VB0404FX = 1")>
    <InlineData("16904:8:3;19480:4:5", 9, 12, "Primeiro Canal da Placa VB0404FX = 9")>
    <InlineData("16904:8:3", 1, 8, "")>
    <InlineData("22032:4:2;19480:60:5", 1, 64, "Primeiro Canal da Placa VB0404FX = 1")>
    Public Sub FaixaDeCanais_PelasPortasFX(ByVal sPlacas As String, ByVal nPrimeiro As Integer, ByVal nUltimo As Integer, ByVal sPrimeiro As String)
        ' Cases: the default layout gives 1 to 8; with an 8-port 16904 board first, the FX range
        ' starts at 9 and ends at 12; with 16904 alone the first-channel label stays empty while
        ' the range is 1 to 8; a 60-port second board gives 1 to 64.
        Abre(sPlacas)

        NaTela(Sub()
                   Assert.Equal(sPrimeiro, CStr(C("lblCanalInicial").Text))
                   Assert.Equal("Último Canal da Placa VB0404FX = " & nUltimo, CStr(C("lblCanalFinal").Text))
                   Assert.Equal(nPrimeiro, CInt(C("txtCanal").Minimum))
                   Assert.Equal(nUltimo, CInt(C("txtCanal").Maximum))
                   ' The first channel of the range also becomes the port in use.
                   Assert.Equal(nPrimeiro, CInt(C("nPortaEmUso")))
               End Sub)
    End Sub

    <Theory>
    <InlineData(PLACAS_FX, 5, False)>
    <InlineData("19480:4:2;19480:4:5", 2, True)>
    <InlineData("19480:4:2;19480:4:5", 5, False)>
    Public Sub Canal_GrupoDaInterface(ByVal sPlacas As String, ByVal nPorta As Integer, ByVal bDiscagem As Boolean)
        ' With type 19480 on both boards, port 2 still shows dialling and port 5 configuration, so
        ' the group follows the port, not the board type.
        Abre(sPlacas)

        Canal(nPorta)

        NaTela(Sub()
                   Assert.Equal(bDiscagem, CBool(C("gpbDiscagem").Visible))
                   Assert.Equal(Not bDiscagem, CBool(C("gpbConfigurar").Visible))
                   Assert.Equal(Not bDiscagem, CBool(C("btnDesligaRing").Visible))
               End Sub)
    End Sub

    <Fact>
    Public Sub FoneLevantado_ParaOTomSoDuranteORing()
        Abre()
        Canal(5)

        ' Tocando: o tom para (MF 0); depois, e com o ring desligado, MF 5
        Clique("btnIniciaRing")
        ' While ringing, the first line-ready stops the tone (MF 0); the ring is then over, so the
        ' second line-ready generates MF 5.
        Linha(New _DvoicerlibEvents_OnLineReadyEvent(5))
        Assert.True(Espera(Function() vlib.Ajuste("GenerateMF", 5) = "0, 0"))
        Linha(New _DvoicerlibEvents_OnLineReadyEvent(5))
        Assert.True(Espera(Function() vlib.Ajuste("GenerateMF", 5) = "5, 0"))

        Linha(New _DvoicerlibEvents_OnLineOffEvent(5))
        Assert.True(EsperaLog("(Porta 5) - (OnLineOff) -> Desligou o Fone (Aparelho)"))
        ' Hanging up the handset sets MF back to 0.
        Assert.Equal("0, 0", Ajuste("GenerateMF", 5))
        ' Starting and then stopping the ring leaves no ring running, so line-ready goes straight
        ' to MF 5.
        Clique("btnIniciaRing", "btnDesligaRing")
        Linha(New _DvoicerlibEvents_OnLineReadyEvent(5))
        Assert.True(Espera(Function() vlib.Ajuste("GenerateMF", 5) = "5, 0"))
    End Sub

    <Fact>
    Public Sub Ring_ContadoPorPortaEZeradoNoDesligaRing()
        Abre()
        Canal(5)

        Linha(New _DvoicerlibEvents_OnRingDetectedEvent(5))
        Linha(New _DvoicerlibEvents_OnRingDetectedEvent(6))
        Linha(New _DvoicerlibEvents_OnRingDetectedEvent(5))
        ' Rings are counted per port: two on 5, one on 6.
        Assert.True(EsperaLog("(Porta 5) - (OnRingDetected) -> 2 Ring(s)"))
        Assert.Contains("(Porta 6) - (OnRingDetected) -> 1 Ring(s)", Log())

        Clique("btnDesligaRing")
        Linha(New _DvoicerlibEvents_OnRingDetectedEvent(5))
        ' Stopping the ring resets the count, so the next ring on 5 shows 1 again; with the
        ' earlier one, that text then appears twice.
        Assert.True(Espera(Function() Conta("(Porta 5) - (OnRingDetected) -> 1 Ring(s)") = 2))
    End Sub

    <Fact>
    Public Sub Digitos_CadaStatusMostraOsDigitosELimpa()
        Abre()

        For Each par As KeyValuePair(Of Short, String) In New Dictionary(Of Short, String) From {
                {2, "Alcançou máximo de digitos: 12"}, {5, "Recebeu digito finalizador: 12"},
                {3, "Time-out global 12"}, {4, "Time-out interdigito: 12"}}
            Digitos(1, "12")
            ' Each status picks its message: 2 maximum digits, 5 terminator, 3 global timeout, 4
            ' inter-digit timeout; the buffer is emptied after each.
            Linha(New _DvoicerlibEvents_OnDigitsReceivedEvent(1, par.Key))
            Assert.True(EsperaLog("(Porta 1) - (OnDigitsReceived) -> " & par.Value))
            Assert.Equal("", NaTela(Function() vlib.ReadDigits(1)))
        Next
        ' Porta FXO: o dígito não gera MF
        Assert.Null(Ajuste("GenerateMF", 1))
    End Sub

    <Theory>
    <InlineData(1, "2", Nothing)>
    <InlineData(3, "4", Nothing)>
    <InlineData(5, "3", "1")>
    Public Sub Formato_DoIndiceParaOCodigo(ByVal nIndice As Integer, ByVal sFormato As String, ByVal sModoGSM As String)
        Abre()

        NaTela(Sub() C("cbFormatoAudio").SelectedIndex = nIndice)
        Clique("btnReproduzir", "btnGravar")

        Assert.Equal(sFormato, Ajuste("SetPlayFormat", 1))
        Assert.Equal(sFormato, Ajuste("SetRecordFormat", 1))
        ' Index 1 gives format 2 and index 3 gives format 4, without touching GSM mode; index 5
        ' gives format 3 and sets GSM mode to 1 on port 0.
        Assert.Equal(sModoGSM, Ajuste("SetGSMMode", 0))
    End Sub

    <Fact>
    Public Sub Fala_DriverParadoOuTextoVazioSoAvisa()
        Dim botoes() As String = {"btnFalaDinheiro", "btnFalaData", "btnFalaCardinal", "btnFalaHora", "btnFalaNumero"}
        Abre(bInicia:=False)

        Clique(botoes)
        ' With the driver stopped, each of the five buttons logs the warning once, without a port.
        Assert.Equal(5, Conta("> - ATENÇÃO: O Driver Não Está Inicializado"))

        Clique("btnIniciaDriver")
        NaTela(Sub() C("txtReproduzir").Text = "")
        Clique(botoes)
        Assert.Equal(5, Conta("(Porta 1) - ATENÇÃO: Você não informou nada a ser reproduzido"))
        ' With empty text each button only warns, and no play call reaches the board.
        Assert.Null(Ajuste("PlayCurrency", 1))
    End Sub

    <Fact>
    Public Sub Fechar_RecusadoComODriverRodando()
        Abre()

        FechaSoComODriverParado()
    End Sub
End Class
