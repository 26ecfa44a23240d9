/*
 * Runs the E1 diagnostics Form1 against a single VB6060PCI board on the shared UI thread. Showing
 * the form starts the library and fills its labels and card info. The Tx/Rx check box sets the
 * recording format of the port chosen by span and channel. Dispose shuts the library down and
 * clears the My.Forms instance, so the next test's F is a new form.
 */
using System;
using System.IO;
using WAVlibDiagE1;
using Xunit;

namespace Control.Tests
{
    /// <summary>009: the C# E1 diagnostics through the real Form1 and the board stand-in.</summary>
    public class WAVlibDiagE1Tests : IDisposable
    {
        public WAVlibDiagE1Tests()
        {
            Environment.SetEnvironmentVariable("VOICERLIB_CARDS", "VB6060PCI");
        }

        public void Dispose()
        {
            Ui.Run(() =>
            {
                if (F.vlib.DriverEnabled)
                    F.vlib.ShutdownVoicerLib();
                WAVlibDiagE1.My.MyProject.Forms.Form1 = null;
            });
        }

        private static Form1 F { get { return WAVlibDiagE1.My.MyProject.Forms.Form1; } }

        private static void Log(string text)
        {
            // Status lines can arrive through posted messages, so the messages are pumped first.
            // On a timeout, the assert reports the whole log.
            Ui.Pump(() => F.memStatus.Text.Contains(text));
            Assert.True(F.memStatus.Text.Contains(text), text + " not in:\n" + F.memStatus.Text);
        }

        /// <summary>Records a moment on the channel and gives the WAV format tag the board wrote.</summary>
        private static short FormatRecorded(short port)
        {
            string file = Path.GetTempFileName();
            F.vlib.RecordFile(port, file, "");
            F.vlib.StopRecordFile(port);
            using (var reader = new BinaryReader(File.OpenRead(file)))
            {
                // A canonical WAV header has RIFF, size, WAVE, "fmt " and the chunk size (20
                // bytes) before the format tag. In that tag, 1 is PCM, 6 is A-law and 49 is GSM
                // 6.10.
                reader.ReadBytes(20);
                return reader.ReadInt16();
            }
        }

        [Fact]
        public void StartShowsTheResultAndItsDescription()
        {
            Ui.Run(() =>
            {
                F.Show();
                Assert.Equal("Inicializou a Voicerlib - Sucesso\r\n", F.lblRetornoVoicerlib.Text);
                Assert.Equal("Iniciou com sucesso a Voicerlib", F.lblDescricaoErro.Text);
                Assert.True(F.vlib.DriverEnabled);
            });
        }

        [Fact]
        public void CardInfoShowsFirmwareAndEchoCancellers()
        {
            Ui.Run(() =>
            {
                F.Show();
                Assert.True(Ui.Pump(() => F.memCardInfo.Text.Contains("LEC")));
                // Line endings are compared as \n only.
                Assert.Equal("Card Firmware Version: 100H\nCard LEC Count: 2", F.memCardInfo.Text.Replace("\r", ""));
            });
        }

        [Fact]
        public void TxRxMixSetsTheFormatOfTheChannel()
        {
            Ui.Run(() =>
            {
                F.Show();
                F.txtCanal.Text = "2";
                F.cbFormatoDeAudio.SelectedIndex = 1;
                F.chkGravaTxRx.Checked = true;
                Log("(Porta 2) - Habilitou gravação de Tx e Rx");
                Assert.Equal(1, FormatRecorded(2));
                F.chkGravaTxRx.Checked = false;
                Log("(Porta 2) - Desabilitou gravação de Tx e Rx");
                // The port is (span − 1) × 30 + channel, so span 2 with channel 2 gives 32.
                F.nSpanCorrente = 2;
                F.cbFormatoDeAudio.SelectedIndex = 4;
                F.chkGravaTxRx.Checked = true;
                Log("(Porta 32) - Habilitou gravação de Tx e Rx");
                Assert.Equal(49, FormatRecorded(32));
                // The new format is applied by unchecking the box and checking it again.
                F.cbFormatoDeAudio.SelectedIndex = 3;
                F.chkGravaTxRx.Checked = false;
                F.chkGravaTxRx.Checked = true;
                Assert.Equal(6, FormatRecorded(32));
                F.txtCanal.Text = "1 2";
                // "1 2" is not a single channel number, so unchecking the box shows a warning.
                // Answer closes the warning and returns its caption.
                Assert.Equal(new[] { "Atenção, preencha corretamente os campos" }, Ui.Answer(() => F.chkGravaTxRx.Checked = false));
            });
        }

        [Fact]
        public void ErrorShowsTheBoardTextAndPointsAtTheChannel()
        {
            Ui.Run(() =>
            {
                F.Show();
                Module1.MostraStatus(70, 1106, "Erro ao habilitar gravação de Tx e Rx");
                Log("(Porta 70) - Erro ao habilitar gravação de Tx e Rx - Canal invalido (verifique o canal informado)");
            });
        }
    }
}
