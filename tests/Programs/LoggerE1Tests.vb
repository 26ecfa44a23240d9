Imports System.IO
Imports LoggerE1

''' <summary>006: the E1 R2/MFC call logger through the real Form1 and the board stand-in.</summary>
Public Class LoggerE1Tests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so the board list is set again before every
    ''' test's form exists. Two boards of this kind give the 2 boards and 60 channels that
    ''' CarregaIniciaEFinaliza expects, against 1 board and 30 channels for the single board in the
    ''' ISDN logger tests.
    ''' </summary>
    Public Sub New()
        Environment.SetEnvironmentVariable("VOICERLIB_CARDS", "VB6060PCI,VB6060PCI")
    End Sub

    ''' <summary>
    ''' Runs on the Ui thread that owns the form. It shuts the library down only if a test left it
    ''' running, then clears the default Form1 so the next test's F builds a fresh form.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Run(Sub()
                   If F.vlib.DriverEnabled Then F.vlib.ShutdownVoicerLib()
                   LoggerE1.My.MyProject.Forms.Form1 = Nothing
               End Sub)
    End Sub

    ''' <summary>
    ''' Reading the default instance creates the form on first use, so it must be read only inside
    ''' Ui.Run, on the form's own thread.
    ''' </summary>
    Private ReadOnly Property F As Form1
        Get
            Return LoggerE1.My.MyProject.Forms.Form1
        End Get
    End Property

    ''' <summary>
    ''' The library must be started before the logger is activated. PerformClick runs each handler
    ''' at once, on this same thread.
    ''' </summary>
    Private Sub Inicia()
        F.Show()
        F.btnIniciaVoicerLib.PerformClick()
        F.btnAtivaLogger.PerformClick()
    End Sub

    ''' <summary>
    ''' Pumps messages for up to five seconds until the status box holds the text, so events posted
    ''' by the board have time to arrive.
    ''' </summary>
    Private Sub Log(ByVal texto As String)
        Espera(F.memStatus, texto)
    End Sub

    <Fact>
    Public Sub CarregaIniciaEFinaliza()
        Ui.Run(Sub()
                   F.Show()
                   Log("(OnFormLoad) - Versao Lib DLL:4.0.0.0")
                   F.btnIniciaVoicerLib.PerformClick()
                   Log("Inicializacao da Voicerlib - Sucesso")
                   Log("(Porta 2) - Alarme automatico configurado com sucesso")
                   Assert.Equal("2", F.lblQtdePlacas.Text)
                   Assert.Equal("60", F.lblQtdeCanais.Text)
                   F.btnFinalizaVoicerLib.PerformClick()
                   Log("Placa finalizada com sucesso")
               End Sub)
    End Sub

    <Fact>
    Public Sub AtivaEDesativaLoggerR2()
        Ui.Run(Sub()
                   Inicia()
                   ' The logger thread lines must stop at port 90: no line for port 91 may appear.
                   Log("(Porta 90) - Criou thread logger")
                   Assert.DoesNotContain("(Porta 91)", F.memStatus.Text)
                   F.btnDesativaLogger.PerformClick()
                   Log("(Porta 61) - Controle de gravacao *Desativado*")
               End Sub)
    End Sub

    <Fact>
    Public Sub ChamadaGravadaDoInicioAoFim()
        Ui.Run(Sub()
                   Inicia()
                   ' The E1 number and the caller ID are fed in before the logger event, so that
                   ' the incoming-call line built on that event carries both.
                   Linha(F.vlib, "GetE1Number 62 4000")
                   Linha(F.vlib, "OnCallerID 62 1133334444")
                   Linha(F.vlib, "OnLoggerEvent 62 22")
                   Espera(F.memEntrantes, "(Porta 62) - Entrante(OnLoggerEvent) -(ID: 1133334444, E1 Nº: 4000)")
                   Log("(Porta 62) - (OnRecordStart) - Gravando...")
                   Assert.Equal("1", F.lblCanaisEmGravacao.Text)
                   ' Recordings go to a folder named by the day under the program's base
                   ' directory, and each file name starts with its port number.
                   Assert.NotEmpty(Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory & Now.ToString("ddMMyyyy"), "62_*.wav"))
                   Linha(F.vlib, "OnLoggerEvent 62 23")
                   Log("(Porta 62) - (OnRecordStop) - Parou de gravar")
                   Assert.Equal("0", F.lblCanaisEmGravacao.Text)
                   ' A call type of 0 on port 7 must send the entry to memSaintes instead of
                   ' memEntrantes.
                   Linha(F.vlib, "GetLoggerCallType 7 0")
                   Linha(F.vlib, "OnLoggerEvent 7 22")
                   Espera(F.memSaintes, "(Porta 7) - Sainte(OnLoggerEvent)")
               End Sub)
    End Sub

    <Fact>
    Public Sub SinaisR2EDigitosPorSentidoSoComLogR2()
        Ui.Run(Sub()
                   Inicia()
                   ' While ckMostrarLog is off, R2 signals are not logged but caller IDs still
                   ' are.
                   Linha(F.vlib, "OnR2Received 5 3")
                   Linha(F.vlib, "OnCallerID 5 1133334444")
                   Log("(Porta 5) -  (OnCallerID) - ID:1133334444")
                   Assert.DoesNotContain("R2 --", F.memStatus.Text)
                   F.ckMostrarLog.Checked = True
                   Linha(F.vlib, "OnR2Received 5 3")
                   Linha(F.vlib, "OnR2Received 95 1")
                   Linha(F.vlib, "Digits 35 7")
                   Log("(Porta 5) - R2 --------------------------> 3")
                   Log("(Porta 95) - R2 ---> 1")
                   Log("(Porta 35) - MF --------> 7")
                   Linha(F.vlib, "OnE1Alarm 2 1 128 1")
                   Log("Placa 2")
               End Sub)
    End Sub

    <Fact>
    Public Sub CaixaLogControlaAsMensagens()
        Ui.Run(Sub()
                   Inicia()
                   F.ckLog.Checked = False
                   F.btnLimpaLog.PerformClick()
                   Linha(F.vlib, "OnErrorDetected 1 9")
                   ' The condition never holds, so this only pumps for one second, giving a
                   ' suppressed line the time it would need to show.
                   Pump(Function() False, 1)
                   Assert.Equal("", F.memStatus.Text)
                   F.ckLog.Checked = True
                   Linha(F.vlib, "OnErrorDetected 1 9")
                   Log("(OnErrorDetected) - Erro: 9")
                   ' Saving writes the status box to Log.txt in the base directory.
                   F.btnSalvarLog.PerformClick()
                   Assert.Contains("Erro: 9", File.ReadAllText(AppDomain.CurrentDomain.BaseDirectory & "Log.txt"))
               End Sub)
    End Sub
End Class
