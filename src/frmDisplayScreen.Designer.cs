using Microsoft.VisualBasic;
using VB = Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Diagnostics;
using SD = System.Drawing;
using System.ComponentModel;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
namespace Wrestling_Scoreboard_Standard {
    [DesignerGenerated()]
    internal partial class frmDisplayScreen : global::GALRARIX.Scoreboard.BaseScoreboardForm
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
            psMain = new GALRARIX.Common.PanelStack();
            pspMainScoreboard = new GALRARIX.Common.PanelStackPanel();
            pspMainVideo = new GALRARIX.Common.PanelStackPanel();
            mpVideo = new GALRARIX.Common.MediaPlayer();
            psMain.SuspendLayout();
            pspMainVideo.SuspendLayout();
            SuspendLayout();
            // 
            // psMain
            // 
            psMain.BackColor = System.Drawing.Color.Transparent;
            psMain.Controls.Add(pspMainScoreboard);
            psMain.Controls.Add(pspMainVideo);
            psMain.CurrentPanel = pspMainScoreboard;
            psMain.Dock = DockStyle.Fill;
            psMain.Location = new System.Drawing.Point(0, 0);
            psMain.Name = "psMain";
            psMain.Panels = new GALRARIX.Common.PanelStackPanel[] { pspMainScoreboard, pspMainVideo };
            psMain.Size = new System.Drawing.Size(960, 540);
            psMain.TabIndex = 23;
            // 
            // pspMainScoreboard
            // 
            pspMainScoreboard.BackColor = System.Drawing.Color.Transparent;
            pspMainScoreboard.Dock = DockStyle.Fill;
            pspMainScoreboard.DoubleBuffered = true;
            pspMainScoreboard.Location = new System.Drawing.Point(0, 0);
            pspMainScoreboard.Name = "pspMainScoreboard";
            pspMainScoreboard.Size = new System.Drawing.Size(960, 540);
            pspMainScoreboard.TabIndex = 0;
            // 
            // pspMainVideo
            // 
            pspMainVideo.BackColor = System.Drawing.Color.Transparent;
            pspMainVideo.Controls.Add(mpVideo);
            pspMainVideo.Dock = DockStyle.Fill;
            pspMainVideo.DoubleBuffered = false;
            pspMainVideo.Location = new System.Drawing.Point(0, 0);
            pspMainVideo.Name = "pspMainVideo";
            pspMainVideo.Size = new System.Drawing.Size(716, 173);
            pspMainVideo.TabIndex = 1;
            // 
            // mpVideo
            // 
            mpVideo.Dock = DockStyle.Fill;
            mpVideo.Location = new System.Drawing.Point(0, 0);
            mpVideo.LoopMedia = false;
            mpVideo.Name = "mpVideo";
            mpVideo.Position = 0;
            mpVideo.Size = new System.Drawing.Size(716, 173);
            mpVideo.TabIndex = 1;
            mpVideo.URL = "";
            // 
            // frmDisplayScreen
            // 
            AutoScaleDimensions = new System.Drawing.SizeF(6f, 13f);
            AutoScaleMode = AutoScaleMode.Font;
            BackgroundImageLayout = ImageLayout.Stretch;
            ClientSize = new System.Drawing.Size(960, 540);
            Controls.Add(psMain);
            Cursor = Cursors.Cross;
            DoubleBuffered = true;
            KeyPreview = true;
            Name = "frmDisplayScreenWithStats";
            Text = SCREEN_NAME;
            psMain.ResumeLayout(false);
            pspMainVideo.ResumeLayout(false);
            ResumeLayout(false);
        }

        internal virtual GALRARIX.Common.PanelStack psMain
        {
            get
            {
                return _psMain;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _psMain = value;
            }
        }

        private GALRARIX.Common.PanelStack _psMain;

        internal virtual GALRARIX.Common.PanelStackPanel pspMainScoreboard
        {
            get
            {
                return _pspMainScoreboard;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _pspMainScoreboard = value;
            }
        }

        private GALRARIX.Common.PanelStackPanel _pspMainScoreboard;

        internal virtual GALRARIX.Common.PanelStackPanel pspMainVideo
        {
            get
            {
                return _pspMainVideo;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _pspMainVideo = value;
            }
        }

        private GALRARIX.Common.PanelStackPanel _pspMainVideo;

        internal virtual GALRARIX.Common.MediaPlayer mpVideo
        {
            get
            {
                return _mpVideo;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _mpVideo = value;
            }
        }

        private GALRARIX.Common.MediaPlayer _mpVideo;
    }
}
