namespace WAVlibDiagE1
{
    using Microsoft.VisualBasic;
    using Microsoft.VisualBasic.CompilerServices;
    using System;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;

    /// <summary>
    /// Status helpers shared by the form; each appends a timestamped line to memStatus and scrolls
    /// to the end.
    /// </summary>
    [StandardModule]
    internal sealed class Module1
    {
        /// <summary>
        /// Shows the library's text for a start-up return code and a Portuguese description of the
        /// known codes; any other code leaves lblDescricaoErro unchanged.
        /// </summary>
        public static void MostraRetornoStartVoicerlib(int nRet, string sTitulo)
        {
            // The library writes its text into this 300-byte unmanaged buffer, so it must be read
            // before it is freed.
            IntPtr ptr = Marshal.AllocHGlobal(300);
            WAVlibDiagE1.My.MyProject.Forms.Form1.vlib.ReturnCodeToString(checked((short) nRet), ptr);
            string sRetorno = Marshal.PtrToStringAnsi(ptr);
            string sLinha = sTitulo + " - " + sRetorno;
            WAVlibDiagE1.My.MyProject.Forms.Form1.lblRetornoVoicerlib.Text = sLinha + Constants.vbCrLf;
            Marshal.FreeHGlobal(ptr);
            int nCodigo = nRet;
            if (nCodigo == 0)
                WAVlibDiagE1.My.MyProject.Forms.Form1.lblDescricaoErro.Text =
                    "Iniciou com sucesso a Voicerlib";
            else if (nCodigo == 1024)
                WAVlibDiagE1.My.MyProject.Forms.Form1.lblDescricaoErro.Text =
                    "Memória insuficiente para iniciar os serviços";
            else if (nCodigo == 1108)
                WAVlibDiagE1.My.MyProject.Forms.Form1.lblDescricaoErro.Text =
                    "A Voicerlib já está inicializada";
            else if (nCodigo == 1028)
                WAVlibDiagE1.My.MyProject.Forms.Form1.lblDescricaoErro.Text =
                    "O número de portas lido é inconsistente, provavelmente causado por problemas de I/O no barramento PCI";
            else if (nCodigo == 1029)
                WAVlibDiagE1.My.MyProject.Forms.Form1.lblDescricaoErro.Text =
                    "Erro ao iniciar o device driver. Só acontece no caso de uma instalação incompleta ou corrompida";
            else if (nCodigo == 1030)
                WAVlibDiagE1.My.MyProject.Forms.Form1.lblDescricaoErro.Text =
                    "Erro ao criar eventos de controle da VoicerLib";
            else if (nCodigo == 1280)
                WAVlibDiagE1.My.MyProject.Forms.Form1.lblDescricaoErro.Text =
                    "Erro ao criar threads de controle";
            else if (nCodigo == 1025)
                WAVlibDiagE1.My.MyProject.Forms.Form1.lblDescricaoErro.Text =
                    "Falha na recuperação do número de placas instaladas";
        }

        /// <summary>
        /// Same as MostraStatus but looks up the text with ReturnCodeToStringCauseBusy and writes a
        /// 100-byte buffer.
        /// </summary>
        public static void MostraStatusBusy(short nPorta, int nRet, string sTitulo)
        {
            string sLinha;
            IntPtr ptr = Marshal.AllocHGlobal(100);
            string sRetorno = " ";
            WAVlibDiagE1.My.MyProject.Forms.Form1.vlib.ReturnCodeToStringCauseBusy(checked((short) nRet), ptr);
            sRetorno = Marshal.PtrToStringAnsi(ptr);
            // Port 0 or a negative port leaves out the "(Porta n)" part of the line.
            if (nPorta > (short) 0)
                sLinha = "<" + Conversions.ToString(DateAndTime.TimeOfDay) + " > - (Porta " +
                       Conversions.ToString(nPorta) + ") - " + sTitulo + " - " + sRetorno;
            else
                sLinha = "<" + Conversions.ToString(DateAndTime.TimeOfDay) + "> - " + sTitulo + " - " + sRetorno;
            WAVlibDiagE1.My.MyProject.Forms.Form1.memStatus.Text = WAVlibDiagE1.My.MyProject.Forms.Form1.memStatus.Text + sLinha + Constants.vbCrLf;
            // Moving the caret to the end of the text and then scrolling keeps the newest line in
            // view.
            WAVlibDiagE1.My.MyProject.Forms.Form1.memStatus.SelectionStart = Conversions.ToInteger(Conversions.ToString(WAVlibDiagE1.My.MyProject.Forms.Form1.memStatus.Text.Length));
            WAVlibDiagE1.My.MyProject.Forms.Form1.memStatus.ScrollToCaret();
            Marshal.FreeHGlobal(ptr);
        }

        /// <summary>
        /// Key filter for numeric fields: digits pass, backspace (8), Enter (13) and space (32)
        /// pass, and any other key becomes 0.
        /// </summary>
        public static short SoNumeros(short Keyascii)
        {
            short nResultado;
            int nTecla;
            if (Strings.InStr("1234567890", Conversions.ToString(Strings.Chr(Keyascii)), CompareMethod.Binary) == 0)
                nResultado = 0;
            else
            {
                nResultado = Keyascii;
            }

            nTecla = Keyascii;
            if (nTecla == 8)
                nResultado = Keyascii;
            else if (nTecla == 13)
                nResultado = Keyascii;
            else if (nTecla == 32)
                nResultado = Keyascii;
            return nResultado;
        }

        /// <summary>
        /// Logs a signalling message in the same way as MostraStatus but with a " - " after the
        /// timestamp; nPorta is by ref and is not changed here.
        /// </summary>
        public static void MostraSinalizacao(ref short nPorta, string sMess)
        {
            string sLinha;
            sLinha = "";
            if (nPorta > (short) 0)
                sLinha = "<" + Conversions.ToString(DateAndTime.TimeOfDay) + "> - (Porta " + Conversions.ToString(nPorta) +
                       ") - " + sMess;
            else
                sLinha = "<" + Conversions.ToString(DateAndTime.TimeOfDay) + "> - " + sMess;
            WAVlibDiagE1.My.MyProject.Forms.Form1.memStatus.Text = WAVlibDiagE1.My.MyProject.Forms.Form1.memStatus.Text + sLinha + Constants.vbCrLf;
            WAVlibDiagE1.My.MyProject.Forms.Form1.memStatus.SelectionStart = Conversions.ToInteger(Conversions.ToString(WAVlibDiagE1.My.MyProject.Forms.Form1.memStatus.Text.Length));
            WAVlibDiagE1.My.MyProject.Forms.Form1.memStatus.ScrollToCaret();
        }

        public static void MostraStatus(short nPorta, string sMensagem)
        {
            string sLinha;
            if (nPorta > (short) 0)
                sLinha = "<" + Conversions.ToString(DateAndTime.TimeOfDay) + ">  (Porta " + Conversions.ToString(nPorta) +
                       ") - " + sMensagem;
            else
                sLinha = "<" + Conversions.ToString(DateAndTime.TimeOfDay) + ">  " + sMensagem;
            WAVlibDiagE1.My.MyProject.Forms.Form1.memStatus.Text = WAVlibDiagE1.My.MyProject.Forms.Form1.memStatus.Text + sLinha + Constants.vbCrLf;
            WAVlibDiagE1.My.MyProject.Forms.Form1.memStatus.SelectionStart = Conversions.ToInteger(Conversions.ToString(WAVlibDiagE1.My.MyProject.Forms.Form1.memStatus.Text.Length));
            WAVlibDiagE1.My.MyProject.Forms.Form1.memStatus.ScrollToCaret();
        }

        /// <summary>
        /// Logs a library error: the title, then the library's text for nRet, which is read from a
        /// 100-byte unmanaged buffer.
        /// </summary>
        public static void MostraStatus(short nPorta, int nRet, string sTitulo)
        {
            string sLinha = "";
            IntPtr ptr = Marshal.AllocHGlobal(100);
            string sRetorno = "";
            WAVlibDiagE1.My.MyProject.Forms.Form1.vlib.ReturnCodeToString(checked((short) nRet), ptr);
            sRetorno = Marshal.PtrToStringAnsi(ptr);
            if (nPorta > (short) 0)
                sLinha = "<" + Conversions.ToString(DateAndTime.TimeOfDay) + ">  (Porta " + Conversions.ToString(nPorta) +
                        ") - " + sTitulo + " - " + sRetorno;
            else
                sLinha = "<" + Conversions.ToString(DateAndTime.TimeOfDay) + ">  " + sTitulo + " - " + sRetorno;
            // Code 1106 points at the channel entered, so the hint is added and txtCanal is
            // focused and selected for correction.
            if ((nRet == 1106))
            {
                sLinha = sLinha + " (verifique o canal informado)";
                WAVlibDiagE1.My.MyProject.Forms.Form1.txtCanal.Focus();
                WAVlibDiagE1.My.MyProject.Forms.Form1.txtCanal.SelectAll();
            }

            WAVlibDiagE1.My.MyProject.Forms.Form1.memStatus.Text = WAVlibDiagE1.My.MyProject.Forms.Form1.memStatus.Text + sLinha + Constants.vbCrLf;
            WAVlibDiagE1.My.MyProject.Forms.Form1.memStatus.SelectionStart = Conversions.ToInteger(Conversions.ToString(WAVlibDiagE1.My.MyProject.Forms.Form1.memStatus.Text.Length));
            WAVlibDiagE1.My.MyProject.Forms.Form1.memStatus.ScrollToCaret();
            // The buffer is freed only at the end, so an exception in the lines before leaves it
            // allocated.
            Marshal.FreeHGlobal(ptr);
        }
    }
}
