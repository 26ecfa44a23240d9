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
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.memEntrantes = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblQtdeCanais = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.memSaintes = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.btnLimpaLog = New System.Windows.Forms.Button
        Me.txtCanal = New System.Windows.Forms.TextBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.memStatus = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnAtivaLogger = New System.Windows.Forms.Button
        Me.btnIniciaVoicerLib = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.vlib = New AxvoicerlibLib.Axvoicerlib
        Me.btnSalvarLog = New System.Windows.Forms.Button
        Me.lblCanaisEmGravacao = New System.Windows.Forms.Label
        Me.lblQtdePlacas = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.ckMostrarLog = New System.Windows.Forms.CheckBox
        Me.btnLeiaMe = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnFinalizaVoicerLib = New System.Windows.Forms.Button
        Me.btnDesativaLogger = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.vlib, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.memEntrantes)
        Me.GroupBox5.Location = New System.Drawing.Point(444, 3)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(596, 208)
        Me.GroupBox5.TabIndex = 12
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Ligações Entrantes"
        '
        'memEntrantes
        '
        Me.memEntrantes.Location = New System.Drawing.Point(6, 20)
        Me.memEntrantes.MaxLength = 5000
        Me.memEntrantes.Multiline = True
        Me.memEntrantes.Name = "memEntrantes"
        Me.memEntrantes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.memEntrantes.Size = New System.Drawing.Size(584, 183)
        Me.memEntrantes.TabIndex = 0
        Me.memEntrantes.Text = " "
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(312, 96)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(45, 13)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "Canal:"
        '
        'lblQtdeCanais
        '
        Me.lblQtdeCanais.AutoSize = True
        Me.lblQtdeCanais.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.lblQtdeCanais.Location = New System.Drawing.Point(384, 49)
        Me.lblQtdeCanais.Name = "lblQtdeCanais"
        Me.lblQtdeCanais.Size = New System.Drawing.Size(0, 13)
        Me.lblQtdeCanais.TabIndex = 12
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.memSaintes)
        Me.GroupBox6.Location = New System.Drawing.Point(444, 214)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(596, 210)
        Me.GroupBox6.TabIndex = 13
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Ligações Saintes"
        '
        'memSaintes
        '
        Me.memSaintes.Location = New System.Drawing.Point(6, 21)
        Me.memSaintes.MaxLength = 5000
        Me.memSaintes.Multiline = True
        Me.memSaintes.Name = "memSaintes"
        Me.memSaintes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.memSaintes.Size = New System.Drawing.Size(584, 183)
        Me.memSaintes.TabIndex = 0
        Me.memSaintes.Text = " "
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(201, 49)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(187, 13)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Qtde de Canais para gravação:"
        '
        'btnLimpaLog
        '
        Me.btnLimpaLog.Location = New System.Drawing.Point(350, 14)
        Me.btnLimpaLog.Name = "btnLimpaLog"
        Me.btnLimpaLog.Size = New System.Drawing.Size(85, 26)
        Me.btnLimpaLog.TabIndex = 10
        Me.btnLimpaLog.Text = "Limpa Log"
        Me.btnLimpaLog.UseVisualStyleBackColor = True
        '
        'txtCanal
        '
        Me.txtCanal.Location = New System.Drawing.Point(357, 92)
        Me.txtCanal.Name = "txtCanal"
        Me.txtCanal.Size = New System.Drawing.Size(52, 21)
        Me.txtCanal.TabIndex = 14
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.memStatus)
        Me.GroupBox4.Location = New System.Drawing.Point(3, 215)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(437, 209)
        Me.GroupBox4.TabIndex = 11
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Log de Status"
        '
        'memStatus
        '
        Me.memStatus.Location = New System.Drawing.Point(6, 20)
        Me.memStatus.MaxLength = 10000
        Me.memStatus.Multiline = True
        Me.memStatus.Name = "memStatus"
        Me.memStatus.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.memStatus.Size = New System.Drawing.Size(429, 184)
        Me.memStatus.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnAtivaLogger)
        Me.GroupBox1.Controls.Add(Me.btnIniciaVoicerLib)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(129, 84)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Inicialização"
        '
        'btnAtivaLogger
        '
        Me.btnAtivaLogger.Location = New System.Drawing.Point(15, 47)
        Me.btnAtivaLogger.Name = "btnAtivaLogger"
        Me.btnAtivaLogger.Size = New System.Drawing.Size(112, 26)
        Me.btnAtivaLogger.TabIndex = 3
        Me.btnAtivaLogger.Text = "Ativa Logger"
        Me.btnAtivaLogger.UseVisualStyleBackColor = True
        '
        'btnIniciaVoicerLib
        '
        Me.btnIniciaVoicerLib.Location = New System.Drawing.Point(16, 16)
        Me.btnIniciaVoicerLib.Name = "btnIniciaVoicerLib"
        Me.btnIniciaVoicerLib.Size = New System.Drawing.Size(111, 26)
        Me.btnIniciaVoicerLib.TabIndex = 2
        Me.btnIniciaVoicerLib.Text = "Iniciar VoicerLib"
        Me.btnIniciaVoicerLib.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(14, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "2"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(14, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "1"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.vlib)
        Me.GroupBox3.Controls.Add(Me.txtCanal)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.lblQtdeCanais)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.btnLimpaLog)
        Me.GroupBox3.Controls.Add(Me.btnSalvarLog)
        Me.GroupBox3.Controls.Add(Me.lblCanaisEmGravacao)
        Me.GroupBox3.Controls.Add(Me.lblQtdePlacas)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.ckMostrarLog)
        Me.GroupBox3.Controls.Add(Me.btnLeiaMe)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 90)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(437, 121)
        Me.GroupBox3.TabIndex = 10
        Me.GroupBox3.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(150, 88)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(14, 13)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "0"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(11, 90)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(121, 13)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "Total de gravações:"
        '
        'vlib
        '
        Me.vlib.Enabled = True
        Me.vlib.Location = New System.Drawing.Point(315, 66)
        Me.vlib.Name = "vlib"
        Me.vlib.OcxState = CType(resources.GetObject("vlib.OcxState"), System.Windows.Forms.AxHost.State)
        Me.vlib.Size = New System.Drawing.Size(27, 27)
        Me.vlib.TabIndex = 17
        '
        'btnSalvarLog
        '
        Me.btnSalvarLog.Location = New System.Drawing.Point(263, 14)
        Me.btnSalvarLog.Name = "btnSalvarLog"
        Me.btnSalvarLog.Size = New System.Drawing.Size(81, 26)
        Me.btnSalvarLog.TabIndex = 9
        Me.btnSalvarLog.Text = "Salvar Log"
        Me.btnSalvarLog.UseVisualStyleBackColor = True
        '
        'lblCanaisEmGravacao
        '
        Me.lblCanaisEmGravacao.AutoSize = True
        Me.lblCanaisEmGravacao.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.lblCanaisEmGravacao.Location = New System.Drawing.Point(139, 72)
        Me.lblCanaisEmGravacao.Name = "lblCanaisEmGravacao"
        Me.lblCanaisEmGravacao.Size = New System.Drawing.Size(0, 13)
        Me.lblCanaisEmGravacao.TabIndex = 6
        '
        'lblQtdePlacas
        '
        Me.lblQtdePlacas.AutoSize = True
        Me.lblQtdePlacas.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.lblQtdePlacas.Location = New System.Drawing.Point(139, 49)
        Me.lblQtdePlacas.Name = "lblQtdePlacas"
        Me.lblQtdePlacas.Size = New System.Drawing.Size(0, 13)
        Me.lblQtdePlacas.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(11, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(130, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Canais em gravação:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 49)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(135, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Quantidade de placas:"
        '
        'ckMostrarLog
        '
        Me.ckMostrarLog.AutoSize = True
        Me.ckMostrarLog.Checked = True
        Me.ckMostrarLog.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckMostrarLog.Location = New System.Drawing.Point(125, 20)
        Me.ckMostrarLog.Name = "ckMostrarLog"
        Me.ckMostrarLog.Size = New System.Drawing.Size(93, 17)
        Me.ckMostrarLog.TabIndex = 1
        Me.ckMostrarLog.Text = "Mostrar Log"
        Me.ckMostrarLog.UseVisualStyleBackColor = True
        '
        'btnLeiaMe
        '
        Me.btnLeiaMe.Font = New System.Drawing.Font("Verdana", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLeiaMe.Location = New System.Drawing.Point(6, 14)
        Me.btnLeiaMe.Name = "btnLeiaMe"
        Me.btnLeiaMe.Size = New System.Drawing.Size(98, 26)
        Me.btnLeiaMe.TabIndex = 0
        Me.btnLeiaMe.Text = "Leia Me"
        Me.btnLeiaMe.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.digi
        Me.PictureBox1.Location = New System.Drawing.Point(272, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(168, 88)
        Me.PictureBox1.TabIndex = 9
        Me.PictureBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnFinalizaVoicerLib)
        Me.GroupBox2.Controls.Add(Me.btnDesativaLogger)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Location = New System.Drawing.Point(134, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(134, 84)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Finalização"
        '
        'btnFinalizaVoicerLib
        '
        Me.btnFinalizaVoicerLib.Location = New System.Drawing.Point(14, 47)
        Me.btnFinalizaVoicerLib.Name = "btnFinalizaVoicerLib"
        Me.btnFinalizaVoicerLib.Size = New System.Drawing.Size(118, 26)
        Me.btnFinalizaVoicerLib.TabIndex = 3
        Me.btnFinalizaVoicerLib.Text = "Finalizar VoicerLib"
        Me.btnFinalizaVoicerLib.UseVisualStyleBackColor = True
        '
        'btnDesativaLogger
        '
        Me.btnDesativaLogger.Location = New System.Drawing.Point(14, 16)
        Me.btnDesativaLogger.Name = "btnDesativaLogger"
        Me.btnDesativaLogger.Size = New System.Drawing.Size(118, 26)
        Me.btnDesativaLogger.TabIndex = 2
        Me.btnDesativaLogger.Text = "Desativa Logger"
        Me.btnDesativaLogger.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 54)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(14, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "2"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(14, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "1"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1046, 423)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Form1"
        Me.Text = "Exemplo de Logger E1 ISDN- V5.8"
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.vlib, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents memEntrantes As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblQtdeCanais As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents memSaintes As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnLimpaLog As System.Windows.Forms.Button
    Friend WithEvents txtCanal As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents memStatus As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnAtivaLogger As System.Windows.Forms.Button
    Friend WithEvents btnIniciaVoicerLib As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSalvarLog As System.Windows.Forms.Button
    Friend WithEvents lblCanaisEmGravacao As System.Windows.Forms.Label
    Friend WithEvents lblQtdePlacas As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ckMostrarLog As System.Windows.Forms.CheckBox
    Friend WithEvents btnLeiaMe As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnFinalizaVoicerLib As System.Windows.Forms.Button
    Friend WithEvents btnDesativaLogger As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents vlib As AxvoicerlibLib.Axvoicerlib
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label

End Class
