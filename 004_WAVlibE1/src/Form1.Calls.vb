' Runs the telephony test form's user actions and reacts to board events. Numeric boxes filter
' keystrokes; buttons pick up, hang up, dial, record and play on one channel; vlib handlers log
' line states, rings, received text and the end of playback. Each channel button turns the channel
' box into an absolute port with vlib.GetSpanAbsolute, using nPlacaCorrente and nSpanCorrente,
' which the board and span combos keep current. The bProtocoloR2 flag is set by
' btnAplicarProtocolo, which also starts the initialization timer, and it selects the R2 or ISDN
' path in dialling, hang-up and the event handlers. Outcomes go to MostraStatus, with the nonzero
' return code when a call fails.
Imports AxvoicerlibLib

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Eventos Funções e Propriedades da dll"

    ''' <summary>
    ''' SoNumeros maps the key code, and a result of 0 makes the handler mark the event handled, so
    ''' the character never reaches the box. The three handlers below use the same filter.
    ''' </summary>
    Private Sub txtGrupoB_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGrupoB.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        KeyAscii = SoNumeros(KeyAscii)
        If (KeyAscii = 0) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same filter for the identification box. btnDiscar sends its text as the port ID under ISDN.
    ''' </summary>
    Private Sub txtIdentificacao_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIdentificacao.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        KeyAscii = SoNumeros(KeyAscii)
        If (KeyAscii = 0) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same filter, wired to txtGroup2 through its Handles clause.
    ''' </summary>
    Private Sub txtGrupoII_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGroup2.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        KeyAscii = SoNumeros(KeyAscii)
        If (KeyAscii = 0) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Keys are filtered here, but every button still runs Short.TryParse on this box. An empty box
    ''' fails the parse and leads to that button's prompt or to no action.
    ''' </summary>
    Private Sub txtCanal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCanal.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        KeyAscii = SoNumeros(KeyAscii)
        If (KeyAscii = 0) Then
            e.Handled = True
        End If
    End Sub

#End Region

#Region "Botões"

    ''' <summary>
    ''' Validates the channel, then the recording path, then the format, and each failed check
    ''' prompts and focuses its field. Once the port resolves, it sets the record format, enables
    ''' the input buffer and starts RecordFile. Failures in the first two steps are logged but do
    ''' not stop the recording attempt.
    ''' </summary>
    Private Sub btnGravar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGravar.Click
        Dim nPorta As Short
        Dim retorno As Short
        Dim nCanal As Short
        ' Set only when SetRecordFormat returns 0. A SelectedIndex of -1 with typed combo text
        ' matches no Case and also leaves it empty.
        Dim formato As String = ""
        If Short.TryParse(txtCanal.Text, nCanal) Then
            If txtCaminhoGravacao.Text <> "" Then
                If cbFormatoDeAudio.Text <> "" Then
                    ' Board and span are the combos' selected indices plus 1. A result of 0 means
                    ' no port, and the rest of the action is skipped without any message.
                    nPorta = vlib.GetSpanAbsolute(CShort(nPlacaCorrente), CShort(nSpanCorrente), nCanal)
                    If nPorta <> 0 Then
                        ' The combo items follow the order of pvFileFormat; they must stay in this
                        ' order or the wrong format is set.
                        Select Case cbFormatoDeAudio.SelectedIndex
                            Case 0
                                retorno = vlib.SetRecordFormat(nPorta, pvFileFormat.ffWaveULaw)
                                If retorno <> 0 Then
                                    MostraStatus(nPorta, retorno, "Erro ao setar formato de gravação WaveULaw")
                                Else
                                    formato = "WaveULaw"
                                End If
                            Case 1
                                retorno = vlib.SetRecordFormat(nPorta, pvFileFormat.ffWavePCM)
                                If retorno <> 0 Then
                                    MostraStatus(nPorta, retorno, "Erro ao setar formato de gravação WavePCM")
                                Else
                                    formato = "WavePCM"
                                End If
                            Case 2
                                retorno = vlib.SetRecordFormat(nPorta, pvFileFormat.ffGsm610)
                                If retorno <> 0 Then
                                    MostraStatus(nPorta, retorno, "Erro ao setar formato de gravação GSM")
                                Else
                                    formato = "GSM"
                                End If
                            Case 3
                                retorno = vlib.SetRecordFormat(nPorta, pvFileFormat.ffWaveALaw)
                                If retorno <> 0 Then
                                    MostraStatus(nPorta, retorno, "Erro ao setar formato de gravação WaveALaw")
                                Else
                                    formato = "WaveALaw"
                                End If
                            Case 4
                                retorno = vlib.SetRecordFormat(nPorta, pvFileFormat.ffWave49)
                                If retorno <> 0 Then
                                    MostraStatus(nPorta, retorno, "Erro ao setar formato de gravação Wave49")
                                Else
                                    formato = "Wave49"
                                End If
                        End Select
                        ' One success line is written after the Select. A failed set has already
                        ' logged its own error, and the recording still proceeds.
                        If formato <> "" Then
                            MostraStatus(nPorta, "Setou o fomato de gravação como " & formato)
                        End If

                        ' The input buffer is enabled before RecordFile starts. btnPararGravacao
                        ' disables it again after stopping.
                        retorno = vlib.EnableInputBuffer(nPorta, pvEnablePort.epInputBufferEnabled)
                        If retorno <> 0 Then
                            MostraStatus(nPorta, retorno, "Erro ao habilitar InputBuffer")
                        End If

                        ' Records to the path in the box, which btnAplicarProtocolo presets to
                        ' gravacao.wav in the application folder.
                        retorno = vlib.RecordFile(nPorta, txtCaminhoGravacao.Text, "")
                        If retorno <> 0 Then
                            MostraStatus(nPorta, retorno, "Erro ao gravar arquivo")
                        Else
                            MostraStatus(nPorta, "Iniciou gravação com sucesso")
                        End If
                    End If
                Else
                    ' An OK-only MsgBox always returns Ok, so focus moves to the empty field.
                    If (MsgBox("Insira o formato do arquivo", vbExclamation, "Atenção, preencha corretamente os campos")) = MsgBoxResult.Ok Then
                        cbFormatoDeAudio.Focus()
                    Else

                    End If
                End If
            Else
                If (MsgBox("Insira o caminho do arquivo", vbExclamation, "Atenção, preencha corretamente os campos")) = MsgBoxResult.Ok Then
                    txtCaminhoGravacao.Focus()
                Else

                End If
            End If
        Else
            If (MsgBox("Insira o canal que deseja gravar", vbExclamation, "Atenção, preencha corretamente os campos")) = MsgBoxResult.Ok Then
                txtCanal.Focus()
            Else

            End If
        End If
    End Sub

    ''' <summary>
    ''' Acts only when vlib.IsRecording reports a recording on the port; otherwise nothing is done
    ''' or logged. The input buffer is disabled even if StopRecordFile returns an error.
    ''' </summary>
    Private Sub btnPararGravacao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPararGravacao.Click
        Dim nPorta As Short
        Dim retorno As Short
        Dim nCanal As Short
        If Short.TryParse(txtCanal.Text, nCanal) Then
            nPorta = vlib.GetSpanAbsolute(CShort(nPlacaCorrente), CShort(nSpanCorrente), nCanal)
            If nPorta <> 0 Then
                If vlib.IsRecording(nPorta) Then
                    retorno = vlib.StopRecordFile(nPorta)
                    If retorno <> 0 Then
                        MostraStatus(nPorta, retorno, "Erro ao parar gravação")
                    Else
                        MostraStatus(nPorta, "Parou a gravação com sucesso ")
                    End If

                    retorno = vlib.DisableInputBuffer(nPorta)
                    If retorno <> 0 Then
                        MostraStatus(nPorta, retorno, "Erro ao desabilitar InputBuffer")
                    End If
                End If
            End If
        Else
            If (MsgBox("Insira o canal que deseja parar de gravar", vbExclamation, "Atenção, preencha corretamente os campos")) = MsgBoxResult.Ok Then
                txtCanal.Focus()
            Else

            End If
        End If
    End Sub

    ''' <summary>
    ''' Picks up the channel's port, and PickUp gets 100 as its second argument, as every PickUp in
    ''' this form does. A zero port, unlike in most buttons, is reported to the user with a prompt.
    ''' </summary>
    Private Sub btnAtender_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAtender.Click
        Dim nPorta As Short
        Dim retorno As Short = 0
        Dim nCanal As Short
        If Short.TryParse(txtCanal.Text, nCanal) Then
            nPorta = vlib.GetSpanAbsolute(CShort(nPlacaCorrente), CShort(nSpanCorrente), nCanal)
            If nPorta <> 0 Then
                retorno = vlib.PickUp(nPorta, 100)

                If retorno <> 0 Then
                    ' Return code 1116 gets a dedicated port-in-use message instead of the generic
                    ' error line with its code.
                    If (retorno = 1116) Then
                        MostraStatus(nPorta, "Esta porta já está sendo usada por outro recurso")
                    Else
                        MostraStatus(nPorta, retorno, "Erro ao atender")
                    End If
                Else
                    MostraStatus(nPorta, "Atendeu a porta com sucesso")
                End If
            Else
                If (MsgBox("Porta inválida", vbExclamation, "Atenção, preencha corretamente os campos")) = MsgBoxResult.Ok Then
                    txtCanal.Focus()
                Else

                End If
            End If
        Else
            If (MsgBox("Insira o canal que deseja atender", vbExclamation, "Atenção, preencha corretamente os campos")) = MsgBoxResult.Ok Then
                txtCanal.Focus()
            Else

            End If
        End If
    End Sub

    ''' <summary>
    ''' Both branches make the same HangUp call, and only the success text differs. R2 reports the
    ''' port as hung up. ISDN reports it as in progress, and vlib_OnE1StateChange logs the
    ''' completion later when state 4138 arrives.
    ''' </summary>
    Private Sub btnDesligar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDesligar.Click
        Dim nPorta As Short
        Dim retorno As Short
        Dim nCanal As Short
        If Short.TryParse(txtCanal.Text, nCanal) Then
            nPorta = vlib.GetSpanAbsolute(CShort(nPlacaCorrente), CShort(nSpanCorrente), nCanal)
            If nPorta <> 0 Then
                If (bProtocoloR2) Then
                    retorno = vlib.HangUp(nPorta)
                    If retorno <> 0 Then
                        MostraStatus(nPorta, retorno, "Erro ao desligar")
                    Else
                        MostraStatus(nPorta, "Desligou a porta com sucesso")
                    End If
                Else
                    retorno = vlib.HangUp(nPorta)
                    If retorno <> 0 Then
                        MostraStatus(nPorta, retorno, "Erro ao desligar")
                    Else
                        MostraStatus(nPorta, "Desligando a porta.. aguarde")
                    End If
                End If



            Else
                ' Shown for a zero port. An unparseable channel falls into the empty Else and the
                ' click does nothing.
                If (MsgBox("Insira o canal que deseja desligar", vbExclamation, "Atenção, preencha corretamente os campos")) = MsgBoxResult.Ok Then
                    txtCanal.Focus()
                Else

                End If
            End If
        Else

        End If
    End Sub

    ''' <summary>
    ''' Needs a parseable channel and a number. Under ISDN it first sends the message text, port ID
    ''' and name, each only when its box holds non-blank text, then dials. Failures in these setup
    ''' steps are logged but never stop the dial.
    ''' </summary>
    Private Sub btnDiscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiscar.Click
        Dim nPorta As Short
        Dim retorno As Short
        Dim nCanal As Short
        If Short.TryParse(txtCanal.Text, nCanal) Then
            If txtNumero.Text <> "" Then
                nPorta = vlib.GetSpanAbsolute(CShort(nPlacaCorrente), CShort(nSpanCorrente), nCanal)
                If nPorta <> 0 Then
                    If Not bProtocoloR2 Then
                        If txtMensagem.Text.Trim <> "" Then
                            ' SetText is given the board number, while SetPortID and SetNameID
                            ' below take the resolved port.
                            retorno = vlib.SetText(CShort(nPlacaCorrente), txtMensagem.Text)
                            If (retorno <> 0) Then
                                MostraStatus(nPorta, retorno, "Erro ao enviar mensagem de texto - ")
                            Else
                                MostraStatus(nPorta, "Enviou mensagem com sucesso")
                            End If

                        End If

                        If txtIdentificacao.Text.Trim <> "" Then
                            retorno = vlib.SetPortID(nPorta, txtIdentificacao.Text)
                            If retorno <> 0 Then
                                MostraStatus(nPorta, retorno, "Erro ao setar o PortID ")
                            End If
                        End If

                        If txtNome.Text.Trim <> "" Then
                            retorno = vlib.SetNameID(nPorta, txtNome.Text)
                            If retorno <> 0 Then
                                MostraStatus(nPorta, retorno, "Erro ao setar o NameID ")
                            End If
                        End If

                    End If


                    If (Not bProtocoloR2) Then
                        ' The arguments 100 and 1 are the same in all three Dial calls in this
                        ' method.
                        retorno = vlib.Dial(nPorta, txtNumero.Text, 100, 1)
                        If retorno <> 0 Then
                            ' On 1117 the port is picked up and the dial is retried once; each
                            ' step is logged with its own code.
                            If (retorno = 1117) Then

                                retorno = vlib.PickUp(nPorta, 100)
                                ' Both retry steps log through MostraStatus with the code whatever
                                ' it is, so a return of 0 is logged here as well.
                                MostraStatus(nPorta, retorno, "Atendeu ")

                                retorno = vlib.Dial(nPorta, txtNumero.Text, 100, 1)
                                MostraStatus(nPorta, retorno, "Discou  ")
                            Else
                                MostraStatus(nPorta, retorno, "Erro ao discar")
                            End If
                        Else
                            MostraStatus(nPorta, "Discou com sucesso")
                        End If
                    Else
                        ' Under R2 no text or identification is sent, and a failed Dial is only
                        ' logged, with no retry.
                        retorno = vlib.Dial(nPorta, txtNumero.Text, 100, 1)
                        If retorno <> 0 Then
                            MostraStatus(nPorta, retorno, "Erro ao discar")
                        Else
                            MostraStatus(nPorta, "Discou com sucesso")
                        End If
                    End If


                Else
                    ' Reached on a zero port. An unparseable channel reaches the empty outer Else
                    ' and is ignored.
                    If (MsgBox("Insira o canal pelo qual deseja discar", vbExclamation, "Atenção, preencha corretamente os campos")) = MsgBoxResult.Ok Then
                        txtCanal.Focus()
                    Else

                    End If
                End If
            Else
                If (MsgBox("Insira o número a ser discado", vbExclamation, "Atenção, preencha corretamente os campos")) = MsgBoxResult.Ok Then
                    txtNumero.Focus()
                Else

                End If
            End If
        Else

        End If
    End Sub

    ''' <summary>
    ''' Both events recompute the span from the selected index, so index 0 gives span 1. No
    ''' selection (-1) gives 0, which later goes to GetSpanAbsolute as is.
    ''' </summary>
    Private Sub cbSpan_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSpan.TextChanged, cbSpan.SelectedIndexChanged
        nSpanCorrente = (cbSpan.SelectedIndex + 1)
        AtualizaAlarme()


    End Sub

    ''' <summary>
    ''' Board changes refresh in order: the alarm display, then the span list, then the card info
    ''' text from sInfo at the new board number. For example, index 1 reads sInfo(2), so sInfo must
    ''' have an entry for every board position the combo offers.
    ''' </summary>
    Private Sub cbPlaca_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbPlaca.TextChanged, cbPlaca.SelectedIndexChanged
        nPlacaCorrente = (cbPlaca.SelectedIndex + 1)
        AtualizaAlarme()

        AtualizaSpans()


        memCardInfo.Clear()
        memCardInfo.Text = sInfo(nPlacaCorrente)
    End Sub

#End Region

#Region "Reprodução"

    ''' <summary>
    ''' Uses the same validation chain as recording, but on the playback path box. The format combo
    ''' is shared with recording.
    ''' </summary>
    Private Sub btnReproduzir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReproduzir.Click
        Dim nPorta As Short
        Dim retorno As Short
        Dim nCanal As Short
        If Short.TryParse(txtCanal.Text, nCanal) Then
            If txtCaminhoReproducao.Text <> "" Then
                If cbFormatoDeAudio.Text <> "" Then
                    nPorta = vlib.GetSpanAbsolute(CShort(nPlacaCorrente), CShort(nSpanCorrente), nCanal)
                    If nPorta <> 0 Then
                        ' Same format order as for recording. Playback is started even if
                        ' setting the format failed.
                        Select Case cbFormatoDeAudio.SelectedIndex
                            Case 0
                                retorno = vlib.SetPlayFormat(nPorta, pvFileFormat.ffWaveULaw)
                                If retorno <> 0 Then
                                    MostraStatus(nPorta, retorno, "Erro ao setar formato de reprodução WaveULaw")
                                End If
                            Case 1
                                retorno = vlib.SetPlayFormat(nPorta, pvFileFormat.ffWavePCM)
                                If retorno <> 0 Then
                                    MostraStatus(nPorta, retorno, "Erro ao setar formato de reprodução WavePCM")
                                End If
                            Case 2
                                retorno = vlib.SetPlayFormat(nPorta, pvFileFormat.ffGsm610)
                                If retorno <> 0 Then
                                    MostraStatus(nPorta, retorno, "Erro ao setar formato de reprodução GSM")
                                End If
                            Case 3
                                retorno = vlib.SetPlayFormat(nPorta, pvFileFormat.ffWaveALaw)
                                If retorno <> 0 Then
                                    MostraStatus(nPorta, retorno, "Erro ao setar formato de reprodução WaveALaw")
                                End If
                            Case 4
                                retorno = vlib.SetPlayFormat(nPorta, pvFileFormat.ffWave49)
                                If retorno <> 0 Then
                                    MostraStatus(nPorta, retorno, "Erro ao setar formato de reprodução Wave49")
                                End If
                        End Select

                        ' Playback start is reported here. The end arrives later through
                        ' vlib_OnPlayStop, which logs it only for the port on screen.
                        retorno = vlib.PlayFile(nPorta, txtCaminhoReproducao.Text, "", 0)
                        If retorno <> 0 Then
                            MostraStatus(nPorta, retorno, "Erro ao reproduzir arquivo")
                        Else
                            MostraStatus(nPorta, "Iniciou reprodução com sucesso")
                        End If
                    End If
                Else
                    If (MsgBox("Insira o formato do arquivo", vbExclamation, "Atenção, preencha corretamente os campos")) = MsgBoxResult.Ok Then
                        cbFormatoDeAudio.Focus()
                    Else

                    End If
                End If
            Else
                If (MsgBox("Insira o caminho da mensagem", vbExclamation, "Atenção, preencha corretamente os campos")) = MsgBoxResult.Ok Then
                    txtCaminhoReproducao.Focus()
                Else

                End If
            End If
        Else
            If (MsgBox("Insira o canal pelo qual deseja reproduzir a mensagem", vbExclamation, "Atenção, preencha corretamente os campos")) = MsgBoxResult.Ok Then
                txtCanal.Focus()
            Else

            End If
        End If
    End Sub

    ''' <summary>
    ''' Stops only while vlib.IsPlaying is true. Unlike recording, no input buffer is disabled
    ''' afterwards.
    ''' </summary>
    Private Sub btnPararReproducao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPararReproducao.Click
        Dim nPorta As Short
        Dim retorno As Short
        Dim nCanal As Short
        If Short.TryParse(txtCanal.Text, nCanal) Then
            nPorta = vlib.GetSpanAbsolute(CShort(nPlacaCorrente), CShort(nSpanCorrente), nCanal)
            If nPorta <> 0 Then
                If vlib.IsPlaying(nPorta) Then
                    retorno = vlib.StopPlayFile(nPorta)
                    If retorno <> 0 Then
                        MostraStatus(nPorta, retorno, "Erro ao parar reprodução")
                    Else
                        MostraStatus(nPorta, "Parou a reprodução com sucesso")
                    End If
                End If
            End If
        Else
            If (MsgBox("Insira o canal que deseja parar de reproduzir", vbExclamation, "Atenção, preencha corretamente os campos")) = MsgBoxResult.Ok Then
                txtCanal.Focus()
            Else

            End If
        End If
    End Sub

#End Region

#Region "Eventos"

    ''' <summary>
    ''' Maps each listed state code to a fixed log line, and codes not listed are ignored. Only 4138
    ''' and 4109 behave differently by protocol.
    ''' </summary>
    Private Sub vlib_OnE1StateChange(ByVal sender As Object, ByVal e As _DvoicerlibEvents_OnE1StateChangeEvent) Handles vlib.OnE1StateChange
        Select Case e.state
            Case 4138
                If (Not bProtocoloR2) Then
                    MostraStatus(e.port, "(OnE1StateChange) - Desligou a porta ")
                ElseIf (bProtocoloR2) Then
                    MostraStatus(e.port, "(OnE1StateChange) - Livre")
                End If

            Case 4107
                MostraStatus(e.port, "(OnE1StateChange) - Ocupação")

            ' Under ISDN with manual signalling, two ISDN commands are sent and then the port is
            ' picked up, in that order. Each command failure is logged. Under R2, the number from
            ' GetE1Number is logged. In automatic mode nothing is done here, because
            ' vlib_OnRingDetected answers instead.
            Case 4109

                If (Not bProtocoloR2) Then
                    If rbSinalizacaoManual.Checked = True Then
                        Dim ret As Short
                        ret = vlib.SendISDNCommand(e.port, 4144)
                        If (ret <> 0) Then
                            MostraStatus(e.port, ret, "(OnE1StateChange) - Envio de comando ISDN ")
                        End If
                        ret = vlib.SendISDNCommand(e.port, 4125)

                        If (ret <> 0) Then
                            MostraStatus(e.port, ret, "(OnE1StateChange) - Envio de comando ISDN ")
                        End If
                        ret = vlib.PickUp(e.port, 100)

                        ' The PickUp result is logged whatever it is, including 0.
                        MostraStatus(e.port, ret, "(OnE1StateChange) - Atendeu a porta ")
                    End If
                ElseIf (bProtocoloR2) Then
                    MostraStatus(e.port, "(OnE1StateChange) - Número recebido ->  " & vlib.GetE1Number(e.port).ToString)
                End If

            Case 4115
                MostraStatus(e.port, "(OnE1StateChange) - Congestionamento")

            Case 4116
                MostraStatus(e.port, "(OnE1StateChange) - Fim da Chamada")

            Case 4117
                MostraStatus(e.port, "(OnE1StateChange) - Não completada")

            Case 4119
                MostraStatus(e.port, "(OnE1StateChange) - Categoria")

            Case 4113
                MostraStatus(e.port, "(OnE1StateChange) - Não disponível")

        End Select
    End Sub

    ''' <summary>
    ''' alarmData 1 and 0 each log a message naming the board and span, and any other value logs
    ''' nothing. The board number is passed in the port position of MostraStatus.
    ''' </summary>
    Private Sub vlib_OnErrorNodeConfig(ByVal sender As Object, ByVal e As _DvoicerlibEvents_OnErrorNodeConfigEvent) Handles vlib.OnErrorNodeConfig
        If (e.alarmData = 1) Then
            MostraStatus(e.card, "(OnErrorNodeConfig) - Tipo de ambiente local e remoto configurados como CPE - Placa: " & e.card & " Span " & e.span)
        ElseIf (e.alarmData = 0) Then
            MostraStatus(e.card, "(OnErrorNodeConfig) - Tipo de ambiente local e remoto configurados como NET - Placa: " & e.card & " Span " & e.span)
        End If
    End Sub

    ''' <summary>
    ''' Caller names are logged only under ISDN, and R2 ignores the event.
    ''' </summary>
    Private Sub vlib_OnNameID(ByVal sender As Object, ByVal e As _DvoicerlibEvents_OnNameIDEvent) Handles vlib.OnNameID
        If (Not bProtocoloR2) Then
            MostraStatus(e.port, "(OnNameID) - " & e.name)
        End If
    End Sub

    Private Sub vlib_OnPlayStop(ByVal sender As Object, ByVal e As _DvoicerlibEvents_OnPlayStopEvent) Handles vlib.OnPlayStop
        Dim nPortaTela As Integer
        Dim nCanal As Short
        ' The absolute port is rebuilt from the channel box as channel + 30 × (span − 1), so span
        ' 2, channel 5 gives 35. Only a stop event for the port on screen is logged, and stop
        ' events from other ports, or with no channel in the box, are dropped.
        If Short.TryParse(txtCanal.Text, nCanal) Then
            ' Uses GetAbsolutePortNumber with the span folded into the channel, whereas the
            ' buttons call GetSpanAbsolute with span and channel separate.
            nPortaTela = vlib.GetAbsolutePortNumber(CShort(nPlacaCorrente), CShort(nCanal + (30 * (nSpanCorrente - 1))))
        End If
        If e.port = nPortaTela Then
            MostraStatus(e.port, "(OnPlayStop) - Finalizou a reprodução do arquivo")
        End If
    End Sub

    ''' <summary>
    ''' Logged for every port, unlike playback stop, which is filtered to the port on screen.
    ''' </summary>
    Private Sub vlib_OnRecording(ByVal sender As Object, ByVal e As _DvoicerlibEvents_OnRecordingEvent) Handles vlib.OnRecording
        MostraStatus(e.port, "(OnRecording) - Gravando...")
    End Sub

    ''' <summary>
    ''' A ring is always logged. Only under ISDN with automatic signalling is the port picked up at
    ''' once, with the result logged, including 0.
    ''' </summary>
    Private Sub vlib_OnRingDetected(ByVal sender As Object, ByVal e As _DvoicerlibEvents_OnRingDetectedEvent) Handles vlib.OnRingDetected
        Dim ret As Short = 0
        If (bProtocoloR2) Then
            MostraStatus(e.port, "(OnRingDetected) - Ring...")
        Else
            MostraStatus(e.port, "(OnRingDetected) - Ring...")
            If rbSinalizacaoAuto.Checked = True Then
                ret = vlib.PickUp(e.port, 100)
                MostraStatus(e.port, ret, "(OnRingDetected) - Atendeu a porta ")
            Else
            End If
        End If


    End Sub

    ''' <summary>
    ''' Calls GetAlarmStatus for each board from 1 to nQtdePlacas, ignoring the return values, then
    ''' clears the label. The timer disables itself, so it acts once each time it is enabled.
    ''' </summary>
    Private Sub TmrLabel_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TmrLabel.Tick
        For i As Short = 1 To nQtdePlacas
            vlib.GetAlarmStatus(i)
        Next
        lblAplicarConf.Text = ("Configurações aplicadas com sucesso!")
        lblAplicarConf.Text = ("")
        TmrLabel.Enabled = False
    End Sub

#End Region

#Region "Limpar Log"

    ''' <summary>
    ''' Clears only the status log. The alarm counters are reset separately by btnLimpaAlarmes.
    ''' </summary>
    Private Sub btnLimpaLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLimpaLog.Click
        memStatus.Clear()
    End Sub

#End Region

#Region "Monitoração de sinalização R2"

    Private Sub btnMonitorarSinalizacaoR2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMonitorarSinalizacaoR2.Click
        ' Only on Yes is Project1.exe started from the application folder.
        If (MsgBox("A porta 623 UDP está liberada em seu firewall?", vbYesNo, "Liberação da porta UDP 623") = MsgBoxResult.Yes) Then
            Process.Start(AppDomain.CurrentDomain.BaseDirectory & "Project1.exe")
        Else
            MsgBox("Por favor, libere a porta 623 UDP em seu firewall")
        End If

    End Sub

#End Region

#Region "Timer Inicialização"

    ''' <summary>
    ''' Disables itself first, so it runs once after btnAplicarProtocolo enables it. Only a return
    ''' of 1 from InicializaPlacas fills the spans and clears the "Aguarde..." text; any other value
    ''' leaves that text in place.
    ''' </summary>
    Private Sub tmrInicializacao_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrInicializacao.Tick

        tmrInicializacao.Enabled = False
        Dim iRet As Short
        iRet = InicializaPlacas()


        If iRet = 1 Then
            AtualizaSpans()
            lblRetornoVoicerlib.Text = ""
        End If

    End Sub

#End Region

#Region "Eventos"

    ''' <summary>
    ''' Reads the received text through a 100-byte unmanaged buffer and converts it as an ANSI
    ''' string up to the first null. On success it logs the text between two separator lines; on
    ''' failure it logs the code.
    ''' </summary>
    Private Sub vlib_OnText(ByVal sender As Object, ByVal e As _DvoicerlibEvents_OnTextEvent) Handles vlib.OnText
        Dim iRet As Short
        Dim pBuffer As IntPtr
        pBuffer = Runtime.InteropServices.Marshal.AllocHGlobal(100) 'aloca espaço no buffer
        iRet = vlib.GetText(e.port, pBuffer)

        Dim sTexto As String = Runtime.InteropServices.Marshal.PtrToStringAnsi(pBuffer)

        If iRet <> 0 Then
            MostraStatus(e.port, iRet, "(OnText) - Erro ao obter o texto ")
        Else
            MostraStatus(e.port, "*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*")
            MostraStatus(e.port, sTexto)
            MostraStatus(e.port, "*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*")
        End If
        ' Freed on both paths. PtrToStringAnsi has already produced a managed copy, so sTexto does
        ' not depend on the buffer afterwards.
        Runtime.InteropServices.Marshal.FreeHGlobal(pBuffer)
    End Sub
#End Region

    ''' <summary>
    ''' Sets bProtocoloR2 from the radio buttons and appends the protocol name to the window title.
    ''' It presets the recording path, hides the protocol group and shows "Aguarde...". It then
    ''' enables tmrInicializacao, whose first tick initializes the boards, so initialization always
    ''' follows the protocol choice.
    ''' </summary>
    Private Sub btnAplicarProtocolo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAplicarProtocolo.Click
        If (rbR2.Checked = True) Then
            bProtocoloR2 = True
            Me.Text = Me.Text & " / Protocolo R2D MFC /"
        Else
            bProtocoloR2 = False
            Me.Text = Me.Text & " / Protocolo ISDN PRI /"
        End If
        txtCaminhoGravacao.Text = AppDomain.CurrentDomain.BaseDirectory & "gravacao.wav"
        tmrInicializacao.Enabled = True
        gpbProtocolo.Visible = False
        lblRetornoVoicerlib.Text = "Aguarde..."


    End Sub

    ''' <summary>
    ''' Refreshes the span list of the configuration screen when its own board combo changes. This
    ''' is separate from cbPlaca and the current board.
    ''' </summary>
    Private Sub cbPlaca2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbPlaca2.TextChanged, cbPlaca2.SelectedIndexChanged
        AtualizaSpansTelaConfig()

    End Sub


    ''' <summary>
    ''' Resets the alarm counters in rcStructAlarm for the board and span selected in the main
    ''' combos (index plus 1), zeroing the matching labels. The LINKDOWN counter and label are reset
    ''' only under ISDN.
    ''' </summary>
    Private Sub btnLimpaAlarmes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLimpaAlarmes.Click
        Dim nPlaca As Short = (cbPlaca.SelectedIndex + 1)
        Dim nSpan As Short = (cbSpan.SelectedIndex + 1)

        rcStructAlarm(nPlaca, nSpan).ALARM_RAIS_state_cnt = 0
        lblALARM_RAIS_cnt.Text = "0"
        rcStructAlarm(nPlaca, nSpan).ALARM_AISS_state_cnt = 0
        lblALARM_AISS_cnt.Text = "0"
        rcStructAlarm(nPlaca, nSpan).ALARM_AIS16S_state_cnt = 0
        lblALARM_AIS16S_cnt.Text = "0"
        rcStructAlarm(nPlaca, nSpan).ALARM_LOSS_state_cnt = 0
        lblALARM_CRC4SYNC_cnt.Text = "0"
        rcStructAlarm(nPlaca, nSpan).ALARM_CRC4_state_cnt = 0
        lblALARM_MFSYNC_cnt.Text = "0"
        rcStructAlarm(nPlaca, nSpan).ALARM_MFSYNC_state_cnt = 0
        lblALARM_MFSYNC_cnt.Text = "0"
        rcStructAlarm(nPlaca, nSpan).ALARM_SYNC_state_cnt = 0
        lblALARM_SYNC_cnt.Text = "0"
        rcStructAlarm(nPlaca, nSpan).ALARM_RSLIP_state_cnt = 0
        lblALARM_RSLIP_cnt.Text = "0"
        rcStructAlarm(nPlaca, nSpan).ALARM_LOSS_state_cnt = 0
        lblALARM_LOSS_cnt.Text = "0"
        If (Not bProtocoloR2) Then
            rcStructAlarm(nPlaca, nSpan).ALARM_LINKDOWN_state_cnt = 0
            lblALARM_LINKDOWN_cnt.Text = "0"
        End If

    End Sub


    ''' <summary>
    ''' While chkDebugErro is checked, each tick sends SendR2Command to a random port from 1 to 29,
    ''' because the upper bound of Random.Next is exclusive. The random command value is masked with
    ''' And 13 before sending, and the return value is ignored.
    ''' </summary>
    Private Sub tmrDebug_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrDebug.Tick
        Dim objRandomPorta As System.Random = New System.Random()
        Dim objRandomComando As System.Random = New System.Random()
        Dim iRandPorta As Integer
        Dim iRandComando As Integer
        If chkDebugErro.Checked = True Then
            iRandPorta = objRandomPorta.Next(1, 30)
            iRandComando = objRandomComando.Next(1, 1000)
            vlib.SendR2Command(CShort(iRandPorta), iRandComando And 13)
        End If

    End Sub

    ''' <summary>
    ''' Only an OK from the dialog replaces the playback path; cancelling leaves the box unchanged.
    ''' </summary>
    Private Sub btnProcuraArqReprod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProcuraArqReprod.Click
        If OpenFileDialogArquivoAudio.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtCaminhoReproducao.Text = OpenFileDialogArquivoAudio.FileName
        End If
    End Sub

End Class
