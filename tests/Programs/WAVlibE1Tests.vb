Imports System.Drawing
Imports System.IO
Imports WAVlibE1

''' <summary>004: the E1 board diagnostics (R2 or ISDN) through the real Form1 and the board stand-in.</summary>
Public Class WAVlibE1Tests
    Implements IDisposable

    Public Sub New()
        ' The constructor sets VOICERLIB_CARDS to two board names before any form is created. The
        ' board assertions later depend on this list and its order: "(1)VB6060PCI" and
        ' "(2)VB3030PCI", two spans for the first board and one for the second.
        Environment.SetEnvironmentVariable("VOICERLIB_CARDS", "VB6060PCI,VB3030PCI")
    End Sub

    ''' <summary>
    ''' The driver is shut down only when DriverEnabled is still true, so a test that never started
    ''' it, or that already closed the form, is not shut down twice. Clearing the default Form1
    ''' instance gives the next test a fresh form.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Run(Sub()
                   If F.vlib.DriverEnabled Then F.vlib.ShutdownVoicerLib()
                   WAVlibE1.My.MyProject.Forms.Form1 = Nothing
               End Sub)
    End Sub

    ''' <summary>
    ''' Each read goes through the project's default Form1 instance, so after Dispose sets it to
    ''' Nothing the next access builds a new form.
    ''' </summary>
    Private ReadOnly Property F As Form1
        Get
            Return WAVlibE1.My.MyProject.Forms.Form1
        End Get
    End Property

    ''' <summary>
    ''' Exactly one protocol radio button is selected before applying. A failed start leaves a
    ''' single tab page, as ErroAoIniciarMostraTextoEDescricao checks, so requiring three pages
    ''' marks a successful start.
    ''' </summary>
    Private Sub Inicia(ByVal r2 As Boolean)
        F.Show()
        F.rbR2.Checked = r2
        F.rbISDN.Checked = Not r2
        F.btnAplicarProtocolo.PerformClick()
        Assert.True(Pump(Function() F.tbPrincipal.TabPages.Count = 3))
    End Sub

    ''' <summary>
    ''' The expected status text is handed, together with memStatus, to Espera; tests call this
    ''' after each action to match the message the form writes into the status box.
    ''' </summary>
    Private Sub Log(ByVal texto As String)
        Espera(F.memStatus, texto)
    End Sub

    <Fact>
    Public Sub IniciaR2MostraPlacas()
        Ui.Run(Sub()
                   Inicia(True)
                   ' After an R2 start, the first board is selected, its two spans fill cbSpan,
                   ' and its card info begins with the 60-port description.
                   Assert.Equal("Iniciou com sucesso a Voicerlib", F.lblDescricaoErro.Text)
                   Assert.Equal({"(1)VB6060PCI", "(2)VB3030PCI"}, F.cbPlaca.Items.Cast(Of String)())
                   Assert.Equal(2, F.cbSpan.Items.Count)
                   Assert.StartsWith("VB6060PCI - 60 portas", F.memCardInfo.Text)
                   Assert.True(F.btnMonitorarSinalizacaoR2.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub ErroAoIniciarMostraTextoEDescricao()
        Ui.Run(Sub()
                   F.Show()
                   ' Starting the library directly before pressing apply makes the form's own
                   ' start fail. The test checks the description label, the raw return text with
                   ' its trailing newline, and that no extra tabs were added.
                   F.vlib.StartVoicerLib()
                   F.btnAplicarProtocolo.PerformClick()
                   Assert.True(Pump(Function() F.lblDescricaoErro.Text <> ""))
                   Assert.Equal("A Voicerlib já está inicializada", F.lblDescricaoErro.Text)
                   Assert.Equal("Erro ao inicializar a VoicerLib - VoicerLib ja iniciada" & vbNewLine, F.lblRetornoVoicerlib.Text)
                   Assert.Equal(1, F.tbPrincipal.TabPages.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub AplicaConfiguracaoR2ERelêAlarmes()
        Ui.Run(Sub()
                   Inicia(True)
                   ' An alarm line for span 1 with code 128 is sent before configuration is
                   ' applied. After apply, the log shows RAIS at state 0, so lblRAIS is black
                   ' while lblSYNC stays red.
                   Linha(F.vlib, "OnE1Alarm 1 1 128 1")
                   F.tbPrincipal.SelectedTab = F.tbConfiguracoes
                   F.btnAplicarConfiguracoes.PerformClick()
                   Assert.Equal("Configuração feita com sucesso", F.lblAplicarConf.Text)
                   ' The success message is expected to be cleared from the label afterwards; the
                   ' second argument to Pump is 10 here.
                   Assert.True(Pump(Function() F.lblAplicarConf.Text = "", 10))
                   Log("Span: 1 ALARM_RAIS state 0")
                   Assert.Equal(Color.Black, F.lblRAIS.ForeColor)
                   Assert.Equal(Color.Red, F.lblSYNC.ForeColor)
                   ' Choosing line B synchronism and applying again fails. The log reports it on
                   ' port 2 as an invalid span, and the label shows the sync error.
                   F.rbSincLinha2.Checked = True
                   F.btnAplicarConfiguracoes.PerformClick()
                   Log("(Porta 2) - Erro ao configurar o sincronismo como SYNC_LINE_B - Span invalido")
                   Assert.Equal("Erro ao configurar o sincronismo", F.lblAplicarConf.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub AplicaConfiguracaoISDN()
        Ui.Run(Sub()
                   Inicia(False)
                   Log("(Porta 1) - Span 1 configurado como CPE")
                   ' An ISDN start configures span 1 as CPE, and no invalid-span error may appear
                   ' in the status box.
                   Assert.DoesNotContain("Span invalido", F.memStatus.Text)
                   F.tbPrincipal.SelectedTab = F.tbConfiguracoes
                   F.txtMinDig.Text = ""
                   ' An empty minimum-digits field makes apply produce exactly one warning, which
                   ' is captured from the button press.
                   Assert.Equal({"Atenção, preencha corretamente os campos"}, Responde(Sub() F.btnAplicarConfiguracoes.PerformClick()))
                   F.txtMinDig.Text = "4"
                   ' Picking the second board in cbPlaca2 leaves one span in cbSpan2, and the NET
                   ' configuration is logged against that board.
                   F.cbPlaca2.SelectedIndex = 1
                   Assert.Equal(1, F.cbSpan2.Items.Count)
                   F.rbNET.Checked = True
                   F.btnAplicarConfiguracoes.PerformClick()
                   Log("(Porta 2) - Placa: (2)VB3030PCI Span: 1 configurado como NET")
                   Assert.Equal("Configuração feita com sucesso", F.lblAplicarConf.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub AlarmesDaPlacaESpanEscolhidos()
        Ui.Run(Sub()
                   Inicia(True)
                   ' With span 2 selected, span-2 alarms drive the indicators: code 2 turns RAIS
                   ' red with a count of 1, and code 16 turns the loss shape red. The span-1 code
                   ' 4 alarm is only logged and leaves lblAISS black.
                   F.cbSpan.SelectedIndex = 1
                   Linha(F.vlib, "OnE1Alarm 1 2 2 1")
                   Linha(F.vlib, "OnE1Alarm 1 2 16 1")
                   Linha(F.vlib, "OnE1Alarm 1 1 4 1")
                   Log("Span: 1 ALARM_AISS state 1")
                   Assert.Equal(Color.Red, F.lblRAIS.ForeColor)
                   Assert.Equal("1", F.lblALARM_RAIS_cnt.Text)
                   Assert.Equal(Color.Red, F.spLoss.FillColor)
                   Assert.Equal(Color.Black, F.lblAISS.ForeColor)
                   ' Clearing both span-2 alarms returns RAIS to black and the loss and general
                   ' alarm shapes to GreenYellow.
                   Linha(F.vlib, "OnE1Alarm 1 2 2 0")
                   Linha(F.vlib, "OnE1Alarm 1 2 16 0")
                   Log("Span: 2 ALARM_LOSS state 0")
                   Assert.Equal(Color.Black, F.lblRAIS.ForeColor)
                   Assert.Equal(Color.GreenYellow, F.spLoss.FillColor)
                   Assert.Equal(Color.GreenYellow, F.spAlarme.FillColor)
                   F.btnLimpaAlarmes.PerformClick()
                   Assert.Equal("0", F.lblALARM_RAIS_cnt.Text)
                   ' OnMouseMove and OnMouseLeave are protected, so they are invoked by reflection
                   ' on ShapeContainer2. A point five pixels inside spLoss's location hovers the
                   ' loss shape, which swaps lblSinal for lblAlarmeLoss; leaving swaps them back.
                   Dim mouse = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                   Dim sobre As New MouseEventArgs(MouseButtons.None, 0, F.spLoss.Location.X + 5, F.spLoss.Location.Y + 5, 0)
                   GetType(Control).GetMethod("OnMouseMove", mouse).Invoke(F.ShapeContainer2, {sobre})
                   Assert.True(F.lblAlarmeLoss.Visible And Not F.lblSinal.Visible)
                   GetType(Control).GetMethod("OnMouseLeave", mouse).Invoke(F.ShapeContainer2, {EventArgs.Empty})
                   Assert.True(F.lblSinal.Visible And Not F.lblAlarmeLoss.Visible)
                   ' Switching to the second board reloads cbSpan with its single span.
                   F.cbPlaca.SelectedIndex = 1
                   Assert.Equal(1, F.cbSpan.Items.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub ChamadasR2NoCanal()
        Ui.Run(Sub()
                   Inicia(True)
                   F.cbSpan.SelectedIndex = 1
                   F.txtCanal.Text = "2"
                   F.txtNumero.Text = "4000"
                   ' With span 2 selected, channel 2 is logged as port 32 for dial, answer and
                   ' hang-up, not as port 2.
                   F.btnDiscar.PerformClick()
                   Log("(Porta 32) - Discou com sucesso")
                   F.btnAtender.PerformClick()
                   Log("(Porta 32) - Atendeu a porta com sucesso")
                   F.btnDesligar.PerformClick()
                   Log("(Porta 32) - Desligou a porta com sucesso")
                   ' The number is queued with GetE1Number before state change 4109 so the form
                   ' can print it. State 4138 is then logged as free.
                   Linha(F.vlib, "GetE1Number 5 1133334444")
                   Linha(F.vlib, "OnE1StateChange 5 4109")
                   Log("(Porta 5) - (OnE1StateChange) - Número recebido ->  1133334444")
                   Linha(F.vlib, "OnE1StateChange 5 4138")
                   Log("(Porta 5) - (OnE1StateChange) - Livre")
               End Sub)
    End Sub

    <Fact>
    Public Sub ChamadasISDN()
        Ui.Run(Sub()
                   Inicia(False)
                   F.txtCanal.Text = "3"
                   F.txtNumero.Text = "4000"
                   F.txtMensagem.Text = "ola"
                   ' ISDN channel 3 with a message text logs the message send before the dial,
                   ' both on port 3.
                   F.btnDiscar.PerformClick()
                   Log("(Porta 3) - Enviou mensagem com sucesso")
                   Log("(Porta 3) - Discou com sucesso")
                   ' With automatic signaling checked, a ring on port 4 is answered by the form
                   ' itself, as the following log line shows.
                   F.rbSinalizacaoAuto.Checked = True
                   Linha(F.vlib, "OnRingDetected 4")
                   Log("(Porta 4) - (OnRingDetected) - Atendeu a porta  - Sucesso")
                   Linha(F.vlib, "OnNameID 4 Maria")
                   Log("(Porta 4) - (OnNameID) - Maria")
                   ' GetText is queued before OnText so the caller's text is available when the
                   ' event is handled.
                   Linha(F.vlib, "GetText 4 mensagem do chamador")
                   Linha(F.vlib, "OnText 4")
                   Log("(Porta 4) - mensagem do chamador")
               End Sub)
    End Sub

    <Fact>
    Public Sub GravaReproduzEMisturaTxRx()
        Ui.Run(Sub()
                   Inicia(True)
                   ' Deleting the recording first makes the later File.Exists check prove the file
                   ' came from this recording.
                   File.Delete(F.txtCaminhoGravacao.Text)
                   F.txtCanal.Text = "1"
                   F.btnGravar.PerformClick()
                   Log("(Porta 1) - Iniciou gravação com sucesso")
                   F.btnPararGravacao.PerformClick()
                   Log("(Porta 1) - Parou a gravação com sucesso")
                   Assert.True(File.Exists(F.txtCaminhoGravacao.Text))
                   F.txtCaminhoReproducao.Text = F.txtCaminhoGravacao.Text
                   F.btnReproduzir.PerformClick()
                   Log("(Porta 1) - (OnPlayStop) - Finalizou a reprodução do arquivo")
                   ' A second play press follows with the channel then cleared. After Pump runs
                   ' with a predicate that never holds, exactly one OnPlayStop line may be in the
                   ' status box.
                   F.btnReproduzir.PerformClick()
                   F.txtCanal.Text = ""
                   Pump(Function() False, 1)
                   Assert.Equal(1, F.memStatus.Text.Split(CChar(vbLf)).Count(Function(l) l.Contains("(OnPlayStop)")))
                   F.txtCanal.Text = "1"
                   F.chkGravaTxRx.Checked = True
                   Log("(Porta 1) - Habilitou gravação de Tx e Rx")
                   F.chkGravaTxRx.Checked = False
                   Log("(Porta 1) - Desabilitou gravação de Tx e Rx")
                   ' "1 2" is not a single channel, so checking the Tx/Rx box yields the fill-in
                   ' warning instead of a log line.
                   F.txtCanal.Text = "1 2"
                   Assert.Equal({"Atenção, preencha corretamente os campos"}, Responde(Sub() F.chkGravaTxRx.Checked = True))
               End Sub)
    End Sub

    <Fact>
    Public Sub CamposNumericosAceitamSoDigitos()
        Ui.Run(Sub()
                   F.Show()
                   ' OnKeyPress is protected and is reached by reflection. Each numeric box must
                   ' mark a letter as handled, which rejects it, and leave a digit unhandled.
                   Dim tecla = GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                   For Each caixa In {F.txtCanal, F.txtNumerosRecebidos, F.txtGrupoB, F.txtIdentificacao, F.txtGroup2}
                       Dim letra As New KeyPressEventArgs("a"c), digito As New KeyPressEventArgs("7"c)
                       tecla.Invoke(caixa, {letra})
                       tecla.Invoke(caixa, {digito})
                       Assert.True(letra.Handled, caixa.Name)
                       Assert.False(digito.Handled, caixa.Name)
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub FecharDestroiThreadsEFinaliza()
        Ui.Run(Sub()
                   Inicia(False)
                   ' The form is kept in a local variable because the default instance of a
                   ' disposed form is rebuilt on the next access, which would lose the closed
                   ' form's status text.
                   Dim form = F
                   form.Close()
                   Assert.Contains("Finalizacao da VoicerLib - Sucesso", form.memStatus.Text)
                   Assert.DoesNotContain("Erro ao destruir", form.memStatus.Text)
                   ' Closing the form finalizes the library, so Dispose finds DriverEnabled false
                   ' and skips its own shutdown.
                   Assert.False(form.vlib.DriverEnabled)
               End Sub)
    End Sub
End Class
