Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.tbPrincipal = New System.Windows.Forms.TabControl()
        Me.tbInicializacao = New System.Windows.Forms.TabPage()
        Me.gpbProtocolo = New System.Windows.Forms.GroupBox()
        Me.btnAplicarProtocolo = New System.Windows.Forms.Button()
        Me.rbISDN = New System.Windows.Forms.RadioButton()
        Me.rbR2 = New System.Windows.Forms.RadioButton()
        Me.vlib = New AxvoicerlibLib.Axvoicerlib()
        Me.lblDescricaoErro = New System.Windows.Forms.Label()
        Me.lblRetornoVoicerlib = New System.Windows.Forms.Label()
        Me.tbConfiguracoes = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnAplicarConfiguracoes = New System.Windows.Forms.Button()
        Me.gpbISDNPRI = New System.Windows.Forms.GroupBox()
        Me.cbSpan2 = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cbPlaca2 = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.rbCPE = New System.Windows.Forms.RadioButton()
        Me.rbNET = New System.Windows.Forms.RadioButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.rbGerarTomNao = New System.Windows.Forms.RadioButton()
        Me.rbGerarTomSim = New System.Windows.Forms.RadioButton()
        Me.gpbSinalizacao = New System.Windows.Forms.GroupBox()
        Me.rbSinalizacaoManual = New System.Windows.Forms.RadioButton()
        Me.rbSinalizacaoAuto = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.rbCanalExclusivoNao = New System.Windows.Forms.RadioButton()
        Me.rbCanalExclusivoSim = New System.Windows.Forms.RadioButton()
        Me.txtMaxDig = New System.Windows.Forms.TextBox()
        Me.txtMinDig = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.gpbR2MFC = New System.Windows.Forms.GroupBox()
        Me.gpbTX = New System.Windows.Forms.GroupBox()
        Me.txtGroup2 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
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
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtMensagem = New System.Windows.Forms.TextBox()
        Me.lblMensagemEnviada = New System.Windows.Forms.Label()
        Me.txtNome = New System.Windows.Forms.TextBox()
        Me.lblNome = New System.Windows.Forms.Label()
        Me.txtIdentificacao = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblAplicarConf = New System.Windows.Forms.Label()
        Me.tbMonitoracao = New System.Windows.Forms.TabPage()
        Me.chkGravaTxRx = New System.Windows.Forms.CheckBox()
        Me.chkDebugErro = New System.Windows.Forms.CheckBox()
        Me.btnProcuraArqReprod = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtCaminhoReproducao = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblALARM_LOSS_cnt = New System.Windows.Forms.Label()
        Me.btnLimpaAlarmes = New System.Windows.Forms.Button()
        Me.lblAlarmeLoss = New System.Windows.Forms.Label()
        Me.lblSinal = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btnMonitorarSinalizacaoR2 = New System.Windows.Forms.Button()
        Me.btnLimpaLog = New System.Windows.Forms.Button()
        Me.memStatus = New System.Windows.Forms.RichTextBox()
        Me.cbSpan = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.gpbTipoAlarme = New System.Windows.Forms.GroupBox()
        Me.lblALARM_LINKDOWN_cnt = New System.Windows.Forms.Label()
        Me.lblALARM_SYNC_cnt = New System.Windows.Forms.Label()
        Me.lblALARM_MFSYNC_cnt = New System.Windows.Forms.Label()
        Me.lblALARM_CRC4SYNC_cnt = New System.Windows.Forms.Label()
        Me.lblALARM_AIS16S_cnt = New System.Windows.Forms.Label()
        Me.lblALARM_AISS_cnt = New System.Windows.Forms.Label()
        Me.lblALARM_RAIS_cnt = New System.Windows.Forms.Label()
        Me.lblALARM_RSLIP_cnt = New System.Windows.Forms.Label()
        Me.lblLinkDown = New System.Windows.Forms.Label()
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
        Me.btnProcuraArqGrav = New System.Windows.Forms.Button()
        Me.btnPararReproducao = New System.Windows.Forms.Button()
        Me.btnReproduzir = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtCaminhoGravacao = New System.Windows.Forms.TextBox()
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
        Me.tmrDebug = New System.Windows.Forms.Timer(Me.components)
        Me.tbPrincipal.SuspendLayout()
        Me.tbInicializacao.SuspendLayout()
        Me.gpbProtocolo.SuspendLayout()
        CType(Me.vlib, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbConfiguracoes.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.gpbISDNPRI.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.gpbSinalizacao.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.gpbR2MFC.SuspendLayout()
        Me.gpbTX.SuspendLayout()
        Me.gpbRX.SuspendLayout()
        Me.gpbSincronismo.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbMonitoracao.SuspendLayout()
        Me.gpbTipoAlarme.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbPrincipal
        '
        Me.tbPrincipal.Controls.Add(Me.tbInicializacao)
        Me.tbPrincipal.Controls.Add(Me.tbConfiguracoes)
        Me.tbPrincipal.Controls.Add(Me.tbMonitoracao)
        Me.tbPrincipal.Location = New System.Drawing.Point(2, 3)
        Me.tbPrincipal.Name = "tbPrincipal"
        Me.tbPrincipal.SelectedIndex = 0
        Me.tbPrincipal.Size = New System.Drawing.Size(777, 486)
        Me.tbPrincipal.TabIndex = 1
        '
        'tbInicializacao
        '
        Me.tbInicializacao.Controls.Add(Me.gpbProtocolo)
        Me.tbInicializacao.Controls.Add(Me.vlib)
        Me.tbInicializacao.Controls.Add(Me.lblDescricaoErro)
        Me.tbInicializacao.Controls.Add(Me.lblRetornoVoicerlib)
        Me.tbInicializacao.Location = New System.Drawing.Point(4, 22)
        Me.tbInicializacao.Name = "tbInicializacao"
        Me.tbInicializacao.Padding = New System.Windows.Forms.Padding(3)
        Me.tbInicializacao.Size = New System.Drawing.Size(769, 460)
        Me.tbInicializacao.TabIndex = 0
        Me.tbInicializacao.Text = "Inicialização"
        Me.tbInicializacao.UseVisualStyleBackColor = True
        '
        'gpbProtocolo
        '
        Me.gpbProtocolo.BackColor = System.Drawing.Color.Transparent
        Me.gpbProtocolo.Controls.Add(Me.btnAplicarProtocolo)
        Me.gpbProtocolo.Controls.Add(Me.rbISDN)
        Me.gpbProtocolo.Controls.Add(Me.rbR2)
        Me.gpbProtocolo.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gpbProtocolo.Location = New System.Drawing.Point(174, 166)
        Me.gpbProtocolo.Name = "gpbProtocolo"
        Me.gpbProtocolo.Size = New System.Drawing.Size(365, 100)
        Me.gpbProtocolo.TabIndex = 6
        Me.gpbProtocolo.TabStop = False
        Me.gpbProtocolo.Text = "Escolha o protocolo"
        '
        'btnAplicarProtocolo
        '
        Me.btnAplicarProtocolo.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAplicarProtocolo.Location = New System.Drawing.Point(209, 36)
        Me.btnAplicarProtocolo.Name = "btnAplicarProtocolo"
        Me.btnAplicarProtocolo.Size = New System.Drawing.Size(140, 35)
        Me.btnAplicarProtocolo.TabIndex = 2
        Me.btnAplicarProtocolo.Text = "Aplicar"
        Me.btnAplicarProtocolo.UseVisualStyleBackColor = True
        '
        'rbISDN
        '
        Me.rbISDN.AutoSize = True
        Me.rbISDN.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbISDN.Location = New System.Drawing.Point(107, 43)
        Me.rbISDN.Name = "rbISDN"
        Me.rbISDN.Size = New System.Drawing.Size(84, 20)
        Me.rbISDN.TabIndex = 1
        Me.rbISDN.Text = "ISDN PRI"
        Me.rbISDN.UseVisualStyleBackColor = True
        '
        'rbR2
        '
        Me.rbR2.AutoSize = True
        Me.rbR2.Checked = True
        Me.rbR2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbR2.Location = New System.Drawing.Point(17, 43)
        Me.rbR2.Name = "rbR2"
        Me.rbR2.Size = New System.Drawing.Size(84, 20)
        Me.rbR2.TabIndex = 0
        Me.rbR2.TabStop = True
        Me.rbR2.Text = "R2D MFC"
        Me.rbR2.UseVisualStyleBackColor = True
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
        Me.tbConfiguracoes.Controls.Add(Me.GroupBox1)
        Me.tbConfiguracoes.Controls.Add(Me.GroupBox2)
        Me.tbConfiguracoes.Controls.Add(Me.PictureBox1)
        Me.tbConfiguracoes.Controls.Add(Me.lblAplicarConf)
        Me.tbConfiguracoes.Location = New System.Drawing.Point(4, 22)
        Me.tbConfiguracoes.Name = "tbConfiguracoes"
        Me.tbConfiguracoes.Padding = New System.Windows.Forms.Padding(3)
        Me.tbConfiguracoes.Size = New System.Drawing.Size(769, 460)
        Me.tbConfiguracoes.TabIndex = 1
        Me.tbConfiguracoes.Text = "Configurações"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnAplicarConfiguracoes)
        Me.GroupBox1.Controls.Add(Me.gpbISDNPRI)
        Me.GroupBox1.Controls.Add(Me.gpbR2MFC)
        Me.GroupBox1.Controls.Add(Me.gpbSincronismo)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 93)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(579, 364)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Configurações"
        '
        'btnAplicarConfiguracoes
        '
        Me.btnAplicarConfiguracoes.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnAplicarConfiguracoes.Location = New System.Drawing.Point(431, 14)
        Me.btnAplicarConfiguracoes.Name = "btnAplicarConfiguracoes"
        Me.btnAplicarConfiguracoes.Size = New System.Drawing.Size(143, 23)
        Me.btnAplicarConfiguracoes.TabIndex = 11
        Me.btnAplicarConfiguracoes.Text = "Aplicar Configurações"
        Me.btnAplicarConfiguracoes.UseVisualStyleBackColor = True
        '
        'gpbISDNPRI
        '
        Me.gpbISDNPRI.Controls.Add(Me.cbSpan2)
        Me.gpbISDNPRI.Controls.Add(Me.Label13)
        Me.gpbISDNPRI.Controls.Add(Me.cbPlaca2)
        Me.gpbISDNPRI.Controls.Add(Me.Label14)
        Me.gpbISDNPRI.Controls.Add(Me.GroupBox5)
        Me.gpbISDNPRI.Controls.Add(Me.GroupBox4)
        Me.gpbISDNPRI.Controls.Add(Me.gpbSinalizacao)
        Me.gpbISDNPRI.Controls.Add(Me.GroupBox3)
        Me.gpbISDNPRI.Controls.Add(Me.txtMaxDig)
        Me.gpbISDNPRI.Controls.Add(Me.txtMinDig)
        Me.gpbISDNPRI.Controls.Add(Me.Label12)
        Me.gpbISDNPRI.Controls.Add(Me.Label11)
        Me.gpbISDNPRI.Location = New System.Drawing.Point(7, 205)
        Me.gpbISDNPRI.Name = "gpbISDNPRI"
        Me.gpbISDNPRI.Size = New System.Drawing.Size(472, 154)
        Me.gpbISDNPRI.TabIndex = 10
        Me.gpbISDNPRI.TabStop = False
        Me.gpbISDNPRI.Text = "ISDN PRI"
        '
        'cbSpan2
        '
        Me.cbSpan2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSpan2.FormattingEnabled = True
        Me.cbSpan2.Location = New System.Drawing.Point(310, 18)
        Me.cbSpan2.Name = "cbSpan2"
        Me.cbSpan2.Size = New System.Drawing.Size(77, 21)
        Me.cbSpan2.TabIndex = 27
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(267, 22)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(41, 13)
        Me.Label13.TabIndex = 29
        Me.Label13.Text = "Span:"
        '
        'cbPlaca2
        '
        Me.cbPlaca2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbPlaca2.FormattingEnabled = True
        Me.cbPlaca2.Location = New System.Drawing.Point(93, 18)
        Me.cbPlaca2.Name = "cbPlaca2"
        Me.cbPlaca2.Size = New System.Drawing.Size(159, 21)
        Me.cbPlaca2.TabIndex = 26
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(48, 22)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(42, 13)
        Me.Label14.TabIndex = 28
        Me.Label14.Text = "Placa:"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.rbCPE)
        Me.GroupBox5.Controls.Add(Me.rbNET)
        Me.GroupBox5.Location = New System.Drawing.Point(334, 52)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(132, 43)
        Me.GroupBox5.TabIndex = 17
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Tipo Rede"
        '
        'rbCPE
        '
        Me.rbCPE.AutoSize = True
        Me.rbCPE.Checked = True
        Me.rbCPE.Location = New System.Drawing.Point(10, 18)
        Me.rbCPE.Name = "rbCPE"
        Me.rbCPE.Size = New System.Drawing.Size(48, 17)
        Me.rbCPE.TabIndex = 11
        Me.rbCPE.TabStop = True
        Me.rbCPE.Text = "CPE"
        Me.rbCPE.UseVisualStyleBackColor = True
        '
        'rbNET
        '
        Me.rbNET.AutoSize = True
        Me.rbNET.Location = New System.Drawing.Point(66, 18)
        Me.rbNET.Name = "rbNET"
        Me.rbNET.Size = New System.Drawing.Size(47, 17)
        Me.rbNET.TabIndex = 10
        Me.rbNET.Text = "NET"
        Me.rbNET.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.rbGerarTomNao)
        Me.GroupBox4.Controls.Add(Me.rbGerarTomSim)
        Me.GroupBox4.Location = New System.Drawing.Point(158, 52)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(170, 43)
        Me.GroupBox4.TabIndex = 19
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Gerar Tom de Chamando"
        '
        'rbGerarTomNao
        '
        Me.rbGerarTomNao.AutoSize = True
        Me.rbGerarTomNao.Checked = True
        Me.rbGerarTomNao.Location = New System.Drawing.Point(68, 18)
        Me.rbGerarTomNao.Name = "rbGerarTomNao"
        Me.rbGerarTomNao.Size = New System.Drawing.Size(47, 17)
        Me.rbGerarTomNao.TabIndex = 13
        Me.rbGerarTomNao.TabStop = True
        Me.rbGerarTomNao.Text = "Não"
        Me.rbGerarTomNao.UseVisualStyleBackColor = True
        '
        'rbGerarTomSim
        '
        Me.rbGerarTomSim.AutoSize = True
        Me.rbGerarTomSim.Location = New System.Drawing.Point(15, 18)
        Me.rbGerarTomSim.Name = "rbGerarTomSim"
        Me.rbGerarTomSim.Size = New System.Drawing.Size(47, 17)
        Me.rbGerarTomSim.TabIndex = 12
        Me.rbGerarTomSim.Text = "Sim"
        Me.rbGerarTomSim.UseVisualStyleBackColor = True
        '
        'gpbSinalizacao
        '
        Me.gpbSinalizacao.Controls.Add(Me.rbSinalizacaoManual)
        Me.gpbSinalizacao.Controls.Add(Me.rbSinalizacaoAuto)
        Me.gpbSinalizacao.Location = New System.Drawing.Point(158, 106)
        Me.gpbSinalizacao.Name = "gpbSinalizacao"
        Me.gpbSinalizacao.Size = New System.Drawing.Size(170, 44)
        Me.gpbSinalizacao.TabIndex = 18
        Me.gpbSinalizacao.TabStop = False
        Me.gpbSinalizacao.Text = "Sinalização"
        '
        'rbSinalizacaoManual
        '
        Me.rbSinalizacaoManual.AutoSize = True
        Me.rbSinalizacaoManual.Location = New System.Drawing.Point(101, 17)
        Me.rbSinalizacaoManual.Name = "rbSinalizacaoManual"
        Me.rbSinalizacaoManual.Size = New System.Drawing.Size(65, 17)
        Me.rbSinalizacaoManual.TabIndex = 14
        Me.rbSinalizacaoManual.Text = "Manual"
        Me.rbSinalizacaoManual.UseVisualStyleBackColor = True
        '
        'rbSinalizacaoAuto
        '
        Me.rbSinalizacaoAuto.AutoSize = True
        Me.rbSinalizacaoAuto.Checked = True
        Me.rbSinalizacaoAuto.Location = New System.Drawing.Point(6, 17)
        Me.rbSinalizacaoAuto.Name = "rbSinalizacaoAuto"
        Me.rbSinalizacaoAuto.Size = New System.Drawing.Size(89, 17)
        Me.rbSinalizacaoAuto.TabIndex = 13
        Me.rbSinalizacaoAuto.TabStop = True
        Me.rbSinalizacaoAuto.Text = "Automática"
        Me.rbSinalizacaoAuto.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rbCanalExclusivoNao)
        Me.GroupBox3.Controls.Add(Me.rbCanalExclusivoSim)
        Me.GroupBox3.Location = New System.Drawing.Point(7, 107)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(142, 43)
        Me.GroupBox3.TabIndex = 16
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Canal Exclusivo"
        '
        'rbCanalExclusivoNao
        '
        Me.rbCanalExclusivoNao.AutoSize = True
        Me.rbCanalExclusivoNao.Checked = True
        Me.rbCanalExclusivoNao.Location = New System.Drawing.Point(68, 17)
        Me.rbCanalExclusivoNao.Name = "rbCanalExclusivoNao"
        Me.rbCanalExclusivoNao.Size = New System.Drawing.Size(47, 17)
        Me.rbCanalExclusivoNao.TabIndex = 11
        Me.rbCanalExclusivoNao.TabStop = True
        Me.rbCanalExclusivoNao.Text = "Não"
        Me.rbCanalExclusivoNao.UseVisualStyleBackColor = True
        '
        'rbCanalExclusivoSim
        '
        Me.rbCanalExclusivoSim.AutoSize = True
        Me.rbCanalExclusivoSim.Location = New System.Drawing.Point(15, 17)
        Me.rbCanalExclusivoSim.Name = "rbCanalExclusivoSim"
        Me.rbCanalExclusivoSim.Size = New System.Drawing.Size(47, 17)
        Me.rbCanalExclusivoSim.TabIndex = 10
        Me.rbCanalExclusivoSim.Text = "Sim"
        Me.rbCanalExclusivoSim.UseVisualStyleBackColor = True
        '
        'txtMaxDig
        '
        Me.txtMaxDig.Location = New System.Drawing.Point(91, 74)
        Me.txtMaxDig.Name = "txtMaxDig"
        Me.txtMaxDig.Size = New System.Drawing.Size(57, 21)
        Me.txtMaxDig.TabIndex = 3
        Me.txtMaxDig.Text = "4"
        '
        'txtMinDig
        '
        Me.txtMinDig.Location = New System.Drawing.Point(92, 48)
        Me.txtMinDig.Name = "txtMinDig"
        Me.txtMinDig.Size = New System.Drawing.Size(57, 21)
        Me.txtMinDig.TabIndex = 2
        Me.txtMinDig.Text = "4"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 78)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(82, 13)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "Máx. Dígitos:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(11, 52)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(78, 13)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Mín. Dígitos:"
        '
        'gpbR2MFC
        '
        Me.gpbR2MFC.Controls.Add(Me.gpbTX)
        Me.gpbR2MFC.Controls.Add(Me.gpbRX)
        Me.gpbR2MFC.Location = New System.Drawing.Point(7, 109)
        Me.gpbR2MFC.Name = "gpbR2MFC"
        Me.gpbR2MFC.Size = New System.Drawing.Size(472, 94)
        Me.gpbR2MFC.TabIndex = 9
        Me.gpbR2MFC.TabStop = False
        Me.gpbR2MFC.Text = "R2D MFC"
        '
        'gpbTX
        '
        Me.gpbTX.Controls.Add(Me.txtGroup2)
        Me.gpbTX.Controls.Add(Me.Label4)
        Me.gpbTX.Location = New System.Drawing.Point(258, 14)
        Me.gpbTX.Name = "gpbTX"
        Me.gpbTX.Size = New System.Drawing.Size(208, 76)
        Me.gpbTX.TabIndex = 1
        Me.gpbTX.TabStop = False
        Me.gpbTX.Text = "TX"
        '
        'txtGroup2
        '
        Me.txtGroup2.Location = New System.Drawing.Point(67, 28)
        Me.txtGroup2.Name = "txtGroup2"
        Me.txtGroup2.Size = New System.Drawing.Size(100, 21)
        Me.txtGroup2.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 35)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Grupo II:"
        '
        'gpbRX
        '
        Me.gpbRX.Controls.Add(Me.txtGrupoB)
        Me.gpbRX.Controls.Add(Me.Label2)
        Me.gpbRX.Controls.Add(Me.txtNumerosRecebidos)
        Me.gpbRX.Controls.Add(Me.Label1)
        Me.gpbRX.Location = New System.Drawing.Point(7, 15)
        Me.gpbRX.Name = "gpbRX"
        Me.gpbRX.Size = New System.Drawing.Size(247, 74)
        Me.gpbRX.TabIndex = 0
        Me.gpbRX.TabStop = False
        Me.gpbRX.Text = "RX"
        '
        'txtGrupoB
        '
        Me.txtGrupoB.Location = New System.Drawing.Point(150, 45)
        Me.txtGrupoB.Name = "txtGrupoB"
        Me.txtGrupoB.Size = New System.Drawing.Size(91, 21)
        Me.txtGrupoB.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(88, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Grupo B:"
        '
        'txtNumerosRecebidos
        '
        Me.txtNumerosRecebidos.Location = New System.Drawing.Point(150, 17)
        Me.txtNumerosRecebidos.Name = "txtNumerosRecebidos"
        Me.txtNumerosRecebidos.Size = New System.Drawing.Size(91, 21)
        Me.txtNumerosRecebidos.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 21)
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
        Me.gpbSincronismo.Location = New System.Drawing.Point(7, 37)
        Me.gpbSincronismo.Name = "gpbSincronismo"
        Me.gpbSincronismo.Size = New System.Drawing.Size(472, 71)
        Me.gpbSincronismo.TabIndex = 8
        Me.gpbSincronismo.TabStop = False
        Me.gpbSincronismo.Text = "Sincronismo"
        '
        'ckHabilitaCRC4
        '
        Me.ckHabilitaCRC4.AutoSize = True
        Me.ckHabilitaCRC4.Location = New System.Drawing.Point(5, 47)
        Me.ckHabilitaCRC4.Name = "ckHabilitaCRC4"
        Me.ckHabilitaCRC4.Size = New System.Drawing.Size(105, 17)
        Me.ckHabilitaCRC4.TabIndex = 9
        Me.ckHabilitaCRC4.Text = "Habilita CRC4"
        Me.ckHabilitaCRC4.UseVisualStyleBackColor = True
        '
        'rbSincLinha3
        '
        Me.rbSincLinha3.AutoSize = True
        Me.rbSincLinha3.Enabled = False
        Me.rbSincLinha3.Location = New System.Drawing.Point(239, 23)
        Me.rbSincLinha3.Name = "rbSincLinha3"
        Me.rbSincLinha3.Size = New System.Drawing.Size(66, 17)
        Me.rbSincLinha3.TabIndex = 4
        Me.rbSincLinha3.Text = "Linha 3"
        Me.rbSincLinha3.UseVisualStyleBackColor = True
        Me.rbSincLinha3.Visible = False
        '
        'rbSincLinha4
        '
        Me.rbSincLinha4.AutoSize = True
        Me.rbSincLinha4.Enabled = False
        Me.rbSincLinha4.Location = New System.Drawing.Point(311, 23)
        Me.rbSincLinha4.Name = "rbSincLinha4"
        Me.rbSincLinha4.Size = New System.Drawing.Size(66, 17)
        Me.rbSincLinha4.TabIndex = 3
        Me.rbSincLinha4.Text = "Linha 4"
        Me.rbSincLinha4.UseVisualStyleBackColor = True
        Me.rbSincLinha4.Visible = False
        '
        'rbSincLinha2
        '
        Me.rbSincLinha2.AutoSize = True
        Me.rbSincLinha2.Location = New System.Drawing.Point(157, 23)
        Me.rbSincLinha2.Name = "rbSincLinha2"
        Me.rbSincLinha2.Size = New System.Drawing.Size(66, 17)
        Me.rbSincLinha2.TabIndex = 2
        Me.rbSincLinha2.Text = "Linha 2"
        Me.rbSincLinha2.UseVisualStyleBackColor = True
        '
        'rbSincLinha1
        '
        Me.rbSincLinha1.AutoSize = True
        Me.rbSincLinha1.Checked = True
        Me.rbSincLinha1.Location = New System.Drawing.Point(83, 23)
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
        Me.rbSincInterno.Location = New System.Drawing.Point(5, 23)
        Me.rbSincInterno.Name = "rbSincInterno"
        Me.rbSincInterno.Size = New System.Drawing.Size(67, 17)
        Me.rbSincInterno.TabIndex = 0
        Me.rbSincInterno.Text = "Interno"
        Me.rbSincInterno.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtMensagem)
        Me.GroupBox2.Controls.Add(Me.lblMensagemEnviada)
        Me.GroupBox2.Controls.Add(Me.txtNome)
        Me.GroupBox2.Controls.Add(Me.lblNome)
        Me.GroupBox2.Controls.Add(Me.txtIdentificacao)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 7)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(579, 83)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        '
        'txtMensagem
        '
        Me.txtMensagem.Location = New System.Drawing.Point(337, 15)
        Me.txtMensagem.MaxLength = 254
        Me.txtMensagem.Multiline = True
        Me.txtMensagem.Name = "txtMensagem"
        Me.txtMensagem.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMensagem.Size = New System.Drawing.Size(234, 62)
        Me.txtMensagem.TabIndex = 20
        '
        'lblMensagemEnviada
        '
        Me.lblMensagemEnviada.AutoSize = True
        Me.lblMensagemEnviada.Location = New System.Drawing.Point(265, 21)
        Me.lblMensagemEnviada.Name = "lblMensagemEnviada"
        Me.lblMensagemEnviada.Size = New System.Drawing.Size(68, 26)
        Me.lblMensagemEnviada.TabIndex = 19
        Me.lblMensagemEnviada.Text = "Mensagem" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Enviada:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txtNome
        '
        Me.txtNome.Location = New System.Drawing.Point(96, 45)
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(163, 21)
        Me.txtNome.TabIndex = 12
        Me.txtNome.Text = "ZaltaNex"
        '
        'lblNome
        '
        Me.lblNome.AutoSize = True
        Me.lblNome.Location = New System.Drawing.Point(48, 50)
        Me.lblNome.Name = "lblNome"
        Me.lblNome.Size = New System.Drawing.Size(45, 13)
        Me.lblNome.TabIndex = 11
        Me.lblNome.Text = "Nome:"
        '
        'txtIdentificacao
        '
        Me.txtIdentificacao.Location = New System.Drawing.Point(96, 15)
        Me.txtIdentificacao.Name = "txtIdentificacao"
        Me.txtIdentificacao.Size = New System.Drawing.Size(163, 21)
        Me.txtIdentificacao.TabIndex = 10
        Me.txtIdentificacao.Text = "1155550123"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Identificação:"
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
        Me.lblAplicarConf.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAplicarConf.Location = New System.Drawing.Point(10, 437)
        Me.lblAplicarConf.Name = "lblAplicarConf"
        Me.lblAplicarConf.Size = New System.Drawing.Size(0, 14)
        Me.lblAplicarConf.TabIndex = 3
        '
        'tbMonitoracao
        '
        Me.tbMonitoracao.Controls.Add(Me.chkGravaTxRx)
        Me.tbMonitoracao.Controls.Add(Me.chkDebugErro)
        Me.tbMonitoracao.Controls.Add(Me.btnProcuraArqReprod)
        Me.tbMonitoracao.Controls.Add(Me.Label15)
        Me.tbMonitoracao.Controls.Add(Me.txtCaminhoReproducao)
        Me.tbMonitoracao.Controls.Add(Me.Label16)
        Me.tbMonitoracao.Controls.Add(Me.lblALARM_LOSS_cnt)
        Me.tbMonitoracao.Controls.Add(Me.btnLimpaAlarmes)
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
        Me.tbMonitoracao.Controls.Add(Me.btnProcuraArqGrav)
        Me.tbMonitoracao.Controls.Add(Me.btnPararReproducao)
        Me.tbMonitoracao.Controls.Add(Me.btnReproduzir)
        Me.tbMonitoracao.Controls.Add(Me.Label7)
        Me.tbMonitoracao.Controls.Add(Me.txtCaminhoGravacao)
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
        Me.tbMonitoracao.Size = New System.Drawing.Size(769, 460)
        Me.tbMonitoracao.TabIndex = 2
        Me.tbMonitoracao.Text = "Monitoração"
        Me.tbMonitoracao.UseVisualStyleBackColor = True
        '
        'chkGravaTxRx
        '
        Me.chkGravaTxRx.AutoSize = True
        Me.chkGravaTxRx.Location = New System.Drawing.Point(551, 376)
        Me.chkGravaTxRx.Name = "chkGravaTxRx"
        Me.chkGravaTxRx.Size = New System.Drawing.Size(99, 17)
        Me.chkGravaTxRx.TabIndex = 44
        Me.chkGravaTxRx.Text = "Gravar TxRx"
        Me.chkGravaTxRx.UseVisualStyleBackColor = True
        '
        'chkDebugErro
        '
        Me.chkDebugErro.AutoSize = True
        Me.chkDebugErro.Location = New System.Drawing.Point(657, 376)
        Me.chkDebugErro.Name = "chkDebugErro"
        Me.chkDebugErro.Size = New System.Drawing.Size(94, 17)
        Me.chkDebugErro.TabIndex = 43
        Me.chkDebugErro.Text = "Debug_Erro"
        Me.chkDebugErro.UseVisualStyleBackColor = True
        '
        'btnProcuraArqReprod
        '
        Me.btnProcuraArqReprod.Location = New System.Drawing.Point(518, 427)
        Me.btnProcuraArqReprod.Name = "btnProcuraArqReprod"
        Me.btnProcuraArqReprod.Size = New System.Drawing.Size(28, 23)
        Me.btnProcuraArqReprod.TabIndex = 42
        Me.btnProcuraArqReprod.Text = "..."
        Me.btnProcuraArqReprod.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(221, 433)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(56, 13)
        Me.Label15.TabIndex = 41
        Me.Label15.Text = "Arquivo:"
        '
        'txtCaminhoReproducao
        '
        Me.txtCaminhoReproducao.Location = New System.Drawing.Point(279, 429)
        Me.txtCaminhoReproducao.Name = "txtCaminhoReproducao"
        Me.txtCaminhoReproducao.Size = New System.Drawing.Size(239, 21)
        Me.txtCaminhoReproducao.TabIndex = 40
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(319, 347)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(51, 13)
        Me.Label16.TabIndex = 39
        Me.Label16.Text = "(1 - 30)"
        '
        'lblALARM_LOSS_cnt
        '
        Me.lblALARM_LOSS_cnt.AutoSize = True
        Me.lblALARM_LOSS_cnt.Location = New System.Drawing.Point(144, 50)
        Me.lblALARM_LOSS_cnt.Name = "lblALARM_LOSS_cnt"
        Me.lblALARM_LOSS_cnt.Size = New System.Drawing.Size(14, 13)
        Me.lblALARM_LOSS_cnt.TabIndex = 32
        Me.lblALARM_LOSS_cnt.Text = "0"
        '
        'btnLimpaAlarmes
        '
        Me.btnLimpaAlarmes.Location = New System.Drawing.Point(103, 88)
        Me.btnLimpaAlarmes.Name = "btnLimpaAlarmes"
        Me.btnLimpaAlarmes.Size = New System.Drawing.Size(106, 23)
        Me.btnLimpaAlarmes.TabIndex = 31
        Me.btnLimpaAlarmes.Text = "Limpa Alarmes"
        Me.btnLimpaAlarmes.UseVisualStyleBackColor = True
        '
        'lblAlarmeLoss
        '
        Me.lblAlarmeLoss.AutoSize = True
        Me.lblAlarmeLoss.BackColor = System.Drawing.Color.Transparent
        Me.lblAlarmeLoss.Location = New System.Drawing.Point(43, 50)
        Me.lblAlarmeLoss.Name = "lblAlarmeLoss"
        Me.lblAlarmeLoss.Size = New System.Drawing.Size(95, 13)
        Me.lblAlarmeLoss.TabIndex = 30
        Me.lblAlarmeLoss.Text = "Alarme de Loss"
        Me.lblAlarmeLoss.Visible = False
        '
        'lblSinal
        '
        Me.lblSinal.AutoSize = True
        Me.lblSinal.Location = New System.Drawing.Point(43, 51)
        Me.lblSinal.Name = "lblSinal"
        Me.lblSinal.Size = New System.Drawing.Size(35, 13)
        Me.lblSinal.TabIndex = 29
        Me.lblSinal.Text = "Sinal"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(43, 76)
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
        Me.memStatus.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.memStatus.Size = New System.Drawing.Size(545, 267)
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
        Me.gpbTipoAlarme.Controls.Add(Me.lblALARM_LINKDOWN_cnt)
        Me.gpbTipoAlarme.Controls.Add(Me.lblALARM_SYNC_cnt)
        Me.gpbTipoAlarme.Controls.Add(Me.lblALARM_MFSYNC_cnt)
        Me.gpbTipoAlarme.Controls.Add(Me.lblALARM_CRC4SYNC_cnt)
        Me.gpbTipoAlarme.Controls.Add(Me.lblALARM_AIS16S_cnt)
        Me.gpbTipoAlarme.Controls.Add(Me.lblALARM_AISS_cnt)
        Me.gpbTipoAlarme.Controls.Add(Me.lblALARM_RAIS_cnt)
        Me.gpbTipoAlarme.Controls.Add(Me.lblALARM_RSLIP_cnt)
        Me.gpbTipoAlarme.Controls.Add(Me.lblLinkDown)
        Me.gpbTipoAlarme.Controls.Add(Me.lblSYNC)
        Me.gpbTipoAlarme.Controls.Add(Me.lblMFSYNC)
        Me.gpbTipoAlarme.Controls.Add(Me.lblCRC4SYNC)
        Me.gpbTipoAlarme.Controls.Add(Me.lblAIS16S)
        Me.gpbTipoAlarme.Controls.Add(Me.lblAISS)
        Me.gpbTipoAlarme.Controls.Add(Me.lblRAIS)
        Me.gpbTipoAlarme.Controls.Add(Me.lblRSLIP)
        Me.gpbTipoAlarme.Location = New System.Drawing.Point(6, 111)
        Me.gpbTipoAlarme.Name = "gpbTipoAlarme"
        Me.gpbTipoAlarme.Size = New System.Drawing.Size(203, 205)
        Me.gpbTipoAlarme.TabIndex = 20
        Me.gpbTipoAlarme.TabStop = False
        Me.gpbTipoAlarme.Text = "Tipo de Alarmes"
        '
        'lblALARM_LINKDOWN_cnt
        '
        Me.lblALARM_LINKDOWN_cnt.AutoSize = True
        Me.lblALARM_LINKDOWN_cnt.Location = New System.Drawing.Point(125, 179)
        Me.lblALARM_LINKDOWN_cnt.Name = "lblALARM_LINKDOWN_cnt"
        Me.lblALARM_LINKDOWN_cnt.Size = New System.Drawing.Size(14, 13)
        Me.lblALARM_LINKDOWN_cnt.TabIndex = 15
        Me.lblALARM_LINKDOWN_cnt.Text = "0"
        '
        'lblALARM_SYNC_cnt
        '
        Me.lblALARM_SYNC_cnt.AutoSize = True
        Me.lblALARM_SYNC_cnt.Location = New System.Drawing.Point(125, 158)
        Me.lblALARM_SYNC_cnt.Name = "lblALARM_SYNC_cnt"
        Me.lblALARM_SYNC_cnt.Size = New System.Drawing.Size(14, 13)
        Me.lblALARM_SYNC_cnt.TabIndex = 14
        Me.lblALARM_SYNC_cnt.Text = "0"
        '
        'lblALARM_MFSYNC_cnt
        '
        Me.lblALARM_MFSYNC_cnt.AutoSize = True
        Me.lblALARM_MFSYNC_cnt.Location = New System.Drawing.Point(125, 136)
        Me.lblALARM_MFSYNC_cnt.Name = "lblALARM_MFSYNC_cnt"
        Me.lblALARM_MFSYNC_cnt.Size = New System.Drawing.Size(14, 13)
        Me.lblALARM_MFSYNC_cnt.TabIndex = 13
        Me.lblALARM_MFSYNC_cnt.Text = "0"
        '
        'lblALARM_CRC4SYNC_cnt
        '
        Me.lblALARM_CRC4SYNC_cnt.AutoSize = True
        Me.lblALARM_CRC4SYNC_cnt.Location = New System.Drawing.Point(125, 113)
        Me.lblALARM_CRC4SYNC_cnt.Name = "lblALARM_CRC4SYNC_cnt"
        Me.lblALARM_CRC4SYNC_cnt.Size = New System.Drawing.Size(14, 13)
        Me.lblALARM_CRC4SYNC_cnt.TabIndex = 12
        Me.lblALARM_CRC4SYNC_cnt.Text = "0"
        '
        'lblALARM_AIS16S_cnt
        '
        Me.lblALARM_AIS16S_cnt.AutoSize = True
        Me.lblALARM_AIS16S_cnt.Location = New System.Drawing.Point(125, 90)
        Me.lblALARM_AIS16S_cnt.Name = "lblALARM_AIS16S_cnt"
        Me.lblALARM_AIS16S_cnt.Size = New System.Drawing.Size(14, 13)
        Me.lblALARM_AIS16S_cnt.TabIndex = 11
        Me.lblALARM_AIS16S_cnt.Text = "0"
        '
        'lblALARM_AISS_cnt
        '
        Me.lblALARM_AISS_cnt.AutoSize = True
        Me.lblALARM_AISS_cnt.Location = New System.Drawing.Point(125, 66)
        Me.lblALARM_AISS_cnt.Name = "lblALARM_AISS_cnt"
        Me.lblALARM_AISS_cnt.Size = New System.Drawing.Size(14, 13)
        Me.lblALARM_AISS_cnt.TabIndex = 10
        Me.lblALARM_AISS_cnt.Text = "0"
        '
        'lblALARM_RAIS_cnt
        '
        Me.lblALARM_RAIS_cnt.AutoSize = True
        Me.lblALARM_RAIS_cnt.Location = New System.Drawing.Point(125, 44)
        Me.lblALARM_RAIS_cnt.Name = "lblALARM_RAIS_cnt"
        Me.lblALARM_RAIS_cnt.Size = New System.Drawing.Size(14, 13)
        Me.lblALARM_RAIS_cnt.TabIndex = 9
        Me.lblALARM_RAIS_cnt.Text = "0"
        '
        'lblALARM_RSLIP_cnt
        '
        Me.lblALARM_RSLIP_cnt.AutoSize = True
        Me.lblALARM_RSLIP_cnt.Location = New System.Drawing.Point(125, 24)
        Me.lblALARM_RSLIP_cnt.Name = "lblALARM_RSLIP_cnt"
        Me.lblALARM_RSLIP_cnt.Size = New System.Drawing.Size(14, 13)
        Me.lblALARM_RSLIP_cnt.TabIndex = 8
        Me.lblALARM_RSLIP_cnt.Text = "0"
        '
        'lblLinkDown
        '
        Me.lblLinkDown.AutoSize = True
        Me.lblLinkDown.Location = New System.Drawing.Point(4, 179)
        Me.lblLinkDown.Name = "lblLinkDown"
        Me.lblLinkDown.Size = New System.Drawing.Size(117, 13)
        Me.lblLinkDown.TabIndex = 7
        Me.lblLinkDown.Text = "ALARM_LINKDOWN"
        '
        'lblSYNC
        '
        Me.lblSYNC.AutoSize = True
        Me.lblSYNC.Location = New System.Drawing.Point(4, 158)
        Me.lblSYNC.Name = "lblSYNC"
        Me.lblSYNC.Size = New System.Drawing.Size(85, 13)
        Me.lblSYNC.TabIndex = 6
        Me.lblSYNC.Text = "ALARM_SYNC"
        '
        'lblMFSYNC
        '
        Me.lblMFSYNC.AutoSize = True
        Me.lblMFSYNC.Location = New System.Drawing.Point(4, 136)
        Me.lblMFSYNC.Name = "lblMFSYNC"
        Me.lblMFSYNC.Size = New System.Drawing.Size(100, 13)
        Me.lblMFSYNC.TabIndex = 5
        Me.lblMFSYNC.Text = "ALARM_MFSYNC"
        '
        'lblCRC4SYNC
        '
        Me.lblCRC4SYNC.AutoSize = True
        Me.lblCRC4SYNC.Location = New System.Drawing.Point(4, 113)
        Me.lblCRC4SYNC.Name = "lblCRC4SYNC"
        Me.lblCRC4SYNC.Size = New System.Drawing.Size(118, 13)
        Me.lblCRC4SYNC.TabIndex = 4
        Me.lblCRC4SYNC.Text = "ALARM_CRC4SYNC"
        '
        'lblAIS16S
        '
        Me.lblAIS16S.AutoSize = True
        Me.lblAIS16S.Location = New System.Drawing.Point(4, 90)
        Me.lblAIS16S.Name = "lblAIS16S"
        Me.lblAIS16S.Size = New System.Drawing.Size(96, 13)
        Me.lblAIS16S.TabIndex = 3
        Me.lblAIS16S.Text = "ALARM_AIS16S"
        '
        'lblAISS
        '
        Me.lblAISS.AutoSize = True
        Me.lblAISS.Location = New System.Drawing.Point(4, 66)
        Me.lblAISS.Name = "lblAISS"
        Me.lblAISS.Size = New System.Drawing.Size(82, 13)
        Me.lblAISS.TabIndex = 2
        Me.lblAISS.Text = "ALARM_AISS"
        '
        'lblRAIS
        '
        Me.lblRAIS.AutoSize = True
        Me.lblRAIS.Location = New System.Drawing.Point(4, 44)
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
        Me.lblRSLIP.Location = New System.Drawing.Point(4, 24)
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
        Me.memCardInfo.Location = New System.Drawing.Point(3, 318)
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
        Me.cbFormatoDeAudio.Location = New System.Drawing.Point(279, 373)
        Me.cbFormatoDeAudio.Name = "cbFormatoDeAudio"
        Me.cbFormatoDeAudio.Size = New System.Drawing.Size(150, 21)
        Me.cbFormatoDeAudio.TabIndex = 8
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(221, 376)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(59, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Formato:"
        '
        'btnProcuraArqGrav
        '
        Me.btnProcuraArqGrav.Location = New System.Drawing.Point(518, 399)
        Me.btnProcuraArqGrav.Name = "btnProcuraArqGrav"
        Me.btnProcuraArqGrav.Size = New System.Drawing.Size(28, 23)
        Me.btnProcuraArqGrav.TabIndex = 13
        Me.btnProcuraArqGrav.Text = "..."
        Me.btnProcuraArqGrav.UseVisualStyleBackColor = True
        '
        'btnPararReproducao
        '
        Me.btnPararReproducao.Location = New System.Drawing.Point(640, 428)
        Me.btnPararReproducao.Name = "btnPararReproducao"
        Me.btnPararReproducao.Size = New System.Drawing.Size(126, 23)
        Me.btnPararReproducao.TabIndex = 12
        Me.btnPararReproducao.Text = "Parar Reprodução"
        Me.btnPararReproducao.UseVisualStyleBackColor = True
        '
        'btnReproduzir
        '
        Me.btnReproduzir.Location = New System.Drawing.Point(551, 429)
        Me.btnReproduzir.Name = "btnReproduzir"
        Me.btnReproduzir.Size = New System.Drawing.Size(87, 23)
        Me.btnReproduzir.TabIndex = 11
        Me.btnReproduzir.Text = "Reproduzir"
        Me.btnReproduzir.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(221, 405)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 13)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Arquivo:"
        '
        'txtCaminhoGravacao
        '
        Me.txtCaminhoGravacao.Location = New System.Drawing.Point(279, 401)
        Me.txtCaminhoGravacao.Name = "txtCaminhoGravacao"
        Me.txtCaminhoGravacao.Size = New System.Drawing.Size(239, 21)
        Me.txtCaminhoGravacao.TabIndex = 7
        '
        'btnPararGravacao
        '
        Me.btnPararGravacao.Location = New System.Drawing.Point(640, 399)
        Me.btnPararGravacao.Name = "btnPararGravacao"
        Me.btnPararGravacao.Size = New System.Drawing.Size(126, 23)
        Me.btnPararGravacao.TabIndex = 10
        Me.btnPararGravacao.Text = "Parar Gravação"
        Me.btnPararGravacao.UseVisualStyleBackColor = True
        '
        'btnGravar
        '
        Me.btnGravar.Location = New System.Drawing.Point(551, 400)
        Me.btnGravar.Name = "btnGravar"
        Me.btnGravar.Size = New System.Drawing.Size(87, 23)
        Me.btnGravar.TabIndex = 9
        Me.btnGravar.Text = "Gravar"
        Me.btnGravar.UseVisualStyleBackColor = True
        '
        'btnDiscar
        '
        Me.btnDiscar.Location = New System.Drawing.Point(689, 341)
        Me.btnDiscar.Name = "btnDiscar"
        Me.btnDiscar.Size = New System.Drawing.Size(75, 23)
        Me.btnDiscar.TabIndex = 6
        Me.btnDiscar.Text = "<< Discar"
        Me.btnDiscar.UseVisualStyleBackColor = True
        '
        'txtNumero
        '
        Me.txtNumero.Location = New System.Drawing.Point(524, 343)
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.Size = New System.Drawing.Size(159, 21)
        Me.txtNumero.TabIndex = 5
        '
        'btnDesligar
        '
        Me.btnDesligar.Location = New System.Drawing.Point(443, 343)
        Me.btnDesligar.Name = "btnDesligar"
        Me.btnDesligar.Size = New System.Drawing.Size(75, 23)
        Me.btnDesligar.TabIndex = 4
        Me.btnDesligar.Text = "Desligar"
        Me.btnDesligar.UseVisualStyleBackColor = True
        '
        'btnAtender
        '
        Me.btnAtender.Location = New System.Drawing.Point(369, 343)
        Me.btnAtender.Name = "btnAtender"
        Me.btnAtender.Size = New System.Drawing.Size(75, 23)
        Me.btnAtender.TabIndex = 3
        Me.btnAtender.Text = "Atender"
        Me.btnAtender.UseVisualStyleBackColor = True
        '
        'txtCanal
        '
        Me.txtCanal.Location = New System.Drawing.Point(264, 343)
        Me.txtCanal.MaxLength = 30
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
        Me.ShapeContainer2.Size = New System.Drawing.Size(763, 454)
        Me.ShapeContainer2.TabIndex = 26
        Me.ShapeContainer2.TabStop = False
        '
        'spAlarme
        '
        Me.spAlarme.BorderColor = System.Drawing.Color.Black
        Me.spAlarme.FillColor = System.Drawing.Color.Green
        Me.spAlarme.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.spAlarme.Location = New System.Drawing.Point(7, 66)
        Me.spAlarme.Name = "spAlarme"
        Me.spAlarme.SelectionColor = System.Drawing.Color.Transparent
        Me.spAlarme.Size = New System.Drawing.Size(22, 23)
        '
        'spLoss
        '
        Me.spLoss.BackColor = System.Drawing.Color.Transparent
        Me.spLoss.FillColor = System.Drawing.Color.Green
        Me.spLoss.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.spLoss.Location = New System.Drawing.Point(7, 39)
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
        'tmrDebug
        '
        Me.tmrDebug.Enabled = True
        Me.tmrDebug.Interval = 10
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(780, 491)
        Me.Controls.Add(Me.tbPrincipal)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(796, 529)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Programa de teste para placas E1 -*- Zaltanex"
        Me.tbPrincipal.ResumeLayout(False)
        Me.tbInicializacao.ResumeLayout(False)
        Me.tbInicializacao.PerformLayout()
        Me.gpbProtocolo.ResumeLayout(False)
        Me.gpbProtocolo.PerformLayout()
        CType(Me.vlib, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbConfiguracoes.ResumeLayout(False)
        Me.tbConfiguracoes.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.gpbISDNPRI.ResumeLayout(False)
        Me.gpbISDNPRI.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.gpbSinalizacao.ResumeLayout(False)
        Me.gpbSinalizacao.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.gpbR2MFC.ResumeLayout(False)
        Me.gpbTX.ResumeLayout(False)
        Me.gpbTX.PerformLayout()
        Me.gpbRX.ResumeLayout(False)
        Me.gpbRX.PerformLayout()
        Me.gpbSincronismo.ResumeLayout(False)
        Me.gpbSincronismo.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbMonitoracao.ResumeLayout(False)
        Me.tbMonitoracao.PerformLayout()
        Me.gpbTipoAlarme.ResumeLayout(False)
        Me.gpbTipoAlarme.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
