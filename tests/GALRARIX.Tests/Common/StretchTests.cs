/*
 * Checks Stretch. RecordProps stores a container's layout. StretchProps then rescales child
 * controls, nested controls, shapes and font sizes by the ratio of the current client size to the
 * recorded one. Excluded controls are left alone, and returning to the recorded size restores the
 * recorded layout exactly. A Stretch made without a container must not throw on LoadProps or
 * StretchProps.
 */
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.PowerPacks;
using Xunit;

namespace GALRARIX.Tests.Common
{
	public class StretchTests
	{
		[Fact]
		public void StretchScalesFromTheRecordedLayout()
		{
			using (Panel Container = new Panel { ClientSize = new Size(200, 100) })
			{
				Label Text = new Label { Bounds = new Rectangle(10, 10, 50, 20), Font = new Font(FontFamily.GenericSansSerif, 10f) };
				Panel Inner = new Panel { Bounds = new Rectangle(100, 0, 100, 100) };
				Button Nested = new Button { Bounds = new Rectangle(10, 10, 20, 20) };
				Label Excluded = new Label { Bounds = new Rectangle(0, 80, 30, 10) };
				ShapeContainer Shapes = new ShapeContainer();
				RectangleShape Border = new RectangleShape { Location = new Point(40, 40), Size = new Size(20, 20) };
				Inner.Controls.Add(Nested);
				Shapes.Shapes.Add(Border);
				Container.Controls.AddRange(new Control[] { Text, Inner, Excluded, Shapes });

				Control c = Container;
				Collection Exclusions = new Collection();
				Exclusions.Add(Excluded);
				// Both the container and the Visual Basic Collection of exclusions are passed by
				// reference.
				GALRARIX.Stretch.Stretch s = new GALRARIX.Stretch.Stretch(ref c, ref Exclusions);
				s.RecordProps();

				Container.ClientSize = new Size(400, 50);
				// Going from 200×100 to 400×50 gives factors of 2 across and 0.5 down. Text (10,
				// 10, 50, 20) becomes (20, 5, 100, 10), and its 10-point font becomes 5 points.
				// Nested is scaled within Inner, and Border (40, 40, 20, 20) becomes (80, 20, 40,
				// 10).
				s.StretchProps();
				Assert.Equal(new Rectangle(20, 5, 100, 10), Text.Bounds);
				Assert.Equal(5f, Text.Font.Size);
				Assert.Equal(new Rectangle(20, 5, 40, 10), Nested.Bounds);
				Assert.Equal(new Rectangle(80, 20, 40, 10), new Rectangle(Border.Location, Border.Size));
				Assert.Equal(new Rectangle(0, 80, 30, 10), Excluded.Bounds);
				// The shape container fills its parent by itself.
				Assert.Equal(Container.ClientSize, Shapes.Size);

				// Going back to the recorded size restores the recorded layout exactly; a font
				// family and style set since (from a font option) stay.
				Text.Font = new Font(FontFamily.GenericMonospace, 5f, FontStyle.Italic);
				Container.ClientSize = new Size(200, 100);
				// The sizes come back exactly because they are scaled from the recorded values,
				// not from the stretched ones. Only the font size is taken from the record.
				s.StretchProps();
				Assert.Equal(new Rectangle(10, 10, 50, 20), Text.Bounds);
				Assert.Equal(10f, Text.Font.Size);
				Assert.Equal(FontStyle.Italic, Text.Font.Style);
				Assert.Equal(FontFamily.GenericMonospace.Name, Text.Font.FontFamily.Name);
				Assert.Equal(new Rectangle(40, 40, 20, 20), new Rectangle(Border.Location, Border.Size));
			}
		}

		[Fact]
		public void StretchWithoutContainerDoesNothing()
		{
			GALRARIX.Stretch.Stretch s = new GALRARIX.Stretch.Stretch();
			s.LoadProps();
			Collection None = null;
			// A null exclusion collection is accepted here as well; the test passes as long as
			// nothing throws.
			s.StretchProps(ref None);
		}
	}
}
