Imports System.IO
Imports LoggerVELRANEX

''' <summary>005: the E1 ISDN call logger through the real Form1 and the board stand-in.</summary>
Public Class LoggerVELRANEXTests
    Implements IDisposable

    ''' <summary>
    ''' Each test starts with one board of this kind, which the start-up test expects to show as 1
    ''' board with 30 channels.
    ''' </summary>
    Public Sub New()
        Environment.SetEnvironmentVariable("VOICERLIB_CARDS", "VB6060PCI")
    End Sub

    ''' <summary>
    ''' This uses the same teardown as the other form tests. It stops the library if it is still up
    ''' and drops the default form, so every test starts from a new one.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Run(Sub()
                   If F.vlib.DriverEnabled Then F.vlib.ShutdownVoicerLib()
                   LoggerVELRANEX.My.MyProject.Forms.Form1 = Nothing
               End Sub)
    End Sub

    Private ReadOnly Property F As Form1
        Get
            Return LoggerVELRANEX.My.MyProject.Forms.Form1
        End Get
    End Property

    ''' <summary>
    ''' The library is started first and the logger second, through the same button handlers a user
    ''' would click.
    ''' </summary>
    Private Sub Inicia()
        F.Show()
        F.btnIniciaVoicerLib.PerformClick()
        F.btnAtivaLogger.PerformClick()
    End Sub

    Private Sub Log(ByVal texto As String)
        Espera(F.memStatus, texto)
    End Sub

    <Fact>
    Public Sub IniciaEFinalizaVoicerLib()
        Ui.Run(Sub()
                   F.Show()
                   F.btnIniciaVoicerLib.PerformClick()
                   Log("Versao Lib OCX:4.0.0.0")
                   Log("Inicializacao da Voicerlib - Sucesso")
                   Log("Versao Firmware= 1.0")
                   Log("(Porta 1) - CRC4 configurado com sucesso")
                   Assert.Equal("1", F.lblQtdePlacas.Text)
                   Assert.Equal("30", F.lblQtdeCanais.Text)
                   F.btnFinalizaVoicerLib.PerformClick()
                   Log("Placa finalizada com sucesso")
                   ' Finalizing a second time, after the library is already down, must log a
                   ' failure with its return code instead of a second success.
                   F.btnFinalizaVoicerLib.PerformClick()
                   Log("Erro ao finalizar placa.nRet 1101")
               End Sub)
    End Sub

    <Fact>
    Public Sub AtivaEDesativaLogger()
        Ui.Run(Sub()
                   Inicia()
                   ' With one board, the logger thread line names port 30.
                   Log("(Porta 30) - Criou thread logger")
                   F.btnDesativaLogger.PerformClick()
                   Log("(Porta 30) - Controle de gravacao *Desativado*")
               End Sub)
    End Sub

    <Fact>
    Public Sub ChamadaEntranteGravadaDoInicioAoFim()
        Ui.Run(Sub()
                   Inicia()
                   Linha(F.vlib, "GetE1Number 3 4000")
                   Linha(F.vlib, "OnCallerID 3 1133334444")
                   Linha(F.vlib, "OnLoggerEvent 3 22")
                   ' Caller ID and E1 number are set on port 3 first, so the incoming-call line
                   ' shows both.
                   Espera(F.memEntrantes, "Entrante(OnLoggerEvent) -(ID: 1133334444, E1 Nº: 4000)")
                   Log("(Porta 3) - (OnRecordStart) - Gravando...")
                   Assert.Equal("1", F.lblCanaisEmGravacao.Text)
                   Assert.Equal("1", F.Label8.Text)
                   ' This logger files its recordings in a folder per hour (day, then hour),
                   ' unlike the daily folder of the R2 logger.
                   Dim pasta = AppDomain.CurrentDomain.BaseDirectory & Now.ToString("ddMMyyyy_HH")
                   Assert.NotEmpty(Directory.GetFiles(pasta, "3_*.wav"))
                   ' A second start event on a port that is already recording must be rejected and
                   ' logged, leaving the count alone. The repeated stop event below is likewise
                   ' rejected when nothing is recording.
                   Linha(F.vlib, "OnLoggerEvent 3 22")
                   Log("(Porta 3) - (OnLoggerEvent) - LineReady - ERRO - Já estava gravando")
                   Linha(F.vlib, "OnLoggerEvent 3 23")
                   Log("(Porta 3) - (OnRecordStop) - Parou de gravar")
                   Assert.Equal("0", F.lblCanaisEmGravacao.Text)
                   Linha(F.vlib, "OnLoggerEvent 3 23")
                   Log("(Porta 3) - (OnLoggerEvent) - LineOff - ERRO - Não estava gravando")
               End Sub)
    End Sub

    <Fact>
    Public Sub ChamadaSainteVaiParaSaintes()
        Ui.Run(Sub()
                   Inicia()
                   ' Here call type 2 marks the call as outgoing, and its entry must land in
                   ' memSaintes only.
                   Linha(F.vlib, "GetLoggerCallType 4 2")
                   Linha(F.vlib, "OnLoggerEvent 4 22")
                   Espera(F.memSaintes, "Sainte(OnLoggerEvent)")
                   Assert.DoesNotContain("Sainte", F.memEntrantes.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub AlarmesLigamDesligamEPerdaDeSinalParaGravacoes()
        Ui.Run(Sub()
                   Inicia()
                   Linha(F.vlib, "OnE1Alarm 1 1 2 1")
                   Linha(F.vlib, "OnE1Alarm 1 1 2 0")
                   Log("(OnE1Alarm) - Placa 1 ->Alarme remoto ON")
                   Log("(OnE1Alarm) - Placa 1 ->Alarme remoto OFF")
                   Linha(F.vlib, "OnLoggerEvent 5 22")
                   Log("(Porta 5) - (OnRecordStart) - Gravando...")
                   ' An alarm raised while port 5 is recording must also stop that recording, so
                   ' both lines are expected.
                   Linha(F.vlib, "OnE1Alarm 1 1 16 1")
                   Log("(OnE1Alarm) - Placa 1 ->Perda de sinal ON")
                   Log("(Porta 5) - (OnRecordStop) - Parou de gravar")
                   Linha(F.vlib, "OnErrorDetected 1 7")
                   Log("(OnErrorDetected) - Erro: 7")
               End Sub)
    End Sub

    <Fact>
    Public Sub SalvaLimpaEFiltraLog()
        Ui.Run(Sub()
                   Inicia()
                   F.btnSalvarLog.PerformClick()
                   Log("Logs salvos com sucesso no diretorio")
                   Assert.Contains("Criou thread logger", File.ReadAllText(AppDomain.CurrentDomain.BaseDirectory & "Log.txt"))
                   ' Saving also writes the outgoing-call list to its own file beside Log.txt.
                   Assert.True(File.Exists(AppDomain.CurrentDomain.BaseDirectory & "Log_Saintes.txt"))
                   F.btnLimpaLog.PerformClick()
                   Assert.Equal("", F.memStatus.Text)
                   ' With ckMostrarLog off, even a caller-ID event adds nothing. The one-second
                   ' pump gives the line time to show if it would.
                   F.ckMostrarLog.Checked = False
                   Linha(F.vlib, "OnCallerID 2 1133334444")
                   Pump(Function() False, 1)
                   Assert.Equal("", F.memStatus.Text)
               End Sub)
    End Sub
End Class
