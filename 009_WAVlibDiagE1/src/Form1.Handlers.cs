/*
 * Runs the form's reactions to two things: toggling mixed Tx and Rx recording, and information
 * events from the vlib control. For recording, the check box handler checks the channel and format
 * fields and converts board, span and channel into one port number with GetSpanAbsolute. On enable
 * it applies the chosen record format, then switches mixing on or off. Every result is written to
 * the status log through Module1.MostraStatus. The info handler appends text per card to sInfo and
 * shows the entry for the selected board, nPlacaCorrente, in memCardInfo.
 */
namespace WAVlibDiagE1
{
    using Microsoft.VisualBasic;
    using System;
    using System.Windows.Forms;
    using voicerlibLib;

    public partial class Form1 : Form
    {
        /// <summary>
        /// Switches mixed Tx and Rx recording for the channel typed in txtCanal on the current
        /// board and span; a channel that is not a number, or an empty format field, only raises
        /// a prompt and leaves recording unchanged.
        /// </summary>
        private void chkGravaTxRx_CheckedChanged(object sender, EventArgs e)
        {
            // Holds the value GetSpanAbsolute returns; it then serves as the port for every
            // library call and log line below.
            short nSpan;
            short nCanal;
            short retorno = 0;
            
            MsgBoxResult resposta;
            // TryParse fails on empty text, non-digits and values outside the short range such as
            // "40000", so each of these reaches the prompt at the bottom.
            if (short.TryParse(txtCanal.Text, out nCanal))
            {
                if (cbFormatoDeAudio.Text != "")
                {
                    nSpan = vlib.GetSpanAbsolute((short) nPlacaCorrente, (short) nSpanCorrente, nCanal);
                    // A zero result ends the handler silently, with no prompt and no log line.
                    if (nSpan != 0)
                    {
                        // The Checked state read here is the new one, so ticking enables mixing
                        // and unticking disables it; the format is applied only when enabling.
                        if (chkGravaTxRx.Checked)
                        {
                            // Combo indices 0 to 4 follow the order of pvFileFormat; any other
                            // index leaves the format unchanged.
                            switch (cbFormatoDeAudio.SelectedIndex)
                            {
                                case 0:
                                    // A nonzero return goes to the MostraStatus overload that
                                    // appends the library's text for the code.
                                    retorno = vlib.SetRecordFormat(nSpan, (short) pvFileFormat.ffWaveULaw);
                                    if (retorno != 0)
                                        Module1.MostraStatus(nSpan, retorno,
                                            "Erro ao setar formato de gravação WaveULaw");
                                    break;
                                
                                case 1:
                                    retorno = vlib.SetRecordFormat(nSpan, (short) pvFileFormat.ffWavePCM);
                                    if (retorno != 0)
                                        Module1.MostraStatus(nSpan, retorno, 
                                            "Erro ao setar formato de gravação WavePCM");
                                    break;
                                
                                case 2:
                                    retorno = vlib.SetRecordFormat(nSpan, (short) pvFileFormat.ffGsm610);
                                    if (retorno != 0)
                                        Module1.MostraStatus(nSpan, retorno, 
                                            "Erro ao setar formato de gravação GSM");
                                    break;
                                
                                case 3:
                                    retorno = vlib.SetRecordFormat(nSpan, (short) pvFileFormat.ffWaveALaw);
                                    if (retorno != 0)
                                        Module1.MostraStatus(nSpan, retorno, 
                                            "Erro ao setar formato de gravação WaveALaw");
                                    break;
                                
                                case 4:
                                    retorno = vlib.SetRecordFormat(nSpan, (short) pvFileFormat.ffWave49);
                                    if (retorno != 0)
                                        Module1.MostraStatus(nSpan, retorno,
                                            "Erro ao setar formato de gravação Wave49");
                                    break;
                            }

                            // retorno is overwritten here, so mixing is enabled whatever the
                            // format call returned.
                            retorno = vlib.TxRxMixEnable(nSpan, 1);
                            if (retorno != 0)
                                Module1.MostraStatus(nSpan, retorno, "Erro ao habilitar gravação de Tx e Rx");
                            else
                            {
                                Module1.MostraStatus(nSpan, "Habilitou gravação de Tx e Rx");
                            }
                        }
                        else
                        {
                            // Disabling leaves the record format as it was.
                            retorno = vlib.TxRxMixEnable(nSpan, 0);
                            if (retorno != 0)
                                Module1.MostraStatus(nSpan, retorno, "Erro ao desabilitar gravação de Tx e Rx");
                            else
                            {
                                Module1.MostraStatus(nSpan, "Desabilitou gravação de Tx e Rx");
                            }
                        }
                    }
                }
                else
                {
                    // The check box keeps the state the user gave it; only focus moves to the
                    // format combo after OK.
                    resposta = Interaction.MsgBox("Insira o formato do arquivo",
                        MsgBoxStyle.Exclamation, "Atenção, preencha corretamente os campos");
                    if (resposta == MsgBoxResult.Ok)
                        cbFormatoDeAudio.Focus();
                }
            }
            else
            {
                resposta = Interaction.MsgBox("Para habilitar gravação é preciso insirir o canal",
                    MsgBoxStyle.Exclamation, "Atenção, preencha corretamente os campos");
                if (resposta == MsgBoxResult.Ok)
                    txtCanal.Focus();
            }
        }

        /// <summary>
        /// Each event adds to that card's text, so a repeated event repeats the line; the box then
        /// shows nPlacaCorrente's entry, which may belong to a card other than e.card.
        /// </summary>
        private void vlib_OnInfoReceived(object sender, AxvoicerlibLib._DvoicerlibEvents_OnInfoReceivedEvent e)
        {
            // Info code 1 is the firmware version and code 2 the echo-canceller count; other codes
            // are ignored.
            switch (e.infoCode)
            {
                case 1:
                    // Conversion.Hex gives upper-case hex without a prefix; infoData 26 yields
                    // "Card Firmware Version: 1AH". This line adds no newline before or after.
                    sInfo[e.card] = sInfo[e.card] + "Card Firmware Version: " +
                                          Conversion.Hex(e.infoData) + "H";
                    memCardInfo.Clear();
                    memCardInfo.Text = sInfo[nPlacaCorrente];
                    break;
                
                case 2:
                    // The leading CRLF puts the LEC count on its own line after the firmware line
                    // when code 1 arrives first.
                    sInfo[e.card] = sInfo[e.card] + "\r\nCard LEC Count: " + e.infoData.ToString();
                    memCardInfo.Clear();
                    memCardInfo.Text = sInfo[nPlacaCorrente];
                    break;
            }
        }
    }
}
