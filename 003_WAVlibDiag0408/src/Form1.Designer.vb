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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnMostraVersao = New System.Windows.Forms.Button
        Me.btnFinalizaDriver = New System.Windows.Forms.Button
        Me.btnIniciaDriver = New System.Windows.Forms.Button
        Me.lblCanalInicial = New System.Windows.Forms.Label
        Me.txtSensPulso = New System.Windows.Forms.NumericUpDown
        Me.gpbDetPulso = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.rbOFFDetPulso = New System.Windows.Forms.RadioButton
        Me.rbONDetPulso = New System.Windows.Forms.RadioButton
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.rbMFC = New System.Windows.Forms.RadioButton
        Me.rbDTMF = New System.Windows.Forms.RadioButton
        Me.gpbDetAtendimento = New System.Windows.Forms.GroupBox
        Me.rbOFFDetecAtend = New System.Windows.Forms.RadioButton
        Me.rbONDetecAtend = New System.Windows.Forms.RadioButton
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnLimpaLog = New System.Windows.Forms.Button
        Me.Label13 = New System.Windows.Forms.Label
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.txtTwist2 = New System.Windows.Forms.NumericUpDown
        Me.txtTwist1 = New System.Windows.Forms.NumericUpDown
        Me.btnAplicar = New System.Windows.Forms.Button
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.btnGetDigits = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.cbArquivoCP = New System.Windows.Forms.ComboBox
        Me.btnFlash = New System.Windows.Forms.Button
        Me.btnDiscar = New System.Windows.Forms.Button
        Me.txtFreqTons = New System.Windows.Forms.NumericUpDown
        Me.chkHabilitaFSK = New System.Windows.Forms.CheckBox
        Me.txtLimiarSilencio = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.gpbReproduzir = New System.Windows.Forms.GroupBox
        Me.txtCaminhoStockSigs = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.btnFalaNumero = New System.Windows.Forms.Button
        Me.btnFalaHora = New System.Windows.Forms.Button
        Me.btnFalaCardinal = New System.Windows.Forms.Button
        Me.btnFalaData = New System.Windows.Forms.Button
        Me.btnFalaDinheiro = New System.Windows.Forms.Button
        Me.txtReproduzir = New System.Windows.Forms.TextBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.txtTempoFlash = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtCanal = New System.Windows.Forms.NumericUpDown
        Me.chkMostraEvAudio = New System.Windows.Forms.CheckBox
        Me.gpbComandosDeAudio = New System.Windows.Forms.GroupBox
        Me.txtGanhoGravacao = New System.Windows.Forms.NumericUpDown
        Me.btnPararReproducao = New System.Windows.Forms.Button
        Me.btnFalar = New System.Windows.Forms.Button
        Me.btnPararGravacao = New System.Windows.Forms.Button
        Me.btnGravar = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtDigitoTerminador = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.btnOpenDialogArquivoAudio = New System.Windows.Forms.Button
        Me.txtArquivoDeAudio = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cbFormatoAudio = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.txtNumero = New System.Windows.Forms.TextBox
        Me.gpbLogDeEventos = New System.Windows.Forms.GroupBox
        Me.memStatus = New System.Windows.Forms.RichTextBox
        Me.gpbComandosGerais = New System.Windows.Forms.GroupBox
        Me.ckMonitorarAudio = New System.Windows.Forms.CheckBox
        Me.btnDesliga = New System.Windows.Forms.Button
        Me.btnAtende = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.gpbPropriedadesEspeciais = New System.Windows.Forms.GroupBox
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.lblCanalFinal = New System.Windows.Forms.Label
        Me.vlib = New AxvoicerlibLib.Axvoicerlib
        Me.GroupBox1.SuspendLayout()
        CType(Me.txtSensPulso, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpbDetPulso.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.gpbDetAtendimento.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        CType(Me.txtTwist2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTwist1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFreqTons, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLimiarSilencio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpbReproduzir.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCanal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpbComandosDeAudio.SuspendLayout()
        CType(Me.txtGanhoGravacao, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.gpbLogDeEventos.SuspendLayout()
        Me.gpbComandosGerais.SuspendLayout()
        Me.gpbPropriedadesEspeciais.SuspendLayout()
        CType(Me.vlib, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnMostraVersao)
        Me.GroupBox1.Controls.Add(Me.btnFinalizaDriver)
        Me.GroupBox1.Controls.Add(Me.btnIniciaDriver)
        Me.GroupBox1.Location = New System.Drawing.Point(2, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(301, 49)
        Me.GroupBox1.TabIndex = 32
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "[ Inicialização ]"
        '
        'btnMostraVersao
        '
        Me.btnMostraVersao.Location = New System.Drawing.Point(198, 20)
        Me.btnMostraVersao.Name = "btnMostraVersao"
        Me.btnMostraVersao.Size = New System.Drawing.Size(100, 23)
        Me.btnMostraVersao.TabIndex = 2
        Me.btnMostraVersao.Text = "Mostra Versão"
        Me.btnMostraVersao.UseVisualStyleBackColor = True
        '
        'btnFinalizaDriver
        '
        Me.btnFinalizaDriver.Location = New System.Drawing.Point(97, 20)
        Me.btnFinalizaDriver.Name = "btnFinalizaDriver"
        Me.btnFinalizaDriver.Size = New System.Drawing.Size(98, 23)
        Me.btnFinalizaDriver.TabIndex = 1
        Me.btnFinalizaDriver.Text = "Finaliza Driver"
        Me.btnFinalizaDriver.UseVisualStyleBackColor = True
        '
        'btnIniciaDriver
        '
        Me.btnIniciaDriver.Location = New System.Drawing.Point(9, 20)
        Me.btnIniciaDriver.Name = "btnIniciaDriver"
        Me.btnIniciaDriver.Size = New System.Drawing.Size(89, 23)
        Me.btnIniciaDriver.TabIndex = 0
        Me.btnIniciaDriver.Text = "Inicia Driver"
        Me.btnIniciaDriver.UseVisualStyleBackColor = True
        '
        'lblCanalInicial
        '
        Me.lblCanalInicial.AutoSize = True
        Me.lblCanalInicial.Location = New System.Drawing.Point(11, 63)
        Me.lblCanalInicial.Name = "lblCanalInicial"
        Me.lblCanalInicial.Size = New System.Drawing.Size(78, 13)
        Me.lblCanalInicial.TabIndex = 44
        Me.lblCanalInicial.Text = "Canal Inicial"
        '
        'txtSensPulso
        '
        Me.txtSensPulso.Location = New System.Drawing.Point(218, 21)
        Me.txtSensPulso.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.txtSensPulso.Minimum = New Decimal(New Integer() {42, 0, 0, -2147483648})
        Me.txtSensPulso.Name = "txtSensPulso"
        Me.txtSensPulso.Size = New System.Drawing.Size(59, 21)
        Me.txtSensPulso.TabIndex = 3
        '
        'gpbDetPulso
        '
        Me.gpbDetPulso.Controls.Add(Me.txtSensPulso)
        Me.gpbDetPulso.Controls.Add(Me.Label6)
        Me.gpbDetPulso.Controls.Add(Me.rbOFFDetPulso)
        Me.gpbDetPulso.Controls.Add(Me.rbONDetPulso)
        Me.gpbDetPulso.Location = New System.Drawing.Point(183, 126)
        Me.gpbDetPulso.Name = "gpbDetPulso"
        Me.gpbDetPulso.Size = New System.Drawing.Size(288, 65)
        Me.gpbDetPulso.TabIndex = 14
        Me.gpbDetPulso.TabStop = False
        Me.gpbDetPulso.Text = "[Detecção de Pulso]"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(114, 27)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(106, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Sensib. do pulso:"
        '
        'rbOFFDetPulso
        '
        Me.rbOFFDetPulso.AutoSize = True
        Me.rbOFFDetPulso.Location = New System.Drawing.Point(15, 42)
        Me.rbOFFDetPulso.Name = "rbOFFDetPulso"
        Me.rbOFFDetPulso.Size = New System.Drawing.Size(46, 17)
        Me.rbOFFDetPulso.TabIndex = 1
        Me.rbOFFDetPulso.Text = "OFF"
        Me.rbOFFDetPulso.UseVisualStyleBackColor = True
        '
        'rbONDetPulso
        '
        Me.rbONDetPulso.AutoSize = True
        Me.rbONDetPulso.Location = New System.Drawing.Point(15, 20)
        Me.rbONDetPulso.Name = "rbONDetPulso"
        Me.rbONDetPulso.Size = New System.Drawing.Size(42, 17)
        Me.rbONDetPulso.TabIndex = 0
        Me.rbONDetPulso.Text = "ON"
        Me.rbONDetPulso.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.rbMFC)
        Me.GroupBox7.Controls.Add(Me.rbDTMF)
        Me.GroupBox7.Location = New System.Drawing.Point(336, 48)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(137, 75)
        Me.GroupBox7.TabIndex = 13
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "[Detecção de Tons]"
        '
        'rbMFC
        '
        Me.rbMFC.AutoSize = True
        Me.rbMFC.Location = New System.Drawing.Point(6, 42)
        Me.rbMFC.Name = "rbMFC"
        Me.rbMFC.Size = New System.Drawing.Size(49, 17)
        Me.rbMFC.TabIndex = 1
        Me.rbMFC.TabStop = True
        Me.rbMFC.Text = "MFC"
        Me.rbMFC.UseVisualStyleBackColor = True
        '
        'rbDTMF
        '
        Me.rbDTMF.AutoSize = True
        Me.rbDTMF.Location = New System.Drawing.Point(6, 21)
        Me.rbDTMF.Name = "rbDTMF"
        Me.rbDTMF.Size = New System.Drawing.Size(56, 17)
        Me.rbDTMF.TabIndex = 0
        Me.rbDTMF.Text = "DTMF"
        Me.rbDTMF.UseVisualStyleBackColor = True
        '
        'gpbDetAtendimento
        '
        Me.gpbDetAtendimento.Controls.Add(Me.rbOFFDetecAtend)
        Me.gpbDetAtendimento.Controls.Add(Me.rbONDetecAtend)
        Me.gpbDetAtendimento.Location = New System.Drawing.Point(4, 21)
        Me.gpbDetAtendimento.Name = "gpbDetAtendimento"
        Me.gpbDetAtendimento.Size = New System.Drawing.Size(146, 47)
        Me.gpbDetAtendimento.TabIndex = 0
        Me.gpbDetAtendimento.TabStop = False
        Me.gpbDetAtendimento.Text = "Det. Atendimento"
        '
        'rbOFFDetecAtend
        '
        Me.rbOFFDetecAtend.AutoSize = True
        Me.rbOFFDetecAtend.Location = New System.Drawing.Point(63, 21)
        Me.rbOFFDetecAtend.Name = "rbOFFDetecAtend"
        Me.rbOFFDetecAtend.Size = New System.Drawing.Size(46, 17)
        Me.rbOFFDetecAtend.TabIndex = 1
        Me.rbOFFDetecAtend.Text = "OFF"
        Me.rbOFFDetecAtend.UseVisualStyleBackColor = True
        '
        'rbONDetecAtend
        '
        Me.rbONDetecAtend.AutoSize = True
        Me.rbONDetecAtend.Location = New System.Drawing.Point(10, 21)
        Me.rbONDetecAtend.Name = "rbONDetecAtend"
        Me.rbONDetecAtend.Size = New System.Drawing.Size(42, 17)
        Me.rbONDetecAtend.TabIndex = 0
        Me.rbONDetecAtend.Text = "ON"
        Me.rbONDetecAtend.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.gpbDetAtendimento)
        Me.GroupBox5.Location = New System.Drawing.Point(179, 48)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(155, 75)
        Me.GroupBox5.TabIndex = 12
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "[ Supervisão de Linha ]"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(10, 51)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(48, 13)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "Twist2:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(57, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Número:"
        '
        'btnLimpaLog
        '
        Me.btnLimpaLog.Location = New System.Drawing.Point(735, 397)
        Me.btnLimpaLog.Name = "btnLimpaLog"
        Me.btnLimpaLog.Size = New System.Drawing.Size(75, 44)
        Me.btnLimpaLog.TabIndex = 41
        Me.btnLimpaLog.Text = "<<Limpar Log"
        Me.btnLimpaLog.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(10, 27)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(48, 13)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Twist1:"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Button1)
        Me.GroupBox10.Controls.Add(Me.txtTwist2)
        Me.GroupBox10.Controls.Add(Me.txtTwist1)
        Me.GroupBox10.Controls.Add(Me.btnAplicar)
        Me.GroupBox10.Controls.Add(Me.Label16)
        Me.GroupBox10.Controls.Add(Me.Label15)
        Me.GroupBox10.Controls.Add(Me.Label14)
        Me.GroupBox10.Controls.Add(Me.Label13)
        Me.GroupBox10.Location = New System.Drawing.Point(522, 282)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(287, 83)
        Me.GroupBox10.TabIndex = 39
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "[ Ajustes de Detecção DTMF ]"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(150, 52)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 21
        Me.Button1.Text = "Gera Tom"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtTwist2
        '
        Me.txtTwist2.Location = New System.Drawing.Point(56, 47)
        Me.txtTwist2.Maximum = New Decimal(New Integer() {42, 0, 0, 0})
        Me.txtTwist2.Name = "txtTwist2"
        Me.txtTwist2.Size = New System.Drawing.Size(50, 21)
        Me.txtTwist2.TabIndex = 20
        Me.txtTwist2.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'txtTwist1
        '
        Me.txtTwist1.Location = New System.Drawing.Point(56, 20)
        Me.txtTwist1.Maximum = New Decimal(New Integer() {42, 0, 0, 0})
        Me.txtTwist1.Name = "txtTwist1"
        Me.txtTwist1.Size = New System.Drawing.Size(50, 21)
        Me.txtTwist1.TabIndex = 19
        Me.txtTwist1.Value = New Decimal(New Integer() {9, 0, 0, 0})
        '
        'btnAplicar
        '
        Me.btnAplicar.Location = New System.Drawing.Point(150, 27)
        Me.btnAplicar.Name = "btnAplicar"
        Me.btnAplicar.Size = New System.Drawing.Size(75, 23)
        Me.btnAplicar.TabIndex = 17
        Me.btnAplicar.Text = "Aplicar"
        Me.btnAplicar.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(109, 49)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(22, 13)
        Me.Label16.TabIndex = 16
        Me.Label16.Text = "dB"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(109, 27)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(22, 13)
        Me.Label15.TabIndex = 15
        Me.Label15.Text = "dB"
        '
        'btnGetDigits
        '
        Me.btnGetDigits.Location = New System.Drawing.Point(257, 21)
        Me.btnGetDigits.Name = "btnGetDigits"
        Me.btnGetDigits.Size = New System.Drawing.Size(80, 23)
        Me.btnGetDigits.TabIndex = 10
        Me.btnGetDigits.Text = "GetDigits"
        Me.btnGetDigits.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(485, 241)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(240, 13)
        Me.Label11.TabIndex = 42
        Me.Label11.Text = "Arquivo de configuração de CallProgress"
        '
        'cbArquivoCP
        '
        Me.cbArquivoCP.FormattingEnabled = True
        Me.cbArquivoCP.Items.AddRange(New Object() {"cp_default.cfg", "cp_1232d.cfg", "cp_int0210.cfg"})
        Me.cbArquivoCP.Location = New System.Drawing.Point(485, 257)
        Me.cbArquivoCP.Name = "cbArquivoCP"
        Me.cbArquivoCP.Size = New System.Drawing.Size(238, 21)
        Me.cbArquivoCP.TabIndex = 43
        '
        'btnFlash
        '
        Me.btnFlash.Location = New System.Drawing.Point(46, 71)
        Me.btnFlash.Name = "btnFlash"
        Me.btnFlash.Size = New System.Drawing.Size(105, 23)
        Me.btnFlash.TabIndex = 3
        Me.btnFlash.Text = "Flash"
        Me.btnFlash.UseVisualStyleBackColor = True
        '
        'btnDiscar
        '
        Me.btnDiscar.Location = New System.Drawing.Point(46, 47)
        Me.btnDiscar.Name = "btnDiscar"
        Me.btnDiscar.Size = New System.Drawing.Size(105, 23)
        Me.btnDiscar.TabIndex = 2
        Me.btnDiscar.Text = "Discar"
        Me.btnDiscar.UseVisualStyleBackColor = True
        '
        'txtFreqTons
        '
        Me.txtFreqTons.Location = New System.Drawing.Point(284, 16)
        Me.txtFreqTons.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.txtFreqTons.Name = "txtFreqTons"
        Me.txtFreqTons.Size = New System.Drawing.Size(42, 21)
        Me.txtFreqTons.TabIndex = 20
        Me.txtFreqTons.Value = New Decimal(New Integer() {425, 0, 0, 0})
        '
        'chkHabilitaFSK
        '
        Me.chkHabilitaFSK.AutoSize = True
        Me.chkHabilitaFSK.Location = New System.Drawing.Point(10, 99)
        Me.chkHabilitaFSK.Name = "chkHabilitaFSK"
        Me.chkHabilitaFSK.Size = New System.Drawing.Size(149, 17)
        Me.chkHabilitaFSK.TabIndex = 4
        Me.chkHabilitaFSK.Text = "Habilita detecção FSK"
        Me.chkHabilitaFSK.UseVisualStyleBackColor = True
        '
        'txtLimiarSilencio
        '
        Me.txtLimiarSilencio.Location = New System.Drawing.Point(119, 16)
        Me.txtLimiarSilencio.Maximum = New Decimal(New Integer() {42, 0, 0, 0})
        Me.txtLimiarSilencio.Minimum = New Decimal(New Integer() {42, 0, 0, -2147483648})
        Me.txtLimiarSilencio.Name = "txtLimiarSilencio"
        Me.txtLimiarSilencio.Size = New System.Drawing.Size(41, 21)
        Me.txtLimiarSilencio.TabIndex = 19
        Me.txtLimiarSilencio.Value = New Decimal(New Integer() {30, 0, 0, -2147483648})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(163, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(123, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Frequência de Tons:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Limiar de Silêncio:"
        '
        'gpbReproduzir
        '
        Me.gpbReproduzir.Controls.Add(Me.txtCaminhoStockSigs)
        Me.gpbReproduzir.Controls.Add(Me.Label12)
        Me.gpbReproduzir.Controls.Add(Me.btnFalaNumero)
        Me.gpbReproduzir.Controls.Add(Me.btnFalaHora)
        Me.gpbReproduzir.Controls.Add(Me.btnFalaCardinal)
        Me.gpbReproduzir.Controls.Add(Me.btnFalaData)
        Me.gpbReproduzir.Controls.Add(Me.btnFalaDinheiro)
        Me.gpbReproduzir.Controls.Add(Me.txtReproduzir)
        Me.gpbReproduzir.Location = New System.Drawing.Point(4, 283)
        Me.gpbReproduzir.Name = "gpbReproduzir"
        Me.gpbReproduzir.Size = New System.Drawing.Size(515, 82)
        Me.gpbReproduzir.TabIndex = 38
        Me.gpbReproduzir.TabStop = False
        Me.gpbReproduzir.Text = "[ Reproduzir ]"
        '
        'txtCaminhoStockSigs
        '
        Me.txtCaminhoStockSigs.CausesValidation = False
        Me.txtCaminhoStockSigs.Location = New System.Drawing.Point(147, 51)
        Me.txtCaminhoStockSigs.Name = "txtCaminhoStockSigs"
        Me.txtCaminhoStockSigs.Size = New System.Drawing.Size(362, 21)
        Me.txtCaminhoStockSigs.TabIndex = 7
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 56)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(141, 13)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "Caminho do StockSigs:"
        '
        'btnFalaNumero
        '
        Me.btnFalaNumero.Location = New System.Drawing.Point(417, 21)
        Me.btnFalaNumero.Name = "btnFalaNumero"
        Me.btnFalaNumero.Size = New System.Drawing.Size(94, 23)
        Me.btnFalaNumero.TabIndex = 5
        Me.btnFalaNumero.Text = "Fala Número"
        Me.btnFalaNumero.UseVisualStyleBackColor = True
        '
        'btnFalaHora
        '
        Me.btnFalaHora.Location = New System.Drawing.Point(342, 21)
        Me.btnFalaHora.Name = "btnFalaHora"
        Me.btnFalaHora.Size = New System.Drawing.Size(75, 23)
        Me.btnFalaHora.TabIndex = 4
        Me.btnFalaHora.Text = "Fala Hora"
        Me.btnFalaHora.UseVisualStyleBackColor = True
        '
        'btnFalaCardinal
        '
        Me.btnFalaCardinal.Location = New System.Drawing.Point(252, 21)
        Me.btnFalaCardinal.Name = "btnFalaCardinal"
        Me.btnFalaCardinal.Size = New System.Drawing.Size(90, 23)
        Me.btnFalaCardinal.TabIndex = 3
        Me.btnFalaCardinal.Text = "Fala Cardinal"
        Me.btnFalaCardinal.UseVisualStyleBackColor = True
        '
        'btnFalaData
        '
        Me.btnFalaData.Location = New System.Drawing.Point(177, 21)
        Me.btnFalaData.Name = "btnFalaData"
        Me.btnFalaData.Size = New System.Drawing.Size(75, 23)
        Me.btnFalaData.TabIndex = 2
        Me.btnFalaData.Text = "Fala Data"
        Me.btnFalaData.UseVisualStyleBackColor = True
        '
        'btnFalaDinheiro
        '
        Me.btnFalaDinheiro.Location = New System.Drawing.Point(102, 21)
        Me.btnFalaDinheiro.Name = "btnFalaDinheiro"
        Me.btnFalaDinheiro.Size = New System.Drawing.Size(75, 23)
        Me.btnFalaDinheiro.TabIndex = 1
        Me.btnFalaDinheiro.Text = "Fala $"
        Me.btnFalaDinheiro.UseVisualStyleBackColor = True
        '
        'txtReproduzir
        '
        Me.txtReproduzir.Location = New System.Drawing.Point(11, 23)
        Me.txtReproduzir.Name = "txtReproduzir"
        Me.txtReproduzir.Size = New System.Drawing.Size(85, 21)
        Me.txtReproduzir.TabIndex = 0
        Me.txtReproduzir.Text = "1234,56"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(641, 2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(171, 86)
        Me.PictureBox1.TabIndex = 34
        Me.PictureBox1.TabStop = False
        '
        'txtTempoFlash
        '
        Me.txtTempoFlash.Location = New System.Drawing.Point(111, 116)
        Me.txtTempoFlash.Name = "txtTempoFlash"
        Me.txtTempoFlash.Size = New System.Drawing.Size(48, 21)
        Me.txtTempoFlash.TabIndex = 6
        Me.txtTempoFlash.Text = "150"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 122)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(102, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Tempo de Flash:"
        '
        'txtCanal
        '
        Me.txtCanal.Location = New System.Drawing.Point(54, 23)
        Me.txtCanal.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtCanal.Name = "txtCanal"
        Me.txtCanal.Size = New System.Drawing.Size(51, 21)
        Me.txtCanal.TabIndex = 19
        Me.txtCanal.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'chkMostraEvAudio
        '
        Me.chkMostraEvAudio.AutoSize = True
        Me.chkMostraEvAudio.Location = New System.Drawing.Point(483, 221)
        Me.chkMostraEvAudio.Name = "chkMostraEvAudio"
        Me.chkMostraEvAudio.Size = New System.Drawing.Size(314, 17)
        Me.chkMostraEvAudio.TabIndex = 37
        Me.chkMostraEvAudio.Text = "Mostra eventos de áudio (OnAudioSignalDetected)"
        Me.chkMostraEvAudio.UseVisualStyleBackColor = True
        '
        'gpbComandosDeAudio
        '
        Me.gpbComandosDeAudio.Controls.Add(Me.txtGanhoGravacao)
        Me.gpbComandosDeAudio.Controls.Add(Me.btnPararReproducao)
        Me.gpbComandosDeAudio.Controls.Add(Me.btnFalar)
        Me.gpbComandosDeAudio.Controls.Add(Me.btnPararGravacao)
        Me.gpbComandosDeAudio.Controls.Add(Me.btnGravar)
        Me.gpbComandosDeAudio.Controls.Add(Me.Label10)
        Me.gpbComandosDeAudio.Controls.Add(Me.txtDigitoTerminador)
        Me.gpbComandosDeAudio.Controls.Add(Me.Label9)
        Me.gpbComandosDeAudio.Controls.Add(Me.btnOpenDialogArquivoAudio)
        Me.gpbComandosDeAudio.Controls.Add(Me.txtArquivoDeAudio)
        Me.gpbComandosDeAudio.Controls.Add(Me.Label8)
        Me.gpbComandosDeAudio.Controls.Add(Me.cbFormatoAudio)
        Me.gpbComandosDeAudio.Controls.Add(Me.Label7)
        Me.gpbComandosDeAudio.Location = New System.Drawing.Point(483, 90)
        Me.gpbComandosDeAudio.Name = "gpbComandosDeAudio"
        Me.gpbComandosDeAudio.Size = New System.Drawing.Size(327, 127)
        Me.gpbComandosDeAudio.TabIndex = 36
        Me.gpbComandosDeAudio.TabStop = False
        Me.gpbComandosDeAudio.Text = "[ Comandos de Áudio ]"
        '
        'txtGanhoGravacao
        '
        Me.txtGanhoGravacao.Location = New System.Drawing.Point(264, 73)
        Me.txtGanhoGravacao.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.txtGanhoGravacao.Minimum = New Decimal(New Integer() {40, 0, 0, -2147483648})
        Me.txtGanhoGravacao.Name = "txtGanhoGravacao"
        Me.txtGanhoGravacao.Size = New System.Drawing.Size(56, 21)
        Me.txtGanhoGravacao.TabIndex = 18
        '
        'btnPararReproducao
        '
        Me.btnPararReproducao.Location = New System.Drawing.Point(245, 101)
        Me.btnPararReproducao.Name = "btnPararReproducao"
        Me.btnPararReproducao.Size = New System.Drawing.Size(75, 23)
        Me.btnPararReproducao.TabIndex = 14
        Me.btnPararReproducao.Text = "Parar"
        Me.btnPararReproducao.UseVisualStyleBackColor = True
        '
        'btnFalar
        '
        Me.btnFalar.Location = New System.Drawing.Point(171, 101)
        Me.btnFalar.Name = "btnFalar"
        Me.btnFalar.Size = New System.Drawing.Size(75, 23)
        Me.btnFalar.TabIndex = 13
        Me.btnFalar.Text = "Falar"
        Me.btnFalar.UseVisualStyleBackColor = True
        '
        'btnPararGravacao
        '
        Me.btnPararGravacao.Location = New System.Drawing.Point(86, 101)
        Me.btnPararGravacao.Name = "btnPararGravacao"
        Me.btnPararGravacao.Size = New System.Drawing.Size(75, 23)
        Me.btnPararGravacao.TabIndex = 12
        Me.btnPararGravacao.Text = "Parar"
        Me.btnPararGravacao.UseVisualStyleBackColor = True
        '
        'btnGravar
        '
        Me.btnGravar.Location = New System.Drawing.Point(12, 101)
        Me.btnGravar.Name = "btnGravar"
        Me.btnGravar.Size = New System.Drawing.Size(75, 23)
        Me.btnGravar.TabIndex = 11
        Me.btnGravar.Text = "Gravar"
        Me.btnGravar.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(156, 77)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(108, 13)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Ganho Gravação:"
        '
        'txtDigitoTerminador
        '
        Me.txtDigitoTerminador.Location = New System.Drawing.Point(81, 72)
        Me.txtDigitoTerminador.Name = "txtDigitoTerminador"
        Me.txtDigitoTerminador.Size = New System.Drawing.Size(72, 21)
        Me.txtDigitoTerminador.TabIndex = 6
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(9, 77)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(73, 13)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "Díg. Term.:"
        '
        'btnOpenDialogArquivoAudio
        '
        Me.btnOpenDialogArquivoAudio.Location = New System.Drawing.Point(295, 45)
        Me.btnOpenDialogArquivoAudio.Name = "btnOpenDialogArquivoAudio"
        Me.btnOpenDialogArquivoAudio.Size = New System.Drawing.Size(27, 23)
        Me.btnOpenDialogArquivoAudio.TabIndex = 4
        Me.btnOpenDialogArquivoAudio.Text = "..."
        Me.btnOpenDialogArquivoAudio.UseVisualStyleBackColor = True
        '
        'txtArquivoDeAudio
        '
        Me.txtArquivoDeAudio.Location = New System.Drawing.Point(69, 47)
        Me.txtArquivoDeAudio.Name = "txtArquivoDeAudio"
        Me.txtArquivoDeAudio.Size = New System.Drawing.Size(223, 21)
        Me.txtArquivoDeAudio.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(9, 52)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(56, 13)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Arquivo:"
        '
        'cbFormatoAudio
        '
        Me.cbFormatoAudio.FormattingEnabled = True
        Me.cbFormatoAudio.Items.AddRange(New Object() {"ffWaveULaw", "ffWavePCM", "ffGsm610", "ffWaveALaw", "ffWave49", "ffGSMRaw"})
        Me.cbFormatoAudio.Location = New System.Drawing.Point(69, 21)
        Me.cbFormatoAudio.Name = "cbFormatoAudio"
        Me.cbFormatoAudio.Size = New System.Drawing.Size(134, 21)
        Me.cbFormatoAudio.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 29)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Formato:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtTempoFlash)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.chkHabilitaFSK)
        Me.GroupBox4.Controls.Add(Me.btnFlash)
        Me.GroupBox4.Controls.Add(Me.btnDiscar)
        Me.GroupBox4.Controls.Add(Me.txtNumero)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Location = New System.Drawing.Point(2, 49)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(176, 142)
        Me.GroupBox4.TabIndex = 11
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "[ Discagem ]"
        '
        'txtNumero
        '
        Me.txtNumero.Location = New System.Drawing.Point(64, 20)
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.Size = New System.Drawing.Size(110, 21)
        Me.txtNumero.TabIndex = 1
        '
        'gpbLogDeEventos
        '
        Me.gpbLogDeEventos.Controls.Add(Me.memStatus)
        Me.gpbLogDeEventos.Location = New System.Drawing.Point(4, 366)
        Me.gpbLogDeEventos.Name = "gpbLogDeEventos"
        Me.gpbLogDeEventos.Size = New System.Drawing.Size(725, 163)
        Me.gpbLogDeEventos.TabIndex = 40
        Me.gpbLogDeEventos.TabStop = False
        Me.gpbLogDeEventos.Text = "[ Log de Eventos ]"
        '
        'memStatus
        '
        Me.memStatus.Location = New System.Drawing.Point(7, 20)
        Me.memStatus.Name = "memStatus"
        Me.memStatus.ReadOnly = True
        Me.memStatus.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.memStatus.Size = New System.Drawing.Size(712, 135)
        Me.memStatus.TabIndex = 0
        Me.memStatus.Text = ""
        '
        'gpbComandosGerais
        '
        Me.gpbComandosGerais.Controls.Add(Me.ckMonitorarAudio)
        Me.gpbComandosGerais.Controls.Add(Me.txtCanal)
        Me.gpbComandosGerais.Controls.Add(Me.gpbDetPulso)
        Me.gpbComandosGerais.Controls.Add(Me.GroupBox7)
        Me.gpbComandosGerais.Controls.Add(Me.GroupBox5)
        Me.gpbComandosGerais.Controls.Add(Me.GroupBox4)
        Me.gpbComandosGerais.Controls.Add(Me.btnGetDigits)
        Me.gpbComandosGerais.Controls.Add(Me.btnDesliga)
        Me.gpbComandosGerais.Controls.Add(Me.btnAtende)
        Me.gpbComandosGerais.Controls.Add(Me.Label3)
        Me.gpbComandosGerais.Location = New System.Drawing.Point(2, 88)
        Me.gpbComandosGerais.Name = "gpbComandosGerais"
        Me.gpbComandosGerais.Size = New System.Drawing.Size(477, 194)
        Me.gpbComandosGerais.TabIndex = 35
        Me.gpbComandosGerais.TabStop = False
        Me.gpbComandosGerais.Text = "[ Comandos Gerais ]"
        '
        'ckMonitorarAudio
        '
        Me.ckMonitorarAudio.AutoSize = True
        Me.ckMonitorarAudio.Location = New System.Drawing.Point(342, 23)
        Me.ckMonitorarAudio.Name = "ckMonitorarAudio"
        Me.ckMonitorarAudio.Size = New System.Drawing.Size(116, 17)
        Me.ckMonitorarAudio.TabIndex = 20
        Me.ckMonitorarAudio.Text = "Monitorar Áudio"
        Me.ckMonitorarAudio.UseVisualStyleBackColor = True
        '
        'btnDesliga
        '
        Me.btnDesliga.Location = New System.Drawing.Point(183, 21)
        Me.btnDesliga.Name = "btnDesliga"
        Me.btnDesliga.Size = New System.Drawing.Size(75, 23)
        Me.btnDesliga.TabIndex = 9
        Me.btnDesliga.Text = "Desliga"
        Me.btnDesliga.UseVisualStyleBackColor = True
        '
        'btnAtende
        '
        Me.btnAtende.Location = New System.Drawing.Point(109, 21)
        Me.btnAtende.Name = "btnAtende"
        Me.btnAtende.Size = New System.Drawing.Size(75, 23)
        Me.btnAtende.TabIndex = 8
        Me.btnAtende.Text = "Atende"
        Me.btnAtende.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Canal:"
        '
        'gpbPropriedadesEspeciais
        '
        Me.gpbPropriedadesEspeciais.Controls.Add(Me.txtFreqTons)
        Me.gpbPropriedadesEspeciais.Controls.Add(Me.txtLimiarSilencio)
        Me.gpbPropriedadesEspeciais.Controls.Add(Me.Label2)
        Me.gpbPropriedadesEspeciais.Controls.Add(Me.Label1)
        Me.gpbPropriedadesEspeciais.Location = New System.Drawing.Point(307, 2)
        Me.gpbPropriedadesEspeciais.Name = "gpbPropriedadesEspeciais"
        Me.gpbPropriedadesEspeciais.Size = New System.Drawing.Size(328, 49)
        Me.gpbPropriedadesEspeciais.TabIndex = 33
        Me.gpbPropriedadesEspeciais.TabStop = False
        Me.gpbPropriedadesEspeciais.Text = "[ Propriedades Especiais ]"
        '
        'lblCanalFinal
        '
        Me.lblCanalFinal.AutoSize = True
        Me.lblCanalFinal.Location = New System.Drawing.Point(335, 63)
        Me.lblCanalFinal.Name = "lblCanalFinal"
        Me.lblCanalFinal.Size = New System.Drawing.Size(70, 13)
        Me.lblCanalFinal.TabIndex = 45
        Me.lblCanalFinal.Text = "Canal Final"
        '
        'vlib
        '
        Me.vlib.Enabled = True
        Me.vlib.Location = New System.Drawing.Point(764, 469)
        Me.vlib.Name = "vlib"
        Me.vlib.OcxState = CType(resources.GetObject("vlib.OcxState"), System.Windows.Forms.AxHost.State)
        Me.vlib.Size = New System.Drawing.Size(27, 27)
        Me.vlib.TabIndex = 46
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(819, 532)
        Me.Controls.Add(Me.vlib)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblCanalInicial)
        Me.Controls.Add(Me.btnLimpaLog)
        Me.Controls.Add(Me.GroupBox10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.cbArquivoCP)
        Me.Controls.Add(Me.gpbReproduzir)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.chkMostraEvAudio)
        Me.Controls.Add(Me.gpbComandosDeAudio)
        Me.Controls.Add(Me.gpbLogDeEventos)
        Me.Controls.Add(Me.gpbComandosGerais)
        Me.Controls.Add(Me.gpbPropriedadesEspeciais)
        Me.Controls.Add(Me.lblCanalFinal)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "Programa de Diagnósticoes (FXO) - V1.58"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.txtSensPulso, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpbDetPulso.ResumeLayout(False)
        Me.gpbDetPulso.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.gpbDetAtendimento.ResumeLayout(False)
        Me.gpbDetAtendimento.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        CType(Me.txtTwist2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTwist1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFreqTons, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLimiarSilencio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpbReproduzir.ResumeLayout(False)
        Me.gpbReproduzir.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCanal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpbComandosDeAudio.ResumeLayout(False)
        Me.gpbComandosDeAudio.PerformLayout()
        CType(Me.txtGanhoGravacao, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.gpbLogDeEventos.ResumeLayout(False)
        Me.gpbComandosGerais.ResumeLayout(False)
        Me.gpbComandosGerais.PerformLayout()
        Me.gpbPropriedadesEspeciais.ResumeLayout(False)
        Me.gpbPropriedadesEspeciais.PerformLayout()
        CType(Me.vlib, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnMostraVersao As System.Windows.Forms.Button
    Friend WithEvents btnFinalizaDriver As System.Windows.Forms.Button
    Friend WithEvents btnIniciaDriver As System.Windows.Forms.Button
    Friend WithEvents lblCanalInicial As System.Windows.Forms.Label
    Friend WithEvents txtSensPulso As System.Windows.Forms.NumericUpDown
    Friend WithEvents gpbDetPulso As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents rbOFFDetPulso As System.Windows.Forms.RadioButton
    Friend WithEvents rbONDetPulso As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents rbMFC As System.Windows.Forms.RadioButton
    Friend WithEvents rbDTMF As System.Windows.Forms.RadioButton
    Friend WithEvents gpbDetAtendimento As System.Windows.Forms.GroupBox
    Friend WithEvents rbOFFDetecAtend As System.Windows.Forms.RadioButton
    Friend WithEvents rbONDetecAtend As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnLimpaLog As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents txtTwist2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtTwist1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnAplicar As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents btnGetDigits As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cbArquivoCP As System.Windows.Forms.ComboBox
    Friend WithEvents btnFlash As System.Windows.Forms.Button
    Friend WithEvents btnDiscar As System.Windows.Forms.Button
    Friend WithEvents txtFreqTons As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkHabilitaFSK As System.Windows.Forms.CheckBox
    Friend WithEvents txtLimiarSilencio As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gpbReproduzir As System.Windows.Forms.GroupBox
    Friend WithEvents txtCaminhoStockSigs As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnFalaNumero As System.Windows.Forms.Button
    Friend WithEvents btnFalaHora As System.Windows.Forms.Button
    Friend WithEvents btnFalaCardinal As System.Windows.Forms.Button
    Friend WithEvents btnFalaData As System.Windows.Forms.Button
    Friend WithEvents btnFalaDinheiro As System.Windows.Forms.Button
    Friend WithEvents txtReproduzir As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtTempoFlash As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCanal As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkMostraEvAudio As System.Windows.Forms.CheckBox
    Friend WithEvents gpbComandosDeAudio As System.Windows.Forms.GroupBox
    Friend WithEvents txtGanhoGravacao As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnPararReproducao As System.Windows.Forms.Button
    Friend WithEvents btnFalar As System.Windows.Forms.Button
    Friend WithEvents btnPararGravacao As System.Windows.Forms.Button
    Friend WithEvents btnGravar As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtDigitoTerminador As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnOpenDialogArquivoAudio As System.Windows.Forms.Button
    Friend WithEvents txtArquivoDeAudio As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cbFormatoAudio As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtNumero As System.Windows.Forms.TextBox
    Friend WithEvents gpbLogDeEventos As System.Windows.Forms.GroupBox
    Friend WithEvents memStatus As System.Windows.Forms.RichTextBox
    Friend WithEvents gpbComandosGerais As System.Windows.Forms.GroupBox
    Friend WithEvents btnDesliga As System.Windows.Forms.Button
    Friend WithEvents btnAtende As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents gpbPropriedadesEspeciais As System.Windows.Forms.GroupBox
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lblCanalFinal As System.Windows.Forms.Label
    Friend WithEvents vlib As AxvoicerlibLib.Axvoicerlib
    Friend WithEvents ckMonitorarAudio As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
