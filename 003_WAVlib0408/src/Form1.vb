' Drives a telephony board through the vlib control from a Windows form. btnIniciaDriver starts
' the library, finds the port range nCanalInicial..nCanalFinal, configures idle settings, call
' progress and digit detection on each port, and then unlocks the screen through
' HabilitaTelaStartVoicerLib. Most buttons act on the single port nPortaEmUso chosen in txtCanal,
' while the pulse, threshold and shutdown paths loop over the whole range. The vlib_On* handlers
' receive library events, pass messages to MostraStatus and chain follow-up calls, such as
' resetting supervision after a dial or releasing the input buffer after a recording. Setting
' controls from code raises their change handlers, so the order of assignments matters, and
' btnFinalizaDriver must run before the form may close.
Imports System.Runtime.InteropServices 'Definição do Marshal

Public Class Form1

    ''' <summary>
    ''' Port used by every single-port command. It is set to nCanalInicial at start and changed by
    ''' txtCanal_ValueChanged.
    ''' </summary>
    Public nPortaEmUso As Integer
    ''' <summary>
    ''' First port of the working range. btnIniciaDriver sets it to 1 and no other code in this form
    ''' changes it. The pulse, silence-threshold and shutdown loops start from it, and it also
    ''' becomes txtCanal's Minimum.
    ''' </summary>
    Public nCanalInicial As Integer
    ''' <summary>
    ''' Last port of the working range, worked out by btnIniciaDriver from each port's card type.
    ''' Loops run from nCanalInicial to this value inclusive. It keeps its value after
    ''' ShutdownVoicerLib until the next start recomputes it.
    ''' </summary>
    Public nCanalFinal As Integer
    ''' <summary>
    ''' A single counter covers all ports, not one per port. Only btnDesliga_Click sets it back to
    ''' 0, so rings from several ports add up in the log.
    ''' </summary>
    Public nContaRing As Integer    'Conta Rings Detectados

    ''' <summary>
    ''' Called by btnIniciaDriver once the port range and nPortaEmUso hold their final values.
    ''' Several assignments below raise change handlers: checking rbOFFDetPulso runs
    ''' DisablePulseDetection over the range, and a change of cbFormatoAudio.SelectedIndex applies
    ''' the format to nPortaEmUso. Those fields therefore have to be set before this call. The
    ''' answer-detection group is disabled here and is enabled again only when CreateCallProgress
    ''' succeeds on a port.
    ''' </summary>
    Public Function HabilitaTelaStartVoicerLib() As Integer
        btnIniciaDriver.Enabled = False
        btnFinalizaDriver.Enabled = True
        btnMostraVersao.Enabled = True
        btnAplicar.Enabled = True
        gpbComandosGerais.Enabled = True
        gpbPropriedadesEspeciais.Enabled = True
        gpbComandosDeAudio.Enabled = True
        gpbReproduzir.Enabled = True
        gpbLogDeEventos.Enabled = True
        gpbDetAtendimento.Enabled = False
        gpbDetPulso.Enabled = True

        'Select de Itens

        txtNumero.Text = ""
        ' Later calls read these defaults back as text: txtTempoFlash in btnFlash,
        ' txtLimiarSilencio and txtFreqTons in btnIniciaDriver, txtGanhoGravacao in btnGravar, and
        ' txtReproduzir in the Play buttons.
        txtTempoFlash.Text = "150"
        rbDTMF.Checked = True
        rbOFFDetPulso.Checked = True
        rbONDetecAtend.Checked = True
        txtSensPulso.Text = "5"
        txtLimiarSilencio.Text = "-30"
        txtFreqTons.Text = "425"
        txtArquivoDeAudio.Text = ""
        txtDigitoTerminador.Text = ""
        txtGanhoGravacao.Text = "4"
        txtReproduzir.Text = "1234,56"

        'Defini caminho para o StockSigs
        If (System.IO.Directory.Exists("\Arquivos de Programas")) Then
            txtCaminhoStockSigs.Text = "\Arquivos de Programas\VoicerLib4\StockSigs"
        ElseIf (System.IO.Directory.Exists("\Program Files")) Then
            txtCaminhoStockSigs.Text = "\Program Files\VoicerLib4\StockSigs"
        End If

        'Troca combos
        cbFormatoAudio.SelectedIndex = 0
        ' The default call-progress file has to be in place here, because btnIniciaDriver's
        ' CreateCallProgress loop reads cbArquivoCP.Text right after this method returns.
        If (cbArquivoCP.Text = "") Then
            cbArquivoCP.Text = "cp_default.cfg"
        End If

    End Function

    ''' <summary>
    ''' Puts the form into its stopped state. Form1_Load calls it before the driver starts, and
    ''' btnFinalizaDriver calls it while the driver still runs. If chkHabilitaFSK was checked,
    ''' clearing it raises its handler, which calls EnableFSKDetection on every port. Clearing the
    ''' pulse radio buttons raises their handlers, whose effect depends on vlib.DriverEnabled at
    ''' that moment.
    ''' </summary>
    Public Function DesabilitaTelaShutDown() As Integer
        ' Desabilita Telas Shutdown
        lblCanalInicial.Text = ""
        lblCanalFinal.Text = ""
        txtCaminhoStockSigs.Text = ""
        txtNumero.Text = ""
        txtArquivoDeAudio.Text = ""
        cbArquivoCP.Text = ""
        cbFormatoAudio.Text = ""
        chkHabilitaFSK.Checked = False
        chkMostraEvAudio.Checked = False

        btnIniciaDriver.Enabled = True
        btnFinalizaDriver.Enabled = False
        btnMostraVersao.Enabled = False
        btnAplicar.Enabled = False
        gpbComandosGerais.Enabled = False
        gpbPropriedadesEspeciais.Enabled = False
        gpbComandosDeAudio.Enabled = False
        gpbReproduzir.Enabled = False
        gpbLogDeEventos.Enabled = True 'Esta libera para que possa acompanhar quaisquer finalizacao
        gpbDetPulso.Enabled = False
        'Zera Radio Buttons
        rbDTMF.Checked = False
        rbMFC.Checked = False
        rbOFFDetecAtend.Checked = False
        rbOFFDetPulso.Checked = False
        rbONDetecAtend.Checked = False
        rbONDetPulso.Checked = False

    End Function

    ''' <summary>
    ''' Resets call-progress supervision on nPorta by disabling it and then enabling it with the
    ''' argument 1. A failed disable is only reported. The return value is the EnableCallProgress
    ''' result, 0 on success. Used after a pickup, after a dial completes and after an answer is
    ''' detected.
    ''' </summary>
    Public Function HabilitaSupervisaoGlobal(ByVal nPorta As Integer, ByVal nTipoSupervisao As Integer) As Short
        Dim nRet As Short

        'Desabilita supervisao
        nRet = vlib.DisableCallProgress(nPorta)
        If nRet <> 0 Then
            MostraStatus(nPorta, "Erro ao desabilitar supervisão de linha.nRet " & nRet)
        End If
        'Habilita Callprogress
        nRet = vlib.EnableCallProgress(nPorta, 1)
        If nRet <> 0 Then
            MostraStatus(nPorta, "Erro ao habilitar supervisão de linha ALL.nRet " & nRet)
        Else
            MostraStatus(nPorta, "Supervisão de linha ALL habilitada com sucesso!")
        End If

        Return nRet

    End Function

    Private Sub btnIniciaDriver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIniciaDriver.Click

        '=====================================================
        '[btnIniciaDriver_Click]
        '
        'Descrição: Rotina de inicialização da VoicerLib que também
        '           cria as supervisões de linha e configura o IdleSettings
        '           Executando IdleStart para deixar configurado caller ID
        '           E desabilita o MFC, habilita DTMF
        'Entrada: Ninguém
        'Saída  : Ninguém
        'Versão : 1.0.1
        '=====================================================
        Dim StrTemp As IntPtr
        Dim nRet As Short
        Dim iCont As Short
        Dim nTotalPortas As Short
        Dim nPlaca As Short
        Dim X As Short

        StrTemp = Marshal.AllocHGlobal(300)

        'Defini caminho para o Config
        If (System.IO.Directory.Exists("\Arquivos de Programas")) Then
            vlib.ConfigPath = "\Arquivos de Programas\VoicerLib4"
        ElseIf (System.IO.Directory.Exists("\Program Files")) Then
            vlib.ConfigPath = "\Program Files\VoicerLib4"
        End If

        ' The start result goes to MostraRetorno, and the card count is logged even when the start
        ' failed.
        nRet = vlib.StartVoicerLib
        MostraRetorno(0, nRet, "Inicializacao da Voicerlib ")
        MostraStatus(0, vlib.CardsCount & " placa(s) detectada(s)")

        ' Everything below runs only when StartVoicerLib returned 0. Otherwise the screen stays in
        ' its stopped state.
        If (nRet = 0) Then

            ' This first Maximum is replaced by nCanalFinal after the scan. Changing txtCanal's
            ' limits can move its Value and so raise txtCanal_ValueChanged.
            txtCanal.Maximum = vlib.GetPortsCount
            nCanalInicial = 1
            nCanalFinal = 0

            'Altera o IdleSettings para cada porta/canal encontrado
            X = 0
            nTotalPortas = vlib.GetPortsCount()
            For iCont = 1 To nTotalPortas
                X = iCont
                ' Idle settings and IdleStart are applied to every port the library reports, not
                ' only to the working range. A failure is reported but does not stop the loop.
                nRet = vlib.IdleSettings(iCont, False, 0, 0, True, True, 0, 5000, 20, "C")
                If nRet <> 0 Then
                    MostraStatus(iCont, "Erro ao configurar o IdleSettings.nRet " & nRet)
                End If
                nRet = vlib.IdleStart(iCont)
                If nRet <> 0 Then
                    MostraStatus(iCont, "Erro ao executar o IdleStart.nRet " & nRet)
                End If

                ' This card-type test decides where the range ends. Example with 8 ports where
                ' ports 1 to 4 match and ports 5 to 8 do not: at iCont = 5, nCanalFinal becomes 4.
                ' Once nCanalFinal is nonzero, the guard stops later ports from changing it.
                ' GetPortCardType is called twice per port, once for each compared value.
                If (vlib.GetPortCardType(iCont) = 16904 Or vlib.GetPortCardType(iCont) = 22537) Then

                    lblCanalInicial.Text = "Primeiro Canal da Placa VB0408PCI/PCIe = " & nCanalInicial

                Else

                    If nCanalInicial <> 0 And nCanalFinal = 0 Then

                        nCanalFinal = X - 1
                        lblCanalFinal.Text = "Último Canal da Placa VB0408PCI/PCIe = " & nCanalFinal

                    End If

                End If

            Next

            ' When no non-matching port closed the range, it extends to the last port. Example: 4
            ' ports that all match give X = 4 and nCanalFinal = 4.
            If nCanalFinal = 0 Then

                nCanalFinal = X
                lblCanalFinal.Text = "Último Canal da Placa VB0408PCI/PCIe = " & nCanalFinal

            End If

            'Atribui os valores de canal inicial e canal final para as variáveis

            txtCanal.Text = nCanalInicial
            ' Narrowing the limits to the working range lets the user pick only ports 1 to
            ' nCanalFinal. Either assignment may raise txtCanal_ValueChanged, and nPortaEmUso is
            ' then set again from nCanalInicial just below.
            txtCanal.Minimum = nCanalInicial
            txtCanal.Maximum = nCanalFinal

            'Pra não dar trabalho, estou usando estas variáveis
            ' globais para não custar muito mete
            nPortaEmUso = nCanalInicial

            'Habilita telas alteradas e Libera
            HabilitaTelaStartVoicerLib()

            'Target Diagnóstico
            For iCont = nCanalInicial To nCanalFinal

                ' Criando o Call Progress
                nRet = vlib.CreateCallProgress(iCont, cbArquivoCP.Text)
                ' Any result lets the loop carry on with the detection setup. Code 1120 gets its
                ' own warning text. Only a 0 enables the answer-detection group, which stays
                ' enabled once any port has succeeded.
                If nRet <> 0 Then
                    If nRet = 1120 Then 'VL_FILE_OLD
                        MostraStatus(iCont, "ATENCAO: O arquivo de configuração " & cbArquivoCP.Text & " está desatualizado e pode causar mal funcionamento do callprogress. nRet: " & nRet)
                    Else
                        MostraStatus(iCont, "Erro ao criar supervisão de linha.nRet " & nRet)
                    End If
                Else
                    MostraStatus(iCont, "Supervisão de linha 'criada' com sucesso usando " & cbArquivoCP.Text)
                    'Disponibiliza com detecção nova se carregar CallProgress
                    gpbDetAtendimento.Enabled = True
                End If

                'Desabilita o MFC
                nRet = vlib.SetDetectionType(iCont, 4, 0)  '1= DTMF, 0 = off
                ' For every port in the range, detection type 4 is switched off and type 1
                ' switched on. Each failure is only reported.
                If nRet <> 0 Then
                    MostraStatus(iCont, "Erro ao desabilitar detecção de MF.nRet " & nRet)
                End If

                'Habilita o DTMF
                nRet = vlib.SetDetectionType(iCont, 1, 1)
                If nRet <> 0 Then
                    MostraStatus(iCont, "Erro ao habilitar detecção de DTMF.nRet " & nRet)
                End If

                'Habilita o AudioAtend (Detecção de Atendimento).
                nRet = vlib.SetSilenceThreshold(iCont, CInt(txtLimiarSilencio.Text))

                ' The threshold comes from the text that HabilitaTelaStartVoicerLib set to -30,
                ' and CInt throws if that text is not numeric. Later edits reach the library
                ' through txtLimiarSilencio_ValueChanged.
                If nRet <> 0 Then
                    MostraStatus(iCont, "Erro ao setar limiar para detecção de atendimento.nRet " & nRet)
                End If

            Next

            'Ajustando a frequência de supervisão global às 40ms
            For nPlaca = 1 To vlib.GetCardsCount()
                ' Card-level detections are set only on cards whose type matches the same two
                ' values used in the port scan, with txtFreqTons (425 by default) as the frequency
                ' argument. Errors pass the card number where other calls pass a port.
                If (vlib.GetCardType(nPlaca) = 16904 Or vlib.GetCardType(nPlaca) = 22537) Then
                    nRet = vlib.SetCardDetections(nPlaca, 5, CInt(txtFreqTons.Text), 0)
                    If nRet <> 0 Then
                        MostraStatus(nPlaca, "Erro ao modificar a frequência de supervisão.nRet " & nRet)
                    End If
                End If
            Next

            ' Monitoring starts here only on the port shown in txtCanal. A 1283 from
            ' EnableInputBuffer is not reported, the same as in ckMonitorarAudio_Click.
            If (ckMonitorarAudio.Checked = True) Then

                nRet = vlib.EnableInputBuffer(CInt(txtCanal.Text), 0)
                If nRet <> 0 And nRet <> 1283 Then
                    MostraStatus(CInt(txtCanal.Text), "Erro ao habilitar input buffer.nRet " & nRet)
                End If

                nRet = vlib.AudioMonitor(CInt(txtCanal.Text), 1)
                If nRet <> 0 Then
                    MostraStatus(CInt(txtCanal.Text), "Erro ao habilitar monitoração do audio.nRet " & nRet)
                End If

            End If

        End If

        Marshal.FreeHGlobal(StrTemp)

    End Sub

    Private Sub btnFinalizaDriver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinalizaDriver.Click

        '=====================================================
        '[btnFinalizaDriver_Click]
        '
        'Descrição: Rotina de finalização da VoceirLib, desliga a portaem
        '         uso, deleta as supervisões de linha e finaliza a VoicerLib.
        '
        'Entrada: Ninguém
        'Saída  : Ninguém
        'Versão : 1.0.1
        '=====================================================

        Dim nRet As Short
        Dim iCont As Short

        ' The screen is reset while the driver is still running. Clearing the pulse radio buttons
        ' raises their CheckedChanged handlers; the OFF one calls DisablePulseDetection over
        ' nCanalInicial to nCanalFinal.
        DesabilitaTelaShutDown()

        'Desliga e deleta a supervisão de linha
        If vlib.DriverEnabled = True Then
            ' For each port in the range, the call is hung up, the input buffer is released and
            ' call progress is disabled before it is destroyed. A failing step is only reported,
            ' so the remaining steps and ports still run before ShutdownVoicerLib.
            For iCont = nCanalInicial To nCanalFinal
                nRet = vlib.HangUp(iCont)
                If nRet <> 0 Then
                    MostraStatus(iCont, "Erro ao desligar a porta.nRet " & nRet)
                End If


                nRet = vlib.DisableInputBuffer(iCont)
                If nRet <> 0 Then
                    MostraStatus(iCont, "Erro ao desabilitar input buffer.nRet " & nRet)
                End If

                nRet = vlib.DisableCallProgress(iCont)
                If nRet <> 0 Then
                    MostraStatus(iCont, "Erro ao desabilitar CallProgress.nRet " & nRet)
                End If

                nRet = vlib.DestroyCallProgress(iCont)
                If nRet <> 0 Then
                    MostraStatus(iCont, "Erro ao destruir CallProgress.nRet " & nRet & "")
                End If

            Next
        End If

        ' Audio monitoring is turned off for the port in txtCanal even when the driver was not
        ' enabled. This runs after the per-port cleanup and before ShutdownVoicerLib.
        nRet = vlib.AudioMonitor(CInt(txtCanal.Text), 0)
        If nRet <> 0 Then
            MostraStatus(CInt(txtCanal.Text), "Erro ao desabilitar monitoração de audio")
        End If

        ' A failure here goes to a message box instead of the log. The screen was already reset,
        ' so btnIniciaDriver is enabled either way, while Form1_FormClosing still blocks closing
        ' as long as vlib.DriverEnabled is True.
        nRet = vlib.ShutdownVoicerLib()
        If nRet <> 0 Then
            MsgBox("Não foi possível finalizar a VoicerLib.nRet " & nRet)
        Else
            MostraStatus(0, "Voicerlib finalizada com sucesso!")
        End If

    End Sub

    Private Sub btnMostraVersao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMostraVersao.Click

        Dim iCont As Integer

        ' Lists each card's firmware version in hexadecimal with an H suffix. For example, a
        ' GetVersion value of 418 prints as 1A2H.
        If (vlib.DriverEnabled) Then

            'placa tem que ser int
            For iCont = 1 To vlib.GetCardsCount()
                MostraStatus(iCont, "Placa " & iCont & " Versão Firmware: " & Hex(vlib.GetVersion(iCont)) & "H")
            Next

        Else
            MostraStatus(0, "Para saber a versão é necessário inicializar o Driver. ")
        End If

    End Sub

    Private Sub btnAtende_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAtende.Click

        '=====================================================
        '[btnAtende_Click]
        '
        'Descrição: Comando de atende e ao atender habilita a supervisão global
        '           de linha(HabilitaSupervisaoGlobal(nPortaEmUso, 3))
        'Entrada: Ninguém
        'Saída  : Ninguém
        'Versão : 1.0.1
        '=====================================================

        Dim nRet As Short


        'Atende e desabilita supervisão
        If (vlib.DriverEnabled) Then
            ' PickUp acts only on nPortaEmUso. Supervision is reset only when the pickup succeeds.
            nRet = vlib.PickUp(nPortaEmUso, 0)
            If nRet <> 0 Then
                MostraStatus(nPortaEmUso, "Erro ao atender.nRet " & nRet)
            Else
                MostraStatus(nPortaEmUso, "Atendeu com sucesso!")

                'Habilita supervisão global
                HabilitaSupervisaoGlobal(nPortaEmUso, 3)
            End If
        Else
            MostraStatus(0, "ATENÇÃO: O Driver Não Está Inicializado")
        End If

    End Sub
    Private Sub btnDesliga_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDesliga.Click

        Dim nRet As Short

        If (vlib.DriverEnabled) Then
            ' The call-progress disable and the ring counter reset run whether or not HangUp
            ' succeeded. Supervision comes back with the next pickup or completed dial.
            nRet = vlib.HangUp(nPortaEmUso)
            If nRet <> 0 Then
                MostraStatus(nPortaEmUso, "Erro ao desligar.nRet " & nRet)
            Else
                MostraStatus(nPortaEmUso, "Desligou com sucesso!")
            End If

            nRet = vlib.DisableCallProgress(nPortaEmUso)
            If nRet <> 0 Then
                MostraStatus(nPortaEmUso, "Erro ao desabilitar a supervisão de linha.nRet " & nRet)
            End If

            ' nContaRing is shared by all ports, so hanging up any port restarts the ring count
            ' for all of them.
            nContaRing = 0

        Else
            MostraStatus(0, "ATENÇÃO: O Driver Não Está Inicializado")
        End If

    End Sub

    Private Sub btnFlash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFlash.Click

        Dim nRet As Short

        ' The flash time comes from txtTempoFlash, which is 150 after a start. There is no
        ' DriverEnabled test here, so the library result is the only check.
        nRet = vlib.Flash(nPortaEmUso, CInt(txtTempoFlash.Text), 0)
        If nRet <> 0 Then
            MostraStatus(nPortaEmUso, "Erro ao executar Flash.nRet " & nRet)
        Else
            MostraStatus(nPortaEmUso, "Flash executado com sucesso!")
        End If

    End Sub

    Private Sub btnGetDigits_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetDigits.Click

        '=====================================================
        '[btnGetDigits_Click]
        '
        'Descrição: Rotina de detecção de dígitos, onde o timeout interdigito
        '           não permite mais de 5000 e o getdigits de 15000   
        'Entrada: Ninguém
        'Saída  : Ninguém
        'Versão : 1.0.1
        '=====================================================

        Dim nRet As Short

        ' Clearing first makes the later ReadDigits in vlib_OnDigitsReceived return only the
        ' digits from this request. The request asks for up to 5 digits ended by #, and the digits
        ' themselves arrive later in vlib_OnDigitsReceived.
        vlib.ClearDigits(nPortaEmUso)
        nRet = vlib.GetDigits(nPortaEmUso, 5, "#", 15000, 5000)

        If nRet <> 0 Then
            MostraStatus(nPortaEmUso, "Erro no GetDigits.nRet " & nRet)
        Else
            MostraStatus(nPortaEmUso, "Esperando Digitos...")
        End If

    End Sub

    Private Sub btnDiscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiscar.Click

        Dim nRet As Short

        If (vlib.DriverEnabled) Then
            ' The number is dialed on nPortaEmUso exactly as typed; an empty box is passed on
            ' unchanged. When dialing ends, vlib_OnAfterDial resets supervision and, if selected,
            ' enables answer detection.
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

    Private Sub btnFalar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFalar.Click

        '=====================================================
        '[btnFalar_Click]
        '
        'Descrição: Rotina de reprodução que seleciona o formato 
        'Seleciona SetPlayFormat
        'Entrada: nothing
        'Saída  : nothing
        'Versão : 1.0.1
        '=====================================================

        Dim nRet As Short

        ' Maps the index to a format code: 0 to 0, 1 to 2, 2 to 3 with SetGSMMode(0), 3 to 4, 4 to
        ' 5, and 5 to 3 with SetGSMMode(1). Indexes 2 and 5 share code 3 and differ only in the
        ' GSM mode, which takes no port argument. btnGravar_Click and
        ' cbFormatoAudio_SelectedIndexChanged use the same table. With no selection (index -1), no
        ' format is set and PlayFile uses whatever was set before.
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
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de reproducao.nRet " & nRet)
                End If
            Case 5
                vlib.SetGSMMode(1)
                nRet = vlib.SetPlayFormat(nPortaEmUso, 3)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de reprodução.nRet " & nRet)
                End If
        End Select

        ' Playback starts even when setting the format failed. vlib_OnPlayStop reports how it
        ' ended, and a stop by digit reads that digit from the digit buffer there.
        nRet = vlib.PlayFile(nPortaEmUso, txtArquivoDeAudio.Text, txtDigitoTerminador.Text, 0)

        If nRet <> 0 Then
            MostraStatus(nPortaEmUso, "Erro ao inicializar a reprodução.nRet " & nRet)
        Else
            MostraStatus(nPortaEmUso, "Reprodução inicializada com sucesso!")
        End If

    End Sub

    Private Sub btnPararReproducao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPararReproducao.Click

        Dim nRet As Short

        nRet = vlib.StopPlayFile(nPortaEmUso)
        If nRet <> 0 Then
            MostraStatus(nPortaEmUso, "Erro ao interromper a reprodução.nRet " & nRet)
        Else
            MostraStatus(nPortaEmUso, "Reprodução interrompida com sucesso!")
        End If

    End Sub

    Private Sub btnFalaDinheiro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFalaDinheiro.Click

        Dim nRet As Short

        If (vlib.DriverEnabled) Then
            ' Empty text is refused before the library call. Any other text, such as the default
            ' 1234,56, is passed unparsed with # as the terminating digit, and only failures are
            ' reported.
            If txtReproduzir.Text <> "" Then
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

    Private Sub btnFalaData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFalaData.Click

        Dim nRet As Short

        If (vlib.DriverEnabled) Then
            If txtReproduzir.Text <> "" Then
                ' The library reads the text with the d/m/y pattern, so the same txtReproduzir box
                ' serves dates as well as amounts, times and numbers.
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

    Private Sub btnFalaCardinal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFalaCardinal.Click

        Dim nRet As Short

        If (vlib.DriverEnabled) Then
            If txtReproduzir.Text <> "" Then
                ' Uses the same text and terminator as the other Play buttons. The last argument
                ' here is 500, where PlayCurrency and PlayTime pass 0.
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

    ''' <summary>
    ''' CheckedChanged fires on both check and uncheck. This handler therefore also runs when the ON
    ''' button loses its check, and then leaves at once. It does not test DriverEnabled.
    ''' </summary>
    Private Sub rbONDetPulso_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbONDetPulso.CheckedChanged

        Dim nRet As Short
        Dim nCont As Short

        ' Returning on the uncheck means this handler does nothing when OFF is chosen or when the
        ' screen reset clears the button.
        If Not rbONDetPulso.Checked Then Exit Sub

        ' The sensitivity is read with CInt from the text. Every port in the range gets the same
        ' value and its own status line.
        For nCont = nCanalInicial To nCanalFinal

            nRet = vlib.EnablePulseDetection(nCont, CInt(txtSensPulso.Text))
            If nRet <> 0 Then
                MostraStatus(nCont, "Erro ao habilitar detecção de pulso.nRet " & nRet)
            Else
                MostraStatus(nCont, "Deteccao de pulso habilitada com sucesso!")
            End If

        Next

    End Sub

    ''' <summary>
    ''' This handler has no Checked test, so it runs DisablePulseDetection both when OFF gains its
    ''' check and when it loses it. That includes HabilitaTelaStartVoicerLib checking it after a
    ''' start. Only failures are logged.
    ''' </summary>
    Private Sub rbOFFDetPulso_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbOFFDetPulso.CheckedChanged

        Dim nRet As Short
        Dim nCont As Short

        If (vlib.DriverEnabled) Then
            For nCont = nCanalInicial To nCanalFinal
                nRet = vlib.DisablePulseDetection(nCont)
                If nRet <> 0 Then
                    MostraStatus(nCont, "Erro ao desabilitar deteccao de pulso.nRet " & nRet)
                End If
            Next
        End If

    End Sub

    Private Sub btnFalaHora_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFalaHora.Click

        Dim nRet As Short

        If (vlib.DriverEnabled) Then
            If txtReproduzir.Text <> "" Then
                ' The time text is passed unparsed, with # as the terminating digit and 0 as the
                ' last argument.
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

    Private Sub btnFalaNumero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFalaNumero.Click

        Dim nRet As Short

        If (vlib.DriverEnabled) Then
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

    'Inicio Eventos
    Private Sub vlib_OnAfterDial(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnAfterDialEvent) Handles vlib.OnAfterDial

        Dim nRet As Short


        ' The port comes from the event, not from nPortaEmUso, so supervision is reset on the port
        ' that actually dialed. Answer detection is enabled only while rbONDetecAtend is checked,
        ' which HabilitaTelaStartVoicerLib does by default. vlib_OnAnswerDetected disables it
        ' again.
        MostraStatus(e.port, "(OnAfterDial) -> Terminou de Discar")
        'Liga callprogress tudo
        HabilitaSupervisaoGlobal(e.port, 1)

        If rbONDetecAtend.Checked = True Then
            'Habilita supervisão de atendimento
            nRet = vlib.EnableAnswerDetection(e.port)
            If nRet <> 0 Then
                MostraStatus(e.port, "(OnAfterDial) -> Erro ao habilitar supervisão de atendimento.nRet " & nRet)
            Else
                MostraStatus(e.port, "(OnAfterDial) -> Supervisão de atendimento habilitada com sucesso!")
            End If
        End If

    End Sub
    Private Sub vlib_OnAfterFlash(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnAfterFlashEvent) Handles vlib.OnAfterFlash
        MostraStatus(e.port, "(OnAfterFlash) -> Terminou de Executar Flash")
    End Sub
    Private Sub vlib_OnAnswerDetected(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnAnswerDetectedEvent) Handles vlib.OnAnswerDetected

        Dim nRet As Short

        ' answerType 0 and 1 get their own text. Any other value logs nothing here, but the
        ' supervision reset and the disable below still run.
        Select Case e.answerType
            Case Is = 0
                MostraStatus(e.port, "(OnAnswerDetected) -> Detectou Atendimento por Presença de AUDIO")
            Case Is = 1
                MostraStatus(e.port, "(OnAnswerDetected) -> Detectou Atendimento por TIMEOUT")
        End Select

        HabilitaSupervisaoGlobal(e.port, 4)
        ' This uses the same Checked test as vlib_OnAfterDial, so detection is disabled only on
        ' the path that enabled it, unless the option was changed in between.
        If rbONDetecAtend.Checked = True Then
            'Setando Deteccao Atendimento
            nRet = vlib.DisableAnswerDetection(e.port)
            If nRet <> 0 Then
                MostraStatus(e.port, "(OnAnswerDetected) -> Erro ao desabilitar supervisão de atendimento.nRet " & nRet)
            Else
                MostraStatus(e.port, "(OnAnswerDetected) -> Supervisão de atendimento desabilitada!")
            End If
        End If
    End Sub

    Private Sub vlib_OnAudioSignalDetected(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnAudioSignalDetectedEvent) Handles vlib.OnAudioSignalDetected
        ' Audio signal events are shown only while chkMostraEvAudio is checked. The code prints in
        ' hexadecimal; for example, 26 prints as 1A.
        If chkMostraEvAudio.Checked = True Then
            MostraStatus(e.port, "(OnAudioSignalDetected) -> Audio - " & Hex(e.signalCode))
        End If
    End Sub
    Private Sub vlib_OnBusyDetected(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnBusyDetectedEvent) Handles vlib.OnBusyDetected
        MostraStatus(e.port, "(OnBusyDetected) -> Sinal de Ocupado")
    End Sub

    Private Sub vlib_OnCallerID(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnCallerIDEvent) Handles vlib.OnCallerID

        Dim StrName As String

        StrName = vlib.GetNameID(e.port)
        MostraStatus(e.port, "(OnCallerID) -> CallerID: " & e.number & " - Nome:" & StrName)

    End Sub

    Private Sub vlib_OnCalling(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnCallingEvent) Handles vlib.OnCalling
        MostraStatus(e.port, "(OnCalling) -> Chamando")
    End Sub
    Private Sub vlib_OnDialToneDetected(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnDialToneDetectedEvent) Handles vlib.OnDialToneDetected
        MostraStatus(e.port, "(OnDialToneDetected) -> Pronto para Discar")
    End Sub
    Private Sub vlib_OnDigitDetected(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnDigitDetectedEvent) Handles vlib.OnDigitDetected
        ' e.digit is a character code turned into text with Chr. For example, 35 displays as # and
        ' 49 as 1.
        MostraStatus(e.port, "(OnDigitDetected) -> Recebeu Digito " & Chr(e.digit))
    End Sub

    Private Sub vlib_OnDigitsReceived(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnDigitsReceivedEvent) Handles vlib.OnDigitsReceived

        ' Each branch reads the digits collected since btnGetDigits cleared the buffer. Any status
        ' not listed logs nothing, but the buffer is still cleared below.
        Select Case e.status
            ' max digits
            Case 2
                MostraStatus(e.port, "(OnDigitsReceived) -> Alcançou máximo de digitos: " & vlib.ReadDigits(e.port))

            ' terminating digito
            Case 5
                MostraStatus(e.port, "(OnDigitsReceived) -> Recebeu digito finalizador: " & vlib.ReadDigits(e.port))

            ' timeout global
            Case 3
                MostraStatus(e.port, "(OnDigitsReceived) -> Timeout global " & vlib.ReadDigits(e.port))

            ' timeout interdigito
            Case 4
                MostraStatus(e.port, "(OnDigitsReceived) -> Timeout interdigito: " & vlib.ReadDigits(e.port))
        End Select

        ' Clearing after every result, whatever its status, keeps this request's digits out of the
        ' next ReadDigits, including the one in vlib_OnPlayStop.
        vlib.ClearDigits(e.port)

    End Sub

    Private Sub vlib_OnErrorDetected(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnErrorDetectedEvent) Handles vlib.OnErrorDetected
        ' Errors are tied to a card, not a port, so e.card goes where the other handlers pass
        ' e.port.
        MostraRetorno(e.card, e.errorCode, "(OnErrorDetected) -> Erro código: ")
    End Sub

    Private Sub vlib_OnFaxDetected(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnFaxDetectedEvent) Handles vlib.OnFaxDetected
        MostraStatus(e.port, "(OnFaxDetected) -> Detectou Fax")
    End Sub

    Private Sub vlib_OnLineOff(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnLineOffEvent) Handles vlib.OnLineOff
        MostraStatus(e.port, "(OnLineOff) -> Desligou o Fone (Aparelho)")
    End Sub

    Private Sub vlib_OnLineReady(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnLineReadyEvent) Handles vlib.OnLineReady
        MostraStatus(e.port, "(OnLineReady) -> Pegou o Fone (Aparelho)")
    End Sub

    Private Sub vlib_OnPlayStart(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnPlayStartEvent) Handles vlib.OnPlayStart
        MostraStatus(e.port, "(OnPlayStart) -> Iniciando Playback")
    End Sub
    Private Sub vlib_OnPlayStop(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnPlayStopEvent) Handles vlib.OnPlayStop

        ' Statuses 3 and 1 get their own text, and every other status counts as the normal end of
        ' the message. The digit branch reads the digit buffer but does not clear it.
        Select Case e.stopStatus
            ' interrompida manual
            Case 3 'VL_SF_USER_STOP
                MostraStatus(e.port, "(OnPlayStop) -> Mensagem Interrompida Manualmente")
            ' interrompida digito
            Case 1 'VL_SF_DIGIT
                MostraStatus(e.port, "(OnPlayStop) -> Mensagem Interrompida - Digito  " & vlib.ReadDigits(e.port))
                ' interrompida no final
            Case Else
                MostraStatus(e.port, "(OnPlayStop) -> Fim da Mensagem")
        End Select
    End Sub
    Private Sub vlib_OnRecording(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnRecordingEvent) Handles vlib.OnRecording
        MostraStatus(e.port, "(OnRecording) -> Gravando " & e.elapsedTime & " segundos")
    End Sub
    Private Sub vlib_OnRecordStart(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnRecordStartEvent) Handles vlib.OnRecordStart
        ' The file name is read from txtArquivoDeAudio when the event arrives, so it shows the
        ' box's current text. That text may differ from the file given to RecordFile if the box
        ' was edited in between.
        MostraStatus(e.port, "(OnRecordStart) -> Gravando no Arquivo " & txtArquivoDeAudio.Text)
    End Sub

    Private Sub vlib_OnRecordStop(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnRecordStopEvent) Handles vlib.OnRecordStop

        Dim nRet As Short

        Select Case e.stopStatus
            ' interrompida manual
            Case 3 'VL_SF_USER_STOP
                MostraStatus(e.port, "(OnRecordStop) -> Gravação Interrompida")
                ' interrompida digito
            Case 1 'VL_SF_DIGIT
                MostraStatus(e.port, "(OnRecordStop) -> Gravação Interrompida - Digito " & vlib.ReadDigits(e.port))
                ' interrompida no final
            Case Else
                MostraStatus(e.port, "(OnRecordStop) -> Fim da Gravação")
        End Select

        'Como existe um problema na parada da gravação relacionado ao input buffer, 
        'algumas aplicações estão encerrando o canal e voltando com enableinputbuffer, se dessa forma,
        'não queremos sobrescrever o buffer anterior, para others, is do include "chkMonitorarAudio" 
        If ckMonitorarAudio.Checked = False Then
            ' The buffer is released only when monitoring is off, because monitoring uses the same
            ' input buffer. If ckMonitorarAudio was unchecked during a recording, this is where
            ' the buffer finally gets disabled.
            nRet = vlib.DisableInputBuffer(e.port)
            If nRet <> 0 Then
                MostraStatus(e.port, "(OnRecordStop) -> Erro ao desabilitar a gravação.nRet " & nRet)
            End If
        End If

    End Sub
    Private Sub vlib_OnRingDetected(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnRingDetectedEvent) Handles vlib.OnRingDetected
        nContaRing += 1
        MostraStatus(e.port, "(OnRingDetected) -> " & nContaRing & " Ring(s)")
    End Sub
    Private Sub btnLimpaLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLimpaLog.Click
        'Apaga campo do Log
        memStatus.Text = ""
    End Sub

    ''' <summary>
    ''' Closing is refused while vlib.DriverEnabled is True, so btnFinalizaDriver has to run first.
    ''' The test reads the library state, not the screen state.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Deixa para finalizar o driver no final
        If vlib.DriverEnabled = True Then
            MessageBox.Show("Finalize o Driver antes de fechar a aplicação!", "Exemplo - Voicerlib", MessageBoxButtons.OK, MessageBoxIcon.Information)
            e.Cancel = True
        Else
            e.Cancel = False
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        '=====================================================
        '[Form1_Load]
        '
        'Descrição: Rotina de apresentacao das versões
        '           
        '           
        'Entrada: Ninguém
        'Saída  : Ninguém
        'Versão : 1.0.1
        '=====================================================
        Dim StrVersao As String = " "
        Dim StrTemp As IntPtr
        Dim nRet As Short

        ' A single 300-byte unmanaged buffer receives both version strings. It is reused for the
        ' second call and freed once at the end.
        StrTemp = Marshal.AllocHGlobal(300)

        'Desabilita Shutdown
        DesabilitaTelaShutDown()

        ' Versão do driver
        nRet = vlib.GetLibVersion(StrTemp, 0) 'VL_LIB_DLL
        ' PtrToStringAnsi reads the buffer as ANSI text up to the first zero byte.
        StrVersao = Marshal.PtrToStringAnsi(StrTemp)
        MostraStatus(0, "(OnFormLoad) - Versao Lib DLL:" & StrVersao)

        ' Versão do OCX 
        nRet = vlib.GetLibVersion(StrTemp, 1) 'VL_LIB_OCX
        StrVersao = Marshal.PtrToStringAnsi(StrTemp)
        MostraStatus(0, "(OnFormLoad) - Versao Lib OCX:" & StrVersao)

        Marshal.FreeHGlobal(StrTemp)

    End Sub

    Private Sub btnGravar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGravar.Click
        '=====================================================
        '[btnGravar_Click]
        '
        'Descrição: Rotina de gravação
        'Entrada: Ninguém
        'Saída  : Ninguém
        'Versão : 1.0.1
        '=====================================================

        Dim nRet As Short

        ' Applies the same index-to-code table and GSM mode choice as btnFalar_Click, here to the
        ' record format of nPortaEmUso.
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

        ' The gain is read from the box's text on every recording, so it is applied even if
        ' txtGanhoGravacao_ValueChanged never ran for this port. CInt throws on non-numeric text.
        nRet = vlib.SetRecordGain(nPortaEmUso, CInt(txtGanhoGravacao.Text))
        If nRet <> 0 Then
            MostraStatus(nPortaEmUso, "Erro ao setar ganho de gravação.nRet " & nRet)
        End If

        'Habilita a porta em uso Buffer e Grava o arquivo
        nRet = vlib.EnableInputBuffer(nPortaEmUso, 0)
        If nRet <> 0 Then
            MostraStatus(nPortaEmUso, "Erro ao habilitar a gravação.nRet " & nRet)
        Else
            nRet = vlib.RecordFile(nPortaEmUso, txtArquivoDeAudio.Text, txtDigitoTerminador.Text)

            If nRet <> 0 Then
                MostraStatus(nPortaEmUso, "Erro ao inicializar a gravação.nRet " & nRet)
            Else
                MostraStatus(nPortaEmUso, "Gravação inicializada com sucesso!")
            End If
        End If

    End Sub
    Private Sub btnPararGravacao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPararGravacao.Click

        Dim nRet As Short
        'Primeiro, porta em uso, segundo carrega mensagem como segunda vaivariável
        'Pelo nRet, verifica que funcionou
        nRet = vlib.StopRecordFile(nPortaEmUso)
        If nRet <> 0 Then
            MostraStatus(nPortaEmUso, "Erro ao finalizar a gravação.nRet " & nRet)
        Else
            MostraStatus(nPortaEmUso, "Gravação finalizada com sucesso!")
        End If

    End Sub
    Private Sub btnAplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAplicar.Click

        '=====================================================
        '[btnAplicar_Click]
        '
        'Descrição: Aplica os valores de twist na porta corrente
        '           
        '           
        'Entrada: Ninguém
        'Saída  : Ninguém
        'Versão : 1.0.1
        '=====================================================

        Dim nRet As Short

        ' CShort converts both twist values from the text boxes, so non-numeric or out-of-range
        ' text throws before SetTwist is called. Only nPortaEmUso is changed.
        nRet = vlib.SetTwist(nPortaEmUso, CShort(txtTwist1.Text), CShort(txtTwist2.Text))
        If nRet <> 0 Then
            MostraStatus(nPortaEmUso, "Erro ao configurar twist.nRet " & nRet)
        Else
            MostraStatus(nPortaEmUso, "Twist configurado para a porta corrente! Twist1:" & txtTwist1.Text & " Twist2:" & txtTwist2.Text)
        End If

    End Sub
    Private Sub chkHabilitaFSK_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHabilitaFSK.CheckedChanged

        '=====================================================
        '[chkHabilitaFSK_CheckedChanged]
        '
        'Descrição: Habilita a detecção FSK   
        'Entrada: Ninguém
        'Saída  : Ninguém
        'Versão : 1.0.1
        '=====================================================

        Dim nCont As Short

        ' Switches every port the library reports, not only the working range. The second argument
        ' is 1 when the box is checked and 0 when it is cleared, and the results are ignored.
        If (Not chkHabilitaFSK.Checked) Then

            For nCont = 1 To vlib.GetPortsCount()
                vlib.EnableFSKDetection(nCont, 0, 0)
            Next

        Else

            For nCont = 1 To vlib.GetPortsCount()
                vlib.EnableFSKDetection(nCont, 1, 0)
            Next

        End If

    End Sub
    Private Sub btnOpenDialogArquivoAudio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenDialogArquivoAudio.Click
        '=====================================================
        '[btnOpenDialogArquivoAudio_Click]
        '
        'Descrição: Abre caixa de dialogo(open file) para selecionar arquivo.
        'Entrada: Ninguém
        'Saída  : Ninguém
        'Versão : 1.0.1
        '=====================================================

        If OpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Only an OK result replaces the file name; cancelling keeps the previous text.
            txtArquivoDeAudio.Text = OpenFileDialog.FileName
        End If
    End Sub

    Private Sub txtCanal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCanal.ValueChanged
        '=====================================================
        '[txtCanal_ValueChanged]
        '
        'Descrição: Muda o canal de atuação
        'Entrada: Ninguém
        'Saída  : Ninguém
        'Versão : 1.0.1
        'Alterações: Correção de erros de codigo
        '=====================================================

        Dim iRet As Integer

        ' Before switching, the old port is taken out of monitoring: a recording on it is stopped,
        ' its input buffer is released, and then its monitor is turned off. At this point
        ' nPortaEmUso still holds the previous port.
        If ckMonitorarAudio.Checked = True Then

            If vlib.IsRecording(nPortaEmUso) = True Then

                iRet = vlib.StopRecordFile(nPortaEmUso)
                If iRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao interromper gravação.nRet " & iRet)
                End If

                iRet = vlib.DisableInputBuffer(nPortaEmUso)
                If iRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao desabilitar Input Buffer.nRet " & iRet)
                End If

            End If

            iRet = vlib.AudioMonitor(nPortaEmUso, 0)
            If iRet <> 0 Then
                MostraStatus(nPortaEmUso, "Erro ao desabilitar monitoração de audio.nRet " & iRet)
            End If

        End If

        'Atribui resultado de txtCanal
        ' Value, não Text: no ValueChanged o Text ainda traz o valor anterior
        nPortaEmUso = CShort(txtCanal.Value)

        'Controla porta Fora do Limite Sequer
        If nPortaEmUso < txtCanal.Minimum Then
            ' The clamps keep the port within the control's limits. For example, with limits 1 and
            ' 4, a value of 6 becomes 4.
            nPortaEmUso = txtCanal.Minimum
        End If

        ' Controla porta extrapolando o limite padrão, pode ser resolvido no setup
        If nPortaEmUso > txtCanal.Maximum Then
            nPortaEmUso = txtCanal.Maximum
        End If

        'Atualiza monitoração em tempo real se estiver marcada para monitorar
        If ckMonitorarAudio.Checked = True Then

            ' Monitoring moves to the new port, again accepting 1283 from EnableInputBuffer. The
            ' AudioMonitor result is not checked here.
            iRet = vlib.EnableInputBuffer(nPortaEmUso, 1)
            If iRet <> 0 And iRet <> 1283 Then
                MostraStatus(nPortaEmUso, "Erro ao habilitar input buffer.nRet " & iRet)
            End If

            vlib.AudioMonitor(nPortaEmUso, 1)

        End If

    End Sub

    Private Sub txtSensPulso_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSensPulso.ValueChanged

        '=====================================================
        '[txtSensPulso_ValueChanged]
        '
        'Descrição: Muda sensibilidade da função de detecção de pulso
        'Entrada: Ninguém
        'Saída  : Ninguém
        'Versão : 1.0.1
        'Alterações: Correção de erros de codigo
        '=====================================================

        Dim nRet As Short
        Dim nCont As Short

        ' Runs over each port in the range whenever the value changes. With the driver stopped, a
        ' warning is logged instead.
        If (vlib.DriverEnabled) Then
            For nCont = nCanalInicial To nCanalFinal
                ' Called on every port of the range whatever the ON/OFF selection, with the value
                ' converted implicitly from the control.
                nRet = vlib.EnablePulseDetection(nCont, txtSensPulso.Value)
                If nRet <> 0 Then
                    MostraStatus(nCont, "Erro ao alterar a sensibilidade de pulso.nRet " & nRet)
                Else
                    MostraStatus(nCont, "Sensibilidade de pulso alterada")
                End If
            Next
        Else
            MostraStatus(0, "ATENÇÃO: O Driver Não Está Inicializado")
        End If

    End Sub


    Private Sub txtLimiarSilencio_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLimiarSilencio.ValueChanged

        '=====================================================
        '[txtLimiarSilencio_ValueChanged]
        '
        'Descrição: Muda sensibilidade da função de atendimento por audio
        'Entrada: Ninguém
        'Saída  : Ninguém
        'Versão : 1.0.1
        'Alterações: Correção de erros de codigo
        '=====================================================

        Dim nRet As Short
        Dim nCont As Short

        ' Runs only while the driver is up and logs nothing otherwise. The value converts
        ' implicitly, so a value of -30 goes to every port in the range, the same value
        ' btnIniciaDriver set from the text.
        If (vlib.DriverEnabled) Then
            For nCont = nCanalInicial To nCanalFinal
                nRet = vlib.SetSilenceThreshold(nCont, txtLimiarSilencio.Value)
                If nRet <> 0 Then
                    MostraStatus(nCont, "Erro ao setar limiar para detecção de atendimento.nRet " & nRet)
                Else
                    MostraStatus(nCont, "Limiar para detecção de atendimento alterada")
                End If
            Next
        End If

    End Sub


    Private Sub txtGanhoGravacao_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGanhoGravacao.ValueChanged

        '=====================================================
        '[txtGanhoGravacao_ValueChanged]
        '
        'Descrição: Muda o ganho de gravação
        'Entrada: Ninguém
        'Saída  : Ninguém
        'Versão : 1.0.1
        'Alterações: Correção de erros de codigo
        '=====================================================

        Dim nRet As Short

        ' Gain changes reach only nPortaEmUso. Other ports get a gain when btnGravar_Click sets it
        ' from the text before recording on them.
        If (vlib.DriverEnabled) Then
            nRet = vlib.SetRecordGain(nPortaEmUso, txtGanhoGravacao.Value)
            If nRet <> 0 Then
                MostraStatus(nPortaEmUso, "Erro ao setar 'Ganho de Gravacao'.nRet " & nRet)
            Else
                MostraStatus(nPortaEmUso, "Ganho de gravação alterado.")
            End If
        Else
            MostraStatus(0, "ATENÇÃO: O Driver Não Está Inicializado")
        End If

    End Sub

    ''' <summary>
    ''' Handles Click, so the StockSigs path reaches vlib only when the box is clicked. The default
    ''' path written by HabilitaTelaStartVoicerLib is not applied until then.
    ''' </summary>
    Private Sub txtCaminhoStockSigs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCaminhoStockSigs.Click

        '=====================================================
        '[txtCaminhoStockSigs_TextChanged]
        '
        'Descrição: Habilita o caminho do direotio do StockSigs
        '           
        '           
        'Entrada: Ninguém
        'Saída  : Ninguém
        'Versão : 1.0.1
        '=====================================================

        vlib.StockSigPath = txtCaminhoStockSigs.Text

    End Sub

    ''' <summary>
    ''' Handles Click, so only user clicks run it, and Checked already shows the new state when
    ''' Click is raised. The port comes from txtCanal.Text rather than nPortaEmUso.
    ''' </summary>
    Private Sub ckMonitorarAudio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckMonitorarAudio.Click

        '=====================================================
        '[ckMonitorarAudio_CheckedChanged]
        '
        'Descrição: Habilita o Input Buffer para monitoração ou o desabilita
        '(monitoração em tempo real),
        '(foi usada a verificação da condição diferente de 1283 para
        'evitar retorno de erros indesejados, visto que a VL_NOTSUPPORTED
        'é chamada quando no evento OnRecordStop é verificada a interrupção
        'de um arquivo totalmente reproduzido(sem a parada)
        'ou seja, uma exibição de erro indesejada.
        'Entrada: Ninguém
        'Saída  : Ninguém
        'Versão : 1.0.1
        '=====================================================

        Dim nRet As Integer

        If ckMonitorarAudio.Checked = True Then
            nRet = vlib.EnableInputBuffer(CInt(txtCanal.Text), 0)
            If nRet <> 0 And nRet <> 1283 Then
                MostraStatus(CInt(txtCanal.Text), "Erro ao habilitar input buffer.nRet " & nRet)
            End If

            nRet = vlib.AudioMonitor(CInt(txtCanal.Text), 1)
            If nRet <> 0 Then
                MostraStatus(CInt(txtCanal.Text), "Erro ao habilitar monitoração do audio.nRet " & nRet)
            End If
        Else
            ' While the port is recording, the monitor and the buffer are left on.
            ' vlib_OnRecordStop then sees monitoring unchecked and disables the buffer when the
            ' recording ends.
            If vlib.IsRecording(CInt(txtCanal.Text)) = False Then

                nRet = vlib.AudioMonitor(CInt(txtCanal.Text), 0)
                If nRet <> 0 Then
                    MostraStatus(CInt(txtCanal.Text), "Erro ao desabilitar monitoração do audio.nRet " & nRet)
                End If

                nRet = vlib.DisableInputBuffer(CInt(txtCanal.Text))
                If nRet <> 0 Then
                    MostraStatus(CInt(txtCanal.Text), "Erro ao desabilitar input buffer .nRet " & nRet)
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Applies the chosen format to both playback and recording on nPortaEmUso as soon as the index
    ''' changes, including when HabilitaTelaStartVoicerLib sets index 0. Switching ports in txtCanal
    ''' does not reapply it, but btnFalar_Click and btnGravar_Click set it again before each use.
    ''' </summary>
    Private Sub cbFormatoAudio_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFormatoAudio.SelectedIndexChanged

        '=====================================================
        '[cbFormatoAudio_SelectedIndexChanged]
        '
        'Descrição: Altera o tipo de formato para reprodução
        'Entrada: Ninguém
        'Saída  : Ninguém
        'Versão : 1.0.1
        'Alterações: Correção de erros de codigo
        '=====================================================

        Dim nRet As Short

        ' With index -1 no branch matches and nothing is sent to the library.
        Select Case cbFormatoAudio.SelectedIndex
            Case 0 'ffWaveULaw
                nRet = vlib.SetPlayFormat(nPortaEmUso, 0)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de reprodução como ffWaveULaw.nRet " & nRet)
                Else
                    MostraStatus(nPortaEmUso, "Setou formato de reprodução como ffWaveULaw")
                End If

                nRet = vlib.SetRecordFormat(nPortaEmUso, 0)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de gravação como ffWaveULaw.nRet " & nRet)
                Else
                    MostraStatus(nPortaEmUso, "Setou formato de gravação como ffWaveULaw")
                End If

            Case 1 'ffWavePCM
                nRet = vlib.SetPlayFormat(nPortaEmUso, 2)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de reprodução como ffWavePCM.nRet " & nRet)
                Else
                    MostraStatus(nPortaEmUso, "Setou formato de reprodução como ffWavePCM")
                End If

                nRet = vlib.SetRecordFormat(nPortaEmUso, 2)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de gravação como ffWavePCM.nRet " & nRet)
                Else
                    MostraStatus(nPortaEmUso, "Setou formato de gravação como ffWavePCM")
                End If

            ' Indexes 2 and 5 both send code 3 and differ only in the SetGSMMode call that comes
            ' first.
            Case 2 'ffGsm610
                'Operação sobre o formato ffGSMRaw
                vlib.SetGSMMode(0)

                nRet = vlib.SetPlayFormat(nPortaEmUso, 3)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de reprodução como ffGsm610.nRet " & nRet)
                Else
                    MostraStatus(nPortaEmUso, "Setou formato de reprodução como ffGsm610")
                End If

                nRet = vlib.SetRecordFormat(nPortaEmUso, 3)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de gravação como ffGsm610.nRet " & nRet)
                Else
                    MostraStatus(nPortaEmUso, "Setou formato de gravação como ffGsm610")
                End If

            Case 3 'ffWaveALaw
                nRet = vlib.SetPlayFormat(nPortaEmUso, 4)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de reprodução como ffWaveALaw.nRet " & nRet)
                Else
                    MostraStatus(nPortaEmUso, "Setou formato de reprodução como ffWaveALaw")
                End If

                nRet = vlib.SetRecordFormat(nPortaEmUso, 4)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de gravação como ffWaveALaw.nRet " & nRet)
                Else
                    MostraStatus(nPortaEmUso, "Setou formato de gravação como ffWaveALaw")
                End If

            Case 4 'ff49

                nRet = vlib.SetPlayFormat(nPortaEmUso, 5)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de reprodução como ffWave49.nRet " & nRet)
                Else
                    MostraStatus(nPortaEmUso, "Setou formato de reprodução como ffWave49")
                End If

                nRet = vlib.SetRecordFormat(nPortaEmUso, 5)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de gravação como ffWave49.nRet " & nRet)
                Else
                    MostraStatus(nPortaEmUso, "Setou formato de gravação como ffWave49")
                End If

            Case 5 'ffGsmRaw
                vlib.SetGSMMode(1)
                nRet = vlib.SetPlayFormat(nPortaEmUso, 3)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de reprodução GSM.nRet " & nRet)
                Else
                    MostraStatus(nPortaEmUso, "Setou formato de reprodução como GSM")
                End If

                nRet = vlib.SetRecordFormat(nPortaEmUso, 3)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de gravação GSM.nRet " & nRet)
                Else
                    MostraStatus(nPortaEmUso, "Setou formato de gravação como GSM")
                End If
        End Select

    End Sub

End Class
