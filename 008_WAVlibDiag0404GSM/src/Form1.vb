' Windows Forms front end that drives the vlib telephony control for GSM ports. It starts and
' stops the library and creates a GSM thread and call-progress object for each port. The user can
' then dial, answer, hang up, record, play, and send, read, list or delete SMS on the port typed
' in txtPorta. Buttons call vlib methods and report nonzero return codes, while results arrive
' later through the vlib event handlers, which log each event per port. The shared state is
' nFlagReady: btnCriaThread clears it per port, OnGSMReady sets or clears it, and most port
' buttons refuse to act until it is 1. The expected order is start the library, create the
' threads, wait for OnGSMReady, then use the port buttons, and teardown runs in reverse.
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices
Imports System.Convert

''' <summary>
''' Single form holding every handler. The vlib control's events call back into it with a port
''' number in e.port, and that number is used directly as an index into nFlagReady.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Upper bound for nFlagReady. A VB array declared with bound 4 has slots 0 through 4, so ports
    ''' numbered 1 to 4 index it directly.
    ''' </summary>
    Public Const MAXCANAIS As Integer = 4
    ''' <summary>
    ''' Per-port readiness flag: 1 after OnGSMReady reports a nonzero state, 0 otherwise. Every port
    ''' button except the three call-control ones checks it before calling vlib.
    ''' </summary>
    Dim nFlagReady(MAXCANAIS) As Integer
    ''' <summary>
    ''' Third argument to ConfigGSMThread: 1 when optSim is checked, 0 for optNao, 2 otherwise. The
    ''' three radio handlers keep it current, and btnConfigurar recomputes it before use.
    ''' </summary>
    Dim nRestricao As Integer
    ''' <summary>
    ''' Gate for the OnGSMMessage diagnostics. It starts at 0, and while it stays 0 that handler
    ''' does nothing.
    ''' </summary>
    Dim nDebug As Integer = 0

    Private Sub btnIniciaVoicerlib_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIniciaVoicerlib.Click
        Dim retorno As Short

        ' The paths start with a backslash, so they resolve against the root of the current drive.
        ' The Portuguese folder name is tried first. If neither folder exists, ConfigPath keeps
        ' whatever value it already had.
        If (IO.Directory.Exists("\Arquivos de Programas")) Then
            vlib.ConfigPath = "\Arquivos de Programas\VoicerLib4"
        ElseIf (IO.Directory.Exists("\Program Files")) Then
            vlib.ConfigPath = "\Program Files\VoicerLib4"
        End If

        ' Must run before btnCriaThread, because the per-port setup calls depend on the library
        ' being started.
        retorno = vlib.StartVoicerLib()
        MostraRetorno(0, retorno, "VoicerLib ok")

        ' Enabled even when StartVoicerLib returned an error. The send handler's own nFlagReady
        ' check is what actually blocks sending on a port that isn't ready.
        btnEnviarSMS.Enabled = True

    End Sub

    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim erro As Short

        ' Shutting down only when the driver reports itself enabled skips the call when the
        ' library was never started or was already stopped with btnFinalizaVoicerlib.
        If (vlib.DriverEnabled) Then
            erro = vlib.ShutdownVoicerLib
            If erro <> 0 Then
                MostraStatus(0, "(FormClosed) - Erro ao finalizar a VoicerLib.nRet " & erro.ToString)
            End If
        End If

    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim nRet As Short
        Dim vLibVersao As String = " "
        Dim pVlibVersao As IntPtr

        ' One 100-byte unmanaged buffer serves both version queries. PtrToStringAnsi copies the
        ' text into a managed string, so the second call can overwrite the buffer after the first
        ' result has been read.
        pVlibVersao = AllocHGlobal(100)
        nRet = vlib.GetLibVersion(pVlibVersao, pvTipoVersao.LIB_DLL)
        vLibVersao = PtrToStringAnsi(pVlibVersao)
        MostraStatus(0, "(OnFormLoad) - Versao Lib DLL:" & vLibVersao)
        nRet = vlib.GetLibVersion(pVlibVersao, pvTipoVersao.LIB_COM)
        vLibVersao = PtrToStringAnsi(pVlibVersao)
        MostraStatus(0, "(OnFormLoad) - Versao Lib OCX:" & vLibVersao)
        ' Freed only after both reads, since both GetLibVersion calls write into this same
        ' pointer.
        FreeHGlobal(pVlibVersao)

        ' Default path for both recording and playback: teste.wav in the application's base
        ' directory, which ends in a separator, so plain concatenation works.
        txtArquivo.Text = AppDomain.CurrentDomain.BaseDirectory() & "teste.wav"

    End Sub

    Private Sub btnLeiaMe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLeiaMe.Click
        ' Opens the file with its associated program. Process.Start throws if LeiaMe.txt is
        ' missing.
        ' Mono on Linux starts no viewer for a text file; there the desktop's opener shows it.
        Try
            Process.Start(AppDomain.CurrentDomain.BaseDirectory() & "LeiaMe.txt")
        Catch ex As System.ComponentModel.Win32Exception
            Process.Start("xdg-open", """" & AppDomain.CurrentDomain.BaseDirectory() & "LeiaMe.txt""")
        End Try
    End Sub

    ''' <summary>
    ''' Per-port setup in a fixed order: GSM thread, call progress using cp_default.cfg, u-law
    ''' record and play formats, then the input buffer. Any failing step reports the port and code
    ''' and leaves the whole loop. Earlier ports stay fully set up, the failing port stays partly
    ''' set up, and later ports aren't touched. With zero ports the loop doesn't run.
    ''' </summary>
    Private Sub btnCriaThread_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCriaThread.Click
        Dim nRet As Short
        Dim iGlobal As Integer
        Dim nrportas As Integer

        MostraStatus(0, "Inicializando os modulos GSM aguarde...")

        nrportas = vlib.GetPortsCount()
        For iGlobal = 1 To nrportas
            ' Clears readiness before the thread exists, so a port counts as usable only after a
            ' fresh OnGSMReady for it.
            nFlagReady(iGlobal) = 0
            'Cria Thread GSM
            nRet = vlib.CreateGSMThread(iGlobal)
            If nRet <> 0 Then
                MostraRetorno(iGlobal, nRet, "CreateGSMThread")
                Exit Sub
            End If
            'Cria objeto CallProgress
            nRet = vlib.CreateCallProgress(iGlobal, "cp_default.cfg")
            If nRet <> 0 Then
                MostraRetorno(iGlobal, nRet, "CreateCallProgress")
                Exit Sub
            End If
            'Seta formato de gravacao de arquivos
            nRet = vlib.SetRecordFormat(iGlobal, pvFileFormat.ffWaveULaw)
            If nRet <> 0 Then
                MostraRetorno(iGlobal, nRet, "SetRecordFormat WaveULaw")
                Exit Sub
            End If
            'Seta formato de reprodução de arquivos
            nRet = vlib.SetPlayFormat(iGlobal, pvFileFormat.ffWaveULaw)
            If nRet <> 0 Then
                MostraRetorno(iGlobal, nRet, "SetPlayFormat WaveULaw")
                Exit Sub
            End If
            nRet = vlib.EnableInputBuffer(iGlobal, pvEnablePort.epInputBufferEnabled)
            If nRet <> 0 Then
                MostraRetorno(iGlobal, nRet, "EnableInputBuffer")
                Exit Sub
            End If
        Next iGlobal

    End Sub

    Private Sub btnFinalizaVoicerlib_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinalizaVoicerlib.Click
        Dim nRet As Short

        ' Unlike FormClosed, this calls ShutdownVoicerLib without checking DriverEnabled and
        ' always reports the result, including 0.
        nRet = vlib.ShutdownVoicerLib()
        MostraRetorno(0, nRet, "ShutdownVoicerLib")

    End Sub

    ''' <summary>
    ''' Tears down each port in the reverse of btnCriaThread: call progress first, then the GSM
    ''' thread, then the input buffer. The first nonzero code stops the loop and leaves the
    ''' remaining ports and steps untouched.
    ''' </summary>
    Private Sub btnDestroiThread_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDestroiThread.Click
        Dim nRet As Short
        Dim iGlobal As Short
        Dim nrportasD As Short

        nrportasD = vlib.GetPortsCount()
        For iGlobal = 1 To nrportasD
            'Destroi objeto CallProgress
            nRet = vlib.DestroyCallProgress(iGlobal)
            If nRet <> 0 Then
                MostraRetorno(iGlobal, nRet, "DestroyCallProgress")
                Exit Sub
            End If
            'Destroi Thread GSM
            nRet = vlib.DestroyGSMThread(iGlobal)
            If nRet <> 0 Then
                MostraRetorno(iGlobal, nRet, "DestroyGSMThread")
                Exit Sub
            End If
            ' Reached only when nRet is 0, so a successful destroy is reported for each port as
            ' well.
            MostraRetorno(iGlobal, nRet, "DestroyGSMThread")
            nRet = vlib.DisableInputBuffer(iGlobal)
            If nRet <> 0 Then
                MostraRetorno(iGlobal, nRet, "DisableInputBuffer")
                Exit Sub
            End If
        Next iGlobal
        ' Turns the send button back on after teardown, so the nFlagReady check inside the send
        ' handler is the only guard left.
        btnEnviarSMS.Enabled = True
    End Sub

    Private Sub vlib_OnAfterDial(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnAfterDialEvent) Handles vlib.OnAfterDial
        Dim erro As Short

        MostraStatus(e.port, "(OnAfterDial) - Discou com sucesso")

        ' Supervision of all call-progress types begins once dialing has finished. btnDesligar
        ' turns it off again after hanging up.
        erro = vlib.EnableCallProgress(e.port, pvTipoCP.cpTypeAll)
        If erro <> 0 Then
            MostraRetorno(e.port, erro, "(OnAfterDial) - Habilitou supervisao de linha ALL")
        End If

    End Sub

    Private Sub vlib_OnAnswerDetected(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnAnswerDetectedEvent) Handles vlib.OnAnswerDetected
        MostraStatus(e.port, "(OnAnswerDetected) - Atendeu")
    End Sub

    Private Sub vlib_OnBusyDetected(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnBusyDetectedEvent) Handles vlib.OnBusyDetected
        MostraStatus(e.port, "(OnBusyDetected) - Ocupado")
    End Sub

    Private Sub vlib_OnCallerID(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnCallerIDEvent) Handles vlib.OnCallerID
        MostraStatus(e.port, "(OnCallerID) ID: " & e.number)
    End Sub

    Private Sub vlib_OnCalling(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnCallingEvent) Handles vlib.OnCalling
        MostraStatus(e.port, "(OnCalling) - Chamando...")
    End Sub

    ''' <summary>
    ''' On a GSM error the port's signal quality is requested. OnGSMSignalQuality is the handler
    ''' that reads the value and shows it in txtSignal.
    ''' </summary>
    Private Sub vlib_OnGSMError(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnGSMErrorEvent) Handles vlib.OnGSMError
        Dim nRet As Short
        MostraStatus(e.port, "(OnGSMError) - State " & e.state.ToString)
        nRet = vlib.GSMCheckSignalQuality(e.port)
        If nRet <> 0 Then
            MostraRetorno(e.port, nRet, "(OnGSMError) - Erro ao solicitar a qualidade do sinal")
        End If

    End Sub

    ''' <summary>
    ''' The 300-byte buffer receives the memory report from GSMGetMemory. Its return code isn't
    ''' checked, so whatever the buffer holds is logged.
    ''' </summary>
    Private Sub vlib_OnGSMMemory(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnGSMMemoryEvent) Handles vlib.OnGSMMemory
        Dim pBufferRetorno As IntPtr
        Dim bufferRetorno As String = " "
        pBufferRetorno = AllocHGlobal(300)
        vlib.GSMGetMemory(e.port, pBufferRetorno)
        bufferRetorno = PtrToStringAnsi(pBufferRetorno)
        MostraStatus(e.port, "(OnGSMMemory) - " & bufferRetorno)
        FreeHGlobal(pBufferRetorno)
    End Sub

    Private Sub vlib_OnGSMMemoryFull(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnGSMMemoryFullEvent) Handles vlib.OnGSMMemoryFull
        MsgBox("(OnGSMMemoryFull) - Porta " & e.port.ToString & " com memoria cheia")
    End Sub

    Private Sub vlib_OnGSMMessage(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnGSMMessageEvent) Handles vlib.OnGSMMessage
        Dim erro As Short
        Dim pLastCommand As IntPtr
        Dim pMessage As IntPtr
        Dim sLastCommand As String = " "
        Dim sMessage As String = " "

        ' With the gate off, no buffers are allocated and the event is ignored. With it on, the
        ' last command and the message are fetched into two separate 300-byte buffers, and each
        ' text is logged even when its call returned an error.
        If nDebug <> 0 Then
            pLastCommand = AllocHGlobal(300)
            pMessage = AllocHGlobal(300)

            erro = vlib.GSMGetLastCommand(e.port, pLastCommand)
            sLastCommand = PtrToStringAnsi(pLastCommand)
            If erro <> 0 Then
                MostraRetornoGSM(e.port, erro, "(OnGSMMessage) - LastCommand")
            End If
            MostraStatus(e.port, "(OnGSMMessage) - LastCommand -" & sLastCommand)

            erro = vlib.GSMGetMessage(e.port, pMessage)
            sMessage = PtrToStringAnsi(pMessage)
            If erro <> 0 Then
                MostraRetornoGSM(e.port, erro, "(OnGSMMessage) - Message")
            End If
            MostraStatus(e.port, "(OnGSMMessage) - Message - " & sMessage)
            ' Both buffers are freed only inside the gate, which matches the fact that they're
            ' only allocated there.
            FreeHGlobal(pMessage)
            FreeHGlobal(pLastCommand)
        End If

    End Sub

    Private Sub vlib_OnGSMOtherCall(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnGSMOtherCallEvent) Handles vlib.OnGSMOtherCall
        Dim sCallerID As String
        sCallerID = vlib.GetCallerID(e.port)
        MostraStatus(e.port, "(OnGSMOtherCall) - CallerID ->>" & sCallerID)
    End Sub

    Private Sub vlib_OnGSMReady(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnGSMReadyEvent) Handles vlib.OnGSMReady
        ' A state of 0 marks the port not ready, and any other value marks it ready. This flag is
        ' what the port buttons test before acting.
        If e.state = 0 Then
            MostraStatus(e.port, "(OnGSMReady) - Porta nao OK")
            nFlagReady(e.port) = 0
            Exit Sub
        End If
        MostraStatus(e.port, "(OnGSMReady) - Porta OK")
        nFlagReady(e.port) = 1
        Exit Sub
    End Sub

    Private Sub vlib_OnGSMReturnOK(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnGSMReturnOKEvent) Handles vlib.OnGSMReturnOK
        Dim nRet As Short
        Dim pBufferRetorno As IntPtr
        Dim bufferRetorno As String = " "

        pBufferRetorno = AllocHGlobal(300)
        ' Only the state value 43 leads to reading the SMS index list into the buffer. For any
        ' other state the handler just frees the buffer, which is why the allocation and free sit
        ' outside the If.
        If e.state = 43 Then
            nRet = vlib.GSMGetIndexList(e.port, pBufferRetorno)
            bufferRetorno = PtrToStringAnsi(pBufferRetorno)
            If nRet <> 0 Then
                MostraRetorno(e.port, nRet, "(OnGSMReturnOK) - GSMGetIndexListSMS")
            End If
            MostraStatus(e.port, "(OnGSMReturnOK) - GSMGetIndexListSMS" & bufferRetorno)
        End If
        FreeHGlobal(pBufferRetorno)
    End Sub

    Private Sub vlib_OnGSMSignalQuality(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnGSMSignalQualityEvent) Handles vlib.OnGSMSignalQuality
        Dim nRet As Short
        Dim pBufferRetorno As IntPtr
        Dim bufferRetorno As String = " "

        pBufferRetorno = AllocHGlobal(300)
        nRet = vlib.GSMGetSignalQuality(e.port, pBufferRetorno)
        bufferRetorno = PtrToStringAnsi(pBufferRetorno)
        ' Safe to free here because PtrToStringAnsi has already copied the text into
        ' bufferRetorno.
        FreeHGlobal(pBufferRetorno)
        If nRet <> 0 Then
            MostraRetornoGSM(e.port, nRet, "(OnGSMSignalQuality)")
        End If
        ' Converts the modem's numeric reading with -113 + 2 × value. For example, a reading of 15
        ' gives -113 + 30 = -83. Convert.ToInt16 throws if the buffer text isn't an integer, and a
        ' nonzero nRet doesn't stop the conversion.
        Dim nSinal As Integer = (-113 + (2 * Convert.ToInt16(bufferRetorno)))
        txtSignal.Text = nSinal.ToString
    End Sub

    Private Sub vlib_OnGSMSIM(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnGSMSIMEvent) Handles vlib.OnGSMSIM
        Dim nRet As Short
        ' State 0 means the card was removed, and only that is logged. Any other state restarts
        ' the port, and a restart failure is reported but not retried.
        If e.state = 0 Then
            MostraStatus(e.port, "(OnGSMSIM) - Retirou SIM Card")
            Exit Sub
        Else
            MostraStatus(e.port, "(OnGSMSIM) - Inseriu SIM Card")
            nRet = vlib.GSMRestartPort(e.port)
            If (nRet <> 0) Then
                MostraRetorno(e.port, nRet, "(OnGSMSIM) - GSMRestartPort")
            End If
            Exit Sub
        End If
    End Sub

    Private Sub vlib_OnGSMSMSConfirmation(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnGSMSMSConfirmationEvent) Handles vlib.OnGSMSMSConfirmation
        Dim pConfirmation As IntPtr
        Dim sConfirmation As String = " "
        pConfirmation = System.Runtime.InteropServices.Marshal.AllocHGlobal(300)
        ' The return code of GSMGetSMSConfirmation isn't checked, so the buffer text is logged
        ' whatever the call returned.
        vlib.GSMGetSMSConfirmation(e.port, pConfirmation)
        sConfirmation = PtrToStringAnsi(pConfirmation)
        MostraStatus(e.port, "(OnGSMSMSConfirmation)" & sConfirmation)
        System.Runtime.InteropServices.Marshal.FreeHGlobal(pConfirmation)
    End Sub

    Private Sub vlib_OnGSMSMSReceived(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnGSMSMSReceivedEvent) Handles vlib.OnGSMSMSReceived
        Dim erro As Short
        Dim pSMS As IntPtr
        Dim sSMS As String = " "

        pSMS = AllocHGlobal(300)

        ' The message text is logged even when GSMGetSMS returned an error; the error is reported
        ' first, then the text.
        erro = vlib.GSMGetSMS(e.port, pSMS)
        sSMS = PtrToStringAnsi(pSMS)
        If erro <> 0 Then
            MostraRetornoGSM(e.port, erro, "(OnGSMSMSReceived) - GSMGetSMS")
        End If
        MostraStatus(e.port, "(OnGSMSMSReceived) - GSMSMS - " & sSMS)
        FreeHGlobal(pSMS)
    End Sub

    Private Sub vlib_OnGSMSMSSent(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnGSMSMSSentEvent) Handles vlib.OnGSMSMSSent
        MostraStatus(e.port, "(OnGSMSMSSent)")
        ' Pairs with btnEnviarSMS_Click, which disables the button while a send is pending. This
        ' event re-enables it so only one SMS is outstanding from the form at a time.
        btnEnviarSMS.Enabled = True
    End Sub

    Private Sub vlib_OnGSMTimeout(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnGSMTimeoutEvent) Handles vlib.OnGSMTimeout
        Dim nRet As Short

        MostraStatus(e.port, "(OnGSMTimeout) - State " & e.state.ToString)
        ' Same recovery as OnGSMError, but a failed request is logged as a plain status line with
        ' the code.
        nRet = vlib.GSMCheckSignalQuality(e.port)
        If nRet <> 0 Then
            MostraStatus(e.port, "(OnGSMTimeout) - Erro ao solicitar a qualidade do sinal.nRet " & nRet.ToString)
        End If

    End Sub

    Private Sub btnLimpaLog_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLimpaLog.Click
        memLog.Clear()
    End Sub

    Private Sub btnDiscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiscar.Click
        Dim nRet As Short

        ' Convert.ToInt16 throws on an empty or non-numeric port text before the check runs. A
        ' port number outside 0 to 4 is out of nFlagReady's range.
        If nFlagReady(Convert.ToInt16(txtPorta.Text)) = 0 Then
            MostraStatus(Convert.ToInt16(txtPorta.Text), " (btnDiscar_Click) - Evento OnGSMReady nao OK para a porta especificada")
            Exit Sub
        End If

        MostraStatus(Convert.ToInt16(txtPorta.Text), " (btnDiscar_Click) - Discando para: " & txtNumero.Text)
        ' The port text is converted again on each use, so every conversion here depends on
        ' txtPorta staying a valid number.
        nRet = vlib.Dial(Convert.ToInt16(txtPorta.Text), txtNumero.Text, 100, 1)
        If nRet <> 0 Then
            MostraRetorno(Convert.ToInt16(txtPorta.Text), nRet, "Dial")
            Exit Sub
        End If

    End Sub

    Private Sub btnEnviarSMS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEnviarSMS.Click
        Dim lineCount As Integer
        Dim msgSend As String = ""
        Dim nRet As Integer
        Dim numLinhas As Integer

        ' Checks run in order: port ready, then number present, then message present. The first
        ' failing check logs a hint and nothing is sent.
        If nFlagReady(Convert.ToInt16(txtPorta.Text)) = 0 Then
            MostraStatus(Convert.ToInt16(txtPorta.Text), "(btnEnviarSMS_Click) - Evento OnGSMReady nao OK para a porta especificada")
            Exit Sub
        ElseIf txtNumero.Text = "" Then
            MostraStatus(Convert.ToInt16(txtPorta.Text), "(btnEnviarSMS_Click) - Insira um numero")
            Exit Sub
        ElseIf memMensagem.Text = "" Then
            MostraStatus(Convert.ToInt16(txtPorta.Text), "(btnEnviarSMS_Click) - Insira uma mensagem")
            Exit Sub
        Else
            btnEnviarSMS.Enabled = False
            ' The message box's lines are joined with no separator, so the lines "Oi" and "tudo"
            ' are sent as "Oitudo". An empty message has already returned above, so the loop
            ' always has at least one line.
            numLinhas = memMensagem.Lines.Count() - 1
            For lineCount = 0 To numLinhas
                msgSend &= memMensagem.Lines(lineCount)
            Next
            nRet = vlib.GSMSendSMS(Convert.ToInt16(txtPorta.Text), txtNumero.Text, msgSend)
            ' After a failed call, no OnGSMSMSSent is awaited, so the button is re-enabled here
            ' instead.
            If nRet <> 0 Then
                MostraRetornoGSM(Convert.ToInt16(txtPorta.Text), nRet, "GSMSendSMS")
                btnEnviarSMS.Enabled = True
            End If
        End If

    End Sub

    Private Sub btnDesligar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDesligar.Click
        Dim nRet As Short

        If nFlagReady(Convert.ToInt16(txtPorta.Text)) = 0 Then
            MostraStatus(Convert.ToInt16(txtPorta.Text), "(btnDesligar_Click) - Evento OnGSMReady nao OK para a porta especificada")
            Exit Sub
        End If

        ' HangUp and DisableCallProgress are both attempted, and a HangUp error doesn't stop
        ' call-progress supervision from being disabled.
        nRet = vlib.HangUp(Convert.ToInt16(txtPorta.Text))
        If nRet <> 0 Then
            MostraRetorno(Convert.ToInt16(txtPorta.Text), nRet, "Hangup")
        End If
        nRet = vlib.DisableCallProgress(Convert.ToInt16(txtPorta.Text))
        If nRet <> 0 Then
            MostraRetorno(Convert.ToInt16(txtPorta.Text), nRet, "DisableCallProgress")
        End If

    End Sub

    Private Sub vlib_OnPlayStop(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnPlayStopEvent) Handles vlib.OnPlayStop

        ' Handles the stop codes 0 to 3; any other value falls through the Select with nothing
        ' logged.
        Select Case e.stopStatus
            Case 0
                MostraStatus(e.port, "(OnPlayStop) - A mensagem foi falada por completo (terminou normalmente)")
            Case 1
                MostraStatus(e.port, "(OnPlayStop) - A mensagem foi interrompida pelo recebimento de um dos digitos passados como parametro para interrupcao da mensagem. O digito deve ser  recuperado na propriedade Digits")
            Case 2
                MostraStatus(e.port, "(OnPlayStop) - A mensagem foi interrompida por causa de algum erro indeterminado")
            Case 3
                MostraStatus(e.port, "(OnPlayStop) - A mensagem foi interrompida pela chamada do metodo StopPlayFile")
        End Select

    End Sub

    Private Sub vlib_OnRecording(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnRecordingEvent) Handles vlib.OnRecording
        MostraStatus(e.port, "(OnRecording) - Gravando...")

    End Sub

    Private Sub vlib_OnRecordStop(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnRecordStopEvent) Handles vlib.OnRecordStop
        ' Same code mapping as OnPlayStop, but for recordings; values outside 0 to 3 log nothing.
        Select Case e.stopStatus
            Case 0
                MostraStatus(e.port, "(OnRecordStop) - A mensagem foi interrompida com sucesso")
            Case 1
                MostraStatus(e.port, "(OnRecordStop) - A mensagem foi interrompida pelo recebimento de um dos digitos passados como parametro para interrupcao da mensagem. O digito deve ser  recuperado na propriedade Digits")
            Case 2
                MostraStatus(e.port, "(OnRecordStop) - A mensagem foi interrompida por causa de algum erro indeterminado")
            Case 3
                MostraStatus(e.port, "(OnRecordStop) - A mensagem foi interrompida pela chamada do metodo StopRecordFile ")

        End Select
    End Sub

    Private Sub vlib_OnRingDetected(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnRingDetectedEvent) Handles vlib.OnRingDetected
        MostraStatus(e.port, "(OnRingDetected)...")
    End Sub

    Private Sub btnSignal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSignal.Click
        Dim nRet As Short

        If nFlagReady(Convert.ToInt16(txtPorta.Text)) = 0 Then
            MostraStatus(Convert.ToInt16(txtPorta.Text), "(btnSignal_Click) - Evento OnGSMReady nao OK para a porta especificada")
            Exit Sub
        End If
        ' Only requests the reading. The value shows up in txtSignal when OnGSMSignalQuality runs.
        nRet = vlib.GSMCheckSignalQuality(Convert.ToInt16(txtPorta.Text))
        If nRet <> 0 Then
            MostraRetornoGSM(Convert.ToInt16(txtPorta.Text), nRet, "GSMCheckSignalQuality")
            Exit Sub
        End If

    End Sub

    Private Sub btnConfigurar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfigurar.Click
        Dim nRet As Short

        ' Rebuilds nRestricao from the radio buttons instead of trusting the value the handlers
        ' stored. If neither optSim nor optNao is checked, it becomes 2.
        If nFlagReady(Convert.ToInt16(txtPorta.Text)) = 0 Then
            MostraStatus(Convert.ToInt16(txtPorta.Text), "(btnConfigurar_Click)- Evento OnGSMReady nao OK para a porta especificada")
            Exit Sub
        Else
            If optSim.Checked Then
                nRestricao = 1
            ElseIf optNao.Checked Then
                nRestricao = 0
            Else
                nRestricao = 2
            End If

            ' The thread is disabled, configured and re-enabled in that order. Each step's error
            ' is reported but doesn't stop the next step, so EnableGSMThread runs even after a
            ' failed configuration.
            nRet = vlib.DisableGSMThread(Convert.ToInt16(txtPorta.Text))
            If nRet <> 0 Then
                MostraRetorno(Convert.ToInt16(txtPorta.Text), nRet, "DisableGSMThread")
            End If

            nRet = vlib.ConfigGSMThread(Convert.ToInt16(txtPorta.Text), 1, nRestricao)
            If nRet <> 0 Then
                MostraRetorno(Convert.ToInt16(txtPorta.Text), nRet, "ConfigGSMThread")
            End If

            nRet = vlib.EnableGSMThread(Convert.ToInt16(txtPorta.Text))
            If nRet <> 0 Then
                MostraRetorno(Convert.ToInt16(txtPorta.Text), nRet, "EnableGSMThread ")
            End If
        End If

    End Sub

    Private Sub btnIniciaGravacao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIniciaGravacao.Click
        Dim nRet As Short

        If nFlagReady(Convert.ToInt16(txtPorta.Text)) = 0 Then
            MostraStatus(Convert.ToInt16(txtPorta.Text), "(btnIniciaGravacao_Click)- Evento OnGSMReady nao OK para a porta especificada")
            Exit Sub
        End If
        ' Records to the path in txtArquivo, whose default is set in Form1_Load, using the u-law
        ' format chosen in btnCriaThread.
        nRet = vlib.RecordFile(Convert.ToInt16(txtPorta.Text), txtArquivo.Text, "")
        If nRet <> 0 Then
            MostraRetorno(Convert.ToInt16(txtPorta.Text), nRet, "RecordFile")
            Exit Sub
        End If

    End Sub

    Private Sub btnParaGravacao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnParaGravacao.Click
        Dim nRet As Short

        If nFlagReady(Convert.ToInt16(txtPorta.Text)) = 0 Then
            MostraStatus(Convert.ToInt16(txtPorta.Text), "(btnParaGravacao_Click)- Evento OnGSMReady nao OK para a porta especificada")
            Exit Sub
        End If
        nRet = vlib.StopRecordFile(Convert.ToInt16(txtPorta.Text))
        If nRet <> 0 Then
            MostraRetorno(Convert.ToInt16(txtPorta.Text), nRet, "StopRecordFile")
            Exit Sub
        End If

    End Sub

    Private Sub btnReproduzArquivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReproduzArquivo.Click
        Dim nRet As Short

        If nFlagReady(Convert.ToInt16(txtPorta.Text)) = 0 Then
            MostraStatus(Convert.ToInt16(txtPorta.Text), "(btnReproduzArquivo_Click) - Evento OnGSMReady nao OK para a porta especificada")
            Exit Sub
        End If
        ' Plays the same file path used for recording. On failure the code is reported with an
        ' empty label.
        nRet = vlib.PlayFile(Convert.ToInt16(txtPorta.Text), txtArquivo.Text, "PlayFile", 0)
        If nRet <> 0 Then
            MostraRetorno(Convert.ToInt16(txtPorta.Text), nRet, "")
            Exit Sub
        End If

    End Sub

    Private Sub btnAtender_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAtender.Click
        Dim nRet As Short

        If nFlagReady(Convert.ToInt16(txtPorta.Text)) = 0 Then
            MostraStatus(Convert.ToInt16(txtPorta.Text), "(btnAtender_Click)- Evento OnGSMReady nao OK para a porta especificada")
            Exit Sub
        End If
        nRet = vlib.PickUp(Convert.ToInt16(txtPorta.Text), 100)
        If nRet <> 0 Then
            MostraRetorno(Convert.ToInt16(txtPorta.Text), nRet, "Pickup")
            Exit Sub
        End If

    End Sub

    Private Sub btnLerSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLerSMS.Click
        Dim nRet As Short
        If nFlagReady(Convert.ToInt16(txtPorta.Text)) = 0 Then
            MostraStatus(Convert.ToInt16(txtPorta.Text), "(btnLerSMS_Click)- Evento OnGSMReady nao ok para a porta especificada")
            Exit Sub
        End If
        ' The message index comes from txtIndiceMgs; non-numeric text there throws in
        ' Convert.ToInt16 before the call.
        nRet = vlib.GSMReadAndDeleteSMS(Convert.ToInt16(txtPorta.Text), Convert.ToInt16(txtIndiceMgs.Text))
        If nRet <> 0 Then
            MostraRetorno(Convert.ToInt16(txtPorta.Text), nRet, "GSMReadAndDeleteSMS")
            Exit Sub
        End If
    End Sub

    Private Sub btnRestartar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestartar.Click
        Dim nRet As Short
        If nFlagReady(Convert.ToInt16(txtPorta.Text)) = 0 Then
            MostraStatus(Convert.ToInt16(txtPorta.Text), "(btnRestartar_Click)- Evento OnGSMReady nao ok para a porta especificada")
            Exit Sub
        End If
        nRet = vlib.GSMRestartPort(Convert.ToInt16(txtPorta.Text))
        If nRet <> 0 Then
            MostraRetorno(Convert.ToInt16(txtPorta.Text), nRet, "GSMRestartPort")
            Exit Sub
        End If

    End Sub

    Private Sub btnApagarSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApagarSMS.Click
        Dim nRet As Short
        If nFlagReady(Convert.ToInt16(txtPorta.Text)) = 0 Then
            MostraStatus(Convert.ToInt16(txtPorta.Text), "(btnApagarSMS_Click)- Evento OnGSMReady nao ok para a porta especificada")
            Exit Sub
        End If
        ' Uses the same txtIndiceMgs index as btnLerSMS, so reading and deleting a message target
        ' the same slot.
        nRet = vlib.GSMDeleteSMS(Convert.ToInt16(txtPorta.Text), Convert.ToInt16(txtIndiceMgs.Text))
        If nRet <> 0 Then
            MostraRetorno(Convert.ToInt16(txtPorta.Text), nRet, "GSMDeleteSMS")
            Exit Sub
        End If

    End Sub

    Private Sub btnApagarTodosSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApagarTodosSMS.Click
        Dim nRet As Short
        If nFlagReady(Convert.ToInt16(txtPorta.Text)) = 0 Then
            MostraStatus(Convert.ToInt16(txtPorta.Text), "(btnApagarTodosSMS_Click) - Evento OnGSMReady nao OK para a porta especificada")
            Exit Sub
        End If
        nRet = vlib.GSMClearAllSMS(Convert.ToInt16(txtPorta.Text), 1)
        If nRet <> 0 Then
            MostraRetorno(Convert.ToInt16(txtPorta.Text), nRet, "GSMClearAllSMS")
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' The three call-control buttons skip the nFlagReady check and always report the return code,
    ''' including 0. They differ only in the second argument passed to GSMCallControl.
    ''' </summary>
    Private Sub btnColocaEmEspera_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnColocaEmEspera.Click
        Dim nRet As Short

        nRet = vlib.GSMCallControl(Convert.ToInt16(txtPorta.Text), 2, 0)
        MostraRetorno(Convert.ToInt16(txtPorta.Text), nRet, "GSMCallControl")

    End Sub

    Private Sub btnConferencia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConferencia.Click
        Dim nRet As Short

        nRet = vlib.GSMCallControl(Convert.ToInt16(txtPorta.Text), 3, 0)
        MostraRetorno(Convert.ToInt16(txtPorta.Text), nRet, "GSMCallControl")

    End Sub

    Private Sub btnDesligaTodas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDesligaTodas.Click
        Dim nRet As Short

        nRet = vlib.GSMCallControl(Convert.ToInt16(txtPorta.Text), 1, 0)
        MostraRetorno(Convert.ToInt16(txtPorta.Text), nRet, "GSMCallControl")

    End Sub

    Private Sub btnListaQtdeSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnListaQtdeSMS.Click
        Dim nRet As Short
        Dim iGlobal As Short
        Dim nrportasLQ As Short

        nrportasLQ = vlib.GetPortsCount()
        ' Runs on every port, not just txtPorta, and skips the readiness check. An error on one
        ' port is reported and the loop continues, unlike the create and destroy loops.
        For iGlobal = 1 To nrportasLQ
            nRet = vlib.GSMClearAllSMS(iGlobal, 0)
            If nRet <> 0 Then
                MostraRetorno(iGlobal, nRet, "GSMClearAllSMS")
            End If
        Next iGlobal

    End Sub

    ''' <summary>
    ''' The three radio handlers keep nRestricao matched to the checked option. Each acts only when
    ''' its button becomes checked, so the unchecking event of the previous option doesn't overwrite
    ''' the value.
    ''' </summary>
    Private Sub optSim_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSim.CheckedChanged
        If optSim.Checked = True Then
            nRestricao = 1
        End If

    End Sub

    Private Sub optNao_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optNao.CheckedChanged
        If optNao.Checked = True Then
            nRestricao = 0
        End If

    End Sub

    Private Sub optIgnora_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optIgnora.CheckedChanged
        If optIgnora.Checked = True Then
            nRestricao = 2
        End If

    End Sub

    Private Sub btnListaSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnListaSMS.Click
        Dim nRet As Short
        Dim pBufferRetorno As IntPtr
        Dim bufferRetorno As String = " "

        ' The buffer is allocated before the readiness check, so the early-exit path has to free
        ' it as well, as it does below.
        pBufferRetorno = AllocHGlobal(300)
        ' GSMListSMS does not fill this buffer (the list comes with OnGSMReturnOK), so it starts empty.
        WriteByte(pBufferRetorno, 0)

        If nFlagReady(Convert.ToInt16(txtPorta.Text)) = 0 Then
            MostraStatus(Convert.ToInt16(txtPorta.Text), "(btnListaSMS_Click) - Evento OnGSMReady nao OK para a porta especificada")
            FreeHGlobal(pBufferRetorno)
            Exit Sub
        Else
            nRet = vlib.GSMListSMS(Convert.ToInt16(txtPorta.Text), 4)
            bufferRetorno = PtrToStringAnsi(pBufferRetorno)
            If nRet <> 0 Then
                MostraRetorno(Convert.ToInt16(txtPorta.Text), nRet, "GSMListSMS")
            End If
            ' Logs whatever text the buffer holds after the call, even when GSMListSMS returned an
            ' error.
            MostraStatus(Convert.ToInt16(txtPorta.Text), "GSMListSMS - " & bufferRetorno)
        End If

        FreeHGlobal(pBufferRetorno)

    End Sub

End Class
