using System;
using System.Drawing;
using System.Drawing.Printing;
using System.Globalization;
using System.Reflection;
using System.Windows.Forms;
using GALRARIX.LED;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.PowerPacks;

namespace GALRARIX.Common
{
	/// <summary>Helpers shared by the screens: property sweeps over child controls, shape scaling and form placement.</summary>
	public static class CommonFunctions
	{
		/// <summary>
		/// Sets the property PropertyName to PropertyValue on every descendant of Container that is a
		/// ControlType, skipping the controls in Exclusions together with their own children.
		/// PropertyValue comes back as the value the last control ended up with.
		/// </summary>
		public static void SetProperty(ref Control Container, ref Type ControlType, ref string PropertyName, ref object PropertyValue, ref Collection Exclusions)
		{
			object Result = PropertyValue;
			SetPropertyOnChildren(Container, ControlType, PropertyName, PropertyValue, Exclusions, ref Result);
			PropertyValue = Result;
		}

		public static void SetProperty(Control Container, Type ControlType, string PropertyName, object PropertyValue)
		{
			Collection NoExclusions = null;
			SetProperty(ref Container, ref ControlType, ref PropertyName, ref PropertyValue, ref NoExclusions);
		}

		private static void SetPropertyOnChildren(Control Container, Type ControlType, string PropertyName, object PropertyValue, Collection Exclusions, ref object Result)
		{
			foreach (Control Child in Container.Controls)
			{
				if (IsInCollection(Exclusions, Child)) continue;
				if (ControlType.IsInstanceOfType(Child))
				{
					PropertyInfo Property = Child.GetType().GetProperty(PropertyName);
					Property.SetValue(Child, PropertyValue, null);
					Result = Property.GetValue(Child, null);
				}
				SetPropertyOnChildren(Child, ControlType, PropertyName, PropertyValue, Exclusions, ref Result);
			}
		}

		/// <summary>Sets DigitType on every LED control (LEDNumber, LEDTime) under Container, except ExceptControls.</summary>
		public static void SetDigitType(Control Container, LEDTypeEnum DigitType, ref Collection ExceptControls)
		{
			foreach (Control Child in Container.Controls)
			{
				if (IsInCollection(ExceptControls, Child)) continue;
				if (Child is LEDBase Led)
				{
					Led.DigitType = DigitType;
				}
				SetDigitType(Child, DigitType, ref ExceptControls);
			}
		}

		public static void SetDigitType(Control Container, LEDTypeEnum DigitType)
		{
			Collection NoExceptions = null;
			SetDigitType(Container, DigitType, ref NoExceptions);
		}

		private static bool IsInCollection(Collection Items, object Item)
		{
			if (Items == null) return false;
			foreach (object o in Items)
			{
				if (ReferenceEquals(o, Item)) return true;
			}
			return false;
		}

		/// <summary>
		/// Scales the shapes of a ShapeContainer by Factor: their locations when Specified includes
		/// X or Y, their sizes when it includes Width or Height; a line's end points move with the location.
		/// </summary>
		public static void ScaleShapes(ref ShapeContainer Container, SizeF Factor, BoundsSpecified Specified)
		{
			float fx = (Specified & BoundsSpecified.X) != 0 ? Factor.Width : 1f;
			float fy = (Specified & BoundsSpecified.Y) != 0 ? Factor.Height : 1f;
			float fw = (Specified & BoundsSpecified.Width) != 0 ? Factor.Width : 1f;
			float fh = (Specified & BoundsSpecified.Height) != 0 ? Factor.Height : 1f;
			foreach (Shape s in Container.Shapes)
			{
				if (s is SimpleShape Simple)
				{
					Simple.Location = new Point((int)Math.Round(Simple.Left * fx), (int)Math.Round(Simple.Top * fy));
					Simple.Size = new Size((int)Math.Round(Simple.Size.Width * fw), (int)Math.Round(Simple.Size.Height * fh));
				}
				else if (s is LineShape Line)
				{
					Line.X1 = (int)Math.Round(Line.X1 * fx);
					Line.Y1 = (int)Math.Round(Line.Y1 * fy);
					Line.X2 = (int)Math.Round(Line.X2 * fx);
					Line.Y2 = (int)Math.Round(Line.Y2 * fy);
				}
			}
		}

		/// <summary>
		/// Adds Handler to the PreviewKeyDown event of Container and of all its descendants (the shapes
		/// of a ShapeContainer included), except those of one of ExceptTypes or in ExceptControls.
		/// </summary>
		public static void AddPreviewKeyDownHandlerToContainerAndChildren(PreviewKeyDownEventHandler Handler, Control Container, Type[] ExceptTypes, Collection ExceptControls = null)
		{
			if (IsExcepted(Container, ExceptTypes, ExceptControls)) return;
			Container.PreviewKeyDown += Handler;
			if (Container is ShapeContainer Shapes)
			{
				foreach (Shape s in Shapes.Shapes)
				{
					if (!IsExcepted(s, ExceptTypes, ExceptControls)) s.PreviewKeyDown += Handler;
				}
			}
			foreach (Control Child in Container.Controls)
			{
				AddPreviewKeyDownHandlerToContainerAndChildren(Handler, Child, ExceptTypes, ExceptControls);
			}
		}

		private static bool IsExcepted(object Item, Type[] ExceptTypes, Collection ExceptControls)
		{
			if (IsInCollection(ExceptControls, Item)) return true;
			foreach (Type t in ExceptTypes)
			{
				if (t.IsInstanceOfType(Item)) return true;
			}
			return false;
		}

		/// <summary>Places the form in the middle of Bounds.</summary>
		public static void CenterFormInParentBounds(Form TheForm, Rectangle Bounds)
		{
			TheForm.StartPosition = FormStartPosition.Manual;
			TheForm.Location = new Point(Bounds.X + (Bounds.Width - TheForm.Width) / 2, Bounds.Y + (Bounds.Height - TheForm.Height) / 2);
		}

		/// <summary>
		/// Prints an image of TheControl on one page, shrunk to fit the margins if needed.
		/// With ShowPrintDialog the printer is chosen first, and nothing is printed on Cancel.
		/// </summary>
		public static void PrintControl(Form Owner, Control TheControl, bool ShowPrintDialog)
		{
			using (Bitmap Image = new Bitmap(TheControl.Width, TheControl.Height))
			using (PrintDocument Document = new PrintDocument())
			{
				TheControl.DrawToBitmap(Image, new Rectangle(Point.Empty, TheControl.Size));
				Document.DocumentName = Owner.Text;
				Document.PrintPage += (sender, e) =>
				{
					Rectangle Margins = e.MarginBounds;
					float Scale = Math.Min(1f, Math.Min((float)Margins.Width / Image.Width, (float)Margins.Height / Image.Height));
					e.Graphics.DrawImage(Image, Margins.X, Margins.Y, Image.Width * Scale, Image.Height * Scale);
				};
				if (ShowPrintDialog)
				{
					using (PrintDialog Dialog = new PrintDialog())
					{
						Dialog.Document = Document;
						if (Dialog.ShowDialog(Owner) != DialogResult.OK) return;
					}
				}
				Document.Print();
			}
		}

		/// <summary>The time of day for a two-part LED, on the 12-hour clock: "h:mm", e.g. "3:07".</summary>
		public static string GetCurrentTimeForLed()
		{
			return DateTime.Now.ToString("h:mm", CultureInfo.InvariantCulture);
		}
	}
}
