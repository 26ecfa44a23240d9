' Runs a call-recording logger for E1 boards through the vlib control, all from one form. The
' start button brings the library up and configures each card. The activate button then creates a
' logger and enables input samples on the first 30 ports of each 60-port block. From there,
' library events drive the work: a LineReady logger status starts a WAV recording into a folder
' for the day, and LineOff stops it. Recording start and stop events keep the busy-channel and
' total counts shown on the form, while digit, R2, alarm and error events are written to the
' status log. Activation depends on the board count read at start, so it has to follow a
' successful start.
Imports System.Runtime.InteropServices

Public Class Form1

    ''' <summary>
    ''' Per-port recording statistics: OnLoggerEvent sets the start time on LineReady, and sets the
    ''' end time and bumps the count on LineOff.
    ''' </summary>
    Public Structure TrcEstatistica
        Public dtInicioLogger, dtFimLogger, dtDuracao As Date
        Public nQtdeLogger As Integer
    End Structure

    Public Const R2 As Integer = 0
    Public Const MFC As Integer = 1

    Dim nIndice(360), nEspera(360) As Integer
    ''' <summary>
    ''' Indexed directly by the event's port number, so it holds entries for ports 0 through 360.
    ''' </summary>
    Dim rcEstat(360) As TrcEstatistica
    ''' <summary>
    ''' nQtdePlacas is set only after a successful start; until then it is zero, and the activate
    ''' and deactivate loops run no iterations.
    ''' </summary>
    Dim nQtdePlacas, nQtdeCanais, nCanaisGravando, nTotal As Integer

    ''' <summary>
    ''' Configures the library path, starts the library, reads board and channel counts into the
    ''' labels, and then sets sync and alarm modes on every card.
    ''' </summary>
    Private Sub btnIniciaVoicerLib_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIniciaVoicerLib.Click
        Dim nRet As Integer
        Dim i As Integer

        'Verifica Existencia do diretorio da VoicerLib: '
        If System.IO.Directory.Exists("\Arquivos de Programas") Then
            vlib.ConfigPath = "\Arquivos de Programas\VoicerLib4"
        ElseIf System.IO.Directory.Exists("\Program Files") Then
            vlib.ConfigPath = "\Program Files\VoicerLib4"
        End If

        ' A return of zero means success, and every step inside the If below depends on it; any
        ' other value is only logged.
        nRet = vlib.StartVoicerLib()

        MostraRetorno(0, nRet, "Inicializacao da Voicerlib")

        If nRet = 0 Then

            vlib.EnableDebug(EventFlags.LOG_ALL) 'Para R2- Bibliotecas pegando todos os eventos Logger

            nQtdePlacas = vlib.CardsCount
            nQtdeCanais = vlib.GetPortsCount() / 2

            lblQtdePlacas.Text = nQtdePlacas
            lblQtdeCanais.Text = nQtdeCanais

            MostraStatus(0, "Versao Driver= " & vlib.DriverVersion)
            MostraStatus(0, "Versao Firmware= " & vlib.FirmwareVersion)

            ' Cards are numbered from 1, and each one gets the same sync and alarm configuration.
            For i = 1 To vlib.GetCardsCount

                vlib.SetCardSyncMode(i, 1)
                MostraStatus(i, "Sincronismo da placa configurado com sucesso")


                vlib.SetAlarmMode(i, 2) 'Todos alarmes
                MostraStatus(i, "Alarme automatico configurado com sucesso")
            Next

        Else
            MostraStatus(0, "Erro na Inicializacao.nRet : " & nRet)
        End If

    End Sub


    'Ao fechar a aplicacao - SE necessário.
    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Shutdown is only attempted while the driver reports itself enabled, so closing the form
        ' without a successful start makes no library call.
        If vlib.DriverEnabled = True Then
            Dim nRet As Integer
            nRet = vlib.ShutdownVoicerLib
            If nRet <> 0 Then
                MostraStatus(0, "(FormClosed) - Erro ao finalizar a VoicerLib." &
                             "nRet " & nRet)
            End If

        End If

    End Sub


    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim nRet As Integer
        Dim p As IntPtr
        Dim sVersao As String = " "

        ' One 300-byte unmanaged buffer serves both version queries and is released at the end of
        ' the handler. Each PtrToStringAnsi reads the text up to its first null byte.
        p = Marshal.AllocHGlobal(300)

        nRet = vlib.GetLibVersion(p, pvTipoVersao.LIB_DLL)
        sVersao = Marshal.PtrToStringAnsi(p)
        MostraStatus(0, "(OnFormLoad) - Versao Lib DLL:" & sVersao)

        nRet = vlib.GetLibVersion(p, pvTipoVersao.LIB_COM)
        sVersao = Marshal.PtrToStringAnsi(p)
        MostraStatus(0, "(OnFormLoad) - Versao Lib OCX:" & sVersao)

        Marshal.FreeHGlobal(p)

    End Sub

    Private Sub btnLeiaMe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLeiaMe.Click
        ' Mono on Linux starts no viewer for a text file; there the desktop's opener shows it.
        Try
            System.Diagnostics.Process.Start(System.AppDomain.CurrentDomain.BaseDirectory() & "LeiaMe.txt")
        Catch ex As System.ComponentModel.Win32Exception
            ' The path is wrapped in quotes so that a base directory containing spaces reaches the
            ' opener as a single argument.
            System.Diagnostics.Process.Start("xdg-open", """" & System.AppDomain.CurrentDomain.BaseDirectory() & "LeiaMe.txt""")
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the form-closing handler, this one calls shutdown without checking DriverEnabled
    ''' first.
    ''' </summary>
    Private Sub btnFinalizaVoicerLib_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinalizaVoicerLib.Click

        Dim nRet As Integer
        nRet = vlib.ShutdownVoicerLib()
        If nRet = 0 Then
            MostraStatus(0, "Placa finalizada com sucesso")
        Else
            MostraStatus(0, "Erro ao finalizar placa.nRet " & nRet)
        End If
    End Sub

    Private Sub btnAtivaLogger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAtivaLogger.Click
        Dim i, nIndexCanal, nRet As Integer
        ' Both counters restart at zero, so the labels updated by the record events count from
        ' this activation onwards.
        nCanaisGravando = 0
        nTotal = 0

        For i = 1 To nQtdePlacas 'ASM: Para cada placa ocorre uma config'

            ' Each board owns a block of 60 port numbers, and only the first 30 of each block are
            ' activated. For example, board 1 gives ports 1 to 30 and board 2 gives ports 61 to
            ' 90.
            For nIndexCanal = (60 * (i - 1)) + 1 To (60 * (i - 1)) + 1 + 29 'E1'

                nRet = vlib.CreateLoggerControl(nIndexCanal, 0) 'ASM: R2' (outro valor= MFC'
                MostraStatus(nIndexCanal, "Criou thread logger")
                If nRet <> 0 Then
                    MostraStatus(nIndexCanal, "Erro ao criar controle de gravacao." &
                                 "nRet " & nRet)
                Else
                    ' Format and input buffer are set only when the logger control was created. A
                    ' failure in the format call is logged and does not stop the buffer call.
                    nRet = vlib.SetRecordFormat(nIndexCanal, pvFileFormat.ffWave49)
                    If nRet <> 0 Then
                        MostraStatus(nIndexCanal, "Erro ao setar formato de " &
                                     "gravacao como Wave49." &
                                     "nRet " & nRet)
                    End If

                    nRet = vlib.EnableInputBuffer(nIndexCanal, pvEnablePort.epInputBufferEnabled) 'ASM: Carrega buffer de Entrada com Amostras', 
                    If nRet <> 0 Then
                        MostraStatus(nIndexCanal, "Erro ao habilitar amostras " &
                                     "para a placa." &
                                     "nRet " & nRet)
                    End If
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Walks the same port range as activation, destroying each logger control and disabling its
    ''' input buffer.
    ''' </summary>
    Private Sub btnDesativaLogger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDesativaLogger.Click
        Dim i, nIndexCanal, nRet As Integer

        For i = 1 To nQtdePlacas 'ASM: Para cada placa ocorre uma config'

            For nIndexCanal = (60 * (i - 1)) + 1 To (60 * (i - 1)) + 1 + 29 'E1'

                nRet = vlib.DestroyLoggerControl(nIndexCanal)

                If nRet <> 0 Then
                    MostraStatus(nIndexCanal, "Erro ao desativar controle de " &
                                 "gravacao." &
                                 "nRet " & nRet)
                Else
                    MostraStatus(nIndexCanal, "Controle de gravacao *Desativado*")
                End If


                ' The buffer is disabled even when destroying the logger control failed, so each
                ' port gets both calls.
                nRet = vlib.DisableInputBuffer(nIndexCanal)
                If nRet <> 0 Then
                    MostraStatus(nIndexCanal, "Erro ao habilitar amostras " &
                                    "para a placa." &
                                    "nRet " & nRet)
                End If
            Next
        Next

    End Sub

    Private Sub btnSalvarLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvarLog.Click

        ' WriteAllText replaces any existing file. Each of the three text boxes goes to its own
        ' file in the application folder.
        System.IO.File.WriteAllText(System.AppDomain.CurrentDomain.BaseDirectory() & "Log.txt", memStatus.Text)
        System.IO.File.WriteAllText(System.AppDomain.CurrentDomain.BaseDirectory() & "Log_Entrantes.txt", memEntrantes.Text)
        System.IO.File.WriteAllText(System.AppDomain.CurrentDomain.BaseDirectory() & "Log_Saintes.txt", memSaintes.Text)

        MostraStatus(0, "Logs salvos com sucesso no diretorio " &
            System.AppDomain.CurrentDomain.BaseDirectory)

    End Sub

    ''' <summary>
    ''' Only the status box is cleared; the incoming and outgoing boxes keep their text.
    ''' </summary>
    Private Sub btnLimpaLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLimpaLog.Click
        memStatus.Clear()
    End Sub

    Private Sub vlib_OnCallerID(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnCallerIDEvent) Handles vlib.OnCallerID
        MostraStatus(e.port, " (OnCallerID) - ID:" & e.number)
    End Sub

    Private Sub vlib_OnDigitDetected(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnDigitDetectedEvent) Handles vlib.OnDigitDetected
        Dim nPorta As Int32

        ' With the checkbox off, digits are ignored entirely and nothing is logged.
        If ckMostrarLog.Checked Then 'se habilitado mostra log' 

            'nPorta representa o numero da porta a partir de 1 ate nQtdePlacas * 60 (qtde P8 * 60) '
            'if >30 - > E1 impares' 
            'if <=30 - > E1 pares' 
            If e.port <= 60 Then 'nPorta = Status.nIndice' 
                nPorta = e.port
            Else
                ' Folds the port into the 1 to 60 range of its board block. For example, port 95
                ' gives (94 \ 60) = 1, so 95 - 60 = 35, which is above 30 and takes the incoming
                ' branch; port 120 folds to 60.
                nPorta = e.port - ((e.port - 1) \ 60) * 60
            End If

            If nPorta > 30 Then ' Entrante' 
                ' Chr turns the reported digit code into a character for display.
                MostraStatus(e.port, "MF --------> " & Chr(e.digit))
            Else ' Sainte' 
                MostraStatus(e.port, "MF ---------------------> " & Chr(e.digit))
            End If
        End If

    End Sub

    'ASM: A descricao deste evento esta no manual da e1lib' 
    Private Sub vlib_OnE1Alarm(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnE1AlarmEvent) Handles vlib.OnE1Alarm
        ' Each Case is a single bit value, and alarmData 1 selects the ON text while any other
        ' value selects OFF. Code 1 logs the code itself instead of on/off. A code that combines
        ' bits, such as 3, matches no Case and logs nothing.
        Select Case e.alarmCode
            Case 1
                If e.alarmCode = 1 Then
                    MostraStatus(0, "(OnE1Alarm) - Placa " & e.card & " ->Escorregamento (problema de sincronismo) - " & e.alarmCode)
                End If
            Case 2
                If e.alarmData = 1 Then
                    MostraStatus(0, "(OnE1Alarm) - Placa " & e.card & " ->Alarme remoto ON")
                Else
                    MostraStatus(0, "(OnE1Alarm) - Placa " & e.card & " ->Alarme remoto OFF")
                End If
            Case 4
                If e.alarmData = 1 Then
                    MostraStatus(0, "(OnE1Alarm) - Placa " & e.card & " ->Indicacao de alarme ON")
                Else
                    MostraStatus(0, "(OnE1Alarm) - Placa " & e.card & " ->Indicacao de alarme OFF")
                End If
            Case 8
                If e.alarmData = 1 Then
                    MostraStatus(0, "(OnE1Alarm) - Placa " & e.card & " ->Indicacao de alarme canal 16 ON")
                Else
                    MostraStatus(0, "(OnE1Alarm) - Placa " & e.card & " ->Indicacao de alarme canal 16 OFF")
                End If
            Case 16
                If e.alarmData = 1 Then
                    MostraStatus(0, "(OnE1Alarm) - Placa " & e.card & " ->Perda de sinal ON")
                Else
                    MostraStatus(0, "(OnE1Alarm) - Placa " & e.card & " ->Perda de sinal OFF")
                End If
            Case 32
                If e.alarmData = 1 Then
                    MostraStatus(0, "(OnE1Alarm) - Placa " & e.card & " ->Reservado ON")
                Else
                    MostraStatus(0, "(OnE1Alarm) - Placa " & e.card & " ->Reservado OFF")
                End If
            Case 64
                If e.alarmData = 1 Then
                    MostraStatus(0, "(OnE1Alarm) - Placa " & e.card & " ->Sincronismo de multiquadro ON")
                Else
                    MostraStatus(0, "(OnE1Alarm) - Placa " & e.card & " ->Sincronismo de multiquadro OFF")
                End If
            Case 128
                If e.alarmData = 1 Then
                    MostraStatus(0, "(OnE1Alarm) - Placa " & e.card & " ->Sincronismo de quadro ON")
                Else
                    MostraStatus(0, "(OnE1Alarm) - Placa " & e.card & " ->Sincronismo de quadro OFF")
                End If

        End Select
    End Sub

    Private Sub vlib_OnErrorDetected(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnErrorDetectedEvent) Handles vlib.OnErrorDetected
        MostraStatus(0, "(OnErrorDetected) - Erro: " & e.errorCode)
    End Sub

    Private Sub vlib_OnLoggerEvent(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnLoggerEventEvent) Handles vlib.OnLoggerEvent
        Dim nRet As Integer
        Dim sE1, sCallerID, sOper As String
        Dim dtTempo As TimeSpan
        Dim pEst As IntPtr

        ' Only statuses 22 and 23 do anything; every other listed status, and any unlisted one,
        ' falls through with no action.
        Select Case e.loggerStatus

            Case 1

            Case 2

            Case 3

            Case 4

            Case 5

            Case 6

            Case 7

            Case 20

            Case 21

            Case 22    'LineReady'
                ' The buffer is reused: first for the E1 number, then for the caller ID. Each
                ' string is copied out before the next call overwrites it, and the buffer is freed
                ' before recording starts.
                pEst = Marshal.AllocHGlobal(300)

                nRet = vlib.GetE1Number(e.port, pEst)
                sE1 = Marshal.PtrToStringAnsi(pEst)
                nRet = vlib.GetCallerID(e.port, pEst)
                sCallerID = Marshal.PtrToStringAnsi(pEst)
                Marshal.FreeHGlobal(pEst)


                ' Call type 1 means incoming and any other value means outgoing. The resulting
                ' text then picks which of the two boxes receives the call line.
                If vlib.GetLoggerCallType(e.port) = 1 Then
                    sOper = "Entrante"
                Else
                    sOper = "Sainte"
                End If

                MostraStatus(e.port, "(OnLoggerEvent) - LineReady " & sOper)

                If sOper = "Entrante" Then
                    MostraEntrantes(e.port, sOper & "(OnLoggerEvent) -" &
                                  "(ID: " & sCallerID & ", E1 Nº: " & sE1 & ")")
                Else
                    MostraSaintes(e.port, sOper & "(OnLoggerEvent) -" &
                                  "(ID: " & sCallerID & ", E1 Nº: " & sE1 & ")")
                End If


                'ASM: Pasta onde será gravado o arquivo'
                'ASM: O nome da Pasta será no formato ddMMyyyy'
                'ASM: a partir da data atual'
                ' The clock is read once, so the folder made is the one the path names.
                Dim dtAgora As Date = Now
                ' CreateDirectory does nothing when the folder already exists, so every call on
                ' the same day lands in the same ddMMyyyy folder.
                System.IO.Directory.CreateDirectory(System.AppDomain.CurrentDomain.BaseDirectory() & dtAgora.ToString("dd") & dtAgora.ToString("MM") & dtAgora.ToString("yyyy"))

                ' The file is named port_HHmmss.wav inside the day folder; for example, port 5 at
                ' 14:03:09 gives 5_140309.wav. Two recordings started on the same port within the
                ' same second would get the same name.
                nRet = vlib.RecordFile(e.port, System.AppDomain.CurrentDomain.BaseDirectory() & dtAgora.ToString("dd") & dtAgora.ToString("MM") & dtAgora.ToString("yyyy") & "\\" & e.port & "_" & dtAgora.ToString("HH") & dtAgora.ToString("mm") & dtAgora.ToString("ss") & ".wav", "")

                If nRet <> 0 Then
                    MostraStatus(e.port, "(OnLoggerEvent) - Nao foi possivel gravar arquivo." & "nRet" & nRet)
                End If
                ' The start time is stored even when RecordFile returned an error.
                rcEstat(e.port).dtInicioLogger = Now

            Case 23     'LineOff'
                MostraStatus(e.port, "(OnLoggerEvent) - Logger LineOff")
                ' The end time and count below are updated whether or not stopping the recording
                ' succeeded.
                nRet = vlib.StopRecordFile(e.port)
                If nRet <> 0 Then
                    MostraStatus(e.port, "(OnLoggerEvent) - Erro ao tentar interromper gravacao." & "nRet" & nRet)
                End If

                rcEstat(e.port).dtFimLogger = Now
                ' Duration is end minus start; for example, a start at 10:00:00 and an end at
                ' 10:02:30 give 2 minutes 30 seconds.
                dtTempo = rcEstat(e.port).dtFimLogger.Subtract(rcEstat(e.port).dtInicioLogger)
                rcEstat(e.port).nQtdeLogger = rcEstat(e.port).nQtdeLogger + 1

        End Select

    End Sub

    ''' <summary>
    ''' Uses the same port folding as the digit handler to choose the incoming or outgoing layout.
    ''' The signal is shown as received, without Chr.
    ''' </summary>
    Private Sub vlib_OnR2Received(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnR2ReceivedEvent) Handles vlib.OnR2Received
        Dim nPorta As Int32
        If ckMostrarLog.Checked Then 'se habilitado mostra log'

            'nPorta representa o numero da porta a partir de 1 ate nQtdePlacas * 60 (qtde P8 * 60) '
            'if >30 - > E1 impares' 
            'if <=30 - > E1 pares' 
            If e.port <= 60 Then 'nPorta = nIndice' 
                nPorta = e.port
            Else
                nPorta = e.port - ((e.port - 1) \ 60) * 60
            End If

            If nPorta > 30 Then 'Entrante' 
                MostraStatus(e.port, "R2 ---> " & e.signal)
            Else 'ASM: Sainte'
                MostraStatus(e.port, "R2 --------------------------> " & e.signal)
            End If
        End If
    End Sub

    'Na recepcao deste evento deve se indicar em que objeto a gravacao vai ocorrer; Name = Wav1.' 
    'Na recepcao de CallerID, em uma transferencia entre placas, haverá dois eventos de OnRecordStart; .Name = Wav1' 
    'e outro .Name = Wav2.' 
    Private Sub vlib_OnRecordStart(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnRecordStartEvent) Handles vlib.OnRecordStart
        MostraStatus(e.port, "(OnRecordStart) - Gravando...")
        ' Each start raises both the busy-channel count and the running total shown on the form.
        nCanaisGravando = nCanaisGravando + 1
        lblCanaisEmGravacao.Text = nCanaisGravando
        nTotal = nTotal + 1
        Label8.Text = nTotal
    End Sub

    Private Sub vlib_OnRecordStop(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnRecordStopEvent) Handles vlib.OnRecordStop
        MostraStatus(e.port, "(OnRecordStop) - Parou de gravar")
        ' Only the busy count goes down, so nTotal keeps counting every recording started since
        ' the last activation.
        nCanaisGravando = nCanaisGravando - 1
        lblCanaisEmGravacao.Text = nCanaisGravando
    End Sub

End Class
