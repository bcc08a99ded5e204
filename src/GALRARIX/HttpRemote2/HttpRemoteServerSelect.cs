using System;
using System.Drawing;
using System.Net;
using System.Windows.Forms;
using GALRARIX.Options;
using GALRARIX.OptionsModularUI;

namespace GALRARIX.HttpRemote2
{
    /// <summary>
    /// The web remote's settings on the options dialog: running on/off, the port and the address
    /// to listen at (editable while stopped), and the address to open in a browser. The running
    /// box is driven by an HttpRemoteServerSelectManager.
    /// </summary>
    public class HttpRemoteServerSelect : UserControl
    {
        internal CheckBox m_oRunning = new CheckBox();
        private Label m_oPortLabel = new Label();
        private NumberSelect m_oPort = new NumberSelect();
        private Label m_oAddressLabel = new Label();
        private TextBox m_oAddress = new TextBox();
        private Label m_oUrlLabel = new Label();
        private TextBox m_oUrl = new TextBox();
        private Label m_oProblem = new Label();
        private HttpRemoteServerOption m_oOptions;
        private GenericBindingList<object> m_oBindings = new GenericBindingList<object>();
        private IPEndPoint m_oLocalEndPoint;

        public HttpRemoteServerSelect()
        {
            m_oRunning.Text = "Run the web remote";
            m_oPortLabel.Text = "Port:";
            m_oPort.Minimum = 1;
            m_oPort.Maximum = IPEndPoint.MaxPort;
            m_oPort.BoxWidth = 60;
            m_oAddressLabel.Text = "Listen at address (empty: every address of this computer):";
            m_oUrlLabel.Text = "Open this address in a browser on the same network:";
            m_oUrl.ReadOnly = true;
            m_oProblem.ForeColor = Color.Red;
            m_oPort.ValueChanged += (s, e) => ShowUrl();
            m_oAddress.TextChanged += (s, e) => ShowUrl();
            Size = new Size(351, 400);
            int Y = 0;
            foreach (Control Part in new Control[] { m_oRunning, m_oPortLabel, m_oPort, m_oAddressLabel, m_oAddress, m_oUrlLabel, m_oUrl, m_oProblem })
            {
                Part.SetBounds(0, Y, Width, Part == m_oProblem ? 60 : Part is Label ? 18 : 22);
                Part.Anchor = AnchorStyles.Left | AnchorStyles.Right | AnchorStyles.Top;
                Y += Part is Label ? 20 : 30;
                Controls.Add(Part);
            }
            m_oPort.Width = 100;
            m_oPort.Anchor = AnchorStyles.Left | AnchorStyles.Top;
        }

        public HttpRemoteServerOption Options
        {
            get { return m_oOptions; }
            set
            {
                m_oBindings.Dispose();
                m_oOptions = value;
                if (m_oOptions == null) return;
                m_oBindings.Add(m_oOptions.Port, m_oPort, "Value");
                m_oBindings.Add(m_oOptions.Address, m_oAddress, "Text");
            }
        }

        /// <summary>
        /// This machine's end point as browsers reach it; its address is shown with the port.
        /// Null shows the listening address, or this machine's name when that is empty.
        /// </summary>
        public IPEndPoint LocalEndPoint
        {
            get { return m_oLocalEndPoint; }
            set
            {
                m_oLocalEndPoint = value;
                ShowUrl();
            }
        }

        /// <summary>Shows whether the server runs, and why it could not start (null: no problem).</summary>
        internal void ShowRunning(bool Running, string Problem)
        {
            m_oRunning.Checked = Running;
            m_oPort.Enabled = !Running;
            m_oAddress.Enabled = !Running;
            m_oProblem.Text = Problem;
        }

        private void ShowUrl()
        {
            string Host = m_oLocalEndPoint != null ? m_oLocalEndPoint.Address.ToString() : m_oAddress.Text.Trim();
            m_oUrl.Text = "http://" + (Host == "" ? Dns.GetHostName() : Host) + ":" + m_oPort.Value + "/";
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) Options = null;
            base.Dispose(disposing);
        }
    }
}
