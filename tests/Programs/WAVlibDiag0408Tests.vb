Imports System.IO
Imports WAVlibDiag0408

''' <summary>003: the analog board diagnostics through the real Form1 and the board stand-in.</summary>
Public Class WAVlibDiag0408Tests
    Implements IDisposable

    ''' <summary>
    ''' Each test starts with one eight-port analog board.
    ''' </summary>
    Public Sub New()
        Environment.SetEnvironmentVariable("VOICERLIB_CARDS", "VB0408PCI")
    End Sub

    ''' <summary>
    ''' Stops the driver if a test left it running, then drops the default form so the next test
    ''' builds its own.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Run(Sub()
                   If F.vlib.DriverEnabled Then F.vlib.ShutdownVoicerLib()
                   WAVlibDiag0408.My.MyProject.Forms.Form1 = Nothing
               End Sub)
    End Sub

    Private ReadOnly Property F As Form1
        Get
            Return WAVlibDiag0408.My.MyProject.Forms.Form1
        End Get
    End Property

    ''' <summary>
    ''' Only the driver is started; no logger or GSM thread step is needed before these tests act.
    ''' </summary>
    Private Sub Inicia()
        F.Show()
        F.btnIniciaDriver.PerformClick()
    End Sub

    Private Sub Log(ByVal texto As String)
        Espera(F.memStatus, texto)
    End Sub

    <Fact>
    Public Sub CarregaMostraVersoes()
        Ui.Run(Sub()
                   F.Show()
                   Log("Versao Lib DLL:4.0.0.0")
                   Log("Versao Lib OCX:4.0.0.0")
               End Sub)
    End Sub

    <Fact>
    Public Sub IniciaEFinalizaDriver()
        Ui.Run(Sub()
                   Inicia()
                   Log("Inicializacao da Voicerlib  - Sucesso")
                   Log("1 placa(s) detectada(s)")
                   ' One board of this kind ends at channel 8, and line supervision is set up
                   ' through port 8 with cp_default.cfg.
                   Assert.Equal("Último Canal da Placa VB0408PCI/PCIe = 8", F.lblCanalFinal.Text)
                   Log("(Porta 8) - Supervisão de linha 'criada' com sucesso usando cp_default.cfg")
                   Log("Info:VB0408PCI - 8 portas")
                   F.btnFinalizaDriver.PerformClick()
                   Log("Voicerlib finalizada com sucesso!")
                   ' Once finalized, the driver must report itself disabled.
                   Assert.False(F.vlib.DriverEnabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub VersaoPedeDriverIniciado()
        Ui.Run(Sub()
                   F.Show()
                   ' The button is enabled by hand so the click reaches its handler before the
                   ' driver starts. The handler must then answer with the notice instead of a
                   ' version.
                   F.btnMostraVersao.Enabled = True
                   F.btnMostraVersao.PerformClick()
                   Log("Para saber a versão é necessário inicializar o Driver.")
                   F.btnIniciaDriver.PerformClick()
                   F.btnMostraVersao.PerformClick()
                   Log("Placa 1 Versão Firmware: 100H")
               End Sub)
    End Sub

    <Fact>
    Public Sub ChamadasNoCanalEscolhido()
        Ui.Run(Sub()
                   Inicia()
                   ' Value picks the channel that the call buttons act on, so every step below
                   ' must log under port 3.
                   F.txtCanal.Value = 3
                   F.txtNumero.Text = "1133334444"
                   F.btnDiscar.PerformClick()
                   Log("(Porta 3) - Discou com sucesso: 1133334444")
                   Log("(Porta 3) - (OnAfterDial) -> Terminou de Discar")
                   F.btnFlash.PerformClick()
                   Log("(Porta 3) - (OnAfterFlash) -> Terminou de Executar Flash")
                   F.btnAtende.PerformClick()
                   Log("(Porta 3) - Atendeu com sucesso!")
                   F.btnDesliga.PerformClick()
                   Log("(Porta 3) - Desligou com sucesso!")
               End Sub)
    End Sub

    <Fact>
    Public Sub EventosDaLinha()
        Ui.Run(Sub()
                   Inicia()
                   Linha(F.vlib, "OnRingDetected 2")
                   ' The name is set before the caller-ID event, so the line shows both the name
                   ' and the number.
                   Linha(F.vlib, "GetNameID 2 Maria")
                   Linha(F.vlib, "OnCallerID 2 1133334444")
                   Linha(F.vlib, "OnAnswerDetected 2 1")
                   Linha(F.vlib, "OnBusyDetected 2")
                   Log("(Porta 2) - (OnRingDetected) -> 1 Ring(s)")
                   Log("(OnCallerID) -> CallerID: 1133334444 - Nome:Maria- Numero:1133334444")
                   Log("(OnAnswerDetected) -> Detectou Atendimento por TIMEOUT")
                   Log("(OnBusyDetected) -> Sinal de Ocupado")
                   ' Checking and then unchecking FSK leaves detection off, so caller ID
                   ' 1155550000 must not be logged. Checking it again lets the next caller ID
                   ' through.
                   F.chkHabilitaFSK.Checked = True
                   F.chkHabilitaFSK.Checked = False
                   Linha(F.vlib, "OnCallerID 2 1155550000")
                   F.chkHabilitaFSK.Checked = True
                   Linha(F.vlib, "OnCallerID 2 1166660000")
                   Log("CallerID: 1166660000")
                   Assert.DoesNotContain("1155550000", F.memStatus.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub DigitosPorMaximoOuFinalizador()
        Ui.Run(Sub()
                   Inicia()
                   ' Each click arms one digit collection. The first collection ends at the
                   ' maximum, with five digits; the second ends at the terminator.
                   F.btnGetDigits.PerformClick()
                   Log("Esperando Digitos...")
                   Linha(F.vlib, "Digits 1 12345")
                   Log("(OnDigitsReceived) -> Alcançou máximo de digitos: 12345")
                   F.btnGetDigits.PerformClick()
                   Linha(F.vlib, "Digits 1 7#")
                   Log("(OnDigitsReceived) -> Recebeu digito finalizador: 7#")
                   ' The terminator also raises its own single-digit event.
                   Log("(OnDigitDetected) -> Recebeu Digito #")
               End Sub)
    End Sub

    <Fact>
    Public Sub GravaEReproduzArquivo()
        ' The file sits in the temp folder and is deleted first, so the RIFF header check proves
        ' that the recording wrote a WAV file.
        Dim arquivo = Path.Combine(Path.GetTempPath(), "teste003.wav")
        File.Delete(arquivo)
        Ui.Run(Sub()
                   Inicia()
                   F.txtArquivoDeAudio.Text = arquivo
                   F.btnGravar.PerformClick()
                   Log("Gravação inicializada com sucesso!")
                   Log("(OnRecordStart) -> Gravando no Arquivo " & arquivo)
                   F.btnPararGravacao.PerformClick()
                   Log("(OnRecordStop) -> Gravação Interrompida")
                   Assert.Equal("RIFF", System.Text.Encoding.ASCII.GetString(File.ReadAllBytes(arquivo), 0, 4))
                   F.btnFalar.PerformClick()
                   Log("(OnPlayStop) -> Fim da Mensagem")
                   ' A path that does not exist must make playback fail with its return code.
                   F.txtArquivoDeAudio.Text = arquivo & ".nao"
                   F.btnFalar.PerformClick()
                   Log("Erro ao inicializar a reprodução.nRet 1110")
               End Sub)
    End Sub

    <Fact>
    Public Sub ReproducaoInterrompidaPorDigitoOuManualmente()
        Dim arquivo = Path.Combine(Path.GetTempPath(), "longo003.wav")
        ' An upper bound of 80000 gives 80001 zero bytes. Playback of this file must still be
        ' running when IsPlaying is checked below.
        File.WriteAllBytes(arquivo, New Byte(80000) {})
        Ui.Run(Sub()
                   Inicia()
                   F.txtArquivoDeAudio.Text = arquivo
                   F.txtDigitoTerminador.Text = "#"
                   F.btnFalar.PerformClick()
                   ' The digit that matches txtDigitoTerminador stops playback and is named in the
                   ' stop line.
                   Linha(F.vlib, "Digits 1 #")
                   Log("(OnPlayStop) -> Mensagem Interrompida - Digito  #")
                   F.btnFalar.PerformClick()
                   ' Waits until port 1 is actually playing before stopping it.
                   Assert.True(Pump(Function() F.vlib.IsPlaying(1)))
                   ' Typed into the box, not yet taken by it: the port in use is still 1.
                   F.txtCanal.Controls.OfType(Of TextBox)().Single().Text = "2"
                   F.btnPararReproducao.PerformClick()
                   Log("(Porta 1) - (OnPlayStop) -> Mensagem Interrompida Manualmente")
               End Sub)
    End Sub
    <Fact>
    Public Sub FalaValoresDaCaixa()
        Ui.Run(Sub()
                   Inicia()
                   F.txtCaminhoStockSigs.Text = "StockSigs\"
                   F.txtReproduzir.Text = ""
                   ' With an empty box, a warning is logged under port 1 and nothing is played.
                   F.btnFalaNumero.PerformClick()
                   Log("(Porta 1) - ATENÇÃO: Você não informou nada a ser reproduzido")
                   ' A date in the box is spoken from the StockSigs folder set above, producing
                   ' both a start line and a stop line.
                   F.txtReproduzir.Text = "15/12/2026"
                   F.btnFalaData.PerformClick()
                   Log("(OnPlayStart) -> Iniciando Playback")
                   Log("(OnPlayStop) -> Fim da Mensagem")
               End Sub)
    End Sub

    <Fact>
    Public Sub AjustesDeDeteccao()
        Ui.Run(Sub()
                   Inicia()
                   ' Changing each control logs at once, with no button: pulse detection, pulse
                   ' sensitivity and silence threshold under port 8, and recording gain under port
                   ' 1.
                   F.rbONDetPulso.Checked = True
                   Log("(Porta 8) - Deteccao de pulso habilitada com sucesso!")
                   F.txtSensPulso.Value = 7
                   Log("(Porta 8) - Sensibilidade de pulso alterada")
                   F.txtLimiarSilencio.Value = -20
                   Log("(Porta 8) - Limiar para detecção de atendimento alterada")
                   F.txtGanhoGravacao.Value = 6
                   Log("(Porta 1) - Ganho de gravação alterado para 6")
                   ' Applying twist logs both values for the current port.
                   F.btnAplicar.PerformClick()
                   Log("Twist configurado para a porta corrente! Twist1:9 Twist2:15")
                   ' Button1 generates a tone on port 1, which is reported through
                   ' OnAfterMakeCall.
                   F.Button1.PerformClick()
                   Log("(Porta 1) - (OnAfterMakeCall) - Gerou tom...")
                   ' Clearing the log must leave the status box empty.
                   F.btnLimpaLog.PerformClick()
                   Assert.Equal("", F.memStatus.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub SemDriverMostraTextoDaPlaca()
        Ui.Run(Sub()
                   F.Show()
                   ' Without the driver started, the same button logs the board's not-started text
                   ' for GenerateMF.
                   F.Button1.PerformClick()
                   Log("(OnAfterMakeCall) - GenerateMF - VoicerLib nao iniciada")
               End Sub)
    End Sub
End Class
