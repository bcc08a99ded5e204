/*
 * Checks the scoreboard host through a TestScoreboard whose profile is stored under a registry key
 * unique to each test instance. It covers opening the default screens, reopening saved screens
 * with their bounds, and asking before closing every screen. It also covers running network
 * actions locally when standalone, disabling and replacing screen type groups, positioning screens
 * by coordinates, and the profile screen selector. Dispose closes every scoreboard made and
 * removes its key, and removes the shared root once nothing else remains under it.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using GALRARIX.NetworkScoreboard;
using GALRARIX.OptionsModular;
using GALRARIX.Scoreboard;
using Microsoft.Win32;
using Xunit;

namespace GALRARIX.Tests.Host
{
    public class HostTests : IDisposable
    {
        private const string ROOT = @"Software\GALRARIX.Tests";
        /// <summary>
        /// xUnit creates a new instance for each test, so each test reads and writes its own
        /// GUID-named profile key.
        /// </summary>
        private readonly string m_sKeyPath = ROOT + @"\Host-" + Guid.NewGuid().ToString("N");
        /// <summary>
        /// Every scoreboard made through NewScoreboard is kept here, so that Dispose can close its
        /// screens.
        /// </summary>
        private readonly List<TestScoreboard> m_oScoreboards = new List<TestScoreboard>();

        /// <summary>A screen that closes through the scoreboard, as the program's screens do.</summary>
        public class TestScreen : BaseScoreboardForm
        {
            public TestScreen()
            {
                // Each close is passed to the scoreboard, which may cancel it through the Cancel
                // it receives by reference. This is skipped when the form is already closing, when
                // the application exits, and when its owner closes.
                FormClosing += (sender, e) =>
                {
                    if (IsClosing || e.CloseReason == CloseReason.ApplicationExitCall || e.CloseReason == CloseReason.FormOwnerClosing) return;
                    bool Cancel = e.Cancel;
                    Scoreboard.FormClosing(ref Cancel, true);
                    e.Cancel = Cancel;
                };
            }
        }

        private class ControlScreen : TestScreen
        {
            /// <summary>
            /// The host still creates and shows this screen even though its constructor is private,
            /// as NewProfileOpensTheDefaultScreenTypes checks.
            /// </summary>
            private ControlScreen() { }
        }

        private class DisplayScreen : TestScreen
        {
            public readonly TestScoreboard FromConstructor;
            /// <summary>
            /// The host passes itself to this constructor; the test checks that it is the same
            /// object the form later exposes as Scoreboard.
            /// </summary>
            public DisplayScreen(TestScoreboard TheScoreboard) { FromConstructor = TheScoreboard; }
        }

        public class TestScoreboard : BaseNetworkScoreboard
        {
            private readonly string m_sKeyPath;
            private readonly NetworkActionSender m_oSender;
            /// <summary>
            /// These are filled in when the host asks for the groups, so that the tests can refer
            /// to the groups.
            /// </summary>
            public ProfileScreenTypeGroup Control, Displays;
            public bool Answer;
            /// <summary>
            /// Answer is returned to each close question. Asked counts those questions, and Ran
            /// counts the times Act's body ran locally.
            /// </summary>
            public int Asked, Ran;

            public TestScoreboard(string KeyPath) { m_sKeyPath = KeyPath; m_oSender = new NetworkActionSender(this); }
            public override string ProgramName { get { return "Host test"; } }
            protected override void Launch() { }
            public override Image GetImageIcon() { return null; }
            protected override RegistryKey ProfileRegistryParentKey { get { return Registry.CurrentUser; } }
            protected override string ProfileRegistryKeyPath { get { return m_sKeyPath; } }
            protected override IBaseOptionStructure ScoreboardOptions { get { return null; } }
            protected override void ScoreboardOptionsReceived() { }
            /// <summary>
            /// The default profile follows this order, control then display, even though the group
            /// list below puts Displays first.
            /// </summary>
            protected override string[] GetProfileScreenTypeGroupIdsForDefaultProfile() { return new[] { "control", "display" }; }
            protected override ProfileScreenTypeGroupList GetProfileScreenTypeGroups()
            {
                Control = new ProfileScreenTypeGroup("Control Screen", "Operator", new ProfileScreenType("control", "Default", typeof(ControlScreen)));
                Displays = new ProfileScreenTypeGroup("Display Screen", "Spectators", new ProfileScreenType("display", "Landscape", typeof(DisplayScreen)));
                return new ProfileScreenTypeGroupList(new[] { Displays, Control });
            }
            protected override bool AskToCloseScoreboard() { Asked++; return Answer; }
            public void Open() { OpenProfileScreens(); }
            public void CloseAll() { DoCloseScoreboardProcess(); }
            /// <summary>
            /// First throws when no profile entry has the id. A disabled entry yields its form,
            /// which is null after a profile replacement.
            /// </summary>
            public Form ScreenOf(string Id) { return Profile.First(Screen => Screen.ScreenTypeId == Id).Form; }

            [NetworkAction]
            public void Act()
            {
                // When SendActionForCaller returns true, the local body is skipped. In standalone
                // mode it returns false, so Ran is increased.
                if (m_oSender.SendActionForCaller()) return;
                Ran++;
            }
        }

        private TestScoreboard NewScoreboard()
        {
            TestScoreboard Result = new TestScoreboard(m_sKeyPath);
            m_oScoreboards.Add(Result);
            return Result;
        }

        public void Dispose()
        {
            // Screens are closed before the key is deleted; the false argument tolerates a key
            // that was never written.
            foreach (TestScoreboard Scoreboard in m_oScoreboards) Scoreboard.CloseAll();
            Registry.CurrentUser.DeleteSubKeyTree(m_sKeyPath, false);
            using (RegistryKey Root = Registry.CurrentUser.OpenSubKey(ROOT))
                if (Root != null && Root.SubKeyCount == 0 && Root.ValueCount == 0) Registry.CurrentUser.DeleteSubKey(ROOT, false);
        }

        private static string[] Ids(TestScoreboard Scoreboard)
        {
            // Lists the profile entries in order, each with "-off" appended when disabled; for
            // example, control-off and display.
            return Scoreboard.Profile.Select(Screen => Screen.ScreenTypeId + (Screen.Enabled ? "" : "-off")).ToArray();
        }

        [Fact]
        public void NewProfileOpensTheDefaultScreenTypes()
        {
            TestScoreboard Scoreboard = NewScoreboard();
            Scoreboard.Open();
            Assert.Equal(new[] { "control", "display" }, Ids(Scoreboard));
            Assert.True(Scoreboard.ScreenOf("control").Visible);
            // The control screen's Scoreboard is set by the host, even though its constructor
            // takes no argument.
            Assert.Same(Scoreboard, ((BaseScoreboardForm)Scoreboard.ScreenOf("control")).Scoreboard);
            DisplayScreen Display = (DisplayScreen)Scoreboard.ScreenOf("display");
            Assert.Same(Scoreboard, Display.FromConstructor);
            Assert.Same(Scoreboard, Display.Scoreboard);
        }

        [Fact]
        public void SavedProfileReopensTheSameScreensWithTheirBounds()
        {
            TestScoreboard First = NewScoreboard();
            First.Open();
            Rectangle Moved = new Rectangle(50, 60, 400, 300);
            First.ScreenOf("display").Bounds = Moved;
            // CloseAll saves the profile, so a second scoreboard using the same key reopens the
            // display with the moved bounds.
            First.CloseAll();

            TestScoreboard Second = NewScoreboard();
            Second.Open();
            Assert.Equal(new[] { "control", "display" }, Ids(Second));
            Assert.Equal(Moved, Second.ScreenOf("display").Bounds);
        }

        [Fact]
        public void ClosingAScreenAsksAndNoKeepsItWhileYesClosesEveryScreen()
        {
            TestScoreboard Scoreboard = NewScoreboard();
            Scoreboard.Open();
            Form Control = Scoreboard.ScreenOf("control"), Display = Scoreboard.ScreenOf("display");

            // Answer is still false, so the question is asked, the close is cancelled and the
            // display stays open.
            Display.Close();
            Assert.Equal(1, Scoreboard.Asked);
            Assert.False(Display.IsDisposed);
            Assert.True(Display.Visible);

            Scoreboard.Answer = true;
            // With a yes, closing one screen closes and disposes every screen.
            Display.Close();
            Assert.Equal(2, Scoreboard.Asked);
            Assert.True(Display.IsDisposed);
            Assert.True(Control.IsDisposed);
        }

        [Fact]
        public void NetworkActionRunsLocallyInStandalone()
        {
            TestScoreboard Scoreboard = NewScoreboard();
            Assert.Equal(BaseNetworkScoreboard.LaunchModeEnum.Standalone, Scoreboard.LaunchMode);
            Scoreboard.Act();
            Assert.Equal(1, Scoreboard.Ran);
        }

        [Fact]
        public void DisablingAGroupClosesItsScreensAndReplacesOnlyWhenNoneIsLeft()
        {
            TestScoreboard Scoreboard = NewScoreboard();
            Scoreboard.Open();
            Form Control = Scoreboard.ScreenOf("control");
            Assert.True(Scoreboard.IsProfileScreenTypeGroupEnabled(Scoreboard.Control));

            // Disabling the control group closes its form but keeps its entry, marked off. A
            // display is still enabled, so nothing is added to replace it.
            Scoreboard.DisableProfileScreenTypeGroup(Scoreboard.Control, "display", false);
            Assert.False(Scoreboard.IsProfileScreenTypeGroupEnabled(Scoreboard.Control));
            Assert.True(Control.IsDisposed);
            Assert.Equal(new[] { "control-off", "display" }, Ids(Scoreboard));

            // No enabled screen would remain, so a control entry is appended and opened. A new
            // scoreboard reading the same key sees the same entries.
            Scoreboard.DisableProfileScreenTypeGroup(Scoreboard.Displays, "control", true);
            Assert.Equal(new[] { "control-off", "display-off", "control" }, Ids(Scoreboard));
            Assert.True(Scoreboard.Profile[2].Form.Visible);
            Assert.Equal(new[] { "control-off", "display-off", "control" }, Ids(NewScoreboard()));
        }

        [Fact]
        public void ReplacedProfileKeepsCoordinatesUntilTheyAreDisabled()
        {
            TestScoreboard Scoreboard = NewScoreboard();
            Scoreboard.Open();
            Form OldDisplay = Scoreboard.ScreenOf("display");
            Rectangle At = new Rectangle(10, 20, 300, 200);
            Scoreboard.ReplaceCurrentProfile(new ReplaceProfileScreenList
            {
                new ReplaceProfileScreen { ScreenTypeId = "display", FormStateMode = FormState.FormStateModeEnum.PositionUsingCoordinates, CurrentBounds = At },
                new ReplaceProfileScreen { ScreenTypeId = "control", Enabled = false }
            });
            Assert.True(OldDisplay.IsDisposed);
            // The disabled control entry is still in the profile, but it has no form.
            Assert.Null(Scoreboard.ScreenOf("control"));
            Form Display = Scoreboard.ScreenOf("display");
            Assert.Equal(At, Display.Bounds);
            Assert.True(Scoreboard.IsPositionScreensUsingCoordinatesEnabled());

            Rectangle Moved = new Rectangle(100, 110, 300, 200);
            Display.Bounds = Moved;
            Scoreboard.SaveProfile();
            // While positioning by coordinates is on, SaveProfile keeps the given coordinates, not
            // the bounds the form was moved to.
            Assert.Equal(At, Scoreboard.Profile[0].CurrentBounds);

            Scoreboard.DisablePositionScreensUsingCoordinates(true);
            Assert.False(Scoreboard.IsPositionScreensUsingCoordinatesEnabled());
            // Once coordinate positioning is turned off, the moved bounds are what a new
            // scoreboard reads from the key.
            Assert.Equal(Moved, NewScoreboard().Profile[0].CurrentBounds);
        }

        [Fact]
        public void SelectorAsksBeforeEnablingAGroupAndRestoresItsStartingProfile()
        {
            TestScoreboard Scoreboard = NewScoreboard();
            Scoreboard.Open();
            Scoreboard.DisableProfileScreenTypeGroup(Scoreboard.Control, "display", false);
            using (ProfileScreenSelector Selector = new ProfileScreenSelector { Scoreboard = Scoreboard })
            {
                bool Refuse = true;
                List<string> Asked = new List<string>();
                // The handler records each request as the group name plus the new state, and it
                // cancels the request while Refuse is true.
                Selector.ProfileScreenTypeGroupEnabledChanging += (ProfileScreenSelector sender, ProfileScreenTypeGroup Group, bool NewEnabled, ref bool Cancel) =>
                {
                    Asked.Add(Group.Name + " " + NewEnabled);
                    Cancel = Refuse;
                };
                ProfileScreenType ControlType = Scoreboard.Control.Types[0];

                Selector.AddScreen(ControlType);
                Assert.Equal(new[] { "Control Screen True" }, Asked);
                // The request was refused, so the profile is unchanged after the single question.
                Assert.Equal(new[] { "control-off", "display" }, Ids(Scoreboard));

                Refuse = false;
                Selector.AddScreen(ControlType);
                // Once accepted, a new enabled control entry is appended and its form is shown.
                Assert.Equal(new[] { "control-off", "display", "control" }, Ids(Scoreboard));
                Form Added = Scoreboard.Profile[2].Form;
                Assert.True(Added.Visible);

                Selector.RestoreState();
                // RestoreState puts the profile back as it was before the selector's changes, and
                // it disposes the form that was added.
                Assert.Equal(new[] { "control-off", "display" }, Ids(Scoreboard));
                Assert.True(Added.IsDisposed);
            }
        }
    }
}
