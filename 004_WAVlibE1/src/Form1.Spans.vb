Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Visits each card reported by vlib and each span on it, setting every alarm to its idle value
    ''' and every counter to zero.
    ''' </summary>
    Public Sub InicializaContadoresAlarmes()

        Dim nPlaca, nSpan As Int16
        Dim qtsPlacas As Int16 = vlib.GetCardsCount()
        Dim qtsSpans As Int16

        For nPlaca = 1 To qtsPlacas
            ' Spans per card are ports divided by 30 with integer division: 60 ports give 2 spans
            ' and 120 give 4. A card with fewer than 30 ports gives 0, so its inner loop is
            ' skipped.
            qtsSpans = vlib.GetCardPortsCount(nPlaca) \ 30
            For nSpan = 1 To qtsSpans
                rcStructAlarm(nPlaca, nSpan).ALARM_RAIS_state = &H1      'não esta em alarme
                rcStructAlarm(nPlaca, nSpan).ALARM_AISS_state = &H1      'não esta em alarme
                rcStructAlarm(nPlaca, nSpan).ALARM_AIS16S_state = &H1    'não esta em alarme
                rcStructAlarm(nPlaca, nSpan).ALARM_LOSS_state = &H1      'não esta em alarme
                rcStructAlarm(nPlaca, nSpan).ALARM_CRC4_state = &H1      'não esta em alarme
                rcStructAlarm(nPlaca, nSpan).ALARM_MFSYNC_state = &H1    'não esta em alarme
                rcStructAlarm(nPlaca, nSpan).ALARM_SYNC_state = &H1      'não esta em alarme
                rcStructAlarm(nPlaca, nSpan).ALARM_RSLIP_state = &H0     'não esta em alarme

                rcStructAlarm(nPlaca, nSpan).ALARM_RAIS_state_cnt = 0    'zera contador
                rcStructAlarm(nPlaca, nSpan).ALARM_AISS_state_cnt = 0    'zera contador
                rcStructAlarm(nPlaca, nSpan).ALARM_AIS16S_state_cnt = 0  'zera contador
                rcStructAlarm(nPlaca, nSpan).ALARM_LOSS_state_cnt = 0    'zera contador
                rcStructAlarm(nPlaca, nSpan).ALARM_CRC4_state_cnt = 0    'zera contador
                rcStructAlarm(nPlaca, nSpan).ALARM_MFSYNC_state_cnt = 0  'zera contador
                rcStructAlarm(nPlaca, nSpan).ALARM_SYNC_state_cnt = 0    'zera contador
                rcStructAlarm(nPlaca, nSpan).ALARM_RSLIP_state_cnt = 0  'zera contador

                ' Under R2, link-down starts at 0 and its counter is left as it was. Otherwise it
                ' starts idle at 1 and its counter is cleared.
                If bProtocoloR2 = True Then
                    rcStructAlarm(nPlaca, nSpan).ALARM_LINKDOWN_state = &H0
                Else
                    If bProtocoloR2 = False Then
                        rcStructAlarm(nPlaca, nSpan).ALARM_LINKDOWN_state = &H1  'não esta em alarme
                        rcStructAlarm(nPlaca, nSpan).ALARM_LINKDOWN_state_cnt = 0
                    End If
                End If
            Next
        Next

    End Sub
    Public Sub AtualizaSpans()

        ' Requires a selected card, because SelectedItem is Nothing otherwise.
        Dim sPlaca As String = cbPlaca.SelectedItem.ToString
        Dim sModelo As String

        cbSpan.Items.Clear()
        cbSpan.Items.Add("1")

        ' Drops the first three characters of the card text. Text shorter than three characters
        ' makes Substring throw.
        sModelo = sPlaca.Substring(3, sPlaca.Length - 3)

        ' Sync lines 3 and 4 are shown only for the four-span model.
        rbSincLinha3.Visible = False
        rbSincLinha4.Visible = False
        rbSincLinha3.Enabled = False
        rbSincLinha4.Enabled = False

        ' Any model not named here keeps span "1" only.
        If (sModelo = "VB6060PCI") OrElse (sModelo = "VB6060PCIe") Then
            cbSpan.Items.Add("2")
        ElseIf (sModelo = "VB1200PCIe") Then
            cbSpan.Items.Add("2")
            cbSpan.Items.Add("3")
            cbSpan.Items.Add("4")

            rbSincLinha3.Visible = True
            rbSincLinha4.Visible = True

            rbSincLinha3.Enabled = True
            rbSincLinha4.Enabled = True
        End If

        ' Always selects span "1", which is the first item added.
        cbSpan.SelectedIndex = 0

    End Sub
    ''' <summary>
    ''' Rebuilds cbSpan2 for the configuration screen with the same model rule. Sync-line buttons
    ''' are not touched here.
    ''' </summary>
    Public Sub AtualizaSpansTelaConfig()

        Dim sPlaca As String = cbPlaca2.SelectedItem.ToString
        Dim sModelo As String

        cbSpan2.Items.Clear()
        cbSpan2.Items.Add("1")

        sModelo = sPlaca.Substring(3, sPlaca.Length - 3)

        If (sModelo = "VB6060PCI") OrElse (sModelo = "VB6060PCIe") Then
            cbSpan2.Items.Add("2")
        ElseIf (sModelo = "VB1200PCIe") Then
            cbSpan2.Items.Add("2")
            cbSpan2.Items.Add("3")
            cbSpan2.Items.Add("4")
        End If

        cbSpan2.SelectedIndex = 0

    End Sub
End Class
