' Drives an E1 card control screen through the vlib control. On start-up, a one-shot timer starts
' the library, lists the cards, creates and configures an E1 thread for each qualifying port, and
' reveals the configuration and monitoring tabs. The user then picks a card and a span, which set
' nPlacaCorrente and nSpanCorrente, and every channel action turns the typed channel into an
' absolute port from those two values. Alarm events are stored per card and span in rcStructAlarm
' but painted only for the pair on screen. Apply pushes sync, CRC4 and per-port settings, then
' hands off to TmrLabel to poll alarms. Closing destroys the threads before shutting the library
' down.
Imports System.Threading
Imports System.Runtime.InteropServices

Public Class Form1
    ''' <summary>
    ''' MAXCARD and MAXSPAM are the upper bounds of the arrays below. Dim with bounds 10 and 2 gives
    ''' indices 0 to 10 and 0 to 2, so cards 1 to 10 and spans 1 and 2 fit with the 1-based
    ''' numbering used everywhere. Index 0 is read only before a card or span is selected.
    ''' </summary>
    Public Const MAXCARD = 10
    Public Const MAXSPAM = 2

    'Tipo de sinalizacao
    Public Const CCS = 0
    Public Const CAS = 1

    'Declaracao da estrutura de alarmes
    Public rcStructAlarm(MAXCARD, MAXSPAM) As stAlarmes

    'Declaracao do array que contera as informacoes das placas
    Public sInfo(MAXCARD) As String

    ''' <summary>
    ''' nQtdePlacas and nQtdePortas are filled once, by InicializaPlacas, and then bound the loops
    ''' of Apply, TmrLabel_Tick and FormClosed. If the library failed to start they stay 0, so those
    ''' loops run no iterations.
    ''' </summary>
    Public nQtdePlacas As Integer
    Public nQtdePortas As Integer
    ''' <summary>
    ''' These are the 1-based card and span shown on screen. They are zeroed in InicializaPlacas and
    ''' afterwards written only by the two combo change events. They index rcStructAlarm and feed
    ''' every absolute-port calculation.
    ''' </summary>
    Public nPlacaCorrente As Integer
    Public nSpanCorrente As Integer

    ''' <summary>
    ''' Puts every span of every card into the alarmed state before new settings are applied, so the
    ''' indicators stay red until vlib_OnE1Alarm reports each alarm cleared. Spans per card come
    ''' from the port count in steps of 30: 60 ports give 2 spans, 30 give 1, and fewer than 30 give
    ''' none. RSLIP starts at 0, so it is the only label that stays black.
    ''' </summary>
    Public Sub InicializaContadoresAlarmes()
        Dim i As Integer
        Dim j As Integer
        Dim c As Integer
        Dim qtdeLinhas As Integer

        c = vlib.GetCardsCount()

        For i = 1 To c
            'recupera a qtde de linhas por placa
            qtdeLinhas = vlib.GetCardPortsCount(i) \ 30

            For j = 1 To qtdeLinhas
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
    ''' Rebuilds cbSpan for the card selected in cbPlaca. Every card gets span 1, and only a name of
    ''' exactly VB6060PCI or VB6060PCIe after the ")" adds span 2. For example, "(1)VB3030PCI"
    ''' leaves only span 1.
    ''' </summary>
    Public Sub AtualizaSpans()
        Dim sModelo As String
        Dim sPlaca As String

        sModelo = cbPlaca.SelectedItem.ToString

        cbSpan.Items.Clear()

        cbSpan.Items.Add("1")

        ' This strips the "(n)" prefix, so "(2)VB6060PCI" becomes "VB6060PCI", and the empty item
        ' of an unknown card stays empty.
        sPlaca = sModelo.Substring(sModelo.IndexOf(")") + 1)

        If (sPlaca = "VB6060PCI") Or (sPlaca = "VB6060PCIe") Then
            cbSpan.Items.Add("2")
        End If

        ' nSpanCorrente follows cbSpan only through cbSpan_SelectedIndexChanged, where index 0
        ' means span 1.
        cbSpan.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Repaints every indicator from the stored state of the selected card and span. It runs when
    ''' the selection changes, because vlib_OnE1Alarm paints only the events of the pair already on
    ''' screen. A stored value other than 0 or 1 leaves that control's color as it was.
    ''' </summary>
    Public Sub AtualizaAlarme()
        Dim nQtdeAlarme As Integer

        nQtdeAlarme = 0

        ' Nothing is repainted while the driver is disabled, so after a failed start the
        ' indicators keep their design-time colors.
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

            ' This is the same six-alarm sum as in vlib_OnE1Alarm. Right after
            ' InicializaContadoresAlarmes it is 6, so the summary lamp turns red.
            nQtdeAlarme = rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_SYNC_state + rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_MFSYNC_state + rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_CRC4_state + rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_AIS16S_state + rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_AISS_state + rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_RAIS_state

            If nQtdeAlarme <> 0 Then
                spAlarme.FillColor = Color.Red
            Else
                spAlarme.FillColor = Color.GreenYellow
            End If


        End If
    End Sub

    ''' <summary>
    ''' Starts the library and, only when StartVoicerLib returns 0, sets up everything else: config
    ''' path, debug, card list, E1 threads, card sync and alarm mode, per-port thread settings, card
    ''' info text, the hidden tabs and the default field values. On a non-zero return, only the
    ''' error is shown and the working tabs stay hidden.
    ''' </summary>
    Public Sub InicializaPlacas()
        Dim i As Integer
        Dim j As Integer
        Dim nRet As Integer

        Dim nModeloPlaca As Integer

        Dim nPointer_sInfo As IntPtr

        Dim sModelo As String

        ' One 300-byte unmanaged buffer is reused for every card's GetCardInfo call. It is
        ' released at the end of the method on both the success path and the failure path.
        nPointer_sInfo = Runtime.InteropServices.Marshal.AllocHGlobal(300)

        ' Both are zeroed here. Selecting cbPlaca index 0 further down moves them to card 1 and
        ' span 1 through the change events.
        nPlacaCorrente = 0
        nSpanCorrente = 0

        lblDescricaoErro.Text = ""
        lblAplicarConf.Text = ""

        nRet = vlib.StartVoicerLib()

        If nRet <> 0 Then
            lblRetornoVoicerlib.ForeColor = Color.Red
            lblDescricaoErro.ForeColor = Color.Red

            MostraRetornoStartVoicerlib(0, nRet, "Erro ao inicializar a VoicerLib")
        Else
            MostraRetornoStartVoicerlib(0, nRet, "Inicializou a Voicerlib")

            lblRetornoVoicerlib.ForeColor = Color.Black
            lblDescricaoErro.ForeColor = Color.Black

            ' The x86 folder wins when both folders exist. If neither exists, ConfigPath keeps
            ' whatever value it already had, and only an empty value falls back to the relative
            ' path below.
            If IO.Directory.Exists("C:\Program Files (x86)") Then
                vlib.ConfigPath = "C:\Program Files (x86)\VoicerLib4"
            ElseIf IO.Directory.Exists("C:\Program Files") Then
                vlib.ConfigPath = "C:\Program Files\VoicerLib4"
            End If

            If vlib.ConfigPath = "" Then
                vlib.ConfigPath = "\Arquivos de Programas\Voicerlib4"
            End If

            lblDescricaoErro.Text = "ConfigPath: " + vlib.ConfigPath

            'Habilita o Debug
            vlib.EnableDebug(623)

            nQtdePlacas = vlib.GetCardsCount()
            nQtdePortas = vlib.GetPortsCount()

            For i = 1 To nQtdePlacas
                nModeloPlaca = vlib.GetCardType(i)

                ' The item index must stay equal to card number minus one, because
                ' cbPlaca_SelectedIndexChanged sets nPlacaCorrente = SelectedIndex + 1. For that reason
                ' an unknown card type still adds an item, an empty one, instead of being skipped.
                Select Case nModeloPlaca
                    ' Two different type codes map to the same VB6060PCI name. AtualizaSpans reads
                    ' the text after ")" to decide whether a second span is offered.
                    Case 17984
                        sModelo = "(" & i & ")" + "VB6060PCI"
                    Case 18432
                        sModelo = "(" & i & ")" + "VB6060PCI"
                    Case 19969
                        sModelo = "(" & i & ")" + "VB6060PCIe"
                    Case 18944
                        sModelo = "(" & i & ")" + "VB3030PCI"
                    Case 20481
                        sModelo = "(" & i & ")" + "VB3030PCIe"
                    Case Else
                        sModelo = ""
                End Select

                cbPlaca.Items.Add(sModelo)
            Next

            ' Selecting index 0 raises cbPlaca_SelectedIndexChanged, which sets card 1, repaints
            ' the alarms and rebuilds cbSpan. At that moment sInfo is still empty, which is why
            ' memCardInfo is set again once the card info has been read.
            cbPlaca.SelectedIndex = 0


            ' E1 threads are created only for ports whose interface reports 1. FormClosed destroys
            ' threads under the same test, so creation and destruction cover the same ports.
            For j = 1 To nQtdePortas
                If vlib.GetPortInterface(j) = 1 Then
                    nRet = vlib.CreateE1Thread(j)
                    If nRet <> 0 Then
                        MostraStatus(j, nRet, "Erro ao criar thread E1")
                    End If
                End If
            Next

            For i = 1 To nQtdePlacas
                If vlib.GetCardInterface(i) = 1 Then
                    ' Mode 1 is the value that Apply reports as SYNC_LINE_A. That matches
                    ' rbSincLinha1 being checked when the fields are initialised below.
                    nRet = vlib.SetCardSyncMode(i, 1)
                    If nRet <> 0 Then
                        MostraStatus(i, nRet, "Erro ao configurar o sincronismo")
                    End If
                    vlib.SetAlarmMode(i, 2)
                End If
            Next

            For j = 1 To nQtdePortas
                If vlib.GetPortInterface(j) = 1 Then
                    ' These per-port values are sent only at start-up. Apply later sends codes 7,
                    ' 9 and 10 from the text boxes; its comments call them the number of digits to
                    ' receive, Group B and Group II.
                    vlib.ConfigE1Thread(j, 10, 1)
                    vlib.SetPortID(j, "1155550100")

                    vlib.ConfigE1Thread(j, 7, 4)
                    vlib.ConfigE1Thread(j, 9, 1)
                    vlib.ConfigE1Thread(j, 8, 2)
                End If
            Next

            'Pega as informacoes da placa
            For i = 1 To vlib.GetCardsCount
                ' PtrToStringAnsi reads up to the first null byte. Each card's text is therefore
                ' whatever null-terminated string GetCardInfo left in the shared buffer.
                vlib.GetCardInfo(i, nPointer_sInfo)
                sInfo(i) = Marshal.PtrToStringAnsi(nPointer_sInfo)
            Next

            ' This repeat is needed because the cbPlaca selection event ran before sInfo was
            ' filled.
            memCardInfo.Text = sInfo(nPlacaCorrente)

            ' The tabs that IniciaTela removed come back only on this success path.
            tbPrincipal.Controls.Add(tbConfiguracoes)
            tbPrincipal.Controls.Add(tbMonitoracao)

            'Seleciona a tela de monitoracao
            tbPrincipal.SelectedTab = tbMonitoracao

            'Inicializacao dos campos
            txtGroup2.Text = "1"
            ' These defaults only reach the hardware when the user presses Apply; until then the
            ' thread values set above stay in force.
            txtGrupoB.Text = "1"
            txtNumerosRecebidos.Text = "8"
            txtIdentificacao.Text = "55550100"
            rbSincLinha1.Checked = True
            cbFormatoDeAudio.SelectedIndex = 0

        End If

        Marshal.FreeHGlobal(nPointer_sInfo)
    End Sub

    ''' <summary>
    ''' Leaves only the start-up tab visible. InicializaPlacas adds the other two tabs back once the
    ''' library has started.
    ''' </summary>
    Public Sub IniciaTela()

        tbPrincipal.SelectedTab = tbInicializacao
        tbPrincipal.Controls.Remove(tbConfiguracoes)
        tbPrincipal.Controls.Remove(tbMonitoracao)

    End Sub

    Private Sub btnProcuraArquivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcuraArquivo.Click
        ' txtCaminhoArquivo changes only when the dialog is confirmed; cancelling keeps the
        ' previous path.
        If (OpenFileDialogArquivoAudio.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            txtCaminhoArquivo.Text = OpenFileDialogArquivoAudio.FileName
        End If
    End Sub

#Region "Eventos de Placas"

    ''' <summary>
    ''' Tears down in the reverse order of start-up: first the E1 threads of interface-1 ports, then
    ''' the library, and the library only when the driver is enabled. A failed destroy is logged and
    ''' the loop goes on to the next port.
    ''' </summary>
    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim i As Integer
        Dim nRet As Integer

        'chama os destruidores de threads
        For i = 1 To nQtdePortas
            If vlib.GetPortInterface(i) = 1 Then
                nRet = vlib.DestroyE1Thread(i)

                If nRet <> 0 Then
                    MostraStatus(i, nRet, "Erro ao destruir thread E1")
                End If
            End If
        Next

        'Finaliza a VoicerLib
        If vlib.DriverEnabled Then
            nRet = vlib.ShutdownVoicerLib()
            MostraStatus(0, nRet, "Finalizacao da VoicerLib")
        End If

    End Sub

    ''' <summary>
    ''' Load only shows the waiting text and hides the working tabs. The library start is deferred
    ''' to the first tick of tmrInicializacao, which comes after Load has returned.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Necessario iniciar a tela dessa forma
        'Caso contrario, o Startvoicerlib eh executado duas vezes,
        'ocorrendo um erro.
        lblRetornoVoicerlib.Text = "A VoicerLib está sendo inicializada, aguarde..."

        IniciaTela()

        'Habilita o timer
        tmrInicializacao.Enabled = True
    End Sub

#End Region

#Region "Eventos da tela de configuracoes"

    ''' <summary>
    ''' Applies the screen's settings to every card whose interface is 1: the sync source from the
    ''' radio buttons, CRC4 from the check box, and, for each port, the digit count, Group B, port
    ''' ID and Group II. A call error is logged and written to lblAplicarConf, but processing
    ''' continues. An empty field instead shows a message and leaves at once; settings already sent
    ''' are kept and TmrLabel is not started.
    ''' </summary>
    Private Sub btnAplicarConfiguracoes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAplicarConfiguracoes.Click
        Dim i As Integer
        Dim j As Integer
        Dim nRet As Integer

        btnAplicarConfiguracoes.Cursor = Cursors.WaitCursor
        lblAplicarConf.Text = ""

        'inicializa os contadores de alarmes
        InicializaContadoresAlarmes()

        For i = 1 To nQtdePlacas
            If vlib.GetCardInterface(i) = 1 Then
                ' Mode values 3, 1 and 2 are the ones the error texts name SYNC_INTERNAL,
                ' SYNC_LINE_A and SYNC_LINE_B. If no radio button is checked, the card's sync mode
                ' is not touched.
                If rbSincInterno.Checked = True Then
                    nRet = vlib.SetCardSyncMode(i, 3)

                    If nRet <> 0 Then
                        MostraStatus(i, nRet, "Erro ao configurar o sincronismo como SYNC_INTERNAL")
                        lblAplicarConf.Text = "Erro ao configurar o sincronismo"
                        btnAplicarConfiguracoes.Cursor = Cursors.Default
                    End If
                ElseIf rbSincLinha1.Checked = True Then
                    nRet = vlib.SetCardSyncMode(i, 1)

                    If nRet <> 0 Then
                        MostraStatus(i, nRet, "Erro ao configurar o sincronismo como SYNC_LINE_A")
                        lblAplicarConf.Text = "Erro ao configurar o sincronismo"
                        btnAplicarConfiguracoes.Cursor = Cursors.Default
                    End If
                ElseIf rbSincLinha2.Checked = True Then
                    nRet = vlib.SetCardSyncMode(i, 2)

                    If nRet <> 0 Then
                        MostraStatus(i, nRet, "Erro ao configurar o sincronismo como SYNC_LINE_B")
                        lblAplicarConf.Text = "Erro ao configurar o sincronismo"
                        btnAplicarConfiguracoes.Cursor = Cursors.Default
                    End If
                End If

                ' CRC4 follows the box: on both spans of a 60-port card, on the one span of a
                ' 30-port card.
                If vlib.GetCardPortsCount(i) = 60 Then
                    If ckHabilitaCRC4.Checked = True Then
                        vlib.SetE1CRC4Option(i, 1, 1)
                        vlib.SetE1CRC4Option(i, 2, 1)
                    Else
                        vlib.SetE1CRC4Option(i, 1, 0)
                        vlib.SetE1CRC4Option(i, 2, 0)
                    End If

                ElseIf vlib.GetCardPortsCount(i) = 30 Then
                    vlib.SetE1CRC4Option(i, 1, IIf(ckHabilitaCRC4.Checked, 1, 0))
                End If


                ' Runs over every port number from 1 to nQtdePortas. Each field is checked just
                ' before it is used, so an empty field stops the loop partway through.
                For j = 1 To nQtdePortas
                    If txtNumerosRecebidos.Text <> "" Then
                        'numero de digitos a receber
                        nRet = vlib.ConfigE1Thread(j, 7, CInt(txtNumerosRecebidos.Text))

                        If nRet <> 0 Then
                            MostraStatus(j, nRet, "Erro ao configurar o número de dígitos a receber")
                            lblAplicarConf.Text = "Erro ao configurar o número de dígitos a receber"
                            btnAplicarConfiguracoes.Cursor = Cursors.Default
                        End If
                    Else
                        ' MsgBoxStyle.Exclamation shows only an OK button, so the result is always
                        ' Ok, and the focus move and exit always follow.
                        If MsgBox("Insira o número de dígitos recebidos", MsgBoxStyle.Exclamation, "Atenção, preencha corretamente os campos") = MsgBoxResult.Ok Then
                            txtNumerosRecebidos.Focus()
                            btnAplicarConfiguracoes.Cursor = Cursors.Default
                            Exit Sub
                        End If
                    End If

                    If txtGrupoB.Text <> "" Then
                        'Group B
                        nRet = vlib.ConfigE1Thread(j, 9, CInt(txtGrupoB.Text))

                        If nRet <> 0 Then
                            MostraStatus(j, nRet, "Erro ao configurar o Group B")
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

                    If txtIdentificacao.Text <> "" Then
                        'Setar a identificacao do tronco
                        nRet = vlib.SetPortID(j, txtIdentificacao.Text)

                        If nRet <> 0 Then
                            MostraStatus(j, nRet, "Erro ao setar a identificação do tronco")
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

                    If txtGroup2.Text <> "" Then
                        'Group II
                        nRet = vlib.ConfigE1Thread(j, 10, CInt(txtGroup2.Text))

                        If nRet <> 0 Then
                            MostraStatus(j, nRet, "Erro ao configurar Group II")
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

        ' TmrLabel_Tick replaces this text only when it matches exactly, so the two strings must
        ' stay identical. Any error text written during the loop is left on the label instead.
        If lblAplicarConf.Text = "" Then lblAplicarConf.Text = "Configurações sendo aplicadas, aguarde..."

        ' TmrLabel fires once. Its tick polls the alarm status of each card, turns the waiting
        ' text into success and restores the cursor.
        TmrLabel.Enabled = True

    End Sub

    ''' <summary>
    ''' alarmCode carries a single bit value that selects one alarm. An alarmData of 1 stores 1, and
    ''' any other value stores 0. State is kept for every card and span, but a control is repainted
    ''' only when the event's card and e1Id equal the pair on screen. For example, code 16 with data
    ''' 1 for card 1, span 2 while that span is shown stores LOSS = 1 and turns spLoss red. An
    ''' unlisted code changes no state but still recomputes the summary.
    ''' </summary>
    Private Sub vlib_OnE1Alarm(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnE1AlarmEvent) Handles vlib.OnE1Alarm
        Dim nQtdeAlarme As Integer

        nQtdeAlarme = 0

        Select Case e.alarmCode
            Case 1
                If (e.alarmData = 1) Then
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
            Case 2
                If (e.alarmData = 1) Then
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
                If (e.alarmData = 1) Then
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
                If (e.alarmData = 1) Then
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
            ' LOSS drives the shape spLoss rather than a label. It turns GreenYellow when the
            ' alarm clears, not black.
            Case 16
                If (e.alarmData = 1) Then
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
                If (e.alarmData = 1) Then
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
                If (e.alarmData = 1) Then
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
                If (e.alarmData = 1) Then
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

        ' The summary is of the span on screen. RSLIP and LOSS are left out of it. LOSS has its
        ' own indicator, spLoss. For example, RAIS = 1 and SYNC = 1 give 2, which shows red.
        nQtdeAlarme = rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_SYNC_state + rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_MFSYNC_state + rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_CRC4_state + rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_AIS16S_state + rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_AISS_state + rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_RAIS_state

        If nQtdeAlarme <> 0 Then
            spAlarme.FillColor = Color.Red
        Else
            spAlarme.FillColor = Color.GreenYellow
        End If
    End Sub

    ''' <summary>
    ''' Hovering over spLoss shows the loss description label, and leaving the shape hides it again.
    ''' </summary>
    Private Sub spLoss_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles spLoss.MouseHover
        lblAlarmeLoss.Visible = True
    End Sub

    Private Sub spLoss_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles spLoss.MouseLeave
        lblAlarmeLoss.Visible = False
    End Sub

#End Region

#Region "TextBox da área de configuração"
    ''' <summary>
    ''' Each numeric box passes the typed character's code to SoNumeros. A return of 0 marks the key
    ''' as handled, so the box never receives the character; any other value lets the key through.
    ''' </summary>
    Private Sub txtNumerosRecebidos_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumerosRecebidos.KeyPress
        Dim KeyAsc As Short

        KeyAsc = Asc(e.KeyChar)
        KeyAsc = SoNumeros(KeyAsc)

        If KeyAsc = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtGrupoB_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGrupoB.KeyPress
        Dim KeyAsc As Short

        KeyAsc = Asc(e.KeyChar)
        KeyAsc = SoNumeros(KeyAsc)

        If KeyAsc = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtIdentificacao_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIdentificacao.KeyPress
        Dim KeyAsc As Short

        KeyAsc = Asc(e.KeyChar)
        KeyAsc = SoNumeros(KeyAsc)

        If KeyAsc = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtGroup2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGroup2.KeyPress
        Dim KeyAsc As Short

        KeyAsc = Asc(e.KeyChar)
        KeyAsc = SoNumeros(KeyAsc)

        If KeyAsc = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The same filter applies to the channel box, whose text every channel action converts with
    ''' CInt.
    ''' </summary>
    Private Sub txtCanal_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCanal.KeyPress
        Dim KeyAsc As Short

        KeyAsc = Asc(e.KeyChar)
        KeyAsc = SoNumeros(KeyAsc)

        If KeyAsc = 0 Then
            e.Handled = True
        End If
    End Sub

#End Region

#Region "Eventos da área de conversas"

    ''' <summary>
    ''' Checks the channel, the path and the format in that order; a missing one shows a message and
    ''' focuses its control. The absolute port comes from the selected card and a card-wide channel:
    ''' channel + 30 × (span − 1), so channel 5 on span 2 asks for channel 35. An absolute port of 0
    ''' makes the click do nothing.
    ''' </summary>
    Private Sub btnGravar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGravar.Click
        Dim nAbsPort As Integer
        Dim nRet As Integer
        Dim sFormato As String = ""

        If txtCanal.Text <> "" Then
            If txtCaminhoArquivo.Text <> "" Then
                If (cbFormatoDeAudio.Text <> "") Then
                    'Pegando a porta absoluta
                    nAbsPort = vlib.GetAbsolutePortNumber(nPlacaCorrente, CInt(txtCanal.Text) + (30 * (nSpanCorrente - 1)))
                    If nAbsPort <> 0 Then
                        ' Combo index maps to format code as 0→0, 1→2, 2→3, 3→4 and 4→5, so code 1
                        ' is never sent. sFormato is set only when the call returns 0, so the
                        ' confirmation appears only on success. An index outside 0–4 sends no
                        ' format and still goes on to record.
                        Select Case cbFormatoDeAudio.SelectedIndex
                            Case 0 'ffWaveULaw
                                nRet = vlib.SetRecordFormat(nAbsPort, 0)  'Grava em formato WaveULaw
                                If nRet <> 0 Then
                                    MostraStatus(nAbsPort, nRet, "Erro ao setar formato de gravação WaveULaw")
                                Else
                                    sFormato = "WaveULaw"
                                End If
                            Case 1 'ffWavePCM
                                nRet = vlib.SetRecordFormat(nAbsPort, 2)  'Grava em formato WavePCM
                                If nRet <> 0 Then
                                    MostraStatus(nAbsPort, nRet, "Erro ao setar formato de gravação WavePCM")
                                Else
                                    sFormato = "WavePCM"
                                End If
                            Case 2 'ffGsm610
                                nRet = vlib.SetRecordFormat(nAbsPort, 3)  'Grava em formato GSM610
                                If nRet <> 0 Then
                                    MostraStatus(nAbsPort, nRet, "Erro ao setar formato de gravação GSM")
                                Else
                                    sFormato = "GSM"
                                End If
                            Case 3 'ffWaveALaw
                                nRet = vlib.SetRecordFormat(nAbsPort, 4)  'Grava em formato WaveALaw
                                If nRet <> 0 Then
                                    MostraStatus(nAbsPort, nRet, "Erro ao setar formato de gravação WaveALaw")
                                Else
                                    sFormato = "WaveALaw"
                                End If
                            Case 4 'ffWave49
                                nRet = vlib.SetRecordFormat(nAbsPort, 5)  'Grava em formato Wave49
                                If nRet <> 0 Then
                                    MostraStatus(nAbsPort, nRet, "Erro ao setar formato de gravação Wave49")
                                Else
                                    sFormato = "Wave49"
                                End If
                        End Select

                        If sFormato <> "" Then
                            MostraStatus(nAbsPort, 0, "Setou o fomato de gravação como " & sFormato)
                        End If

                        'necessario habilitar o InputBuffer para gravação dos dígitos
                        nRet = vlib.EnableInputBuffer(nAbsPort, 0)
                        If nRet <> 0 Then
                            MostraStatus(nAbsPort, nRet, "Erro ao habilitar InputBuffer")
                        End If

                        'grava o arquivo
                        nRet = vlib.RecordFile(nAbsPort, txtCaminhoArquivo.Text, "")
                        If nRet <> 0 Then
                            MostraStatus(nAbsPort, nRet, "Erro ao gravar arquivo")
                            ' The input buffer enabled above is turned off again when recording
                            ' fails to start. It therefore stays on only while a recording runs,
                            ' and btnPararGravacao turns it off after stopping.
                            vlib.DisableInputBuffer(nAbsPort)
                        Else
                            MostraStatus(nAbsPort, nRet, "Iniciou gravação")
                        End If
                    End If
                Else
                    If MsgBox("Insira o formato do arquivo", MsgBoxStyle.Exclamation, "Atenção, preencha corretamente os campos") = MsgBoxResult.Ok Then
                        cbFormatoDeAudio.Focus()
                    Else

                    End If
                End If
            Else
                If MsgBox("Insira o caminho do arquivo", MsgBoxStyle.Exclamation, "Atenção, preencha corretamente os campos") = MsgBoxResult.Ok Then
                    txtCaminhoArquivo.Focus()
                Else

                End If
            End If
        Else
            If MsgBox("Insira o canal que deseja gravar", MsgBoxStyle.Exclamation, "Atenção, preencha corretamente os campos") = MsgBoxResult.Ok Then
                txtCanal.Focus()
            Else

            End If
        End If
    End Sub

    ''' <summary>
    ''' Stops only when IsRecording is true for the port; otherwise the click does nothing. The
    ''' input buffer is disabled even if StopRecordFile returns an error.
    ''' </summary>
    Private Sub btnPararGravacao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPararGravacao.Click
        Dim nAbsPort As Integer
        Dim nRet As Integer

        If txtCanal.Text <> "" Then
            'Pegando a porta absoluta
            nAbsPort = vlib.GetAbsolutePortNumber(nPlacaCorrente, CInt(txtCanal.Text) + (30 * (nSpanCorrente - 1)))
            If nAbsPort <> 0 Then
                If vlib.IsRecording(nAbsPort) = True Then
                    nRet = vlib.StopRecordFile(nAbsPort)
                    If nRet <> 0 Then
                        MostraStatus(nAbsPort, nRet, "Erro ao parar gravação")
                    Else
                        MostraStatus(nAbsPort, nRet, "Parou a gravação")
                    End If

                    nRet = vlib.DisableInputBuffer(nAbsPort)
                    If nRet <> 0 Then
                        MostraStatus(nAbsPort, nRet, "Erro ao desabilitar InputBuffer")
                    End If
                End If
            End If
        Else
            If MsgBox("Insira o canal que deseja parar de gravar", MsgBoxStyle.Exclamation, "Atenção, preencha corretamente os campos") = MsgBoxResult.Ok Then
                txtCanal.Focus()
            Else

            End If
        End If
    End Sub

    ''' <summary>
    ''' Picks up the absolute port of the typed channel, computed from the selected card and span in
    ''' the same way as the other channel buttons. A port of 0 skips the call.
    ''' </summary>
    Private Sub btnAtender_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAtender.Click
        Dim nAbsPort As Integer
        Dim nRet As Integer

        If txtCanal.Text <> "" Then
            nAbsPort = vlib.GetAbsolutePortNumber(nPlacaCorrente, CInt(txtCanal.Text) + (30 * (nSpanCorrente - 1)))
            If nAbsPort <> 0 Then
                nRet = vlib.PickUp(nAbsPort, 100)
                If nRet <> 0 Then
                    MostraStatus(nAbsPort, nRet, "Erro ao atender")
                Else
                    MostraStatus(nAbsPort, nRet, "Atendeu a porta")
                End If
            End If
        Else
            If MsgBox("Insira o canal que deseja atender", MsgBoxStyle.Exclamation, "Atenção, preencha corretamente os campos") = MsgBoxResult.Ok Then
                txtCanal.Focus()
            Else

            End If
        End If
    End Sub

    ''' <summary>
    ''' Hangs up the absolute port of the typed channel. The result is logged as either a failure or
    ''' a success.
    ''' </summary>
    Private Sub btnDesligar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDesligar.Click
        Dim nAbsPort As Integer
        Dim nRet As Integer

        If txtCanal.Text <> "" Then
            nAbsPort = vlib.GetAbsolutePortNumber(nPlacaCorrente, CInt(txtCanal.Text) + (30 * (nSpanCorrente - 1)))
            If nAbsPort <> 0 Then
                nRet = vlib.HangUp(nAbsPort)
                If nRet <> 0 Then
                    MostraStatus(nAbsPort, nRet, "Erro ao desligar")
                Else
                    MostraStatus(nAbsPort, nRet, "Desligou a porta")
                End If
            End If
        Else
            If MsgBox("Insira o canal que deseja desligar", MsgBoxStyle.Exclamation, "Atenção, preencha corretamente os campos") = MsgBoxResult.Ok Then
                txtCanal.Focus()
            Else

            End If
        End If
    End Sub

    ''' <summary>
    ''' Needs both a channel and a number. The number text is passed to Dial exactly as typed, with
    ''' no filtering on its box.
    ''' </summary>
    Private Sub btnDiscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiscar.Click
        Dim nAbsPort As Integer
        Dim nRet As Integer

        If txtCanal.Text <> "" Then
            If txtNumero.Text <> "" Then
                nAbsPort = vlib.GetAbsolutePortNumber(nPlacaCorrente, CInt(txtCanal.Text) + (30 * (nSpanCorrente - 1)))
                If nAbsPort <> 0 Then
                    nRet = vlib.Dial(nAbsPort, txtNumero.Text, 100, 1)
                    If nRet <> 0 Then
                        MostraStatus(nAbsPort, nRet, "Erro ao discar")
                    Else
                        MostraStatus(nAbsPort, nRet, "Discou")
                    End If
                End If
            Else
                If MsgBox("Insira o número a ser discado", MsgBoxStyle.Exclamation, "Atenção, preencha corretamente os campos") = MsgBoxResult.Ok Then
                    txtNumero.Focus()
                Else

                End If
            End If
        Else
            If MsgBox("Insira o canal pelo qual deseja discar", MsgBoxStyle.Exclamation, "Atenção, preencha corretamente os campos") = MsgBoxResult.Ok Then
                txtCanal.Focus()
            Else

            End If
        End If
    End Sub

    ''' <summary>
    ''' Repainting here makes the stored alarms of the newly chosen span show at once.
    ''' </summary>
    Private Sub cbSpan_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSpan.SelectedIndexChanged
        nSpanCorrente = cbSpan.SelectedIndex + 1

        AtualizaAlarme()
    End Sub

    ''' <summary>
    ''' Alarms are first repainted with the old span number. AtualizaSpans then clears cbSpan and
    ''' selects index 0, which runs cbSpan_SelectedIndexChanged and repaints again for span 1 of the
    ''' new card.
    ''' </summary>
    Private Sub cbPlaca_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbPlaca.SelectedIndexChanged
        nPlacaCorrente = cbPlaca.SelectedIndex + 1

        'Atualiza as informacoes de alarmes
        AtualizaAlarme()

        'Atualiza os spans
        AtualizaSpans()

        ' sInfo holds the text read by InicializaPlacas for each card number; the same number
        ' indexes it here.
        memCardInfo.Clear()
        memCardInfo.Text = sInfo(nPlacaCorrente)

    End Sub
    ''' <summary>
    ''' Uses the same checks and the same index-to-code mapping as recording, but calls
    ''' SetPlayFormat. A format error is only logged, and PlayFile still runs; the input buffer is
    ''' not touched.
    ''' </summary>
    Private Sub btnReproduzir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReproduzir.Click
        Dim nAbsPort As Integer
        Dim nRet As Integer

        If txtCanal.Text <> "" Then
            If txtCaminhoArquivo.Text <> "" Then
                If (cbFormatoDeAudio.Text <> "") Then
                    'Pegando a porta absoluta
                    nAbsPort = vlib.GetAbsolutePortNumber(nPlacaCorrente, CInt(txtCanal.Text) + (30 * (nSpanCorrente - 1)))
                    If nAbsPort <> 0 Then
                        Select Case cbFormatoDeAudio.SelectedIndex
                            Case 0 'ffWaveULaw
                                nRet = vlib.SetPlayFormat(nAbsPort, 0)
                                If nRet <> 0 Then
                                    MostraStatus(nAbsPort, nRet, "Erro ao setar formato de reprodução WaveULaw")
                                End If
                            Case 1 'ffWavePCM
                                nRet = vlib.SetPlayFormat(nAbsPort, 2)
                                If nRet <> 0 Then
                                    MostraStatus(nAbsPort, nRet, "Erro ao setar formato de reprodução WavePCM")
                                End If
                            Case 2 'ffGsm610
                                nRet = vlib.SetPlayFormat(nAbsPort, 3)
                                If nRet <> 0 Then
                                    MostraStatus(nAbsPort, nRet, "Erro ao setar formato de reprodução GSM")
                                End If
                            Case 3 'ffWaveALaw
                                nRet = vlib.SetPlayFormat(nAbsPort, 4)
                                If nRet <> 0 Then
                                    MostraStatus(nAbsPort, nRet, "Erro ao setar formato de reprodução WaveALaw")
                                End If
                            Case 4 'ffWave49
                                nRet = vlib.SetPlayFormat(nAbsPort, 5)
                                If nRet <> 0 Then
                                    MostraStatus(nAbsPort, nRet, "Erro ao setar formato de reprodução Wave49")
                                End If
                        End Select

                        'reproduz o arquivo
                        nRet = vlib.PlayFile(nAbsPort, txtCaminhoArquivo.Text, "", 0)
                        If nRet <> 0 Then
                            MostraStatus(nAbsPort, nRet, "Erro ao reproduzir arquivo")
                        Else
                            MostraStatus(nAbsPort, nRet, "Iniciou reprodução")
                        End If
                    End If
                Else
                    If MsgBox("Insira o formato do arquivo", MsgBoxStyle.Exclamation, "Atenção, preencha corretamente os campos") = MsgBoxResult.Ok Then
                        cbFormatoDeAudio.Focus()
                    Else

                    End If
                End If
            Else
                If MsgBox("Insira o caminho da mensagem", MsgBoxStyle.Exclamation, "Atenção, preencha corretamente os campos") = MsgBoxResult.Ok Then
                    txtCaminhoArquivo.Focus()
                Else

                End If
            End If
        Else
            If MsgBox("Insira o canal pelo qual deseja reproduzir a mensagem", MsgBoxStyle.Exclamation, "Atenção, preencha corretamente os campos") = MsgBoxResult.Ok Then
                txtCanal.Focus()
            Else

            End If
        End If
    End Sub

    ''' <summary>
    ''' Stops only when IsPlaying reports true for the port; otherwise the click does nothing.
    ''' </summary>
    Private Sub btnPararReproducao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPararReproducao.Click
        Dim nAbsPort As Integer
        Dim nRet As Integer

        If txtCanal.Text <> "" Then
            'Pegando a porta absoluta
            nAbsPort = vlib.GetAbsolutePortNumber(nPlacaCorrente, CInt(txtCanal.Text) + (30 * (nSpanCorrente - 1)))
            If nAbsPort <> 0 Then
                If vlib.IsPlaying(nAbsPort) = True Then
                    nRet = vlib.StopPlayFile(nAbsPort)
                    If nRet <> 0 Then
                        MostraStatus(nAbsPort, nRet, "Erro ao parar reprodução")
                    Else
                        MostraStatus(nAbsPort, nRet, "Parou a reprodução")
                    End If
                End If
            End If
        Else
            If MsgBox("Insira o canal que deseja parar de reproduzir", MsgBoxStyle.Exclamation, "Atenção, preencha corretamente os campos") = MsgBoxResult.Ok Then
                txtCanal.Focus()
            Else

            End If
        End If
    End Sub

    ''' <summary>
    ''' Events for any port other than the typed channel on the selected card and span are ignored.
    ''' AndAlso skips the CInt conversion when the channel box is empty.
    ''' </summary>
    Private Sub vlib_OnPlayStop(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnPlayStopEvent) Handles vlib.OnPlayStop
        'Mostra o status na tela
        If txtCanal.Text <> "" AndAlso e.port = vlib.GetAbsolutePortNumber(nPlacaCorrente, CInt(txtCanal.Text) + (30 * (nSpanCorrente - 1))) Then
            MostraStatus(e.port, 0, "Finalizou a reprodução do arquivo")
        End If

    End Sub

    ''' <summary>
    ''' Uses the same filter as vlib_OnPlayStop, so only the recording on the typed channel is
    ''' logged.
    ''' </summary>
    Private Sub vlib_OnRecording(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnRecordingEvent) Handles vlib.OnRecording
        'Mostra o status na tela
        If txtCanal.Text <> "" AndAlso e.port = vlib.GetAbsolutePortNumber(nPlacaCorrente, CInt(txtCanal.Text) + (30 * (nSpanCorrente - 1))) Then
            MostraStatus(e.port, 0, "Gravando...")
        End If

    End Sub

    ''' <summary>
    ''' Uses the same filter, so only rings on the typed channel of the selected card and span are
    ''' logged.
    ''' </summary>
    Private Sub vlib_OnRingDetected(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnRingDetectedEvent) Handles vlib.OnRingDetected
        'Mostra o status na tela
        If txtCanal.Text <> "" AndAlso e.port = vlib.GetAbsolutePortNumber(nPlacaCorrente, CInt(txtCanal.Text) + (30 * (nSpanCorrente - 1))) Then
            MostraStatus(e.port, 0, "Ring...")
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Runs once per Apply, because the timer disables itself on the first tick. It asks each card
    ''' for its alarm status, and reports success unless Apply left an error on the label.
    ''' </summary>
    Private Sub TmrLabel_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmrLabel.Tick
        Dim i As Integer

        'Para cada placa
        For i = 1 To nQtdePlacas
            ' The return value is discarded. The call is made once for each card found at
            ' start-up.
            vlib.GetAlarmStatus(i)
        Next

        If lblAplicarConf.Text = "Configurações sendo aplicadas, aguarde..." Then lblAplicarConf.Text = "Configurações aplicadas com sucesso!"
        btnAplicarConfiguracoes.Cursor = Cursors.Default

        TmrLabel.Enabled = False
    End Sub

    Private Sub btnLimpaLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLimpaLog.Click
        memStatus.Clear()
    End Sub

    ''' <summary>
    ''' Project1.exe is started from the application's base directory only after a Yes; No only
    ''' shows a reminder. The 623 in the question is the same number passed to EnableDebug at
    ''' start-up.
    ''' </summary>
    Private Sub btnMonitorarSinalizacaoR2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMonitorarSinalizacaoR2.Click
        If MsgBox("A porta 623 UDP está liberada em seu firewall?", MsgBoxStyle.YesNo, "Liberação da porta UDP 623") = MsgBoxResult.Yes Then
            System.Diagnostics.Process.Start(System.AppDomain.CurrentDomain.BaseDirectory + "Project1.exe")
        Else
            MsgBox("Por favor, libere a porta 623 UDP em seu firewall")
        End If
    End Sub

    ''' <summary>
    ''' Disabling the timer inside its own tick makes it fire once, so StartVoicerLib runs a single
    ''' time. AtualizaSpans runs only with the driver enabled, since cbPlaca has no items after a
    ''' failed start. Clearing lblRetornoVoicerlib removes the waiting message that Load wrote.
    ''' </summary>
    Private Sub tmrInicializacao_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrInicializacao.Tick
        InicializaPlacas()

        'Atualiza os spans
        If vlib.DriverEnabled Then AtualizaSpans()

        'Desabilita o timer
        tmrInicializacao.Enabled = False

        lblRetornoVoicerlib.Text = ""

    End Sub
End Class
