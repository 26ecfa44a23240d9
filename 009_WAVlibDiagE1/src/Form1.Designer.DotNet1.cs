namespace WAVlibDiagE1
{
    using Microsoft.VisualBasic;
    using Microsoft.VisualBasic.CompilerServices;
    using System;
    using System.Windows.Forms;

    public partial class Form1 : Form
    {
        /// <summary>
        /// Switches mixed Tx and Rx recording for the channel typed in txtCanal on the current
        /// board and span; a channel that is not a number, or an empty format field, only raises
        /// a prompt and leaves recording unchanged.
        /// </summary>
        private void chkGravaTxRx_CheckedChanged(object sender, EventArgs e)
        {
            short nSpan;
            short nCanal;
            short retorno = 0;
            string sFormatoAudio = "";
            
            MsgBoxResult resposta;
            if (short.TryParse(txtCanal.Text, out nCanal))
            {
                if (cbFormatoDeAudio.Text != "")
                {
                    nSpan = vlib.GetSpanAbsolute((short) nPlacaCorrente, (short) nSpanCorrente, nCanal);
                    // A zero from GetSpanAbsolute is taken as no valid channel, so nothing is sent
                    // to the library and nothing is logged.
                    if ((nSpan == 0) == false)
                    {
                        if (chkGravaTxRx.Checked)
                        {
                            // Combo indices 0 to 4 map to library format codes 0, 2, 3, 4 and 5,
                            // so code 1 is never requested; any other index leaves the format
                            // unchanged.
                            switch (cbFormatoDeAudio.SelectedIndex)
                            {
                                case 0:
                                    // A failed format call is only logged; the Tx and Rx mix below
                                    // is still enabled.
                                    retorno = vlib.SetRecordFormat(nSpan, 0);
                                    if (retorno != 0)
                                        Module1.MostraStatus(nSpan, (int) retorno,
                                            "Erro ao setar formato de gravação WaveULaw");
                                    else
                                    {
                                        // sFormatoAudio is set only here and in the other cases,
                                        // and nothing else in this method reads it.
                                        sFormatoAudio = "WaveULaw";
                                    }

                                    break;
                                
                                case 1:
                                    retorno = vlib.SetRecordFormat(nSpan, 2);
                                    if (retorno != 0)
                                        Module1.MostraStatus(nSpan, (int) retorno, 
                                            "Erro ao setar formato de gravação WavePCM");
                                    else
                                    {
                                        sFormatoAudio = "WavePCM";
                                    }

                                    break;
                                
                                case 2:
                                    retorno = vlib.SetRecordFormat(nSpan, 3);
                                    if (retorno != 0)
                                        Module1.MostraStatus(nSpan, (int) retorno, 
                                            "Erro ao setar formato de gravação GSM");
                                    else
                                    {
                                        sFormatoAudio = "GSM";
                                    }

                                    break;
                                
                                case 3:
                                    retorno = vlib.SetRecordFormat(nSpan, 4);
                                    if (retorno != 0)
                                        Module1.MostraStatus(nSpan, (int) retorno, 
                                            "Erro ao setar formato de gravação WaveALaw");
                                    else
                                    {
                                        sFormatoAudio = "WaveALaw";
                                    }

                                    break;
                                
                                case 4:
                                    retorno = vlib.SetRecordFormat(nSpan, 5);
                                    if (retorno != 0)
                                        Module1.MostraStatus(nSpan, (int) retorno,
                                            "Erro ao setar formato de gravação Wave49");
                                    else
                                    {
                                        sFormatoAudio = "Wave49";
                                    }

                                    break;
                            }

                            // Runs after the format switch, so recording is turned on with the
                            // format just set, or with the previous one if setting it failed.
                            retorno = vlib.TxRxMixEnable(nSpan, 1);
                            if (retorno != 0)
                                Module1.MostraStatus(nSpan, (int) retorno, "Erro ao habilitar gravação de Tx e Rx");
                            else
                            {
                                Module1.MostraStatus(nSpan, "Habilitou gravação de Tx e Rx");
                            }
                        }
                        else
                        {
                            // Unchecking only disables the Tx and Rx mix and leaves the record
                            // format as it was.
                            retorno = vlib.TxRxMixEnable(nSpan, 0);
                            if (retorno != 0)
                                Module1.MostraStatus(nSpan, (int) retorno, "Erro ao desabilitar gravação de Tx e Rx");
                            else
                            {
                                Module1.MostraStatus(nSpan, "Desabilitou gravação de Tx e Rx");
                            }
                        }
                    }
                }
                else
                {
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
        /// Appends board info to the text kept for the board in e.card, but the box always shows
        /// the text for the selected board, so info for another board is stored without being
        /// displayed.
        /// </summary>
        private void vlib_OnInfoReceived(object sender, AxvoicerlibLib._DvoicerlibEvents_OnInfoReceivedEvent e)
        {
            // Subtracting one maps info code 1 to the firmware version and code 2 to the
            // echo-canceller count; other codes are ignored.
            switch (e.infoCode - 1)
            {
                case 0:
                    // The version is shown in hex with an H suffix, so 0x1A2 becomes "1A2H".
                    sInfo[(int) e.card] = sInfo[(int) e.card] + "Card Firmware Version: " +
                                          Conversion.Hex(e.infoData) + "H";
                    memCardInfo.Clear();
                    memCardInfo.Text = sInfo[nPlacaCorrente];
                    break;
                
                case 1:
                    // The count starts with a line break so it sits under the firmware line when
                    // code 1 arrived first.
                    sInfo[(int) e.card] = sInfo[(int) e.card] + "\r\nCard LEC Count: " + Conversions.ToString((int) e.infoData);
                    memCardInfo.Clear();
                    memCardInfo.Text = sInfo[nPlacaCorrente];
                    break;
            }
        }
    }
}
