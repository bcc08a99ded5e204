/*
 * Checks the Clock's timing and events. Tick moves the time by the real elapsed time in the count
 * direction, and the clock stops at its target with a CountToTimeReached report. Stopping counts
 * time since the last tick. External requests go through handlers that may adjust or cancel them,
 * and the read-only view can watch but not start or stop the clock. The timing tests use
 * Thread.Sleep with wide tolerances rather than a fake clock.
 */
using System;
using System.Collections.Generic;
using System.Threading;
using GALRARIX.TimeComponents;
using GALRARIX.Timing;
using Xunit;

namespace GALRARIX.Tests.Values
{
    public class ClockTests
    {
        /// <summary>
        /// Direction and target are set before the start time, because assigning CurrentTime is
        /// what can match the target and raise the reached event.
        /// </summary>
        private static Clock NewClock(TimeKeeper.CountDirectionEnum Direction, TimeSpan Start, TimeSpan Target)
        {
            var oClock = new Clock();
            oClock.CountDirection = Direction;
            oClock.CountUpToTime = Target;
            oClock.CurrentTime = Start;
            return oClock;
        }

        /// <summary>
        /// Down starts at 10 s and Up at 0, so each has room to move. Sign turns both movements
        /// into a positive number of milliseconds.
        /// </summary>
        [Theory]
        [InlineData(TimeKeeper.CountDirectionEnum.Down, 10000, -1)]
        [InlineData(TimeKeeper.CountDirectionEnum.Up, 0, 1)]
        public void TickMovesTheTimeByTheElapsedTimeInItsDirection(TimeKeeper.CountDirectionEnum Direction, int StartMs, int Sign)
        {
            var oClock = NewClock(Direction, TimeSpan.FromMilliseconds(StartMs), TimeSpan.FromMinutes(2));
            oClock.Tick();
            Assert.Equal(TimeSpan.FromMilliseconds(StartMs), oClock.CurrentTime); // stopped: no count

            oClock.Running = true;
            // After a 60 ms sleep, the 50–2000 ms range allows for timer precision and a slow
            // machine.
            Thread.Sleep(60);
            oClock.Tick();
            double MovedMs = (oClock.CurrentTime - TimeSpan.FromMilliseconds(StartMs)).TotalMilliseconds * Sign;
            Assert.InRange(MovedMs, 50, 2000);
            Assert.True(oClock.Running);
        }

        /// <summary>
        /// The Down clock counts from 30 ms to zero, and the Up clock counts from 0 to
        /// CountUpToTime of 30 ms. A 60 ms sleep overshoots either way, and the clock must land
        /// exactly on its end value.
        /// </summary>
        [Theory]
        [InlineData(TimeKeeper.CountDirectionEnum.Down, 30, 0)]
        [InlineData(TimeKeeper.CountDirectionEnum.Up, 0, 30)]
        public void RunningOntoTheTargetStopsAndReportsWasRunning(TimeKeeper.CountDirectionEnum Direction, int StartMs, int EndMs)
        {
            var oClock = NewClock(Direction, TimeSpan.FromMilliseconds(StartMs), TimeSpan.FromMilliseconds(30));
            var oEvents = new List<string>();
            oClock.RunningChanged += (s, r) => oEvents.Add("running " + r);
            oClock.CanChangeRunningChanged += (s, c) => oEvents.Add("can " + c);
            oClock.CountToTimeReached += (s, t, d, w) => oEvents.Add("reached " + t.TotalMilliseconds + " " + d + " " + w);

            oClock.Running = true;
            Thread.Sleep(60);
            oClock.Tick();
            // The second Tick, on a stopped clock, adds no events. The expected list holds exactly
            // four entries.
            oClock.Tick();

            Assert.Equal(new[] { "running True", "running False", "reached " + EndMs + " " + Direction + " True", "can False" }, oEvents);
            Assert.Equal(TimeSpan.FromMilliseconds(EndMs), oClock.CurrentTime);

            // Sitting at its target it cannot start.
            oClock.Running = true;
            Assert.False(oClock.Running);
        }

        [Fact]
        public void SettingOntoTheTargetReportsNotRunningOnceOnArrival()
        {
            var oClock = NewClock(TimeKeeper.CountDirectionEnum.Down, TimeSpan.FromMinutes(1), TimeSpan.Zero);
            var oWasRunning = new List<bool>();
            oClock.CountToTimeReached += (s, t, d, w) => oWasRunning.Add(w);

            // Setting the time onto the target reports arrival with wasRunning false, once only.
            // The repeated identical assignment raises nothing.
            oClock.CurrentTime = TimeSpan.Zero;
            oClock.CurrentTime = TimeSpan.Zero;
            Assert.Equal(new[] { false }, oWasRunning);
            Assert.False(oClock.CanChangeRunning);

            // Moving off the target allows starting again.
            oClock.CurrentTime = TimeSpan.FromSeconds(5);
            Assert.True(oClock.CanChangeRunning);
        }

        [Fact]
        public void StoppingCountsTheTimeRunSinceTheLastTick()
        {
            // No Tick runs between start and stop, so the stop itself must take off the elapsed
            // time: at least 50 ms of the 60 ms sleep, leaving at most 9950 ms.
            var oClock = NewClock(TimeKeeper.CountDirectionEnum.Down, TimeSpan.FromSeconds(10), TimeSpan.Zero);
            oClock.Running = true;
            Thread.Sleep(60);
            oClock.Running = false;
            Assert.True(oClock.CurrentTime <= TimeSpan.FromMilliseconds(9950));
        }

        /// <summary>
        /// The SetTime handler adds a second, so the accepted request gives 61 s rather than 60 s.
        /// ChangeTime by -90 s from 61 s would go below zero, and the clock stops at zero.
        /// </summary>
        [Theory]
        [InlineData(true)]
        [InlineData(false)]
        public void ExternalRequestsApplyUnlessAHandlerCancels(bool Cancel)
        {
            var oClock = NewClock(TimeKeeper.CountDirectionEnum.Down, TimeSpan.FromMinutes(2), TimeSpan.Zero);
            var oRaised = new List<string>();
            oClock.ExternalToggleRunning += (Clock s, ref bool c) => { oRaised.Add("toggle"); c = Cancel; };
            oClock.ExternalSetTime += (Clock s, ref TimeSpan t, ref bool c) => { oRaised.Add("set"); t += TimeSpan.FromSeconds(1); c = Cancel; };
            oClock.ExternalChangeTime += (Clock s, ref TimeSpan t, ref bool c) => { oRaised.Add("change"); c = Cancel; };
            oClock.ExternalClearTime += (Clock s, ref bool c) => { oRaised.Add("clear"); c = Cancel; };

            // Direct changes are not requests.
            oClock.Running = true;
            oClock.Running = false;
            oClock.CurrentTime = TimeSpan.FromMinutes(2);
            Assert.Empty(oRaised);

            // Requests made through the controller raise the External events. Only the outcome the
            // handlers allow is applied.
            Clock.ExternalController oController = oClock.GetExternalController();
            oController.StartRunning();
            Assert.Equal(!Cancel, oClock.Running);
            oController.StopRunning();
            Assert.False(oClock.Running);

            oController.SetTime(TimeSpan.FromMinutes(1));
            Assert.Equal(Cancel ? TimeSpan.FromMinutes(2) : TimeSpan.FromSeconds(61), oClock.CurrentTime);
            TimeSpan Before = oClock.CurrentTime;
            oController.ChangeTime(TimeSpan.FromSeconds(-90));
            Assert.Equal(Cancel ? Before : TimeSpan.Zero, oClock.CurrentTime);

            // The time is set directly first, so ClearTime has something to clear. A cleared clock
            // is empty and cannot start.
            oClock.CurrentTime = TimeSpan.FromMinutes(1);
            oController.ClearTime();
            Assert.Equal(!Cancel, oClock.IsEmpty);
            Assert.Equal(Cancel, oClock.CanChangeRunning);

            // A cancelled start leaves the clock stopped, so the stop sends no request.
            Assert.Equal(Cancel ? new[] { "toggle", "set", "change", "clear" } : new[] { "toggle", "toggle", "set", "change", "clear" }, oRaised);
        }

        /// <summary>
        /// RunningChanged on the view reports the view itself as the sender. Setting Running
        /// through it throws NotSupportedException.
        /// </summary>
        [Fact]
        public void ReadOnlyViewFollowsTheRunningStateButCannotSetIt()
        {
            var oClock = NewClock(TimeKeeper.CountDirectionEnum.Down, TimeSpan.FromMinutes(1), TimeSpan.Zero);
            IClockSource oView = oClock.AsReadOnly();
            var oSeen = new List<bool>();
            oView.RunningChanged += (s, r) => { Assert.Same(oView, s); oSeen.Add(r); };
            oClock.Running = true;
            oClock.Running = false;
            Assert.Equal(new[] { true, false }, oSeen);
            Assert.Throws<NotSupportedException>(() => oView.Running = true);
        }
    }
}
