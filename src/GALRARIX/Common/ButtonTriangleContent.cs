/*
 * Draws a triangle centred in the button's client area on top of the normal button painting. The
 * triangle's corners come from TriangleShape.GetTriangle, and it is filled with ForeColor. An
 * outline is added only when BorderWidth is above zero. Each property setter invalidates the
 * button, so any change is repainted.
 */
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace GALRARIX.Common
{
	/// <summary>A button whose content is a triangle of TriangleSize in ForeColor, pointing left or right.</summary>
	public class ButtonTriangleContent : Button
	{
		public enum TriangleDirectionEnum
		{
			Left = 0,
			Right = 1
		}

		private TriangleDirectionEnum m_eTriangleDirection = TriangleDirectionEnum.Right;
		private Size m_oTriangleSize = new Size(20, 20);
		private Color m_oBorderColor = Color.Black;
		private int m_iBorderWidth;

		public TriangleDirectionEnum TriangleDirection
		{
			get { return m_eTriangleDirection; }
			set { m_eTriangleDirection = value; Invalidate(); }
		}

		public Size TriangleSize
		{
			get { return m_oTriangleSize; }
			set { m_oTriangleSize = value; Invalidate(); }
		}

		/// <summary>The triangle's outline; a width of 0 draws none.</summary>
		public Color BorderColor
		{
			get { return m_oBorderColor; }
			set { m_oBorderColor = value; Invalidate(); }
		}

		public int BorderWidth
		{
			get { return m_iBorderWidth; }
			set { m_iBorderWidth = value; Invalidate(); }
		}

		protected override void OnPaint(PaintEventArgs e)
		{
			base.OnPaint(e);
			// Integer halving centres the triangle. For example, a 60x30 client area with a 20x20
			// triangle gives an area at (20,5), and right-pointing corners at (40,15), (20,5) and
			// (20,25). A triangle larger than the client area gets negative offsets and is clipped
			// on both sides.
			Rectangle Area = new Rectangle((ClientSize.Width - m_oTriangleSize.Width) / 2, (ClientSize.Height - m_oTriangleSize.Height) / 2,
				m_oTriangleSize.Width, m_oTriangleSize.Height);
			Point[] Corners = TriangleShape.GetTriangle(Area, m_eTriangleDirection == TriangleDirectionEnum.Left);
			e.Graphics.SmoothingMode = SmoothingMode.AntiAlias;
			using (Brush b = new SolidBrush(ForeColor))
			{
				e.Graphics.FillPolygon(b, Corners);
			}
			// A zero or negative width skips the outline entirely.
			if (m_iBorderWidth > 0)
			{
				using (Pen p = new Pen(m_oBorderColor, m_iBorderWidth))
				{
					e.Graphics.DrawPolygon(p, Corners);
				}
			}
		}
	}
}
