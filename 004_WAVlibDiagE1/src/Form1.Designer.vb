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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.tbPrincipal = New System.Windows.Forms.TabControl()
        Me.tbInicializacao = New System.Windows.Forms.TabPage()
        Me.vlib = New AxvoicerlibLib.Axvoicerlib()
        Me.lblDescricaoErro = New System.Windows.Forms.Label()
        Me.lblRetornoVoicerlib = New System.Windows.Forms.Label()
        Me.tbConfiguracoes = New System.Windows.Forms.TabPage()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblAplicarConf = New System.Windows.Forms.Label()
        Me.btnAplicarConfiguracoes = New System.Windows.Forms.Button()
        Me.gpbR2MFC = New System.Windows.Forms.GroupBox()
        Me.gpbTX = New System.Windows.Forms.GroupBox()
        Me.txtGroup2 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtIdentificacao = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.gpbRX = New System.Windows.Forms.GroupBox()
        Me.txtGrupoB = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNumerosRecebidos = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gpbSincronismo = New System.Windows.Forms.GroupBox()
        Me.ckHabilitaCRC4 = New System.Windows.Forms.CheckBox()
        Me.rbSincLinha3 = New System.Windows.Forms.RadioButton()
        Me.rbSincLinha4 = New System.Windows.Forms.RadioButton()
        Me.rbSincLinha2 = New System.Windows.Forms.RadioButton()
        Me.rbSincLinha1 = New System.Windows.Forms.RadioButton()
        Me.rbSincInterno = New System.Windows.Forms.RadioButton()
        Me.tbMonitoracao = New System.Windows.Forms.TabPage()
        Me.lblAlarmeLoss = New System.Windows.Forms.Label()
        Me.lblSinal = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btnMonitorarSinalizacaoR2 = New System.Windows.Forms.Button()
        Me.btnLimpaLog = New System.Windows.Forms.Button()
        Me.memStatus = New System.Windows.Forms.RichTextBox()
        Me.cbSpan = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.gpbTipoAlarme = New System.Windows.Forms.GroupBox()
        Me.lblSYNC = New System.Windows.Forms.Label()
        Me.lblMFSYNC = New System.Windows.Forms.Label()
        Me.lblCRC4SYNC = New System.Windows.Forms.Label()
        Me.lblAIS16S = New System.Windows.Forms.Label()
        Me.lblAISS = New System.Windows.Forms.Label()
        Me.lblRAIS = New System.Windows.Forms.Label()
        Me.lblRSLIP = New System.Windows.Forms.Label()
        Me.cbPlaca = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.memCardInfo = New System.Windows.Forms.RichTextBox()
        Me.cbFormatoDeAudio = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnProcuraArquivo = New System.Windows.Forms.Button()
        Me.btnPararReproducao = New System.Windows.Forms.Button()
        Me.btnReproduzir = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtCaminhoArquivo = New System.Windows.Forms.TextBox()
        Me.btnPararGravacao = New System.Windows.Forms.Button()
        Me.btnGravar = New System.Windows.Forms.Button()
        Me.btnDiscar = New System.Windows.Forms.Button()
        Me.txtNumero = New System.Windows.Forms.TextBox()
        Me.btnDesligar = New System.Windows.Forms.Button()
        Me.btnAtender = New System.Windows.Forms.Button()
        Me.txtCanal = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.spAlarme = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.spLoss = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.OpenFileDialogArquivoAudio = New System.Windows.Forms.OpenFileDialog()
        Me.TmrLabel = New System.Windows.Forms.Timer(Me.components)
        Me.tmrInicializacao = New System.Windows.Forms.Timer(Me.components)
        Me.tbPrincipal.SuspendLayout()
        Me.tbInicializacao.SuspendLayout()
        CType(Me.vlib, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbConfiguracoes.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpbR2MFC.SuspendLayout()
        Me.gpbTX.SuspendLayout()
        Me.gpbRX.SuspendLayout()
        Me.gpbSincronismo.SuspendLayout()
        Me.tbMonitoracao.SuspendLayout()
        Me.gpbTipoAlarme.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbPrincipal
        '
        Me.tbPrincipal.Controls.Add(Me.tbInicializacao)
        Me.tbPrincipal.Controls.Add(Me.tbConfiguracoes)
        Me.tbPrincipal.Controls.Add(Me.tbMonitoracao)
        Me.tbPrincipal.Location = New System.Drawing.Point(3, 1)
        Me.tbPrincipal.Name = "tbPrincipal"
        Me.tbPrincipal.SelectedIndex = 0
        Me.tbPrincipal.Size = New System.Drawing.Size(777, 484)
        Me.tbPrincipal.TabIndex = 1
        '
        'tbInicializacao
        '
        Me.tbInicializacao.Controls.Add(Me.vlib)
        Me.tbInicializacao.Controls.Add(Me.lblDescricaoErro)
        Me.tbInicializacao.Controls.Add(Me.lblRetornoVoicerlib)
        Me.tbInicializacao.Location = New System.Drawing.Point(4, 22)
        Me.tbInicializacao.Name = "tbInicializacao"
        Me.tbInicializacao.Padding = New System.Windows.Forms.Padding(3)
        Me.tbInicializacao.Size = New System.Drawing.Size(769, 458)
        Me.tbInicializacao.TabIndex = 0
        Me.tbInicializacao.Text = "Inicialização"
        Me.tbInicializacao.UseVisualStyleBackColor = True
        '
        'vlib
        '
        Me.vlib.Enabled = True
        Me.vlib.Location = New System.Drawing.Point(573, 154)
        Me.vlib.Name = "vlib"
        Me.vlib.OcxState = CType(resources.GetObject("vlib.OcxState"), System.Windows.Forms.AxHost.State)
        Me.vlib.Size = New System.Drawing.Size(27, 27)
        Me.vlib.TabIndex = 5
        '
        'lblDescricaoErro
        '
        Me.lblDescricaoErro.AutoSize = True
        Me.lblDescricaoErro.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescricaoErro.ForeColor = System.Drawing.Color.Red
        Me.lblDescricaoErro.Location = New System.Drawing.Point(6, 426)
        Me.lblDescricaoErro.Name = "lblDescricaoErro"
        Me.lblDescricaoErro.Size = New System.Drawing.Size(0, 16)
        Me.lblDescricaoErro.TabIndex = 4
        '
        'lblRetornoVoicerlib
        '
        Me.lblRetornoVoicerlib.AutoSize = True
        Me.lblRetornoVoicerlib.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRetornoVoicerlib.ForeColor = System.Drawing.Color.Black
        Me.lblRetornoVoicerlib.Location = New System.Drawing.Point(6, 400)
        Me.lblRetornoVoicerlib.Name = "lblRetornoVoicerlib"
        Me.lblRetornoVoicerlib.Size = New System.Drawing.Size(0, 16)
        Me.lblRetornoVoicerlib.TabIndex = 3
        '
        'tbConfiguracoes
        '
        Me.tbConfiguracoes.Controls.Add(Me.PictureBox1)
        Me.tbConfiguracoes.Controls.Add(Me.lblAplicarConf)
        Me.tbConfiguracoes.Controls.Add(Me.btnAplicarConfiguracoes)
        Me.tbConfiguracoes.Controls.Add(Me.gpbR2MFC)
        Me.tbConfiguracoes.Controls.Add(Me.gpbSincronismo)
        Me.tbConfiguracoes.Location = New System.Drawing.Point(4, 22)
        Me.tbConfiguracoes.Name = "tbConfiguracoes"
        Me.tbConfiguracoes.Padding = New System.Windows.Forms.Padding(3)
        Me.tbConfiguracoes.Size = New System.Drawing.Size(769, 458)
        Me.tbConfiguracoes.TabIndex = 1
        Me.tbConfiguracoes.Text = "Configurações"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(591, 6)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(172, 89)
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        '
        'lblAplicarConf
        '
        Me.lblAplicarConf.AutoSize = True
        Me.lblAplicarConf.Location = New System.Drawing.Point(315, 43)
        Me.lblAplicarConf.Name = "lblAplicarConf"
        Me.lblAplicarConf.Size = New System.Drawing.Size(0, 13)
        Me.lblAplicarConf.TabIndex = 3
        '
        'btnAplicarConfiguracoes
        '
        Me.btnAplicarConfiguracoes.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnAplicarConfiguracoes.Location = New System.Drawing.Point(308, 12)
        Me.btnAplicarConfiguracoes.Name = "btnAplicarConfiguracoes"
        Me.btnAplicarConfiguracoes.Size = New System.Drawing.Size(143, 23)
        Me.btnAplicarConfiguracoes.TabIndex = 2
        Me.btnAplicarConfiguracoes.Text = "Aplicar Configurações"
        Me.btnAplicarConfiguracoes.UseVisualStyleBackColor = True
        '
        'gpbR2MFC
        '
        Me.gpbR2MFC.Controls.Add(Me.gpbTX)
        Me.gpbR2MFC.Controls.Add(Me.gpbRX)
        Me.gpbR2MFC.Location = New System.Drawing.Point(6, 133)
        Me.gpbR2MFC.Name = "gpbR2MFC"
        Me.gpbR2MFC.Size = New System.Drawing.Size(296, 316)
        Me.gpbR2MFC.TabIndex = 1
        Me.gpbR2MFC.TabStop = False
        Me.gpbR2MFC.Text = "R2MFC"
        '
        'gpbTX
        '
        Me.gpbTX.Controls.Add(Me.txtGroup2)
        Me.gpbTX.Controls.Add(Me.Label4)
        Me.gpbTX.Controls.Add(Me.txtIdentificacao)
        Me.gpbTX.Controls.Add(Me.Label3)
        Me.gpbTX.Location = New System.Drawing.Point(6, 115)
        Me.gpbTX.Name = "gpbTX"
        Me.gpbTX.Size = New System.Drawing.Size(284, 96)
        Me.gpbTX.TabIndex = 1
        Me.gpbTX.TabStop = False
        Me.gpbTX.Text = "TX"
        '
        'txtGroup2
        '
        Me.txtGroup2.Location = New System.Drawing.Point(92, 42)
        Me.txtGroup2.Name = "txtGroup2"
        Me.txtGroup2.Size = New System.Drawing.Size(100, 21)
        Me.txtGroup2.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(31, 49)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Grupo II:"
        '
        'txtIdentificacao
        '
        Me.txtIdentificacao.Location = New System.Drawing.Point(92, 15)
        Me.txtIdentificacao.Name = "txtIdentificacao"
        Me.txtIdentificacao.Size = New System.Drawing.Size(186, 21)
        Me.txtIdentificacao.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Identificação:"
        '
        'gpbRX
        '
        Me.gpbRX.Controls.Add(Me.txtGrupoB)
        Me.gpbRX.Controls.Add(Me.Label2)
        Me.gpbRX.Controls.Add(Me.txtNumerosRecebidos)
        Me.gpbRX.Controls.Add(Me.Label1)
        Me.gpbRX.Location = New System.Drawing.Point(6, 19)
        Me.gpbRX.Name = "gpbRX"
        Me.gpbRX.Size = New System.Drawing.Size(284, 95)
        Me.gpbRX.TabIndex = 0
        Me.gpbRX.TabStop = False
        Me.gpbRX.Text = "RX"
        '
        'txtGrupoB
        '
        Me.txtGrupoB.Location = New System.Drawing.Point(150, 46)
        Me.txtGrupoB.Name = "txtGrupoB"
        Me.txtGrupoB.Size = New System.Drawing.Size(46, 21)
        Me.txtGrupoB.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(91, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Grupo B:"
        '
        'txtNumerosRecebidos
        '
        Me.txtNumerosRecebidos.Location = New System.Drawing.Point(150, 19)
        Me.txtNumerosRecebidos.Name = "txtNumerosRecebidos"
        Me.txtNumerosRecebidos.Size = New System.Drawing.Size(46, 21)
        Me.txtNumerosRecebidos.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(144, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nº de dígitos recebidos:"
        '
        'gpbSincronismo
        '
        Me.gpbSincronismo.Controls.Add(Me.ckHabilitaCRC4)
        Me.gpbSincronismo.Controls.Add(Me.rbSincLinha3)
        Me.gpbSincronismo.Controls.Add(Me.rbSincLinha4)
        Me.gpbSincronismo.Controls.Add(Me.rbSincLinha2)
        Me.gpbSincronismo.Controls.Add(Me.rbSincLinha1)
        Me.gpbSincronismo.Controls.Add(Me.rbSincInterno)
        Me.gpbSincronismo.Location = New System.Drawing.Point(6, 6)
        Me.gpbSincronismo.Name = "gpbSincronismo"
        Me.gpbSincronismo.Size = New System.Drawing.Size(296, 127)
        Me.gpbSincronismo.TabIndex = 0
        Me.gpbSincronismo.TabStop = False
        Me.gpbSincronismo.Text = "Sincronismo"
        '
        'ckHabilitaCRC4
        '
        Me.ckHabilitaCRC4.AutoSize = True
        Me.ckHabilitaCRC4.Location = New System.Drawing.Point(6, 103)
        Me.ckHabilitaCRC4.Name = "ckHabilitaCRC4"
        Me.ckHabilitaCRC4.Size = New System.Drawing.Size(105, 17)
        Me.ckHabilitaCRC4.TabIndex = 5
        Me.ckHabilitaCRC4.Text = "Habilita CRC4"
        Me.ckHabilitaCRC4.UseVisualStyleBackColor = True
        '
        'rbSincLinha3
        '
        Me.rbSincLinha3.AutoSize = True
        Me.rbSincLinha3.Enabled = False
        Me.rbSincLinha3.Location = New System.Drawing.Point(94, 45)
        Me.rbSincLinha3.Name = "rbSincLinha3"
        Me.rbSincLinha3.Size = New System.Drawing.Size(66, 17)
        Me.rbSincLinha3.TabIndex = 4
        Me.rbSincLinha3.TabStop = True
        Me.rbSincLinha3.Text = "Linha 3"
        Me.rbSincLinha3.UseVisualStyleBackColor = True
        '
        'rbSincLinha4
        '
        Me.rbSincLinha4.AutoSize = True
        Me.rbSincLinha4.Enabled = False
        Me.rbSincLinha4.Location = New System.Drawing.Point(94, 70)
        Me.rbSincLinha4.Name = "rbSincLinha4"
        Me.rbSincLinha4.Size = New System.Drawing.Size(66, 17)
        Me.rbSincLinha4.TabIndex = 3
        Me.rbSincLinha4.TabStop = True
        Me.rbSincLinha4.Text = "Linha 4"
        Me.rbSincLinha4.UseVisualStyleBackColor = True
        '
        'rbSincLinha2
        '
        Me.rbSincLinha2.AutoSize = True
        Me.rbSincLinha2.Location = New System.Drawing.Point(6, 70)
        Me.rbSincLinha2.Name = "rbSincLinha2"
        Me.rbSincLinha2.Size = New System.Drawing.Size(66, 17)
        Me.rbSincLinha2.TabIndex = 2
        Me.rbSincLinha2.TabStop = True
        Me.rbSincLinha2.Text = "Linha 2"
        Me.rbSincLinha2.UseVisualStyleBackColor = True
        '
        'rbSincLinha1
        '
        Me.rbSincLinha1.AutoSize = True
        Me.rbSincLinha1.Location = New System.Drawing.Point(6, 45)
        Me.rbSincLinha1.Name = "rbSincLinha1"
        Me.rbSincLinha1.Size = New System.Drawing.Size(66, 17)
        Me.rbSincLinha1.TabIndex = 1
        Me.rbSincLinha1.TabStop = True
        Me.rbSincLinha1.Text = "Linha 1"
        Me.rbSincLinha1.UseVisualStyleBackColor = True
        '
        'rbSincInterno
        '
        Me.rbSincInterno.AutoSize = True
        Me.rbSincInterno.BackColor = System.Drawing.Color.Transparent
        Me.rbSincInterno.Location = New System.Drawing.Point(6, 20)
        Me.rbSincInterno.Name = "rbSincInterno"
        Me.rbSincInterno.Size = New System.Drawing.Size(67, 17)
        Me.rbSincInterno.TabIndex = 0
        Me.rbSincInterno.TabStop = True
        Me.rbSincInterno.Text = "Interno"
        Me.rbSincInterno.UseVisualStyleBackColor = False
        '
        'tbMonitoracao
        '
        Me.tbMonitoracao.Controls.Add(Me.lblAlarmeLoss)
        Me.tbMonitoracao.Controls.Add(Me.lblSinal)
        Me.tbMonitoracao.Controls.Add(Me.Label10)
        Me.tbMonitoracao.Controls.Add(Me.btnMonitorarSinalizacaoR2)
        Me.tbMonitoracao.Controls.Add(Me.btnLimpaLog)
        Me.tbMonitoracao.Controls.Add(Me.memStatus)
        Me.tbMonitoracao.Controls.Add(Me.cbSpan)
        Me.tbMonitoracao.Controls.Add(Me.Label9)
        Me.tbMonitoracao.Controls.Add(Me.gpbTipoAlarme)
        Me.tbMonitoracao.Controls.Add(Me.cbPlaca)
        Me.tbMonitoracao.Controls.Add(Me.Label5)
        Me.tbMonitoracao.Controls.Add(Me.memCardInfo)
        Me.tbMonitoracao.Controls.Add(Me.cbFormatoDeAudio)
        Me.tbMonitoracao.Controls.Add(Me.Label8)
        Me.tbMonitoracao.Controls.Add(Me.btnProcuraArquivo)
        Me.tbMonitoracao.Controls.Add(Me.btnPararReproducao)
        Me.tbMonitoracao.Controls.Add(Me.btnReproduzir)
        Me.tbMonitoracao.Controls.Add(Me.Label7)
        Me.tbMonitoracao.Controls.Add(Me.txtCaminhoArquivo)
        Me.tbMonitoracao.Controls.Add(Me.btnPararGravacao)
        Me.tbMonitoracao.Controls.Add(Me.btnGravar)
        Me.tbMonitoracao.Controls.Add(Me.btnDiscar)
        Me.tbMonitoracao.Controls.Add(Me.txtNumero)
        Me.tbMonitoracao.Controls.Add(Me.btnDesligar)
        Me.tbMonitoracao.Controls.Add(Me.btnAtender)
        Me.tbMonitoracao.Controls.Add(Me.txtCanal)
        Me.tbMonitoracao.Controls.Add(Me.Label6)
        Me.tbMonitoracao.Controls.Add(Me.ShapeContainer2)
        Me.tbMonitoracao.Location = New System.Drawing.Point(4, 22)
        Me.tbMonitoracao.Name = "tbMonitoracao"
        Me.tbMonitoracao.Padding = New System.Windows.Forms.Padding(3)
        Me.tbMonitoracao.Size = New System.Drawing.Size(769, 458)
        Me.tbMonitoracao.TabIndex = 2
        Me.tbMonitoracao.Text = "Monitoração"
        Me.tbMonitoracao.UseVisualStyleBackColor = True
        '
        'lblAlarmeLoss
        '
        Me.lblAlarmeLoss.AutoSize = True
        Me.lblAlarmeLoss.BackColor = System.Drawing.Color.Transparent
        Me.lblAlarmeLoss.Location = New System.Drawing.Point(43, 56)
        Me.lblAlarmeLoss.Name = "lblAlarmeLoss"
        Me.lblAlarmeLoss.Size = New System.Drawing.Size(95, 13)
        Me.lblAlarmeLoss.TabIndex = 30
        Me.lblAlarmeLoss.Text = "Alarme de Loss"
        Me.lblAlarmeLoss.Visible = False
        '
        'lblSinal
        '
        Me.lblSinal.AutoSize = True
        Me.lblSinal.Location = New System.Drawing.Point(43, 56)
        Me.lblSinal.Name = "lblSinal"
        Me.lblSinal.Size = New System.Drawing.Size(35, 13)
        Me.lblSinal.TabIndex = 29
        Me.lblSinal.Text = "Sinal"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(43, 87)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(54, 13)
        Me.Label10.TabIndex = 27
        Me.Label10.Text = "Alarmes"
        '
        'btnMonitorarSinalizacaoR2
        '
        Me.btnMonitorarSinalizacaoR2.Location = New System.Drawing.Point(380, 8)
        Me.btnMonitorarSinalizacaoR2.Name = "btnMonitorarSinalizacaoR2"
        Me.btnMonitorarSinalizacaoR2.Size = New System.Drawing.Size(175, 23)
        Me.btnMonitorarSinalizacaoR2.TabIndex = 25
        Me.btnMonitorarSinalizacaoR2.Text = "Monitorar Sinalização R2"
        Me.btnMonitorarSinalizacaoR2.UseVisualStyleBackColor = True
        '
        'btnLimpaLog
        '
        Me.btnLimpaLog.Location = New System.Drawing.Point(688, 16)
        Me.btnLimpaLog.Name = "btnLimpaLog"
        Me.btnLimpaLog.Size = New System.Drawing.Size(75, 23)
        Me.btnLimpaLog.TabIndex = 24
        Me.btnLimpaLog.Text = "Limpa Log"
        Me.btnLimpaLog.UseVisualStyleBackColor = True
        '
        'memStatus
        '
        Me.memStatus.Location = New System.Drawing.Point(218, 50)
        Me.memStatus.Name = "memStatus"
        Me.memStatus.ReadOnly = True
        Me.memStatus.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.memStatus.Size = New System.Drawing.Size(545, 260)
        Me.memStatus.TabIndex = 23
        Me.memStatus.Text = ""
        '
        'cbSpan
        '
        Me.cbSpan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSpan.FormattingEnabled = True
        Me.cbSpan.Location = New System.Drawing.Point(272, 10)
        Me.cbSpan.Name = "cbSpan"
        Me.cbSpan.Size = New System.Drawing.Size(77, 21)
        Me.cbSpan.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(229, 14)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 13)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "Span:"
        '
        'gpbTipoAlarme
        '
        Me.gpbTipoAlarme.Controls.Add(Me.lblSYNC)
        Me.gpbTipoAlarme.Controls.Add(Me.lblMFSYNC)
        Me.gpbTipoAlarme.Controls.Add(Me.lblCRC4SYNC)
        Me.gpbTipoAlarme.Controls.Add(Me.lblAIS16S)
        Me.gpbTipoAlarme.Controls.Add(Me.lblAISS)
        Me.gpbTipoAlarme.Controls.Add(Me.lblRAIS)
        Me.gpbTipoAlarme.Controls.Add(Me.lblRSLIP)
        Me.gpbTipoAlarme.Location = New System.Drawing.Point(6, 121)
        Me.gpbTipoAlarme.Name = "gpbTipoAlarme"
        Me.gpbTipoAlarme.Size = New System.Drawing.Size(203, 187)
        Me.gpbTipoAlarme.TabIndex = 20
        Me.gpbTipoAlarme.TabStop = False
        Me.gpbTipoAlarme.Text = "Tipo de Alarmes"
        '
        'lblSYNC
        '
        Me.lblSYNC.AutoSize = True
        Me.lblSYNC.Location = New System.Drawing.Point(8, 160)
        Me.lblSYNC.Name = "lblSYNC"
        Me.lblSYNC.Size = New System.Drawing.Size(85, 13)
        Me.lblSYNC.TabIndex = 6
        Me.lblSYNC.Text = "ALARM_SYNC"
        '
        'lblMFSYNC
        '
        Me.lblMFSYNC.AutoSize = True
        Me.lblMFSYNC.Location = New System.Drawing.Point(8, 138)
        Me.lblMFSYNC.Name = "lblMFSYNC"
        Me.lblMFSYNC.Size = New System.Drawing.Size(100, 13)
        Me.lblMFSYNC.TabIndex = 5
        Me.lblMFSYNC.Text = "ALARM_MFSYNC"
        '
        'lblCRC4SYNC
        '
        Me.lblCRC4SYNC.AutoSize = True
        Me.lblCRC4SYNC.Location = New System.Drawing.Point(8, 115)
        Me.lblCRC4SYNC.Name = "lblCRC4SYNC"
        Me.lblCRC4SYNC.Size = New System.Drawing.Size(118, 13)
        Me.lblCRC4SYNC.TabIndex = 4
        Me.lblCRC4SYNC.Text = "ALARM_CRC4SYNC"
        '
        'lblAIS16S
        '
        Me.lblAIS16S.AutoSize = True
        Me.lblAIS16S.Location = New System.Drawing.Point(8, 92)
        Me.lblAIS16S.Name = "lblAIS16S"
        Me.lblAIS16S.Size = New System.Drawing.Size(96, 13)
        Me.lblAIS16S.TabIndex = 3
        Me.lblAIS16S.Text = "ALARM_AIS16S"
        '
        'lblAISS
        '
        Me.lblAISS.AutoSize = True
        Me.lblAISS.Location = New System.Drawing.Point(8, 68)
        Me.lblAISS.Name = "lblAISS"
        Me.lblAISS.Size = New System.Drawing.Size(82, 13)
        Me.lblAISS.TabIndex = 2
        Me.lblAISS.Text = "ALARM_AISS"
        '
        'lblRAIS
        '
        Me.lblRAIS.AutoSize = True
        Me.lblRAIS.Location = New System.Drawing.Point(8, 46)
        Me.lblRAIS.Name = "lblRAIS"
        Me.lblRAIS.Size = New System.Drawing.Size(82, 13)
        Me.lblRAIS.TabIndex = 1
        Me.lblRAIS.Text = "ALARM_RAIS"
        '
        'lblRSLIP
        '
        Me.lblRSLIP.AutoSize = True
        Me.lblRSLIP.BackColor = System.Drawing.Color.Transparent
        Me.lblRSLIP.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblRSLIP.Location = New System.Drawing.Point(8, 24)
        Me.lblRSLIP.Name = "lblRSLIP"
        Me.lblRSLIP.Size = New System.Drawing.Size(87, 13)
        Me.lblRSLIP.TabIndex = 0
        Me.lblRSLIP.Text = "ALARM_RSLIP"
        '
        'cbPlaca
        '
        Me.cbPlaca.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbPlaca.FormattingEnabled = True
        Me.cbPlaca.Location = New System.Drawing.Point(50, 10)
        Me.cbPlaca.Name = "cbPlaca"
        Me.cbPlaca.Size = New System.Drawing.Size(159, 21)
        Me.cbPlaca.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(5, 14)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 13)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Placa:"
        '
        'memCardInfo
        '
        Me.memCardInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.memCardInfo.Location = New System.Drawing.Point(3, 316)
        Me.memCardInfo.Name = "memCardInfo"
        Me.memCardInfo.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.memCardInfo.Size = New System.Drawing.Size(206, 136)
        Me.memCardInfo.TabIndex = 17
        Me.memCardInfo.Text = ""
        '
        'cbFormatoDeAudio
        '
        Me.cbFormatoDeAudio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFormatoDeAudio.FormattingEnabled = True
        Me.cbFormatoDeAudio.Items.AddRange(New Object() {"ffWaveULaw", "ffWavePCM", "ffGsm610", "ffWaveALaw", "ffWave49"})
        Me.cbFormatoDeAudio.Location = New System.Drawing.Point(613, 378)
        Me.cbFormatoDeAudio.Name = "cbFormatoDeAudio"
        Me.cbFormatoDeAudio.Size = New System.Drawing.Size(150, 21)
        Me.cbFormatoDeAudio.TabIndex = 8
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(555, 381)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(59, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Formato:"
        '
        'btnProcuraArquivo
        '
        Me.btnProcuraArquivo.Location = New System.Drawing.Point(518, 376)
        Me.btnProcuraArquivo.Name = "btnProcuraArquivo"
        Me.btnProcuraArquivo.Size = New System.Drawing.Size(28, 23)
        Me.btnProcuraArquivo.TabIndex = 13
        Me.btnProcuraArquivo.Text = "..."
        Me.btnProcuraArquivo.UseVisualStyleBackColor = True
        '
        'btnPararReproducao
        '
        Me.btnPararReproducao.Location = New System.Drawing.Point(542, 413)
        Me.btnPararReproducao.Name = "btnPararReproducao"
        Me.btnPararReproducao.Size = New System.Drawing.Size(126, 23)
        Me.btnPararReproducao.TabIndex = 12
        Me.btnPararReproducao.Text = "Parar Reprodução"
        Me.btnPararReproducao.UseVisualStyleBackColor = True
        '
        'btnReproduzir
        '
        Me.btnReproduzir.Location = New System.Drawing.Point(449, 413)
        Me.btnReproduzir.Name = "btnReproduzir"
        Me.btnReproduzir.Size = New System.Drawing.Size(87, 23)
        Me.btnReproduzir.TabIndex = 11
        Me.btnReproduzir.Text = "Reproduzir"
        Me.btnReproduzir.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(221, 382)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 13)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Arquivo:"
        '
        'txtCaminhoArquivo
        '
        Me.txtCaminhoArquivo.Location = New System.Drawing.Point(279, 378)
        Me.txtCaminhoArquivo.Name = "txtCaminhoArquivo"
        Me.txtCaminhoArquivo.Size = New System.Drawing.Size(239, 21)
        Me.txtCaminhoArquivo.TabIndex = 7
        '
        'btnPararGravacao
        '
        Me.btnPararGravacao.Location = New System.Drawing.Point(317, 413)
        Me.btnPararGravacao.Name = "btnPararGravacao"
        Me.btnPararGravacao.Size = New System.Drawing.Size(126, 23)
        Me.btnPararGravacao.TabIndex = 10
        Me.btnPararGravacao.Text = "Parar Gravação"
        Me.btnPararGravacao.UseVisualStyleBackColor = True
        '
        'btnGravar
        '
        Me.btnGravar.Location = New System.Drawing.Point(224, 413)
        Me.btnGravar.Name = "btnGravar"
        Me.btnGravar.Size = New System.Drawing.Size(87, 23)
        Me.btnGravar.TabIndex = 9
        Me.btnGravar.Text = "Gravar"
        Me.btnGravar.UseVisualStyleBackColor = True
        '
        'btnDiscar
        '
        Me.btnDiscar.Location = New System.Drawing.Point(659, 341)
        Me.btnDiscar.Name = "btnDiscar"
        Me.btnDiscar.Size = New System.Drawing.Size(75, 23)
        Me.btnDiscar.TabIndex = 6
        Me.btnDiscar.Text = "<< Discar"
        Me.btnDiscar.UseVisualStyleBackColor = True
        '
        'txtNumero
        '
        Me.txtNumero.Location = New System.Drawing.Point(494, 343)
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.Size = New System.Drawing.Size(159, 21)
        Me.txtNumero.TabIndex = 5
        '
        'btnDesligar
        '
        Me.btnDesligar.Location = New System.Drawing.Point(413, 343)
        Me.btnDesligar.Name = "btnDesligar"
        Me.btnDesligar.Size = New System.Drawing.Size(75, 23)
        Me.btnDesligar.TabIndex = 4
        Me.btnDesligar.Text = "Desligar"
        Me.btnDesligar.UseVisualStyleBackColor = True
        '
        'btnAtender
        '
        Me.btnAtender.Location = New System.Drawing.Point(333, 343)
        Me.btnAtender.Name = "btnAtender"
        Me.btnAtender.Size = New System.Drawing.Size(75, 23)
        Me.btnAtender.TabIndex = 3
        Me.btnAtender.Text = "Atender"
        Me.btnAtender.UseVisualStyleBackColor = True
        '
        'txtCanal
        '
        Me.txtCanal.Location = New System.Drawing.Point(264, 343)
        Me.txtCanal.Name = "txtCanal"
        Me.txtCanal.Size = New System.Drawing.Size(54, 21)
        Me.txtCanal.TabIndex = 2
        Me.txtCanal.Text = "1"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(221, 350)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Canal:"
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(3, 3)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.spAlarme, Me.spLoss})
        Me.ShapeContainer2.Size = New System.Drawing.Size(763, 452)
        Me.ShapeContainer2.TabIndex = 26
        Me.ShapeContainer2.TabStop = False
        '
        'spAlarme
        '
        Me.spAlarme.BorderColor = System.Drawing.Color.Black
        Me.spAlarme.FillColor = System.Drawing.Color.Green
        Me.spAlarme.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.spAlarme.Location = New System.Drawing.Point(7, 78)
        Me.spAlarme.Name = "spAlarme"
        Me.spAlarme.SelectionColor = System.Drawing.Color.Transparent
        Me.spAlarme.Size = New System.Drawing.Size(22, 23)
        '
        'spLoss
        '
        Me.spLoss.BackColor = System.Drawing.Color.Transparent
        Me.spLoss.FillColor = System.Drawing.Color.Green
        Me.spLoss.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.spLoss.Location = New System.Drawing.Point(7, 47)
        Me.spLoss.Name = "spLoss"
        Me.spLoss.SelectionColor = System.Drawing.Color.Transparent
        Me.spLoss.Size = New System.Drawing.Size(22, 23)
        '
        'OpenFileDialogArquivoAudio
        '
        Me.OpenFileDialogArquivoAudio.FileName = "ArquivoDeAudio"
        '
        'TmrLabel
        '
        Me.TmrLabel.Interval = 5000
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(780, 485)
        Me.Controls.Add(Me.tbPrincipal)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "Programa de teste para placas E1 -- Zaltanex"
        Me.tbPrincipal.ResumeLayout(False)
        Me.tbInicializacao.ResumeLayout(False)
        Me.tbInicializacao.PerformLayout()
        CType(Me.vlib, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbConfiguracoes.ResumeLayout(False)
        Me.tbConfiguracoes.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpbR2MFC.ResumeLayout(False)
        Me.gpbTX.ResumeLayout(False)
        Me.gpbTX.PerformLayout()
        Me.gpbRX.ResumeLayout(False)
        Me.gpbRX.PerformLayout()
        Me.gpbSincronismo.ResumeLayout(False)
        Me.gpbSincronismo.PerformLayout()
        Me.tbMonitoracao.ResumeLayout(False)
        Me.tbMonitoracao.PerformLayout()
        Me.gpbTipoAlarme.ResumeLayout(False)
        Me.gpbTipoAlarme.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tbPrincipal As System.Windows.Forms.TabControl
    Friend WithEvents tbInicializacao As System.Windows.Forms.TabPage
    Friend WithEvents lblDescricaoErro As System.Windows.Forms.Label
    Friend WithEvents lblRetornoVoicerlib As System.Windows.Forms.Label
    Friend WithEvents tbConfiguracoes As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblAplicarConf As System.Windows.Forms.Label
    Friend WithEvents btnAplicarConfiguracoes As System.Windows.Forms.Button
    Friend WithEvents gpbR2MFC As System.Windows.Forms.GroupBox
    Friend WithEvents gpbTX As System.Windows.Forms.GroupBox
    Friend WithEvents txtGroup2 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtIdentificacao As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents gpbRX As System.Windows.Forms.GroupBox
    Friend WithEvents txtGrupoB As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNumerosRecebidos As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gpbSincronismo As System.Windows.Forms.GroupBox
    Friend WithEvents ckHabilitaCRC4 As System.Windows.Forms.CheckBox
    Friend WithEvents rbSincLinha3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbSincLinha4 As System.Windows.Forms.RadioButton
    Friend WithEvents rbSincLinha2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbSincLinha1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbSincInterno As System.Windows.Forms.RadioButton
    Friend WithEvents tbMonitoracao As System.Windows.Forms.TabPage
    Friend WithEvents btnMonitorarSinalizacaoR2 As System.Windows.Forms.Button
    Friend WithEvents btnLimpaLog As System.Windows.Forms.Button
    Friend WithEvents memStatus As System.Windows.Forms.RichTextBox
    Friend WithEvents cbSpan As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents gpbTipoAlarme As System.Windows.Forms.GroupBox
    Friend WithEvents lblSYNC As System.Windows.Forms.Label
    Friend WithEvents lblMFSYNC As System.Windows.Forms.Label
    Friend WithEvents lblCRC4SYNC As System.Windows.Forms.Label
    Friend WithEvents lblAIS16S As System.Windows.Forms.Label
    Friend WithEvents lblAISS As System.Windows.Forms.Label
    Friend WithEvents lblRAIS As System.Windows.Forms.Label
    Friend WithEvents lblRSLIP As System.Windows.Forms.Label
    Friend WithEvents cbPlaca As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents memCardInfo As System.Windows.Forms.RichTextBox
    Friend WithEvents cbFormatoDeAudio As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnProcuraArquivo As System.Windows.Forms.Button
    Friend WithEvents btnPararReproducao As System.Windows.Forms.Button
    Friend WithEvents btnReproduzir As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtCaminhoArquivo As System.Windows.Forms.TextBox
    Friend WithEvents btnPararGravacao As System.Windows.Forms.Button
    Friend WithEvents btnGravar As System.Windows.Forms.Button
    Friend WithEvents btnDiscar As System.Windows.Forms.Button
    Friend WithEvents txtNumero As System.Windows.Forms.TextBox
    Friend WithEvents btnDesligar As System.Windows.Forms.Button
    Friend WithEvents btnAtender As System.Windows.Forms.Button
    Friend WithEvents txtCanal As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents vlib As AxvoicerlibLib.Axvoicerlib
    Friend WithEvents OpenFileDialogArquivoAudio As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TmrLabel As System.Windows.Forms.Timer
    Friend WithEvents tmrInicializacao As System.Windows.Forms.Timer
    Friend WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents spLoss As Microsoft.VisualBasic.PowerPacks.OvalShape
    Friend WithEvents spAlarme As Microsoft.VisualBasic.PowerPacks.OvalShape
    Friend WithEvents lblSinal As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblAlarmeLoss As System.Windows.Forms.Label

End Class
