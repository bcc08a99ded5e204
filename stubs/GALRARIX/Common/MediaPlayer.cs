// Stand-in for the video renderer: it shows the name of the file it plays and ends after PlayMilliseconds (or on Stop), raising MediaEnded.
using System;
using System.Drawing;
using System.IO;
using System.Windows.Forms;

namespace GALRARIX.Common
{
	/// <summary>The surface a video plays on.</summary>
	public class MediaPlayer : Control
	{
		/// <summary>Raised when the playing file ends, by itself or through Stop.</summary>
		public event EventHandler MediaEnded;

		private readonly Timer m_oTimer = new Timer();

		public MediaPlayer()
		{
			BackColor = Color.Black;
			ForeColor = Color.White;
			SetStyle(ControlStyles.ResizeRedraw, true);
			PlayMilliseconds = 3000;
			m_oTimer.Tick += (s, e) => { if (!LoopMedia) Stop(); };
		}

		/// <summary>The file to play.</summary>
		public string URL { get; set; } = "";

		/// <summary>A looping file never ends by itself.</summary>
		public bool LoopMedia { get; set; }

		public double Position { get; set; }

		/// <summary>How long a file plays.</summary>
		public int PlayMilliseconds
		{
			get { return m_oTimer.Interval; }
			set { m_oTimer.Interval = value; }
		}

		public bool IsPlaying
		{
			get { return m_oTimer.Enabled; }
		}

		/// <summary>Plays URL from the start.</summary>
		public void Play()
		{
			Position = 0;
			m_oTimer.Stop();
			m_oTimer.Start();
			Invalidate();
		}

		public void Stop()
		{
			if (!m_oTimer.Enabled) return;
			m_oTimer.Stop();
			Invalidate();
			MediaEnded?.Invoke(this, EventArgs.Empty);
		}

		protected override void OnPaint(PaintEventArgs e)
		{
			base.OnPaint(e);
			if (IsPlaying)
				TextRenderer.DrawText(e.Graphics, Path.GetFileName(URL ?? ""), Font, ClientRectangle, ForeColor,
					TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter | TextFormatFlags.WordBreak);
		}

		protected override void Dispose(bool disposing)
		{
			if (disposing) m_oTimer.Dispose();
			base.Dispose(disposing);
		}
	}
}
