using Microsoft.VisualBasic;
using VB = Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Diagnostics;
using SD = System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using Wrestling_Scoreboard_Standard;

namespace Wrestling_Scoreboard_Standard {
    [DesignerGenerated()]
    internal partial class frmDisplayScreenPortrait : frmDisplayScreen
    {
        // Form overrides dispose to clean up the component list.
        [DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                if (disposing && components != null)
                {
                    components.Dispose();
                }
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        // Required by the Windows Form Designer
        private System.ComponentModel.IContainer components;

        // NOTE: The following procedure is required by the Windows Form Designer
        // It can be modified using the Windows Form Designer.  
        // Do not modify it using the code editor.
        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            SuspendLayout();
            // 
            // frmDisplayScreenPortrait
            // 
            AutoScaleDimensions = new System.Drawing.SizeF(6f, 13f);
            AutoScaleMode = AutoScaleMode.Font;
            ClientSize = new System.Drawing.Size(540, 960);
            Name = "frmDisplayScreenPortrait";
            ResumeLayout(false);
        }

    }
}
