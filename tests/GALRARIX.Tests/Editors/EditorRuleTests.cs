/*
 * Checks the value rules of the editor controls. TimeSelect keeps a time within the limits of its
 * boxes. TimeSelect2 splits a time into hours, minutes and seconds and raises a single TimeChanged
 * per set. NumberSelect clamps to its range, tracks an empty state and applies its range only
 * after initialization. NumberBox accepts typed text only within its range, and a blank counts as
 * empty only with CanClear.
 */
using System;
using GALRARIX.Options;
using Xunit;

namespace GALRARIX.Tests.Editors
{
    public class EditorRuleTests
    {
        [Theory]
        [InlineData("00:01:30", "00:01:30")]
        [InlineData("01:45:00", "01:39:59")]   // minutes carry the hours, up to 99:59
        [InlineData("-00:00:05", "00:00:00")]
        public void TimeSelectKeepsTimeWithinItsBoxes(string Given, string Expected)
        {
            TimeSelect Editor = new TimeSelect { MaxHours = 0, MaxMinutes = 99, MaxSeconds = 59 };
            Editor.Time = TimeSpan.Parse(Given);
            Assert.Equal(TimeSpan.Parse(Expected), Editor.Time);
        }

        [Fact]
        public void TimeSelectWithHoursSplitsAndRaisesOneChange()
        {
            TimeSelect2 Editor = new TimeSelect2 { MaxHours = 9, MaxMinutes = 59, MaxSeconds = 59 };
            int Changes = 0;
            Editor.TimeChanged += (s, e) => Changes++;

            Editor.Time = TimeSpan.Parse("02:05:07");
            Assert.Equal(TimeSpan.Parse("02:05:07"), Editor.Time);
            // Setting all three boxes raises TimeChanged once, not once per box.
            Assert.Equal(1, Changes);
        }

        [Fact]
        public void NumberSelectClampsToRangeAndKnowsEmpty()
        {
            NumberSelect Editor = new NumberSelect { Minimum = 0, Maximum = 999, CanClear = true };
            // 1200 is above the maximum, so the value is held at 999.
            Editor.Value = 1200;
            Assert.Equal(999m, Editor.Value);

            Editor.ValueString = "";
            Assert.True(Editor.IsEmpty);
            // Setting a value ends the empty state, even the same value.
            Editor.Value = 999;
            Assert.False(Editor.IsEmpty);
            Assert.Equal("999", Editor.ValueString);
        }

        [Fact]
        public void NumberSelectAppliesRangeOnlyAfterInitialization()
        {
            NumberSelect Editor = new NumberSelect();
            // Between BeginInit and EndInit, the value 5 is kept even after Maximum becomes 3;
            // EndInit then clamps it to 3.
            Editor.BeginInit();
            Editor.Value = 5;
            Editor.Maximum = 3;
            Editor.Minimum = 1;
            Editor.EndInit();
            Assert.Equal(3m, Editor.Value);
        }

        [Fact]
        public void TypedNumberIsTakenWhenInRangeAndClearingNeedsCanClear()
        {
            NumberBox Box = new NumberBox { Minimum = 0, Maximum = 99 };
            Box.Text = "42";
            Assert.Equal(42m, Box.Value);
            // 420 is outside 0 to 99, so the text is not taken and Value stays 42.
            Box.Text = "420";
            Assert.Equal(42m, Box.Value);

            // Without CanClear, empty text does not make the box empty. With CanClear, text of
            // spaces alone does.
            Box.Text = "";
            Assert.False(Box.IsEmpty);
            Box.CanClear = true;
            Box.Text = " ";
            Assert.True(Box.IsEmpty);
        }
    }
}
