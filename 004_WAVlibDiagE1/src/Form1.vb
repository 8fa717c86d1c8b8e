' Drives E1 telephony cards through the vlib control from a single form. On load only the
' initialization tab is shown; a timer then starts the library, lists the cards, creates E1
' threads, applies R2 defaults and reveals the configuration and monitoring tabs. Alarm events
' fill a card-by-span table, rcStructAlarm, and the card and span chosen in two combo boxes
' (nPlacaCorrente, nSpanCorrente) decide which entry colours the indicators. The apply button
' pushes sync, CRC4 and R2 settings, and a one-shot timer then polls alarm status and reports the
' outcome. Channel buttons turn the channel box and the selected span into an absolute port for
' pickup, hangup, dial, play and record, and closing the form destroys the E1 threads and shuts
' the library down.
Imports System.Runtime.InteropServices
Imports System.IO

Public Class Form1

    ''' <summary>
    ''' MAXCARD and MAXSPAM are the upper bounds of the arrays below. VB arrays include index 0 up
    ''' to the bound, so the alarm table has rows 0 to 10 and columns 0 to 2, and the code fills it
    ''' from index 1.
    ''' </summary>
    Public Const MAXCARD = 10
    Public Const MAXSPAM = 2
    Public Const CCS = 0
    Public Const CAS = 1
    ''' <summary>
    ''' Alarm state per card and span. It is written by vlib_OnE1Alarm and
    ''' InicializaContadoresAlarmes and read by AtualizaAlarme, and each state field holds 1 when
    ''' raised and 0 when clear. For example, the SYNC alarm of card 2, span 1 is rcStructAlarm(2,
    ''' 1).ALARM_SYNC_state.
    ''' </summary>
    Public rcStructAlarm(MAXCARD, MAXSPAM) As stAlarmes
    ''' <summary>
    ''' Text that GetCardInfo returns for each card, indexed by card number from 1. It is copied
    ''' into memCardInfo whenever the card selection changes.
    ''' </summary>
    Public sInfo(MAXCARD) As String

    ''' <summary>
    ''' Set only by InicializaPlacas after a successful start, and left at 0 otherwise. With 0, the
    ''' card and port loops in the apply, timer and closing handlers run no iterations.
    ''' </summary>
    Public nQtdePlacas As Integer
    Public nQtdePortas As Integer
    ''' <summary>
    ''' The card and span shown on screen, both 1-based: each is the combo box's selected index plus
    ''' one. Both are 0 until the first selection.
    ''' </summary>
    Public nPlacaCorrente As Integer
    Public nSpanCorrente As Integer


    ''' <summary>
    ''' Marks every alarm except RSLIP as raised for each card and each of its spans, so the
    ''' indicators stay red until an OnE1Alarm event reports the alarm as cleared. RSLIP starts
    ''' clear. The card count is read from the library on each call, not from nQtdePlacas.
    ''' </summary>
    Public Sub InicializaContadoresAlarmes()

        Dim i, j, nNumCard, nNumSpans As Integer
        nNumCard = vlib.GetCardsCount
        For i = 1 To nNumCard
            ' Integer division gives the number of spans: 60 ports make 2 spans, 30 make 1, and
            ' fewer than 30 make 0, which leaves that card's entries as they were.
            nNumSpans = vlib.GetCardPortsCount(i) \ 30
            For j = 1 To nNumSpans
                rcStructAlarm(i, j).ALARM_RAIS_state = 1
                rcStructAlarm(i, j).ALARM_AISS_state = 1
                rcStructAlarm(i, j).ALARM_AIS16S_state = 1
                rcStructAlarm(i, j).ALARM_LOSS_state = 1
                rcStructAlarm(i, j).ALARM_CRC4_state = 1
                rcStructAlarm(i, j).ALARM_MFSYNC_state = 1
                rcStructAlarm(i, j).ALARM_SYNC_state = 1
                rcStructAlarm(i, j).ALARM_RSLIP_state = 0
            Next
        Next

    End Sub

    ''' <summary>
    ''' Rebuilds cbSpan for the card selected in cbPlaca. SelectedItem is read without a check, so a
    ''' card must already be selected when this runs.
    ''' </summary>
    Public Sub AtualizaSpans()

        Dim sPlaca As String
        sPlaca = cbPlaca.SelectedItem.ToString
        cbSpan.Items.Clear()
        ' Every card, including one with an unknown model and an empty entry, gets span 1.
        cbSpan.Items.Add("1")
        ' Drops the "(n)" prefix that InicializaPlacas puts before the model, so "(1)VB6060PCI"
        ' becomes "VB6060PCI" and the empty entry of an unknown card stays empty. Only the two
        ' VB6060 models get a second span.
        Dim sModelo As String = sPlaca.Substring(sPlaca.IndexOf(")") + 1)
        If sModelo = "VB6060PCI" Or sModelo = "VB6060PCIe" Then
            cbSpan.Items.Add("2")
        End If
        ' Selecting span 1 raises cbSpan's SelectedIndexChanged, which sets nSpanCorrente and repaints the
        ' alarms. A card change therefore always returns to span 1.
        cbSpan.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Repaints every alarm indicator from the table entry of the card and span on screen, and does
    ''' nothing while the driver is not enabled. A state other than 0 or 1 leaves that indicator's
    ''' colour as it was.
    ''' </summary>
    Public Sub AtualizaAlarme()

        Dim nAlarmeSoma As Integer = 0

        If vlib.DriverEnabled Then

            If rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_RSLIP_state = 1 Then
                lblRSLIP.ForeColor = Color.Red
            ElseIf rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_RSLIP_state = 0 Then
                lblRSLIP.ForeColor = Color.Black
            End If

            If rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_RAIS_state = 1 Then
                lblRAIS.ForeColor = Color.Red
            ElseIf rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_RAIS_state = 0 Then
                lblRAIS.ForeColor = Color.Black
            End If

            If rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_AISS_state = 1 Then
                lblAISS.ForeColor = Color.Red
            ElseIf rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_AISS_state = 0 Then
                lblAISS.ForeColor = Color.Black
            End If

            If rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_AIS16S_state = 1 Then
                lblAIS16S.ForeColor = Color.Red
            ElseIf rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_AIS16S_state = 0 Then
                lblAIS16S.ForeColor = Color.Black
            End If

            ' LOSS is shown as a filled shape instead of a label, so its clear state is
            ' GreenYellow rather than Black.
            If rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_LOSS_state = 1 Then
                spLoss.FillColor = Color.Red
            ElseIf rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_LOSS_state = 0 Then
                spLoss.FillColor = Color.GreenYellow
            End If

            If rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_CRC4_state = 1 Then
                lblCRC4SYNC.ForeColor = Color.Red
            ElseIf rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_CRC4_state = 0 Then
                lblCRC4SYNC.ForeColor = Color.Black
            End If

            If rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_MFSYNC_state = 1 Then
                lblMFSYNC.ForeColor = Color.Red
            ElseIf rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_MFSYNC_state = 0 Then
                lblMFSYNC.ForeColor = Color.Black
            End If

            If rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_SYNC_state = 1 Then
                lblSYNC.ForeColor = Color.Red
            ElseIf rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_SYNC_state = 0 Then
                lblSYNC.ForeColor = Color.Black
            End If

            ' The overall indicator adds six states, leaving out LOSS and RSLIP, which have only
            ' their own indicators. For example, SYNC = 1 with the other five at 0 gives a sum of
            ' 1, and spAlarme turns red.
            nAlarmeSoma += rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_SYNC_state
            nAlarmeSoma += rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_MFSYNC_state
            nAlarmeSoma += rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_CRC4_state
            nAlarmeSoma += rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_AIS16S_state
            nAlarmeSoma += rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_AISS_state
            nAlarmeSoma += rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_RAIS_state

            If nAlarmeSoma <> 0 Then
                spAlarme.FillColor = Color.Red
            Else
                spAlarme.FillColor = Color.GreenYellow
            End If
        End If

    End Sub

    ''' <summary>
    ''' Starts the library and prepares the cards and ports. It returns 1 on success and 0 when
    ''' StartVoicerLib fails, and on 0 tmrInicializacao_Tick exits the application. The order of
    ''' steps matters: cards are listed and one is selected before the threads are created, and card
    ''' info is read only after the port loops.
    ''' </summary>
    Public Function InicializaPlacas() As Integer

        Dim nCardType As Int32
        Dim pCardInfo As IntPtr
        Dim nRetorno As Int16
        Dim nCanal As Int16
        Dim nCard As Int16
        Dim sModeloDaPlaca As String
        ' A 300-byte unmanaged buffer that GetCardInfo fills with a string. It is freed on the
        ' failure path and again after the card info loop, so each way out releases it once.
        pCardInfo = Marshal.AllocHGlobal(300)
        ' Reset so that no stale selection indexes the alarm table before cbPlaca is filled again.
        nPlacaCorrente = 0
        nSpanCorrente = 0
        lblDescricaoErro.Text = ""
        lblAplicarConf.Text = ""

        'Verfica o caminho da instalação da voicerLib4
        If Directory.Exists("\Arquivos de Programas") Then
            ' The leading backslash makes these paths relative to the root of the current drive.
            ' The Portuguese folder name is tried before the English one, and if neither folder
            ' exists, ConfigPath keeps its previous value.
            vlib.ConfigPath = "\Arquivos de Programas\VoicerLib4"
        ElseIf Directory.Exists("\Program Files") Then
            vlib.ConfigPath = "\Program Files\VoicerLib4"
        End If

        'Inicializa a voicerlib
        nRetorno = vlib.StartVoicerLib

        'Verifica se a inicialização gerou erro e mostra na tela o resultado
        If nRetorno <> 0 Then
            ' The error path colours both labels red and returns before any card or port is
            ' touched.
            lblRetornoVoicerlib.ForeColor = Color.Red
            lblDescricaoErro.ForeColor = Color.Red
            MostraRetornoStartVoicerlib(0, nRetorno, "Erro ao inicializar a VoicerLib")
            ' Freed here because the early return skips the FreeHGlobal after the card info loop.
            Marshal.FreeHGlobal(pCardInfo)
            Return 0
        Else
            MostraRetornoStartVoicerlib(0, nRetorno, "Inicializou a Voicerlib")
            lblRetornoVoicerlib.ForeColor = Color.Black
            lblDescricaoErro.ForeColor = Color.Black

            ' 623 is the same value that btnMonitorarSinalizacaoR2_Click names in its firewall
            ' prompt.
            vlib.EnableDebug(623)

            'obtém a quantidade de placas
            nQtdePlacas = vlib.GetCardsCount

            'obtém a quantidade de portas da voicerlib
            nQtdePortas = vlib.GetPortsCount

            'obtém os modelos das placas instaladas
            For nCard = 1 To nQtdePlacas

                ' An unknown type code adds an empty entry, so cbPlaca still keeps one entry per
                ' card and index n - 1 maps to card n. Two different codes produce the same
                ' VB6060PCI label.
                nCardType = vlib.GetCardType(nCard)

                Select Case (nCardType)

                    Case 17984
                        sModeloDaPlaca = "(" & nCard & ")" & "VB6060PCI"

                    Case 18432
                        sModeloDaPlaca = "(" & nCard & ")" & "VB6060PCI"

                    Case 19969
                        sModeloDaPlaca = "(" & nCard & ")" & "VB6060PCIe"

                    Case 18944
                        sModeloDaPlaca = "(" & nCard & ")" & "VB3030PCI"

                    Case 20481
                        sModeloDaPlaca = "(" & nCard & ")" & "VB3030PCIe"

                    Case Else
                        sModeloDaPlaca = ""

                End Select

                ' Each entry begins with "(n)", which AtualizaSpans strips off to recover the
                ' model name.
                cbPlaca.Items.Add(sModeloDaPlaca)

            Next

            ' Selecting index 0 raises cbPlaca's SelectedIndexChanged, which sets nPlacaCorrente to 1 and
            ' fills cbSpan. The memCardInfo line after the GetCardInfo loop relies on that value.
            ' cbPlaca holds one entry per card, so index 0 exists only when at least one card was
            ' found.
            cbPlaca.SelectedIndex = 0

            'Criação das threads E1
            For nCanal = 1 To nQtdePortas
                ' Only ports whose interface is 1 get an E1 thread. The same test guards the R2
                ' defaults below and the thread teardown in Form1_FormClosed. A failure is
                ' reported for that port, and the loop goes on.
                If vlib.GetPortInterface(nCanal) = 1 Then
                    nRetorno = vlib.CreateE1Thread(nCanal)
                    If nRetorno <> 0 Then
                        MostraStatus(nCanal, nRetorno, "Erro ao criar thread E1")
                    End If
                End If
            Next

            For nCard = 1 To nQtdePlacas
                ' Sync mode 1 is the one the apply handler's messages call SYNC_LINE_A. The return
                ' value of SetAlarmMode is not checked.
                If vlib.GetCardInterface(nCard) = 1 Then
                    nRetorno = vlib.SetCardSyncMode(nCard, 1)
                    If nRetorno <> 0 Then
                        MostraStatus(nCard, nRetorno, "Erro ao configurar o sincronismo")
                    End If
                    'seta O modo de CAS
                    vlib.SetAlarmMode(nCard, 2)
                End If


            Next


            'Inicializar com alguns valores  padrões para a sinalização R2

            For nCanal = 1 To nQtdePortas
                If vlib.GetPortInterface(nCanal) = 1 Then
                    vlib.ConfigE1Thread(nCanal, 10, 1)                                 'configura Group II
                    vlib.SetPortID(nCanal, "1155550100")
                    vlib.ConfigE1Thread(nCanal, 7, 4)                                  'configura Digits 
                    vlib.ConfigE1Thread(nCanal, 9, 1)                                  'configura Group B
                    vlib.ConfigE1Thread(nCanal, 8, 2)
                End If
            Next

            'Obtem o revision level dos cards
            For nCard = 1 To vlib.GetCardsCount
                ' The loop bound comes from GetCardsCount rather than nQtdePlacas. Each card's
                ' string is copied out of the shared buffer into sInfo before the next call
                ' overwrites it, and PtrToStringAnsi reads up to the first null byte.
                vlib.GetCardInfo(nCard, pCardInfo)
                sInfo(nCard) = Marshal.PtrToStringAnsi(pCardInfo)
            Next
            ' When cbPlaca's selection event filled memCardInfo earlier, sInfo was still empty, so
            ' the text is assigned again once the info has been read.
            Marshal.FreeHGlobal(pCardInfo)

            'Atualiza memCardInfo
            memCardInfo.Text = sInfo(nPlacaCorrente)


            'Adiciona os tabs do Programa e seta o primeiro selecionado
            tbPrincipal.Controls.Add(tbConfiguracoes)
            ' Re-adds the tabs that IniciaTela removed, which happens only after a successful
            ' start, and brings the monitoring tab to the front.
            tbPrincipal.Controls.Add(tbMonitoracao)
            tbPrincipal.SelectedTab = tbMonitoracao

            'Inicializa as configurações do R2MFC
            txtGroup2.Text = "1"
            ' These initial values for the R2 fields reach the ports only when the apply button is
            ' pressed; the port defaults were already sent by ConfigE1Thread above.
            txtGrupoB.Text = "1"
            txtNumerosRecebidos.Text = "8"
            txtIdentificacao.Text = "55550100"
            rbSincLinha1.Checked = True
            ' The index of cbFormatoDeAudio is mapped to the format codes passed to
            ' SetRecordFormat and SetPlayFormat in the record and play handlers.
            cbFormatoDeAudio.SelectedIndex = 0  'inicialmente formato ULaw

            ' On success the caller calls AtualizaSpans once more and clears the waiting message.
            Return 1
        End If

    End Function

    ''' <summary>
    ''' Leaves only the initialization tab visible until InicializaPlacas succeeds.
    ''' </summary>
    Public Sub IniciaTela()
        tbPrincipal.SelectedTab = tbInicializacao

        tbPrincipal.Controls.Remove(tbConfiguracoes)
        tbPrincipal.Controls.Remove(tbMonitoracao)

    End Sub

    Private Sub btnProcuraArquivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcuraArquivo.Click
        'abre o arquivo e obtém o caminho do arquivo selecionado
        If OpenFileDialogArquivoAudio.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtCaminhoArquivo.Text = OpenFileDialogArquivoAudio.FileName
        End If
    End Sub

    ''' <summary>
    ''' Destroys the E1 thread of each port whose interface is 1, then shuts the library down only
    ''' while the driver is enabled. If the start failed, nQtdePortas is still 0 and the thread loop
    ''' runs no iterations.
    ''' </summary>
    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim nRetorno As Int16
        Dim nCanal As Int16
        For nCanal = 1 To nQtdePortas
            If vlib.GetPortInterface(nCanal) = 1 Then       'R2MFC
                nRetorno = vlib.DestroyE1Thread(nCanal)
                If nRetorno <> 0 Then
                    MostraStatus(nCanal, nRetorno, "Erro ao destruir thread E1")
                End If
            End If
        Next
        ' Shutdown runs after every thread has been destroyed, so no port loop calls into the
        ' library once it is shut down.
        If vlib.DriverEnabled Then
            nRetorno = vlib.ShutdownVoicerLib
            MostraStatus(0, nRetorno, "Finalizacao da VoicerLib")
        End If

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'inicializa a tela apresentando apenas a guia de inicializacao
        lblRetornoVoicerlib.Text = "A VoicerLib está sendo inicializada, aguarde..."
        ' The library is started later by tmrInicializacao_Tick, not here, so the form and its
        ' waiting message appear first.
        IniciaTela()

        'aguarda 1 segundo para inicializar a VoicerLib
        tmrInicializacao.Enabled = True

    End Sub

    ''' <summary>
    ''' Applies the sync, CRC4 and R2 settings to every card whose interface is 1, then starts
    ''' TmrLabel to poll the alarms. An error is reported but does not stop the loops, and
    ''' lblAplicarConf keeps the last error text written.
    ''' </summary>
    Private Sub btnAplicarConfiguracoes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAplicarConfiguracoes.Click
        btnAplicarConfiguracoes.Cursor = Cursors.WaitCursor
        ' Cleared so the outcome of this apply is decided only by errors raised during it. The
        ' alarm table is then reset to raised, so the indicators show red until new events arrive.
        lblAplicarConf.Text = ""

        'Inicializa os contadores de alarmes para assim possibilitar a atualização
        InicializaContadoresAlarmes()

        Dim i As Int16

        For i = 1 To nQtdePlacas

            Dim nRetorno As Int16
            Dim k As Int16

            ' Cards with any other interface get no sync, CRC4 or port settings.
            If vlib.GetCardInterface(i) = 1 Then
                'Verifica se o sincronismo que foi configurado
                If rbSincInterno.Checked Then
                    ' The radio buttons map to sync modes 3 (internal), 1 (line A) and 2 (line B),
                    ' as the error texts name them. If none is checked, the sync mode is left
                    ' unchanged.
                    nRetorno = vlib.SetCardSyncMode(i, 3)
                    If nRetorno <> 0 Then
                        MostraStatus(i, nRetorno, "Erro ao configurar o sincronismo como SYNC_INTERNAL")
                        lblAplicarConf.Text = "Erro ao configurar o sincronismo"
                        btnAplicarConfiguracoes.Cursor = Cursors.Default
                    End If
                ElseIf rbSincLinha1.Checked Then
                    nRetorno = vlib.SetCardSyncMode(i, 1)
                    If nRetorno <> 0 Then
                        MostraStatus(i, nRetorno, "Erro ao configurar o sincronismo como SYNC_LINE_A")
                        lblAplicarConf.Text = "Erro ao configurar o sincronismo"
                        btnAplicarConfiguracoes.Cursor = Cursors.Default
                    End If
                ElseIf rbSincLinha2.Checked Then
                    nRetorno = vlib.SetCardSyncMode(i, 2)
                    If nRetorno <> 0 Then
                        MostraStatus(i, nRetorno, "Erro ao configurar o sincronismo como SYNC_LINE_B")
                        lblAplicarConf.Text = "Erro ao configurar o sincronismo"
                        btnAplicarConfiguracoes.Cursor = Cursors.Default
                    End If
                End If

                'Verifica se o CRC4 está habilitado para ambas as placas.
                If vlib.GetCardPortsCount(i) = 60 Then
                    ' A 60-port card has two spans, and the CRC4 option is set on both. A 30-port
                    ' card has it set on span 1 only, and cards with any other port count are left
                    ' unchanged.
                    If ckHabilitaCRC4.Checked Then
                        vlib.SetE1CRC4Option(i, 1, 1)
                        vlib.SetE1CRC4Option(i, 2, 1)
                    Else
                        vlib.SetE1CRC4Option(i, 1, 0)
                        vlib.SetE1CRC4Option(i, 2, 0)
                    End If
                ElseIf (vlib.GetCardPortsCount(i) = 30) Then
                    ' IIf gives 1 when the box is checked and 0 otherwise, matching the two
                    ' branches used for 60-port cards.
                    vlib.SetE1CRC4Option(i, 1, IIf(ckHabilitaCRC4.Checked, 1, 0))
                End If

                ' The inner loop runs over every port in the system, not only those of card i, so
                ' with two E1 cards each port receives the same settings once per card. The field
                ' texts are passed as strings, and the KeyPress handlers limit what can be typed
                ' into them. An empty field stops the whole apply before TmrLabel starts, and the
                ' ports already handled keep their new settings.
                For k = 1 To nQtdePortas
                    'Verfica a quantidade de digitos a serem recebidos
                    If txtNumerosRecebidos.Text <> "" Then
                        nRetorno = vlib.ConfigE1Thread(k, 7, txtNumerosRecebidos.Text)
                        If nRetorno <> 0 Then
                            MostraStatus(k, nRetorno, "Erro ao configurar o número de dígitos a receber")
                            lblAplicarConf.Text = "Erro ao configurar o número de dígitos a receber"
                            btnAplicarConfiguracoes.Cursor = Cursors.Default
                        End If
                    Else
                        ' The message box offers only OK, so once it is dismissed the empty field
                        ' gets focus and the apply stops.
                        If MsgBox("Insira o número de dígitos recebidos", MsgBoxStyle.Exclamation, "Atenção, preencha corretamente os campos") = MsgBoxResult.Ok Then
                            txtNumerosRecebidos.Focus()
                            btnAplicarConfiguracoes.Cursor = Cursors.Default
                            Exit Sub
                        End If
                    End If

                    'Verfica o Grupo B
                    If txtGrupoB.Text <> "" Then
                        nRetorno = vlib.ConfigE1Thread(k, 9, txtGrupoB.Text)
                        If nRetorno <> 0 Then
                            MostraStatus(k, nRetorno, "Erro ao configurar o Group B")
                            lblAplicarConf.Text = "Erro ao configurar o Group B"
                            btnAplicarConfiguracoes.Cursor = Cursors.Default
                        End If
                    Else
                        If MsgBox("Insira o Group B", MsgBoxStyle.Exclamation, "Atenção, preencha corretamente os campos") = MsgBoxResult.Ok Then
                            txtGrupoB.Focus()
                            btnAplicarConfiguracoes.Cursor = Cursors.Default
                            Exit Sub
                        End If
                    End If

                    'Verifica o ID do tronco
                    If txtIdentificacao.Text <> "" Then
                        nRetorno = vlib.SetPortID(k, txtIdentificacao.Text)
                        If nRetorno <> 0 Then
                            MostraStatus(k, nRetorno, "Erro ao setar a identificação do tronco")
                            lblAplicarConf.Text = "Erro ao setar a identificação do tronco"
                            btnAplicarConfiguracoes.Cursor = Cursors.Default
                        End If
                    Else
                        If MsgBox("Insira a identificação", MsgBoxStyle.Exclamation, "Atenção, preencha corretamente os campos") = MsgBoxResult.Ok Then
                            txtIdentificacao.Focus()
                            btnAplicarConfiguracoes.Cursor = Cursors.Default
                            Exit Sub
                        End If
                    End If

                    'Verifica o Group II
                    If txtGroup2.Text <> "" Then
                        nRetorno = vlib.ConfigE1Thread(k, 10, txtGroup2.Text)
                        If nRetorno <> 0 Then
                            MostraStatus(k, nRetorno, "Erro ao configurar Group II")
                            lblAplicarConf.Text = "Erro ao configurar Group II"
                            btnAplicarConfiguracoes.Cursor = Cursors.Default
                        End If
                    Else
                        If MsgBox("Insira o Group II", MsgBoxStyle.Exclamation, "Atenção, preencha corretamente os campos") = MsgBoxResult.Ok Then
                            txtGroup2.Focus()
                            btnAplicarConfiguracoes.Cursor = Cursors.Default
                            Exit Sub
                        End If
                    End If


                Next
            End If
        Next

        ' Set only when no step wrote an error, so TmrLabel_Tick can tell success from failure by
        ' this exact text.
        If lblAplicarConf.Text = "" Then lblAplicarConf.Text = "Configurações sendo aplicadas, aguarde..."
        'Inicializa o timer
        TmrLabel.Enabled = True
    End Sub

    ''' <summary>
    ''' Records one alarm change for the card and span given in the event, and recolours that
    ''' alarm's indicator only when it is the one on screen. Each case matches one power of two from
    ''' 1 to 128. Any other code changes no state, but the overall indicator is still recomputed.
    ''' </summary>
    Private Sub vlib_OnE1Alarm(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnE1AlarmEvent) Handles vlib.OnE1Alarm

        Dim nAlarmeSoma As Integer = 0
        'Gerenciador de alarmes

        Select Case e.alarmCode
            'Alarme de RSLIP
            Case 1
                If e.alarmData = 1 Then
                    ' e.card and e.e1Id index the table as they arrive, on the same 1-based scheme
                    ' that nPlacaCorrente and nSpanCorrente use to read it.
                    rcStructAlarm(e.card, e.e1Id).ALARM_RSLIP_state = 1
                    If nPlacaCorrente = e.card And nSpanCorrente = e.e1Id Then
                        lblRSLIP.ForeColor = Color.Red
                    End If
                Else
                    rcStructAlarm(e.card, e.e1Id).ALARM_RSLIP_state = 0
                    If nPlacaCorrente = e.card And nSpanCorrente = e.e1Id Then
                        lblRSLIP.ForeColor = Color.Black
                    End If
                End If
            ' For every alarm type, alarmData 1 raises and any other value clears.
            Case 2
                If e.alarmData = 1 Then
                    rcStructAlarm(e.card, e.e1Id).ALARM_RAIS_state = 1
                    If nPlacaCorrente = e.card And nSpanCorrente = e.e1Id Then
                        lblRAIS.ForeColor = Color.Red
                    End If
                Else
                    rcStructAlarm(e.card, e.e1Id).ALARM_RAIS_state = 0
                    If nPlacaCorrente = e.card And nSpanCorrente = e.e1Id Then
                        lblRAIS.ForeColor = Color.Black
                    End If
                End If
            Case 4
                If e.alarmData = 1 Then
                    rcStructAlarm(e.card, e.e1Id).ALARM_AISS_state = 1
                    If nPlacaCorrente = e.card And nSpanCorrente = e.e1Id Then
                        lblAISS.ForeColor = Color.Red
                    End If
                Else
                    rcStructAlarm(e.card, e.e1Id).ALARM_AISS_state = 0
                    If nPlacaCorrente = e.card And nSpanCorrente = e.e1Id Then
                        lblAISS.ForeColor = Color.Black
                    End If
                End If
            Case 8
                If e.alarmData = 1 Then
                    rcStructAlarm(e.card, e.e1Id).ALARM_AIS16S_state = 1
                    If nPlacaCorrente = e.card And nSpanCorrente = e.e1Id Then
                        lblAIS16S.ForeColor = Color.Red
                    End If
                Else
                    rcStructAlarm(e.card, e.e1Id).ALARM_AIS16S_state = 0
                    If nPlacaCorrente = e.card And nSpanCorrente = e.e1Id Then
                        lblAIS16S.ForeColor = Color.Black
                    End If
                End If
            Case 16
                If e.alarmData = 1 Then
                    rcStructAlarm(e.card, e.e1Id).ALARM_LOSS_state = 1
                    If nPlacaCorrente = e.card And nSpanCorrente = e.e1Id Then
                        spLoss.FillColor = Color.Red
                    End If
                Else
                    rcStructAlarm(e.card, e.e1Id).ALARM_LOSS_state = 0
                    If nPlacaCorrente = e.card And nSpanCorrente = e.e1Id Then
                        spLoss.FillColor = Color.GreenYellow
                    End If
                End If
            Case 32
                If e.alarmData = 1 Then
                    rcStructAlarm(e.card, e.e1Id).ALARM_CRC4_state = 1
                    If nPlacaCorrente = e.card And nSpanCorrente = e.e1Id Then
                        lblCRC4SYNC.ForeColor = Color.Red
                    End If
                Else
                    rcStructAlarm(e.card, e.e1Id).ALARM_CRC4_state = 0
                    If nPlacaCorrente = e.card And nSpanCorrente = e.e1Id Then
                        lblCRC4SYNC.ForeColor = Color.Black
                    End If
                End If
            Case 64
                If e.alarmData = 1 Then
                    rcStructAlarm(e.card, e.e1Id).ALARM_MFSYNC_state = 1
                    If nPlacaCorrente = e.card And nSpanCorrente = e.e1Id Then
                        lblMFSYNC.ForeColor = Color.Red
                    End If
                Else
                    rcStructAlarm(e.card, e.e1Id).ALARM_MFSYNC_state = 0
                    If nPlacaCorrente = e.card And nSpanCorrente = e.e1Id Then
                        lblMFSYNC.ForeColor = Color.Black
                    End If
                End If
            Case 128
                If e.alarmData = 1 Then
                    rcStructAlarm(e.card, e.e1Id).ALARM_SYNC_state = 1
                    If nPlacaCorrente = e.card And nSpanCorrente = e.e1Id Then
                        lblSYNC.ForeColor = Color.Red
                    End If
                Else
                    rcStructAlarm(e.card, e.e1Id).ALARM_SYNC_state = 0
                    If nPlacaCorrente = e.card And nSpanCorrente = e.e1Id Then
                        lblSYNC.ForeColor = Color.Black
                    End If
                End If
        End Select

        ' The overall indicator is computed from the span on screen, as in AtualizaAlarme.
        nAlarmeSoma += rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_SYNC_state
        nAlarmeSoma += rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_MFSYNC_state
        nAlarmeSoma += rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_CRC4_state
        nAlarmeSoma += rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_AIS16S_state
        nAlarmeSoma += rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_AISS_state
        nAlarmeSoma += rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_RAIS_state

        ' Alarms on spans that are not shown update only the table; they appear when that span is
        ' selected and AtualizaAlarme repaints.
        If nAlarmeSoma <> 0 Then
            spAlarme.FillColor = Color.Red
        Else
            spAlarme.FillColor = Color.GreenYellow
        End If

    End Sub

    ''' <summary>
    ''' lblAlarmeLoss is visible only while the pointer rests on spLoss.
    ''' </summary>
    Private Sub spLoss_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles spLoss.MouseHover
        lblAlarmeLoss.Visible = True
    End Sub

    Private Sub spLoss_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles spLoss.MouseLeave
        lblAlarmeLoss.Visible = False
    End Sub

    ''' <summary>
    ''' A key for which SoNumeros returns 0 is swallowed by setting Handled, so it never reaches the
    ''' box. The same filter guards the other numeric boxes below.
    ''' </summary>
    Private Sub txtNumerosRecebidos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumerosRecebidos.KeyPress
        Dim nKeyNum As Int16 = Asc(e.KeyChar)
        nKeyNum = SoNumeros(nKeyNum)
        If nKeyNum = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtGrupoB_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGrupoB.KeyPress
        Dim nKeyNum As Int16 = Asc(e.KeyChar)
        nKeyNum = SoNumeros(nKeyNum)
        If nKeyNum = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtIdentificacao_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIdentificacao.KeyPress
        Dim nKeyNum As Int16 = Asc(e.KeyChar)
        nKeyNum = SoNumeros(nKeyNum)
        If nKeyNum = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtGroup2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGroup2.KeyPress
        Dim nKeyNum As Int16 = Asc(e.KeyChar)
        nKeyNum = SoNumeros(nKeyNum)
        If nKeyNum = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The channel box feeds CShort in every channel button and port event handler, so this filter
    ''' limits what typing can put into that conversion.
    ''' </summary>
    Private Sub txtCanal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCanal.KeyPress
        Dim nKeyNum As Int16 = Asc(e.KeyChar)
        nKeyNum = SoNumeros(nKeyNum)
        If nKeyNum = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Starts recording the channel in txtCaminhoArquivo's path: it sets the record format from the
    ''' combo index, enables the input buffer, then calls RecordFile. Missing input is checked in
    ''' the order channel, path, format, and each gap brings up a message box and focuses the field.
    ''' </summary>
    Private Sub btnGravar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGravar.Click
        Dim nPort, nRetorno As Int16
        Dim sformatoDoArquivo As String
        sformatoDoArquivo = ""
        'Verifica qual o canal que deseja gravar
        If txtCanal.Text <> "" Then
            'Verifica se foi inserido o caminho do arquivo que deseja criar
            If txtCaminhoArquivo.Text <> "" Then
                'Verifica o formato do arquivo
                If cbFormatoDeAudio.Text <> "" Then

                    'Obtém a porta correta a ser reproduzida
                    nPort = vlib.GetAbsolutePortNumber(nPlacaCorrente, CShort(txtCanal.Text) + 30 * (nSpanCorrente - 1))

                    ' When GetAbsolutePortNumber returns 0, the handler ends without a message.
                    If nPort <> 0 Then
                        ' The combo index maps to a format code: 0 gives 0, 1 gives 2, 2 gives 3,
                        ' 3 gives 4 and 4 gives 5, the same mapping as in btnReproduzir_Click. A
                        ' failed format call leaves sformatoDoArquivo empty, and recording is
                        ' still attempted.
                        Select Case (cbFormatoDeAudio.SelectedIndex)

                            Case 0

                                nRetorno = vlib.SetRecordFormat(nPort, 0)

                                If nRetorno <> 0 Then
                                    MostraStatus(nPort, nRetorno, "Erro ao setar formato de gravação WaveULaw")

                                Else

                                    sformatoDoArquivo = "WaveULaw"

                                End If

                            Case 1
                                nRetorno = vlib.SetRecordFormat(nPort, 2)

                                If nRetorno <> 0 Then
                                    MostraStatus(nPort, nRetorno, "Erro ao setar formato de gravação WavePCM")
                                Else

                                    sformatoDoArquivo = "WavePCM"

                                End If

                            Case 2

                                nRetorno = vlib.SetRecordFormat(nPort, 3)

                                If nRetorno <> 0 Then

                                    MostraStatus(nPort, nRetorno, "Erro ao setar formato de gravação GSM")
                                Else

                                    sformatoDoArquivo = "GSM"

                                End If

                            Case 3

                                nRetorno = vlib.SetRecordFormat(nPort, 4)

                                If nRetorno <> 0 Then

                                    MostraStatus(nPort, nRetorno, "Erro ao setar formato de gravação WaveALaw")
                                Else

                                    sformatoDoArquivo = "WaveALaw"

                                End If

                            Case 4

                                nRetorno = vlib.SetRecordFormat(nPort, 5)

                                If nRetorno <> 0 Then
                                    MostraStatus(nPort, nRetorno, "Erro ao setar formato de gravação Wave49")

                                Else

                                    sformatoDoArquivo = "Wave49"

                                End If
                        End Select

                        ' sformatoDoArquivo is non-empty only when SetRecordFormat succeeded.
                        If sformatoDoArquivo <> "" Then

                            MostraStatus(nPort, 0, "Setou o fomato de gravação como " & sformatoDoArquivo)

                        End If

                        'habilita o buffer de gravação
                        nRetorno = vlib.EnableInputBuffer(nPort, 0)

                        ' A failure to enable the buffer is only reported, and RecordFile is
                        ' called anyway.
                        If nRetorno <> 0 Then

                            MostraStatus(nPort, nRetorno, "Erro ao habilitar InputBuffer")

                        End If

                        ' The input buffer enabled above is disabled by btnPararGravacao_Click
                        ' while IsRecording is true, or just below when RecordFile fails.
                        nRetorno = vlib.RecordFile(nPort, txtCaminhoArquivo.Text, "")

                        If nRetorno <> 0 Then

                            MostraStatus(nPort, nRetorno, "Erro ao gravar arquivo")
                            vlib.DisableInputBuffer(nPort)

                        Else

                            MostraStatus(nPort, nRetorno, "Iniciou gravação")

                        End If

                    End If

                Else

                    If MsgBox("Insira o formato do arquivo", MsgBoxStyle.Exclamation, "Atenção, preencha corretamente os campos") = MsgBoxResult.Ok Then
                        cbFormatoDeAudio.Focus()
                    End If


                End If

            Else

                If MsgBox("Insira o caminho do arquivo", MsgBoxStyle.Exclamation, "Atenção, preencha corretamente os campos") = MsgBoxResult.Ok Then
                    txtCaminhoArquivo.Focus()
                End If


            End If

        Else

            If MsgBox("Insira o canal que deseja gravar", MsgBoxStyle.Exclamation, "Atenção, preencha corretamente os campos") = MsgBoxResult.Ok Then
                txtCanal.Focus()
            End If


        End If


    End Sub

    ''' <summary>
    ''' Stops recording only when IsRecording is true for the mapped port; otherwise nothing happens
    ''' and no message is shown.
    ''' </summary>
    Private Sub btnPararGravacao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPararGravacao.Click
        Dim nPort, nRetorno As Int16
        'verifica se foi escolhido o canal que deseja parar a gravação
        If txtCanal.Text <> "" Then
            'obtém a porta correta a ser reproduzida
            nPort = vlib.GetAbsolutePortNumber(nPlacaCorrente, CShort(txtCanal.Text) + 30 * (nSpanCorrente - 1))
            If nPort <> 0 Then
                If vlib.IsRecording(nPort) Then
                    'caso esteja gravando - inicia o processo de parar de gravar
                    nRetorno = vlib.StopRecordFile(nPort)
                    If nRetorno <> 0 Then
                        MostraStatus(nPort, nRetorno, "Erro ao parar gravação")
                    Else
                        MostraStatus(nPort, nRetorno, "Parou a gravação")
                    End If

                    'desabilita o buffer de gravação
                    nRetorno = vlib.DisableInputBuffer(nPort)

                    ' The buffer is disabled even when StopRecordFile failed.
                    If nRetorno <> 0 Then

                        MostraStatus(nPort, nRetorno, "Erro ao desabilitar InputBuffer")

                    End If
                End If
            End If
        Else

            If MsgBox("Insira o canal que deseja parar de gravar", MsgBoxStyle.Exclamation, "Atenção, preencha corretamente os campos") = MsgBoxResult.Ok Then
                txtCanal.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Answers the port that the channel box maps to on the card and span on screen. A channel that
    ''' maps to port 0 is ignored without a message.
    ''' </summary>
    Private Sub btnAtender_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAtender.Click
        Dim nPorta, nRetorno As Int16

        'verifica se a porta que deve ser atendida foi configurada
        If txtCanal.Text <> "" Then
            'verifica qual a porta correta (absoluta) a ser atendida para evitar erro na chamada da função da voicerlib 
            nPorta = vlib.GetAbsolutePortNumber(nPlacaCorrente, CShort(txtCanal.Text) + 30 * (nSpanCorrente - 1))

            If nPorta <> 0 Then

                ' The result is reported whether it succeeds or fails, always tagged with the
                ' absolute port rather than the channel typed.
                nRetorno = vlib.PickUp(nPorta, 100)

                If (nRetorno <> 0) Then
                    MostraStatus(nPorta, nRetorno, "Erro ao atender")

                Else
                    MostraStatus(nPorta, nRetorno, "Atendeu a porta")

                End If
            End If
        Else
            If MsgBox("Insira o canal que deseja atender", MsgBoxStyle.Exclamation, "Atenção, preencha corretamente os campos") = MsgBoxResult.Ok Then
                txtCanal.Focus()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Hangs up the mapped port using the same channel-to-port mapping and the same silent skip on
    ''' port 0 as btnAtender_Click.
    ''' </summary>
    Private Sub btnDesligar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDesligar.Click
        Dim nPorta, nRetorno As Int16

        'verifica se a porta que deve ser desligada foi configurada
        If txtCanal.Text <> "" Then
            'verifica qual a porta correta (absoluta) a ser desligada para evitar erro na chamada da função da voicerlib 
            nPorta = vlib.GetAbsolutePortNumber(nPlacaCorrente, CShort(txtCanal.Text) + 30 * (nSpanCorrente - 1))

            If nPorta <> 0 Then

                nRetorno = vlib.HangUp(nPorta)

                If (nRetorno <> 0) Then
                    MostraStatus(nPorta, nRetorno, "Erro ao desligar")

                Else
                    MostraStatus(nPorta, nRetorno, "Desligou a porta")

                End If
            End If
        Else
            If MsgBox("Insira o canal que deseja desligar", MsgBoxStyle.Exclamation, "Atenção, preencha corretamente os campos") = MsgBoxResult.Ok Then
                txtCanal.Focus()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Dials txtNumero on the mapped port. The channel is checked before the number, and each gap
    ''' brings up its own message box.
    ''' </summary>
    Private Sub btnDiscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiscar.Click
        Dim nPorta, nRetorno As Int16

        'verifica se a porta que deve ser discada foi configurada
        If txtCanal.Text <> "" Then
            'verifica se o numero a ser discado foi inserido
            If txtNumero.Text <> "" Then
                'verifica qual a porta correta (absoluta) a ser desligada para evitar erro na chamada da função da voicerlib 
                nPorta = vlib.GetAbsolutePortNumber(nPlacaCorrente, CShort(txtCanal.Text) + 30 * (nSpanCorrente - 1))
                'verifica se a porta existe
                If nPorta <> 0 Then
                    'Disca para o número desejado
                    nRetorno = vlib.Dial(nPorta, txtNumero.Text, 100, 1)
                    If (nRetorno <> 0) Then
                        MostraStatus(nPorta, nRetorno, "Erro ao discar")

                    Else
                        MostraStatus(nPorta, nRetorno, "Discou")

                    End If
                End If

            Else
                If MsgBox("Insira o número a ser discado", MsgBoxStyle.Exclamation, "Atenção, preencha corretamente os campos") = MsgBoxResult.Ok Then
                    txtNumero.Focus()
                End If
            End If
        Else
            If MsgBox("Insira o canal pelo qual deseja discar", MsgBoxStyle.Exclamation, "Atenção, preencha corretamente os campos") = MsgBoxResult.Ok Then
                txtCanal.Focus()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Also raised when AtualizaSpans sets index 0, which is how a card change returns to span 1.
    ''' </summary>
    Private Sub cbSpan_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSpan.SelectedIndexChanged

        'Atualiza o número de SPAM
        nSpanCorrente = cbSpan.SelectedIndex + 1

        'Atualiza a tela de alarmes
        AtualizaAlarme()

    End Sub

    ''' <summary>
    ''' Sets the card and repaints the alarms while the previous span is still set, then
    ''' AtualizaSpans resets the span to 1 and repaints again. Finally memCardInfo shows that card's
    ''' info text.
    ''' </summary>
    Private Sub cbPlaca_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbPlaca.SelectedIndexChanged

        'Atualiza o número da placa
        nPlacaCorrente = cbPlaca.SelectedIndex + 1

        'Atualiza a tela de alarmes
        AtualizaAlarme()

        'Atualiza os spans
        AtualizaSpans()

        memCardInfo.Clear()

        'Atualiza memCardInfo
        memCardInfo.Text = sInfo(nPlacaCorrente)


    End Sub

    ''' <summary>
    ''' Plays the file on the mapped port. A failed format call is reported, and PlayFile is still
    ''' called with whatever format the port already has.
    ''' </summary>
    Private Sub btnReproduzir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReproduzir.Click
        Dim nPort, nRetorno As Int16

        'verifica se foi escolhido o canal que irá reproduzir o arquivo
        If txtCanal.Text <> "" Then
            'verifica se foi inserido o caminho do arquivo que será reproduzido
            If txtCaminhoArquivo.Text <> "" Then

                'verifica qual o formato do arquivo a ser reproduzido
                If cbFormatoDeAudio.Text <> "" Then

                    'obtém a porta correta a ser reproduzida
                    nPort = vlib.GetAbsolutePortNumber(nPlacaCorrente, CShort(txtCanal.Text) + 30 * (nSpanCorrente - 1))

                    If nPort <> 0 Then

                        ' The same index-to-code mapping as the record handler is used; unlike
                        ' recording, a successful format call is not logged.
                        Select Case (cbFormatoDeAudio.SelectedIndex)

                            Case 0
                                'formato ULAW
                                nRetorno = vlib.SetPlayFormat(nPort, 0)

                                If nRetorno <> 0 Then
                                    MostraStatus(nPort, nRetorno, "Erro ao setar formato de reprodução WaveULaw")

                                End If

                            Case 1
                                'formato PCM
                                nRetorno = vlib.SetPlayFormat(nPort, 2)

                                If nRetorno <> 0 Then
                                    MostraStatus(nPort, nRetorno, "Erro ao setar formato de reprodução WavePCM")

                                End If

                            Case 2
                                'formato GSM
                                nRetorno = vlib.SetPlayFormat(nPort, 3)

                                If nRetorno <> 0 Then
                                    MostraStatus(nPort, nRetorno, "Erro ao setar formato de reprodução GSM")

                                End If

                            Case 3
                                'formato Alaw
                                nRetorno = vlib.SetPlayFormat(nPort, 4)

                                If nRetorno <> 0 Then
                                    MostraStatus(nPort, nRetorno, "Erro ao setar formato de reprodução WaveALaw")

                                End If

                            Case 4
                                nRetorno = vlib.SetPlayFormat(nPort, 5)

                                If nRetorno <> 0 Then
                                    MostraStatus(nPort, nRetorno, "Erro ao setar formato de reprodução Wave49")

                                End If
                        End Select

                        'reproduz o arquivo
                        nRetorno = vlib.PlayFile(nPort, txtCaminhoArquivo.Text, "", 0)

                        ' Only the start of playback is reported here; the end arrives later
                        ' through vlib_OnPlayStop.
                        If nRetorno <> 0 Then

                            MostraStatus(nPort, nRetorno, "Erro ao reproduzir arquivo")

                        Else
                            MostraStatus(nPort, nRetorno, "Iniciou reprodução")

                        End If

                    End If

                Else

                    If MsgBox("Insira o formato do arquivo", MsgBoxStyle.Exclamation, "Atenção, preencha corretamente os campos") = MsgBoxResult.Ok Then
                        cbFormatoDeAudio.Focus()
                    End If


                End If

            Else

                If MsgBox("Insira o caminho da mensagem", MsgBoxStyle.Exclamation, "Atenção, preencha corretamente os campos") = MsgBoxResult.Ok Then
                    txtCaminhoArquivo.Focus()
                End If


            End If

        Else

            If MsgBox("Insira o canal pelo qual deseja reproduzir a mensagem", MsgBoxStyle.Exclamation, "Atenção, preencha corretamente os campos") = MsgBoxResult.Ok Then
                txtCanal.Focus()
            End If


        End If


    End Sub

    ''' <summary>
    ''' Stops playback only when IsPlaying is true for the mapped port; otherwise nothing happens
    ''' and no message is shown.
    ''' </summary>
    Private Sub btnPararReproducao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPararReproducao.Click
        Dim nPort, nRetorno As Int16

        'verifica se foi escolhido o canal que irá parar a reprodução do arquivo
        If txtCanal.Text <> "" Then

            'obtém a porta correta a ser reproduzida
            nPort = vlib.GetAbsolutePortNumber(nPlacaCorrente, CShort(txtCanal.Text) + 30 * (nSpanCorrente - 1))

            If nPort <> 0 Then

                'verifica se existe reprodução na porta escolhida
                If vlib.IsPlaying(nPort) Then

                    'caso esteja reproduzindo - inicia o processo de parar de reproduzir
                    nRetorno = vlib.StopPlayFile(nPort)

                    If nRetorno <> 0 Then

                        MostraStatus(nPort, nRetorno, "Erro ao parar reprodução")
                    Else

                        MostraStatus(nPort, nRetorno, "Parou a reprodução")

                    End If

                End If
            End If


        Else

            If MsgBox("Insira o canal que deseja parar de reproduzir", MsgBoxStyle.Exclamation, "Atenção, preencha corretamente os campos") = MsgBoxResult.Ok Then
                txtCanal.Focus()
            End If


        End If


    End Sub

    Private Sub vlib_OnPlayStop(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnPlayStopEvent) Handles vlib.OnPlayStop
        ' The absolute port is recomputed from the channel box each time an event arrives. Only
        ' events for the channel shown now are logged, even if the operation was started on
        ' another one, and none while the box is empty. Channels are 1-based per span, and each
        ' later span adds 30.
        ' For example, channel 5 on span 2 becomes 5 + 30 * 1 = 35 before
        ' GetAbsolutePortNumber turns it into a port.
        If txtCanal.Text <> "" AndAlso e.port = vlib.GetAbsolutePortNumber(nPlacaCorrente, CShort(txtCanal.Text) + 30 * (nSpanCorrente - 1)) Then
            MostraStatus(e.port, 0, "Finalizou a reprodução do arquivo")
        End If
    End Sub

    ''' <summary>
    ''' Uses the same channel filter as vlib_OnPlayStop, so recordings on other channels produce no
    ''' log lines.
    ''' </summary>
    Private Sub vlib_OnRecording(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnRecordingEvent) Handles vlib.OnRecording
        If txtCanal.Text <> "" AndAlso e.port = vlib.GetAbsolutePortNumber(nPlacaCorrente, CShort(txtCanal.Text) + 30 * (nSpanCorrente - 1)) Then
            MostraStatus(e.port, 0, "Gravando...")
        End If
    End Sub

    ''' <summary>
    ''' Ring events for ports other than the channel on screen are not logged.
    ''' </summary>
    Private Sub vlib_OnRingDetected(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnRingDetectedEvent) Handles vlib.OnRingDetected
        If txtCanal.Text <> "" AndAlso e.port = vlib.GetAbsolutePortNumber(nPlacaCorrente, CShort(txtCanal.Text) + 30 * (nSpanCorrente - 1)) Then
            MostraStatus(e.port, 0, "Ring...")
        End If
    End Sub

    ''' <summary>
    ''' Runs once per apply, because the timer disables itself at the end.
    ''' Success is reported only when the apply left no error on the label.
    ''' </summary>
    Private Sub TmrLabel_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmrLabel.Tick
        ' GetAlarmStatus is called once for each card, and its return value is not used.
        Dim i As Int16
        For i = 1 To nQtdePlacas
            vlib.GetAlarmStatus(i)
        Next
        ' Compares with the exact text set at the end of btnAplicarConfiguracoes_Click, so any
        ' error text written during the apply stays in place.
        If lblAplicarConf.Text = "Configurações sendo aplicadas, aguarde..." Then lblAplicarConf.Text = "Configurações aplicadas com sucesso!"
        btnAplicarConfiguracoes.Cursor = Cursors.Default
        ' Disabling the timer here makes each apply produce one tick.
        TmrLabel.Enabled = False

    End Sub

    Private Sub btnLimpaLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLimpaLog.Click
        memStatus.Clear()
    End Sub

    ''' <summary>
    ''' Launches Project1.exe from the application's base directory, but only after the user
    ''' confirms the firewall question. BaseDirectory ends with a path separator, so plain
    ''' concatenation forms the path.
    ''' </summary>
    Private Sub btnMonitorarSinalizacaoR2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMonitorarSinalizacaoR2.Click
        If MsgBox("A porta 623 UDP está liberada em seu firewall?", MsgBoxStyle.YesNo, "Liberação da porta UDP 623") = MsgBoxResult.Yes Then
            Process.Start(AppDomain.CurrentDomain.BaseDirectory() & "Project1.exe")
        Else
            MsgBox("Por favor, libere a porta 623 UDP em seu firewall")
        End If
    End Sub

    ''' <summary>
    ''' The timer is disabled first so initialization runs only once. On failure the application
    ''' exits, and the configuration and monitoring tabs are never shown.
    ''' </summary>
    Private Sub tmrInicializacao_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrInicializacao.Tick

        Dim retorno As Int32

        tmrInicializacao.Enabled = False

        retorno = InicializaPlacas()

        If retorno = 1 Then
            ' This repeats what cbPlaca's selection event already did inside InicializaPlacas,
            ' selecting span 1 again for the current card.
            AtualizaSpans()
            'libera a tela apresentando as guias de configuracoes e monitoração
            lblRetornoVoicerlib.Text = ""
        Else

            'encerra a aplicação
            Application.Exit()

        End If

    End Sub

End Class
