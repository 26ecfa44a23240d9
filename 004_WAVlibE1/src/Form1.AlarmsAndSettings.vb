' Reacts to events from the vlib telephony control and applies the form's card and span settings
' to it. Call-progress events go to the status log through MostraStatus, and a busy port is hung
' up when bProtocoloR2 is set or automatic signalling is selected. E1 alarm events update the
' per-card, per-span rcStructAlarm table and refresh the alarm labels only for the span on screen
' (nPlacaCorrente, nSpanCorrente). They then recolour the spAlarme summary and call
' AtualizaAlarme. The apply button resets alarm counters and sets sync mode and CRC-4 on every
' card whose interface is 1, then configures either the R2 parameters of each such port or the
' ISDN thread of one selected card and span.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "EVENTOS VOICER"

    '--------------------------------------------------------------------------------------
    ' OnChannel
    '--------------------------------------------------------------------------------------
    Private Sub vlib_OnChannel(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnChannelEvent) _
            Handles vlib.OnChannel
        ' A channel change carries no single port, so the message is logged against port 0 with
        ' the old and new port numbers in its text.
        MostraStatus(0, "(OnChannel) - Porta Antiga: " & (e.oldPort) & "Porta Nova: " & (e.newPort))
    End Sub

    '--------------------------------------------------------------------------------------
    ' OnCalling
    '--------------------------------------------------------------------------------------
    Private Sub vlib_OnCalling(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnCallingEvent) _
            Handles vlib.OnCalling
        MostraStatus(e.port, "(OnCalling) - Chamando...")
    End Sub

    '--------------------------------------------------------------------------------------
    ' OnCallerID
    '--------------------------------------------------------------------------------------
    Private Sub vlib_OnCallerID(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnCallerIDEvent) _
          Handles vlib.OnCallerID
        MostraStatus(e.port, "(OnCallerID) - " & e.number)
    End Sub

    '--------------------------------------------------------------------------------------
    ' OnBusyDetected
    '--------------------------------------------------------------------------------------
    Private Sub vlib_OnBusyDetected(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnBusyDetectedEvent) _
            Handles vlib.OnBusyDetected

        ' Under R2 the busy port is always hung up and the busy cause is never read. A return of 0
        ' means success; any other value is passed on through the three-argument MostraStatus.
        If bProtocoloR2 = True Then
            Dim retVal As Integer
            retVal = vlib.HangUp(e.port)
            If (retVal = 0) Then
                MostraStatus(e.port, "(OnBusyDetected) - Desligou a porta com sucesso")
            Else
                MostraStatus(e.port, retVal, "(OnBusyDetected) - Erro ao desligar a porta ")
            End If
        Else

            Dim retVal As Integer
            Dim cause As Integer

            ' Outside R2 a hang-up is requested only when automatic signalling is selected. With
            ' manual signalling the port is left as it is and only the busy state is logged.
            If rbSinalizacaoAuto.Checked Then
                retVal = vlib.HangUp(e.port)

                If (retVal = 0) Then
                    MostraStatus(e.port, "(OnBusyDetected) - Desligando a porta... aguarde ")
                Else
                    MostraStatus(e.port, retVal, "(OnBusyDetected) - Erro ao desligar a porta ")
                End If

            Else
                MostraStatus(e.port, "(OnBusyDetected) - Ocupado...")
            End If

            ' The busy cause is read and reported in both signalling modes, after any hang-up
            ' request has already been issued.
            cause = vlib.GetBusyCause(e.port)
            MostraStatusBusy(e.port, cause, "(OnBusyDetected) Causa ")

        End If

    End Sub

    '--------------------------------------------------------------------------------------
    ' OnAnswerDetected
    '--------------------------------------------------------------------------------------
    Private Sub vlib_OnAnswerDetected(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnAnswerDetectedEvent) _
            Handles vlib.OnAnswerDetected
        ' OnAnswerDetected and OnAfterPickup log the same text, so the status log alone does not
        ' tell these two events apart.
        MostraStatus(e.port, "(OnAnswerDetected) - Atendeu a porta com sucesso")
    End Sub

    '--------------------------------------------------------------------------------------
    ' OnAfterDial
    '--------------------------------------------------------------------------------------
    Private Sub vlib_OnAfterDial(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnAfterDialEvent) _
            Handles vlib.OnAfterDial
        MostraStatus(e.port, "(OnAfterDial) - Discou com sucesso")
    End Sub

    '--------------------------------------------------------------------------------------
    ' OnAfterPickup
    '--------------------------------------------------------------------------------------
    Private Sub vlib_OnAfterPickup(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnAfterPickupEvent) _
            Handles vlib.OnAfterPickup
        MostraStatus(e.port, "(OnAfterPickup) - Atendeu a porta com sucesso")
    End Sub

#End Region

#Region "EVENTOS DE ALARME"


    '--------------------------------------------------------------------------------------
    ' OnE1Alarm
    '--------------------------------------------------------------------------------------
    Private Sub vlib_OnE1Alarm(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnE1AlarmEvent) _
        Handles vlib.OnE1Alarm

        ' status ends as the number of raised alarms that feed the spAlarme summary, because every
        ' state field below is only ever set to 0 or 1 in this handler.
        Dim status As Integer = 0

        ' Each case matches a single power-of-two code. An event carrying a combined value such as
        ' 3 (1 + 2) matches no case and changes no state, but it still reaches the summary
        ' recolouring and AtualizaAlarme below.
        Select Case e.alarmCode

            ' Recuperação de LOSS, Alarme RED
            Case 1
                ' This case writes the RSLIP fields and labels. Every case follows the same
                ' pattern: alarmData 1 raises the state and adds one to its counter, and any other
                ' value clears the state but keeps the counter. Labels change only when the event
                ' belongs to the card and span on screen, so other spans update silently in
                ' rcStructAlarm and show their counts when selected.
                MostraStatus(e.card, "Span: " & e.e1Id.ToString & " ALARM_RSLIP state " & e.alarmData.ToString)
                ' resiste para falha em geral
                If (e.alarmData = 1) Then
                    rcStructAlarm(e.card, e.e1Id).ALARM_RSLIP_state = 1
                    rcStructAlarm(e.card, e.e1Id).ALARM_RSLIP_state_cnt += 1
                    If nPlacaCorrente = e.card AndAlso nSpanCorrente = e.e1Id Then
                        lblALARM_RSLIP_cnt.Text = rcStructAlarm(e.card, e.e1Id).ALARM_RSLIP_state_cnt.ToString()
                        lblRSLIP.ForeColor = Color.Red
                    End If
                Else
                    rcStructAlarm(e.card, e.e1Id).ALARM_RSLIP_state = 0
                    If nPlacaCorrente = e.card AndAlso nSpanCorrente = e.e1Id Then
                        lblRSLIP.ForeColor = Color.Black
                    End If
                End If


                ' Falha remota (Yellow alarm), RAI recebido do outro equipamento
            Case 2
                ' The RAIS state counted here is one of the six states always added into the
                ' spAlarme sum below.
                MostraStatus(e.card, "Span: " & e.e1Id.ToString & " ALARM_RAIS state " & e.alarmData.ToString)
                If (e.alarmData = 1) Then
                    rcStructAlarm(e.card, e.e1Id).ALARM_RAIS_state = 1
                    rcStructAlarm(e.card, e.e1Id).ALARM_RAIS_state_cnt += 1
                    If nPlacaCorrente = e.card AndAlso nSpanCorrente = e.e1Id Then
                        lblALARM_RAIS_cnt.Text = rcStructAlarm(e.card, e.e1Id).ALARM_RAIS_state_cnt.ToString()
                        lblRAIS.ForeColor = Color.Red
                    End If
                Else

                    rcStructAlarm(e.card, e.e1Id).ALARM_RAIS_state = 0
                    If nPlacaCorrente = e.card AndAlso nSpanCorrente = e.e1Id Then
                        lblRAIS.ForeColor = Color.Black
                    End If
                End If


                ' AIS de bloco 2 Mbits (unframed)
            Case 4
                ' AISS follows the same raise, count and clear pattern, and it also feeds the
                ' spAlarme sum.
                MostraStatus(e.card, "Span: " & e.e1Id.ToString & " ALARM_AISS state " & e.alarmData.ToString)
                If (e.alarmData = 1) Then

                    rcStructAlarm(e.card, e.e1Id).ALARM_AISS_state = 1
                    rcStructAlarm(e.card, e.e1Id).ALARM_AISS_state_cnt += 1
                    If nPlacaCorrente = e.card AndAlso nSpanCorrente = e.e1Id Then
                        lblALARM_AISS_cnt.Text = rcStructAlarm(e.card, e.e1Id).ALARM_AISS_state_cnt.ToString()
                        lblAISS.ForeColor = Color.Red
                    End If
                Else
                    rcStructAlarm(e.card, e.e1Id).ALARM_AISS_state = 0
                    If nPlacaCorrente = e.card AndAlso nSpanCorrente = e.e1Id Then
                        lblAISS.ForeColor = Color.Black
                    End If
                End If

                ' AIS 16 (envio de todos TS1 com "1") recebido do outro equipamento
            Case 8
                MostraStatus(e.card, "Span: " & e.e1Id.ToString & " ALARM_AIS16S state " & e.alarmData.ToString)
                If (e.alarmData = 1) Then

                    rcStructAlarm(e.card, e.e1Id).ALARM_AIS16S_state = 1
                    rcStructAlarm(e.card, e.e1Id).ALARM_AIS16S_state_cnt += 1
                    If nPlacaCorrente = e.card AndAlso nSpanCorrente = e.e1Id Then
                        lblALARM_AIS16S_cnt.Text = rcStructAlarm(e.card, e.e1Id).ALARM_AIS16S_state_cnt.ToString()
                        lblAIS16S.ForeColor = Color.Red
                    End If
                Else
                    rcStructAlarm(e.card, e.e1Id).ALARM_AIS16S_state = 0
                    If nPlacaCorrente = e.card AndAlso nSpanCorrente = e.e1Id Then
                        lblAIS16S.ForeColor = Color.Black
                    End If
                End If

                ' LOS, sem sinal no rx
            Case 16
                ' LOSS drives its own spLoss indicator, red when raised and GreenYellow when
                ' cleared. It is left out of the spAlarme sum, so a raised LOSS state on its own
                ' does not turn the summary red.
                MostraStatus(e.card, "Span: " & e.e1Id.ToString & " ALARM_LOSS state " & e.alarmData.ToString)
                If (e.alarmData = 1) Then

                    rcStructAlarm(e.card, e.e1Id).ALARM_LOSS_state = 1
                    rcStructAlarm(e.card, e.e1Id).ALARM_LOSS_state_cnt += 1
                    If nPlacaCorrente = e.card AndAlso nSpanCorrente = e.e1Id Then
                        lblALARM_LOSS_cnt.Text = rcStructAlarm(e.card, e.e1Id).ALARM_LOSS_state_cnt.ToString()
                        spLoss.FillColor = Color.Red
                    End If
                Else
                    rcStructAlarm(e.card, e.e1Id).ALARM_LOSS_state = 0
                    If nPlacaCorrente = e.card AndAlso nSpanCorrente = e.e1Id Then
                        spLoss.FillColor = Color.GreenYellow
                    End If
                End If


                ' erro de sincronismo crc-4
            Case 32
                ' The message text says CRC4SYNC, while the fields and labels written are the
                ' ALARM_CRC4 and CRC4SYNC ones.
                MostraStatus(e.card, "Span: " & e.e1Id.ToString & " ALARM_CRC4SYNC state " & e.alarmData.ToString)
                If (e.alarmData = 1) Then

                    rcStructAlarm(e.card, e.e1Id).ALARM_CRC4_state = 1
                    rcStructAlarm(e.card, e.e1Id).ALARM_CRC4_state_cnt += 1
                    If nPlacaCorrente = e.card AndAlso nSpanCorrente = e.e1Id Then
                        lblALARM_CRC4SYNC_cnt.Text = rcStructAlarm(e.card, e.e1Id).ALARM_CRC4_state_cnt.ToString()
                        lblCRC4SYNC.ForeColor = Color.Red
                    End If
                Else
                    rcStructAlarm(e.card, e.e1Id).ALARM_CRC4_state = 0
                    If nPlacaCorrente = e.card AndAlso nSpanCorrente = e.e1Id Then
                        lblCRC4SYNC.ForeColor = Color.Black
                    End If
                End If


                ' erro de sincronismo de multiframe
            Case 64
                MostraStatus(e.card, "Span: " & e.e1Id.ToString & " ALARM_MFSYNC state " & e.alarmData.ToString)
                If (e.alarmData = 1) Then

                    rcStructAlarm(e.card, e.e1Id).ALARM_MFSYNC_state = 1
                    rcStructAlarm(e.card, e.e1Id).ALARM_MFSYNC_state_cnt += 1
                    If nPlacaCorrente = e.card AndAlso nSpanCorrente = e.e1Id Then
                        lblALARM_MFSYNC_cnt.Text = rcStructAlarm(e.card, e.e1Id).ALARM_MFSYNC_state_cnt.ToString()
                        lblMFSYNC.ForeColor = Color.Red
                    End If
                Else
                    rcStructAlarm(e.card, e.e1Id).ALARM_MFSYNC_state = 0
                    If nPlacaCorrente = e.card AndAlso nSpanCorrente = e.e1Id Then
                        lblMFSYNC.ForeColor = Color.Black
                    End If
                End If

                ' erro de sincronismo
            Case 128
                MostraStatus(e.card, "Span: " & e.e1Id.ToString & " ALARM_SYNC state " & e.alarmData.ToString)
                If (e.alarmData = 1) Then

                    rcStructAlarm(e.card, e.e1Id).ALARM_SYNC_state = 1
                    rcStructAlarm(e.card, e.e1Id).ALARM_SYNC_state_cnt += 1
                    If nPlacaCorrente = e.card AndAlso nSpanCorrente = e.e1Id Then
                        lblALARM_SYNC_cnt.Text = rcStructAlarm(e.card, e.e1Id).ALARM_SYNC_state_cnt.ToString()
                        lblSYNC.ForeColor = Color.Red
                    End If
                Else
                    rcStructAlarm(e.card, e.e1Id).ALARM_SYNC_state = 0
                    If nPlacaCorrente = e.card AndAlso nSpanCorrente = e.e1Id Then
                        lblSYNC.ForeColor = Color.Black
                    End If
                End If

            Case 256
                ' The message is logged in every mode. The link-down state and counter change only
                ' outside R2, so under R2 this event leaves rcStructAlarm untouched.
                MostraStatus(e.card, "Span: " & e.e1Id.ToString & " ALARM_LINKDOWN state " & e.alarmData.ToString)

                If bProtocoloR2 = False Then

                    ' R2 MFC já é importante a contagem em qualquer situação (FX)
                    If (e.alarmData = 1) Then
                        rcStructAlarm(e.card, e.e1Id).ALARM_LINKDOWN_state = 1
                        rcStructAlarm(e.card, e.e1Id).ALARM_LINKDOWN_state_cnt += 1

                        If nPlacaCorrente = e.card AndAlso nSpanCorrente = e.e1Id Then
                            lblALARM_LINKDOWN_cnt.Text = rcStructAlarm(e.card, e.e1Id).ALARM_LINKDOWN_state_cnt.ToString()
                            lblLinkDown.ForeColor = Color.Red
                        End If

                    ElseIf Not (bProtocoloR2) Then
                        ' Inside this block bProtocoloR2 is False, so this ElseIf acts as a plain
                        ' Else and clears the state for any alarmData other than 1.
                        rcStructAlarm(e.card, e.e1Id).ALARM_LINKDOWN_state = 0
                        If nPlacaCorrente = e.card AndAlso nSpanCorrente = e.e1Id Then
                            lblLinkDown.ForeColor = Color.Black
                        End If
                    End If

                End If
        End Select

        ' The sum uses the span named by the event, not the one on screen, so spAlarme reflects
        ' whichever span reported last. RSLIP and LOSS are not added. For example, RAIS = 1 and
        ' CRC4 = 1 with the rest 0 gives status 2 and turns spAlarme red. Once both clear, status
        ' is 0 and it turns GreenYellow.
        status = rcStructAlarm(e.card, e.e1Id).ALARM_SYNC_state
        status = status + rcStructAlarm(e.card, e.e1Id).ALARM_MFSYNC_state
        status = status + rcStructAlarm(e.card, e.e1Id).ALARM_CRC4_state
        status = status + rcStructAlarm(e.card, e.e1Id).ALARM_AIS16S_state
        status = status + rcStructAlarm(e.card, e.e1Id).ALARM_AISS_state
        status = status + rcStructAlarm(e.card, e.e1Id).ALARM_RAIS_state

        If bProtocoloR2 = False Then
            ' LINKDOWN joins the sum only outside R2, which matches the case above that tracks it
            ' only then.
            status = status + rcStructAlarm(e.card, e.e1Id).ALARM_LINKDOWN_state
        End If


        If status <> 0 Then
            spAlarme.FillColor = Color.Red
        Else
            spAlarme.FillColor = Color.GreenYellow
        End If

        ' AtualizaAlarme runs after every alarm event, including codes that matched no case.
        AtualizaAlarme()
    End Sub

    Private Sub spLoss_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles spLoss.MouseHover
        ' Hovering over spLoss swaps lblSinal for lblAlarmeLoss, and MouseLeave swaps them back,
        ' so the two labels take turns in the same place.
        lblAlarmeLoss.Visible = True
        lblSinal.Visible = False


    End Sub

    Private Sub spLoss_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles spLoss.MouseLeave
        lblAlarmeLoss.Visible = False
        lblSinal.Visible = True
    End Sub



#End Region

    Private Sub txtNumerosRecebidos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumerosRecebidos.KeyPress
        Dim KeyAscii As Short
        ' Asc gives the character code of the key. When SoNumeros returns 0, the press is marked
        ' handled and the character never reaches the box. Only txtNumerosRecebidos is filtered
        ' this way in this handler.
        KeyAscii = Asc(e.KeyChar)
        KeyAscii = SoNumeros(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub btnAplicarConfiguracoes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAplicarConfiguracoes.Click

        Dim i As Short
        Dim span As Short
        Dim j As Short
        Dim ret As Short
        Dim card As Short
        Dim nMinDig, nMaxDig As Short


        ' Card and span are needed only for the ISDN branch, so they are checked only outside R2.
        ' Under R2 both stay 0 and go unused.
        If Not (bProtocoloR2) Then

            If cbPlaca2.Text.Trim() <> "" Then
                ' Combo indexes start at 0 while cards and spans are numbered from 1, so index 0
                ' becomes card 1. Typed text that matches no item leaves SelectedIndex at -1,
                ' which gives 0.
                card = cbPlaca2.SelectedIndex + 1
            Else
                MessageBox.Show("Insira uma placa para configurar", "Preencha os campos corretamente", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                cbPlaca2.Focus()
                cbPlaca2.SelectAll()
                Exit Sub
            End If

            If cbSpan2.Text.Trim() <> "" Then
                span = cbSpan2.SelectedIndex + 1
            Else
                MessageBox.Show("Insira um span para configurar", "Preencha os campos corretamente", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                cbSpan2.Focus()
                cbSpan2.SelectAll()
                Exit Sub
            End If

        End If

        ' The wait cursor and the emptied label mark a new run. Each error path below writes the
        ' label and restores the cursor, but the loops keep going, so a later error text replaces
        ' an earlier one.
        btnAplicarConfiguracoes.Cursor = Cursors.WaitCursor
        lblAplicarConf.Text = ""

        ' Alarm counters are reset before any card setting is changed.
        InicializaContadoresAlarmes()

        ' Sync mode and CRC-4 go to every card whose interface reports 1. This ignores the card
        ' chosen in cbPlaca2 and happens in both protocol modes.
        For i = 1 To nQtdePlacas


            If vlib.GetCardInterface(i) = 1 Then
                ' The first checked sync radio picks the mode value (3, 1, 2, 15 or 16), and its
                ' error text names the mode. With none checked, no sync mode call is made.
                If rbSincInterno.Checked = True Then
                    ret = vlib.SetCardSyncMode(i, 3)
                    If ret <> 0 Then
                        MostraStatus(i, ret, "Erro ao configurar o sincronismo como SYNC_INTERNAL")
                        lblAplicarConf.Text = "Erro ao configurar o sincronismo"
                        btnAplicarConfiguracoes.Cursor = Cursors.Default
                    End If
                ElseIf rbSincLinha1.Checked = True Then
                    ret = vlib.SetCardSyncMode(i, 1)
                    If ret <> 0 Then
                        MostraStatus(i, ret, "Erro ao configurar o sincronismo como SYNC_LINE_A")
                        lblAplicarConf.Text = "Erro ao configurar o sincronismo"
                        btnAplicarConfiguracoes.Cursor = Cursors.Default
                    End If
                ElseIf rbSincLinha2.Checked = True Then
                    ret = vlib.SetCardSyncMode(i, 2)
                    If ret <> 0 Then
                        MostraStatus(i, ret, "Erro ao configurar o sincronismo como SYNC_LINE_B")
                        lblAplicarConf.Text = "Erro ao configurar o sincronismo"
                        btnAplicarConfiguracoes.Cursor = Cursors.Default
                    End If
                ElseIf rbSincLinha3.Checked = True Then
                    ret = vlib.SetCardSyncMode(i, 15)
                    If ret <> 0 Then
                        MostraStatus(i, ret, "Erro ao configurar o sincronismo como SYNC_LINE_C")
                        lblAplicarConf.Text = "Erro ao configurar o sincronismo"
                        btnAplicarConfiguracoes.Cursor = Cursors.Default
                    End If
                ElseIf rbSincLinha4.Checked = True Then
                    ret = vlib.SetCardSyncMode(i, 16)
                    If ret <> 0 Then
                        MostraStatus(i, ret, "Erro ao configurar o sincronismo como SYNC_LINE_D")
                        lblAplicarConf.Text = "Erro ao configurar o sincronismo"
                        btnAplicarConfiguracoes.Cursor = Cursors.Default
                    End If
                End If

                'CRC-4
                If ckHabilitaCRC4.Checked = True Then
                    ' One SetE1CRC4Option call is made per 30 ports. A card with 120 ports gets
                    ' spans 1 to 4, one with 60 gets spans 1 and 2, and one with 30 gets span 1.
                    ' Any other count gets no call. The third argument is 1 when the box is
                    ' checked and 0 otherwise, and return values are not checked.
                    If vlib.GetCardPortsCount(i) = 120 Then
                        vlib.SetE1CRC4Option(i, 1, 1)
                        vlib.SetE1CRC4Option(i, 2, 1)
                        vlib.SetE1CRC4Option(i, 3, 1)
                        vlib.SetE1CRC4Option(i, 4, 1)
                    ElseIf vlib.GetCardPortsCount(i) = 60 Then
                        vlib.SetE1CRC4Option(i, 1, 1)
                        vlib.SetE1CRC4Option(i, 2, 1)
                    ElseIf vlib.GetCardPortsCount(i) = 30 Then
                        vlib.SetE1CRC4Option(i, 1, 1)
                    End If
                Else
                    If vlib.GetCardPortsCount(i) = 120 Then
                        vlib.SetE1CRC4Option(i, 1, 0)
                        vlib.SetE1CRC4Option(i, 2, 0)
                        vlib.SetE1CRC4Option(i, 3, 0)
                        vlib.SetE1CRC4Option(i, 4, 0)
                    ElseIf vlib.GetCardPortsCount(i) = 60 Then
                        vlib.SetE1CRC4Option(i, 1, 0)
                        vlib.SetE1CRC4Option(i, 2, 0)
                    ElseIf vlib.GetCardPortsCount(i) = 30 Then
                        vlib.SetE1CRC4Option(i, 1, 0)
                    End If
                End If

            End If

        Next i

        ' Configuração para R2 MFC
        If bProtocoloR2 = True Then
            ' Under R2 each port with interface 1 receives the same four settings from the text
            ' boxes. An empty box ends the whole run at the first port that reaches it, once the
            ' message box returns OK, and settings already sent stay applied. For example, an
            ' empty txtIdentificacao exits after port 1 has already had its digit count set.
            For j = 1 To nQtdePortas

                If vlib.GetPortInterface(j) = 1 Then
                    ' Configuração dos Digitos Recebidos
                    If txtNumerosRecebidos.Text <> "" Then
                        ' Convert.ToInt16 throws on text that is not a number or lies outside the
                        ' Short range. The three numeric boxes feed thread options 7, 9 and 10.
                        ret = vlib.ConfigE1Thread(j, 7, Convert.ToInt16(txtNumerosRecebidos.Text))
                        If ret <> 0 Then
                            MostraStatus(j, ret, "Erro ao configurar o número de dígitos a receber")
                            lblAplicarConf.Text = "Erro ao configurar o número de dígitos a receber"
                            btnAplicarConfiguracoes.Cursor = Cursors.Default
                        End If
                    Else
                        If MsgBox("Insira o número de dígitos recebidos", MsgBoxStyle.Exclamation, "Atenção, preencha corretamente os campos") = MsgBoxResult.Ok Then
                            txtNumerosRecebidos.Focus()
                            btnAplicarConfiguracoes.Cursor = Cursors.Default
                            Exit Sub
                        End If
                    End If

                    ' Identificação do Trocno
                    If txtIdentificacao.Text <> "" Then
                        ' The same identification text is sent to every port as entered.
                        ret = vlib.SetPortID(j, txtIdentificacao.Text)
                        If ret <> 0 Then
                            MostraStatus(j, ret, "Erro ao setar a identificação do tronco")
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

                    ' Configuração do Group B
                    If txtGrupoB.Text <> "" Then
                        ret = vlib.ConfigE1Thread(j, 9, Convert.ToInt16(txtGrupoB.Text))
                        If ret <> 0 Then
                            MostraStatus(j, ret, "Erro ao configurar o Group B")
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

                    ' Configuração do Group II
                    If txtGroup2.Text <> "" Then
                        ret = vlib.ConfigE1Thread(j, 10, Convert.ToInt16(txtGroup2.Text))
                        If ret <> 0 Then
                            MostraStatus(j, ret, "Erro ao configurar Group II")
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
                End If
            Next
        End If

        If Not (bProtocoloR2) Then
            ' Outside R2 only the one chosen card and span are configured, and only when that
            ' card's interface is 1. A card of 0 from an unmatched combo entry is passed to
            ' GetCardInterface as is.
            If vlib.GetCardInterface(card) = 1 Then


                ' The digit boxes are read before the thread is stopped, so a box that is not a
                ' number leaves the thread running.
                If Not (Short.TryParse(txtMinDig.Text, nMinDig) AndAlso Short.TryParse(txtMaxDig.Text, nMaxDig)) Then
                    MsgBox("Insira o número mínimo e máximo de dígitos", MsgBoxStyle.Exclamation, "Atenção, preencha corretamente os campos")
                    txtMinDig.Focus()
                    btnAplicarConfiguracoes.Cursor = Cursors.Default
                    Exit Sub
                End If

                ' The thread is disabled before its options are set and enabled again at the end.
                ' A nonzero return is logged and the steps continue anyway.
                ret = vlib.DisableISDNThread(card, span) 'Antes de habilitar as placas DisableISDNThread
                If ret <> 0 Then
                    MostraStatus(card, ret, "Desabilitou thread ISDN PRI da placa " & cbPlaca2.Text.Trim() & " e span " & cbSpan2.Text.Trim())
                End If

                ' Option 5 gets 1 for automatic and 0 for manual signalling, and option 6 gets 1
                ' or 0 from the exclusive-channel radios. When neither radio of a pair is checked,
                ' that option is not sent, and no ConfigISDNThread return value is checked.
                If rbSinalizacaoAuto.Checked = True Then
                    vlib.ConfigISDNThread(card, span, 5, 1)
                ElseIf rbSinalizacaoManual.Checked = True Then
                    vlib.ConfigISDNThread(card, span, 5, 0)
                End If

                If rbCanalExclusivoSim.Checked = True Then
                    vlib.ConfigISDNThread(card, span, 6, 1)
                ElseIf rbCanalExclusivoNao.Checked = True Then
                    vlib.ConfigISDNThread(card, span, 6, 0)
                End If

                ' Options 2 and 3 take the minimum and maximum digit counts parsed above. Nothing
                ' ties the two together, so a minimum above the maximum is passed as entered.
                vlib.ConfigISDNThread(card, span, 2, nMinDig)
                vlib.ConfigISDNThread(card, span, 3, nMaxDig)

                ' Unlike the pairs above, option 7 always gets a value: it is 0 whenever
                ' rbGerarTomSim is not checked.
                If rbGerarTomSim.Checked = True Then
                    vlib.ConfigISDNThread(card, span, 7, 1)
                Else
                    vlib.ConfigISDNThread(card, span, 7, 0)

                End If

                ' Option 0 takes ISDN_SWITCH_TYPE_CPE for CPE or 0 for NET, and a status line
                ' names the choice. With neither radio checked, the switch type is not sent.
                If rbCPE.Checked = True Then
                    vlib.ConfigISDNThread(card, span, 0, TipoISDNThread.ISDN_SWITCH_TYPE_CPE)
                    MostraStatus(card, "Placa: " & cbPlaca2.Text.Trim() & " Span: " & cbSpan2.Text.Trim() & " configurado como CPE")

                ElseIf rbNET.Checked = True Then
                    vlib.ConfigISDNThread(card, span, 0, 0)
                    MostraStatus(card, "Placa: " & cbPlaca2.Text.Trim() & " Span: " & cbSpan2.Text.Trim() & " configurado como NET")
                End If


                ' Enabling the thread again is the last step, after all options above. A nonzero
                ' return is logged with the card and span text.
                ret = vlib.EnableISDNThread(card, span)
                If ret <> 0 Then
                    MostraStatus(card, ret, "Habilitou thread ISDN da placa " & cbPlaca2.Text.Trim() & " e span " & cbSpan2.Text.Trim())
                End If


            End If
        End If


        ' An error text set above stays in the label.
        If lblAplicarConf.Text = "" Then lblAplicarConf.Text = "Configuração feita com sucesso"
        ' The cursor is reset here even after errors, and TmrLabel is started once the result text
        ' is in place.
        btnAplicarConfiguracoes.Cursor = Cursors.Default
        TmrLabel.Enabled = True

    End Sub


End Class
