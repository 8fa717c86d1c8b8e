' Testes das telas E1 com sinalização R2: 005_WAVlibE1 e a gêmea 004_WAVlibDiagE1. Cada teste
' passa pelo Form1 que o programa cria (a instância padrão) e joga a linha pelo substituto da placa;
' os que valem para as duas telas rodam nas duas.
Public Class TelasE1
    Inherits TelaDeTeste

    ' Uma VB6060PCI (60 portas, spans 1 e 2) e uma VB3030PCI (30 portas): portas 1 a 60 e 61 a 90.
    Private Const PLACAS_E1 As String = "17984:60:1;18944:30:1"
    Private Const CAMPOS As String = "Atenção, preencha corretamente os campos"
    ''' <summary>
    ''' One fixed temp file name serves every test of this class. Playback writes 100 zero bytes to
    ''' it first, and recording checks that it gets created.
    ''' </summary>
    Private ReadOnly sArquivo As String = IO.Path.Combine(IO.Path.GetTempPath(), "telase1.wav")

    Private Sub Mostra(ByVal sPrograma As String, ByVal sPlacas As String)
        ' "004" picks the DiagE1 program's default Form1, and any other value picks the E1 one.
        ' The CType gives both branches of If the common type Form.
        AbreTela(sPlacas, Function() If(sPrograma = "004", CType(WAVlibDiagE1.My.MyProject.Forms.Form1, Form), WAVlibE1.My.MyProject.Forms.Form1))
    End Sub

    ''' <summary>
    ''' Abre a tela, espera o temporizador iniciar a biblioteca e escolhe placa, span e canal.
    ''' </summary>
    Private Sub Abre(ByVal sPrograma As String, Optional ByVal nPlaca As Integer = 1, Optional ByVal nSpan As Integer = 1, Optional ByVal sCanal As String = "")
        ' Startup runs from tmrInicializacao. The wait ends only when that timer has stopped and
        ' all three tabs are shown, so the choices below act on a started screen.
        Mostra(sPrograma, PLACAS_E1)
        Assert.True(Espera(Function() Not C("tmrInicializacao").Enabled AndAlso C("tbPrincipal").TabPages.Count = 3))
        NaTela(Sub()
                   ' The board and span boxes start at index 0, so board 2 is index 1. The channel
                   ' defaults to an empty box, which the warning tests rely on.
                   C("cbPlaca").SelectedIndex = nPlaca - 1
                   C("cbSpan").SelectedIndex = nSpan - 1
                   C("txtCanal").Text = sCanal
               End Sub)
    End Sub

    ''' <summary>
    ''' Clica num botão que deve avisar numa caixa de mensagem, responde e devolve a mensagem.
    ''' </summary>
    Private Function Aviso(ByVal sBotao As String, Optional ByVal resposta As DialogResult = DialogResult.OK) As String
        ' The click is made without waiting because the handler opens a message box that must be
        ' answered first. RespondeCaixa answers with resposta, OK by default, and returns the box
        ' text.
        ClicaSemEsperar(CType(C(sBotao), Button))
        Return RespondeCaixa(resposta)
    End Function

    Private Sub Alarme(ByVal nPlaca As Short, ByVal nSpan As Short, ByVal nCodigo As Integer, ByVal nDado As Integer)
        Linha(New _DvoicerlibEvents_OnE1AlarmEvent(nPlaca, nSpan, nCodigo, nDado))
        ' Returns only after the form's alarm table holds nDado for that board, span and code, so
        ' color checks made after it see the handled event.
        Assert.True(Espera(Function() EstadoAlarme(nPlaca, nSpan, nCodigo) = nDado))
    End Sub

    Private Function EstadoAlarme(ByVal nPlaca As Integer, ByVal nSpan As Integer, ByVal nCodigo As Integer) As Integer
        ' rcStructAlarm is read as a two-dimensional array, indexed directly by the 1-based board
        ' and span numbers. Code 1 maps to RSLIP, 2 to RAIS, and any other code, such as the 16
        ' used in these tests, to LOSS.
        Dim alarmes As Object = CType(C("rcStructAlarm"), Array).GetValue(nPlaca, nSpan)
        Select Case nCodigo
            Case 1 : Return alarmes.ALARM_RSLIP_state
            Case 2 : Return alarmes.ALARM_RAIS_state
            Case Else : Return alarmes.ALARM_LOSS_state
        End Select
    End Function

    <Theory, InlineData("004"), InlineData("005")>
    Public Sub Inicio_IniciaBibliotecaMostraPlacasEConfiguraAsPortas(ByVal sPrograma As String)
        Mostra(sPrograma, PLACAS_E1)
        NaTela(Sub()
                   ' Right after the form is shown, before the timer has run, only one tab and the
                   ' waiting message are visible.
                   Assert.Equal("A VoicerLib está sendo inicializada, aguarde...", C("lblRetornoVoicerlib").Text)
                   Assert.Equal(1, C("tbPrincipal").TabPages.Count)
               End Sub)

        ' Three tabs mark the end of startup; the settings below are read only after it.
        Assert.True(Espera(Function() C("tbPrincipal").TabPages.Count = 3))
        NaTela(Sub()
                   Assert.True(vlib.DriverEnabled)
                   Assert.Equal({"(1)VB6060PCI", "(2)VB3030PCI"}, Itens(C("cbPlaca")))
                   Assert.Same(C("tbMonitoracao"), C("tbPrincipal").SelectedTab)
                   ' Port 90 is the last of the 60 + 30 ports, so thread creation, the 9 setting
                   ' and the port ID reached the second board. Port 45 lies in the first board's
                   ' second span.
                   Assert.Equal("", vlib.Ajuste("CreateE1Thread", 90))
                   Assert.Equal("1", vlib.Ajuste("SetCardSyncMode", 2))
                   Assert.Equal("2", vlib.Ajuste("SetAlarmMode", 1))
                   Assert.Equal("7, 4", vlib.Ajuste("ConfigE1Thread7", 1))
                   Assert.Equal("9, 1", vlib.Ajuste("ConfigE1Thread9", 90))
                   Assert.Equal("10, 1", vlib.Ajuste("ConfigE1Thread10", 45))
                   Assert.Equal("1155550100", vlib.Ajuste("SetPortID", 90))
                   ' The card info and span list describe board 1, selected by default: 60 ports
                   ' over two spans.
                   Assert.Equal("Placa 1 - tipo 17984 - 60 portas", C("memCardInfo").Text)
                   Assert.Equal({"1", "2"}, Itens(C("cbSpan")))
                   Assert.Equal("8", C("txtNumerosRecebidos").Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Inicio_SemPlacas_DeixaOErroEmVermelhoEAsAbasEscondidas()
        ' With an empty board list, the timer still stops, but the driver stays off, the tabs stay
        ' hidden and the error label turns red with the board-count failure.
        Mostra("005", "")

        Assert.True(Espera(Function() Not C("tmrInicializacao").Enabled))
        NaTela(Sub()
                   Assert.False(vlib.DriverEnabled)
                   Assert.Equal(1, C("tbPrincipal").TabPages.Count)
                   Assert.Equal(Color.Red, C("lblDescricaoErro").ForeColor)
                   Assert.Equal("Falha na recuperação do número de placas instaladas", C("lblDescricaoErro").Text)
               End Sub)
    End Sub

    <Theory, InlineData("004"), InlineData("005")>
    Public Sub Inicio_PlacaDeTipoDesconhecido_EntradaVaziaComUmSpan(ByVal sPrograma As String)
        ' The 16904 entry is a type these screens do not name, so its combo item is empty and it
        ' gets one span. The VB6060PCI after it keeps its "(2)" number and two spans once
        ' selected.
        Mostra(sPrograma, "16904:8:3;17984:60:1")

        Assert.True(Espera(Function() C("tbPrincipal").TabPages.Count = 3))
        NaTela(Sub()
                   Assert.Equal({"", "(2)VB6060PCI"}, Itens(C("cbPlaca")))
                   Assert.Equal({"1"}, Itens(C("cbSpan")))
                   C("cbPlaca").SelectedIndex = 1
                   Assert.Equal({"1", "2"}, Itens(C("cbSpan")))
               End Sub)
    End Sub

    <Theory, InlineData("004"), InlineData("005")>
    Public Sub PlacaESpan_SeguemAEscolha(ByVal sPrograma As String)
        ' Board 2 has one span and its own card info. Going back to index 0 restores two spans and
        ' sets nPlacaCorrente to 1.
        Abre(sPrograma, nPlaca:=2)
        NaTela(Sub()
                   Assert.Equal({"1"}, Itens(C("cbSpan")))
                   Assert.Equal("Placa 2 - tipo 18944 - 30 portas", C("memCardInfo").Text)
                   C("cbPlaca").SelectedIndex = 0
                   Assert.Equal({"1", "2"}, Itens(C("cbSpan")))
                   Assert.Equal(1, C("nPlacaCorrente"))
               End Sub)

        ' Um alarme no span 2 não aparece enquanto o span 1 está na tela; aparece quando ele é escolhido.
        Alarme(1, 2, 16, 1)
        NaTela(Sub()
                   ' The LOSS event for span 2 leaves spLoss green while span 1 is shown, and
                   ' paints it red once span 2 is chosen, so the form keeps state for each span.
                   Assert.Equal(Color.GreenYellow, C("spLoss").FillColor)
                   C("cbSpan").SelectedIndex = 1
                   Assert.Equal(2, C("nSpanCorrente"))
                   Assert.Equal(Color.Red, C("spLoss").FillColor)
               End Sub)
    End Sub

    <Theory, InlineData("004"), InlineData("005")>
    Public Sub Aplicar_EnviaAsConfiguracoesEDepoisPedeOsAlarmes(ByVal sPrograma As String)
        Abre(sPrograma)
        NaTela(Sub()
                   C("rbSincInterno").Checked = True
                   C("ckHabilitaCRC4").Checked = True
                   C("txtNumerosRecebidos").Text = "6"
                   C("txtGrupoB").Text = "2"
                   C("txtIdentificacao").Text = "5555"
                   C("txtGroup2").Text = "3"
                   C("tbPrincipal").SelectedTab = C("tbConfiguracoes")
                   ' Every field is changed before the single click, so one apply sends all of
                   ' them.
                   C("btnAplicarConfiguracoes").PerformClick()

                   ' Os alarmes voltam a levantados até a placa dizer o contrário.
                   Assert.Equal(1, EstadoAlarme(1, 1, 2))
                   Assert.Equal("Configurações sendo aplicadas, aguarde...", C("lblAplicarConf").Text)
                   ' Internal sync sends mode 3. With CRC4 checked, option 2 and option 1 carry 1
                   ' for targets 1 and 2.
                   Assert.Equal("3", vlib.Ajuste("SetCardSyncMode", 1))
                   Assert.Equal("2, 1", vlib.Ajuste("SetE1CRC4Option2", 1))
                   Assert.Equal("1, 1", vlib.Ajuste("SetE1CRC4Option1", 2))
                   ' The fields reach ports on both boards: 6 on port 90, Group B 2 on port 1,
                   ' identification 5555 on port 30, and Group 2 value 3 on port 61, the first
                   ' port of board 2.
                   Assert.Equal("7, 6", vlib.Ajuste("ConfigE1Thread7", 90))
                   Assert.Equal("9, 2", vlib.Ajuste("ConfigE1Thread9", 1))
                   Assert.Equal("5555", vlib.Ajuste("SetPortID", 30))
                   Assert.Equal("10, 3", vlib.Ajuste("ConfigE1Thread10", 61))
               End Sub)

        ' Cinco segundos depois a placa responde que os alarmes estão baixados.
        Assert.True(Espera(Function() C("lblAplicarConf").Text = "Configurações aplicadas com sucesso!" AndAlso EstadoAlarme(1, 1, 2) = 0, 8000))
        ' The summary indicator turns green only after the alarm states drop back to 0.
        Assert.True(Espera(Function() C("spAlarme").FillColor = Color.GreenYellow))

        ' Sem a caixa marcada, o CRC4 é desligado nas duas placas
        NaTela(Sub()
                   ' Unchecking CRC4 sends 0 instead of 1 to both targets.
                   C("ckHabilitaCRC4").Checked = False
                   C("btnAplicarConfiguracoes").PerformClick()
                   Assert.Equal("2, 0", vlib.Ajuste("SetE1CRC4Option2", 1))
                   Assert.Equal("1, 0", vlib.Ajuste("SetE1CRC4Option1", 2))
               End Sub)
    End Sub

    <Theory, InlineData("004"), InlineData("005")>
    Public Sub Aplicar_ComCampoVazio_AvisaEPara(ByVal sPrograma As String)
        Abre(sPrograma)
        NaTela(Sub()
                   C("txtGrupoB").Text = ""
                   C("tbPrincipal").SelectedTab = C("tbConfiguracoes")
               End Sub)

        ' The empty Group B stops the apply with this warning.
        Assert.Equal("Insira o Group B", Aviso("btnAplicarConfiguracoes"))
        NaTela(Sub()
                   Assert.False(C("TmrLabel").Enabled)
                   ' Port 1 already holds 8, the value from the received-numbers box, while port 2
                   ' still has the startup 4, and TmrLabel never starts. Values sent before the
                   ' Group B check stay applied, and nothing after it runs.
                   Assert.Equal("7, 8", vlib.Ajuste("ConfigE1Thread7", 1))
                   Assert.Equal("7, 4", vlib.Ajuste("ConfigE1Thread7", 2))
               End Sub)
    End Sub

    <Theory, InlineData("004"), InlineData("005")>
    Public Sub Alarmes_PintamOSpanMostradoEGuardamOsOutros(ByVal sPrograma As String)
        Abre(sPrograma)

        ' RAIS, code 2, raised on the shown span paints its label and the summary red.
        Alarme(1, 1, 2, 1)
        NaTela(Sub()
                   Assert.Equal(Color.Red, C("lblRAIS").ForeColor)
                   Assert.Equal(Color.Red, C("spAlarme").FillColor)
               End Sub)
        ' Lowering RAIS turns its label black and the summary green again, while the raised LOSS
        ' paints only spLoss.
        Alarme(1, 1, 2, 0)
        Alarme(1, 1, 16, 1)
        NaTela(Sub()
                   Assert.Equal(Color.Black, C("lblRAIS").ForeColor)
                   Assert.Equal(Color.GreenYellow, C("spAlarme").FillColor)
                   Assert.Equal(Color.Red, C("spLoss").FillColor)
               End Sub)

        ' RSLIP segue a mesma regra: 1 levanta, 0 baixa, e o de outro span fica guardado.
        Alarme(1, 1, 1, 1)
        NaTela(Sub() Assert.Equal(Color.Red, C("lblRSLIP").ForeColor))
        Alarme(1, 1, 1, 0)
        Alarme(1, 2, 1, 1)
        ' Port 1 was lowered, and the raise on span 2 is not shown while span 1 is on screen.
        NaTela(Sub() Assert.Equal(Color.Black, C("lblRSLIP").ForeColor))

        ' O resumo é o do span mostrado, não o do span do evento.
        Alarme(1, 2, 2, 1)
        ' The RAIS raised on span 2 leaves the summary green, because span 1 is the one shown.
        NaTela(Sub() Assert.Equal(Color.GreenYellow, C("spAlarme").FillColor))
    End Sub

    <Theory, InlineData("004"), InlineData("005")>
    Public Sub Alarmes_PonteiroSobreOIndicadorDePerdaMostraORotulo(ByVal sPrograma As String)
        Abre(sPrograma)
        Dim oval As Object = C("spLoss")
        ' The center uses integer division. For example, an oval at (10, 20) sized 31 × 40 gives
        ' the point (25, 40).
        Dim centro As New Point(oval.Location.X + oval.Size.Width \ 2, oval.Location.Y + oval.Size.Height \ 2)

        ' The move is sent to the oval's parent at the oval's center point. Leaving the parent
        ' must hide the label again.
        NaTela(Sub() Aciona(oval.Parent, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, centro.X, centro.Y, 0)))
        Assert.True(Espera(Function() C("lblAlarmeLoss").Visible))
        NaTela(Sub() Aciona(oval.Parent, "OnMouseLeave", EventArgs.Empty))
        Assert.True(Espera(Function() Not C("lblAlarmeLoss").Visible))
    End Sub

    <Theory>
    <InlineData("004", "txtNumerosRecebidos")>
    <InlineData("004", "txtGrupoB")>
    <InlineData("004", "txtIdentificacao")>
    <InlineData("004", "txtGroup2")>
    <InlineData("004", "txtCanal")>
    <InlineData("005", "txtNumerosRecebidos")>
    <InlineData("005", "txtGrupoB")>
    <InlineData("005", "txtIdentificacao")>
    <InlineData("005", "txtGroup2")>
    <InlineData("005", "txtCanal")>
    Public Sub CamposNumericos_SoAceitamDigitosEAsTeclasDeEdicao(ByVal sPrograma As String, ByVal sCampo As String)
        Abre(sPrograma)

        ' Letters, the minus sign and the comma must be marked Handled, which drops the key. e is
        ' created outside the UI call so its Handled flag can be read afterwards.
        For Each tecla As Char In "aZ-,"
            Dim e As New KeyPressEventArgs(tecla)
            NaTela(Sub() Aciona(C(sCampo), "OnKeyPress", e))
            Assert.True(e.Handled, "tecla " & tecla)
        Next
        ' Digits, Backspace, Enter and space must pass through unhandled. The failure message
        ' shows the key code because Backspace and Enter do not print.
        For Each tecla As Char In "09" & ChrW(Keys.Back) & ChrW(Keys.Return) & " "
            Dim e As New KeyPressEventArgs(tecla)
            NaTela(Sub() Aciona(C(sCampo), "OnKeyPress", e))
            Assert.False(e.Handled, "tecla " & AscW(tecla))
        Next
    End Sub

    <Theory, InlineData("004"), InlineData("005")>
    Public Sub Chamada_AtendeDiscaEDesligaNoCanalDaPlacaEDoSpan(ByVal sPrograma As String)
        ' Board 2 begins after board 1's 60 ports, so channel 5 there is port 65, the target of
        ' PickUp, Dial and HangUp.
        Abre(sPrograma, nPlaca:=2, sCanal:="5")
        NaTela(Sub()
                   C("txtNumero").Text = "1234"
                   C("btnAtender").PerformClick()
                   C("btnDiscar").PerformClick()
                   C("btnDesligar").PerformClick()
                   Assert.Equal("100", vlib.Ajuste("PickUp", 65))
                   Assert.Equal("1234, 100, 1", vlib.Ajuste("Dial", 65))
                   Assert.Equal("", vlib.Ajuste("HangUp", 65))

                   ' O canal 5 do span 2 da primeira placa é a porta 35.
                   C("cbPlaca").SelectedIndex = 0
                   C("cbSpan").SelectedIndex = 1
                   C("btnAtender").PerformClick()
                   ' Span 1 holds ports 1 to 30, so span 2 starts at 31 and channel 5 is 30 + 5 =
                   ' 35.
                   Assert.Equal("100", vlib.Ajuste("PickUp", 35))
               End Sub)
        Assert.Contains("Atendeu a porta - Sucesso", Log())
        Assert.Contains("Discou - Sucesso", Log())
        Assert.Contains("Desligou a porta - Sucesso", Log())
    End Sub

    <Theory, InlineData("004"), InlineData("005")>
    Public Sub Chamada_SemCanalOuNumero_Avisa(ByVal sPrograma As String)
        Abre(sPrograma)

        ' With the channel box empty, both answer and dial warn. Once a channel is given, dial
        ' still warns about the missing number, and no Dial reaches port 5.
        Assert.Equal("Insira o canal que deseja atender", Aviso("btnAtender"))
        Assert.Equal("Insira o canal pelo qual deseja discar", Aviso("btnDiscar"))
        NaTela(Sub() C("txtCanal").Text = "5")
        Assert.Equal("Insira o número a ser discado", Aviso("btnDiscar"))
        Assert.Null(vlib.Ajuste("Dial", 5))
    End Sub

    <Theory, InlineData("004"), InlineData("005")>
    Public Sub Gravacao_GravaNoFormatoEscolhidoEPara(ByVal sPrograma As String)
        Abre(sPrograma, sCanal:="3")
        NaTela(Sub()
                   C("txtCaminhoArquivo").Text = sArquivo
                   ' Format index 1 becomes record format 2, which the log names WavePCM.
                   C("cbFormatoDeAudio").SelectedIndex = 1
                   C("btnGravar").PerformClick()
                   Assert.Equal("2", vlib.Ajuste("SetRecordFormat", 3))
                   Assert.True(vlib.IsRecording(3))
               End Sub)
        ' The file exists as soon as recording starts on port 3.
        Assert.True(IO.File.Exists(sArquivo))
        Assert.Contains("Setou o fomato de gravação como WavePCM", Log())
        Assert.Contains("Iniciou gravação - Sucesso", Log())
        Assert.True(EsperaLog("Gravando..."))

        Clique("btnPararGravacao")
        Assert.Contains("Parou a gravação - Sucesso", Log())
        NaTela(Sub() Assert.False(vlib.IsRecording(3)))
    End Sub

    <Theory, InlineData("004"), InlineData("005")>
    Public Sub Gravacao_PedeOsCamposEParaSoQuandoGrava(ByVal sPrograma As String)
        Abre(sPrograma)
        ' The warnings come in order: channel, then path, then format, where index -1 means
        ' nothing is selected.
        Assert.Equal("Insira o canal que deseja gravar", Aviso("btnGravar"))
        NaTela(Sub() C("txtCanal").Text = "3")
        Assert.Equal("Insira o caminho do arquivo", Aviso("btnGravar"))
        NaTela(Sub()
                   C("txtCaminhoArquivo").Text = sArquivo
                   C("cbFormatoDeAudio").SelectedIndex = -1
               End Sub)
        Assert.Equal("Insira o formato do arquivo", Aviso("btnGravar"))

        ' Stopping when nothing is recording logs no line containing "gravação".
        Clique("btnPararGravacao")
        Assert.DoesNotContain("gravação", Log())
    End Sub

    <Theory, InlineData("004"), InlineData("005")>
    Public Sub Reproducao_TocaNoFormatoEscolhidoEPara(ByVal sPrograma As String)
        ' Playback needs an existing file, so 100 zero bytes are written before the form opens.
        IO.File.WriteAllBytes(sArquivo, New Byte(99) {})
        Abre(sPrograma, sCanal:="3")
        NaTela(Sub()
                   C("txtCaminhoArquivo").Text = sArquivo
                   ' Format index 3 becomes play format 4.
                   C("cbFormatoDeAudio").SelectedIndex = 3
                   C("btnReproduzir").PerformClick()
                   Assert.Equal("4", vlib.Ajuste("SetPlayFormat", 3))
                   Assert.True(vlib.IsPlaying(3))
               End Sub)
        Assert.Contains("Iniciou reprodução - Sucesso", Log())

        Clique("btnPararReproducao")
        Assert.Contains("Parou a reprodução - Sucesso", Log())
        ' The stop line is logged at once, but the end-of-file line comes later, so the test waits
        ' for it.
        Assert.True(EsperaLog("Finalizou a reprodução do arquivo"))
    End Sub

    <Theory, InlineData("004"), InlineData("005")>
    Public Sub Reproducao_PedeOsCamposEParaSoQuandoToca(ByVal sPrograma As String)
        Abre(sPrograma)
        Assert.Equal("Insira o canal pelo qual deseja reproduzir a mensagem", Aviso("btnReproduzir"))
        NaTela(Sub() C("txtCanal").Text = "3")
        Assert.Equal("Insira o caminho da mensagem", Aviso("btnReproduzir"))

        NaTela(Sub()
                   ' A path to a missing file logs the error. Stopping afterwards logs nothing,
                   ' since nothing is playing.
                   C("txtCaminhoArquivo").Text = sArquivo & ".nao-existe"
                   C("btnReproduzir").PerformClick()
                   C("btnPararReproducao").PerformClick()
               End Sub)
        Assert.Contains("Erro ao reproduzir arquivo - Arquivo inexistente", Log())
        Assert.DoesNotContain("Parou a reprodução", Log())
    End Sub

    <Theory, InlineData("004"), InlineData("005")>
    Public Sub EventosDaLinha_SoOsDoCanalMostradoVaoAoLog(ByVal sPrograma As String)
        Abre(sPrograma, sCanal:="3")
        NaTela(Sub()
                   ' With channel 3 shown, port 4's ring, recording and play-stop events stay out
                   ' of the log. Only port 3's ring is logged, and exactly once.
                   vlib.Simula(New _DvoicerlibEvents_OnRingDetectedEvent(4))
                   vlib.Simula(New _DvoicerlibEvents_OnRecordingEvent(4, 1))
                   vlib.Simula(New _DvoicerlibEvents_OnPlayStopEvent(4, 0))
                   vlib.Simula(New _DvoicerlibEvents_OnRingDetectedEvent(3))
               End Sub)

        Assert.True(EsperaLog("Ring..."))
        Assert.Equal(1, Log().Split({"Ring..."}, StringSplitOptions.None).Length - 1)
        Assert.DoesNotContain("Gravando...", Log())
        Assert.DoesNotContain("Finalizou", Log())

        ' Com a caixa do canal vazia, cada evento passa pela tela até o fim: o tratador de depois
        ' do dela também o recebe.
        Dim nRecebidos As Integer = 0
        NaTela(Sub()
                   ' These handlers are added after the form's own. With the channel box empty,
                   ' each of the three events for port 3 still reaches them, so the count must
                   ' reach 3.
                   AddHandler vlib.OnRingDetected, Sub(s, e) nRecebidos += 1
                   AddHandler vlib.OnRecording, Sub(s, e) nRecebidos += 1
                   AddHandler vlib.OnPlayStop, Sub(s, e) nRecebidos += 1
                   C("txtCanal").Text = ""
                   vlib.Simula(New _DvoicerlibEvents_OnRingDetectedEvent(3))
                   vlib.Simula(New _DvoicerlibEvents_OnRecordingEvent(3, 1))
                   vlib.Simula(New _DvoicerlibEvents_OnPlayStopEvent(3, 0))
               End Sub)
        Assert.True(Espera(Function() nRecebidos = 3))
    End Sub

    <Theory, InlineData("004"), InlineData("005")>
    Public Sub ArquivoELog_EscolheOArquivoELimpaOLog(ByVal sPrograma As String)
        Abre(sPrograma, sCanal:="3")
        ' The chosen path lands in the path box. A ring on port 3 then puts text in the log, so
        ' clearing it can be seen.
        Dim sEscolhido As String = EscolheArquivo(C("btnProcuraArquivo"), C("OpenFileDialogArquivoAudio"))
        Assert.True(Espera(Function() C("txtCaminhoArquivo").Text = sEscolhido))

        Linha(New _DvoicerlibEvents_OnRingDetectedEvent(3))
        Assert.True(Espera(Function() C("memStatus").Text <> ""))
        Clique("btnLimpaLog")
        Assert.Equal("", Log())
    End Sub

    <Theory, InlineData("004"), InlineData("005")>
    Public Sub MonitorR2_PerguntaPelaPortaEIniciaOMonitor(ByVal sPrograma As String)
        Abre(sPrograma)

        ' Answering No to the firewall question brings a second box asking to open the port, and
        ' no monitor process starts.
        Assert.Equal("A porta 623 UDP está liberada em seu firewall?", Aviso("btnMonitorarSinalizacaoR2", DialogResult.No))
        Assert.Equal("Por favor, libere a porta 623 UDP em seu firewall", RespondeCaixa())
        Assert.Empty(Monitores())

        ' Answering Yes starts one monitor within 10 seconds. Each one is then killed and awaited,
        ' so none outlives the test.
        Aviso("btnMonitorarSinalizacaoR2", DialogResult.Yes)
        Assert.True(Espera(Function() Monitores().Count = 1, 10000))
        For Each monitor As Process In Monitores()
            monitor.Kill()
            monitor.WaitForExit()
        Next
    End Sub

    ''' <summary>
    ''' Os processos do monitor R2 (Project1.exe) que estão rodando.
    ''' </summary>
    Private Shared Function Monitores() As List(Of Process)
        ' Processes are matched by the command line read from /proc, which exists on Linux.
        Dim lista As New List(Of Process)
        For Each processo As Process In Process.GetProcesses()
            Dim sLinha As String = ""
            Try
                ' An IOException, such as from a process that ended between listing and reading,
                ' leaves the line empty, so that process is skipped.
                sLinha = IO.File.ReadAllText("/proc/" & processo.Id & "/cmdline")
            Catch ex As IO.IOException
            End Try
            If sLinha.Contains("Project1.exe") Then lista.Add(processo)
        Next
        Return lista
    End Function

    <Theory, InlineData("004"), InlineData("005")>
    Public Sub Fechar_DestroiAsThreadsEFinalizaABiblioteca(ByVal sPrograma As String)
        Abre(sPrograma)

        ' Closing the form must destroy the E1 threads on the first and last ports, 1 and 90, and
        ' finalize the library.
        NaTela(Sub() tela.Close())
        NaTela(Sub()
                   Assert.Equal("", vlib.Ajuste("DestroyE1Thread", 1))
                   Assert.Equal("", vlib.Ajuste("DestroyE1Thread", 90))
                   Assert.False(vlib.DriverEnabled)
               End Sub)
    End Sub
End Class
