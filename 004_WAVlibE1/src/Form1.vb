' Declares the designer half of a Windows Form that configures and monitors telephony interface
' boards, holding both its controls and state shared across the application. A per-board, per-span
' alarm structure array and a per-board info string array are sized from the MAXCARD and MAXSPAN
' constants, with counters and the current board and span selecting entries within them. The
' constructor builds the controls before any of them can be used, and Dispose releases the
' designer's component container before handing off to the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Defines"
    ''' <summary>
    ''' VB array bounds are upper indices, so rcStructAlarm(MAXCARD, MAXSPAN) holds 11 by 5 entries
    ''' (indices 0 to 10 and 0 to 4), and sInfo(MAXCARD) holds 11.
    ''' </summary>
    Public Const MAXCARD As Integer = 10
    ''' <summary>
    ''' Every board index used with rcStructAlarm or sInfo must stay within 0 to MAXCARD, and every
    ''' span index within 0 to MAXSPAN, or the array access throws IndexOutOfRangeException.
    ''' </summary>
    Public Const MAXSPAN As Integer = 4

    ''' <summary>
    ''' VELRANEX and CAS are distinct values, 0 and 1, so a value compared against them matches at
    ''' most one.
    ''' </summary>
    Public Const VELRANEX As Integer = 0
    Public Const CAS As Integer = 1
#End Region

    'Declaracao da estrutura de monitoracao de alarmes
    Public rcStructAlarm(MAXCARD, MAXSPAN) As stAlarmes

    'Declaracao do vetor de infornmacao da placa (Fabricante, fimwareware, hardware,licensa)
    Public sInfo(MAXCARD) As String

    'variavel que indica quantidade de placas instaladas no sistema
    Public nQtdePlacas As Integer
    ''' <summary>
    ''' Integer fields start at 0, so both counts, the current board and the current span all read
    ''' as 0 until something assigns them.
    ''' </summary>
    Public nQtdePortas As Integer

    'guarda a placa corrente que é manipulada pela aplicação durante a execução
    Public nPlacaCorrente As Integer
    'guarda o span corrente que é manipulado pela aplicação durante a execução
    Public nSpanCorrente As Integer

    ''' <summary>
    ''' Field initializers run before the constructor body, so this is already True when
    ''' InitializeComponent builds the controls.
    ''' </summary>
    Public bProtocoloR2 As Boolean = True

    ''' <summary>
    ''' Every control field below stays Nothing until InitializeComponent creates it, so no control
    ''' may be touched before this call returns.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block lets the base form release its own resources even if disposing the
        ' component container throws.
        Try
            ' When disposing is False the call comes from finalization, so the managed component
            ' container is left alone, and it is Nothing when the designer added no components to
            ' it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring controls WithEvents lets handlers attach through Handles clauses, and assigning a
    ''' different control to one of these fields moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents btnAplicarProtocolo As System.Windows.Forms.Button
    Friend WithEvents txtMensagem As System.Windows.Forms.TextBox
    Friend WithEvents lblMensagemEnviada As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnAplicarConfiguracoes As System.Windows.Forms.Button
    Friend WithEvents gpbR2MFC As System.Windows.Forms.GroupBox
    Friend WithEvents gpbTX As System.Windows.Forms.GroupBox
    Friend WithEvents txtGroup2 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents gpbRX As System.Windows.Forms.GroupBox
    Friend WithEvents txtGrupoB As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNumerosRecebidos As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' The sync-source radio buttons share this group box, so checking one clears the others and
    ''' exactly one source stays selected once any is checked.
    ''' </summary>
    Friend WithEvents gpbSincronismo As System.Windows.Forms.GroupBox
    Friend WithEvents ckHabilitaCRC4 As System.Windows.Forms.CheckBox
    Friend WithEvents rbSincLinha3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbSincLinha4 As System.Windows.Forms.RadioButton
    Friend WithEvents rbSincLinha2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbSincLinha1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbSincInterno As System.Windows.Forms.RadioButton
    Friend WithEvents gpbISDNPRI As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Each radio pair below sits in its own group box, so checking a button clears only its
    ''' partner, never buttons in other groups.
    ''' </summary>
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rbCanalExclusivoNao As System.Windows.Forms.RadioButton
    Friend WithEvents rbCanalExclusivoSim As System.Windows.Forms.RadioButton
    Friend WithEvents txtMaxDig As System.Windows.Forms.TextBox
    Friend WithEvents txtMinDig As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents gpbSinalizacao As System.Windows.Forms.GroupBox
    Friend WithEvents rbSinalizacaoManual As System.Windows.Forms.RadioButton
    Friend WithEvents rbSinalizacaoAuto As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents rbGerarTomNao As System.Windows.Forms.RadioButton
    Friend WithEvents rbGerarTomSim As System.Windows.Forms.RadioButton
    Friend WithEvents lblLinkDown As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents rbCPE As System.Windows.Forms.RadioButton
    Friend WithEvents rbNET As System.Windows.Forms.RadioButton
    Friend WithEvents cbSpan2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cbPlaca2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents btnLimpaAlarmes As System.Windows.Forms.Button
    ''' <summary>
    ''' Nine labels, one for each alarm counter.
    ''' </summary>
    Friend WithEvents lblALARM_LOSS_cnt As System.Windows.Forms.Label
    Friend WithEvents lblALARM_LINKDOWN_cnt As System.Windows.Forms.Label
    Friend WithEvents lblALARM_SYNC_cnt As System.Windows.Forms.Label
    Friend WithEvents lblALARM_MFSYNC_cnt As System.Windows.Forms.Label
    Friend WithEvents lblALARM_CRC4SYNC_cnt As System.Windows.Forms.Label
    Friend WithEvents lblALARM_AIS16S_cnt As System.Windows.Forms.Label
    Friend WithEvents lblALARM_AISS_cnt As System.Windows.Forms.Label
    Friend WithEvents lblALARM_RAIS_cnt As System.Windows.Forms.Label
    Friend WithEvents lblALARM_RSLIP_cnt As System.Windows.Forms.Label
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler can update these labels
    ''' directly without marshaling.
    ''' </summary>
    Friend WithEvents tmrDebug As System.Windows.Forms.Timer
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents btnProcuraArqReprod As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtCaminhoReproducao As System.Windows.Forms.TextBox
    Friend WithEvents chkGravaTxRx As System.Windows.Forms.CheckBox
    Friend WithEvents chkDebugErro As System.Windows.Forms.CheckBox

End Class
