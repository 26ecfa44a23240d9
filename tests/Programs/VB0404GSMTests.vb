Imports System.IO
Imports VB0404GSM

''' <summary>007: calls and SMS on the 4-port GSM board through the real Form1 and the board stand-in.</summary>
Public Class VB0404GSMTests
    Implements IDisposable

    ''' <summary>
    ''' Each test starts with a single four-port GSM board.
    ''' </summary>
    Public Sub New()
        Environment.SetEnvironmentVariable("VOICERLIB_CARDS", "VB0404GSM")
    End Sub

    ''' <summary>
    ''' Stops the library if a test left it running, then drops the default form so the next test
    ''' gets a fresh one.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Run(Sub()
                   If F.vlib.DriverEnabled Then F.vlib.ShutdownVoicerLib()
                   VB0404GSM.My.MyProject.Forms.Form1 = Nothing
               End Sub)
    End Sub

    Private ReadOnly Property F As Form1
        Get
            Return VB0404GSM.My.MyProject.Forms.Form1
        End Get
    End Property

    ''' <summary>
    ''' Ports work only after the GSM thread reports them ready, so this waits for port 4's ready
    ''' line before a test acts on any port.
    ''' </summary>
    Private Sub Inicia()
        F.Show()
        F.btnIniciaVoicerlib.PerformClick()
        F.btnCriaThread.PerformClick()
        Log("(Porta 4) - (OnGSMReady) - Porta OK")
    End Sub

    ''' <summary>
    ''' This form logs to memLog through MostraStatus, which stamps each line with the time and adds
    ''' "(Porta n)" when n is above 0.
    ''' </summary>
    Private Sub Log(ByVal texto As String)
        Espera(F.memLog, texto)
    End Sub

    <Fact>
    Public Sub CarregaIniciaEFinaliza()
        Ui.Run(Sub()
                   F.Show()
                   Log("(OnFormLoad) - Versao Lib DLL:4.0.0.0")
                   F.btnIniciaVoicerlib.PerformClick()
                   Log("VoicerLib ok - Sucesso")
                   F.btnFinalizaVoicerlib.PerformClick()
                   Log("ShutdownVoicerLib - Sucesso")
               End Sub)
    End Sub

    <Fact>
    Public Sub PortaSoFuncionaDepoisDePronta()
        Ui.Run(Sub()
                   F.Show()
                   F.btnIniciaVoicerlib.PerformClick()
                   ' Dialing before the GSM thread exists must be refused for that port.
                   F.txtPorta.Text = "2"
                   F.btnDiscar.PerformClick()
                   Log("(Porta 2) -  (btnDiscar_Click) - Evento OnGSMReady nao OK para a porta especificada")
                   F.btnCriaThread.PerformClick()
                   Log("(Porta 2) - (OnGSMReady) - Porta OK")
                   ' A not-ready event makes port 2 unusable again until btnRestartar brings it
                   ' back.
                   Linha(F.vlib, "OnGSMReady 2 0")
                   Log("(Porta 2) - (OnGSMReady) - Porta nao OK")
                   F.btnRestartar.PerformClick()
                   ' Earlier OK lines for port 2 are already in the log, so this waits until the
                   ' most recent port-2 line reports OK.
                   Pump(Function() F.memLog.Text.Split(CChar(vbLf)).Last(Function(l) l.Contains("(Porta 2)")).Contains("Porta OK"))
                   F.btnDiscar.PerformClick()
                   Log("(Porta 2) - (OnAfterDial) - Discou com sucesso")
                   ' Destroying the thread is logged once, under port 4.
                   F.btnDestroiThread.PerformClick()
                   Log("(Porta 4) - DestroyGSMThread - Sucesso")
               End Sub)
    End Sub

    <Fact>
    Public Sub ConfirmacaoDeSmsVaiParaCadaPorta()
        Ui.Run(Sub()
                   F.Show()
                   ' Confirmation is ticked before the library and thread start, and the first SMS
                   ' must then get a delivery confirmation for its number.
                   F.ckbConfirmation.Checked = True
                   F.btnIniciaVoicerlib.PerformClick()
                   F.txtPorta.Text = "1"
                   F.btnCriaThread.PerformClick()
                   Log("(Porta 4) - (OnGSMReady) - Porta OK")
                   F.txtPorta.Text = "3"
                   F.txtNumero.Text = "11999990000"
                   F.memMensagem.Text = "Ação"
                   F.btnEnviarSMS.PerformClick()
                   Log("(Porta 3) - (OnGSMSMSSent)")
                   Log("(Porta 3) - (OnGSMSMSConfirmation) - Entregue a 11999990000")
                   ' The send button must be enabled again once the confirmation has arrived.
                   Assert.True(F.btnEnviarSMS.Enabled)
                   ' Confirmation is turned off and applied through btnConfigurar; after that, a
                   ' send must bring no further confirmation.
                   F.optIgnora.Checked = True
                   F.ckbConfirmation.Checked = False
                   F.btnConfigurar.PerformClick()
                   F.btnEnviarSMS.PerformClick()
                   ' Waits for the second sent line, then pumps one more second so a late
                   ' confirmation would have time to show. The count must stay at one.
                   Pump(Function() F.memLog.Text.Split(CChar(vbLf)).Count(Function(l) l.Contains("(OnGSMSMSSent)")) = 2)
                   Pump(Function() False, 1)
                   Assert.Equal(1, F.memLog.Text.Split(CChar(vbLf)).Count(Function(l) l.Contains("(OnGSMSMSConfirmation)")))
               End Sub)
    End Sub

    <Fact>
    Public Sub SmsSemNumeroOuSemMensagem()
        Ui.Run(Sub()
                   Inicia()
                   F.txtPorta.Text = "1"
                   F.txtNumero.Text = ""
                   ' An empty number is reported first. The message check is reached only once a
                   ' number is given.
                   F.btnEnviarSMS.PerformClick()
                   Log("(Porta 1) - (btnEnviarSMS_Click) - Insira um numero")
                   F.txtNumero.Text = "11999990000"
                   F.memMensagem.Text = ""
                   F.btnEnviarSMS.PerformClick()
                   Log("(Porta 1) - (btnEnviarSMS_Click) - Insira uma mensagem")
               End Sub)
    End Sub

    <Fact>
    Public Sub QualidadeDoSinalEmDbm()
        Ui.Run(Sub()
                   Inicia()
                   F.txtPorta.Text = "2"
                   ' The raw quality 15 is queued for port 2 before the click, and the box must
                   ' then show -83.
                   Linha(F.vlib, "GSMGetSignalQuality 2 15")
                   F.btnSignal.PerformClick()
                   Assert.True(Pump(Function() F.txtSignal.Text = "-83"))
               End Sub)
    End Sub

    <Fact>
    Public Sub ChamadasEEventosDaLinha()
        Ui.Run(Sub()
                   Inicia()
                   F.txtPorta.Text = "1"
                   F.txtNumero.Text = "11999990000"
                   F.btnDiscar.PerformClick()
                   Log("(Porta 1) -  (btnDiscar_Click) - Discando para: 11999990000")
                   Log("(Porta 1) - (OnCalling) - Chamando...")
                   F.btnColocaEmEspera.PerformClick()
                   F.btnConferencia.PerformClick()
                   F.btnDesligaTodas.PerformClick()
                   ' Hold, conference and hang-up-all each log one GSMCallControl success line,
                   ' three in all.
                   Assert.Equal(3, F.memLog.Text.Split(CChar(vbLf)).Count(Function(l) l.Contains("GSMCallControl - Sucesso")))
                   ' Answering and hanging up with no call ringing must not produce any Pickup
                   ' line.
                   F.btnAtender.PerformClick()
                   F.btnDesligar.PerformClick()
                   Assert.DoesNotContain("Pickup", F.memLog.Text)
                   Linha(F.vlib, "OnRingDetected 1")
                   Linha(F.vlib, "OnCallerID 1 1133334444")
                   ' OnGSMOtherCall reports the caller ID received just before it on the same
                   ' port.
                   Linha(F.vlib, "OnGSMOtherCall 1")
                   Log("(Porta 1) - (OnRingDetected)...")
                   Log("(Porta 1) - (OnGSMOtherCall) - CallerID ->>1133334444")
               End Sub)
    End Sub

    <Fact>
    Public Sub ListaLeApagaSms()
        Ui.Run(Sub()
                   Inicia()
                   F.txtPorta.Text = "2"
                   ' Three messages in port 2's memory give the "SM 3/30" count and the index list
                   ' 1,2,3.
                   Linha(F.vlib, "SMS 2 primeira mensagem")
                   Linha(F.vlib, "SMS 2 segunda")
                   Linha(F.vlib, "SMS 2 terceira")
                   F.btnListaQtdeSMS.PerformClick()
                   Log("(Porta 2) - (OnGSMMemory) - SM 3/30")
                   F.btnListaSMS.PerformClick()
                   Log("(OnGSMReturnOK) - GSMGetIndexListSMS1,2,3")
                   F.txtIndiceMgs.Text = "1"
                   ' Reading index 1 also deletes it, so the second read of that index finds
                   ' nothing.
                   F.btnLerSMS.PerformClick()
                   Log("(Porta 2) - (OnGSMSMSReceived) - GSMSMS - primeira mensagem")
                   F.btnLerSMS.PerformClick()
                   Log("(Porta 2) - GSMReadAndDeleteSMS - Nenhum SMS neste indice")
                   F.txtIndiceMgs.Text = "2"
                   ' After index 2 is deleted, only index 3 remains in the list.
                   F.btnApagarSMS.PerformClick()
                   F.btnListaSMS.PerformClick()
                   Log("(OnGSMReturnOK) - GSMGetIndexListSMS3")
                   F.btnApagarTodosSMS.PerformClick()
                   F.btnListaSMS.PerformClick()
                   ' After everything is deleted, the list line ends with the command name and no
                   ' indexes, and it must be the last text in the log.
                   Pump(Function() F.memLog.Text.TrimEnd().EndsWith("GSMGetIndexListSMS"))
                   Assert.EndsWith("GSMGetIndexListSMS", F.memLog.Text.TrimEnd())
               End Sub)
    End Sub

    <Fact>
    Public Sub GravaReproduzEFiltraPorPorta()
        Ui.Run(Sub()
                   Inicia()
                   ' The file is deleted first, so its existence after the stop proves that the
                   ' recording wrote it.
                   File.Delete(F.txtArquivo.Text)
                   F.txtPorta.Text = "3"
                   F.btnIniciaGravacao.PerformClick()
                   Log("(Porta 3) - (OnRecording) - Gravando...")
                   F.btnParaGravacao.PerformClick()
                   Log("(Porta 3) - (OnRecordStop) - A mensagem foi interrompida pela chamada do metodo StopRecordFile")
                   Assert.True(File.Exists(F.txtArquivo.Text))
                   F.btnReproduzArquivo.PerformClick()
                   Log("(Porta 3) - (OnPlayStop) - A mensagem foi falada por completo")
                   F.btnLimpaLog.PerformClick()
                   ' With the filter set to 2, MostraStatus drops lines for any other port, so the
                   ' port-3 ring must not appear in the cleared log.
                   F.txtPortaFiltro.Text = "2"
                   Linha(F.vlib, "OnRingDetected 3")
                   Linha(F.vlib, "OnRingDetected 2")
                   Log("(Porta 2) - (OnRingDetected)...")
                   Assert.DoesNotContain("(Porta 3)", F.memLog.Text)
               End Sub)
    End Sub
End Class
