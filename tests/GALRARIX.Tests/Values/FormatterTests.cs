/*
 * Checks the text made from times and numbers. It covers the minutes-seconds formatter with zero
 * or one decimal, a clock formatter that raises its text only when that text changes, and a number
 * formatter that also pushes its text to a scoreboard data output item. Each test drives its
 * source through changes and compares the collected text with the expected list.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GALRARIX.DataOutput;
using GALRARIX.NumberComponents;
using GALRARIX.Scoreboard;
using GALRARIX.TimeComponents;
using Xunit;

namespace GALRARIX.Tests.Values
{
    public class FormatterTests
    {
        /// <summary>
        /// Each row is decimals, milliseconds and expected text. The rows expect decimals only
        /// below one minute, with the digit cut and not rounded: with one decimal 59950 ms is 59.9
        /// and 5050 ms is 5.0, and with none 59950 ms is 0:59.
        /// </summary>
        [Theory]
        [InlineData(0, 125000, "2:05")]
        [InlineData(1, 125000, "2:05")]
        [InlineData(1, 60000, "1:00")]
        [InlineData(1, 59950, "59.9")]
        [InlineData(1, 5050, "5.0")]
        [InlineData(0, 59950, "0:59")]
        [InlineData(0, 0, "0:00")]
        public void MinutesSecondsWithDecimalsUnderAMinute(int Decimals, int Milliseconds, string Expected)
        {
            var oFormat = new TimeFormatterMinutesSecondsDecimals(2, Decimals);
            Assert.Equal(Expected, oFormat.Format(TimeSpan.FromMilliseconds(Milliseconds)));
        }

        [Fact]
        public void ClockTextChangesOnlyWhenTheShownTextChanges()
        {
            var oClock = new Clock();
            oClock.CurrentTime = TimeSpan.FromMinutes(2);
            var oFormatter = new ClockFormatter(new TimeFormatterMinutesSecondsDecimals(2, 0), oClock);
            var oSeen = new List<string>();
            // The handler is added after the clock is at 2:00, so that first text is not in the
            // expected list.
            oFormatter.AsReadOnly().DataChanged += (s, d) => oSeen.Add(d);

            // 120500 ms still shows 2:00, so nothing is raised; 59.5 s then shows 0:59.
            oClock.CurrentTime = TimeSpan.FromMilliseconds(120500);
            oClock.CurrentTime = TimeSpan.FromSeconds(59.5);
            // One decimal turns the shown text into 59.5; the second, equal formatter leaves the
            // text as it is and raises nothing.
            oFormatter.Formatter = new TimeFormatterMinutesSecondsDecimals(2, 1);
            oFormatter.Formatter = new TimeFormatterMinutesSecondsDecimals(2, 1);
            oClock.ClearTime();

            Assert.Equal(new[] { "0:59", "59.5", "" }, oSeen);
        }

        [Fact]
        public void NumberTextIsEmptyForAnEmptyNumberAndTellsTheDataOutput()
        {
            var oItems = new ScoreboardItemContainer();
            var oNumber = new NumberContainer(0, 9999, 12);
            var oFormatter = new NumberFormatter("0", oNumber, oItems, "MatchNumber");
            // Building the formatter is expected to add exactly one data output item to the
            // container, under the name given.
            var oItem = (IScoreboardDataOutputItem)oItems.Single();
            var oSeen = new List<string>();
            oItem.StateChanged += s => oSeen.Add(s.Name + "=" + s.Data);

            Assert.Equal("12", oFormatter.Data);
            // Clearing, setting 7 and dropping the source each reach the output item as Name=Data,
            // with empty text for no number.
            oNumber.GetExternalController().ClearValue();
            oNumber.Value = 7;
            oFormatter.Source = null;

            Assert.Equal(new[] { "MatchNumber=", "MatchNumber=7", "MatchNumber=" }, oSeen);
        }
    }
}
