using System;
using System.Drawing;
using System.Windows.Forms;

namespace GALRARIX.Common
{
	/// <summary>
	/// A frame in BackColor around the selected element. The control places itself around the
	/// element and is shaped to the frame; it shows itself only while an element is selected, the
	/// element is visible and HideHighlight is false.
	/// </summary>
	public class Highlight : Control
	{
		private Control m_oElement;
		private bool m_bHideHighlight;
		private long m_lThickness = 3;
		private float m_sThicknessProportion = 1f;

		public Highlight()
		{
			SetStyle(ControlStyles.Selectable, false);
			TabStop = false;
		}

		public bool HideHighlight
		{
			get { return m_bHideHighlight; }
			set { m_bHideHighlight = value; Place(); }
		}

		/// <summary>The frame width in pixels, before ThicknessProportion is applied.</summary>
		public long Thickness
		{
			get { return m_lThickness; }
			set { m_lThickness = value; Place(); }
		}

		public float ThicknessProportion
		{
			get { return m_sThicknessProportion; }
			set { m_sThicknessProportion = value; Place(); }
		}

		/// <summary>
		/// Selects Element and frames it. A null element keeps the current selection and places the
		/// frame around it again, e.g. after it has moved or the visibility rules changed.
		/// </summary>
		/// <param name="RefreshNow">Paints the frame at once instead of on the next paint.</param>
		public void SelectedElement(Control Element = null, bool RefreshNow = false)
		{
			if (Element != null)
			{
				m_oElement = Element;
			}
			Place();
			if (RefreshNow)
			{
				Refresh();
			}
		}

		/// <summary>Clears the selection only when Element is the selected one.</summary>
		public void ElementNotSelected(Control Element)
		{
			if (ReferenceEquals(Element, m_oElement))
			{
				SelectNothing();
			}
		}

		public void SelectNothing()
		{
			m_oElement = null;
			Place();
		}

		private void Place()
		{
			int Width = (int)Math.Round(m_lThickness * m_sThicknessProportion);
			if (m_oElement == null || m_bHideHighlight || Width <= 0 || Parent == null || m_oElement.Parent == null || m_oElement.IsDisposed || !m_oElement.Visible)
			{
				Visible = false;
				return;
			}
			bool SameParent = ReferenceEquals(m_oElement.Parent, Parent);
			Rectangle Inner = SameParent ? m_oElement.Bounds : Parent.RectangleToClient(m_oElement.Parent.RectangleToScreen(m_oElement.Bounds));
			Rectangle Outer = Inner;
			Outer.Inflate(Width, Width);
			Bounds = Outer;
			Region Frame = new Region(new Rectangle(Point.Empty, Outer.Size));
			Frame.Exclude(new Rectangle(Width, Width, Inner.Width, Inner.Height));
			Region = Frame;
			// Behind the element when they share a parent, so the element is never covered even
			// where the frame shape is not honoured; in front otherwise.
			if (SameParent)
			{
				int ElementIndex = Parent.Controls.GetChildIndex(m_oElement);
				Parent.Controls.SetChildIndex(this, Parent.Controls.GetChildIndex(this) < ElementIndex ? ElementIndex : ElementIndex + 1);
			}
			else
			{
				BringToFront();
			}
			Visible = true;
		}
	}
}
