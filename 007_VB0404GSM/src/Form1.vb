Option Explicit On
Option Strict Off

Imports VB0404GSM.Module1

Public Class Form1

    ''' <summary>
    ''' Upper bound of nFlagReady, and so the highest port number the ready checks can index.
    ''' </summary>
    Public Const MAXCANAIS As Integer = 4

    ''' <summary>
    ''' Rewrites the caller's string in place, since it is passed ByRef. Letters whose code and
    ''' target are equal (ä, à, Ä, è, é, É, ì, ò, ö, Ö, ù, ç, ñ, Ñ) stay as they are. The rest fold
    ''' to a plain ASCII letter, and Ç becomes lowercase ç. Each Replace swaps one character for
    ''' one, so the length never changes. Example: "Ação Ê" becomes "Açao E".
    ''' </summary>
    Private Sub Converte(ByRef szMensagem As String)

        szMensagem = szMensagem.Replace(Microsoft.VisualBasic.ChrW(228), Convert.ToChar(228)) ' ä Tremas Maiúscula e minusculas
        szMensagem = szMensagem.Replace(Microsoft.VisualBasic.ChrW(224), Convert.ToChar(224)) ' à Crase Maiúscula e minusculas
        szMensagem = szMensagem.Replace(Microsoft.VisualBasic.ChrW(225), Convert.ToChar(97)) ' á -> 
        szMensagem = szMensagem.Replace(Microsoft.VisualBasic.ChrW(226), Convert.ToChar(97)) ' â -> 
        szMensagem = szMensagem.Replace(Microsoft.VisualBasic.ChrW(227), Convert.ToChar(97)) ' ã -> 
        szMensagem = szMensagem.Replace(Microsoft.VisualBasic.ChrW(196), Convert.ToChar(196)) ' Ä -> 
        szMensagem = szMensagem.Replace(Microsoft.VisualBasic.ChrW(193), Convert.ToChar(65)) ' Á -> 
        szMensagem = szMensagem.Replace(Microsoft.VisualBasic.ChrW(192), Convert.ToChar(65)) ' À -> 
        szMensagem = szMensagem.Replace(Microsoft.VisualBasic.ChrW(194), Convert.ToChar(65)) ' Â -> 
        szMensagem = szMensagem.Replace(Microsoft.VisualBasic.ChrW(195), Convert.ToChar(65)) ' Ã -> 
        szMensagem = szMensagem.Replace(Microsoft.VisualBasic.ChrW(232), Convert.ToChar(232)) ' è -> 
        szMensagem = szMensagem.Replace(Microsoft.VisualBasic.ChrW(233), Convert.ToChar(233)) ' é -> 
        szMensagem = szMensagem.Replace(Microsoft.VisualBasic.ChrW(234), Convert.ToChar(101)) ' ê -> 
        szMensagem = szMensagem.Replace(Microsoft.VisualBasic.ChrW(235), Convert.ToChar(101)) ' ë -> 
        szMensagem = szMensagem.Replace(Microsoft.VisualBasic.ChrW(200), Convert.ToChar(69)) ' È -> 
        szMensagem = szMensagem.Replace(Microsoft.VisualBasic.ChrW(201), Convert.ToChar(201)) ' É -> 
        szMensagem = szMensagem.Replace(Microsoft.VisualBasic.ChrW(202), Convert.ToChar(69)) ' Ê -> 
        szMensagem = szMensagem.Replace(Microsoft.VisualBasic.ChrW(203), Convert.ToChar(69)) ' Ë -> 
        szMensagem = szMensagem.Replace(Microsoft.VisualBasic.ChrW(236), Convert.ToChar(236)) ' ì -> 
        szMensagem = szMensagem.Replace(Microsoft.VisualBasic.ChrW(237), Convert.ToChar(105)) ' í -> 
        szMensagem = szMensagem.Replace(Microsoft.VisualBasic.ChrW(239), Convert.ToChar(105)) ' ï -> 
        szMensagem = szMensagem.Replace(Microsoft.VisualBasic.ChrW(238), Convert.ToChar(105)) ' î -> 
        szMensagem = szMensagem.Replace(Microsoft.VisualBasic.ChrW(205), Convert.ToChar(73)) ' Í -> 
        szMensagem = szMensagem.Replace(Microsoft.VisualBasic.ChrW(206), Convert.ToChar(73)) ' Î -> 
        szMensagem = szMensagem.Replace(Microsoft.VisualBasic.ChrW(242), Convert.ToChar(242)) ' ò -> 
        szMensagem = szMensagem.Replace(Microsoft.VisualBasic.ChrW(243), Convert.ToChar(111)) ' ó -> 
        szMensagem = szMensagem.Replace(Microsoft.VisualBasic.ChrW(246), Convert.ToChar(246)) ' ö -> 
        szMensagem = szMensagem.Replace(Microsoft.VisualBasic.ChrW(244), Convert.ToChar(111)) ' ô -> 
        szMensagem = szMensagem.Replace(Microsoft.VisualBasic.ChrW(214), Convert.ToChar(214)) ' Ö -> 
        szMensagem = szMensagem.Replace(Microsoft.VisualBasic.ChrW(212), Convert.ToChar(79)) ' Ô -> 
        szMensagem = szMensagem.Replace(Microsoft.VisualBasic.ChrW(249), Convert.ToChar(249)) ' ù -> 
        szMensagem = szMensagem.Replace(Microsoft.VisualBasic.ChrW(252), Convert.ToChar(117)) ' ü -> 
        szMensagem = szMensagem.Replace(Microsoft.VisualBasic.ChrW(250), Convert.ToChar(117)) ' ú -> 
        szMensagem = szMensagem.Replace(Microsoft.VisualBasic.ChrW(251), Convert.ToChar(117)) ' û -> 
        szMensagem = szMensagem.Replace(Microsoft.VisualBasic.ChrW(217), Convert.ToChar(85)) ' Ù -> 
        szMensagem = szMensagem.Replace(Microsoft.VisualBasic.ChrW(220), Convert.ToChar(85)) ' Ü -> 
        szMensagem = szMensagem.Replace(Microsoft.VisualBasic.ChrW(218), Convert.ToChar(85)) ' Ú -> 
        szMensagem = szMensagem.Replace(Microsoft.VisualBasic.ChrW(219), Convert.ToChar(85)) ' Û -> 
        szMensagem = szMensagem.Replace(Microsoft.VisualBasic.ChrW(231), Convert.ToChar(231)) ' ç -> 
        szMensagem = szMensagem.Replace(Microsoft.VisualBasic.ChrW(199), Convert.ToChar(231)) ' Ç -> 
        szMensagem = szMensagem.Replace(Microsoft.VisualBasic.ChrW(241), Convert.ToChar(241)) ' ñ -> 
        szMensagem = szMensagem.Replace(Microsoft.VisualBasic.ChrW(209), Convert.ToChar(209)) ' Ñ -> 
        szMensagem = szMensagem.Replace(Microsoft.VisualBasic.ChrW(255), Convert.ToChar(121)) ' ÿ -> 

    End Sub

#Region "Adapta controles para Windows Mobile"

    ''' <summary>
    ''' Declared with upper bound MAXCANAIS, so it has slots 0 to 4 and port numbers 1 to 4 fit.
    ''' Indexing it with a higher port raises IndexOutOfRangeException, both in the ready checks and
    ''' in OnGSMReady. 0 means the port may not be used, and 1 means OnGSMReady last reported it
    ''' ready. Only btnCriaThread_Click and vlib_OnGSMReady write it.
    ''' </summary>
    Private nFlagReady(MAXCANAIS) As Integer 'Inicia em 0 - Controla se o evento GSMReady da porta atual é OK
    Private nRestricao As Integer

#End Region

    Dim nDebug As Integer = 1 ' <<-- Aqui voce pode alterar para nao gerar Log

    ''' <summary>
    ''' ConfigPath is set only when one of the two folders exists at the root of the current drive,
    ''' the Portuguese name first. Otherwise it keeps whatever the control holds.
    ''' </summary>
    Private Sub btnIniciaVoicerlib_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIniciaVoicerlib.Click
        Dim nRet As Short

#Region "Ajusta o caminho para as configuraçoes"
        ' Se estivermos usando PocketPC, ajustar e gerar o path
        If System.IO.Directory.Exists("\Arquivos de Programas") Then
            vlib.ConfigPath = "\Arquivos de Programas\VoicerLib4\"
        ElseIf System.IO.Directory.Exists("\Program Files") Then
            vlib.ConfigPath = "\Program Files\VoicerLib4\"
        End If
#End Region

        'Inicializa a VoicerLib.
        nRet = vlib.StartVoicerLib()
        Module1.MostraRetorno(0, nRet, "VoicerLib ok")

        ' Enabled whatever StartVoicerLib returned; the result is only logged.
        btnEnviarSMS.Enabled = True
    End Sub

    ''' <summary>
    ''' Shutdown is attempted only while DriverEnabled is True, so closing without having started
    ''' the library makes no call. A failure is logged and the form still closes.
    ''' </summary>
    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim nRet As Short

        If (vlib.DriverEnabled = True) Then
            'Desinstala a bilbioteca
            nRet = vlib.ShutdownVoicerLib()
            If (nRet <> 0) Then MostraStatus(0, "(FormClosed) - Erro ao finalizar a VoicerLib.nRet " & nRet.ToString)
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim sVersao As String
        Dim nRet As Short
        Dim pStr As IntPtr

        ' Para Versoes anteriores a 1.29
        sVersao = " "
        ' One 100-byte buffer serves both version queries and is freed only after the second
        ' string is copied out. The second argument picks which version is written: 0 for the one
        ' logged as DLL, 1 for OCX.
        pStr = System.Runtime.InteropServices.Marshal.AllocHGlobal(100)
        nRet = vlib.GetLibVersion(pStr, pvTipoVersao.LIB_DLL)
        sVersao = System.Runtime.InteropServices.Marshal.PtrToStringAnsi(pStr)
        MostraStatus(0, "(OnFormLoad) - Versao Lib DLL:" & sVersao)

        nRet = vlib.GetLibVersion(pStr, pvTipoVersao.LIB_COM)
        sVersao = System.Runtime.InteropServices.Marshal.PtrToStringAnsi(pStr)
        MostraStatus(0, "(OnFormLoad) - Versao Lib OCX:" & sVersao)
        System.Runtime.InteropServices.Marshal.FreeHGlobal(pStr)

        txtArquivo.Text = System.AppDomain.CurrentDomain.BaseDirectory & "teste.wav"
    End Sub

    Private Sub btnLeiaMe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLeiaMe.Click
        'Mostra o arquivo de Leia Me no notepad, possui informa  coes de atualizacao da lib e do programa
        ' Mono on Linux starts no viewer for a text file; there the desktop's opener shows it.
        Try
            System.Diagnostics.Process.Start(System.AppDomain.CurrentDomain.BaseDirectory & "LeiaMe.txt")
        Catch ex As System.ComponentModel.Win32Exception
            System.Diagnostics.Process.Start("xdg-open", """" & System.AppDomain.CurrentDomain.BaseDirectory & "LeiaMe.txt""")
        End Try
    End Sub

    Private Sub btnCriaThread_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCriaThread.Click
        Dim nRet As Short
        Dim nCurrentPort As Integer

#Region "Obtem o numero de portas disponiveis no sistema"
        Module1.MostraStatus(0, "Inicializando os modulos GSM aguarde...")
        Dim nMaxPorts As Short
        nMaxPorts = vlib.GetPortsCount()
#End Region

        ' Ports run from 1 to GetPortsCount, and a count of 0 skips the body. Each pass sets that
        ' port's ready flag to 0 before CreateGSMThread. Every gated button then refuses the port
        ' until OnGSMReady reports it with a nonzero state. A count above MAXCANAIS makes that
        ' reset throw for port 5.
        For nCurrentPort = 1 To nMaxPorts
        'Inicilaliza a porta para receber chamadas

#Region "Configuraçoes de Porta GSM"

            ' These options go to each port of the loop. They are written only when a box is
            ' checked; an unchecked box leaves the setting as it was, whereas btnConfigurar_Click
            ' writes 0.
            If (ckbConfirmation.Checked) Then
                nRet = vlib.ConfigGSMThread(nCurrentPort, 6, 1)
                If nRet <> 0 Then MostraRetorno(nCurrentPort, nRet, "ConfigGSMThread - Message Confirmation")
            End If

            If (ckbFlashSMS.Checked) Then
                'Para tratar SMS Flash USSD na notificacao de mensagem na tela
                nRet = vlib.ConfigGSMThread(nCurrentPort, 2, 1)
                ' Codes 2 and 7 are both switched on together, and a failure of either is logged
                ' under the same "USSD Enable" label.
                If nRet <> 0 Then MostraRetorno(nCurrentPort, nRet, "ConfigGSMThread - USSD Enable")
                nRet = vlib.ConfigGSMThread(nCurrentPort, 7, 1)
                If nRet <> 0 Then MostraRetorno(nCurrentPort, nRet, "ConfigGSMThread - USSD Enable")
            End If

            ' #### Ao criar a Thread GSM automaticamente é criada a thread da Call Progress portanto agora você pode destruir a call progress e recriar 
            ' utilizando CreateCallProgress( com um arquivo mais robusto 
            ' 1. destruir a call progress (DestroyCallProgress)
            ' 2. Criar a call progress com um arquivo customizado (CreateCallProgress)
            ' 3. Ajsutar o ambiente (SetRecordFormat, EnableInputBuffer e etc)
            ' 4. Criar a thread GSM (CreateGSMThread)
            ' 5. Configurar a Thread GSM (ConfigGSMThread)

            ' #### ZERA A READY #### - Se a Ready não for zerado entao o Windows Mobile 6 recebe automaticamente upon Thread START e não espera o OnInputRing devido a Call Progress On
            nFlagReady(nCurrentPort) = 0

            ' #### CRIA THREAD GSM ####
            nRet = vlib.CreateGSMThread(nCurrentPort)
            ' Each failure from here on leaves the sub at once. Later ports are not set up, and
            ' ports already done keep their threads.
            If nRet <> 0 Then
                Module1.MostraRetorno(nCurrentPort, nRet, "CreateGSMThread")
                Exit Sub
            End If

            ' #### USER RECORD FORMAT - ZERO ####
            nRet = vlib.CreateCallProgress(nCurrentPort, "cp_default.cfg")
            ' Created only after CreateGSMThread has succeeded for this port.
            If nRet <> 0 Then
                Module1.MostraRetorno(nCurrentPort, nRet, "CreateCallProgress")
                Exit Sub
            End If

            ' ### GRAVAR UM WAVEULAW -> Thread GSM MODEM GSM não grava em PCM ### 
            nRet = vlib.SetRecordFormat(nCurrentPort, pvFileFormat.ffWaveULaw)
            ' Record and play formats are both set to 0 here, before EnableInputBuffer. RecordFile
            ' and PlayFile later rely on them without setting them again.
            If nRet <> 0 Then
                Module1.MostraRetorno(nCurrentPort, nRet, "SetRecordFormat WaveULaw")
                Exit Sub
            End If

            ' ### RETORNAR PARA PCM PARA A AMOSTRAGEM SER DECODIFICADA PARA PCM -> Thread GSM MODEM GSM não grava em PCM ###
            nRet = vlib.SetPlayFormat(nCurrentPort, pvFileFormat.ffWaveULaw)
            If nRet <> 0 Then
                Module1.MostraRetorno(nCurrentPort, nRet, "SetPlayFormat WaveULaw")
                Exit Sub
            End If

            ' #### HABILITA INPUT BUFFER ####
            nRet = vlib.EnableInputBuffer(nCurrentPort, pvEnablePort.epInputBufferEnabled)
            ' Opened last here and closed last in btnDestroiThread_Click, after
            ' DestroyCallProgress.
            If nRet <> 0 Then
                Module1.MostraRetorno(nCurrentPort, nRet, "EnableInputBuffer")
                Exit Sub
            End If
#End Region

        Next

    End Sub

    Private Sub btnFinalizaVoicerlib_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinalizaVoicerlib.Click
        Dim nRet As Short

        'Desinstala a bilbioteca
        nRet = vlib.ShutdownVoicerLib()
        Module1.MostraRetorno(0, nRet, "ShutdownVoicerLib")

    End Sub

    ''' <summary>
    ''' Tears each port down in reverse of creation: call progress, then GSM thread, then input
    ''' buffer. The first failure leaves the sub, so later ports stay up and btnEnviarSMS is not
    ''' touched.
    ''' </summary>
    Private Sub btnDestroiThread_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDestroiThread.Click
        Dim nRet As Short
        Dim nTotal As Short, nCurrentPort As Short

#Region "Obtem o numero de portas disponiveis no sistema"
        nTotal = vlib.GetPortsCount()
#End Region

        For nCurrentPort = 1 To nTotal
            ' #### DESTROI THREAD DE CALL PROGRESS ####
            ' A Call Progress depende do resourse de Input Buffer que deve permanecer aberto até quando ela foi destruída
            nRet = vlib.DestroyCallProgress(nCurrentPort)
            If nRet <> 0 Then
                Module1.MostraRetorno(nCurrentPort, nRet, "DestroyCallProgress")
                Exit Sub
            End If

            ' #### DESTROI THREAD GSM ####
            ' ATENÇÃO - >>
            ' Devido à maneira p/ terminar a thread GSM foi modificada na VoicerLib 1.40,
            ' volver a criar threads de GSM e atendimento no mesmo processo sem terminá-lo pode causar comportamento indesejado!
            nRet = vlib.DestroyGSMThread(nCurrentPort)
            If nRet <> 0 Then
                Module1.MostraRetorno(nCurrentPort, nRet, "DestroyGSMThread")
                Exit Sub
            End If

            ' Reached only when DestroyGSMThread returned 0, so this logs the success.
            Module1.MostraRetorno(nCurrentPort, nRet, "DestroyGSMThread")
            ' #### FECHA O INPUT BUFFER ####
            nRet = vlib.DisableInputBuffer(nCurrentPort)

            If nRet <> 0 Then
                Module1.MostraRetorno(nCurrentPort, nRet, "DisableInputBuffer")
                Exit Sub
            End If
        Next
        ' Reached only when every port was torn down without error.
        btnEnviarSMS.Enabled = True
    End Sub

#Region "Eventos"

    ''' <summary>
    ''' Each successful dial enables call progress here, and btnDesligar_Click disables it again
    ''' after HangUp. Those two places keep it in step.
    ''' </summary>
    Private Sub vlib_OnAfterDial(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnAfterDialEvent) Handles vlib.OnAfterDial
        Dim nRet As Short
        Module1.MostraStatus(e.port, "(OnAfterDial) - Discou com sucesso")

        'Habilita supervisao de linha, para poder monitorar atendimento/abandono
        nRet = vlib.EnableCallProgress(e.port, pvTipoCP.cpTypeAll) 'Habilita a supervisao de linha variavel
        If (nRet <> 0) Then Module1.MostraRetorno(e.port, nRet, "(OnAfterDial) - Habilitou supervisao de linha ALL")

    End Sub

    Private Sub vlib_OnAnswerDetected(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnAnswerDetectedEvent) Handles vlib.OnAnswerDetected
        Module1.MostraStatus(e.port, "(OnAnswerDetected) - Atendeu")
        ' Essa porta quando atendida deverá ser desligada logo apos quando termminar a informacao, veja btnDesligar_Click
    End Sub

    Private Sub vlib_OnBusyDetected(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnBusyDetectedEvent) Handles vlib.OnBusyDetected
        Module1.MostraStatus(e.port, "(OnBusyDetected) - Ocupado")
    End Sub

    Private Sub vlib_OnCallerID(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnCallerIDEvent) Handles vlib.OnCallerID
        Module1.MostraStatus(e.port, "(OnCallerID) ID: " & e.number)
    End Sub

    Private Sub vlib_OnCalling(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnCallingEvent) Handles vlib.OnCalling
        Module1.MostraStatus(e.port, "(OnCalling) - Chamando...")
    End Sub

    ''' <summary>
    ''' Turns sending back on, so an error on the port unblocks btnEnviarSMS just as OnGSMSMSSent
    ''' does. It then asks for a signal reading, which is fetched in vlib_OnGSMSignalQuality.
    ''' </summary>
    Private Sub vlib_OnGSMError(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnGSMErrorEvent) Handles vlib.OnGSMError
        Dim nRet As Short

        If (btnEnviarSMS.Enabled = False) Then
            btnEnviarSMS.Enabled = True
        End If
        MostraStatus(e.port, "(OnGSMError) - State " & e.state.ToString)
        'Solicita a qualidade do sinal
        nRet = vlib.GSMCheckSignalQuality(e.port)
        If (nRet <> 0) Then MostraRetorno(e.port, nRet, "(OnGSMError) - Erro ao solicitar a qualidade do sinal")
    End Sub

    Private Sub vlib_OnGSMMemory(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnGSMMemoryEvent) Handles vlib.OnGSMMemory
        Dim sMemoria As String, nRet As Short, pStrMemoria As IntPtr
        sMemoria = " "
        ' Pattern used by the event handlers: the library fills a 300-byte unmanaged buffer.
        ' PtrToStringAnsi copies it, up to the first zero byte, into a managed string, and the
        ' buffer is freed before return.
        pStrMemoria = System.Runtime.InteropServices.Marshal.AllocHGlobal(300)
        nRet = vlib.GSMGetMemory(e.port, pStrMemoria)
        sMemoria = System.Runtime.InteropServices.Marshal.PtrToStringAnsi(pStrMemoria)
        Module1.MostraStatus(e.port, "(OnGSMMemory) - " & sMemoria)
        System.Runtime.InteropServices.Marshal.FreeHGlobal(pStrMemoria)
    End Sub

    Private Sub vlib_OnGSMMemoryFull(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnGSMMemoryFullEvent) Handles vlib.OnGSMMemoryFull
        MsgBox("(OnGSMMemoryFull) - Porta " & e.port.ToString & " com memoria cheia")
    End Sub

    Private Sub vlib_OnGSMOtherCall(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnGSMOtherCallEvent) Handles vlib.OnGSMOtherCall
        Dim sTelefone As String, nRet As Short, pStrTelefone As IntPtr
        pStrTelefone = System.Runtime.InteropServices.Marshal.AllocHGlobal(300)
        nRet = vlib.GetCallerID(e.port, pStrTelefone)
        sTelefone = System.Runtime.InteropServices.Marshal.PtrToStringAnsi(pStrTelefone)
        System.Runtime.InteropServices.Marshal.FreeHGlobal(pStrTelefone)
        MostraStatus(e.port, "(OnGSMOtherCall) - CallerID ->>" & sTelefone)
    End Sub

    ''' <summary>
    ''' State 0 clears the port's flag, and any other state, not only 1, sets it. This is the only
    ''' place a port becomes usable for the gated buttons.
    ''' </summary>
    Private Sub vlib_OnGSMReady(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnGSMReadyEvent) Handles vlib.OnGSMReady
#Region "Tratamento atraves de eventos"
        If e.state = 0 Then
            'Não podemos tentar discar ou falar mensagem nessa porta
            'Port com problemas - (Porta não está disponível, problema com sinal da antena)
            Module1.MostraStatus(e.port, "(OnGSMReady) - Porta nao OK")
            nFlagReady(e.port) = 0
        Else
            ' Podemos tentar aqui discar ou falar mensagem nessa porta 
            ' Port ok e disponível 
            Module1.MostraStatus(e.port, "(OnGSMReady) - Porta OK")
            nFlagReady(e.port) = 1
        End If
#End Region
    End Sub

    Private Sub vlib_OnGSMReturnOK(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnGSMReturnOKEvent) Handles vlib.OnGSMReturnOK
        Dim nRet As Short, pStrGSM As IntPtr, sGSMCmd As String = " "
        pStrGSM = System.Runtime.InteropServices.Marshal.AllocHGlobal(300)
        ' Only state 43 reads the index list. For any other state the buffer is allocated and
        ' freed unused.
        If e.state = 43 Then
            nRet = vlib.GSMGetIndexList(e.port, pStrGSM)
            sGSMCmd = System.Runtime.InteropServices.Marshal.PtrToStringAnsi(pStrGSM)
            If nRet <> 0 Then Module1.MostraRetorno(e.port, nRet, "(OnGSMReturnOK) - GSMGetIndexListSMS")
            Module1.MostraStatus(e.port, "(OnGSMReturnOK) - GSMGetIndexListSMS" & sGSMCmd)
        End If
        System.Runtime.InteropServices.Marshal.FreeHGlobal(pStrGSM)
    End Sub

    Private Sub vlib_OnGSMSignalQuality(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnGSMSignalQualityEvent) Handles vlib.OnGSMSignalQuality
        Dim nRet As Short, pStrSignal As IntPtr, sSignal As String = " "
        pStrSignal = System.Runtime.InteropServices.Marshal.AllocHGlobal(300)

        'Convert para dBm (Real = -113 + 2 * Column)
        nRet = vlib.GSMGetSignalQuality(e.port, pStrSignal)
        sSignal = System.Runtime.InteropServices.Marshal.PtrToStringAnsi(pStrSignal)
        System.Runtime.InteropServices.Marshal.FreeHGlobal(pStrSignal)
        If (nRet <> 0) Then MostraRetornoGSM(e.port, nRet, "(OnGSMSignalQuality)")
        ' Example: a reading of "15" gives -113 + 2 * 15 = -83 dBm, and "0" gives -113.
        ' Convert.ToInt16 throws FormatException if the text is not a whole number.
        txtSignal.Text = (-113 + (2 * System.Convert.ToInt16(sSignal))).ToString
    End Sub

    ''' <summary>
    ''' Neither branch changes nFlagReady. After the SIM is removed, the port stays marked ready
    ''' until OnGSMReady reports state 0.
    ''' </summary>
    Private Sub vlib_OnGSMSIM(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnGSMSIMEvent) Handles vlib.OnGSMSIM
        Dim nRet As Short

        If (e.state = 0) Then
            ' Porta sem SIM CARD identificado
            ' Com a porta que encontra-se sem SIM CARD não podemos discar nem falar mensagem 
            Module1.MostraStatus(e.port, "(OnGSMSIM) - Retirou SIM Card")
        Else
            Module1.MostraStatus(e.port, "(OnGSMSIM) - Inseriu SIM Card")
            'Necessario reinicializar a porta ja que a thread GSM é inicializada somente no boot do programa
            nRet = vlib.GSMRestartPort(e.port)
            If (nRet <> 0) Then Module1.MostraRetorno(e.port, nRet, "(OnGSMSIM) - GSMRestartPort")

        End If

    End Sub

    Private Sub vlib_OnGSMSMSConfirmation(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnGSMSMSConfirmationEvent) Handles vlib.OnGSMSMSConfirmation
        Dim nRet As Short, pStrMsg As IntPtr, sMsg As String = " "
        pStrMsg = System.Runtime.InteropServices.Marshal.AllocHGlobal(300)
        nRet = vlib.GSMGetSMSConfirmation(e.port, pStrMsg)
        sMsg = System.Runtime.InteropServices.Marshal.PtrToStringAnsi(pStrMsg)
        Module1.MostraStatus(e.port, "(OnGSMSMSConfirmation)" & sMsg)
        System.Runtime.InteropServices.Marshal.FreeHGlobal(pStrMsg)
    End Sub

    Private Sub vlib_OnGSMSMSReceived(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnGSMSMSReceivedEvent) Handles vlib.OnGSMSMSReceived
        Dim nRet As Short, pStrSMS As IntPtr, sSMS As String = " "
        pStrSMS = System.Runtime.InteropServices.Marshal.AllocHGlobal(300)
        nRet = vlib.GSMGetSMS(e.port, pStrSMS)
        sSMS = System.Runtime.InteropServices.Marshal.PtrToStringAnsi(pStrSMS)
        If (nRet <> 0) Then Module1.MostraRetornoGSM(e.port, nRet, "(OnGSMSMSReceived) - GSMGetSMS")
        Module1.MostraStatus(e.port, "(OnGSMSMSReceived) - GSMSMS - " & sSMS)
        System.Runtime.InteropServices.Marshal.FreeHGlobal(pStrSMS)
    End Sub

    ''' <summary>
    ''' Pairs with the disable in btnEnviarSMS_Click. The button stays off after a successful
    ''' GSMSendSMS call until this event or OnGSMError.
    ''' </summary>
    Private Sub vlib_OnGSMSMSSent(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnGSMSMSSentEvent) Handles vlib.OnGSMSMSSent
        Module1.MostraStatus(e.port, "(OnGSMSMSSent)")
        btnEnviarSMS.Enabled = True

    End Sub

    ''' <summary>
    ''' A timeout only logs and asks for a fresh signal reading; the ready flag is left as it is.
    ''' </summary>
    Private Sub vlib_OnGSMTimeout(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnGSMTimeoutEvent) Handles vlib.OnGSMTimeout
        Dim nRet As Short
        Module1.MostraStatus(e.port, "(OnGSMTimeout) - State " & e.state.ToString)

        'Solicita a qualidade do sinal
        nRet = vlib.GSMCheckSignalQuality(e.port)
        If nRet <> 0 Then Module1.MostraStatus(e.port, "(OnGSMTimeout) - Erro ao solicitar a qualidade do sinal.nRet " & nRet.ToString)

    End Sub

#End Region

    Private Sub btnLimpaLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLimpaLog.Click
        memLog.Clear()
    End Sub

    'GSM WINDOWS MOBILE

    Private Sub btnDiscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiscar.Click
        Dim nRet As Short

        ' Every gated action parses txtPorta again with Convert.ToInt16, which throws on
        ' non-numeric text. It then indexes nFlagReady, which throws for ports above MAXCANAIS. A
        ' 0 flag means OnGSMReady has not reported this port ready since its thread was created.
        If (nFlagReady(Convert.ToInt16(txtPorta.Text)) = 0) Then
            ' A flag não encontra-se como ok portanto não alcançou o Evento OnGSMReady o numero certo de vezes
            ' Porta sem o evento OnGSMReady disparado "VERDADEIRO" falso
            Module1.MostraStatus(Convert.ToInt16(txtPorta.Text), " (btnDiscar_Click) - Evento OnGSMReady nao OK para a porta especificada")
            Exit Sub
        End If
        Module1.MostraStatus(Convert.ToInt16(txtPorta.Text), " (btnDiscar_Click) - Discando para: " & txtNumero.Text)
        nRet = vlib.Dial(Convert.ToInt16(txtPorta.Text), txtNumero.Text, 100, 1)
        If nRet <> 0 Then
            Module1.MostraRetorno(Convert.ToInt16(txtPorta.Text), nRet, "Dial")
        End If
    End Sub

    ''' <summary>
    ''' Checks run in order: readiness, then number, then message. Each failure logs and returns
    ''' with the button still enabled.
    ''' </summary>
    Private Sub btnEnviarSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnviarSMS.Click

        If (nFlagReady(Convert.ToInt16(txtPorta.Text)) = 0) Then
            ' A flag não encontra-se como ok portanto não alcançou o Evento OnGSMReady o numero certo de vezes
            ' Porta sem o evento OnGSMReady disparado "VERDADEIRO" falso
            Module1.MostraStatus(Convert.ToInt16(txtPorta.Text), "(btnEnviarSMS_Click) - Evento OnGSMReady nao OK para a porta especificada")
            Exit Sub
        End If

        If (txtNumero.Text = "") Then
            Module1.MostraStatus(Convert.ToInt16(txtPorta.Text), "(btnEnviarSMS_Click) - Insira um numero")
            Exit Sub
        End If
        If (memMensagem.Text = "") Then
            Module1.MostraStatus(Convert.ToInt16(txtPorta.Text), "(btnEnviarSMS_Click) - Insira uma mensagem")
            Exit Sub
        End If
        ' Disabled before the send so a second click cannot start another one. It comes back on an
        ' error return below, in OnGSMSMSSent or in OnGSMError.
        btnEnviarSMS.Enabled = False
        ' Lê as linhas da caixa de mensagens e prepara sMsg para o envio do SMS

        Dim nCount As Integer, nRet As Integer
        Dim sMsg As String = ""
        Dim sLine As String
        ' Lines are joined with no separator, so line breaks vanish: "Olá" and "mundo" become
        ' "Olamundo". MaxLength 160 on memMensagem bounds what the user types, breaks included,
        ' and Converte keeps the length. So the text sent is at most 160 characters. A message of
        ' only spaces passes the empty check.
        For nCount = 0 To memMensagem.Lines.Count - 1
            sLine = memMensagem.Lines(nCount)
            Converte(sLine)
            sMsg += sLine
        Next

        nRet = vlib.GSMSendSMS(Convert.ToInt16(txtPorta.Text), txtNumero.Text, sMsg)
        If nRet <> 0 Then
            Module1.MostraRetornoGSM(Convert.ToInt16(txtPorta.Text), nRet, "GSMSendSMS")
            btnEnviarSMS.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' HangUp and DisableCallProgress both run even if HangUp fails, so call progress is switched
    ''' off either way.
    ''' </summary>
    Private Sub btnDesligar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDesligar.Click
        Dim nRet As Short


        If (nFlagReady(Convert.ToInt16(txtPorta.Text)) = 0) Then
            ' A flag não encontra-se como ok portanto não alcançou o Evento OnGSMReady o numero certo de vezes
            ' Porta sem o evento OnGSMReady disparado "VERDADEIRO" falso 
            Module1.MostraStatus(Convert.ToInt16(txtPorta.Text), "(btnDesligar_Click) - Evento OnGSMReady nao OK para a porta especificada")
            Exit Sub
        End If
        nRet = vlib.HangUp(Convert.ToInt16(txtPorta.Text))
        If nRet <> 0 Then
            Module1.MostraRetorno(Convert.ToInt16(txtPorta.Text), nRet, "Hangup")
        End If
        nRet = vlib.DisableCallProgress(Convert.ToInt16(txtPorta.Text))
        If nRet <> 0 Then
            Module1.MostraRetorno(Convert.ToInt16(txtPorta.Text), nRet, "DisableCallProgress")
        End If
    End Sub

    Private Sub vlib_OnPlayStop(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnPlayStopEvent) Handles vlib.OnPlayStop
        Select Case e.stopStatus
            Case 0
                ' A mensagem foi falada por completo
                Module1.MostraStatus(e.port, "(OnPlayStop) - A mensagem foi falada por completo (terminou normalmente)")
            Case 1
                ' A mensagem foi interrompida pelo recebimento de um dos digitos passados como parametro para interrupcao da mensagem
                ' O digito deve ser  recuperado na propriedade Digits
                Module1.MostraStatus(e.port, "(OnPlayStop) - A mensagem foi interrompida pelo recebimento de um dos digitos passados como parametro para interrupcao da mensagem. O digito deve ser  recuperado na propriedade Digits")
            Case 2
                ' A mensagem foi interrompida por causa de algum erro inpredictado
                Module1.MostraStatus(e.port, "(OnPlayStop) - A mensagem foi interrompida por causa de algum erro indeterminado")
            Case 3
                ' A mensagem foi interrompida normalmente - ver metodo <strong>Play
                Module1.MostraStatus(e.port, "(OnPlayStop) - A mensagem foi interrompida pela chamada do metodo StopPlayFile")
        End Select

        Exit Sub

    End Sub

    Private Sub vlib_OnRecording(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnRecordingEvent) Handles vlib.OnRecording
        Module1.MostraStatus(e.port, "(OnRecording) - Gravando...")
    End Sub

    Private Sub vlib_OnRecordStop(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnRecordStopEvent) Handles vlib.OnRecordStop

        Select Case e.stopStatus
            Case 0
                ' A mensagem foi interrompida normalmente
                Module1.MostraStatus(e.port, "(OnRecordStop) - A mensagem foi interrompida com sucesso")
            Case 1
                ' A mensagem foi interrompida pelo recebimento de um dos digitos passados como parametro para interrupcao da mensagem
                ' O digito deve ser  recuperado na propriedade Digits
                Module1.MostraStatus(e.port, "(OnRecordStop) - A mensagem foi interrompida pelo recebimento de um dos digitos passados como parametro para interrupcao da mensagem. O digito deve ser  recuperado na propriedade Digits")
            Case 2
                ' A mensagem foi interrompida por causa de algum erro inpredictado
                Module1.MostraStatus(e.port, "(OnRecordStop) - A mensagem foi interrompida por causa de algum erro indeterminado")
            Case 3
                ' A mensagem foi interrompida normalmente - ver metodo <strong>Play
                Module1.MostraStatus(e.port, "(OnRecordStop) - A mensagem foi interrompida pela chamada do metodo StopRecordFile ")
        End Select

        Exit Sub

    End Sub

    Private Sub vlib_OnRingDetected(ByVal sender As Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnRingDetectedEvent) Handles vlib.OnRingDetected
        Module1.MostraStatus(e.port, "(OnRingDetected)...")
    End Sub

    Private Sub btnSignal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSignal.Click
        Dim nRet As Short

        'Solicita a qualidade do sinal
        nRet = vlib.GSMCheckSignalQuality(Convert.ToInt16(txtPorta.Text))
        If (nRet <> 0) Then Module1.MostraRetornoGSM(Convert.ToInt16(txtPorta.Text), nRet, "GSMCheckSignalQuality")

    End Sub

    ''' <summary>
    ''' The thread is disabled, reconfigured and enabled again. Each failure is only logged and the
    ''' next call still runs, so EnableGSMThread is attempted even if DisableGSMThread failed. Here
    ''' an unchecked box writes 0, so this turns options off as well as on.
    ''' </summary>
    Private Sub btnConfigurar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfigurar.Click
        Dim nRet As Short

        If (nFlagReady(Convert.ToInt16(txtPorta.Text)) = 0) Then
            ' A flag não encontra-se como ok portanto não alcançou o Evento OnGSMReady o numero certo de vezes
            ' Porta sem o evento OnGSMReady disparado "VERDADEIRO" falso
            Module1.MostraStatus(Convert.ToInt16(txtPorta.Text), "(btnConfigurar_Click)- Evento OnGSMReady nao OK para a porta especificada")
            Exit Sub
        End If

        ' Verifica restriçoes .- Barrar chamadas recebidas de CallerID especificado ou Nao Especificado
        If optSim.Checked Then
            ' Same mapping as the CheckedChanged handlers: Sim is 1, Não is 0, and Ignora, the
            ' designer default, is 2. Keep both places in step.
            nRestricao = 1
        ElseIf optNao.Checked Then
            nRestricao = 0
        Else
            nRestricao = 2
        End If

        ' para mudar alguma propridade
        ' DisableGSMThread
        ' ConfigGSMThread
        ' EnableGSMThread
        ' metodo p/ parar
        ' ouvir ONGSMREADY(porta,2) -> INCOMNG/OUTGOING CALL-SMS-BUSY
        nRet = vlib.DisableGSMThread(Convert.ToInt16(txtPorta.Text))                    'Desabilita a thread GSM para trocar as configuraçoes
        If nRet <> 0 Then Module1.MostraRetorno(Convert.ToInt16(txtPorta.Text), nRet, "DisableGSMThread")
        nRet = vlib.ConfigGSMThread(Convert.ToInt16(txtPorta.Text), 1, nRestricao)      'Sobre Caller ID
        If nRet <> 0 Then Module1.MostraRetorno(Convert.ToInt16(txtPorta.Text), nRet, "ConfigGSMThread")
        If (ckbConfirmation.Checked) Then
            nRet = vlib.ConfigGSMThread(Convert.ToInt16(txtPorta.Text), 6, 1)
            If nRet <> 0 Then Module1.MostraRetorno(Convert.ToInt16(txtPorta.Text), nRet, "ConfigGSMThread - Message Confirmation")
        Else
            nRet = vlib.ConfigGSMThread(Convert.ToInt16(txtPorta.Text), 6, 0)
            If nRet <> 0 Then Module1.MostraRetorno(Convert.ToInt16(txtPorta.Text), nRet, "ConfigGSMThread - Message Confirmation")
        End If
        If (ckbFlashSMS.Checked) Then
            'Para tratar SMSFlash e recebimento de mensagem USSD
            nRet = vlib.ConfigGSMThread(Convert.ToInt16(txtPorta.Text), 2, 1)
            If nRet <> 0 Then Module1.MostraRetorno(Convert.ToInt16(txtPorta.Text), nRet, "ConfigGSMThread - USSD Enable")
            nRet = vlib.ConfigGSMThread(Convert.ToInt16(txtPorta.Text), 7, 1)
            If nRet <> 0 Then Module1.MostraRetorno(Convert.ToInt16(txtPorta.Text), nRet, "ConfigGSMThread - USSD Enable")

        Else
            'Para tratar SMSFlash e recebimento de mensagem USSD
            nRet = vlib.ConfigGSMThread(Convert.ToInt16(txtPorta.Text), 2, 0)
            If nRet <> 0 Then Module1.MostraRetorno(Convert.ToInt16(txtPorta.Text), nRet, "ConfigGSMThread - USSD Enable")
            nRet = vlib.ConfigGSMThread(Convert.ToInt16(txtPorta.Text), 7, 0)
            If nRet <> 0 Then Module1.MostraRetorno(Convert.ToInt16(txtPorta.Text), nRet, "ConfigGSMThread - USSD Enable")

        End If
        nRet = vlib.EnableGSMThread(Convert.ToInt16(txtPorta.Text))                     'Habilita a thread GSM
        If nRet <> 0 Then Module1.MostraRetorno(Convert.ToInt16(txtPorta.Text), nRet, "EnableGSMThread ")

    End Sub

    Private Sub btnIniciaGravacao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIniciaGravacao.Click
        Dim nRet As Short

        If (nFlagReady(Convert.ToInt16(txtPorta.Text)) = 0) Then
            ' A flag não encontra-se como ok portanto não alcançou o Evento OnGSMReady o numero certo de vezes
            ' Porta sem o evento OnGSMReady disparado "VERDADEIRO" falso
            Module1.MostraStatus(Convert.ToInt16(txtPorta.Text), "(btnIniciaGravacao_Click)- Evento OnGSMReady nao OK para a porta especificada")
            Exit Sub
        End If
        ' Recording and playback use the same txtArquivo path, which Form1_Load sets to teste.wav
        ' in the application folder.
        nRet = vlib.RecordFile(Convert.ToInt16(txtPorta.Text), txtArquivo.Text, "")         'Inicia gravacao de arquivo GSM
        If nRet <> 0 Then Module1.MostraRetorno(Convert.ToInt16(txtPorta.Text), nRet, "RecordFile")
    End Sub

    Private Sub btnParaGravacao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnParaGravacao.Click
        Dim nRet As Short

        If (nFlagReady(Convert.ToInt16(txtPorta.Text)) = 0) Then
            ' A flag não encontra-se como ok portanto não alcançou o Evento OnGSMReady o numero certo de vezes
            ' Porta sem o evento OnGSMReady disparado "VERDADEIRO" falso
            Module1.MostraStatus(Convert.ToInt16(txtPorta.Text), "(btnParaGravacao_Click)- Evento OnGSMReady nao OK para a porta especificada")
            Exit Sub
        End If
        nRet = vlib.StopRecordFile(Convert.ToInt16(txtPorta.Text))                          'Para gravacao de arquivo GSM
        If nRet <> 0 Then Module1.MostraRetorno(Convert.ToInt16(txtPorta.Text), nRet, "StopRecordFile")
    End Sub

    Private Sub btnReproduzArquivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReproduzArquivo.Click
        Dim nRet As Short

        If (nFlagReady(Convert.ToInt16(txtPorta.Text)) = 0) Then
            ' A flag não encontra-se como ok portanto não alcançou o Evento OnGSMReady o numero certo de vezes
            ' Porta sem o evento OnGSMReady disparado "VERDADEIRO" falso
            Module1.MostraStatus(Convert.ToInt16(txtPorta.Text), "(btnReproduzArquivo_Click) - Evento OnGSMReady nao OK para a porta especificada")
            Exit Sub
        End If
        nRet = vlib.PlayFile(Convert.ToInt16(txtPorta.Text), txtArquivo.Text, "PlayFile", 0) 'Reproduz arquivo .wav gravado
        If nRet <> 0 Then Module1.MostraRetorno(Convert.ToInt16(txtPorta.Text), nRet, "")
    End Sub


    Private Sub btnAtender_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAtender.Click
        Dim nRet As Short

        If (nFlagReady(Convert.ToInt16(txtPorta.Text)) = 0) Then
            ' A flag não encontra-se como ok portanto não alcançou o Evento OnGSMReady o numero certo de vezes
            ' Porta sem o evento OnGSMReady disparado "VERDADEIRO" falso
            Module1.MostraStatus(Convert.ToInt16(txtPorta.Text), "(btnAtender_Click)- Evento OnGSMReady nao OK para a porta especificada")
            Exit Sub
        End If
        nRet = vlib.PickUp(Convert.ToInt16(txtPorta.Text), 100)
        If nRet <> 0 Then Module1.MostraRetorno(Convert.ToInt16(txtPorta.Text), nRet, "Pickup")
    End Sub

    Private Sub btnLerSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLerSMS.Click

        Dim nRet As Short

        If (nFlagReady(Convert.ToInt16(txtPorta.Text)) = 0) Then
            ' A flag não encontra-se como ok portanto não alcançou o Evento OnGSMReady o numero certo de vezes
            ' Porta sem o evento OnGSMReady disparado "VERDADEIRO" falso
            Module1.MostraStatus(Convert.ToInt16(txtPorta.Text), "(btnLerSMS_Click)- Evento OnGSMReady nao ok para a porta especificada")
            Exit Sub
        End If

        nRet = vlib.GSMReadAndDeleteSMS(Convert.ToInt16(txtPorta.Text), Convert.ToInt16(txtIndiceMgs.Text)) ' Apaga SMS de celular GSM 
        If nRet <> 0 Then Module1.MostraRetorno(Convert.ToInt16(txtPorta.Text), nRet, "GSMReadAndDeleteSMS")

    End Sub

    ''' <summary>
    ''' Not gated on nFlagReady, so a port can be restarted while OnGSMReady has not yet marked it
    ''' ready.
    ''' </summary>
    Private Sub btnRestartar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestartar.Click
        Dim nRet As Short


        nRet = vlib.GSMRestartPort(Convert.ToInt16(txtPorta.Text))
        If (nRet <> 0) Then MostraRetorno(Convert.ToInt16(txtPorta.Text), nRet, "GSMRestartPort")
    End Sub

    Private Sub btnApagarSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApagarSMS.Click
        Dim nRet As Short

        nRet = vlib.GSMDeleteSMS(Convert.ToInt16(txtPorta.Text), Convert.ToInt16(txtIndiceMgs.Text))
        If (nRet <> 0) Then MostraRetorno(Convert.ToInt16(txtPorta.Text), nRet, "GSMDeleteSMS")
    End Sub

    Private Sub btnApagarTodosSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApagarTodosSMS.Click
        Dim nRet As Short
        ' btnListaQtdeSMS_Click makes the same call with 0 for every port; only the second
        ' argument tells the two buttons apart. Neither is gated on nFlagReady.
        nRet = vlib.GSMClearAllSMS(Convert.ToInt16(txtPorta.Text), 2)
        If (nRet <> 0) Then MostraRetorno(Convert.ToInt16(txtPorta.Text), nRet, "GSMClearAllSMS")
    End Sub

    Private Sub btnColocaEmEspera_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnColocaEmEspera.Click
        Dim nRet As Short

        ' The second argument distinguishes the three call-control buttons: 2 here, 3 for
        ' conference and 1 for hanging up all. The result is logged even when it is 0.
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

    ''' <summary>
    ''' Runs over every port, not only the one in txtPorta, and without the ready check.
    ''' </summary>
    Private Sub btnListaQtdeSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnListaQtdeSMS.Click
        Dim nRet As Short
        Dim nCurrentPort As Short

#Region "Obtem o numero de portas disponiveis no sistema"
        Dim nMaxPorts As Short
        nMaxPorts = vlib.GetPortsCount()
#End Region

        For nCurrentPort = 1 To nMaxPorts
            nRet = vlib.GSMClearAllSMS(nCurrentPort, 0)
            If (nRet <> 0) Then MostraRetorno(nCurrentPort, nRet, "GSMClearAllSMS")
        Next

    End Sub

    ''' <summary>
    ''' CheckedChanged also fires on the button losing its check. Each handler therefore writes only
    ''' when its own button is checked, so the one being unchecked cannot overwrite the new value.
    ''' </summary>
    Private Sub optSim_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSim.CheckedChanged
        If optSim.Checked Then
            nRestricao = 1
        End If

    End Sub

    Private Sub optNao_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optNao.CheckedChanged
        If optNao.Checked Then
            nRestricao = 0
        End If

    End Sub

    Private Sub optIgnora_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optIgnora.CheckedChanged
        If optIgnora.Checked Then
            nRestricao = 2
        End If

    End Sub

    Private Sub btnListaSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnListaSMS.Click
        Dim nRet As Short, pStrListSMS As IntPtr, sListSMS As String = " "
        pStrListSMS = System.Runtime.InteropServices.Marshal.AllocHGlobal(300)
        ' GSMListSMS does not fill this buffer (the list comes with OnGSMReturnOK), so it starts empty.
        System.Runtime.InteropServices.Marshal.WriteByte(pStrListSMS, 0)

        If (nFlagReady(Convert.ToInt16(txtPorta.Text)) = 0) Then
            ' A flag não encontra-se como ok portanto não alcançou o Evento OnGSMReady o numero certo de vezes
            ' Porta sem o evento OnGSMReady disparado "VERDADEIRO" falso
            Module1.MostraStatus(Convert.ToInt16(txtPorta.Text), "(btnListaSMS_Click) - Evento OnGSMReady nao OK para a porta especificada")
            System.Runtime.InteropServices.Marshal.FreeHGlobal(pStrListSMS)
            Exit Sub
        End If

        nRet = vlib.GSMListSMS(Convert.ToInt16(txtPorta.Text), 4) ' Lista SMS Disp de celular GSM
        sListSMS = System.Runtime.InteropServices.Marshal.PtrToStringAnsi(pStrListSMS)
        If nRet <> 0 Then Module1.MostraRetorno(Convert.ToInt16(txtPorta.Text), nRet, "GSMListSMS")
        Module1.MostraStatus(Convert.ToInt16(txtPorta.Text), "GSMListSMS - " & sListSMS)
        System.Runtime.InteropServices.Marshal.FreeHGlobal(pStrListSMS)
    End Sub

    ''' <summary>
    ''' Nothing is fetched unless Verbose is checked. Both buffers are freed only after both strings
    ''' are copied.
    ''' </summary>
    Private Sub vlib_OnGSMMessage(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnGSMMessageEvent) Handles vlib.OnGSMMessage
        Dim nRet As Short, sMsg As String = " ", sComando As String = " "
        Dim pMsg As IntPtr, pComando As IntPtr
        If (ckbVerbose.Checked = True) Then
            pComando = System.Runtime.InteropServices.Marshal.AllocHGlobal(300) 'Ultimo comando
            pMsg = System.Runtime.InteropServices.Marshal.AllocHGlobal(300) 'Mensagem da PIN

            nRet = vlib.GSMGetLastCommand(e.port, pComando)
            sComando = System.Runtime.InteropServices.Marshal.PtrToStringAnsi(pComando)
            If nRet <> 0 Then Module1.MostraRetornoGSM(e.port, nRet, "(OnGSMMessage) - LastCommand")
            Module1.MostraStatus(e.port, "(OnGSMMessage) - LastCommand -" & sComando)

            nRet = vlib.GSMGetMessage(e.port, pMsg)
            sMsg = System.Runtime.InteropServices.Marshal.PtrToStringAnsi(pMsg)
            If nRet <> 0 Then Module1.MostraRetornoGSM(e.port, nRet, "(OnGSMMessage) - Message")
            Module1.MostraStatus(e.port, "(OnGSMMessage) - Message - " & sMsg)

            System.Runtime.InteropServices.Marshal.FreeHGlobal(pMsg)
            System.Runtime.InteropServices.Marshal.FreeHGlobal(pComando)
        End If

    End Sub

    ''' <summary>
    ''' Without Verbose the USSD text is not read at all.
    ''' </summary>
    Private Sub vlib_OnGSMUSSDReceived(ByVal sender As System.Object, ByVal e As AxvoicerlibLib._DvoicerlibEvents_OnGSMUSSDReceivedEvent) Handles vlib.OnGSMUSSDReceived
        Dim nRet As Short, sMensagem As String = " ", pMensagem As IntPtr
        If (ckbVerbose.Checked = True) Then
            pMensagem = System.Runtime.InteropServices.Marshal.AllocHGlobal(300)
            nRet = vlib.GSMGetUSSD(e.port, pMensagem)
            sMensagem = System.Runtime.InteropServices.Marshal.PtrToStringAnsi(pMensagem)
            If nRet <> 0 Then Module1.MostraRetornoGSM(e.port, nRet, "(OnGSMUSSDReceived) - Message")
            Module1.MostraStatus(e.port, "(OnGSMUSSDReceived) - Message - " & sMensagem)
            System.Runtime.InteropServices.Marshal.FreeHGlobal(pMensagem)
        End If
    End Sub
End Class
