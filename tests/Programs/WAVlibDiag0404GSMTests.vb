Imports WAVlibDiag0404GSM

''' <summary>008: where it differs from its twin 007, through the real Form1 and the board stand-in.</summary>
Public Class WAVlibDiag0404GSMTests
    Implements IDisposable

    ''' <summary>
    ''' These tests use the same four-port GSM board as the 007 tests.
    ''' </summary>
    Public Sub New()
        Environment.SetEnvironmentVariable("VOICERLIB_CARDS", "VB0404GSM")
    End Sub

    ''' <summary>
    ''' Stops the library if it is still up and drops the default form, so each test starts clean.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Run(Sub()
                   If F.vlib.DriverEnabled Then F.vlib.ShutdownVoicerLib()
                   WAVlibDiag0404GSM.My.MyProject.Forms.Form1 = Nothing
               End Sub)
    End Sub

    Private ReadOnly Property F As Form1
        Get
            Return WAVlibDiag0404GSM.My.MyProject.Forms.Form1
        End Get
    End Property

    <Fact>
    Public Sub OutraChamadaMostraOCallerID()
        Ui.Run(Sub()
                   F.Show()
                   ' This form reports the OCX version on load.
                   Espera(F.memLog, "(OnFormLoad) - Versao Lib OCX:4.0.0.0")
                   F.btnIniciaVoicerlib.PerformClick()
                   F.btnCriaThread.PerformClick()
                   Espera(F.memLog, "(Porta 4) - (OnGSMReady) - Porta OK")
                   ' The caller ID is set with GetCallerID before the other-call event, and the
                   ' other-call line must carry it.
                   Linha(F.vlib, "GetCallerID 2 1133334444")
                   Linha(F.vlib, "OnGSMOtherCall 2")
                   Espera(F.memLog, "(Porta 2) - (OnGSMOtherCall) - CallerID ->>1133334444")
               End Sub)
    End Sub

    <Fact>
    Public Sub LeSmsDoIndice()
        Ui.Run(Sub()
                   F.Show()
                   F.btnIniciaVoicerlib.PerformClick()
                   F.btnCriaThread.PerformClick()
                   Espera(F.memLog, "(Porta 4) - (OnGSMReady) - Porta OK")
                   F.txtPorta.Text = "1"
                   ' A single message on port 1 must be read back from index 1 with its text.
                   Linha(F.vlib, "SMS 1 bom dia")
                   F.txtIndiceMgs.Text = "1"
                   F.btnLerSMS.PerformClick()
                   Espera(F.memLog, "(Porta 1) - (OnGSMSMSReceived) - GSMSMS - bom dia")
               End Sub)
    End Sub
End Class
