/*
 * Checks the keyboard handlers that turn keys pressed on LED controls into controller calls.
 * NumberHandler builds values digit by digit within its limits, steps with Up and Down, clears or
 * sets the minimum, negates with minus when allowed, and keeps its LEDs in step with a source.
 * TimeHandler drives a Clock through its external controller. Test subclasses call OnKeyDown
 * directly, and a recording controller keeps each call as text.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using GALRARIX.LED;
using GALRARIX.NumberComponents;
using GALRARIX.StringComponents;
using GALRARIX.TimeComponents;
using Xunit;

namespace GALRARIX.Tests.LED
{
    /// <summary>The C# keyboard handlers: keys typed on their LEDs become requests to their controller.</summary>
    public class HandlerTests
    {
        private class KeyLEDNumber : LEDNumber
        {
            /// <summary>
            /// Raises OnKeyDown for each key in turn, with no window or focus needed.
            /// </summary>
            public void Press(params Keys[] TheKeys) { foreach (Keys k in TheKeys) OnKeyDown(new KeyEventArgs(k)); }
        }

        private class KeyLEDTime : LEDTime
        {
            public void Press(params Keys[] TheKeys) { foreach (Keys k in TheKeys) OnKeyDown(new KeyEventArgs(k)); }
        }

        private class RecordingController : INumberController
        {
            public readonly List<string> Calls = new List<string>();
            public void ChangeValue(long TheChangeAmount) => Calls.Add("change " + TheChangeAmount);
            public void ClearValue() => Calls.Add("clear");
            public void SetValue(long TheValue) => Calls.Add("set " + TheValue);
        }

        /// <summary>
        /// Builds a handler on a new KeyLEDNumber with the same MaxValue. Its source shows the
        /// value given, which Up, Down and minus read as the current value. AddLEDNumber takes an
        /// LEDNumber by reference, which is why the base-typed local is used.
        /// </summary>
        private static NumberHandler Number(long MinValue, long MaxValue, bool NegativeAllowed, bool EmptyAllowed, string Shown, out KeyLEDNumber Led, out RecordingController Controller)
        {
            LEDNumber oLed = Led = new KeyLEDNumber { MaxValue = MaxValue };
            var oHandler = new NumberHandler(EmptyAllowed) { MinValue = MinValue, MaxValue = MaxValue, NegativeAllowed = NegativeAllowed };
            oHandler.Controller = Controller = new RecordingController();
            oHandler.Source = new StringValue(Shown);
            oHandler.AddLEDNumber(ref oLed);
            return oHandler;
        }

        [Theory]
        [InlineData(0L, 99L, "12", "set 1|set 12")]
        [InlineData(0L, 99L, "123", "set 1|set 12|set 3")]
        [InlineData(1L, 9L, "05", "set 5")]
        [InlineData(0L, 199L, "1995", "set 1|set 19|set 199|set 5")]
        public void TypedDigitsSetValuesWithinLimits(long MinValue, long MaxValue, string Typed, string Calls)
        {
            Number(MinValue, MaxValue, false, true, "", out KeyLEDNumber oLed, out RecordingController oController);
            foreach (char c in Typed) oLed.Press(Keys.D0 + (c - '0'));
            Assert.Equal(Calls, string.Join("|", oController.Calls));
        }

        [Theory]
        [InlineData("9", Keys.Up, "")]
        [InlineData("9", Keys.Down, "change -1")]
        [InlineData("1", Keys.Down, "")]
        [InlineData("", Keys.Up, "change 1")]
        public void UpDownChangeByOneWithinLimits(string Shown, Keys Key, string Calls)
        {
            Number(1, 9, false, true, Shown, out KeyLEDNumber oLed, out RecordingController oController);
            oLed.Press(Key);
            Assert.Equal(Calls, string.Join("|", oController.Calls));
        }

        [Theory]
        [InlineData(true, "clear")]
        [InlineData(false, "set 0")]
        public void ClearKeyClearsOrSetsMinimum(bool EmptyAllowed, string Calls)
        {
            NumberHandler oHandler = Number(0, 99, false, EmptyAllowed, "7", out KeyLEDNumber oLed, out RecordingController oController);
            oHandler.ClearKey = Keys.C;
            // The two presses give exactly one call: clear when empty is allowed, and otherwise
            // set to the minimum, 0.
            oLed.Press(Keys.Delete, Keys.C);
            Assert.Equal(Calls, string.Join("|", oController.Calls));
        }

        [Theory]
        [InlineData(true, "set -7")]
        [InlineData(false, "")]
        public void MinusNegatesOnlyWhenAllowed(bool NegativeAllowed, string Calls)
        {
            Number(0, 99, NegativeAllowed, true, "7", out KeyLEDNumber oLed, out RecordingController oController);
            // Minus turns the shown 7 into a set of -7 only when negatives are allowed; otherwise
            // nothing is called.
            oLed.Press(Keys.OemMinus);
            Assert.Equal(Calls, string.Join("|", oController.Calls));
        }

        [Fact]
        public void LedsFollowTheSourceUntilDisposed()
        {
            var oSource = new StringValue("3");
            LEDNumber oFirst = new LEDNumber(), oSecond = new LEDNumber();
            // One LED comes through the constructor and one through AddLEDNumber, and both follow
            // the source. After Dispose, the first LED keeps 42.
            var oHandler = new NumberHandler(oFirst) { Source = oSource };
            oHandler.AddLEDNumber(ref oSecond);
            oSource.Value = "42";
            Assert.Equal("42", oSecond.Text);
            oHandler.Dispose();
            oSource.Value = "5";
            Assert.Equal("42", oFirst.Text);
        }

        [Fact]
        public void TimeKeysDriveTheClock()
        {
            var oClock = new Clock();
            LEDTime oLed = new KeyLEDTime();
            var oHandler = new TimeHandler(TimeHandler.TimeModeEnum.MinutesSeconds, TimeHandler.TimeChangeUnitEnum.Minutes, TimeHandler.TimeChangeEntryModeEnum.MultiDigit)
            { Controller = oClock.GetExternalController(), UpDownKeyScrollSeconds = 10 };
            oHandler.AddLEDTime(ref oLed);
            var oKeys = (KeyLEDTime)oLed;

            // Three digits give 1:23. The next two give 0:05, and Up then makes it 0:15.
            oKeys.Press(Keys.D1, Keys.D2, Keys.D3);
            Assert.Equal(new TimeSpan(0, 1, 23), oClock.CurrentTime);
            oKeys.Press(Keys.D4, Keys.D5);
            Assert.Equal(new TimeSpan(0, 0, 5), oClock.CurrentTime);
            oKeys.Press(Keys.Up);
            Assert.Equal(new TimeSpan(0, 0, 15), oClock.CurrentTime);
            oKeys.Press(Keys.Enter);
            Assert.True(oClock.Running);
            oKeys.Press(Keys.Delete);
            Assert.True(oClock.IsEmpty);

            // With no controller, key presses no longer reach the clock, so it stays empty.
            oHandler.Controller = null;
            oKeys.Press(Keys.D9);
            Assert.True(oClock.IsEmpty);
        }
    }
}
