using System;
using System.Drawing;
using System.IO;
using System.Windows.Forms;

namespace GALRARIX.Common
{
    /// <summary>
    /// Shows the program's help document (a rich text file) in a window. The window can offer a
    /// purchase-information link, which raises PurchaseInformationClicked with the help window.
    /// </summary>
    public class HelpFile
    {
        public delegate void PurchaseInformationClickedEventHandler(HelpFile sender, IWin32Window SourceForm);

        public event PurchaseInformationClickedEventHandler PurchaseInformationClicked;

        private Icon m_oIcon;
        private string m_sTitle;
        private string m_sHelpFilePath;
        private Form m_oHelpForm;
        private LinkLabel m_oPurchaseLink;

        public HelpFile(Icon TheIcon, string Title, string HelpFilePath)
        {
            m_oIcon = TheIcon;
            m_sTitle = Title;
            m_sHelpFilePath = HelpFilePath;
        }

        /// <summary>
        /// Opens the help window owned by owner, or brings it forward when it is already open.
        /// </summary>
        public void Show(IWin32Window owner, bool ShowPurchaseInformation = false)
        {
            if (m_oHelpForm == null || m_oHelpForm.IsDisposed)
            {
                m_oHelpForm = CreateHelpForm();
            }
            m_oPurchaseLink.Visible = ShowPurchaseInformation;
            if (m_oHelpForm.Visible)
            {
                m_oHelpForm.Activate();
            }
            else
            {
                m_oHelpForm.Show(owner);
            }
        }

        private Form CreateHelpForm()
        {
            Form HelpForm = new Form { Text = m_sTitle + " - Help", Icon = m_oIcon, ShowIcon = m_oIcon != null, Size = new Size(640, 520), StartPosition = FormStartPosition.CenterScreen };
            RichTextBox Document = new RichTextBox { Dock = DockStyle.Fill, ReadOnly = true, BackColor = SystemColors.Window };
            if (File.Exists(m_sHelpFilePath))
            {
                Document.LoadFile(m_sHelpFilePath, RichTextBoxStreamType.RichText);
            }
            else
            {
                Document.Text = "The help document was not found: " + m_sHelpFilePath;
            }

            // Left-aligned: Mono draws no text for a centred link.
            m_oPurchaseLink = new LinkLabel { Text = "Purchase information", Dock = DockStyle.Bottom, Height = 24, TextAlign = ContentAlignment.MiddleLeft };
            m_oPurchaseLink.LinkClicked += (sender, e) => PurchaseInformationClicked?.Invoke(this, HelpForm);

            HelpForm.Controls.Add(Document);
            HelpForm.Controls.Add(m_oPurchaseLink);
            return HelpForm;
        }
    }
}
