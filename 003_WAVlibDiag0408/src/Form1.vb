' Drives a VoicerLib telephony control (vlib) from one Windows form that exercises a board's
' channels: starting and stopping the driver, answering, dialing, flashing, collecting digits,
' playing and recording audio files, speaking values and monitoring audio. Startup works out the
' channel range nCanalInicial..nCanalFinal and the current port nPortaEmUso, which the command
' buttons and per-channel loops read afterwards. Two helpers switch the controls between the
' stopped and running layouts. Each library call returns a code that is tested against zero and
' logged through MostraStatus, while results that finish later arrive as vlib events handled near
' the end. Calls that return text write into a 300-byte unmanaged buffer that is freed once the
' string has been copied out.
Imports System.Runtime.InteropServices

Partial Public Class Form1

    ''' <summary>
    ''' Port that single-port commands act on (answer, hang up, dial, play, record, formats, twist).
    ''' It is set to nCanalInicial at startup and changed only by the txtCanal handler, which clamps
    ''' it to the spinner range.
    ''' </summary>
    Public nPortaEmUso As Int16
    ''' <summary>
    ''' Range of channels found on VB0408 PCI/PCIe cards at startup. The per-channel setup, the
    ''' pulse and silence handlers and the shutdown loop all walk nCanalInicial..nCanalFinal
    ''' inclusive.
    ''' </summary>
    Public nCanalInicial, nCanalFinal As Int16
    ''' <summary>
    ''' Ring counter shared by all ports: OnRingDetected adds one for a ring on any port, and only
    ''' btnDesliga sets it back to zero.
    ''' </summary>
    Public nContaRing As Int16

#Region "Extras usado para Habilitar Telas"

    ''' <summary>
    ''' Puts the form into the running-driver layout and loads default values into the inputs.
    ''' Several assignments raise change events whose handlers call the driver, so the caller must
    ''' set nPortaEmUso and the channel range first. btnIniciaDriver does this before calling here.
    ''' </summary>
    Public Function HabilitaTelaStartVoicerLib() As Integer

        ' Once the driver is up, the start button is locked and the stop and command buttons are
        ' unlocked, so start cannot be pressed twice.
        btnIniciaDriver.Enabled = False
        btnFinalizaDriver.Enabled = True
        btnMostraVersao.Enabled = True
        btnAplicar.Enabled = True
        gpbComandosGerais.Enabled = True
        gpbPropriedadesEspeciais.Enabled = True
        gpbComandosDeAudio.Enabled = True
        gpbReproduzir.Enabled = True
        gpbLogDeEventos.Enabled = True
        ' Answer-detection options stay locked until CreateCallProgress succeeds on at least one
        ' channel in btnIniciaDriver.
        gpbDetAtendimento.Enabled = False
        gpbDetPulso.Enabled = True
        txtNumero.Text = ""
        txtTempoFlash.Text = "150"
        rbDTMF.Checked = True
        ' Checking the OFF radio button fires rbOFFDetPulso_CheckedChanged, which calls
        ' DisablePulseDetection on every channel in the range if the button state actually
        ' changes.
        rbOFFDetPulso.Checked = True
        rbONDetecAtend.Checked = True
        txtSensPulso.Text = "5"
        ' btnIniciaDriver converts these text defaults (silence threshold -30, tone frequency 425)
        ' with Convert.ToInt16 right after this method returns. A non-numeric value would make
        ' that conversion throw.
        txtLimiarSilencio.Text = "-30"
        txtFreqTons.Text = "425"
        txtArquivoDeAudio.Text = "c:\teste.wav"
        txtDigitoTerminador.Text = ""
        txtGanhoGravacao.Text = "4"
        txtReproduzir.Text = "1234,56"

        ' The StockSigs folder is placed under whichever Program Files folder exists, the
        ' localized name first and then the English one. If neither exists, the box keeps the text
        ' it already had.
        If System.IO.Directory.Exists("C:\Arquivos de Programas") Then
            txtCaminhoStockSigs.Text = "C:\Arquivos de Programas\VoicerLib4\StockSigs\"
        Else
            If System.IO.Directory.Exists("C:\Program Files") Then
                txtCaminhoStockSigs.Text = "C:\Program Files\VoicerLib4\StockSigs\"
            End If
        End If

        ' Selecting index 0 raises cbFormatoAudio_SelectedIndexChanged when the index changes, and
        ' that handler sets uLaw as both the play and record format on nPortaEmUso.
        cbFormatoAudio.SelectedIndex = 0
        txtArquivoDeAudio.Text = "C:\teste.wav"

        ' btnIniciaDriver passes this file name to CreateCallProgress right after this method, so
        ' an empty box is given a default here first.
        If cbArquivoCP.Text = "" Then
            cbArquivoCP.Text = "cp_default.cfg"
        End If

    End Function

    ''' <summary>
    ''' Puts the form into the stopped-driver layout by clearing inputs and locking every command
    ''' group. It is called on form load and at the start of shutdown. Unchecking chkHabilitaFSK and
    ''' the pulse radio buttons can fire their CheckedChanged handlers, which still reach the driver
    ''' while it is running.
    ''' </summary>
    Public Function DesabilitaTelaShutDown() As Integer

        lblCanalInicial.Text = ""
        lblCanalFinal.Text = ""
        txtCaminhoStockSigs.Text = ""
        txtNumero.Text = ""
        txtArquivoDeAudio.Text = ""
        cbArquivoCP.Text = ""
        cbFormatoAudio.Text = ""
        ' If the box was checked, this change runs chkHabilitaFSK_CheckedChanged, which disables
        ' FSK detection on every port before ShutdownVoicerLib.
        chkHabilitaFSK.Checked = False
        chkMostraEvAudio.Checked = False

        btnIniciaDriver.Enabled = True
        btnFinalizaDriver.Enabled = False
        btnMostraVersao.Enabled = False
        btnAplicar.Enabled = False
        gpbComandosGerais.Enabled = False
        gpbPropriedadesEspeciais.Enabled = False
        gpbComandosDeAudio.Enabled = False
        gpbReproduzir.Enabled = False
        ' The event log group stays enabled so that messages remain readable while the driver is
        ' stopped.
        gpbLogDeEventos.Enabled = True
        gpbDetPulso.Enabled = False
        rbDTMF.Checked = False
        rbMFC.Checked = False
        rbOFFDetecAtend.Checked = False
        ' rbOFFDetPulso_CheckedChanged does not test Checked, so unchecking this button also runs
        ' DisablePulseDetection over the channel range while DriverEnabled is still true.
        rbOFFDetPulso.Checked = False
        rbONDetecAtend.Checked = False
        rbONDetPulso.Checked = False

    End Function

    ''' <summary>
    ''' Re-arms line supervision on one port by disabling call progress and then enabling it with
    ''' cpTypeAll. Both steps are logged. The return value is the EnableCallProgress code, so a
    ''' failed disable alone still returns 0. It is called after answering, after dialing ends and
    ''' after an answer is detected.
    ''' </summary>
    Public Function HabilitaSupervisaoGlobal(ByVal nPorta As Integer, ByVal nTipoSupervisao As Integer) As Short

        Dim nRet As Short

        ' Disabling first gives a known state before EnableCallProgress, because supervision may
        ' already be running on the port.
        nRet = vlib.DisableCallProgress(nPorta)
        If nRet <> 0 Then
            MostraStatus(nPorta, "Erro ao desabilitar supervisão de linha." & "nRet " & nRet.ToString)
        End If

        nRet = vlib.EnableCallProgress(nPorta, pvTipoCP.cpTypeAll)
        If nRet <> 0 Then
            MostraStatus(nPorta, "Erro ao habilitar supervisão de linha ALL." & "nRet " & nRet.ToString)
        Else
            MostraStatus(nPorta, "Supervisão de linha ALL habilitada com sucesso!")
        End If

        Return nRet

    End Function

#End Region

#Region "pgbInfraestrutura"

    ''' <summary>
    ''' Starts the library and sets up every port. It finds the span of VB0408 PCI/PCIe channels and
    ''' applies call progress, DTMF-only detection and the silence threshold to that span. It then
    ''' adjusts the tone frequency on VB0408 cards, logs each card's info and, if the checkbox is
    ''' set, starts audio monitoring. Everything after StartVoicerLib runs only when it returns 0.
    ''' </summary>
    Private Sub btnIniciaDriver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIniciaDriver.Click

        Dim nRet, nPorta, nCardId, nTotalPlacas, nCanalFinalInt As Short
        Dim szInfo As IntPtr
        szInfo = IntPtr.Zero
        Dim strInfo As String = " "

        ' One 300-byte buffer receives each card's info string in the card loop. It is freed at
        ' the end of the method, whether or not startup succeeded.
        szInfo = Marshal.AllocHGlobal(300)

        'ATENÇÃO O MÉTODO CONFIGPATH PRECISA SER OPERADO ANTES DE INICIAR O DRIVER!!!!!

        If System.IO.Directory.Exists("\Arquivos de Programas") Then
            ' ConfigPath is set before StartVoicerLib, as the warning above requires. If neither
            ' folder test passes, the library keeps whatever path it already had.
            vlib.ConfigPath = "C:\Arquivos de Programas\VoicerLib4"
        Else
            If System.IO.Directory.Exists("\Program Files") Then
                vlib.ConfigPath = "C:\Program Files\VoicerLib4"
            End If
        End If

        nRet = vlib.StartVoicerLib()


        ' This MostraStatus overload takes the return code as a separate argument, so a failed
        ' start is still logged before the nRet test below.
        MostraStatus(0, nRet, "Inicializacao da Voicerlib ")

        nTotalPlacas = 0
        nTotalPlacas = vlib.CardsCount()
        MostraStatus(0, nTotalPlacas.ToString & " placa(s) detectada(s)")

        If nRet = 0 Then

            txtCanal.Maximum = vlib.GetPortsCount.ToString
            nCanalInicial = 1
            nCanalFinal = 0
            nCanalFinalInt = 0

            ' Every port is given IdleSettings and IdleStart, not only the VB0408 ones. The same
            ' pass tracks where the VB0408 ports end.
            For nPorta = 1 To vlib.GetPortsCount
                nCanalFinalInt = nPorta

                nRet = vlib.IdleSettings(nPorta, False, 0, 0, True, True, 0, 5000, 20, "C")
                If nRet <> 0 Then
                    MostraStatus(nPorta, "Erro ao configurar o IdleSettings." & "nRet " & nRet.ToString)
                End If
                nRet = vlib.IdleStart(nPorta)
                If nRet <> 0 Then
                    MostraStatus(nPorta, "Erro ao executar o IdleStart." & "nRet " & nRet.ToString)
                End If

                ' The range end is the port before the first non-VB0408 port. Example: with 12
                ' ports where 1–8 are VB0408, port 9 sets nCanalFinal to 8, and later ports are
                ' skipped because nCanalFinal is no longer 0.
                If vlib.GetPortCardType(nPorta) = pvCardType.cpVB0408PCI Or vlib.GetPortCardType(nPorta) = pvCardType.cpVB0408PCIe Then
                    lblCanalInicial.Text = "Primeiro Canal da Placa VB0408PCI/PCIe = " & nCanalInicial.ToString
                Else
                    If nCanalInicial <> 0 And nCanalFinal = 0 Then
                        nCanalFinal = nCanalFinalInt - 1
                        lblCanalFinal.Text = "Último Canal da Placa VB0408PCI/PCIe = " & nCanalFinal.ToString
                    End If
                End If

            Next nPorta

            ' No non-VB0408 port was met after the first, so the range runs to the last port.
            ' Example: 8 ports, all VB0408, gives nCanalFinal = 8.
            If nCanalFinal = 0 Then
                nCanalFinal = nCanalFinalInt
                lblCanalFinal.Text = "Último Canal da Placa VB0408PCI/PCIe = " & nCanalFinal.ToString
            End If

            txtCanal.Text = nCanalInicial.ToString
            txtCanal.Minimum = nCanalInicial.ToString
            txtCanal.Maximum = nCanalFinal.ToString

            ' nPortaEmUso must hold a valid channel before HabilitaTelaStartVoicerLib, because the
            ' format change that method triggers sends SetPlayFormat and SetRecordFormat to this
            ' port.
            nPortaEmUso = nCanalInicial

            HabilitaTelaStartVoicerLib()

            ' Cria supervisão de linha (CallProgress)
            For nPorta = nCanalInicial To nCanalFinal

                ' Uses the configuration file named in cbArquivoCP, which
                ' HabilitaTelaStartVoicerLib has just defaulted to cp_default.cfg if it was empty.
                nRet = vlib.CreateCallProgress(nPorta, cbArquivoCP.Text)

                If nRet <> 0 Then

                    ' An outdated configuration file is logged as a warning, separate from other
                    ' errors. The answer-detection group is still not enabled for that channel.
                    If nRet = pvErrorCodes.cpDefaultCfgFileOutdated Then
                        MostraStatus(nPorta, "ATENCAO: O arquivo de configuração " & cbArquivoCP.Text & " está desatualizado e pode causar mal funcionamento do callprogress." & " nRet: " & nRet.ToString)
                    Else

                        MostraStatus(nPorta, "Erro ao criar supervisão de linha." & "nRet " & nRet.ToString)

                    End If

                Else

                    MostraStatus(nPorta, "Supervisão de linha 'criada' com sucesso usando " & cbArquivoCP.Text)
                    gpbDetAtendimento.Enabled = True

                End If

                ' MF detection is turned off before DTMF is turned on, which matches the DTMF
                ' radio button selected by default.
                nRet = vlib.SetDetectionType(nPorta, pvTipoDet.detMF, 0)
                If nRet <> 0 Then
                    MostraStatus(nPorta, "Erro ao desabilitar detecção de MF." & "nRet " & nRet.ToString)
                End If
                nRet = vlib.SetDetectionType(nPorta, pvTipoDet.detDTMF, 1)
                If nRet <> 0 Then
                    MostraStatus(nPorta, "Erro ao habilitar detecção de DTMF." & "nRet " & nRet.ToString)
                End If

                ' Reads the text default "-30" that was just loaded. Changing it later goes
                ' through txtLimiarSilencio_Click, which applies the new value to the same channel
                ' range.
                nRet = vlib.SetSilenceThreshold(nPorta, Convert.ToInt16(txtLimiarSilencio.Text))

                If nRet <> 0 Then
                    MostraStatus(nPorta, "Erro ao setar limiar para detecção de atendimento." & "nRet " & nRet.ToString)
                End If

            Next

            ' The card count is fetched again here with GetCardsCount. The earlier count came from
            ' CardsCount and was only logged.
            nTotalPlacas = vlib.GetCardsCount()
            ' Mostra informações das placas presentes no sistema, além de modificar as frequências dos CallProgress
            For nCardId = 1 To nTotalPlacas

                If vlib.GetCardType(nCardId) = pvCardType.cpVB0408PCI Or vlib.GetCardType(nCardId) = pvCardType.cpVB0408PCIe Then

                    ' Only VB0408 cards get the supervision tone frequency taken from txtFreqTons
                    ' (default 425). Info is still logged for every card.
                    nRet = vlib.SetCardDetections(nCardId, pvDet.detSuperv, Convert.ToInt16(txtFreqTons.Text), 0)
                    If nRet <> 0 Then
                        MostraStatus(nCardId, "Erro ao modificar a frequência de supervisão." & "nRet " & nRet.ToString)
                    End If

                End If

                ' GetCardInfo writes an ANSI string into the shared buffer, and PtrToStringAnsi
                ' copies it out before the next card reuses the buffer.
                vlib.GetCardInfo(nCardId, szInfo)
                strInfo = Marshal.PtrToStringAnsi(szInfo)
                MostraStatus(nCardId, "Info:" & strInfo)

            Next

            ' If monitoring was checked before startup, this runs the same
            ' buffer-reset-then-monitor sequence as ckMonitorarAudio_Click, on the channel in
            ' txtCanal (nCanalInicial at this point).
            If ckMonitorarAudio.Checked Then

                nRet = vlib.DisableInputBuffer(Convert.ToInt16(txtCanal.Text))

                ' The "already enabled" code counts as success here as well as for the enable
                ' call, so both results fall through to the success message.
                If nRet <> 0 And nRet <> pvErrorCodes.InputBufferAlreadyEnabled Then
                    MostraStatus(Convert.ToInt16(txtCanal.Text), "Erro ao desabilitar input buffer." & "nRet " & nRet.ToString)
                Else
                    MostraStatus(Convert.ToInt16(txtCanal.Text), "Desabilitou InputBuffer")
                End If

                nRet = vlib.EnableInputBuffer(Convert.ToInt16(txtCanal.Text), pvEnablePort.epInputBufferEnabled)

                If nRet <> 0 And nRet <> pvErrorCodes.InputBufferAlreadyEnabled Then
                    MostraStatus(Convert.ToInt16(txtCanal.Text), "Erro ao habilitar input buffer." & "nRet " & nRet.ToString)
                Else
                    MostraStatus(Convert.ToInt16(txtCanal.Text), "Habilitou input buffer")
                End If

                nRet = vlib.AudioMonitor(Convert.ToInt16(txtCanal.Text), 1)

                If nRet <> 0 Then
                    MostraStatus(Convert.ToInt16(txtCanal.Text), "Erro ao habilitar monitoração do audio." & "nRet " & nRet.ToString)
                End If

            End If

        End If

        Marshal.FreeHGlobal(szInfo)

    End Sub

    ''' <summary>
    ''' Stops the driver. It resets the form first, then walks the channel range. For each channel
    ''' it hangs up, disables the input buffer, disables call progress, aborts idle and destroys
    ''' call progress. Each step is attempted even if an earlier one fails, and ShutdownVoicerLib is
    ''' called at the end in every case.
    ''' </summary>
    Private Sub btnFinalizaDriver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinalizaDriver.Click

        Dim nRet As Short
        Dim nCanal, nCanalMaximo As Short

        ' The form is reset while the driver is still running, so the FSK and pulse CheckedChanged
        ' handlers fired from here can still reach the library.
        DesabilitaTelaShutDown()

        If vlib.DriverEnabled Then

            nCanal = nCanalInicial
            nCanalMaximo = nCanalFinal

            ' The loop runs inclusively, so both range ends are torn down. Example: range 1..8
            ' handles eight channels.
            While nCanal <= nCanalMaximo

                nRet = vlib.HangUp(nCanal)
                If nRet <> 0 Then
                    MostraStatus(nCanal, "Erro ao desligar a porta." & "nRet " & nRet.ToString)
                End If

                nRet = vlib.DisableInputBuffer(nCanal)
                If nRet <> 0 Then
                    MostraStatus(nCanal, "Erro ao desabilitar input buffer." & "nRet " & nRet.ToString)
                Else
                    MostraStatus(nCanal, "Desabilitou o input buffer")
                End If

                nRet = vlib.DisableCallProgress(nCanal)
                If nRet <> 0 Then
                    MostraStatus(nCanal, "Erro ao desabilitar CallProgress." & "nRet " & nRet.ToString)
                End If

                nRet = vlib.IdleAbort(nCanal)
                If nRet <> 0 Then
                    MostraStatus(nCanal, "Erro ao desabilitar o Idle Abort." & "nRet " & nRet.ToString)
                End If

                nRet = vlib.DestroyCallProgress(nCanal)
                If nRet <> 0 Then
                    MostraStatus(nCanal, "Erro ao destruir CallProgress." & "nRet " & nRet.ToString)
                End If

                nCanal = nCanal + 1
            End While
        End If

        ' Runs even when DriverEnabled is false. A failure is shown in a message box rather than
        ' only in the log.
        nRet = vlib.ShutdownVoicerLib()
        If nRet <> 0 Then
            MsgBox("Não foi possível finalizar a VoicerLib." & "nRet " & nRet.ToString)
        Else
            MostraStatus(0, "Voicerlib finalizada com sucesso!")
        End If

    End Sub

    ''' <summary>
    ''' The version of each card is printed in hexadecimal with an H suffix, for example 258
    ''' becomes "102H".
    ''' </summary>
    Private Sub btnMostraVersao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMostraVersao.Click
        ' The loop's upper bound is GetCardsCount, so card ids run from 1.
        Dim nPlaca As Integer
        If vlib.DriverEnabled Then

            For nPlaca = 1 To vlib.GetCardsCount
                MostraStatus(nPlaca, "Placa " & nPlaca.ToString & " Versão Firmware: " & Hex(vlib.GetVersion(nPlaca)) & "H")
            Next

        Else

            MostraStatus(0, "Para saber a versão é necessário inicializar o Driver. ")

        End If

    End Sub

#End Region

#Region "pgbComandosGerais"

    Private Sub btnAtende_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAtende.Click

        Dim nRet As Short

        If (vlib.DriverEnabled) Then

            ' Answers the current port. On success, supervision is re-armed through
            ' HabilitaSupervisaoGlobal so that later call-progress events are reported.
            nRet = vlib.PickUp(nPortaEmUso, pvSinalizacaoAtendimento.satSinalizacaoBR0318)
            If nRet <> 0 Then
                MostraStatus(nPortaEmUso, "Erro ao atender." & "nRet " & nRet.ToString)
            Else

                MostraStatus(nPortaEmUso, "Atendeu com sucesso!")
                HabilitaSupervisaoGlobal(nPortaEmUso, pvTipoSupervisao.supvSupervisaoAtendimento)

            End If
        Else
            MostraStatus(0, "ATENÇÃO: O Driver Não Está Inicializado")
        End If


    End Sub

    Private Sub btnDesliga_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDesliga.Click

        Dim nRet As Short

        If (vlib.DriverEnabled) Then

            ' Hang-up, call-progress disable and the ring-counter reset all run even if the
            ' hang-up fails.
            nRet = vlib.HangUp(nPortaEmUso)
            If nRet <> 0 Then
                MostraStatus(nPortaEmUso, "Erro ao desligar." & "nRet " & nRet.ToString)
            Else
                MostraStatus(nPortaEmUso, "Desligou com sucesso!")
            End If

            nRet = vlib.DisableCallProgress(nPortaEmUso)
            If nRet <> 0 Then
                MostraStatus(nPortaEmUso, "Erro ao desabilitar a supervisão de linha." & "nRet " & nRet.ToString)
            End If

            ' The ring count starts again from the next ring, on any port.
            nContaRing = 0

            vlib.GenerateMF(nPortaEmUso, pvSelectMF.MF, 0)

        Else

            MostraStatus(0, "ATENÇÃO: O Driver Não Está Inicializado")

        End If

    End Sub

    ''' <summary>
    ''' Flash duration comes from txtTempoFlash (default 150). Completion is reported later through
    ''' vlib_OnAfterFlash. There is no DriverEnabled check here, unlike the answer and dial buttons.
    ''' </summary>
    Private Sub btnFlash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFlash.Click

        Dim nRet As Short

        nRet = vlib.Flash(nPortaEmUso, Convert.ToInt16(txtTempoFlash.Text), 0)
        If nRet <> 0 Then
            MostraStatus(nPortaEmUso, "Erro ao executar Flash." & "nRet " & nRet.ToString)
        Else
            MostraStatus(nPortaEmUso, "Flash executado com sucesso!")
        End If

    End Sub

    Private Sub btnGetDigits_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetDigits.Click

        Dim nRet As Short

        ' Leftover digits are cleared first, so the collection started next counts only new
        ' digits.
        vlib.ClearDigits(nPortaEmUso)

        ' Collection runs in the background. This call only reports whether it started. The
        ' outcome arrives in vlib_OnDigitsReceived with a status of max digits, terminator "#",
        ' global timeout or inter-digit timeout.
        nRet = vlib.GetDigits(nPortaEmUso, 5, "#", 15000, 5000)
        If nRet <> 0 Then
            MostraStatus(nPortaEmUso, "Erro no GetDigits." & "nRet " & nRet.ToString)
        Else
            MostraStatus(nPortaEmUso, "Esperando Digitos...")
        End If

    End Sub

    Private Sub btnDiscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiscar.Click

        Dim nRet As Short

        If (vlib.DriverEnabled) Then

            ' Dials txtNumero on the current port in the no-supervision dial mode.
            ' vlib_OnAfterDial then re-arms supervision and may turn on answer detection.
            nRet = vlib.Dial(nPortaEmUso, txtNumero.Text, 0, pvGerenciamentoDiscagem.gdSemSupervisao)
            If nRet <> 0 Then
                MostraStatus(nPortaEmUso, "Erro ao discar." & "nRet " & nRet.ToString)
            Else
                MostraStatus(nPortaEmUso, "Discou com sucesso: " & txtNumero.Text)
            End If

        Else

            MostraStatus(0, "ATENÇÃO: O Driver Não Está Inicializado")

        End If

    End Sub

#End Region

#Region "pgbPropriedades"

    ''' <summary>
    ''' The checkbox state applies to all ports, not just the channel range. Each port is switched
    ''' with Brazilian caller-ID mode. Return codes are not checked.
    ''' </summary>
    Private Sub chkHabilitaFSK_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkHabilitaFSK.CheckedChanged

        Dim nPorta As Short

        If chkHabilitaFSK.Checked = False Then
            For nPorta = 1 To vlib.GetPortsCount
                vlib.EnableFSKDetection(nPorta, pvEnableFSK.FSK_Disabled, pvCallerIdMode.cidBR)
            Next
        Else
            For nPorta = 1 To vlib.GetPortsCount
                vlib.EnableFSKDetection(nPorta, pvEnableFSK.FSK_Enabled, pvCallerIdMode.cidBR)
            Next
        End If

    End Sub

#End Region

#Region "pgbComandosDeAudio"

    Private Sub btnOpenDialogArquivoAudio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenDialogArquivoAudio.Click

        ' The path box changes only when the dialog is confirmed. Cancelling leaves the typed path
        ' as it was.
        If OpenFileDialog.ShowDialog <> DialogResult.OK Then
            Exit Sub
        Else
            txtArquivoDeAudio.Text = OpenFileDialog.FileName
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Plays txtArquivoDeAudio on the current port in the format selected in the combo box. The
    ''' input buffer is turned off first unless audio monitoring needs it. Completion is reported in
    ''' vlib_OnPlayStop. The file name and terminator digits come straight from the text boxes.
    ''' </summary>
    Private Sub btnFalar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFalar.Click
        Dim nRet As Short

        If ckMonitorarAudio.Checked = False Then
            nRet = vlib.DisableInputBuffer(nPortaEmUso)

            If nRet <> 0 Then
                MostraStatus(nPortaEmUso, "Erro ao desabilitar o input buffer." & "nRet " & nRet.ToString)
            Else
                MostraStatus(nPortaEmUso, "Desabilitou o input buffer")
            End If

        End If

        ' Formats are set again here, not only on a combo change, so a channel picked after the
        ' format was chosen still gets it. Indices 2 and 5 share ffGsm610 and differ only in the
        ' GSM mode.
        Select Case cbFormatoAudio.SelectedIndex

            Case 0

                nRet = vlib.SetPlayFormat(nPortaEmUso, pvFileFormat.ffWaveULaw)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de reprodução." & "nRet " & nRet.ToString)
                End If

            Case 1

                nRet = vlib.SetPlayFormat(nPortaEmUso, pvFileFormat.ffWavePCM)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de reprodução." & "nRet " & nRet.ToString)
                End If

            Case 2

                ' The GSM mode is set before SetPlayFormat, so the GSM format uses the default
                ' variant for index 2.
                vlib.SetGSMMode(pvGsmModes.gsm_default)

                nRet = vlib.SetPlayFormat(nPortaEmUso, pvFileFormat.ffGsm610)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de reprodução." & "nRet " & nRet.ToString)
                End If

            Case 3

                nRet = vlib.SetPlayFormat(nPortaEmUso, pvFileFormat.ffWaveALaw)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de reprodução." & "nRet " & nRet.ToString)
                End If

            Case 4

                nRet = vlib.SetPlayFormat(nPortaEmUso, pvFileFormat.ffWave49)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de reproducao." & "nRet " & nRet.ToString)
                End If

            Case 5

                vlib.SetGSMMode(pvGsmModes.gsm_alcatel)

                nRet = vlib.SetPlayFormat(nPortaEmUso, pvFileFormat.ffGsm610)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de reprodução." & "nRet " & nRet.ToString)
                End If

        End Select

        ' Digits typed into txtDigitoTerminador can stop playback. vlib_OnPlayStop then reports
        ' staDigitoRecebido and reads the digit.
        nRet = vlib.PlayFile(nPortaEmUso, txtArquivoDeAudio.Text, txtDigitoTerminador.Text, 0)
        If nRet <> 0 Then
            MostraStatus(nPortaEmUso, "Erro ao inicializar a reprodução." & "nRet " & nRet.ToString)
        Else
            MostraStatus(nPortaEmUso, "Reprodução inicializada com sucesso!")
        End If

    End Sub

    Private Sub btnPararReproducao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPararReproducao.Click
        Dim nRet As Short
        ' StopPlayFile is sent only while the port is playing, so pressing the button when idle
        ' does nothing and logs nothing.
        If vlib.IsPlaying(nPortaEmUso) = True Then
            nRet = vlib.StopPlayFile(nPortaEmUso)
            If nRet <> 0 Then
                MostraStatus(nPortaEmUso, "Erro ao interromper a reprodução." & "nRet " & nRet.ToString)
            Else
                MostraStatus(nPortaEmUso, "Reprodução interrompida com sucesso!")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Starts recording on the current port. The input buffer is turned off while the format and
    ''' gain are set, turned back on, and then RecordFile starts. vlib_OnRecordStop turns the buffer
    ''' off again unless monitoring is checked.
    ''' </summary>
    Private Sub btnGravar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGravar.Click

        Dim nRet As Short

        ' Unlike btnFalar, the buffer is reset here even when monitoring is on. EnableInputBuffer
        ' below brings it back before recording starts.
        nRet = vlib.DisableInputBuffer(nPortaEmUso)
        If nRet <> 0 Then
            MostraStatus(nPortaEmUso, "Erro ao desabilitar o input buffer." & "nRet " & nRet.ToString)
        Else
            MostraStatus(nPortaEmUso, "Desabilitou o input buffer")
        End If

        Select Case cbFormatoAudio.SelectedIndex

            Case 0
                nRet = vlib.SetRecordFormat(nPortaEmUso, pvFileFormat.ffWaveULaw)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de gravação." & "nRet " & nRet.ToString)
                Else
                    MostraStatus(nPortaEmUso, "Setou formato de gravação")
                End If
            Case 1
                nRet = vlib.SetRecordFormat(nPortaEmUso, pvFileFormat.ffWavePCM)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de gravação." & "nRet " & nRet.ToString)
                Else
                    MostraStatus(nPortaEmUso, "Setou formato de gravação")
                End If
            Case 2

                vlib.SetGSMMode(pvGsmModes.gsm_default)

                nRet = vlib.SetRecordFormat(nPortaEmUso, pvFileFormat.ffGsm610)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de gravação." & "nRet " & nRet.ToString)
                Else
                    MostraStatus(nPortaEmUso, "Setou formato de gravação")
                End If
            Case 3
                nRet = vlib.SetRecordFormat(nPortaEmUso, pvFileFormat.ffWaveALaw)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de gravação." & "nRet " & nRet.ToString)
                Else
                    MostraStatus(nPortaEmUso, "Setou formato de gravação")
                End If
            Case 4
                nRet = vlib.SetRecordFormat(nPortaEmUso, pvFileFormat.ffWave49)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de gravação." & "nRet " & nRet.ToString)
                Else
                    MostraStatus(nPortaEmUso, "Setou formato de gravação")
                End If
            Case 5

                vlib.SetGSMMode(pvGsmModes.gsm_alcatel)

                nRet = vlib.SetRecordFormat(nPortaEmUso, pvFileFormat.ffGsm610)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de gravação." & "nRet " & nRet.ToString)
                Else
                    MostraStatus(nPortaEmUso, "Setou formato de gravação")
                End If
        End Select

        ' Gain is taken from the text box at record time. txtGanhoGravacao_Click also sends it
        ' whenever the value changes.
        nRet = vlib.SetRecordGain(nPortaEmUso, Convert.ToInt16(txtGanhoGravacao.Text))
        If nRet <> 0 Then
            MostraStatus(nPortaEmUso, "Erro ao setar ganho de gravação." & "nRet " & nRet.ToString)
        End If

        ' The input buffer is switched on just before RecordFile, and its failure is reported as a
        ' failure to enable recording.
        nRet = vlib.EnableInputBuffer(nPortaEmUso, pvEnablePort.epInputBufferEnabled)
        If nRet <> 0 Then
            MostraStatus(nPortaEmUso, "Erro ao habilitar a gravação." & "nRet " & nRet.ToString)
        Else
            MostraStatus(nPortaEmUso, "Habilitou input buffer")
        End If

        nRet = vlib.RecordFile(nPortaEmUso, txtArquivoDeAudio.Text, txtDigitoTerminador.Text)

        If nRet <> 0 Then
            MostraStatus(nPortaEmUso, "Erro ao inicializar a gravação." & "nRet " & nRet.ToString)
        Else
            MostraStatus(nPortaEmUso, "Gravação inicializada com sucesso!")
        End If


    End Sub

    Private Sub btnPararGravacao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPararGravacao.Click

        Dim nRet As Short

        ' StopRecordFile is sent only while the port is recording. The buffer cleanup happens
        ' later in vlib_OnRecordStop.
        If vlib.IsRecording(nPortaEmUso) Then

            nRet = vlib.StopRecordFile(nPortaEmUso)
            If nRet <> 0 Then
                MostraStatus(nPortaEmUso, "Erro ao finalizar a gravação." & "nRet " & nRet.ToString)
            Else
                MostraStatus(nPortaEmUso, "Gravação finalizada com sucesso!")
            End If

        End If

    End Sub

#End Region

#Region "pgbReproduzir"

    ''' <summary>
    ''' The five speak buttons share one pattern: require a running driver, reject empty
    ''' txtReproduzir before calling the library, and then speak on the current port with "#" as the
    ''' terminating digit.
    ''' </summary>
    Private Sub btnFalaDinheiro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFalaDinheiro.Click

        Dim nRet As Short

        If (vlib.DriverEnabled) Then

            If txtReproduzir.Text <> "" Then

                ' The default text "1234,56" uses a comma decimal separator and is passed to
                ' PlayCurrency unchanged.
                nRet = vlib.PlayCurrency(nPortaEmUso, txtReproduzir.Text, "#", pvSpeechType.spchFalaArquivo)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao executar 'PlayCurrency'." & "nRet " & nRet.ToString)
                End If

            Else
                MostraStatus(nPortaEmUso, "ATENÇÃO: Você não informou nada a ser reproduzido")
            End If

        Else
            MostraStatus(0, "ATENÇÃO: O Driver Não Está Inicializado")
        End If

    End Sub

    Private Sub btnFalaData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFalaData.Click

        Dim nRet As Short

        If (vlib.DriverEnabled) Then

            If txtReproduzir.Text <> "" Then

                ' The "d/m/y" pattern tells PlayDate to read the text as day, month and year in
                ' that order.
                nRet = vlib.PlayDate(nPortaEmUso, txtReproduzir.Text, "d/m/y", "#", pvSpeechType.spchFalaArquivo)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao executar 'PlayDate'." & "nRet " & nRet.ToString)
                End If

            Else
                MostraStatus(nPortaEmUso, "ATENÇÃO: Você não informou nada a ser reproduzido")
            End If

        Else
            MostraStatus(0, "ATENÇÃO: O Driver Não Está Inicializado")
        End If

    End Sub

    Private Sub btnFalaCardinal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFalaCardinal.Click

        Dim nRet As Short

        If (vlib.DriverEnabled) Then

            If txtReproduzir.Text <> "" Then

                nRet = vlib.PlayCardinal(nPortaEmUso, txtReproduzir.Text, "#", 500)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao executar 'PlayCardinal'." & "nRet " & nRet.ToString)
                End If

            Else
                MostraStatus(nPortaEmUso, "ATENÇÃO: Você não informou nada a ser reproduzido")
            End If

        Else
            MostraStatus(0, "ATENÇÃO: O Driver Não Está Inicializado")
        End If

    End Sub


    Private Sub btnFalaHora_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFalaHora.Click

        Dim nRet As Short

        If (vlib.DriverEnabled) Then

            If txtReproduzir.Text <> "" Then

                nRet = vlib.PlayTime(nPortaEmUso, txtReproduzir.Text, "#", pvSpeechType.spchFalaArquivo)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao executar 'PlayTime'." & "nRet " & nRet.ToString)
                End If

            Else

                MostraStatus(nPortaEmUso, "ATENÇÃO: Você não informou nada a ser reproduzido")

            End If

           
        Else

            MostraStatus(0, "ATENÇÃO: O Driver Não Está Inicializado")

        End If

    End Sub

    Private Sub btnFalaNumero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFalaNumero.Click

        Dim nRet As Short

        If (vlib.DriverEnabled) Then

            If txtReproduzir.Text <> "" Then

                nRet = vlib.PlayNumber(nPortaEmUso, txtReproduzir.Text, "#", 500)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao executar 'PlayNumber'." & "nRet " & nRet.ToString)
                End If

            Else
                MostraStatus(nPortaEmUso, "ATENÇÃO: Você não informou nada a ser reproduzido")
            End If

           
        Else
            MostraStatus(0, "ATENÇÃO: O Driver Não Está Inicializado")
        End If

    End Sub

#End Region

#Region "rbONDetPulso_CheckedChanged"

    Private Sub rbONDetPulso_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbONDetPulso.CheckedChanged

        Dim nRet, nPorta As Short

        ' Unchecking ON (OFF chosen, or the reset at shutdown) enables nothing.
        If Not rbONDetPulso.Checked Then Exit Sub

        ' Applies the sensitivity from txtSensPulso to every channel in the range, with no
        ' DriverEnabled check. A non-numeric box makes Convert.ToInt16 throw.
        For nPorta = nCanalInicial To nCanalFinal

            nRet = vlib.EnablePulseDetection(nPorta, Convert.ToInt16(txtSensPulso.Text))

            If nRet <> 0 Then
                MostraStatus(nPorta, "Erro ao habilitar detecção de pulso." & "nRet " & nRet.ToString)
            Else
                MostraStatus(nPorta, "Deteccao de pulso habilitada com sucesso!")
            End If
        Next

    End Sub


#End Region

#Region "rbOFFDetPulso_CheckedChanged"

    ''' <summary>
    ''' Runs on any change to the OFF button, whether it is checked or unchecked, and disables pulse
    ''' detection across the range while the driver is running.
    ''' </summary>
    Private Sub rbOFFDetPulso_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbOFFDetPulso.CheckedChanged

        Dim nRet As Short
        Dim nPorta As Short

        If (vlib.DriverEnabled) Then

            For nPorta = nCanalInicial To nCanalFinal

                nRet = vlib.DisablePulseDetection(nPorta)
                If nRet <> 0 Then
                    MostraStatus(nPorta, "Erro ao desabilitar deteccao de pulso." & "nRet " & nRet.ToString)
                End If

            Next

        End If

    End Sub

#End Region

#Region "GeneralEvents"

    ''' <summary>
    ''' Fires when dialing finishes. Supervision is re-armed on that port, and answer detection is
    ''' switched on when the ON option is selected. vlib_OnAnswerDetected switches it off again
    ''' under the same option.
    ''' </summary>
    Private Sub vlib_OnAfterDial(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnAfterDialEvent) Handles vlib.OnAfterDial

        Dim nRet As Short

        MostraStatus(e.port, "(OnAfterDial) -> Terminou de Discar")
        ' The supervision type passed here does not change what HabilitaSupervisaoGlobal enables.
        ' It always re-enables cpTypeAll.
        HabilitaSupervisaoGlobal(e.port, pvTipoSupervisao.supvSupervisaoProgresso)

        If rbONDetecAtend.Checked Then

            nRet = vlib.EnableAnswerDetection(e.port)
            If nRet <> 0 Then
                MostraStatus(e.port, "(OnAfterDial) -> Erro ao habilitar supervisão de atendimento." & "nRet " & nRet.ToString)
            Else
                MostraStatus(e.port, "(OnAfterDial) -> Supervisão de atendimento habilitada com sucesso!")
            End If

        End If

    End Sub

    Private Sub vlib_OnAfterFlash(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnAfterFlashEvent) Handles vlib.OnAfterFlash

        MostraStatus(e.port, "(OnAfterFlash) -> Terminou de Executar Flash")

    End Sub

    Private Sub vlib_OnBusyDetected(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnBusyDetectedEvent) Handles vlib.OnBusyDetected

        MostraStatus(e.port, "(OnBusyDetected) -> Sinal de Ocupado")

    End Sub

    Private Sub vlib_OnDialToneDetected(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnDialToneDetectedEvent) Handles vlib.OnDialToneDetected

        MostraStatus(e.port, "(OnDialToneDetected) -> Pronto para Discar")

    End Sub

    ''' <summary>
    ''' Audio events can be frequent, so they are logged only when chkMostraEvAudio is checked. The
    ''' signal code is shown in hexadecimal, for example 26 as "1A".
    ''' </summary>
    Private Sub vlib_OnAudioSignalDetected(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnAudioSignalDetectedEvent) Handles vlib.OnAudioSignalDetected

        If chkMostraEvAudio.Checked = True Then
            MostraStatus(e.port, "(OnAudioSignalDetected) -> Audio - " & Hex(e.signalCode))
        End If

    End Sub

    Private Sub vlib_OnCalling(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnCallingEvent) Handles vlib.OnCalling

        MostraStatus(e.port, "(OnCalling) -> Chamando")

    End Sub

    ''' <summary>
    ''' Reads the caller's name and number from the library into one 300-byte buffer. Each string is
    ''' copied out with PtrToStringAnsi before the next call overwrites the buffer, and the log line
    ''' also includes the number carried in the event.
    ''' </summary>
    Private Sub vlib_OnCallerID(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnCallerIDEvent) Handles vlib.OnCallerID

        Dim szBuffer As IntPtr

        Dim nRet As Short
        Dim strName As String
        Dim strId As String

        szBuffer = Marshal.AllocHGlobal(300)

        ' The return codes of GetNameID and GetCallerID are not tested, so whatever text is in the
        ' buffer is logged.
        nRet = vlib.GetNameID(e.port, szBuffer)
        strName = Marshal.PtrToStringAnsi(szBuffer)

        nRet = vlib.GetCallerID(e.port, szBuffer)
        strId = Marshal.PtrToStringAnsi(szBuffer)

        Marshal.FreeHGlobal(szBuffer)

        MostraStatus(e.port, "(OnCallerID) -> CallerID: " & e.number & " - Nome:" & strName & "- Numero:" & strId)

    End Sub


    Private Sub vlib_OnDigitDetected(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnDigitDetectedEvent) Handles vlib.OnDigitDetected

        ' The digit arrives as a character code and Chr turns it into text, for example 35 becomes
        ' "#".
        MostraStatus(e.port, "(OnDigitDetected) -> Recebeu Digito " & Chr(e.digit))

    End Sub

    Private Sub vlib_OnErrorDetected(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnErrorDetectedEvent) Handles vlib.OnErrorDetected

        ' Errors are reported per card, so the card id goes in the port argument of the overload
        ' that takes an error code.
        MostraStatus(e.card, e.errorCode, "(OnErrorDetected) -> Erro código: ")

    End Sub

    Private Sub vlib_OnFaxDetected(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnFaxDetectedEvent) Handles vlib.OnFaxDetected

        MostraStatus(e.port, "(OnFaxDetected) -> Detectou Fax")

    End Sub

    Private Sub vlib_OnLineOff(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnLineOffEvent) Handles vlib.OnLineOff

        MostraStatus(e.port, "(OnLineOff) -> Desligou o Fone (Aparelho)")


    End Sub

    ''' <summary>
    ''' Runs when a collection started by btnGetDigits ends. It reads the collected digits, logs
    ''' them with the reason collection stopped, and clears the port's digits so the next collection
    ''' starts empty.
    ''' </summary>
    Private Sub vlib_OnDigitsReceived(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnDigitsReceivedEvent) Handles vlib.OnDigitsReceived

        Dim szDigits As IntPtr
        Dim strDigits As String
        Dim nRet As Short
        szDigits = IntPtr.Zero
        szDigits = Marshal.AllocHGlobal(300)
        nRet = vlib.ReadDigits(e.port, szDigits)
        strDigits = Marshal.PtrToStringAnsi(szDigits)
        Marshal.FreeHGlobal(szDigits)

        ' A status outside these four is not logged, but the digits are still read and cleared
        ' below.
        If e.status = pvGerenciamentoDigitos.gdMaxDigitos Then
            MostraStatus(e.port, "(OnDigitsReceived) -> Alcançou máximo de digitos: " & strDigits)
        ElseIf e.status = pvGerenciamentoDigitos.gdDigitoFinalizador Then
            MostraStatus(e.port, "(OnDigitsReceived) -> Recebeu digito finalizador: " & strDigits)
        ElseIf e.status = pvGerenciamentoDigitos.gdTimeoutGlobal Then
            MostraStatus(e.port, "(OnDigitsReceived) -> Timeout global " & strDigits)
        ElseIf e.status = pvGerenciamentoDigitos.gdTimeoutInterDigito Then
            MostraStatus(e.port, "(OnDigitsReceived) -> Timeout interdigito: " & strDigits)
        End If

        vlib.ClearDigits(e.port)

    End Sub

    Private Sub vlib_OnLineReady(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnLineReadyEvent) Handles vlib.OnLineReady

        MostraStatus(e.port, "(OnLineReady) -> Pegou o Fone (Aparelho)")

    End Sub


    Private Sub vlib_OnPlayStop(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnPlayStopEvent) Handles vlib.OnPlayStop

        Dim nRet As Short
        Dim strDigits As String
        Dim szDigits As IntPtr
        szDigits = IntPtr.Zero

        ' A stop caused by a digit reads that digit from the library. Any status other than
        ' interrupted or digit received is logged as a normal end of message.
        Select Case e.stopStatus

            Case pvStatusOperacao.staInterrompido
                MostraStatus(e.port, "(OnPlayStop) -> Mensagem Interrompida Manualmente")

            Case pvStatusOperacao.staDigitoRecebido
                szDigits = Marshal.AllocHGlobal(300)
                nRet = vlib.ReadDigits(e.port, szDigits)
                strDigits = Marshal.PtrToStringAnsi(szDigits)
                Marshal.FreeHGlobal(szDigits)
                MostraStatus(e.port, "(OnPlayStop) -> Mensagem Interrompida - Digito  " & strDigits)

            Case Else
                MostraStatus(e.port, "(OnPlayStop) -> Fim da Mensagem")

        End Select

    End Sub

    Private Sub vlib_OnPlayStart(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnPlayStartEvent) Handles vlib.OnPlayStart

        MostraStatus(e.port, "(OnPlayStart) -> Iniciando Playback")

    End Sub

    Private Sub vlib_OnRecording(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnRecordingEvent) Handles vlib.OnRecording

        MostraStatus(e.port, "(OnRecording) -> Gravando " & e.elapsedTime.ToString & " segundos")

    End Sub

    Private Sub vlib_OnRecordStart(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnRecordStartEvent) Handles vlib.OnRecordStart

        ' The file name is read from the text box when the event fires, so it shows any edit made
        ' since recording began.
        MostraStatus(e.port, "(OnRecordStart) -> Gravando no Arquivo " & txtArquivoDeAudio.Text)

    End Sub

    Private Sub vlib_OnRecordStop(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnRecordStopEvent) Handles vlib.OnRecordStop

        Dim szDigits As IntPtr
        szDigits = IntPtr.Zero
        Dim nRet As Short
        Dim strDigits As String
        Select Case e.stopStatus

            Case pvStatusOperacao.staInterrompido
                MostraStatus(e.port, "(OnRecordStop) -> Gravação Interrompida")

            Case pvStatusOperacao.staDigitoRecebido
                szDigits = Marshal.AllocHGlobal(300)
                nRet = vlib.ReadDigits(e.port, szDigits)
                strDigits = Marshal.PtrToStringAnsi(szDigits)
                Marshal.FreeHGlobal(szDigits)
                MostraStatus(e.port, "(OnRecordStop) -> Gravação Interrompida - Digito " & strDigits)

            Case Else
                MostraStatus(e.port, "(OnRecordStop) -> Fim da Gravação")

        End Select

        ' When monitoring is off, the input buffer turned on by btnGravar is released here after
        ' every stop. When monitoring is on, it stays enabled for AudioMonitor.
        If ckMonitorarAudio.Checked = False Then

            nRet = vlib.DisableInputBuffer(e.port)
            If nRet <> 0 Then
                MostraStatus(e.port, "(OnRecordStop) -> Erro ao desabilitar a gravação." & "nRet " & nRet.ToString)
            Else
                MostraStatus(e.port, "(OnRecordStop) -> Desabilitou inputbuffer")
            End If

        End If

    End Sub

    Private Sub vlib_OnRingDetected(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnRingDetectedEvent) Handles vlib.OnRingDetected

        ' One counter covers all ports, so rings on different ports add to the same total.
        ' Example: two rings on port 1 and one on port 2 log "3 Ring(s)".
        nContaRing = nContaRing + 1

        MostraStatus(e.port, "(OnRingDetected) -> " & nContaRing.ToString & " Ring(s)")


    End Sub

#End Region

#Region "Globais"

    ''' <summary>
    ''' Answer type 0 is logged as audio presence and 1 as timeout, and other values produce no
    ''' message. Supervision is then re-armed, and answer detection is switched off, undoing the
    ''' enable made in vlib_OnAfterDial when the ON option is selected.
    ''' </summary>
    Private Sub vlib_OnAnswerDetected(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnAnswerDetectedEvent) Handles vlib.OnAnswerDetected

        Select Case e.answerType
            Case 0
                MostraStatus(e.port, "(OnAnswerDetected) -> Detectou Atendimento por Presença de AUDIO")
            Case 1
                MostraStatus(e.port, "(OnAnswerDetected) -> Detectou Atendimento por TIMEOUT")
        End Select

        HabilitaSupervisaoGlobal(e.port, pvTipoSupervisao.supvSupervisaoRing)

        Dim nRet As Short

        If rbONDetecAtend.Checked Then

            nRet = vlib.DisableAnswerDetection(e.port)
            If nRet <> 0 Then
                MostraStatus(e.port, "(OnAnswerDetected) -> Erro ao desabilitar supervisão de atendimento." & "nRet " & nRet.ToString)
            Else
                MostraStatus(e.port, "(OnAnswerDetected) -> Supervisão de atendimento desabilitada!")
            End If

        End If


    End Sub

#End Region


    Private Sub btnLimpaLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLimpaLog.Click

        memStatus.Text = ""

    End Sub

    ''' <summary>
    ''' Closing is blocked while the driver runs, so the user must use btnFinalizaDriver before
    ''' exiting.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        If vlib.DriverEnabled Then
            MessageBox.Show("Finalize o Driver antes de fechar a aplicação!", "Exemplo - Voicerlib", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            e.Cancel = True
        Else
            e.Cancel = False
        End If

    End Sub

    ''' <summary>
    ''' The form starts in the stopped layout. The DLL and COM library versions are read into one
    ''' buffer, one after the other, and logged before the driver is started.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim nRet As Short
        Dim szVersionLib As IntPtr
        Dim strVersionLib As String = " "

        szVersionLib = Marshal.AllocHGlobal(300)
        ' Runs before any driver start. Checkboxes that are already false do not change, so their
        ' CheckedChanged handlers do not fire here.
        DesabilitaTelaShutDown()

        nRet = vlib.GetLibVersion(szVersionLib, pvTipoVersao.LIB_DLL)
        strVersionLib = Marshal.PtrToStringAnsi(szVersionLib)

        MostraStatus(0, "(OnFormLoad) - Versao Lib DLL:" & strVersionLib)

        nRet = vlib.GetLibVersion(szVersionLib, pvTipoVersao.LIB_COM)
        strVersionLib = Marshal.PtrToStringAnsi(szVersionLib)

        MostraStatus(0, "(OnFormLoad) - Versao Lib OCX:" & strVersionLib)

        Marshal.FreeHGlobal(szVersionLib)
    End Sub

#Region "PGBPropriedadesEspeciais"

    ''' <summary>
    ''' Handles both Click and ValueChanged and resends EnablePulseDetection with the spinner value
    ''' to every channel in the range. This happens whichever pulse radio button is selected.
    ''' </summary>
    Private Sub txtSensPulso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSensPulso.Click, txtSensPulso.ValueChanged

        Dim nRet, nPorta As Short

        If (vlib.DriverEnabled) Then

            For nPorta = nCanalInicial To nCanalFinal

                nRet = vlib.EnablePulseDetection(nPorta, txtSensPulso.Value)

                If nRet <> 0 Then
                    MostraStatus(nPorta, "Erro ao alterar a sensibilidade de pulso." & "nRet " & nRet.ToString)
                Else
                    MostraStatus(nPorta, "Sensibilidade de pulso alterada")
                End If

            Next nPorta

        Else
            MostraStatus(0, "ATENÇÃO: O Driver Não Está Inicializado")
        End If

    End Sub

    ''' <summary>
    ''' Resends the silence threshold to every channel in the range whenever the spinner is clicked
    ''' or changed. When the driver is stopped it does nothing and logs nothing.
    ''' </summary>
    Private Sub txtLimiarSilencio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLimiarSilencio.Click, txtLimiarSilencio.ValueChanged

        Dim nRet, nPorta As Short

        If (vlib.DriverEnabled) Then

            For nPorta = nCanalInicial To nCanalFinal

                nRet = vlib.SetSilenceThreshold(nPorta, txtLimiarSilencio.Value)

                If nRet <> 0 Then
                    MostraStatus(nPorta, "Erro ao setar limiar para detecção de atendimento." & "nRet " & nRet.ToString)
                Else
                    MostraStatus(nPorta, "Limiar para detecção de atendimento alterada")
                End If

            Next

        End If

    End Sub

#End Region

#Region "PGBComandosDeAudio"

    ''' <summary>
    ''' Applies the gain only to the current port. btnGravar sends the gain again from the text box
    ''' before each recording.
    ''' </summary>
    Private Sub txtGanhoGravacao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGanhoGravacao.Click, txtGanhoGravacao.ValueChanged
        Dim nRet As Short
        If (vlib.DriverEnabled) Then
            nRet = vlib.SetRecordGain(nPortaEmUso, Convert.ToInt16(txtGanhoGravacao.Value))
            If nRet <> 0 Then
                MostraStatus(nPortaEmUso, "Erro ao setar 'Ganho de Gravacao'." & "nRet " & nRet.ToString)
            Else
                MostraStatus(nPortaEmUso, "Ganho de gravação alterado para " & txtGanhoGravacao.Value)
            End If
        Else
            MostraStatus(0, "ATENÇÃO: O Driver Não Está Inicializado")
        End If
    End Sub

#End Region

#Region "PGBReproduzir"

    ''' <summary>
    ''' The path placed in the box at startup reaches the library only when the box is clicked.
    ''' </summary>
    Private Sub txtCaminhoStockSigs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCaminhoStockSigs.Click
        vlib.StockSigPath = txtCaminhoStockSigs.Text
    End Sub

#End Region


#Region "Gravar/Falar/Monitor"

    ''' <summary>
    ''' Moves the working channel. While monitoring, it stops any recording on the old channel,
    ''' releases its buffer and turns off its monitor. It then takes the new spinner value, clamped
    ''' to Minimum..Maximum, and restarts the buffer and monitor on the new channel.
    ''' </summary>
    Private Sub txtCanal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCanal.Click, txtCanal.ValueChanged

        Dim nRet As Short


        ' Verifica se está Monitorando no canal atual
        If ckMonitorarAudio.Checked Then

            ' Verifica se está Gravando no canal atual.
            If vlib.IsRecording(nPortaEmUso) Then

                ' Recording on the old channel is stopped before the switch, because nPortaEmUso
                ' changes below and later stop commands would be sent to the new channel.
                nRet = vlib.StopRecordFile(nPortaEmUso)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao interromper gravação." & "nRet " & nRet.ToString)
                End If

                nRet = vlib.DisableInputBuffer(nPortaEmUso)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao desabilitar Input Buffer." & "nRet " & nRet.ToString)
                Else
                    MostraStatus(nPortaEmUso, "Desabilitou inputbuffer")
                End If

            End If

            nRet = vlib.AudioMonitor(nPortaEmUso, False)

            If nRet <> 0 Then
                MostraStatus(nPortaEmUso, "Erro ao desabilitar monitoração de audio." & "nRet " & nRet.ToString)
            End If

        End If

        ' The later clamp keeps nPortaEmUso inside the spinner range. Example: with a range of
        ' 1..8, a value of 9 becomes 8.
        nPortaEmUso = Convert.ToInt16(txtCanal.Value)

        ' Avaliação dos limites
        If nPortaEmUso < txtCanal.Minimum Then
            nPortaEmUso = txtCanal.Minimum
        End If

        If nPortaEmUso > txtCanal.Maximum Then
            nPortaEmUso = txtCanal.Maximum
        End If

        ' Ações referentes ao ckMonitorarAudio

        If ckMonitorarAudio.Checked Then

            ' The buffer is reset before being enabled, and the "already enabled" code is accepted
            ' as success.
            nRet = vlib.DisableInputBuffer(nPortaEmUso)
            If nRet <> 0 Then
                MostraStatus(nPortaEmUso, "Erro ao desabilitar input buffer." & "nRet " & nRet.ToString)
            Else
                MostraStatus(nPortaEmUso, "Desabilitou o input buffer")
            End If

            nRet = vlib.EnableInputBuffer(nPortaEmUso, 0)
            If nRet <> 0 And nRet <> pvErrorCodes.InputBufferAlreadyEnabled Then
                MostraStatus(nPortaEmUso, "Erro ao habilitar input buffer." & "nRet " & nRet.ToString)
            Else
                MostraStatus(nPortaEmUso, "Habilitou InputBuffer")
            End If

            vlib.AudioMonitor(nPortaEmUso, 1)

        End If

    End Sub

#End Region


    ''' <summary>
    ''' Works on the channel shown in txtCanal. Checking resets the input buffer and starts the
    ''' audio monitor. Unchecking stops the monitor and releases the buffer only when that channel
    ''' is not recording, leaving vlib_OnRecordStop to release it after a recording ends.
    ''' </summary>
    Private Sub ckMonitorarAudio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckMonitorarAudio.Click

        Dim nRet As Short


        If ckMonitorarAudio.Checked Then

            nRet = vlib.DisableInputBuffer(Convert.ToInt16(txtCanal.Text))
            If nRet <> 0 Then
                MostraStatus(Convert.ToInt16(txtCanal.Text), "Erro ao desabilitar input buffer." & "nRet " & nRet.ToString)
            Else
                MostraStatus(Convert.ToInt16(txtCanal.Text), "Desabilitou input buffer")
            End If

            nRet = vlib.EnableInputBuffer(Convert.ToInt16(txtCanal.Text), pvEnablePort.epInputBufferEnabled)
            If nRet <> 0 And nRet <> pvErrorCodes.InputBufferAlreadyEnabled Then
                MostraStatus(Convert.ToInt16(txtCanal.Text), "Erro ao habilitar input buffer." & "nRet " & nRet.ToString)
            Else
                MostraStatus(Convert.ToInt16(txtCanal.Text), "Habilitou input buffer com sucesso")
            End If

            nRet = vlib.AudioMonitor(Convert.ToInt16(txtCanal.Text), 1)

            If nRet <> 0 Then
                MostraStatus(Convert.ToInt16(txtCanal.Text), "Erro ao habilitar monitoração do audio." & "nRet " & nRet.ToString)
            End If

        Else

            ' During a recording the input buffer is left on, because RecordFile still needs it.
            If Not vlib.IsRecording(Convert.ToInt16(txtCanal.Text)) Then

                nRet = vlib.AudioMonitor(Convert.ToInt16(txtCanal.Text), False)

                If nRet <> 0 Then
                    MostraStatus(Convert.ToInt16(txtCanal.Text), "Erro ao desabilitar monitoração do audio." & "nRet " & nRet.ToString)
                End If

                nRet = vlib.DisableInputBuffer(Convert.ToInt16(txtCanal.Text))
                If nRet <> 0 Then
                    MostraStatus(Convert.ToInt16(txtCanal.Text), "Erro ao desabilitar input buffer .nRet " & nRet.ToString)
                End If

            End If

        End If


    End Sub

    ''' <summary>
    ''' Applies the chosen format to both playback and recording on the current port. Indices 0–5
    ''' map to uLaw, PCM, GSM default, A-law, Wave49 and GSM in the alcatel mode. An index outside
    ''' these, such as -1, matches no case and sends nothing.
    ''' </summary>
    Private Sub cbFormatoAudio_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFormatoAudio.SelectedIndexChanged
        Dim nRet As Integer

        Select Case cbFormatoAudio.SelectedIndex

            Case 0
                nRet = vlib.SetPlayFormat(nPortaEmUso, pvFileFormat.ffWaveULaw)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de reprodução como ffWaveULaw." & "nRet " & nRet.ToString)
                Else
                    MostraStatus(nPortaEmUso, "Setou formato de reprodução como ffWaveULaw")
                End If
                nRet = vlib.SetRecordFormat(nPortaEmUso, pvFileFormat.ffWaveULaw)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de gravação como ffWaveULaw." & "nRet " & nRet.ToString)
                Else
                    MostraStatus(nPortaEmUso, "Setou formato de gravação como ffWaveULaw")
                End If

            Case 1
                nRet = vlib.SetPlayFormat(nPortaEmUso, pvFileFormat.ffWavePCM)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de reprodução como ffWavePCM." & "nRet " & nRet.ToString)
                Else
                    MostraStatus(nPortaEmUso, "Setou formato de reprodução como ffWavePCM")
                End If
                nRet = vlib.SetRecordFormat(nPortaEmUso, pvFileFormat.ffWavePCM)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de gravação como ffWavePCM." & "nRet " & nRet.ToString)
                Else
                    MostraStatus(nPortaEmUso, "Setou formato de gravação como ffWavePCM")
                End If
            Case 2

                ' The GSM mode is set before both format calls, so playback and recording use the
                ' same GSM variant.
                vlib.SetGSMMode(pvGsmModes.gsm_default)

                nRet = vlib.SetPlayFormat(nPortaEmUso, pvFileFormat.ffGsm610)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de reprodução como ffGsm610." & "nRet " & nRet.ToString)
                Else
                    MostraStatus(nPortaEmUso, "Setou formato de reprodução como ffGsm610")
                End If
                nRet = vlib.SetRecordFormat(nPortaEmUso, pvFileFormat.ffGsm610)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de gravação como ffGsm610." & "nRet " & nRet.ToString)
                Else
                    MostraStatus(nPortaEmUso, "Setou formato de gravação como ffGsm610")
                End If

            Case 3
                nRet = vlib.SetPlayFormat(nPortaEmUso, pvFileFormat.ffWaveALaw)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de reprodução como ffWaveALaw." & "nRet " & nRet.ToString)
                Else
                    MostraStatus(nPortaEmUso, "Setou formato de reprodução como ffWaveALaw")
                End If
                nRet = vlib.SetRecordFormat(nPortaEmUso, pvFileFormat.ffWaveALaw)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de gravação como ffWaveALaw." & "nRet " & nRet.ToString)
                Else
                    MostraStatus(nPortaEmUso, "Setou formato de gravação como ffWaveALaw")
                End If

            Case 4
                nRet = vlib.SetPlayFormat(nPortaEmUso, pvFileFormat.ffWave49)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de reprodução como ffWave49." & "nRet " & nRet.ToString)
                Else
                    MostraStatus(nPortaEmUso, "Setou formato de reprodução como ffWave49")
                End If
                nRet = vlib.SetRecordFormat(nPortaEmUso, pvFileFormat.ffWave49)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de gravação como ffWave49." & "nRet " & nRet.ToString)
                Else
                    MostraStatus(nPortaEmUso, "Setou formato de gravação como ffWave49")
                End If
            Case 5

                vlib.SetGSMMode(pvGsmModes.gsm_alcatel)

                nRet = vlib.SetPlayFormat(nPortaEmUso, pvFileFormat.ffGsm610)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de reprodução GSM." & "nRet " & nRet.ToString)
                Else
                    MostraStatus(nPortaEmUso, "Setou formato de reprodução como GSM")
                End If
                nRet = vlib.SetRecordFormat(nPortaEmUso, pvFileFormat.ffGsm610)
                If nRet <> 0 Then
                    MostraStatus(nPortaEmUso, "Erro ao setar formato de gravação GSM." & "nRet " & nRet.ToString)
                Else
                    MostraStatus(nPortaEmUso, "Setou formato de gravação como GSM")
                End If
        End Select
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim nRet As Integer
        ' The same port, digit and character code are set twice, once with selector 0 and once
        ' with selector 1. The digit is given as the UTF-16 code of "0".
        nRet = vlib.SetDigitFrequency(1, 9, 0, AscW("0"), 1100)
        nRet = vlib.SetDigitFrequency(1, 9, 1, AscW("0"), 0)
        ' After the digit frequencies are changed, a tone is generated in MFC mode on the current
        ' port. A failure is logged with its code through the overload that takes the code.
        nRet = vlib.GenerateMF(nPortaEmUso, pvSelectMF.MFC, 0)
        If nRet <> 0 Then
            MostraStatus(nPortaEmUso, nRet, "(OnAfterMakeCall) - GenerateMF")
        Else
            MostraStatus(nPortaEmUso, "(OnAfterMakeCall) - Gerou tom...")

        End If

    End Sub


    Private Sub btnAplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAplicar.Click
        Dim nRet As Short
        ' Passes the text of both twist boxes to SetTwist for the current port only. Other
        ' channels keep their previous twist.
        nRet = vlib.SetTwist(nPortaEmUso, txtTwist1.Text, txtTwist2.Text)
        If nRet <> 0 Then
            MostraStatus(nPortaEmUso, "Erro ao configurar twist." & "nRet " & nRet.ToString)
        Else
            MostraStatus(nPortaEmUso, "Twist configurado para a porta corrente! Twist1:" & txtTwist1.Text & " Twist2:" & txtTwist2.Text)
        End If

    End Sub

End Class
