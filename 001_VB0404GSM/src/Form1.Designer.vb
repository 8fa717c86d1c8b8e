<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.btnColocaEmEspera = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnDestroiThread = New System.Windows.Forms.Button
        Me.btnCriaThread = New System.Windows.Forms.Button
        Me.btnFinalizaVoicerlib = New System.Windows.Forms.Button
        Me.btnIniciaVoicerlib = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.txtArquivo = New System.Windows.Forms.TextBox
        Me.btnLerSMS = New System.Windows.Forms.Button
        Me.btnListaSMS = New System.Windows.Forms.Button
        Me.btnIniciaGravacao = New System.Windows.Forms.Button
        Me.btnApagarSMS = New System.Windows.Forms.Button
        Me.btnParaGravacao = New System.Windows.Forms.Button
        Me.btnLeiaMe = New System.Windows.Forms.Button
        Me.btnReproduzArquivo = New System.Windows.Forms.Button
        Me.btnListaQtdeSMS = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnConferencia = New System.Windows.Forms.Button
        Me.txtSignal = New System.Windows.Forms.TextBox
        Me.btnSignal = New System.Windows.Forms.Button
        Me.btnApagarTodosSMS = New System.Windows.Forms.Button
        Me.btnDesligaTodas = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.optIgnora = New System.Windows.Forms.RadioButton
        Me.optNao = New System.Windows.Forms.RadioButton
        Me.optSim = New System.Windows.Forms.RadioButton
        Me.btnLimpaLog = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.memMensagem = New System.Windows.Forms.TextBox
        Me.txtPortaFiltro = New System.Windows.Forms.TextBox
        Me.btnConfigurar = New System.Windows.Forms.Button
        Me.btnDiscar = New System.Windows.Forms.Button
        Me.memLog = New System.Windows.Forms.RichTextBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnEnviarSMS = New System.Windows.Forms.Button
        Me.txtIndiceMgs = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.btnAtender = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnRestartar = New System.Windows.Forms.Button
        Me.txtNumero = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtPorta = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnDesligar = New System.Windows.Forms.Button
        Me.vlib = New AxvoicerlibLib.Axvoicerlib
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.vlib, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnColocaEmEspera
        '
        Me.btnColocaEmEspera.Location = New System.Drawing.Point(403, 13)
        Me.btnColocaEmEspera.Name = "btnColocaEmEspera"
        Me.btnColocaEmEspera.Size = New System.Drawing.Size(137, 26)
        Me.btnColocaEmEspera.TabIndex = 23
        Me.btnColocaEmEspera.Text = "Coloca em Espera"
        Me.btnColocaEmEspera.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnDestroiThread)
        Me.GroupBox1.Controls.Add(Me.btnCriaThread)
        Me.GroupBox1.Controls.Add(Me.btnFinalizaVoicerlib)
        Me.GroupBox1.Controls.Add(Me.btnIniciaVoicerlib)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(3, 1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(561, 99)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        '
        'btnDestroiThread
        '
        Me.btnDestroiThread.Location = New System.Drawing.Point(163, 51)
        Me.btnDestroiThread.Name = "btnDestroiThread"
        Me.btnDestroiThread.Size = New System.Drawing.Size(153, 26)
        Me.btnDestroiThread.TabIndex = 4
        Me.btnDestroiThread.Text = "Destrói Thread GSM"
        Me.btnDestroiThread.UseVisualStyleBackColor = True
        '
        'btnCriaThread
        '
        Me.btnCriaThread.Location = New System.Drawing.Point(163, 19)
        Me.btnCriaThread.Name = "btnCriaThread"
        Me.btnCriaThread.Size = New System.Drawing.Size(153, 26)
        Me.btnCriaThread.TabIndex = 3
        Me.btnCriaThread.Text = "Cria Thread GSM"
        Me.btnCriaThread.UseVisualStyleBackColor = True
        '
        'btnFinalizaVoicerlib
        '
        Me.btnFinalizaVoicerlib.Location = New System.Drawing.Point(8, 51)
        Me.btnFinalizaVoicerlib.Name = "btnFinalizaVoicerlib"
        Me.btnFinalizaVoicerlib.Size = New System.Drawing.Size(141, 26)
        Me.btnFinalizaVoicerlib.TabIndex = 2
        Me.btnFinalizaVoicerlib.Text = "Finaliza VoicerLib"
        Me.btnFinalizaVoicerlib.UseVisualStyleBackColor = True
        '
        'btnIniciaVoicerlib
        '
        Me.btnIniciaVoicerlib.Location = New System.Drawing.Point(8, 19)
        Me.btnIniciaVoicerlib.Name = "btnIniciaVoicerlib"
        Me.btnIniciaVoicerlib.Size = New System.Drawing.Size(141, 26)
        Me.btnIniciaVoicerlib.TabIndex = 1
        Me.btnIniciaVoicerlib.Text = "Inicia VoicerLib"
        Me.btnIniciaVoicerlib.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(390, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(168, 82)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'txtArquivo
        '
        Me.txtArquivo.Location = New System.Drawing.Point(8, 185)
        Me.txtArquivo.Name = "txtArquivo"
        Me.txtArquivo.Size = New System.Drawing.Size(311, 21)
        Me.txtArquivo.TabIndex = 19
        '
        'btnLerSMS
        '
        Me.btnLerSMS.Location = New System.Drawing.Point(114, 13)
        Me.btnLerSMS.Name = "btnLerSMS"
        Me.btnLerSMS.Size = New System.Drawing.Size(126, 26)
        Me.btnLerSMS.TabIndex = 24
        Me.btnLerSMS.Text = "Ler e Apagar SMS"
        Me.btnLerSMS.UseVisualStyleBackColor = True
        '
        'btnListaSMS
        '
        Me.btnListaSMS.Location = New System.Drawing.Point(246, 39)
        Me.btnListaSMS.Name = "btnListaSMS"
        Me.btnListaSMS.Size = New System.Drawing.Size(151, 26)
        Me.btnListaSMS.TabIndex = 22
        Me.btnListaSMS.Text = "Lista índices de SMS"
        Me.btnListaSMS.UseVisualStyleBackColor = True
        '
        'btnIniciaGravacao
        '
        Me.btnIniciaGravacao.Location = New System.Drawing.Point(325, 182)
        Me.btnIniciaGravacao.Name = "btnIniciaGravacao"
        Me.btnIniciaGravacao.Size = New System.Drawing.Size(125, 26)
        Me.btnIniciaGravacao.TabIndex = 17
        Me.btnIniciaGravacao.Text = "Inicia Gravação"
        Me.btnIniciaGravacao.UseVisualStyleBackColor = True
        '
        'btnApagarSMS
        '
        Me.btnApagarSMS.Location = New System.Drawing.Point(114, 39)
        Me.btnApagarSMS.Name = "btnApagarSMS"
        Me.btnApagarSMS.Size = New System.Drawing.Size(126, 26)
        Me.btnApagarSMS.TabIndex = 25
        Me.btnApagarSMS.Text = "Apagar SMS"
        Me.btnApagarSMS.UseVisualStyleBackColor = True
        '
        'btnParaGravacao
        '
        Me.btnParaGravacao.Location = New System.Drawing.Point(451, 182)
        Me.btnParaGravacao.Name = "btnParaGravacao"
        Me.btnParaGravacao.Size = New System.Drawing.Size(107, 26)
        Me.btnParaGravacao.TabIndex = 18
        Me.btnParaGravacao.Text = "Pára Gravação"
        Me.btnParaGravacao.UseVisualStyleBackColor = True
        '
        'btnLeiaMe
        '
        Me.btnLeiaMe.Font = New System.Drawing.Font("Verdana", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLeiaMe.Location = New System.Drawing.Point(403, 65)
        Me.btnLeiaMe.Name = "btnLeiaMe"
        Me.btnLeiaMe.Size = New System.Drawing.Size(137, 26)
        Me.btnLeiaMe.TabIndex = 28
        Me.btnLeiaMe.Text = "Leia Me"
        Me.btnLeiaMe.UseVisualStyleBackColor = True
        '
        'btnReproduzArquivo
        '
        Me.btnReproduzArquivo.Location = New System.Drawing.Point(386, 153)
        Me.btnReproduzArquivo.Name = "btnReproduzArquivo"
        Me.btnReproduzArquivo.Size = New System.Drawing.Size(123, 26)
        Me.btnReproduzArquivo.TabIndex = 16
        Me.btnReproduzArquivo.Text = "Reproduz Arquivo"
        Me.btnReproduzArquivo.UseVisualStyleBackColor = True
        '
        'btnListaQtdeSMS
        '
        Me.btnListaQtdeSMS.Location = New System.Drawing.Point(246, 65)
        Me.btnListaQtdeSMS.Name = "btnListaQtdeSMS"
        Me.btnListaQtdeSMS.Size = New System.Drawing.Size(151, 26)
        Me.btnListaQtdeSMS.TabIndex = 27
        Me.btnListaQtdeSMS.Text = "Lista Qtde SMS"
        Me.btnListaQtdeSMS.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(199, 160)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "dBm"
        '
        'btnConferencia
        '
        Me.btnConferencia.Location = New System.Drawing.Point(403, 39)
        Me.btnConferencia.Name = "btnConferencia"
        Me.btnConferencia.Size = New System.Drawing.Size(136, 25)
        Me.btnConferencia.TabIndex = 26
        Me.btnConferencia.Text = "Conferência"
        Me.btnConferencia.UseVisualStyleBackColor = True
        '
        'txtSignal
        '
        Me.txtSignal.Location = New System.Drawing.Point(141, 154)
        Me.txtSignal.Name = "txtSignal"
        Me.txtSignal.Size = New System.Drawing.Size(58, 21)
        Me.txtSignal.TabIndex = 14
        '
        'btnSignal
        '
        Me.btnSignal.Location = New System.Drawing.Point(7, 150)
        Me.btnSignal.Name = "btnSignal"
        Me.btnSignal.Size = New System.Drawing.Size(129, 26)
        Me.btnSignal.TabIndex = 13
        Me.btnSignal.Text = "Signal Quality>>"
        Me.btnSignal.UseVisualStyleBackColor = True
        '
        'btnApagarTodosSMS
        '
        Me.btnApagarTodosSMS.Location = New System.Drawing.Point(246, 13)
        Me.btnApagarTodosSMS.Name = "btnApagarTodosSMS"
        Me.btnApagarTodosSMS.Size = New System.Drawing.Size(151, 26)
        Me.btnApagarTodosSMS.TabIndex = 21
        Me.btnApagarTodosSMS.Text = "Apagar Todos SMS"
        Me.btnApagarTodosSMS.UseVisualStyleBackColor = True
        '
        'btnDesligaTodas
        '
        Me.btnDesligaTodas.Location = New System.Drawing.Point(11, 39)
        Me.btnDesligaTodas.Name = "btnDesligaTodas"
        Me.btnDesligaTodas.Size = New System.Drawing.Size(97, 26)
        Me.btnDesligaTodas.TabIndex = 20
        Me.btnDesligaTodas.Text = "Desliga Todas"
        Me.btnDesligaTodas.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.optIgnora)
        Me.GroupBox3.Controls.Add(Me.optNao)
        Me.GroupBox3.Controls.Add(Me.optSim)
        Me.GroupBox3.Location = New System.Drawing.Point(7, 96)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(196, 51)
        Me.GroupBox3.TabIndex = 12
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Restringe envio de BINA"
        '
        'optIgnora
        '
        Me.optIgnora.AutoSize = True
        Me.optIgnora.Checked = True
        Me.optIgnora.Location = New System.Drawing.Point(124, 20)
        Me.optIgnora.Name = "optIgnora"
        Me.optIgnora.Size = New System.Drawing.Size(63, 17)
        Me.optIgnora.TabIndex = 2
        Me.optIgnora.TabStop = True
        Me.optIgnora.Text = "Ignora"
        Me.optIgnora.UseVisualStyleBackColor = True
        '
        'optNao
        '
        Me.optNao.AutoSize = True
        Me.optNao.Location = New System.Drawing.Point(62, 20)
        Me.optNao.Name = "optNao"
        Me.optNao.Size = New System.Drawing.Size(47, 17)
        Me.optNao.TabIndex = 1
        Me.optNao.Text = "Não"
        Me.optNao.UseVisualStyleBackColor = True
        '
        'optSim
        '
        Me.optSim.AutoSize = True
        Me.optSim.Location = New System.Drawing.Point(10, 20)
        Me.optSim.Name = "optSim"
        Me.optSim.Size = New System.Drawing.Size(47, 17)
        Me.optSim.TabIndex = 0
        Me.optSim.Text = "Sim"
        Me.optSim.UseVisualStyleBackColor = True
        '
        'btnLimpaLog
        '
        Me.btnLimpaLog.Location = New System.Drawing.Point(467, 10)
        Me.btnLimpaLog.Name = "btnLimpaLog"
        Me.btnLimpaLog.Size = New System.Drawing.Size(87, 26)
        Me.btnLimpaLog.TabIndex = 2
        Me.btnLimpaLog.Text = "Limpa Log"
        Me.btnLimpaLog.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(325, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Texto"
        '
        'memMensagem
        '
        Me.memMensagem.Location = New System.Drawing.Point(328, 25)
        Me.memMensagem.MaxLength = 160
        Me.memMensagem.Multiline = True
        Me.memMensagem.Name = "memMensagem"
        Me.memMensagem.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.memMensagem.Size = New System.Drawing.Size(224, 127)
        Me.memMensagem.TabIndex = 10
        '
        'txtPortaFiltro
        '
        Me.txtPortaFiltro.Location = New System.Drawing.Point(403, 12)
        Me.txtPortaFiltro.Name = "txtPortaFiltro"
        Me.txtPortaFiltro.Size = New System.Drawing.Size(56, 21)
        Me.txtPortaFiltro.TabIndex = 1
        '
        'btnConfigurar
        '
        Me.btnConfigurar.Location = New System.Drawing.Point(209, 68)
        Me.btnConfigurar.Name = "btnConfigurar"
        Me.btnConfigurar.Size = New System.Drawing.Size(108, 26)
        Me.btnConfigurar.TabIndex = 9
        Me.btnConfigurar.Text = "<< Configurar"
        Me.btnConfigurar.UseVisualStyleBackColor = True
        '
        'btnDiscar
        '
        Me.btnDiscar.Location = New System.Drawing.Point(209, 41)
        Me.btnDiscar.Name = "btnDiscar"
        Me.btnDiscar.Size = New System.Drawing.Size(108, 26)
        Me.btnDiscar.TabIndex = 8
        Me.btnDiscar.Text = "Discar"
        Me.btnDiscar.UseVisualStyleBackColor = True
        '
        'memLog
        '
        Me.memLog.Location = New System.Drawing.Point(3, 39)
        Me.memLog.Name = "memLog"
        Me.memLog.ReadOnly = True
        Me.memLog.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.memLog.Size = New System.Drawing.Size(548, 110)
        Me.memLog.TabIndex = 3
        Me.memLog.Text = ""
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.memLog)
        Me.GroupBox5.Controls.Add(Me.btnLimpaLog)
        Me.GroupBox5.Controls.Add(Me.txtPortaFiltro)
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Location = New System.Drawing.Point(3, 429)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(557, 155)
        Me.GroupBox5.TabIndex = 12
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Log"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(293, 17)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(107, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Filtrar pela porta:"
        '
        'btnEnviarSMS
        '
        Me.btnEnviarSMS.Location = New System.Drawing.Point(209, 14)
        Me.btnEnviarSMS.Name = "btnEnviarSMS"
        Me.btnEnviarSMS.Size = New System.Drawing.Size(108, 26)
        Me.btnEnviarSMS.TabIndex = 7
        Me.btnEnviarSMS.Text = "Enviar SMS >>"
        Me.btnEnviarSMS.UseVisualStyleBackColor = True
        '
        'txtIndiceMgs
        '
        Me.txtIndiceMgs.Location = New System.Drawing.Point(59, 14)
        Me.txtIndiceMgs.Name = "txtIndiceMgs"
        Me.txtIndiceMgs.Size = New System.Drawing.Size(49, 21)
        Me.txtIndiceMgs.TabIndex = 1
        Me.txtIndiceMgs.Text = "1"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(5, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Índice:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnLeiaMe)
        Me.GroupBox4.Controls.Add(Me.btnListaQtdeSMS)
        Me.GroupBox4.Controls.Add(Me.btnConferencia)
        Me.GroupBox4.Controls.Add(Me.btnApagarSMS)
        Me.GroupBox4.Controls.Add(Me.btnLerSMS)
        Me.GroupBox4.Controls.Add(Me.btnColocaEmEspera)
        Me.GroupBox4.Controls.Add(Me.btnListaSMS)
        Me.GroupBox4.Controls.Add(Me.btnApagarTodosSMS)
        Me.GroupBox4.Controls.Add(Me.btnDesligaTodas)
        Me.GroupBox4.Controls.Add(Me.txtIndiceMgs)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Location = New System.Drawing.Point(3, 326)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(559, 97)
        Me.GroupBox4.TabIndex = 11
        Me.GroupBox4.TabStop = False
        '
        'btnAtender
        '
        Me.btnAtender.Location = New System.Drawing.Point(6, 14)
        Me.btnAtender.Name = "btnAtender"
        Me.btnAtender.Size = New System.Drawing.Size(81, 26)
        Me.btnAtender.TabIndex = 0
        Me.btnAtender.Text = "Atender"
        Me.btnAtender.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.vlib)
        Me.GroupBox2.Controls.Add(Me.txtArquivo)
        Me.GroupBox2.Controls.Add(Me.btnParaGravacao)
        Me.GroupBox2.Controls.Add(Me.btnIniciaGravacao)
        Me.GroupBox2.Controls.Add(Me.btnReproduzArquivo)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txtSignal)
        Me.GroupBox2.Controls.Add(Me.btnSignal)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.memMensagem)
        Me.GroupBox2.Controls.Add(Me.btnConfigurar)
        Me.GroupBox2.Controls.Add(Me.btnDiscar)
        Me.GroupBox2.Controls.Add(Me.btnEnviarSMS)
        Me.GroupBox2.Controls.Add(Me.btnRestartar)
        Me.GroupBox2.Controls.Add(Me.txtNumero)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txtPorta)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.btnDesligar)
        Me.GroupBox2.Controls.Add(Me.btnAtender)
        Me.GroupBox2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(3, 101)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(561, 219)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        '
        'btnRestartar
        '
        Me.btnRestartar.Location = New System.Drawing.Point(93, 41)
        Me.btnRestartar.Name = "btnRestartar"
        Me.btnRestartar.Size = New System.Drawing.Size(110, 26)
        Me.btnRestartar.TabIndex = 6
        Me.btnRestartar.Text = "Restartar Porta"
        Me.btnRestartar.UseVisualStyleBackColor = True
        '
        'txtNumero
        '
        Me.txtNumero.Location = New System.Drawing.Point(66, 71)
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.Size = New System.Drawing.Size(137, 21)
        Me.txtNumero.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Número:"
        '
        'txtPorta
        '
        Me.txtPorta.Location = New System.Drawing.Point(49, 45)
        Me.txtPorta.Name = "txtPorta"
        Me.txtPorta.Size = New System.Drawing.Size(38, 21)
        Me.txtPorta.TabIndex = 3
        Me.txtPorta.Text = "1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Porta:"
        '
        'btnDesligar
        '
        Me.btnDesligar.Location = New System.Drawing.Point(93, 14)
        Me.btnDesligar.Name = "btnDesligar"
        Me.btnDesligar.Size = New System.Drawing.Size(110, 26)
        Me.btnDesligar.TabIndex = 1
        Me.btnDesligar.Text = "Desligar"
        Me.btnDesligar.UseVisualStyleBackColor = True
        '
        'vlib
        '
        Me.vlib.Enabled = True
        Me.vlib.Location = New System.Drawing.Point(263, 126)
        Me.vlib.Name = "vlib"
        Me.vlib.OcxState = CType(resources.GetObject("vlib.OcxState"), System.Windows.Forms.AxHost.State)
        Me.vlib.Size = New System.Drawing.Size(27, 27)
        Me.vlib.TabIndex = 20
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(570, 588)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "Programa de Teste para a placa GSM -- Zaltanex"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.vlib, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnColocaEmEspera As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnDestroiThread As System.Windows.Forms.Button
    Friend WithEvents btnCriaThread As System.Windows.Forms.Button
    Friend WithEvents btnFinalizaVoicerlib As System.Windows.Forms.Button
    Friend WithEvents btnIniciaVoicerlib As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtArquivo As System.Windows.Forms.TextBox
    Friend WithEvents btnLerSMS As System.Windows.Forms.Button
    Friend WithEvents btnListaSMS As System.Windows.Forms.Button
    Friend WithEvents btnIniciaGravacao As System.Windows.Forms.Button
    Friend WithEvents btnApagarSMS As System.Windows.Forms.Button
    Friend WithEvents btnParaGravacao As System.Windows.Forms.Button
    Friend WithEvents btnLeiaMe As System.Windows.Forms.Button
    Friend WithEvents btnReproduzArquivo As System.Windows.Forms.Button
    Friend WithEvents btnListaQtdeSMS As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnConferencia As System.Windows.Forms.Button
    Friend WithEvents txtSignal As System.Windows.Forms.TextBox
    Friend WithEvents btnSignal As System.Windows.Forms.Button
    Friend WithEvents btnApagarTodosSMS As System.Windows.Forms.Button
    Friend WithEvents btnDesligaTodas As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents optIgnora As System.Windows.Forms.RadioButton
    Friend WithEvents optNao As System.Windows.Forms.RadioButton
    Friend WithEvents optSim As System.Windows.Forms.RadioButton
    Friend WithEvents btnLimpaLog As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents memMensagem As System.Windows.Forms.TextBox
    Friend WithEvents txtPortaFiltro As System.Windows.Forms.TextBox
    Friend WithEvents btnConfigurar As System.Windows.Forms.Button
    Friend WithEvents btnDiscar As System.Windows.Forms.Button
    Friend WithEvents memLog As System.Windows.Forms.RichTextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnEnviarSMS As System.Windows.Forms.Button
    Friend WithEvents txtIndiceMgs As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnAtender As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnRestartar As System.Windows.Forms.Button
    Friend WithEvents txtNumero As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPorta As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnDesligar As System.Windows.Forms.Button
    Friend WithEvents vlib As AxvoicerlibLib.Axvoicerlib

End Class
