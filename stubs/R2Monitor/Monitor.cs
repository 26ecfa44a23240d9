// Stand-in for the R2 signalling monitor (Project1.exe) that 004's button starts: a window that
// lists what arrives on UDP port 623 of this machine, where the library's debug log is sent.
namespace R2Monitor
{
    using System;
    using System.Net;
    using System.Net.Sockets;
    using System.Text;
    using System.Windows.Forms;

    public static class Monitor
    {
        [STAThread]
        public static void Main()
        {
            var form = new Form { Text = "Monitor de sinalização R2", Width = 600, Height = 400 };
            var log = new ListBox { Dock = DockStyle.Fill };
            form.Controls.Add(log);
            try
            {
                var udp = new UdpClient(new IPEndPoint(IPAddress.Loopback, 623));
                form.FormClosed += (s, e) => udp.Close();
                Receive(udp, form, log);
                log.Items.Add("Aguardando sinalização na porta UDP 623...");
            }
            catch (SocketException ex)
            {
                log.Items.Add("Porta UDP 623 indisponível: " + ex.Message);
            }
            Application.Run(form);
        }

        private static void Receive(UdpClient udp, Form form, ListBox log)
        {
            udp.ReceiveAsync().ContinueWith(t =>
            {
                if (t.IsFaulted)
                    return;
                string text = Encoding.Default.GetString(t.Result.Buffer);
                form.BeginInvoke((Action)(() => log.Items.Add(text)));
                Receive(udp, form, log);
            });
        }
    }
}
