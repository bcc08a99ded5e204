using System.Windows.Forms;

namespace GALRARIX.Common
{
	/// <summary>A stack of panels of which only CurrentPanel is shown.</summary>
	public class PanelStack : Panel
	{
		private PanelStackPanel m_oCurrentPanel;
		private PanelStackPanel[] m_oPanels = new PanelStackPanel[0];

		public PanelStackPanel[] Panels
		{
			get { return m_oPanels; }
			set { m_oPanels = value; ShowCurrentPanel(); }
		}

		public PanelStackPanel CurrentPanel
		{
			get { return m_oCurrentPanel; }
			set { m_oCurrentPanel = value; ShowCurrentPanel(); }
		}

		private void ShowCurrentPanel()
		{
			foreach (PanelStackPanel p in m_oPanels)
			{
				p.Visible = ReferenceEquals(p, m_oCurrentPanel);
			}
			if (m_oCurrentPanel != null)
			{
				m_oCurrentPanel.Visible = true;
				m_oCurrentPanel.BringToFront();
			}
		}
	}

	/// <summary>A panel of a PanelStack; DoubleBuffered can be set from outside.</summary>
	public class PanelStackPanel : Panel
	{
		public new bool DoubleBuffered
		{
			get { return base.DoubleBuffered; }
			set { base.DoubleBuffered = value; }
		}
	}
}
