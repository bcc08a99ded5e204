/*
 * The control's Region is rebuilt from GetTriangle whenever its size or direction changes, so
 * painting is clipped to the triangle. OnPaint adds only the outline. GetTriangle is shared with
 * ButtonTriangleContent.
 */
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace GALRARIX.Common
{
	/// <summary>
	/// A triangle filled with BackColor, pointing left or right, with an optional border. The
	/// control is shaped to the triangle, so its parent shows around it.
	/// </summary>
	public class TriangleShape : Control
	{
		public enum TriangleDirectionEnum
		{
			Left = 0,
			Right = 1
		}

		private TriangleDirectionEnum m_eTriangleDirection = TriangleDirectionEnum.Right;
		private Color m_oBorderColor = Color.Black;
		private int m_iBorderWidth;

		public TriangleShape()
		{
			SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer | ControlStyles.AllPaintingInWmPaint | ControlStyles.UserPaint, true);
			// Never takes focus.
			SetStyle(ControlStyles.Selectable, false);
			// Shapes the control for its initial size; OnSizeChanged reshapes it later.
			UpdateRegion();
		}

		public TriangleDirectionEnum TriangleDirection
		{
			get { return m_eTriangleDirection; }
			set { m_eTriangleDirection = value; UpdateRegion(); Invalidate(); }
		}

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

		/// <summary>The corners of a triangle pointing in Direction that fills Bounds.</summary>
		internal static Point[] GetTriangle(Rectangle Bounds, bool PointsLeft)
		{
			// For bounds (0,0,30,20), MiddleY is 10, so a left-pointing triangle has corners
			// (0,10), (30,0) and (30,20).
			int MiddleY = Bounds.Top + Bounds.Height / 2;
			if (PointsLeft)
			{
				return new Point[] { new Point(Bounds.Left, MiddleY), new Point(Bounds.Right, Bounds.Top), new Point(Bounds.Right, Bounds.Bottom) };
			}
			return new Point[] { new Point(Bounds.Right, MiddleY), new Point(Bounds.Left, Bounds.Top), new Point(Bounds.Left, Bounds.Bottom) };
		}

		protected override void OnSizeChanged(System.EventArgs e)
		{
			base.OnSizeChanged(e);
			UpdateRegion();
		}

		protected override void OnPaint(PaintEventArgs e)
		{
			base.OnPaint(e);
			if (m_iBorderWidth > 0)
			{
				e.Graphics.SmoothingMode = SmoothingMode.AntiAlias;
				Rectangle Inner = ClientRectangle;
				// Insets by half the pen width, rounded up, because the stroke is centred on the
				// polygon edge. A width of 3 insets by 2, which keeps the outline within the
				// triangular region instead of being cut off.
				Inner.Inflate(-(m_iBorderWidth + 1) / 2, -(m_iBorderWidth + 1) / 2);
				using (Pen p = new Pen(m_oBorderColor, m_iBorderWidth))
				{
					e.Graphics.DrawPolygon(p, GetTriangle(Inner, m_eTriangleDirection == TriangleDirectionEnum.Left));
				}
			}
		}

		private void UpdateRegion()
		{
			using (GraphicsPath Path = new GraphicsPath())
			{
				Path.AddPolygon(GetTriangle(ClientRectangle, m_eTriangleDirection == TriangleDirectionEnum.Left));
				// The region uses the full client rectangle, while the outline is drawn on the
				// inset triangle inside it.
				Region = new Region(Path);
			}
		}
	}
}
