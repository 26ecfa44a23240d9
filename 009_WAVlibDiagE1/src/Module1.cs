/*
 * Provides shared helpers that write to the controls of the single Form1 instance reached through
 * My.MyProject.Forms.Form1. The status helpers format a time-stamped line, add the port number
 * only when it is positive, append the line to memStatus and scroll to the end. The helpers that
 * take a return code allocate an unmanaged buffer and have vlib fill it with text for the code.
 * They read it as an ANSI string, then free it. MostraRetornoStartVoicerlib also sets a Portuguese
 * description for known start-up codes. SoNumeros filters key codes down to digits and a few
 * control keys.
 */
namespace WAVlibDiagE1
{
    using Microsoft.VisualBasic;
    using Microsoft.VisualBasic.CompilerServices;
    using System;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;

    [StandardModule]
    internal sealed class Module1
    {
        /// <summary>
        /// Replaces lblRetornoVoicerlib with the title and library text. The checked cast throws
        /// OverflowException for codes outside -32768 to 32767.
        /// </summary>
        public static void MostraRetornoStartVoicerlib(int nRet, string sTitulo)
        {
            // The library writes its text into this 300-byte unmanaged buffer, so it must be read
            // before it is freed.
            IntPtr ptr = Marshal.AllocHGlobal(300);
            My.MyProject.Forms.Form1.vlib.ReturnCodeToString(checked((short) nRet), ptr);
            string sRetorno = Marshal.PtrToStringAnsi(ptr);
            string sLinha = sTitulo + " - " + sRetorno;
            My.MyProject.Forms.Form1.lblRetornoVoicerlib.Text = sLinha + Constants.vbCrLf;
            Marshal.FreeHGlobal(ptr);
            // A code with no branch leaves lblDescricaoErro showing its earlier text.
            if (nRet == 0)
                My.MyProject.Forms.Form1.lblDescricaoErro.Text =
                    "Iniciou com sucesso a Voicerlib";
            else if (nRet == 1024)
                My.MyProject.Forms.Form1.lblDescricaoErro.Text =
                    "Memória insuficiente para iniciar os serviços";
            else if (nRet == 1108)
                My.MyProject.Forms.Form1.lblDescricaoErro.Text =
                    "A Voicerlib já está inicializada";
            else if (nRet == 1028)
                My.MyProject.Forms.Form1.lblDescricaoErro.Text =
                    "O número de portas lido é inconsistente, provavelmente causado por problemas de I/O no barramento PCI";
            else if (nRet == 1029)
                My.MyProject.Forms.Form1.lblDescricaoErro.Text =
                    "Erro ao iniciar o device driver. Só acontece no caso de uma instalação incompleta ou corrompida";
            else if (nRet == 1030)
                My.MyProject.Forms.Form1.lblDescricaoErro.Text =
                    "Erro ao criar eventos de controle da VoicerLib";
            else if (nRet == 1280)
                My.MyProject.Forms.Form1.lblDescricaoErro.Text =
                    "Erro ao criar threads de controle";
            else if (nRet == 1025)
                My.MyProject.Forms.Form1.lblDescricaoErro.Text =
                    "Falha na recuperação do número de placas instaladas";
        }

        /// <summary>
        /// Works like the three-argument MostraStatus, but reads the busy-cause text from
        /// ReturnCodeToStringCauseBusy into a 100-byte buffer and adds no channel hint.
        /// </summary>
        public static void MostraStatusBusy(short nPorta, int nRet, string sTitulo)
        {
            string sLinha;
            IntPtr ptr = Marshal.AllocHGlobal(100);
            My.MyProject.Forms.Form1.vlib.ReturnCodeToStringCauseBusy(checked((short) nRet), ptr);
            string sRetorno = Marshal.PtrToStringAnsi(ptr);
            if (nPorta > 0)
                sLinha = "<" + Conversions.ToString(DateAndTime.TimeOfDay) + " > - (Porta " +
                       nPorta + ") - " + sTitulo + " - " + sRetorno;
            else
                sLinha = "<" + Conversions.ToString(DateAndTime.TimeOfDay) + "> - " + sTitulo + " - " + sRetorno;
            // The whole text is reassigned. Moving the caret to the end and scrolling keeps the
            // newest line in view.
            My.MyProject.Forms.Form1.memStatus.Text = My.MyProject.Forms.Form1.memStatus.Text + sLinha + Constants.vbCrLf;
            My.MyProject.Forms.Form1.memStatus.SelectionStart = My.MyProject.Forms.Form1.memStatus.Text.Length;
            My.MyProject.Forms.Form1.memStatus.ScrollToCaret();
            Marshal.FreeHGlobal(ptr);
        }

        /// <summary>
        /// Returns the key code for a digit, Backspace (8), Enter (13) or space (32), and 0 for any
        /// other key. For example 53 ('5') returns 53 and 65 ('A') returns 0.
        /// </summary>
        public static short SoNumeros(short Keyascii)
        {
            short nResultado;
            if (Strings.InStr("1234567890", Strings.Chr(Keyascii).ToString(), CompareMethod.Binary) == 0)
                nResultado = 0;
            else
            {
                nResultado = Keyascii;
            }

            // These checks come after the digit test, so they turn its 0 back into the key code.
            if (Keyascii == 8)
                nResultado = Keyascii;
            else if (Keyascii == 13)
                nResultado = Keyascii;
            else if (Keyascii == 32)
                nResultado = Keyascii;
            return nResultado;
        }

        /// <summary>
        /// nPorta is passed by ref but only read. Lines use "&gt; - " after the time, unlike the
        /// two spaces used by MostraStatus.
        /// </summary>
        public static void MostraSinalizacao(ref short nPorta, string sMess)
        {
            string sLinha;
            if (nPorta > 0)
                sLinha = "<" + Conversions.ToString(DateAndTime.TimeOfDay) + "> - (Porta " + nPorta +
                       ") - " + sMess;
            else
                sLinha = "<" + Conversions.ToString(DateAndTime.TimeOfDay) + "> - " + sMess;
            My.MyProject.Forms.Form1.memStatus.Text = My.MyProject.Forms.Form1.memStatus.Text + sLinha + Constants.vbCrLf;
            My.MyProject.Forms.Form1.memStatus.SelectionStart = My.MyProject.Forms.Form1.memStatus.Text.Length;
            My.MyProject.Forms.Form1.memStatus.ScrollToCaret();
        }

        public static void MostraStatus(short nPorta, string sMensagem)
        {
            string sLinha;
            if (nPorta > 0)
                sLinha = "<" + Conversions.ToString(DateAndTime.TimeOfDay) + ">  (Porta " + nPorta +
                       ") - " + sMensagem;
            else
                sLinha = "<" + Conversions.ToString(DateAndTime.TimeOfDay) + ">  " + sMensagem;
            My.MyProject.Forms.Form1.memStatus.Text = My.MyProject.Forms.Form1.memStatus.Text + sLinha + Constants.vbCrLf;
            My.MyProject.Forms.Form1.memStatus.SelectionStart = My.MyProject.Forms.Form1.memStatus.Text.Length;
            My.MyProject.Forms.Form1.memStatus.ScrollToCaret();
        }

        /// <summary>
        /// Code 1106 also adds a hint and moves focus to txtCanal with its text selected, ready to
        /// be typed over.
        /// </summary>
        public static void MostraStatus(short nPorta, int nRet, string sTitulo)
        {
            string sLinha;
            IntPtr ptr = Marshal.AllocHGlobal(100);
            My.MyProject.Forms.Form1.vlib.ReturnCodeToString(checked((short) nRet), ptr);
            string sRetorno = Marshal.PtrToStringAnsi(ptr);
            if (nPorta > 0)
                sLinha = "<" + Conversions.ToString(DateAndTime.TimeOfDay) + ">  (Porta " + nPorta +
                        ") - " + sTitulo + " - " + sRetorno;
            else
                sLinha = "<" + Conversions.ToString(DateAndTime.TimeOfDay) + ">  " + sTitulo + " - " + sRetorno;
            if (nRet == 1106)
            {
                sLinha = sLinha + " (verifique o canal informado)";
                My.MyProject.Forms.Form1.txtCanal.Focus();
                My.MyProject.Forms.Form1.txtCanal.SelectAll();
            }

            My.MyProject.Forms.Form1.memStatus.Text = My.MyProject.Forms.Form1.memStatus.Text + sLinha + Constants.vbCrLf;
            My.MyProject.Forms.Form1.memStatus.SelectionStart = My.MyProject.Forms.Form1.memStatus.Text.Length;
            My.MyProject.Forms.Form1.memStatus.ScrollToCaret();
            // Freed only after the text was copied into sRetorno.
            Marshal.FreeHGlobal(ptr);
        }
    }
}
