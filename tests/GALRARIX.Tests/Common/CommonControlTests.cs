using System;
using System.Drawing;
using System.Windows.Forms;
using GALRARIX.Common;
using GALRARIX.LED;
using Microsoft.VisualBasic;
using Xunit;

namespace GALRARIX.Tests.Common
{
	public class CommonControlTests
	{
		[Fact]
		public void HighlightFramesTheSelectedVisibleElement()
		{
			using (Form f = new Form())
			{
				Label a = new Label { Bounds = new Rectangle(50, 50, 40, 20) };
				Label b = new Label { Bounds = new Rectangle(150, 50, 40, 20) };
				Highlight h = new Highlight { Thickness = 3, ThicknessProportion = 1f };
				f.Controls.AddRange(new Control[] { h, a, b });
				f.Show();
				Assert.False(h.Visible);

				h.SelectedElement(a, false);
				Assert.True(h.Visible);
				Assert.Equal(new Rectangle(47, 47, 46, 26), h.Bounds);
				// Behind the element, so the frame never covers it.
				Assert.True(f.Controls.GetChildIndex(h) > f.Controls.GetChildIndex(a));

				// A null element frames the current one again where it now is.
				a.Location = new Point(10, 10);
				h.SelectedElement();
				Assert.Equal(new Rectangle(7, 7, 46, 26), h.Bounds);

				h.ElementNotSelected(b);
				Assert.True(h.Visible);
				h.HideHighlight = true;
				Assert.False(h.Visible);
				h.HideHighlight = false;
				Assert.True(h.Visible);
				h.ElementNotSelected(a);
				Assert.False(h.Visible);
				h.SelectedElement();
				Assert.False(h.Visible);
			}
		}

		[Fact]
		public void SetPropertySweepsTypedDescendantsExceptExclusions()
		{
			using (Panel Root = new Panel())
			{
				Label Direct = new Label();
				Panel Group = new Panel();
				Label Nested = new Label();
				Panel Excluded = new Panel();
				Label Hidden = new Label { ForeColor = Color.Black };
				Button Other = new Button { ForeColor = Color.Black };
				Group.Controls.Add(Nested);
				Excluded.Controls.Add(Hidden);
				Root.Controls.AddRange(new Control[] { Direct, Group, Excluded, Other });

				Control c = Root;
				Type t = typeof(Label);
				string Name = "ForeColor";
				object Value = Color.Red;
				Collection Exclusions = new Collection();
				Exclusions.Add(Excluded);
				CommonFunctions.SetProperty(ref c, ref t, ref Name, ref Value, ref Exclusions);

				Assert.Equal(Color.Red, Direct.ForeColor);
				Assert.Equal(Color.Red, Nested.ForeColor);
				Assert.Equal(Color.Black, Hidden.ForeColor);
				Assert.Equal(Color.Black, Other.ForeColor);
				Assert.Equal(Color.Red, (Color)Value);
			}
		}

		[Fact]
		public void SetDigitTypeReachesNestedLedsExceptTheExcepted()
		{
			using (Panel Root = new Panel())
			{
				Panel Group = new Panel();
				LEDTime Clock = new LEDTime();
				LEDNumber Score = new LEDNumber();
				LEDNumber Kept = new LEDNumber();
				Group.Controls.Add(Clock);
				Root.Controls.AddRange(new Control[] { Group, Score, Kept });
				Collection Except = new Collection();
				Except.Add(Kept);
				CommonFunctions.SetDigitType(Root, LEDTypeEnum.Dots59, ref Except);
				Assert.Equal(LEDTypeEnum.Dots59, Clock.DigitType);
				Assert.Equal(LEDTypeEnum.Dots59, Score.DigitType);
				Assert.Equal(LEDTypeEnum.Segments, Kept.DigitType);
			}
		}

		[Fact]
		public void TextAutoSizeGivesTheGroupTheLargestSizeThatFitsAndRegrows()
		{
			Font Base = new Font(FontFamily.GenericSansSerif, 20f);
			Label Short = new Label { Size = new Size(300, 40), Text = "Hi", Font = Base };
			Label Long = new Label { Size = new Size(300, 40), Text = new string('W', 30), Font = Base };
			TextAutoSize Group = new TextAutoSize(false, Short, Long);

			Group.RefreshFont();
			Assert.True(Long.Font.Size < 20f);
			Assert.Equal(Long.Font.Size, Short.Font.Size);
			Assert.True(TextRenderer.MeasureText(Long.Text, Long.Font).Width <= 300 + 10);

			// With a shorter text the next refresh starts again from the base font, never above it.
			Long.Text = "Hello";
			Group.RefreshFont();
			Assert.Equal(20f, Long.Font.Size);
			Assert.Equal(20f, Short.Font.Size);
		}
	}
}
