''' <summary>
''' Each alarm kind is a pair of fields with the same prefix: a _state field and a _cnt field.
''' </summary>
Public Structure stAlarmes
    Dim ALARM_RAIS_state As Integer
    Dim ALARM_RAIS_state_cnt As Integer
    Dim ALARM_AISS_state As Integer
    Dim ALARM_AISS_state_cnt As Integer
    Dim ALARM_AIS16S_state As Integer
    Dim ALARM_AIS16S_state_cnt As Integer
    Dim ALARM_LOSS_state As Integer
    Dim ALARM_LOSS_state_cnt As Integer
    Dim ALARM_CRC4_state As Integer
    Dim ALARM_CRC4_state_cnt As Integer
    Dim ALARM_MFSYNC_state As Integer
    Dim ALARM_MFSYNC_state_cnt As Integer
    Dim ALARM_SYNC_state As Integer
    Dim ALARM_SYNC_state_cnt As Integer
    Dim ALARM_RSLIP_state As Integer
    Dim ALARM_RSLIP_state_cnt As Integer
    Dim ALARM_LINKDOWN_state As Integer
    Dim ALARM_LINKDOWN_state_cnt As Integer
End Structure
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "WavExamples"

    ''' <summary>
    ''' Runs on every toggle of the check box. The channel (a number) and the format must both be
    ''' filled in. If either is not, a warning is shown, the board is not touched, and the check box
    ''' keeps its new state.
    ''' </summary>
    Private Sub chkGravaTxRx_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkGravaTxRx.CheckedChanged
        Dim nCanalAbsoluto As Short
        Dim nRet As Short = 0
        Dim nCanal As Short

        If Short.TryParse(txtCanal.Text, nCanal) Then
            If cbFormatoDeAudio.Text <> "" Then
                'pega o canal absoluto
                nCanalAbsoluto = vlib.GetSpanAbsolute(nPlacaCorrente, nSpanCorrente, nCanal)
                ' A result of zero is taken as no channel, and the handler then ends without
                ' logging anything.
                If nCanalAbsoluto <> 0 Then
                    If chkGravaTxRx.Checked = True Then
                        ' The combo items follow the order of pvFileFormat and must stay in this
                        ' order. Any other index, including -1 when text was typed but nothing
                        ' selected, sets no format.
                        Select Case cbFormatoDeAudio.SelectedIndex
                            Case 0 'WaveULaw
                                nRet = vlib.SetRecordFormat(nCanalAbsoluto, pvFileFormat.ffWaveULaw)
                                If nRet <> 0 Then
                                    MostraStatus(nCanalAbsoluto, nRet, "Erro ao setar formato de gravação WaveULaw")
                                End If
                            Case 1 'WavePCM
                                nRet = vlib.SetRecordFormat(nCanalAbsoluto, pvFileFormat.ffWavePCM)
                                If nRet <> 0 Then
                                    MostraStatus(nCanalAbsoluto, nRet, "Erro ao setar formato de gravação WavePCM")
                                End If
                            Case 2 'GSM
                                nRet = vlib.SetRecordFormat(nCanalAbsoluto, pvFileFormat.ffGsm610)
                                If nRet <> 0 Then
                                    MostraStatus(nCanalAbsoluto, nRet, "Erro ao setar formato de gravação GSM")
                                End If
                            Case 3 'WaveALaw
                                nRet = vlib.SetRecordFormat(nCanalAbsoluto, pvFileFormat.ffWaveALaw)
                                If nRet <> 0 Then
                                    MostraStatus(nCanalAbsoluto, nRet, "Erro ao setar formato de gravação WaveALaw")
                                End If
                            Case 4 'Wave49
                                nRet = vlib.SetRecordFormat(nCanalAbsoluto, pvFileFormat.ffWave49)
                                If nRet <> 0 Then
                                    MostraStatus(nCanalAbsoluto, nRet, "Erro ao setar formato de gravação Wave49")
                                End If
                            Case Else
                        End Select
                        'habilita gravação de Tx e Rx
                        nRet = vlib.TxRxMixEnable(nCanalAbsoluto, 1)
                        If nRet <> 0 Then
                            MostraStatus(nCanalAbsoluto, nRet, "Erro ao habilitar gravação de Tx e Rx")
                        Else
                            MostraStatus(nCanalAbsoluto, "Habilitou gravação de Tx e Rx")
                        End If
                    Else 'chkGravaTxRx.Checked = False 'desabilita gravação de Tx e Rx
                        ' Unchecking only turns mixing off; the record format set earlier is left
                        ' as it is.
                        nRet = vlib.TxRxMixEnable(nCanalAbsoluto, 0)
                        If nRet <> 0 Then
                            MostraStatus(nCanalAbsoluto, nRet, "Erro ao desabilitar gravação de Tx e Rx")
                        Else
                            MostraStatus(nCanalAbsoluto, "Desabilitou gravação de Tx e Rx")
                        End If
                    End If 'chkGravaTxRx.Checked = True
                End If 'nCanalAbsoluto <> 0
            Else 'cbFormatoDeAudio.Text = ""
                ' With only an OK button the box returns vbOK, so focus moves to the empty field.
                If MsgBox("Insira o formato do arquivo", vbExclamation, "Atenção, preencha corretamente os campos") = vbOK Then
                    cbFormatoDeAudio.Focus()
                Else
                    'Nada
                End If
            End If 'cbFormatoDeAudio.Text = ""
        Else 'txtCanal = ""
            If MsgBox("Para habilitar gravação é preciso insirir o canal", vbExclamation, "Atenção, preencha corretamente os campos") = vbOK Then
                txtCanal.Focus()
            Else
                'Nada
            End If
        End If 'txtCanal = ""

    End Sub

#End Region

End Class
