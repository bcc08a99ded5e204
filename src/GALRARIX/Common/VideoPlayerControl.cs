/*
 * Setting VideoPlayerOptions disposes the old queue links and builds one per queue. Each link
 * keeps its own queue object and passes it to whatever VideoPlayerController is set when it is
 * clicked. The two link colors are kept in fields so that links built later, and the configure
 * link, get the current colors.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace GALRARIX.Common
{
	/// <summary>
	/// The operator's list of the video queues of VideoPlayerOptions, one link each: a click plays
	/// the queue through VideoPlayerController. The configure link raises ConfigureClicked.
	/// UpdateVideoQueues rebuilds the list after the queues change.
	/// </summary>
	public class VideoPlayerControl : UserControl
	{
		public delegate void ConfigureClickedEventHandler(VideoPlayerControl sender, EventArgs e);

		public event ConfigureClickedEventHandler ConfigureClicked;

		private readonly Label m_oHeader = new Label();
		private readonly FlowLayoutPanel m_oQueues = new FlowLayoutPanel();
		private readonly LinkLabel m_oConfigure = new LinkLabel();
		private VideoPlayerOptions m_oOptions;
		private Color m_oLinkColor = Color.Blue;
		private Color m_oActiveLinkColor = Color.Red;

		public VideoPlayerControl()
		{
			m_oHeader.Text = "Videos:";
			m_oHeader.Dock = DockStyle.Top;
			m_oHeader.Height = 16;
			m_oQueues.Dock = DockStyle.Fill;
			m_oQueues.FlowDirection = FlowDirection.TopDown;
			m_oQueues.WrapContents = false;
			m_oQueues.AutoScroll = true;
			m_oConfigure.Text = "Configure videos...";
			m_oConfigure.Dock = DockStyle.Bottom;
			m_oConfigure.Height = 18;
			m_oConfigure.LinkClicked += (s, e) => ConfigureClicked?.Invoke(this, EventArgs.Empty);
			// The queue panel is added first, so it docks last and fills only the space the header
			// and the configure link leave.
			Controls.AddRange(new Control[] { m_oQueues, m_oHeader, m_oConfigure });
			Size = new Size(200, 120);
			ApplyLinkColors(m_oConfigure);
		}

		public VideoPlayer.ExternalController VideoPlayerController { get; set; }

		public VideoPlayerOptions VideoPlayerOptions
		{
			get { return m_oOptions; }
			// Assigning even the same object rebuilds the links, so a changed queue list is shown
			// this way too.
			set { m_oOptions = value; UpdateVideoQueues(); }
		}

		public Color LinkColor
		{
			get { return m_oLinkColor; }
			set { m_oLinkColor = value; ApplyLinkColors(); }
		}

		public Color ActiveLinkColor
		{
			get { return m_oActiveLinkColor; }
			set { m_oActiveLinkColor = value; ApplyLinkColors(); }
		}

		public void UpdateVideoQueues()
		{
			while (m_oQueues.Controls.Count > 0) m_oQueues.Controls[0].Dispose();
			// Disposing a link removes it from the panel, so the loop above ends with an empty
			// panel; with no options the panel stays empty.
			if (m_oOptions == null) return;
			foreach (VideoPlayerOptionVideoQueue TheQueue in m_oOptions.Queues)
			{
				LinkLabel Link = new LinkLabel { Text = TheQueue.Name.Value, AutoSize = true };
				// Without a controller the click does nothing, and a refused play is ignored, so
				// the link gives no sign of it.
				Link.LinkClicked += (s, e) => { if (VideoPlayerController != null) VideoPlayerController.PlayQueue(TheQueue); };
				ApplyLinkColors(Link);
				m_oQueues.Controls.Add(Link);
			}
		}

		private void ApplyLinkColors()
		{
			ApplyLinkColors(m_oConfigure);
			foreach (LinkLabel Link in m_oQueues.Controls) ApplyLinkColors(Link);
		}

		private void ApplyLinkColors(LinkLabel Link)
		{
			Link.LinkColor = m_oLinkColor;
			Link.ActiveLinkColor = m_oActiveLinkColor;
		}
	}
}
