''' <summary>
''' A call-recording console that starts a voice-board library, configures each card, puts logger
''' threads on ports and records each detected call to a WAV file. Buttons drive the setup in order:
''' start the library (which sets nQtdePlacas), activate the logger, later deactivate it and shut
''' the library down. Library events then carry the work: logger status 22 starts a recording into
''' an hourly folder, status 23 stops it and updates rcEstat, and OnRecordStart and OnRecordStop
''' keep the live and total counters on screen. Until the library has been started, nQtdePlacas is 0
''' and the activate and deactivate loops do nothing. A loss-of-signal or ISDN link-down alarm stops
''' the recordings on that card's ports.
''' </summary>
Public Class Form1
    Public Const R2 = 0
    Public Const MFC = 1
    ''' <summary>
    ''' One record per port, indexed by e.port: the start time is stored on LineReady, and the end
    ''' time and call count are updated on LineOff.
    ''' </summary>
    Public Structure TrcEstatistica
        Public dtInicioLogger As DateTime
        Public dtFimLogger As DateTime
        Public dtDuracao As DateTime
        Public nQtdeLogger As Integer
    End Structure

    ' As filas abaixo sao contadores para saber quantos programas estao aguardando
    ' o termino de seu tempo de espera ou esperando a liberação do recurso (R2 ou MFC)
    Dim nIndice(360) As Integer
    Dim nEspera(360) As Integer

    'armazenamento dos dados de estatistica para cada canal
    Dim rcEstat(360) As TrcEstatistica
    Dim nQtdePlacas As Integer
    Dim nQtdeCanais As Integer
    ''' <summary>
    ''' Set to 0 when the logger is activated, raised by OnRecordStart and lowered by OnRecordStop,
    ''' so it shows recordings in progress only if each start is matched by a stop.
    ''' </summary>
    Dim nCanaisGravando As Integer
    ''' <summary>
    ''' Running count of recordings started; it is reset by starting the library and by
    ''' Button1_Click.
    ''' </summary>
    Dim nTotal As Integer

    ''' <summary>
    ''' Stops every active recording on a card. It takes the absolute port of the card's channel 1
    ''' and scans 31 consecutive ports; if that port is 61, ports 61 to 91 are checked. A failed
    ''' stop is logged and the loop goes on.
    ''' </summary>
    Private Sub ParaTudo(ByVal Card As Int32)
        Dim nPortaInicio As Int16
        Dim nPortaFim As Int16
        Dim nRet As Int16
        Dim index As Int16

        ' When the driver is not enabled, nothing is touched.
        If vlib.DriverEnabled Then
            nPortaInicio = vlib.GetAbsolutePortNumber(Card, 1)
            nPortaFim = nPortaInicio + 30 'assume que a placa possui 31 canais(30 mais o do sinal)
            For index = nPortaInicio To nPortaFim
                If vlib.IsRecording(index) Then
                    nRet = vlib.StopRecordFile(index)
                    If (nRet <> 0) Then
                        MostraStatus(0,"(ParaTudo) - Erro ao finalizar a Gravacao" & index)
                    End If
                End If
            Next
        End If

    End Sub

    Private Sub Form1_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim nRet As Int32
        ' Shutdown runs only if the driver is up, and its return code is ignored because the form
        ' is already closing.
        If vlib.DriverEnabled Then
            nRet = vlib.ShutdownVoicerLib()
        End If
    End Sub

    Private Sub btnLeiaMe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLeiaMe.Click
        ' Mono on Linux starts no viewer for a text file; there the desktop's opener shows it.
        Try
            System.Diagnostics.Process.Start(AppDomain.CurrentDomain.BaseDirectory() & "LeiaMe.txt")
        Catch ex As System.ComponentModel.Win32Exception
            ' The path is wrapped in quotes so that a base directory containing spaces reaches
            ' xdg-open as one argument.
            System.Diagnostics.Process.Start("xdg-open", """" & AppDomain.CurrentDomain.BaseDirectory() & "LeiaMe.txt""")
        End Try
    End Sub

    Private Sub btnIniciaVoicerLib_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIniciaVoicerLib.Click
        Dim nRet As Int32
        Dim stVersaoBib As String = " "
        Dim nBuffer As IntPtr

        ' One 300-byte unmanaged buffer is reused for both version queries. PtrToStringAnsi copies
        ' up to the first null byte, so each string is read before the next call overwrites the
        ' buffer.
        nBuffer = System.Runtime.InteropServices.Marshal.AllocHGlobal(300)

        nRet = vlib.GetLibVersion(nBuffer, pvTipoVersao.LIB_DLL)
        stVersaoBib = System.Runtime.InteropServices.Marshal.PtrToStringAnsi(nBuffer)
        MostraStatus(0,"(OnFormLoad) - Versao Lib DLL:" & stVersaoBib)

        nRet = vlib.GetLibVersion(nBuffer, pvTipoVersao.LIB_COM)
        stVersaoBib = System.Runtime.InteropServices.Marshal.PtrToStringAnsi(nBuffer)
        MostraStatus(0,"(OnFormLoad) - Versao Lib OCX:" & stVersaoBib)

        System.Runtime.InteropServices.Marshal.FreeHGlobal(nBuffer)

        nTotal = 0
        ' Inicializa a voicerlib
        'Isso tambem pode ser feito configurando as chaves no registry do Windows

        If System.IO.Directory.Exists("\Arquivos de Programas") Then
            ' This folder is tested first, so if both folders exist it wins; if neither exists,
            ' ConfigPath keeps whatever value it had.
            vlib.ConfigPath = "\Arquivos de Programas\VoicerLib4"
        ElseIf System.IO.Directory.Exists("\Program Files") Then
            vlib.ConfigPath = "\Program Files\VoicerLib4"
        End If

        ' The cards are configured only when this returns 0.
        nRet = vlib.StartVoicerLib()
        MostraRetorno(0,nRet, "Inicializacao da Voicerlib")

        If nRet = 0 Then
            vlib.EnableDebug(EventFlags.LOG_ALL)
            Dim nContCards As Int32
            nQtdePlacas = vlib.CardsCount
            ' "/" divides as floating point and the result is rounded into the Integer, so 120
            ' ports give 60 channels; the halving matches the two ports (R2 and MFC) counted per
            ' channel.
            nQtdeCanais = vlib.GetPortsCount / 2
            lblQtdePlacas.Text = nQtdePlacas
            lblQtdeCanais.Text = nQtdeCanais
            ' Setup the boards configurations
            MostraStatus(0,"Versao Driver= " & vlib.DriverVersion)
            MostraStatus(0,"Versao Firmware= " & vlib.FirmwareVersion)
            ' Card numbers are 1-based and the loop covers each card the library reports.
            For nContCards = 1 To vlib.GetCardsCount
                'Set synchronization
                vlib.SetCardSyncMode(nContCards, 1)
                ' The status is written without checking the setting call, so this message appears
                ' even if the call failed.
                MostraStatus(nContCards,"Sincronismo da placa configurado com sucesso")
                'Set automatic alarm handling
                vlib.SetAlarmMode(nContCards, 2)
                MostraStatus(nContCards,"Alarme automatico configurado com sucesso")
                'redefine comportamento do CRC4
                vlib.SetE1CRC4Option(nContCards, 1, 1)
                vlib.SetE1CRC4Option(nContCards, 2, 1)
                MostraStatus(nContCards,"CRC4 configurado com sucesso")
            Next
        Else
            MostraStatus(0,"Erro na inicializacao.nRet : " & nRet)
        End If
    End Sub

    Private Sub btnFinalizaVoicerLib_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinalizaVoicerLib.Click
        Dim nRet As Integer

        nRet = vlib.ShutdownVoicerLib()
        If nRet = 0 Then
            MostraStatus(0,"Placa finalizada com sucesso")
        Else
            MostraStatus(0,"Erro ao finalizar placa.nRet " & nRet)
        End If
    End Sub

    Private Sub btnAtivaLogger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAtivaLogger.Click
        Dim nRet As Integer
        Dim nCard As Integer
        Dim nIndexCanal As Integer
        Dim nInicio As Integer
        Dim nFim As Integer

        'inicializa variável de contagem
        nCanaisGravando = 0

        ' Each card owns a block of 60 ports, and only the first 30 get a logger: card 1 uses
        ' ports 1 to 30, card 2 uses ports 61 to 90.
        For nCard = 1 To nQtdePlacas 'Threads exnd: 30(Canais) * 2(Portas R2 e MFC) = 60 Threads por placa
            nInicio = 60 * (nCard - 1) + 1
            nFim = nInicio + 30 - 1
            'alocando as threads para a placa exnd
            For nIndexCanal = nInicio To (nFim)
                ' Cria thread logger
                nRet = vlib.CreateLoggerVELRANEX(nIndexCanal, 1)
                ' This line is logged before nRet is checked, so it appears even when creation
                ' failed.
                MostraStatus(nIndexCanal, "Criou thread logger")
                ' The format and input buffer are set only on ports whose logger was created.
                If nRet <> 0 Then
                    MostraStatus(nIndexCanal, "Erro ao criar controle de gravacao.nRet " & nRet)
                Else
                    ' Set compression
                    nRet = vlib.SetRecordFormat(nIndexCanal, pvFileFormat.ffWave49)
                    If nRet <> 0 Then
                        MostraStatus(nIndexCanal, "Erro ao setar formato de gravacao como Wave49.nRet " & nRet)
                    End If

                    ' Need to record the audio for MAPI human voice detection
                    nRet = vlib.EnableInputBuffer(nIndexCanal, pvEnablePort.epInputBufferEnabled)
                    If (nRet <> 0) Then
                        MostraStatus(nIndexCanal, "Erro ao habilitar amostras para a placa.nRet " & nRet)
                    End If
                End If
            Next
        Next
    End Sub

    Private Sub btnDesativaLogger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDesativaLogger.Click
        Dim nRet As Integer
        Dim nCard As Integer
        Dim nIndexCanal As Integer
        Dim nInicio As Integer
        Dim nFim As Integer

        ' Uses the same port ranges as activation, so each logger that was created is destroyed.
        For nCard = 1 To nQtdePlacas 'Threads = 30(Canais) * 2(Portas R2 e MFC) = 60 Threads por placa
            nInicio = 60 * (nCard - 1) + 1
            nFim = nInicio + 30 - 1

            'alocando as threads para a placa exnd
            For nIndexCanal = nInicio To nFim
                nRet = vlib.DestroyLoggerVELRANEX(nIndexCanal)
                If nRet <> 0 Then
                    MostraStatus(nIndexCanal, "Erro ao desativar controle de gravacao.nRet " & nRet)
                Else
                    MostraStatus(nIndexCanal, "Controle de gravacao *Desativado*")
                End If

                ' The input buffer is disabled even when DestroyLoggerVELRANEX failed.
                nRet = vlib.DisableInputBuffer(nIndexCanal)
                If (nRet <> 0) Then
                    MostraStatus(nIndexCanal, "Erro ao desabilitar amostras para a placa.nRet " & nRet)
                End If
            Next
        Next
    End Sub

    Private Sub btnSalvarLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvarLog.Click
        ' Each file is overwritten, not appended, in the application's base directory, which must
        ' be writable.
        System.IO.File.WriteAllText(AppDomain.CurrentDomain.BaseDirectory() & "Log.txt", memStatus.Text)
        System.IO.File.WriteAllText(AppDomain.CurrentDomain.BaseDirectory() & "Log_Entrantes.txt", memEntrantes.Text)
        System.IO.File.WriteAllText(AppDomain.CurrentDomain.BaseDirectory() & "Log_Saintes.txt", memSaintes.Text)

        MostraStatus(0,"Logs salvos com sucesso no diretorio " & AppDomain.CurrentDomain.BaseDirectory())
    End Sub

    Private Sub btnLimpaLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLimpaLog.Click
        ' Only the general status pane is cleared; the incoming and outgoing panes keep their
        ' text.
        memStatus.Clear()
    End Sub

    Private Sub vlib_OnCallerID(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnCallerIDEvent) Handles vlib.OnCallerID
        MostraStatus(e.port," (OnCallerID) - ID:" & e.number)
    End Sub

    Private Sub vlib_OnE1Alarm(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnE1AlarmEvent) Handles vlib.OnE1Alarm
        ' Each Case matches a single alarm code exactly. A code outside these values, or a
        ' combined code, is ignored.
        Select Case e.alarmCode
            Case 1
                If e.alarmCode = 1 Then
                    ' Unlike the other cases, this message shows alarmCode and not alarmData, so
                    ' the ON and OFF states print the same text.
                    MostraStatus(0,"(OnE1Alarm) - Placa " & e.card & " ->Escorregamento (problema de sincronismo) - " & e.alarmCode)
                End If
            Case 2
                If e.alarmData = 1 Then
                    MostraStatus(0,"(OnE1Alarm) - Placa " & e.card & " ->Alarme remoto ON")
                Else
                    MostraStatus(0,"(OnE1Alarm) - Placa " & e.card & " ->Alarme remoto OFF")
                End If
            Case 4
                If e.alarmData = 1 Then
                    MostraStatus(0,"(OnE1Alarm) - Placa " & e.card & " ->Indicacao de alarme ON")
                Else
                    MostraStatus(0,"(OnE1Alarm) - Placa " & e.card & " ->Indicacao de alarme OFF")
                End If
            Case 8
                If e.alarmData = 1 Then
                    MostraStatus(0,"(OnE1Alarm) - Placa " & e.card & " ->Indicacao de alarme canal 16 ON")
                Else
                    MostraStatus(0,"(OnE1Alarm) - Placa " & e.card & " ->Indicacao de alarme canal 16 OFF")
                End If
            Case 16
                If e.alarmData = 1 Then
                    MostraStatus(0,"(OnE1Alarm) - Placa " & e.card & " ->Perda de sinal ON")
                    ' Recording on the card stops at once; the logger threads stay alive, so the
                    ' next LineReady can record again after the signal returns.
                    Call ParaTudo(e.card)
                Else
                    MostraStatus(0,"(OnE1Alarm) - Placa " & e.card & " ->Perda de sinal OFF")
                End If
            Case 32
                If e.alarmData = 1 Then
                    MostraStatus(0,"(OnE1Alarm) - Placa " & e.card & " ->Reservado ON")
                Else
                    MostraStatus(0,"(OnE1Alarm) - Placa " & e.card & " ->Reservado OFF")
                End If
            Case 64
                If e.alarmData = 1 Then
                    MostraStatus(0,"(OnE1Alarm) - Placa " & e.card & " ->Sincronismo de multiquadro ON")
                Else
                    MostraStatus(0,"(OnE1Alarm) - Placa " & e.card & " ->Sincronismo de multiquadro OFF")
                End If
            Case 128
                If e.alarmData = 1 Then
                    MostraStatus(0,"(OnE1Alarm) - Placa " & e.card & " ->Sincronismo de quadro ON")
                Else
                    MostraStatus(0,"(OnE1Alarm) - Placa " & e.card & " ->Sincronismo de quadro OFF")
                End If
            Case 256
                If e.alarmData = 1 Then
                    MostraStatus(0,"(OnE1Alarm) - Placa " & e.card & " ->ISDN LINKDOWN ON")
                    ' A link-down is handled like a loss of signal: every recording on the card is
                    ' stopped.
                    Call ParaTudo(e.card)
                Else
                    MostraStatus(0,"(OnE1Alarm) - Placa " & e.card & " ->ISDN LINKDOWN OFF")
                End If
        End Select
    End Sub

    Private Sub vlib_OnErrorDetected(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnErrorDetectedEvent) Handles vlib.OnErrorDetected
        MostraStatus(0,"(OnErrorDetected) - Erro: " & e.errorCode)
    End Sub

    Private Sub vlib_OnLoggerEvent(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnLoggerEventEvent) Handles vlib.OnLoggerEvent
        Dim nRet As Int32
        Dim E1Number As String
        Dim stIDB As String
        Dim stTipo As String

        'determina quantos msegundos durou a gravação
        Dim TempoGravando As TimeSpan

        ' VB Case blocks do not fall through, so statuses 1 to 7, 20 and 21 match empty blocks and
        ' are ignored; only 22 (LineReady) and 23 (LineOff) act.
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
            Case 22
                ' This guard stops a repeated LineReady from starting a second recording on a port
                ' that is already recording.
                If Not vlib.IsRecording(e.port) Then
                    Dim nBuffer As IntPtr
                    ' The same buffer serves both queries; E1Number is copied out before
                    ' GetCallerID overwrites it.
                    nBuffer = System.Runtime.InteropServices.Marshal.AllocHGlobal(300)
                    nRet = vlib.GetE1Number(e.port, nBuffer)
                    E1Number = System.Runtime.InteropServices.Marshal.PtrToStringAnsi(nBuffer)
                    nRet = vlib.GetCallerID(e.port, nBuffer)
                    stIDB = System.Runtime.InteropServices.Marshal.PtrToStringAnsi(nBuffer)
                    System.Runtime.InteropServices.Marshal.FreeHGlobal(nBuffer)

                    ' Call type 1 is treated as incoming and any other value as outgoing, which
                    ' decides whether memEntrantes or memSaintes gets the line.
                    If vlib.GetLoggerCallType(e.port) = 1 Then
                        stTipo = "Entrante"
                    Else
                        stTipo = "Sainte"
                    End If

                    MostraStatus(e.port,"(OnLoggerEvent) - LineReady " & stTipo)

                    If stTipo = "Entrante" Then

                        MostraEntrantes(e.port,stTipo & "(OnLoggerEvent) -(ID: " & stIDB & ", E1 Nº: " & E1Number & ")")
                    Else
                        MostraSaintes(e.port,stTipo & "(OnLoggerEvent) -(ID: " & stIDB & ", E1 Nº: " & E1Number & ")")
                    End If


                    'inicia a gravacao
                    ' The clock is read once, so the folder made is the one the path names.
                    Dim dtAgora As Date = Now
                    ' The folder is named day, month, year, then underscore and hour, under the
                    ' base directory. CreateDirectory does nothing if the folder already exists.
                    System.IO.Directory.CreateDirectory(AppDomain.CurrentDomain.BaseDirectory() & dtAgora.ToString("dd") & dtAgora.ToString("MM") & dtAgora.ToString("yyyy") & "_" & dtAgora.ToString("HH"))

                    ' The file is named by port and time: port 7 at 14:05:09 writes 7_140509.wav
                    ' in the _14 folder. Two calls on one port within the same second map to the
                    ' same name.
                    nRet = vlib.RecordFile(e.port, AppDomain.CurrentDomain.BaseDirectory() & dtAgora.ToString("dd") & dtAgora.ToString("MM") & dtAgora.ToString("yyyy") & "_" & dtAgora.ToString("HH") & "\" & e.port & "_" & dtAgora.ToString("HH") & dtAgora.ToString("mm") & dtAgora.ToString("ss") & ".wav", "")
                    ' A failure is only logged; the start time below is still stored, but LineOff
                    ' will find the port not recording and will leave the statistics alone.
                    If (nRet <> 0) Then
                        MostraStatus(e.port,"(OnLoggerEvent) - Nao foi possivel gravar arquivo.nRet" & nRet)
                    End If
                    'armazena o horario de inicio da gravação (atualização da estatística)
                    rcEstat(e.port).dtInicioLogger = Now
                Else
                    MostraStatus(e.port,"(OnLoggerEvent) - LineReady - ERRO - Já estava gravando")
                End If
            Case 23
                ' The statistics are updated only when a recording was running, so a LineOff
                ' without a LineReady does not raise the count.
                If vlib.IsRecording(e.port) Then
                    MostraStatus(e.port,"(OnLoggerEvent) - Logger LineOff")
                    'pare a gravacao
                    nRet = vlib.StopRecordFile(e.port)
                    If (nRet <> 0) Then
                        MostraStatus(e.port,"(OnLoggerEvent) - Erro ao tentar interromper gravacao.nRet" & nRet)
                    End If
                    'armazena o horario de termino da gravação e calcula o tempo gravando(atualização da estatística)
                    rcEstat(e.port).dtFimLogger = Now
                    ' The duration is the end time minus the start time stored at LineReady: a
                    ' start at 10:00:05 and an end at 10:02:35 give 2 minutes 30 seconds.
                    TempoGravando = rcEstat(e.port).dtFimLogger.Subtract(rcEstat(e.port).dtInicioLogger)
                    rcEstat(e.port).nQtdeLogger = rcEstat(e.port).nQtdeLogger + 1
                Else
                    MostraStatus(e.port,"(OnLoggerEvent) - LineOff - ERRO - Não estava gravando")
                End If
        End Select
    End Sub

    Private Sub vlib_OnRecordStart(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnRecordStartEvent) Handles vlib.OnRecordStart
        MostraStatus(e.port,"(OnRecordStart) - Gravando...")

        'incrementa contador de canais gravando
        nCanaisGravando = nCanaisGravando + 1
        lblCanaisEmGravacao.Text = nCanaisGravando
        ' Unlike nCanaisGravando, this total is never lowered, so it counts every recording since
        ' the last reset.
        nTotal = nTotal + 1
        Label8.Text = nTotal
    End Sub

    Private Sub vlib_OnRecordStop(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnRecordStopEvent) Handles vlib.OnRecordStop
        MostraStatus(e.port,"(OnRecordStop) - Parou de gravar")

        'decrementa contador de canais gravando
        nCanaisGravando = nCanaisGravando - 1
        ' A stop with no matching start, such as one for a recording begun before the counter was
        ' reset at activation, can drive this counter below zero.
        lblCanaisEmGravacao.Text = nCanaisGravando
    End Sub

    ''' <summary>
    ''' Resets only the running total; the count of recordings in progress is left as it is.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        nTotal = 0
    End Sub

End Class
