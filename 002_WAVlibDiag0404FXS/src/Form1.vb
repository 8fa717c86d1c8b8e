Public Class Form1

    'Atribui os valores a variáveis utilizadas
    Public nPortaEmUso, nCanalInicial, nCanalFinal As Int16
    Public nQtdePlacas As Integer
    Public nCanal(81) As Integer
    Public nContaRing(81) As Integer
    ''' <summary>
    ''' Indexed directly by port number. VB bounds make 0..81 valid here, as for the two arrays
    ''' above.
    ''' </summary>
    Public nRinging(81) As Integer

    'Função que Customiza a tela para a utilização do VB0404FX-PCI
    Public Function HabilitaTelaStartVoicerLib() As Integer

        btnIniciaDriver.Enabled = False
        btnFinalizaDriver.Enabled = True
        btnMostraVersao.Enabled = True
        btnAplicarTwist.Enabled = True
        gpbComandosGerais.Enabled = True
        gpbPropriedadesEspeciais.Enabled = True
        gpbComandosDeAudio.Enabled = True
        gpbReproduzir.Enabled = True
        gpbLog.Enabled = True

        'Coloca as configurações iniciais na tela para teste da placa
        txtBinaDTMF.Text = "1122223333"
        txtTempoFlashMin.Text = "100"
        txtSensibilidadePulso.Text = "5"
        txtTempoFlashMax.Text = "650"
        txtLimiarSilencio.Text = "-30"
        'Comandos de Audio
        txtArquivoAudio.Text = ""
        txtDigTerminador.Text = ""
        txtGanhoGravacao.Text = "4"
        'Variaveis Especiais
        txtReproduzir.Text = "1234,56"

        ' Setting rbOFFDetPulso raises its CheckedChanged handler, which calls
        ' DisablePulseDetection on every port in nCanalInicial..nCanalFinal. This is why the range
        ' must already be set before this function runs.
        rbONDetPulso.Checked = False
        rbOFFDetPulso.Checked = True

        'atribui o formato de gravação/reprodução de áudio
        cbFormatoAudio.Text = ""
        ' Index 0 is ffWaveULaw, which Reproduzir and Gravar send as format 0.
        cbFormatoAudio.SelectedIndex = 0

        ' Same drive-relative lookup as ConfigPath. If neither folder exists, the text box is left
        ' as it was.
        If IO.Directory.Exists("\Arquivos de Programas") Then
            txtCaminhoStockSigs.Text = "\Arquivos de Programas\VoicerLib4\StockSigs"
        ElseIf IO.Directory.Exists("\Program Files") Then
            txtCaminhoStockSigs.Text = "\Program Files\VoicerLib4\StockSigs"
        End If

        ' Only fills an empty box, so a file chosen before a restart is kept.
        If cbArquivoCP.Text = "" Then
            cbArquivoCP.Text = "cp_default.cfg"
        End If

    End Function

    'Função que desabilita a tela
    Public Function DesabilitaTelaShutDown() As Integer

        lblCanalInicial.Text = ""
        lblCanalFinal.Text = ""
        btnIniciaDriver.Enabled = True
        btnFinalizaDriver.Enabled = False
        btnMostraVersao.Enabled = False
        btnAplicarTwist.Enabled = False
        gpbComandosGerais.Enabled = False
        gpbPropriedadesEspeciais.Enabled = False
        gpbComandosDeAudio.Enabled = False
        gpbReproduzir.Enabled = False
        ' The log stays enabled after shutdown so it can still be read and cleared.
        gpbLog.Enabled = True

        memStatus.Text = ""
        ' Setting Checked in code raises CheckedChanged, not Click. FSK detection on the ports is
        ' therefore left as it was, even though the box is cleared.
        chkHabilitaFSK.Checked = False

    End Function

    'Botão que limpa o log de eventos
    Private Sub btnLimpaLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLimpaLog.Click
        memStatus.Text = ""
    End Sub

    'Botão que inicia o Ring da placa
    Private Sub btnIniciaRing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIniciaRing.Click
        Dim nRet As Short

        If vlib.DriverEnabled Then
            ' Para as placas FXS-PCI poderá ser disparado o Ring contido do Hardware, que permite
            ' o disparo com configurações de tempo e outras variáveis. O exemplo a seguir mostra
            ' como é feito o procedimento de ring.

            ' IMPORTANTE: Caso seja necessário o envio do Display de Identificação de Chamada
            ' (Bina do Chamador), deverá ser feito primeiro do que o ring normal (SetRing).
            ' O Comando CallerID deve respeitar os tempos normais de envio do Bina, e após DOIS
            ' segundos do evento OnAfterDial (Fim de envio de Dígitos) é que poderá ser disparado
            ' o Ring.

            If txtBinaDTMF.Text <> "" Then
                ' The caller ID digits are wrapped between "A" and "C" and sent as a dial. When
                ' the port reports interface 5, OnAfterDial calls SetRing once the sending ends.
                nRet = vlib.Dial(nPortaEmUso, "A" & txtBinaDTMF.Text & "C", 20, 1)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "(btnIniciaRing_Click) - Erro ao executar Dial.nRet " & nRet)
                End If
            End If

            ' On an FXS port, the caller ID that went out is followed by the ring of OnAfterDial.
            If txtBinaDTMF.Text = "" Or nRet <> 0 Or vlib.GetPortInterface(nPortaEmUso) <> 5 Then
                nRet = vlib.SetRing(nPortaEmUso, 1, 1)
            End If
            If nRet <> 0 Then
                MostraStatus(nPortaEmUso, "(btnIniciaRing_Click) - Erro ao iniciar ring.nRet " & nRet)
            Else
                MostraStatus(nPortaEmUso, "(btnIniciaRing_Click) - Iniciou ring com sucesso!")
                ' Marks the port so that the next OnLineReady knows the handset was lifted during
                ' a ring. With caller ID, the ring that OnAfterDial starts relies on this flag too.
                nRinging(nPortaEmUso) = 1
            End If
        Else
            MostraStatus(0, "(btnIniciaRing_Click) - ATENÇÃO: O Driver Não Está Inicializado")
        End If
    End Sub

    'Botão que desliga o Ring da placa
    Private Sub btnDesligaRing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDesligaRing.Click
        Dim nRet As Integer

        If vlib.DriverEnabled Then
            nRet = vlib.SetRing(nPortaEmUso, 0, 1)
            ' Any nonzero return counts as a failure, because the Integer converts to True.
            If nRet Then
                MostraStatus(nPortaEmUso, "Erro ao desligar ring.nRet " & nRet)
            Else
                MostraStatus(nPortaEmUso, "Desligou ring com sucesso!")
                nRinging(nPortaEmUso) = 0
            End If
            ' The ring count is reset even when SetRing fails.
            nContaRing(nPortaEmUso) = 0
        Else
            MostraStatus(0, "ATENÇÃO: O Driver Não Está Inicializado")
        End If
    End Sub

    'Botão que gera o Flash na placa
    Private Sub btnFlash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFlash.Click

        Dim nRet As Short

        ' CInt throws on empty or non-numeric text. The field starts at "150".
        nRet = vlib.Flash(nPortaEmUso, CInt(txtTempoFlash.Text), 0)
        If nRet <> 0 Then
            MostraStatus(nPortaEmUso, "Erro ao executar Flash.nRet " & nRet)
        Else
            MostraStatus(nPortaEmUso, "Flash executado com sucesso!")
        End If

    End Sub

    'Botão que inicia o 'modo 1' de recepção de dígitos na placa
    Private Sub btnGetDigits_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetDigits.Click

        Dim nRet As Short

        ' Digits left over from earlier events are discarded so they do not count toward this
        ' collection. The result arrives later in OnDigitsReceived.
        vlib.ClearDigits(nPortaEmUso)
        nRet = vlib.GetDigits(nPortaEmUso, 5, "#", 15000, 5000)

        If nRet <> 0 Then
            MostraStatus(nPortaEmUso, "Erro no GetDigits.nRet " & nRet)
        Else
            MostraStatus(nPortaEmUso, "Esperando Digitos...")
        End If
    End Sub

    'Botão que inicia a discagem na placa
    Private Sub btnDiscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiscar.Click

        Dim nRet As Short

        If vlib.DriverEnabled Then
            nRet = vlib.Dial(nPortaEmUso, txtNumero.Text, 0, 1)
            If nRet <> 0 Then
                MostraStatus(nPortaEmUso, "Erro ao discar.nRet " & nRet)
            Else
                MostraStatus(nPortaEmUso, "Discou com sucesso: " & txtNumero.Text)
            End If
        Else
            MostraStatus(0, "ATENÇÃO: O Driver Não Está Inicializado")
        End If

    End Sub

    'Botão que inicia o áudio (reprodução) na placa
    Private Sub btnReproduzir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReproduzir.Click
        Dim nRet As Short

        'atribui o formato de audio para reproduzir o arquivo
        Select Case cbFormatoAudio.SelectedIndex
            Case 0
                nRet = vlib.SetPlayFormat(nPortaEmUso, 0)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de reprodução.nRet " & nRet)
                End If
            Case 1
                nRet = vlib.SetPlayFormat(nPortaEmUso, 2)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de reprodução.nRet " & nRet)
                End If
            Case 2
                ' SetGSMMode takes no port argument. It is called before the format that uses it
                ' is set on nPortaEmUso.
                vlib.SetGSMMode(0)
                nRet = vlib.SetPlayFormat(nPortaEmUso, 3)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de reprodução.nRet " & nRet)
                End If
            Case 3
                nRet = vlib.SetPlayFormat(nPortaEmUso, 4)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de reprodução.nRet " & nRet)
                End If
            Case 4
                nRet = vlib.SetPlayFormat(nPortaEmUso, 5)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de reprodução.nRet " & nRet)
                End If
            Case 5
                vlib.SetGSMMode(1)
                nRet = vlib.SetPlayFormat(nPortaEmUso, 3)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de reprodução.nRet " & nRet)
                End If
        End Select


        ' A zero return only means playback started. The end of playback and the reason it ended
        ' arrive in OnPlayStop.
        nRet = vlib.PlayFile(nPortaEmUso, txtArquivoAudio.Text, txtDigTerminador.Text, 0)
        If nRet <> 0 Then
            MostraStatus(nPortaEmUso, "Erro ao inicializar a reprodução.nRet " & nRet)
        Else
            MostraStatus(nPortaEmUso, "Reprodução inicializada com sucesso.nRet " & nRet)
        End If
    End Sub

    'Botão que encerra o áudio (reprodução) na placa
    Private Sub btnPararReproducao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPararReproducao.Click

        Dim nRet As Short

        nRet = vlib.StopPlayFile(nPortaEmUso)
        If nRet <> 0 Then
            MostraStatus(nPortaEmUso, "Erro ao interromper a reprodução.nRet " & nRet)
        Else
            MostraStatus(nPortaEmUso, "Reprodução interrompida com sucesso!")
        End If

    End Sub

    'Botão que atribui o dispositivo a ser utilizado
    Private Sub txtCanal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCanal.ValueChanged

        ' Value, não Text: no ValueChanged o Text ainda traz o valor anterior
        nPortaEmUso = CShort(txtCanal.Value)

        ' Interface 2, which is logged as FXO at start, gets the dial group. Every other interface
        ' gets the ring and configuration controls.
        If vlib.GetPortInterface(nPortaEmUso) = 2 Then
            gpbDiscagem.Visible = True
            gpbConfigurar.Visible = False
            btnIniciaRing.Visible = False
            btnDesligaRing.Visible = False
        Else
            gpbDiscagem.Visible = False
            gpbConfigurar.Visible = True
            btnIniciaRing.Visible = True
            btnDesligaRing.Visible = True
        End If

        ' For a card of type 22032, the choice depends on nCanal, the interface the port reported
        ' at driver start, rather than on the interface read above. The last matching card decides.
        For i As Integer = 1 To vlib.GetCardsCount()
            If vlib.GetCardType(i) = 22032 Then
                If nCanal(nPortaEmUso) = 2 Then
                    gpbDiscagem.Visible = True
                    gpbConfigurar.Visible = False
                    btnIniciaRing.Visible = False
                    btnDesligaRing.Visible = False

                Else
                    gpbDiscagem.Visible = False
                    gpbConfigurar.Visible = True
                    btnIniciaRing.Visible = True
                    btnDesligaRing.Visible = True

                End If

            End If

        Next

        ' Keeps nPortaEmUso inside the txtCanal limits set at driver start, which are
        ' nCanalInicial..nCanalFinal.
        If nPortaEmUso < txtCanal.Minimum Then nPortaEmUso = Convert.ToInt16(txtCanal.Minimum)
        If nPortaEmUso > txtCanal.Maximum Then nPortaEmUso = Convert.ToInt16(txtCanal.Maximum)

    End Sub

    'Botão que inicia o driver da placa (e todas as outras placas VoicerLib4 caso hajam)
    Private Sub btnIniciaDriver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIniciaDriver.Click
        Dim i As Integer
        Dim n As Integer
        Dim nInterfaceStatus As Integer
        Dim nRet As Short
        Dim pAddr As IntPtr
        Dim strInfoPlaca As String = ""
        Dim nNumberOfPorts As Integer

        ' This 300-byte unmanaged buffer is reused for each GetCardInfo call. PtrToStringAnsi
        ' reads up to the first NUL, so the text must end within those bytes.
        pAddr = Runtime.InteropServices.Marshal.AllocHGlobal(300)
        'Verifica se os arquivos estão no diretório
        If IO.Directory.Exists("\Arquivos de Programas") Then
            vlib.ConfigPath = "\Arquivos de Programas\VoicerLib4"
        ElseIf IO.Directory.Exists("\Program Files") Then
            vlib.ConfigPath = "\Program Files\VoicerLib4"
        End If

        'Inicializa voicerlib
        nRet = vlib.StartVoicerLib()
        ' Testa Se a função foi executada com sucesso.
        MostraRetorno(0, nRet, "Inicializacao da Voicerlib ")
        'Aplicação foi inicializada
        If nRet = 0 Then
            'Desabilita algumas funcionalidades
            DesabilitaTelaShutDown()
            'CardsCount, informa a quantidade de placas detectadas pelo Driver.
            MostraStatus(0, vlib.CardsCount & " placa(s) detectada(s)")

            ' Widening to every port first means the range already covers nCanalInicial before the
            ' control is given its final limits.
            txtCanal.Maximum = vlib.GetPortsCount()
            'inicializa o canal
            nCanalInicial = 0
            nCanalFinal = 0
            nNumberOfPorts = 0
            ' Clears 1..81 whatever the real port count. Index 0 is never used as a port.
            For i = 1 To 81
                nCanal(i) = 0
            Next
            For i = 1 To vlib.GetPortsCount()
                nNumberOfPorts = i
                ' A port counts as part of the board when its card type is 22032 or 19480. The
                ' first match sets nCanalInicial, and each later match moves nCanalFinal to that
                ' port. For example, with 8 ports where ports 5 to 8 match, the range is 5..8. Any
                ' non-matching ports that lie between two matches stay inside the range.
                If (vlib.GetPortCardType(CShort(i)) = 22032 Or vlib.GetPortCardType(CShort(i)) = 19480) And nCanalInicial = 0 Then 'nesse caso pode ser tanto uma placa VB0404FX ou uma placa VB0404FXG
                    nCanalInicial = CShort(i)
                    lblCanalInicial.Text = "Primeiro Canal da Placa VB0404FX = " & nCanalInicial
                ElseIf vlib.GetPortCardType(CShort(i)) = 22032 Or vlib.GetPortCardType(CShort(i)) = 19480 Then
                    nCanalFinal = CShort(nNumberOfPorts)
                    lblCanalFinal.Text = "Último Canal da Placa VB0404FX = " & nCanalFinal
                End If
            Next
            ' With a single matching port nothing moves nCanalFinal, so it falls back to the total
            ' port count. With only port 5 of 8 matching, the range becomes 5..8.
            If nCanalFinal = 0 Then
                nCanalFinal = CShort(nNumberOfPorts)
                lblCanalFinal.Text = "Último Canal da Placa VB0404FX = " & nCanalFinal
            End If
            ' When no port matches at all, the range becomes 1..GetPortsCount().
            If nCanalInicial = 0 Then nCanalInicial = 1
            txtCanal.Text = nCanalInicial
            txtCanal.Minimum = nCanalInicial
            txtCanal.Maximum = nCanalFinal
            nPortaEmUso = nCanalInicial
            'Customiza algumas funcionalidades
            HabilitaTelaStartVoicerLib()

            For i = 1 To vlib.GetPortsCount()
                nContaRing(i) = 0
                nRinging(i) = 0
            Next

            'Habilita a deteção do DTMF e desabilita a detecção do MF
            For i = nCanalInicial To nCanalFinal

                'desativa o MF
                nRet = vlib.SetDetectionType(i, 4, 0)
                If nRet <> 0 Then
                    MostraStatus(i, "Erro ao desabilitar detecção de MF.nRet " & nRet)
                End If

                'ativa o DTMF
                nRet = vlib.SetDetectionType(i, 1, 1)
                If nRet <> 0 Then
                    MostraStatus(i, "Erro ao habilitar detecção de DTMF.nRet " & nRet)
                End If

                'seta o limiar para detecção de silencio
                nRet = vlib.SetSilenceThreshold(i, CInt(txtLimiarSilencio.Text))
                If nRet <> 0 Then
                    MostraStatus(i, "Erro ao setar limiar para detecção de atendimento.nRet " & nRet)
                End If

                'cria a supervisão de linha para o canal
                nRet = vlib.CreateCallProgress(CShort(i), cbArquivoCP.Text)

                If nRet Then
                    If nRet = 1120 Then
                        MostraStatus(i, "ATENCAO: O arquivo de configuraçao " & cbArquivoCP.SelectedIndex & " está desatualizado e pode causar mal funcionamento do callprogress. nRet: " & nRet)
                    Else
                        MostraStatus(i, "Erro ao criar supervisão de linha. nRet: " & nRet)
                    End If


                Else
                    MostraStatus(i, "Supervisão de linha 'criado' com sucesso usando " & cbArquivoCP.SelectedIndex)
                End If
            Next


            For n = 1 To vlib.GetCardsCount()
                'Esta função retorna várias informações da Placa do tipo string
                vlib.GetCardInfo(n, pAddr)
                strInfoPlaca = Runtime.InteropServices.Marshal.PtrToStringAnsi(pAddr)
                MostraStatus(n, "Info:" & strInfoPlaca)
            Next


            ' Interface codes 1 to 5 map to the names logged below. Any other code logs nothing.
            For i = nCanalInicial To nCanalFinal
                ' GetInterfaceStatus, retorna o status da interface analógica,
                ' para saber em qual modo as portas estão configuradas.
                ' Caso seja POTS, analógico, informa através de qual interface.
                nInterfaceStatus = vlib.GetPortInterface(CShort(i))
                nCanal(i) = nInterfaceStatus

                ' The Select logs only, and the port setup does not depend on the interface found.
                Select Case nInterfaceStatus
                    ' Interface Digital
                    Case 1
                        MostraStatus(i, "(" & i & ")" & "Interface Digital")
                    Case 2
                        MostraStatus(i, "(" & i & ")" & "Interface FXO")
                    Case 3
                        MostraStatus(i, "(" & i & ")" & "Interface FX")
                    Case 4
                        MostraStatus(i, "(" & i & ")" & "Interface GSM")
                    Case 5
                        MostraStatus(i, "(" & i & ")" & "Interface FXS")
                End Select
            Next
        End If

        ' Freed on both the success and the failure path of StartVoicerLib.
        Runtime.InteropServices.Marshal.FreeHGlobal(pAddr)

    End Sub

    'Botão que finaliza o driver da placa (e todas as outras placas VoicerLib4 caso hajam)
    Private Sub btnFinalizaDriver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinalizaDriver.Click
        Dim i As Integer
        Dim nRet As Short


        ' The screen goes to the stopped state before DriverEnabled is checked, so this happens
        ' even if the driver was not running.
        DesabilitaTelaShutDown()

        If vlib.DriverEnabled Then
            'desliga as portas
            For i = nCanalInicial To nCanalFinal
                nRet = vlib.HangUp(i)
                If nRet <> 0 Then
                    MostraStatus(i, "Erro ao desligar a porta.nRet " & nRet)
                End If

                nRet = vlib.DisableCallProgress(i)
                If nRet <> 0 Then
                    MostraStatus(i, "Erro ao desabilitar CallProgress.nRet " & nRet)
                End If

                nRet = vlib.DestroyCallProgress(i)
                If nRet <> 0 Then
                    MostraStatus(i, "Erro ao destruir CallProgress.nRet " & nRet)
                End If
            Next

            nRet = vlib.ShutdownVoicerLib()
            If nRet <> 0 Then
                MessageBox.Show("Não foi possível finalizar a placa.nRet " & nRet)
            Else
                MostraStatus(0, "Placa finalizada com sucesso!")
            End If
        End If

    End Sub

    'Botão que mostra a versão da DLL
    Private Sub btnMostraVersao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMostraVersao.Click
        Dim i As Integer

        If vlib.DriverEnabled Then
            For i = 1 To vlib.GetCardsCount()
                ' The version is shown in hexadecimal with an "H" suffix. For example, 0x1A2
                ' prints as "1A2H".
                MostraStatus(i, "Placa " & i & " Versão Firmware: " & Hex(vlib.GetVersion(CShort(i))) & "H")
            Next
        Else
            MostraStatus(0, "Para saber a versão é necessário inicializar o Driver. ")
        End If

    End Sub

    'Botão que habilita a detecção de pulso
    Private Sub rbONDetPulso_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbONDetPulso.CheckedChanged
        Dim i As Integer
        Dim nRet As Short

        For i = nCanalInicial To nCanalFinal
            ' The control limits this to -42..12, with a default of 5. The text is read once per
            ' port, so all ports get the same value.
            nRet = vlib.EnablePulseDetection(i, CInt(txtSensibilidadePulso.Text))
            If nRet Then
                MostraStatus(i, "Erro ao habilitar detecção de pulso")
            Else
                MostraStatus(i, "Detecção de pulso habilitada com sucesso!")
            End If
        Next

    End Sub

    'Botão que desabilita a detecção de pulso
    Private Sub rbOFFDetPulso_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbOFFDetPulso.CheckedChanged
        Dim i As Integer
        Dim nRet As Short

        For i = nCanalInicial To nCanalFinal
            nRet = vlib.DisablePulseDetection(i)
            If nRet Then
                MostraStatus(i, "Erro ao desabilitar detecção de pulso")
            Else
                MostraStatus(i, "Detecção de pulso desabilitada com sucesso!")
            End If
        Next
    End Sub

    'Botão que fala o valor
    Private Sub btnFalaDinheiro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFalaDinheiro.Click
        Dim nRet As Short

        If vlib.DriverEnabled Then
            If txtReproduzir.Text <> "" Then
                ' The text goes through unparsed, so the default "1234,56" keeps its comma.
                nRet = vlib.PlayCurrency(nPortaEmUso, txtReproduzir.Text, "#", 0)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao executar 'PlayCurrency'.nRet " & nRet)
                End If
            Else
                MostraStatus(nPortaEmUso, "ATENÇÃO: Você não informou nada a ser reproduzido")
            End If
        Else
            MostraStatus(0, "ATENÇÃO: O Driver Não Está Inicializado")
        End If

    End Sub

    'Botão que fala a data
    Private Sub btnFalaData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFalaData.Click
        Dim nRet As Short

        If vlib.DriverEnabled Then
            If txtReproduzir.Text <> "" Then
                nRet = vlib.PlayDate(nPortaEmUso, txtReproduzir.Text, "d/m/y", "#", 0)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao executar 'PlayDate'.nRet " & nRet)
                End If
            Else
                MostraStatus(nPortaEmUso, "ATENÇÃO: Você não informou nada a ser reproduzido")
            End If
        Else
            MostraStatus(0, "ATENÇÃO: O Driver Não Está Inicializado")

        End If
    End Sub

    'Botão que fala o cardinal
    Private Sub btnFalaCardinal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFalaCardinal.Click
        Dim nRet As Short

        If vlib.DriverEnabled Then
            If txtReproduzir.Text <> "" Then
                nRet = vlib.PlayCardinal(nPortaEmUso, txtReproduzir.Text, "#", 500)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao executar 'PlayCardinal'.nRet " & nRet)
                End If
            Else
                MostraStatus(nPortaEmUso, "ATENÇÃO: Você não informou nada a ser reproduzido")
            End If
        Else
            MostraStatus(0, "ATENÇÃO: O Driver Não Está Inicializado")
        End If

    End Sub

    'Botão que fala a hora
    Private Sub btnFalaHora_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFalaHora.Click
        Dim nRet As Short

        If vlib.DriverEnabled Then
            If txtReproduzir.Text <> "" Then
                nRet = vlib.PlayTime(nPortaEmUso, txtReproduzir.Text, "#", 0)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao executar 'PlayTime'.nRet " & nRet)
                End If
            Else
                MostraStatus(nPortaEmUso, "ATENÇÃO: Você não informou nada a ser reproduzido")
            End If
        Else
            MostraStatus(0, "ATENÇÃO: O Driver Não Está Inicializado")
        End If

    End Sub

    'Botão que fala o número
    Private Sub btnFalaNumero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFalaNumero.Click
        Dim nRet As Short

        If vlib.DriverEnabled Then
            If txtReproduzir.Text <> "" Then
                nRet = vlib.PlayNumber(nPortaEmUso, txtReproduzir.Text, "#", 500)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao executar 'PlayNumber'.nRet " & nRet)
                End If
            Else
                MostraStatus(nPortaEmUso, "ATENÇÃO: Você não informou nada a ser reproduzido")
            End If
        Else
            MostraStatus(0, "ATENÇÃO: O Driver Não Está Inicializado")
        End If

    End Sub

    'Botão que informa o caminho
    Private Sub txtCaminhoStockSigs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCaminhoStockSigs.Click
        ' The library path is only applied when this box is clicked. Filling the text at driver
        ' start does not set StockSigPath.
        vlib.StockSigPath = txtCaminhoStockSigs.Text
    End Sub

    'Evento que indica o fim da discagem (tom de linha da operadora)
    Private Sub vlib_OnAfterDial(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnAfterDialEvent) Handles vlib.OnAfterDial
        Dim nRet As Short

        If (vlib.GetPortInterface(e.port) = 5) Then
            MostraStatus(e.port, "(OnAfterDial) -> Enviou CallerID(Bina)")
            ' This rings nPortaEmUso, the port currently selected in txtCanal, and not e.port,
            ' which is the port that finished sending caller ID.
            nRet = vlib.SetRing(nPortaEmUso, 1, 1)
            If nRet <> 0 Then
                MostraStatus(nPortaEmUso, "(OnAfterDial) -> Erro ao iniciar ring.nRet " & nRet)
            Else
                MostraStatus(nPortaEmUso, "(OnAfterDial) -> Iniciou ring com sucesso! ")
            End If
        Else


            MostraStatus(e.port, "(OnAfterDial) -> Terminou de Discar")

            '**************************************************************************
            ' Para as placas de Interface FX, a Supervisão de Linha poderá ter várias
            ' configurações, e dependerá dos Países onde a placa está sendo utilizada.
            ' O exemplo abaixo se refere para uma placa que será utilizada para
            ' supervisionar entradas de FXO(ligação de PABX's ou aparelhos convencionais)
            ' ou ligações de FXS(Ligações oriundas de portas FXS de alguma Central Telefônica.
            '**************************************************************************
            vlib.DisableCallProgress(e.port)

            nRet = vlib.EnableCallProgress(e.port, 1)
            If nRet <> 0 Then
                MostraStatus(e.port, "(OnAfterDial) -> Erro habilitar supervisão de linha ALL.nRet " & nRet)
            Else
                MostraStatus(e.port, "(OnAfterDial) -> Supervisão de linha ALL habilitada com sucesso!")
            End If

        End If
    End Sub

    'Evento que retorna a detecção de áudio do canal
    Private Sub vlib_OnAudioSignalDetected(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnAudioSignalDetectedEvent) Handles vlib.OnAudioSignalDetected
        If chkMostraEventosAudio.Checked Then
            MostraStatus(e.port, "(OnAudioSignalDetected) -> Audio - " & Hex(e.signalCode))
        End If
    End Sub

    'Evento que retorna o CallerID recebido
    Private Sub vlib_OnCallerID(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnCallerIDEvent) Handles vlib.OnCallerID
        Dim strNome As String

        ' The caller's name is read separately from the port. Only the number comes in the event
        ' arguments.
        strNome = vlib.GetNameID(e.port)

        MostraStatus(e.port, "(OnCallerID) -> CallerID: " & e.number & " - Nome:" & strNome)

    End Sub

    'Evento que retorna os dígitos detectados na porta
    Private Sub vlib_OnDigitDetected(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnDigitDetectedEvent) Handles vlib.OnDigitDetected

        If vlib.GetPortInterface(e.port) = 5 Then
            ' e.digit is a character code, and Chr turns it into text. For example, 49 becomes
            ' "1".
            MostraStatus(e.port, "(OnDigitDetected) -> Recebeu Digito " & Chr(e.digit))
            vlib.GenerateMF(e.port, 0, 0)
        Else
            MostraStatus(e.port, "(OnDigitDetected) -> Recebeu Digito " & Chr(e.digit))
        End If
    End Sub

    'Evento que retorna o status da recepção de dígitos
    Private Sub vlib_OnDigitsReceived(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnDigitsReceivedEvent) Handles vlib.OnDigitsReceived
        Select Case e.status
            Case 2
                MostraStatus(e.port, "(OnDigitsReceived) -> Alcançou máximo de digitos: " & vlib.ReadDigits(e.port))

            Case 5
                MostraStatus(e.port, "(OnDigitsReceived) -> Recebeu digito finalizador: " & vlib.ReadDigits(e.port))

            Case 4
                MostraStatus(e.port, "(OnDigitsReceived) -> Time-out interdigito: " & vlib.ReadDigits(e.port))

            Case 3
                MostraStatus(e.port, "(OnDigitsReceived) -> Time-out global " & vlib.ReadDigits(e.port))

        End Select

        ' Every OnDigitsReceived clears the buffer after it has been read, whatever the status.
        ' Statuses other than 2 to 5 are not logged but are still cleared. This gives the next
        ' GetDigits an empty start.
        vlib.ClearDigits(e.port)

    End Sub

    'Evento para identificar erros de hw ou sw
    Private Sub vlib_OnErrorDetected(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnErrorDetectedEvent) Handles vlib.OnErrorDetected
        ' The card number is passed where the other events pass a port.
        MostraStatus(e.card, "(OnErrorDetected) -> Erro código: " & e.errorCode)
    End Sub

    'Evento que indica que foi detectado um Fax
    Private Sub vlib_OnFaxDetected(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnFaxDetectedEvent) Handles vlib.OnFaxDetected
        MostraStatus(e.port, "(OnFaxDetected) -> Detectou Fax")
    End Sub

    'Evento que indica que foi detectado um Flash
    Private Sub vlib_OnFlashDetected(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnFlashDetectedEvent) Handles vlib.OnFlashDetected
        MostraStatus(e.port, "(OnFlashDetected) -> Detectou Flash")
    End Sub

    'Evento que indica que o canal em atendimento foi desligado
    Private Sub vlib_OnLineOff(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnLineOffEvent) Handles vlib.OnLineOff
        MostraStatus(e.port, "(OnLineOff) -> Desligou o Fone (Aparelho)")
        vlib.GenerateMF(e.port, 0, 0)

    End Sub

    'Evento que indica que o canal está pronto para atendimento
    Private Sub vlib_OnLineReady(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnLineReadyEvent) Handles vlib.OnLineReady
        MostraStatus(e.port, "(OnLineReady) -> Pegou o Fone (Aparelho)")

        ' nRinging is nonzero only between a successful Inicia Ring and either Desliga Ring or
        ' this off-hook. Clearing it here means any later off-hook on the port takes the Else
        ' branch.
        If nRinging(e.port) Then
            'Verifica se o dispositivo está tocando o ring
            nRinging(e.port) = 0
            vlib.GenerateMF(e.port, 0, 0)
        Else
            'Envia um flash simulando o pressionar das teclas,
            'resolvendo o Problema do Tom de MF só com o Ring.
            vlib.GenerateMF(e.port, 5, 0)
        End If
    End Sub

    'Evento que indica que o Playback está sendo iniciado
    Private Sub vlib_OnPlayStart(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnPlayStartEvent) Handles vlib.OnPlayStart
        MostraStatus(e.port, "(OnPlayStart) -> Iniciando Playback")
    End Sub

    'Evento que indica que o Playback foi encerrado
    Private Sub vlib_OnPlayStop(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnPlayStopEvent) Handles vlib.OnPlayStop
        Select Case e.stopStatus
            Case 1
                ' Digits read here are not cleared, so they remain available to the next
                ' ReadDigits on the port.
                MostraStatus(e.port, "(OnPlayStop) -> Mensagem Interrompida - Digito  " & vlib.ReadDigits(e.port))
            Case 3
                MostraStatus(e.port, "(OnPlayStop) -> Mensagem Interrompida Manualmente")
            Case Else
                MostraStatus(e.port, "(OnPlayStop) -> Fim da Mensagem")
        End Select

    End Sub

    'Evento que informa o tempo de gravação em andamento
    Private Sub vlib_OnRecording(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnRecordingEvent) Handles vlib.OnRecording
        MostraStatus(e.port, "(OnRecording) -> Gravando " & e.elapsedTime & " segundos")
    End Sub

    'Evento que informa que a gravação foi iniciada
    Private Sub vlib_OnRecordStart(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnRecordStartEvent) Handles vlib.OnRecordStart
        ' Logs the current file box text, which may have been edited since RecordFile was called.
        MostraStatus(e.port, "(OnRecordStart) -> Gravando no Arquivo " & txtArquivoAudio.Text)
    End Sub

    'Evento que informa que a gravação foi finalizada
    Private Sub vlib_OnRecordStop(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnRecordStopEvent) Handles vlib.OnRecordStop
        Dim nRet As Short

        Select Case e.stopStatus
            Case 1
                MostraStatus(e.port, "(OnRecordStop) -> Gravação Interrompida - Digito " & vlib.ReadDigits(e.port))
            Case 3
                MostraStatus(e.port, "(OnRecordStop) -> Gravação Interrompida")
            Case Else
                MostraStatus(e.port, "(OnRecordStop) -> Fim da Gravação")
        End Select

        ' Runs for every stop reason, so the input buffer enabled by Gravar is always released
        ' when a recording ends.
        nRet = vlib.DisableInputBuffer(e.port)
        If nRet Then
            MostraStatus(e.port, "(OnRecordStop) -> Erro ao desabilitar a gravação.nRet " & nRet)
        End If

    End Sub

    'Evento que informa que o Ring foi detectado
    Private Sub vlib_OnRingDetected(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnRingDetectedEvent) Handles vlib.OnRingDetected
        ' Counts rings per port. The count is reset only by Desliga Ring and by driver start.
        nContaRing(e.port) += 1
        MostraStatus(e.port, "(OnRingDetected) -> " & nContaRing(e.port) & " Ring(s)")
    End Sub

    'Botão que modifica a frequência de supervisão de linha
    Private Sub txtSensibilidadePulso_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSensibilidadePulso.ValueChanged
        Dim i As Integer
        Dim nRet As Short

        ' O designer ajusta o Value enquanto a tela ainda está sendo criada
        If Not IsHandleCreated Then Exit Sub

        If vlib.DriverEnabled Then
            For i = nCanalInicial To nCanalFinal
                ' Value, não Text: no ValueChanged o Text ainda traz o valor anterior
                nRet = vlib.EnablePulseDetection(i, txtSensibilidadePulso.Value)
                If nRet <> 0 Then
                    MostraStatus(i, "Erro ao modificar a frequência de supervisão.nRet " & nRet)
                Else
                    MostraStatus(i, "Frequência de supervisão alterada.")
                End If
            Next
        Else
            MostraStatus(0, "ATENÇÃO: O Driver Não Está Inicializado")
        End If


    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing is refused while the driver is running. Finaliza Driver has to succeed before
        ' the form can close.
        If vlib.DriverEnabled Then 'O programa não pode ser finalizado com o driver inicializado
            MessageBox.Show("Finalize o Driver antes de fechar a aplicação!", "Exemplo - Voicerlib", MessageBoxButtons.OK, MessageBoxIcon.Information)
            e.Cancel = True
        Else
            e.Cancel = False
        End If
    End Sub

    'Evento que ocorre quando o formulário é carregado
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim nRet As Short
        Dim strProductVersion As String = " "
        Dim pAddr As IntPtr

        ' One buffer serves both GetLibVersion calls. The second call overwrites the first string,
        ' which has already been copied out.
        pAddr = Runtime.InteropServices.Marshal.AllocHGlobal(300)

        nRet = vlib.GetLibVersion(pAddr, 0)
        strProductVersion = Runtime.InteropServices.Marshal.PtrToStringAnsi(pAddr)
        MostraStatus(0, "(OnFormLoad) - Versao Lib DLL:" & strProductVersion)
        nRet = vlib.GetLibVersion(pAddr, 1)
        strProductVersion = Runtime.InteropServices.Marshal.PtrToStringAnsi(pAddr)
        MostraStatus(0, "(OnFormLoad) - Versao Lib OCX:" & strProductVersion)

        Runtime.InteropServices.Marshal.FreeHGlobal(pAddr)

    End Sub

    'Botão que informa o formato de áudio para ser gravado
    Private Sub btnGravar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGravar.Click
        'atribui o formato de audio para gravar o arquivo
        Dim nRet As Short

        ' The mapping here mirrors the play path. Index -1 leaves the record format
        ' unchanged.
        Select Case cbFormatoAudio.SelectedIndex
            Case 0
                nRet = vlib.SetRecordFormat(nPortaEmUso, 0)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de reprodução.nRet " & nRet)
                End If
            Case 1
                nRet = vlib.SetRecordFormat(nPortaEmUso, 2)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de reprodução.nRet " & nRet)
                End If

            Case 2
                vlib.SetGSMMode(0)
                nRet = vlib.SetRecordFormat(nPortaEmUso, 3)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de reprodução.nRet " & nRet)
                End If
            Case 3
                nRet = vlib.SetRecordFormat(nPortaEmUso, 4)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de reprodução.nRet " & nRet)
                End If

            Case 4
                nRet = vlib.SetRecordFormat(nPortaEmUso, 5)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de reprodução.nRet " & nRet)
                End If

            Case 5
                vlib.SetGSMMode(1)
                nRet = vlib.SetRecordFormat(nPortaEmUso, 3)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de reprodução.nRet " & nRet)
                End If

        End Select

        ' The control limits the gain to -42..12, so the value fits both this CInt and the CShort
        ' in the gain box handler.
        nRet = vlib.SetRecordGain(nPortaEmUso, CInt(txtGanhoGravacao.Text))
        If nRet <> 0 Then
            MostraStatus(nPortaEmUso, "Erro ao setar ganho de gravação.nRet " & nRet)

        End If
        'Habilita o canal para gravação
        nRet = vlib.EnableInputBuffer(nPortaEmUso, 0)
        If nRet <> 0 Then
            MostraStatus(nPortaEmUso, "Erro ao habilitar a gravação.nRet " & nRet)
            Exit Sub
        End If

        'Inicializa a gravação do arquivo com o dígito terminador informado
        nRet = vlib.RecordFile(nPortaEmUso, txtArquivoAudio.Text, txtDigTerminador.Text)
        If nRet Then
            MostraStatus(nPortaEmUso, "Erro ao inicializar a gravação.nRet " & nRet)
            ' Sem gravação não vem OnRecordStop para liberar o buffer
            vlib.DisableInputBuffer(nPortaEmUso)
        Else
            MostraStatus(nPortaEmUso, "Gravação inicializada com sucesso!")
        End If


    End Sub

    'Botão que altera o limiar para detecção de silêncio
    Private Sub txtLimiarSilencio_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLimiarSilencio.ValueChanged
        Dim i As Integer
        Dim nRet As Short

        ' O designer ajusta o Value enquanto a tela ainda está sendo criada
        If Not IsHandleCreated Then Exit Sub

        ' Unlike the gain box, this does not check DriverEnabled before calling into the library.
        For i = nCanalInicial To nCanalFinal
            nRet = vlib.SetSilenceThreshold(i, CInt(txtLimiarSilencio.Value))
            If nRet Then
                MostraStatus(i, "Erro ao setar limiar para detecção de atendimento.nRet " & nRet)
            Else
                MostraStatus(i, "Limiar para detecção de atendimento alterada.")
            End If
        Next
    End Sub

    'Botão que altera o ganho de gravação
    Private Sub txtGanhoGravacao_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGanhoGravacao.ValueChanged
        Dim nRet As Short

        ' O designer ajusta o Value enquanto a tela ainda está sendo criada
        If Not IsHandleCreated Then Exit Sub

        If vlib.DriverEnabled Then
            nRet = vlib.SetRecordGain(nPortaEmUso, CShort(txtGanhoGravacao.Value))
            If nRet <> 0 Then
                MostraStatus(nPortaEmUso, "Erro ao setar 'Ganho de Gravacao'.nRet " & nRet)
                Exit Sub
            End If
            MostraStatus(nPortaEmUso, "Ganho de Gravação alterado.")

        Else
            MostraStatus(0, "ATENÇÃO: O Driver Não Está Inicializado")
        End If

    End Sub

    'Botão que pára a gravação em andamento
    Private Sub btnPararGravacao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPararGravacao.Click
        'Finaliza a gravação
        Dim nRet As Short

        nRet = vlib.StopRecordFile(nPortaEmUso)
        If nRet <> 0 Then
            MostraStatus(nPortaEmUso, "Erro ao finalizar a gravação.nRet " & nRet)
        Else
            MostraStatus(nPortaEmUso, "Gravação finalizada com sucesso!")
        End If
    End Sub

    'Botão para a configuração dos parâmetros de Twist
    Private Sub btnAplicarTwist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAplicarTwist.Click
        Dim nRet As Short

        ' Both controls limit the value to 0..42, with defaults of 9 and 15, so CShort cannot
        ' overflow.
        nRet = vlib.SetTwist(nPortaEmUso, CShort(txtTwist1.Text), CShort(txtTwist2.Text))

        If nRet <> 0 Then
            MostraStatus(nPortaEmUso, "Erro ao configurar twist.nRet " & nRet)
        Else
            MostraStatus(nPortaEmUso, "Twist configurado para a porta corrente!")
        End If
    End Sub

    'Botão que desliga a ligação
    Private Sub btnDesliga_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDesliga.Click
        Dim nRet As Short

        If vlib.DriverEnabled Then
            nRet = vlib.HangUp(nPortaEmUso)
            If nRet <> 0 Then
                MostraStatus(nPortaEmUso, "Erro ao desligar.nRet " & nRet)
            Else
                MostraStatus(nPortaEmUso, "Desligou com sucesso!")
            End If
        End If
    End Sub

    'Botão que seta as configurações para gerar Flash
    Private Sub btnSetFlash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetFlash.Click
        Dim nRet As Short

        ' These are free text boxes, so CInt throws on anything that is not numeric.
        nRet = vlib.SetFlash(nPortaEmUso, CInt(txtTempoFlashMin.Text), CInt(txtTempoFlashMax.Text))
        If nRet <> 0 Then
            MostraStatus(nPortaEmUso, "Erro ao setar parametros de Flash.nRet " & nRet)
        Else
            MostraStatus(nPortaEmUso, "Parametros de Flash setados com sucesso!")
        End If
    End Sub

    'Botão que atende
    Private Sub btnAtende_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAtende.Click
        Dim nRet As Short

        If vlib.DriverEnabled Then
            nRet = vlib.PickUp(nPortaEmUso, 0)
            If nRet <> 0 Then
                MostraStatus(nPortaEmUso, "Erro ao atender.nRet " & nRet)
            Else
                MostraStatus(nPortaEmUso, "Atendeu com sucesso!")
            End If
        End If
    End Sub

    'Habilita detecção FSK
    Private Sub chkHabilitaFSK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHabilitaFSK.Click
        Dim i As Integer

        ' Click fires after the box toggles, so Checked already holds the new state. Only
        ' interface 2 ports are touched. All ports are scanned, not just
        ' nCanalInicial..nCanalFinal, and the return values are ignored.
        If chkHabilitaFSK.Checked = False Then
            For i = 1 To vlib.GetPortsCount()
                If vlib.GetPortInterface(i) = 2 Then
                    vlib.EnableFSKDetection(i, 0, 0)
                End If
            Next

        Else
            For i = 1 To vlib.GetPortsCount()
                If vlib.GetPortInterface(i) = 2 Then
                    vlib.EnableFSKDetection(i, 1, 0)
                End If
            Next

        End If

    End Sub

    'Botão que abre o dialogo com nomes de arquivos de áudio
    Private Sub btnOpenDialog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenDialog.Click
        ' Only fills the file name. Nothing is played or recorded until the buttons are pressed.
        If OpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtArquivoAudio.Text = OpenFileDialog.FileName
        End If
    End Sub

End Class
