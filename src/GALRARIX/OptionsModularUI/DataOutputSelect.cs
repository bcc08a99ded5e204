/*
 * Shows a check box, two radio buttons for the format and a file path box, and keeps them in step
 * with a DataOutputOptions. Setting Options disposes the held bindings and makes three
 * OptionBindings: whether data is sent, the format, and the file path. The format is read from the
 * Sportzcast button and written to both buttons. Dispose clears Options so the bindings are
 * undone.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using GALRARIX.Common;
using GALRARIX.DataOutput;

namespace GALRARIX.OptionsModularUI
{
    /// <summary>
    /// Edits a DataOutputOptions directly: whether the data is sent, its format and the file it
    /// goes to.
    /// </summary>
    public class DataOutputSelect : UserControl
    {
        private CheckBox m_oEnabled = new CheckBox();
        private RadioButton m_oNameValueLines = new RadioButton();
        private RadioButton m_oSportzcast = new RadioButton();
        private Label m_oFileLabel = new Label();
        private TextBox m_oFilePath = new TextBox();
        private DataOutputOptions m_oOptions;
        private DisposableList m_oBindings = new DisposableList();

        public DataOutputSelect()
        {
            m_oEnabled.Text = "Send the scoreboard's data";
            m_oNameValueLines.Text = "Name=value lines (the file is rewritten on every change)";
            m_oSportzcast.Text = "Sportzcast packets (sent to the device on every change)";
            m_oFileLabel.Text = "File:";
            Control[] Parts = { m_oEnabled, m_oNameValueLines, m_oSportzcast, m_oFileLabel, m_oFilePath };
            // Stacks the parts 26 px apart and indents all but the check box by 16 px. For
            // example, the file box (i = 4) lands at x 16, y 104, 420 wide and 22 high.
            for (int i = 0; i < Parts.Length; i++)
                Parts[i].SetBounds(i == 0 ? 0 : 16, i * 26, 420, 22);
            Controls.AddRange(Parts);
            // The check box and the path box stretch as the control's width changes.
            m_oFilePath.Anchor = m_oEnabled.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            Size = new Size(450, 140);
        }

        public DataOutputOptions Options
        {
            get { return m_oOptions; }
            set
            {
                // The old bindings are disposed first, so the previous options stop being edited.
                // Null leaves nothing bound.
                m_oBindings.Dispose();
                m_oOptions = value;
                if (m_oOptions == null) return;
                // The format binding watches only the Sportzcast button. Both buttons share the
                // container, so checking the other format unchecks Sportzcast and raises its
                // event. Any state other than Sportzcast checked reads as NameValueLines.
                m_oBindings.AddRange(new IDisposable[]
                {
                    new OptionBinding<bool>(m_oOptions.DataOutputEnabled, () => m_oEnabled.Checked, v => m_oEnabled.Checked = v,
                        h => m_oEnabled.CheckedChanged += h, h => m_oEnabled.CheckedChanged -= h),
                    new OptionBinding<DataOutputFormatEnum>(m_oOptions.Format,
                        () => m_oSportzcast.Checked ? DataOutputFormatEnum.Sportzcast : DataOutputFormatEnum.NameValueLines,
                        v => { m_oSportzcast.Checked = v == DataOutputFormatEnum.Sportzcast; m_oNameValueLines.Checked = !m_oSportzcast.Checked; },
                        h => m_oSportzcast.CheckedChanged += h, h => m_oSportzcast.CheckedChanged -= h),
                    new OptionBinding<string>(m_oOptions.FilePath, () => m_oFilePath.Text, v => m_oFilePath.Text = v,
                        h => m_oFilePath.TextChanged += h, h => m_oFilePath.TextChanged -= h)
                });
            }
        }

        protected override void Dispose(bool disposing)
        {
            // Undoes the bindings, which removes this control's handlers from the options.
            if (disposing) Options = null;
            base.Dispose(disposing);
        }
    }
}
