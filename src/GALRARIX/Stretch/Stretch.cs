using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.PowerPacks;

namespace GALRARIX.Stretch
{
	/// <summary>
	/// Keeps the layout of a container's contents in proportion to its size. RecordProps takes the
	/// current layout (bounds and fonts of the child controls, and the shapes of any ShapeContainer)
	/// as the base; every StretchProps scales that base by the ratio of the container's current
	/// client size to its size when recorded. Controls in the exclusions are left alone, with their
	/// children. The children of user controls, and the bounds of docked controls or of controls in
	/// a table or flow layout, are left to their own layout.
	/// </summary>
	public class Stretch
	{
		private class ControlProps
		{
			public Control Control;
			public Rectangle Bounds;
			public Font Font;
		}

		private class ShapeProps
		{
			public Shape Shape;
			public Rectangle Bounds;
		}

		private readonly Control m_oContainer;
		private readonly Collection m_oExclusions;
		private readonly List<ControlProps> m_oControls = new List<ControlProps>();
		private readonly List<ShapeProps> m_oShapes = new List<ShapeProps>();
		private Size m_oBaseSize;

		/// <summary>A stretch with no container: it records nothing and stretches nothing.</summary>
		public Stretch()
		{
		}

		public Stretch(Control Container)
		{
			m_oContainer = Container;
		}

		public Stretch(ref Control Container, ref Collection Exclusions)
		{
			m_oContainer = Container;
			m_oExclusions = Exclusions;
		}

		/// <summary>Records the current layout as the base of every later stretch.</summary>
		public void RecordProps()
		{
			m_oControls.Clear();
			m_oShapes.Clear();
			if (m_oContainer == null) return;
			m_oBaseSize = m_oContainer.ClientSize;
			RecordChildren(m_oContainer);
		}

		/// <summary>The same as RecordProps: the layout at this point becomes the base.</summary>
		public void LoadProps()
		{
			RecordProps();
		}

		public void StretchProps()
		{
			Collection NoExclusions = null;
			StretchProps(ref NoExclusions);
		}

		public void StretchProps(ref Collection Exclusions)
		{
			if (m_oContainer == null || m_oBaseSize.Width == 0 || m_oBaseSize.Height == 0) return;
			float rx = (float)m_oContainer.ClientSize.Width / m_oBaseSize.Width;
			float ry = (float)m_oContainer.ClientSize.Height / m_oBaseSize.Height;
			if (rx <= 0 || ry <= 0) return;
			float rf = Math.Min(rx, ry);
			foreach (ControlProps p in m_oControls)
			{
				if (IsExcluded(Exclusions, p.Control)) continue;
				if (p.Bounds != Rectangle.Empty)
				{
					p.Control.Bounds = Scale(p.Bounds, rx, ry);
				}
				// Only the size is stretched: the family and style the screen set since (from its
				// font options) stay.
				float Size = p.Font.Size * rf;
				Font Current = p.Control.Font;
				if (Current.Size != Size)
				{
					p.Control.Font = new Font(Current.FontFamily, Size, Current.Style, p.Font.Unit);
				}
			}
			foreach (ShapeProps p in m_oShapes)
			{
				if (IsExcluded(Exclusions, p.Shape)) continue;
				Rectangle r = Scale(p.Bounds, rx, ry);
				if (p.Shape is SimpleShape Simple)
				{
					Simple.Location = r.Location;
					Simple.Size = r.Size;
				}
				else if (p.Shape is LineShape Line)
				{
					// A line's bounds hold its end points: X1,Y1 at Location, X2,Y2 at Location + Size.
					Line.X1 = r.Left; Line.Y1 = r.Top; Line.X2 = r.Right; Line.Y2 = r.Bottom;
				}
			}
		}

		private void RecordChildren(Control Parent)
		{
			foreach (Control Child in Parent.Controls)
			{
				if (IsExcluded(m_oExclusions, Child)) continue;
				bool OwnLayout = Child.Dock != DockStyle.None || Parent is TableLayoutPanel || Parent is FlowLayoutPanel;
				m_oControls.Add(new ControlProps { Control = Child, Bounds = OwnLayout ? Rectangle.Empty : Child.Bounds, Font = Child.Font });
				if (Child is ShapeContainer Shapes)
				{
					foreach (Shape s in Shapes.Shapes)
					{
						m_oShapes.Add(new ShapeProps { Shape = s, Bounds = GetShapeBounds(s) });
					}
				}
				else if (!(Child is UserControl))
				{
					RecordChildren(Child);
				}
			}
		}

		private static Rectangle GetShapeBounds(Shape s)
		{
			if (s is LineShape Line)
			{
				return new Rectangle(Line.X1, Line.Y1, Line.X2 - Line.X1, Line.Y2 - Line.Y1);
			}
			SimpleShape Simple = (SimpleShape)s;
			return new Rectangle(Simple.Location, Simple.Size);
		}

		private static Rectangle Scale(Rectangle r, float rx, float ry)
		{
			int Left = (int)Math.Round(r.Left * rx), Top = (int)Math.Round(r.Top * ry);
			return Rectangle.FromLTRB(Left, Top, (int)Math.Round(r.Right * rx), (int)Math.Round(r.Bottom * ry));
		}

		private static bool IsExcluded(Collection Exclusions, object Item)
		{
			if (Exclusions == null) return false;
			foreach (object o in Exclusions)
			{
				if (ReferenceEquals(o, Item)) return true;
			}
			return false;
		}
	}
}
