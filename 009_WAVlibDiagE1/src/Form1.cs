namespace WAVlibDiagE1
{
    using System;
    using System.Windows.Forms;

    public partial class Form1 : Form
    {
        public const int MAXCARD = 10;

        /// <summary>Board and span the channel box refers to; the first of each at start.</summary>
        public int nPlacaCorrente, nSpanCorrente;

        /// <summary>Card info text per board (1-based), filled as the board reports it.</summary>
        public string[] sInfo = new string[MAXCARD + 1];

        [STAThread]
        public static void Main()
        {
            Application.Run(My.MyProject.Forms.Form1);
        }

        public Form1()
        {
            InitializeComponent();
        }

        private void Form1_Load(object sender, EventArgs e)
        {
            short nRet = vlib.StartVoicerLib();
            Module1.MostraRetornoStartVoicerlib(nRet, nRet == 0 ? "Inicializou a Voicerlib" : "Erro ao inicializar a VoicerLib");
            nPlacaCorrente = 1;
            nSpanCorrente = 1;
        }
    }
}
