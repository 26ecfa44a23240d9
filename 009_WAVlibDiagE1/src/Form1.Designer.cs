namespace WAVlibDiagE1
{
    using System.Drawing;
    using System.Windows.Forms;

    public partial class Form1
    {
        internal AxvoicerlibLib.Axvoicerlib vlib;
        internal Label lblRetornoVoicerlib;
        internal Label lblDescricaoErro;
        internal RichTextBox memCardInfo;
        internal Label lblCanal;
        internal TextBox txtCanal;
        internal Label lblFormato;
        internal ComboBox cbFormatoDeAudio;
        internal CheckBox chkGravaTxRx;
        internal RichTextBox memStatus;

        private void InitializeComponent()
        {
            vlib = new AxvoicerlibLib.Axvoicerlib();
            lblRetornoVoicerlib = new Label { Location = new Point(12, 12), Size = new Size(560, 20) };
            lblDescricaoErro = new Label { Location = new Point(12, 36), Size = new Size(560, 20) };
            memCardInfo = new RichTextBox { Location = new Point(12, 62), Size = new Size(560, 60), ReadOnly = true };
            lblCanal = new Label { Text = "Canal:", Location = new Point(12, 134), AutoSize = true };
            txtCanal = new TextBox { Location = new Point(60, 130), Size = new Size(50, 21) };
            lblFormato = new Label { Text = "Formato:", Location = new Point(124, 134), AutoSize = true };
            cbFormatoDeAudio = new ComboBox { Location = new Point(184, 130), Size = new Size(120, 21), DropDownStyle = ComboBoxStyle.DropDownList };
            cbFormatoDeAudio.Items.AddRange(new object[] { "ffWaveULaw", "ffWavePCM", "ffGsm610", "ffWaveALaw", "ffWave49" });
            chkGravaTxRx = new CheckBox { Text = "Gravar Tx e Rx", Location = new Point(320, 130), AutoSize = true };
            memStatus = new RichTextBox { Location = new Point(12, 162), Size = new Size(560, 200), ReadOnly = true };
            ((System.ComponentModel.ISupportInitialize)vlib).BeginInit();
            SuspendLayout();
            vlib.Enabled = true;
            vlib.Location = new Point(540, 130);
            vlib.Name = "vlib";
            vlib.Size = new Size(32, 24);
            vlib.OnInfoReceived += vlib_OnInfoReceived;
            chkGravaTxRx.CheckedChanged += chkGravaTxRx_CheckedChanged;
            ClientSize = new Size(584, 374);
            Controls.AddRange(new Control[] { vlib, lblRetornoVoicerlib, lblDescricaoErro, memCardInfo, lblCanal, txtCanal, lblFormato, cbFormatoDeAudio, chkGravaTxRx, memStatus });
            Text = "WAVlibDiagE1";
            Load += Form1_Load;
            ((System.ComponentModel.ISupportInitialize)vlib).EndInit();
            ResumeLayout(false);
            PerformLayout();
        }
    }
}
