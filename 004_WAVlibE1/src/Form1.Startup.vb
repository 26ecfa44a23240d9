' Drives startup, the live alarm display and shutdown for E1 telephony cards through the VoicerLib
' object vlib. On load, IniciaTela hides the configuration and monitoring tabs, and
' InicializaPlacas puts them back only after the library starts. InicializaPlacas also fills the
' card lists and creates either R2 threads per port or ISDN PRI threads per span, chosen by
' bProtocoloR2. AtualizaAlarme repaints the indicators from the shared rcStructAlarm table for the
' card and span held in nPlacaCorrente and nSpanCorrente. On closing, the threads for the active
' protocol are destroyed before the library is shut down.
Imports System.Runtime.InteropServices

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each alarm indicator follows its state field: 1 paints it red and 0 paints it black, or
    ''' green-yellow for the loss shape. Any other value leaves the colour as it was, so a stale
    ''' colour can remain.
    ''' </summary>
    Public Sub AtualizaAlarme()
        Dim nAlarmes As Integer = 0

        ' When the driver is disabled nothing is touched, and the indicators and counters keep
        ' their last values.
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

            ' Loss is shown as a filled shape rather than a label colour, green-yellow when clear.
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


            ' Link-down exists only outside R2 mode, where InicializaPlacas makes its label and
            ' counter visible.
            If bProtocoloR2 = False Then
                If rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_LINKDOWN_state = 1 Then
                    lblLinkDown.ForeColor = Color.Red
                ElseIf rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_LINKDOWN_state = 0 Then
                    lblLinkDown.ForeColor = Color.Black
                End If
            End If



            ' The summary light adds up the state fields, so it reads the states as 0 or 1. RSLIP
            ' and LOSS are left out and colour only their own indicators. Example: SYNC=1 and
            ' CRC4=1 give nAlarmes=2, so spAlarme turns red; with only LOSS=1, nAlarmes=0 and
            ' spAlarme stays green-yellow.
            nAlarmes += rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_SYNC_state
            nAlarmes += rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_MFSYNC_state
            nAlarmes += rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_CRC4_state
            nAlarmes += rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_AIS16S_state
            nAlarmes += rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_AISS_state
            nAlarmes += rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_RAIS_state

            If bProtocoloR2 = False Then
                nAlarmes += rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_LINKDOWN_state
            End If


            If nAlarmes <> 0 Then
                spAlarme.FillColor = Color.Red
            Else
                spAlarme.FillColor = Color.GreenYellow
            End If


            ' The counters come from the *_cnt fields of the same card and span entry and are
            ' shown as plain text.
            lblALARM_RAIS_cnt.Text = rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_RAIS_state_cnt.ToString()
            lblALARM_AISS_cnt.Text = rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_AISS_state_cnt.ToString()
            lblALARM_AIS16S_cnt.Text = rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_AIS16S_state_cnt.ToString()
            lblALARM_CRC4SYNC_cnt.Text = rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_CRC4_state_cnt.ToString()
            lblALARM_MFSYNC_cnt.Text = rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_CRC4_state_cnt.ToString()
            lblALARM_MFSYNC_cnt.Text = rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_MFSYNC_state_cnt.ToString()
            lblALARM_SYNC_cnt.Text = rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_SYNC_state_cnt.ToString()
            lblALARM_RSLIP_cnt.Text = rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_RSLIP_state_cnt.ToString()
            lblALARM_LOSS_cnt.Text = rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_LOSS_state_cnt.ToString()
            If bProtocoloR2 = False Then
                lblALARM_LINKDOWN_cnt.Text = rcStructAlarm(nPlacaCorrente, nSpanCorrente).ALARM_LINKDOWN_state_cnt.ToString()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns 0 when StartVoicerLib fails and 1 when setup finishes. If any card is not on the E1
    ''' interface, the process ends inside the card loop.
    ''' </summary>
    Public Function InicializaPlacas() As Integer
        Dim nPlaca, nSpan, nResp As Short
        Dim nTipoPlaca As Integer


        Dim sInfoTemp As IntPtr
        ' Holds the text that GetCardInfo writes. The buffer is freed before the failure return,
        ' before the process ends for a non-E1 card, and before the success return.
        sInfoTemp = Marshal.AllocHGlobal(1000)
        Dim sBuffer As String
        Dim nTemp As Short

        ' Resets the selection to card 0 and span 0 before any UI that reads these shared indexes
        ' is filled.
        nPlacaCorrente = 0
        nSpanCorrente = 0

        lblDescricaoErro.Text = ""
        lblAplicarConf.Text = ""


        ' Checks the localized program folder first. If neither folder exists, ConfigPath keeps
        ' whatever value it already had.
        If IO.Directory.Exists("\Arquivos de Programas") Then
            vlib.ConfigPath = "\Arquivos de Programas\VoicerLib4"
        ElseIf IO.Directory.Exists("\Program Files") Then
            vlib.ConfigPath = "\Program Files\VoicerLib4"
        End If

        nResp = vlib.StartVoicerLib
        ' Any non-zero start code is shown in red and stops setup before cards are counted or
        ' threads created.
        If nResp <> 0 Then
            lblRetornoVoicerlib.ForeColor = Color.Red
            lblDescricaoErro.ForeColor = Color.Red
            Call MostraRetornoStartVoicerlib(nResp, "Erro ao inicializar a VoicerLib")
            Marshal.FreeHGlobal(sInfoTemp)
            Return 0
        End If

        Call MostraRetornoStartVoicerlib(nResp, "Inicializou a Voicerlib")
        lblRetornoVoicerlib.ForeColor = Color.Black
        lblDescricaoErro.ForeColor = Color.Black

        If bProtocoloR2 = True Then
            vlib.EnableDebug(voicerlibLib.EventFlags.LOG_ALL)
        End If

        nQtdePlacas = vlib.GetCardsCount()
        nQtdePortas = vlib.GetPortsCount()

        ' Cards are numbered from 1, so combo index 0 belongs to card 1.
        For nPlaca = 1 To nQtdePlacas

            ' Interface 1 is the E1 interface, as the sync loop below also assumes. Any other card
            ' shows a message and ends the application.
            If vlib.GetCardInterface(nPlaca) = 1 Then
                nTipoPlaca = vlib.GetCardType(nPlaca)

                ' An unknown type code still adds an empty entry, so the combo index stays equal
                ' to the card number minus one. Example: card 2 is always at index 1.
                Select Case (nTipoPlaca)
                    Case &H4640
                        sBuffer = "(" + nPlaca.ToString + ")" + "VB6060PCI"
                    Case &H4800
                        sBuffer = "(" + nPlaca.ToString + ")" + "VB6060PCI"
                    Case &H4E01
                        sBuffer = "(" + nPlaca.ToString + ")" + "VB6060PCIe"
                    Case &H4A00
                        sBuffer = "(" + nPlaca.ToString + ")" + "VB3030PCI"
                    Case &H5001
                        sBuffer = "(" + nPlaca.ToString + ")" + "VB3030PCIe"
                    Case &H5A02
                        sBuffer = "(" + nPlaca.ToString + ")" + "VB1200PCIe"
                    Case Else
                        sBuffer = ""
                End Select
                cbPlaca.Items.Add(sBuffer)
                cbPlaca2.Items.Add(sBuffer)
            Else
                MessageBox.Show("A placa não é E1 Digital")
                Marshal.FreeHGlobal(sInfoTemp)
                End
            End If
        Next

        ' Needs at least one card; with zero cards the lists are empty and setting index 0 throws.
        cbPlaca.SelectedIndex = 0
        cbPlaca2.SelectedIndex = 0

        ' R2 mode hides link-down, enables the R2 controls, and disables the ISDN and message
        ' fields.
        If bProtocoloR2 = True Then
            lblLinkDown.Visible = False
            lblALARM_LINKDOWN_cnt.Visible = False
            gpbR2MFC.Enabled = True
            gpbISDNPRI.Enabled = False
            btnMonitorarSinalizacaoR2.Enabled = True
            lblNome.Enabled = False
            lblMensagemEnviada.Enabled = False
            txtMensagem.Enabled = False
            txtNome.Enabled = False

            ' Every E1 port gets its thread first. A creation error is only reported, and the loop
            ' moves on to the next port.
            For nSpan = 1 To nQtdePortas
                If vlib.GetPortInterface(nSpan) = 1 Then
                    nTemp = vlib.CreateE1Thread(nSpan)
                    If nTemp <> 0 Then
                        MostraStatus(nSpan, nTemp, "Erro ao criar thread R2D MFC")
                    End If
                End If
            Next

            ' Configuration runs in a second pass, after every thread-creation attempt, and sets
            ' the port ID and ringback, congestion and busy timeout options on each E1 port.
            For nSpan = 1 To nQtdePortas
                If vlib.GetPortInterface(nSpan) = 1 Then
                    vlib.ConfigE1Thread(nSpan, 10, 1)
                    vlib.SetPortID(nSpan, "1155550100")
                    vlib.ConfigE1Thread(nSpan, voicerlibLib.ConfigE1Thread_Options.E1THRD_OPT_RINGBACK_BR, 4)
                    vlib.ConfigE1Thread(nSpan, voicerlibLib.ConfigE1Thread_Options.E1THRD_OPT_CONGESTION_TIMEOUT, 1)
                    vlib.ConfigE1Thread(nSpan, voicerlibLib.ConfigE1Thread_Options.E1THRD_OPT_BUSY_TIMEOUT, 2)

                End If
            Next

            ' In R2 mode CRC4 is switched off on every span, with one span per 30 ports: 120 ports
            ' gives spans 1 to 4, 60 gives 1 and 2, and 30 gives span 1. Other port counts are
            ' left as they are.
            For nPlaca = 1 To nQtdePlacas
                If vlib.GetCardPortsCount(nPlaca) = 120 Then
                    vlib.SetE1CRC4Option(nPlaca, 1, 0)
                    vlib.SetE1CRC4Option(nPlaca, 2, 0)
                    vlib.SetE1CRC4Option(nPlaca, 3, 0)
                    vlib.SetE1CRC4Option(nPlaca, 4, 0)

                ElseIf vlib.GetCardPortsCount(nPlaca) = 60 Then
                    vlib.SetE1CRC4Option(nPlaca, 1, 0)
                    vlib.SetE1CRC4Option(nPlaca, 2, 0)
                ElseIf vlib.GetCardPortsCount(nPlaca) = 30 Then
                    vlib.SetE1CRC4Option(nPlaca, 1, 0)
                End If
            Next
        ElseIf bProtocoloR2 = False Then
            ' ISDN mode shows link-down and its counter, enables the ISDN and message fields, and
            ' fixes the CRC4 checkbox at on so the user cannot change it.
            lblLinkDown.Visible = True
            lblALARM_LINKDOWN_cnt.Visible = True
            gpbR2MFC.Enabled = False
            gpbISDNPRI.Enabled = True
            btnMonitorarSinalizacaoR2.Enabled = False
            lblMensagemEnviada.Enabled = True
            lblNome.Enabled = True
            ckHabilitaCRC4.Checked = True
            ckHabilitaCRC4.Enabled = False
            txtNome.Enabled = True
            txtMensagem.Enabled = True

            ''----------------Thread ISDN
            For nPlaca = 1 To nQtdePlacas
                ' The span count is the card's port count divided by 30. For example, 60 ports
                ' gives spans 1 and 2.
                For nSpan = 1 To (vlib.GetCardPortsCount(nPlaca) / 30)
                    ' Option 0 sets the switch type to CPE. This and the other numbered options
                    ' are set before CreateISDNThread is called for the span.
                    vlib.ConfigISDNThread(nPlaca, nSpan, 0, voicerlibLib.TipoISDNThread.ISDN_SWITCH_TYPE_CPE)
                    MostraStatus(nPlaca, "Span " + nSpan.ToString + " configurado como CPE")

                    vlib.ConfigISDNThread(nPlaca, nSpan, 1, 5)
                    vlib.ConfigISDNThread(nPlaca, nSpan, 2, 4)
                    vlib.ConfigISDNThread(nPlaca, nSpan, 3, 4)
                    vlib.ConfigISDNThread(nPlaca, nSpan, 5, 0)
                    vlib.ConfigISDNThread(nPlaca, nSpan, 6, 0)
                    vlib.ConfigISDNThread(nPlaca, nSpan, 7, 0)

                    ' The creation result is reported against the span number.
                    nTemp = vlib.CreateISDNThread(nPlaca, nSpan)
                    MostraStatus(nSpan, nTemp, "Criou thread ISDN PRI ")
                Next
            Next

            ' The checkbox chooses CRC4 1 or 0 for each span, with the same 30-ports-per-span
            ' mapping as the R2 branch.
            For nPlaca = 1 To vlib.GetCardsCount()
                If vlib.GetCardPortsCount(nPlaca) = 120 Then
                    If ckHabilitaCRC4.Checked Then
                        vlib.SetE1CRC4Option(nPlaca, 1, 1)
                        vlib.SetE1CRC4Option(nPlaca, 2, 1)
                        vlib.SetE1CRC4Option(nPlaca, 3, 1)
                        vlib.SetE1CRC4Option(nPlaca, 4, 1)
                    Else
                        vlib.SetE1CRC4Option(nPlaca, 1, 0)
                        vlib.SetE1CRC4Option(nPlaca, 2, 0)
                        vlib.SetE1CRC4Option(nPlaca, 3, 0)
                        vlib.SetE1CRC4Option(nPlaca, 4, 0)
                    End If
                ElseIf vlib.GetCardPortsCount(nPlaca) = 60 Then
                    If ckHabilitaCRC4.Checked Then
                        vlib.SetE1CRC4Option(nPlaca, 1, 1)
                        vlib.SetE1CRC4Option(nPlaca, 2, 1)
                    Else
                        vlib.SetE1CRC4Option(nPlaca, 1, 0)
                        vlib.SetE1CRC4Option(nPlaca, 2, 0)
                    End If
                ElseIf vlib.GetCardPortsCount(nPlaca) = 30 Then
                    If ckHabilitaCRC4.Checked Then
                        vlib.SetE1CRC4Option(nPlaca, 1, 1)
                    Else
                        vlib.SetE1CRC4Option(nPlaca, 1, 0)
                    End If
                End If
            Next

        End If

        ' Each E1 card gets sync mode 1 and alarm mode 2. A sync error is reported, but alarm mode
        ' is still set.
        For nPlaca = 1 To nQtdePlacas
            If vlib.GetCardInterface(nPlaca) = 1 Then 'se a placa andar em E1
                nTemp = vlib.SetCardSyncMode(nPlaca, 1)
                If nTemp <> 0 Then
                    MostraStatus(nPlaca, nTemp, "Erro ao configurar o sincronismo placa " & nPlaca.ToString)
                End If
                vlib.SetAlarmMode(nPlaca, 2)
            End If
        Next

        ' Card info is read as ANSI text from the shared buffer into sInfo, indexed by card number
        ' from 1.
        For nPlaca = 1 To nQtdePlacas
            Call vlib.GetCardInfo(nPlaca, sInfoTemp)
            sInfo(nPlaca) = Marshal.PtrToStringAnsi(sInfoTemp)
        Next nPlaca

        ' Shows the sInfo entry at nPlacaCorrente, which was reset to 0 at the start.
        memCardInfo.Text = sInfo(nPlacaCorrente)

        ' Puts back the tabs that IniciaTela removed, then opens on monitoring.
        Me.tbPrincipal.Controls.Add(Me.tbConfiguracoes)
        Me.tbPrincipal.Controls.Add(Me.tbMonitoracao)

        Me.tbPrincipal.SelectedTab = Me.tbMonitoracao

        ' Default values for the R2 group, received digits and identification fields.
        txtGroup2.Text = "1"
        txtGrupoB.Text = "1"
        txtNumerosRecebidos.Text = "4"
        txtIdentificacao.Text = "1155550100"

        rbSincLinha1.Checked = True

        cbFormatoDeAudio.SelectedIndex = 0
        ' Refreshes the span list on the configuration tab after the card combos and defaults are
        ' set.
        AtualizaSpansTelaConfig()

        Marshal.FreeHGlobal(sInfoTemp)

        Return 1

    End Function


    ''' <summary>
    ''' Leaves only the initialization tab until InicializaPlacas adds the other two back.
    ''' </summary>
    Public Sub IniciaTela()

        tbPrincipal.SelectedTab = tbInicializacao

        tbPrincipal.Controls.Remove(tbConfiguracoes)
        tbPrincipal.Controls.Remove(tbMonitoracao)

    End Sub

    ''' <summary>
    ''' The chosen file path goes only into the text box; the file is not opened here.
    ''' </summary>
    Private Sub btnProcuraArquivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcuraArqGrav.Click
        If OpenFileDialogArquivoAudio.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtCaminhoGravacao.Text = OpenFileDialogArquivoAudio.FileName
        End If
    End Sub

    ''' <summary>
    ''' Teardown runs only when port 1 is on the E1 interface, and it mirrors the creation branch
    ''' for the current protocol.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim nPlaca, nSpan, nTemp As Short

        If vlib.GetPortInterface(1) = 1 Then

            If (bProtocoloR2) Then
                ' R2 threads are destroyed for every port up to nQtdePortas, and each failure is
                ' reported without stopping the loop.
                For nSpan = 1 To nQtdePortas
                    nTemp = vlib.DestroyE1Thread(nSpan)
                    If nTemp <> 0 Then
                        MostraStatus(nSpan, nTemp, "Erro ao destruir thread R2D MFC")
                    End If
                Next
            ElseIf (Not bProtocoloR2) Then

                ' ISDN threads are destroyed per card and span, with the span count worked out
                ' from ports divided by 30 as at creation.
                For nPlaca = 1 To nQtdePlacas
                    For nSpan = 1 To (vlib.GetCardPortsCount(nPlaca) / 30)
                        nTemp = vlib.DestroyISDNThread(nPlaca, nSpan)
                        If nTemp <> 0 Then
                            MostraStatus(nPlaca, nTemp, "Erro ao destruir thread ISDN PRI da placa " & nPlaca.ToString + " do span " + nSpan.ToString)
                        End If
                    Next
                Next
            End If
        End If
        ' Shutdown is called only while the driver is enabled, and its result is reported against
        ' card 0.
        If vlib.DriverEnabled Then
            nTemp = vlib.ShutdownVoicerLib
            MostraStatus(0, nTemp, "Finalizacao da VoicerLib")
        End If

    End Sub

    ''' <summary>
    ''' Load only prepares the tabs; it does not start the library.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call IniciaTela()
    End Sub

End Class
