/*
 * Checks shape drawing. A ShapeContainer paints borders and lines, and fills only shapes whose
 * back style is opaque. A shape whose parent is cleared is no longer painted.
 * CommonFunctions.ScaleShapes scales only the bounds it is asked for. A TriangleShape clips its
 * region to its direction. Drawing is checked by rendering controls into bitmaps and reading
 * single pixels.
 */
using System.Drawing;
using System.Windows.Forms;
using GALRARIX.Common;
using Microsoft.VisualBasic.PowerPacks;
using Xunit;

namespace GALRARIX.Tests.Common
{
	public class ShapeTests
	{
		/// <summary>
		/// Renders the control at its own size from the origin, so bitmap pixel coordinates equal
		/// the control's client coordinates; the caller disposes the bitmap.
		/// </summary>
		private static Bitmap Draw(Control c)
		{
			Bitmap b = new Bitmap(c.Width, c.Height);
			c.DrawToBitmap(b, new Rectangle(Point.Empty, c.Size));
			return b;
		}

		[Fact]
		public void ShapeContainerPaintsBordersLinesAndOpaqueBackOnly()
		{
			using (ShapeContainer sc = new ShapeContainer { Dock = DockStyle.None, Size = new Size(120, 80), BackColor = Color.White })
			{
				// This shape spans x 10 to 50 and y 10 to 40 with a 4-pixel border. Its green
				// BackColor is set, but it is left with the default back style.
				RectangleShape Outline = new RectangleShape { Location = new Point(10, 10), Size = new Size(40, 30), BorderColor = Color.Red, BorderWidth = 4, BackColor = Color.Green };
				RectangleShape Filled = new RectangleShape { Location = new Point(60, 10), Size = new Size(40, 30), BorderWidth = 0, BackColor = Color.Green, BackStyle = BackStyle.Opaque };
				LineShape Line = new LineShape { X1 = 10, Y1 = 60, X2 = 100, Y2 = 60, BorderColor = Color.Blue, BorderWidth = 3 };
				sc.Shapes.AddRange(new Shape[] { Outline, Filled, Line });
				Assert.Same(sc, Line.Parent);

				using (Bitmap b = Draw(sc))
				{
					// Pixel (11, 25) lies in the left border, and (30, 38) lies in the bottom
					// border near y 40.
					Assert.Equal(Color.Red.ToArgb(), b.GetPixel(11, 25).ToArgb());
					Assert.Equal(Color.Red.ToArgb(), b.GetPixel(30, 38).ToArgb());
					// A transparent back style leaves the inside and the outside unpainted.
					Assert.Equal(Color.White.ToArgb(), b.GetPixel(30, 25).ToArgb());
					Assert.Equal(Color.White.ToArgb(), b.GetPixel(5, 5).ToArgb());
					// Point (80, 25) is inside Filled, which has no border, so only its opaque
					// green back can colour it.
					Assert.Equal(Color.Green.ToArgb(), b.GetPixel(80, 25).ToArgb());
					// Point (55, 60) lies on the 3-pixel line running from x 10 to 100 at y 60.
					Assert.Equal(Color.Blue.ToArgb(), b.GetPixel(55, 60).ToArgb());
				}

				// A shape given another parent leaves the first container, which no longer paints it.
				Line.Parent = null;
				Assert.DoesNotContain(Line, sc.Shapes);
				using (Bitmap b = Draw(sc))
				{
					Assert.Equal(Color.White.ToArgb(), b.GetPixel(55, 60).ToArgb());
				}
			}
		}

		[Fact]
		public void ScaleShapesScalesOnlyTheSpecifiedBounds()
		{
			ShapeContainer sc = new ShapeContainer();
			RectangleShape r = new RectangleShape { Location = new Point(10, 20), Size = new Size(30, 40) };
			LineShape l = new LineShape { X1 = 10, Y1 = 20, X2 = 30, Y2 = 40 };
			sc.Shapes.AddRange(new Shape[] { r, l });

			// The factors are 2 across and 0.5 down. The rectangle's location (10, 20) becomes
			// (20, 10) and its size 30×40 becomes 60×20. The line's end points (10, 20) and (30,
			// 40) become (20, 10) and (60, 20).
			CommonFunctions.ScaleShapes(ref sc, new SizeF(2f, 0.5f), BoundsSpecified.All);
			Assert.Equal(new Rectangle(20, 10, 60, 20), new Rectangle(r.Location, r.Size));
			Assert.Equal(new[] { 20, 10, 60, 20 }, new[] { l.X1, l.Y1, l.X2, l.Y2 });

			// Only Location is scaled this time: (20, 10) times 2 gives (40, 20), while the size
			// stays 60×20.
			CommonFunctions.ScaleShapes(ref sc, new SizeF(2f, 2f), BoundsSpecified.Location);
			Assert.Equal(new Rectangle(40, 20, 60, 20), new Rectangle(r.Location, r.Size));
		}

		[Fact]
		public void TriangleShapeIsShapedToItsTriangle()
		{
			using (TriangleShape t = new TriangleShape { Size = new Size(40, 40), BackColor = Color.Orange })
			{
				// The 40×40 control is checked for Left: the middle row is inside from x 3 to x
				// 30, but a point near the top at x 30 is outside.
				t.TriangleDirection = TriangleShape.TriangleDirectionEnum.Left;
				Assert.True(t.Region.IsVisible(30, 20));
				Assert.False(t.Region.IsVisible(30, 3));
				Assert.True(t.Region.IsVisible(3, 20));
				// Setting the direction again replaces the region at once. For Right, the point at
				// x 36 is inside on the middle row but outside near the top.
				t.TriangleDirection = TriangleShape.TriangleDirectionEnum.Right;
				Assert.False(t.Region.IsVisible(36, 3));
				Assert.True(t.Region.IsVisible(36, 20));
				using (Bitmap b = Draw(t))
				{
					// Point (10, 20) is inside the Right triangle's region, and it is painted in
					// BackColor.
					Assert.Equal(Color.Orange.ToArgb(), b.GetPixel(10, 20).ToArgb());
				}
			}
		}
	}
}
