/*
 * Starts a scoreboard for each test and checks what its services produce. The services covered are
 * the web remote over HTTP on a loopback port, the data output written to a temporary file, the
 * notices for a missing picture or a busy port, trigger-key videos on the landscape display, state
 * restored at the next start, the help window and the prompts for licensed features. Tests that
 * restart the program close the first run with KeepRegistry set and start a second under
 * First.ProgramName, so the second reads the registry key the first left. HTTP requests run on a
 * pool thread while the test thread pumps the message loop, so the program's windows keep handling
 * messages while a request waits.
 */
using System;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Threading;
using System.Threading.Tasks;
using System.Windows.Forms;
using GALRARIX.Common;
using GALRARIX.DataOutput;
using GALRARIX.HttpRemote2;
using GALRARIX.OptionsModular;
using GALRARIX.Registration;
using Wrestling_Scoreboard_Standard;
using Xunit;
using WSS = Wrestling_Scoreboard_Standard.WrestlingScoreboardStandard;

namespace WrestlingScoreboardStandard.Tests
{
    /// <summary>The program's services as its start-up joins them.</summary>
    public class ServiceTests
    {
        /// <summary>
        /// Port 0 lets the system pick an unused loopback port; the port is read back from
        /// LocalEndpoint and the listener is stopped, so the web remote can bind that port.
        /// </summary>
        internal static int FreePort()
        {
            TcpListener Free = new TcpListener(IPAddress.Loopback, 0);
            Free.Start();
            int Port = ((IPEndPoint)Free.LocalEndpoint).Port;
            Free.Stop();
            return Port;
        }

        /// <summary>Runs the web remote at 127.0.0.1:Port, or stops it, as its options tab does.</summary>
        internal static void UseWebRemote(TestScoreboard Scoreboard, int Port, bool Running)
        {
            HttpRemoteServerOption Options = Scoreboard.InteractiveOptions.WebRemoteOptions;
            Options.Address.Value = "127.0.0.1";
            Options.Port.Value = Port;
            Options.Running.Value = Running;
            Scoreboard.WebRemoteServerManager.MakeServerUseOptions();
        }

        /// <summary>POSTs Body (GETs without one) from another thread while this one pumps messages: "status body", or "failed".</summary>
        private static string Send(int Port, string Path, string Body = null)
        {
            // GetResponse blocks, so the request runs off the test thread, which must keep calling
            // Pump.Until to let the program's message loop run.
            Task<string> Request = Task.Run(() =>
            {
                HttpWebRequest r = (HttpWebRequest)WebRequest.Create("http://127.0.0.1:" + Port + Path);
                // Clearing the proxy keeps any system proxy setting from handling the loopback
                // request.
                r.Proxy = null;
                // A null Body makes a GET, but an empty string still makes a POST with an empty
                // body, which commands that take no value use.
                if (Body != null)
                {
                    r.Method = "POST";
                    using (StreamWriter w = new StreamWriter(r.GetRequestStream())) w.Write(Body);
                }
                try
                {
                    using (HttpWebResponse Response = (HttpWebResponse)r.GetResponse())
                    using (StreamReader Reader = new StreamReader(Response.GetResponseStream()))
                        return (int)Response.StatusCode + " " + Reader.ReadToEnd();
                }
                catch (WebException ex) when (ex.Response != null)
                {
                    // A non-success status throws a WebException that still carries the response,
                    // so its status and body come back in the same "status body" form, e.g. "409 "
                    // or "400 Invalid JSON object.".
                    using (StreamReader Reader = new StreamReader(ex.Response.GetResponseStream()))
                        return (int)((HttpWebResponse)ex.Response).StatusCode + " " + Reader.ReadToEnd();
                }
                catch (WebException)
                {
                    // With no response at all, as when nothing listens on the port, the result is
                    // "failed"; other exception types surface as an AggregateException from
                    // Request.Result.
                    return "failed";
                }
            });
            // Pump.Until throws a TimeoutException if the request has not finished within its
            // default 10000 ms.
            Pump.Until(() => Request.IsCompleted);
            return Request.Result;
        }

        [Fact]
        public void WebRemoteShowsTheProgramsTextsAndDrivesItsValues()
        {
            using (TestScoreboard Scoreboard = TestScoreboard.Start())
            {
                int Port = FreePort();
                // The ampersand must come back encoded as &amp; in the page.
                Scoreboard.Options.Team1.Name.Value = "Eagles & Co";
                // One queue makes the page offer a video button for queue index 0, which is
                // checked further down.
                Scoreboard.Options.VideoPlayer.Queues.Add(new VideoPlayerOptionVideoQueue());
                Scoreboard.SaveAndApplyOptions();
                UseWebRemote(Scoreboard, Port, true);
                string Page = Send(Port, "/");
                Assert.Contains("Eagles &amp; Co", Page);
                Assert.Contains(">Home Contender<", Page);
                // Starting from 0, raising the score by 2 and then by 1 gives the "3" asserted
                // below.
                Send(Port, "/command/team-1-player-score/up", "2");
                Send(Port, "/command/team-1-player-score/up", "1");
                Send(Port, "/command/period-time/start", "");
                Assert.True(Scoreboard.PeriodTime.Running);
                Send(Port, "/command/period-time/stop", "");
                Send(Port, "/command/match-number/set", "7");
                // Toggling timeout 1 switches the main clock source to Timeout.
                Send(Port, "/command/timeout-1-toggle/execute", "");
                Assert.Equal(new[] { "3", "7", "Timeout" }, new[] { Scoreboard.Team1PlayerScoreFormatted.Data, Scoreboard.MatchNumberFormatted.Data, Scoreboard.MainClockSource.Data.ToString() });
                // Raising the period answers with JSON saying the number changed.
                Assert.Equal("200 {\"NumberChanged\":true}", Send(Port, "/command/period/up", "1"));
                // The page's video buttons reach the player, which refuses while videos are off.
                Assert.Contains("send('videos','play',0)", Page);
                // Videos are off in this run, so the player refuses with 409 and an empty body.
                Assert.Equal("409 ", Send(Port, "/command/videos/play", "0"));

                // The initial values of a new match come back as JSON, led by the match number 7
                // set above.
                Assert.StartsWith("200 {\"MatchNumber\":\"7\",\"Weight\":\"\"", Send(Port, "/new-match-initial", ""));
                // Applying a new match answers 204 with no body, resets the score from 3 to 0 and
                // takes the number, player text and team name from the JSON.
                Assert.Equal("204 ", Send(Port, "/new-match-apply", "{\"MatchNumber\":\"12\",\"Weight\":\"\",\"TextTeam1Player\":\"Anna\",\"Team1Name\":\"Hawks\"}"));
                Assert.Equal(new[] { "0", "12", "Anna", "Hawks" }, new[] { Scoreboard.Team1PlayerScoreFormatted.Data, Scoreboard.MatchNumberFormatted.Data,
                    Scoreboard.Screen<frmControlScreen>().lblLeftPlayerScore.Text, Scoreboard.Options.Team1.Name.Value });
                // A cut-off JSON object is refused with 400 and a message.
                Assert.Equal("400 Invalid JSON object.", Send(Port, "/new-match-apply", "{\"MatchNumber\":"));

                // Setting Running to false stops the server, so the next request gets no response
                // and Send returns "failed".
                UseWebRemote(Scoreboard, Port, false);
                Assert.Equal("failed", Send(Port, "/"));
            }
        }

        [Fact]
        public void DataOutputSendsThePacketOfTheCurrentValuesOnEachChange()
        {
            using (TestScoreboard Scoreboard = TestScoreboard.Start())
            {
                // The temporary file stands as the output device; each packet is read back as its
                // last line.
                string Device = Path.GetTempFileName();
                DataOutputOptions Output = Scoreboard.Options.DataOutput;
                Output.Format.Value = DataOutputFormatEnum.Sportzcast;
                Output.FilePath.Value = Device;
                Output.DataOutputEnabled.Value = true;
                Scoreboard.SaveAndApplyOptions();
                // Team 2's score of 3 shows in the packet after the default "Visitor Team" name.
                Scoreboard.Team2PlayerScoreController.ChangeValue(3);
                Scoreboard.PeriodTimeController.StartRunning();
                // Starting the clock sends a packet whose next-to-last field is 1; once the clock
                // stops, that field reads 0.
                Assert.EndsWith("|1|1", File.ReadAllLines(Device).Last());
                // Stopping sends too, though the shown time may stay the same.
                Scoreboard.PeriodTimeController.StopRunning();
                Assert.StartsWith("WRESTLING|Home Team|0|0|Visitor Team|0|3|||", File.ReadAllLines(Device).Last());
                Assert.EndsWith("|0|1", File.ReadAllLines(Device).Last());
                File.Delete(Device);
            }
        }

        [Fact]
        public void NoticesCollectAMissingFileAndAWebRemoteThatCannotStart()
        {
            // A listener held open keeps this port busy for the second run's web remote.
            TcpListener Taken = new TcpListener(IPAddress.Loopback, 0);
            Taken.Start();
            using (TestScoreboard First = TestScoreboard.Start())
            {
                First.Options.PictureTopLeftPicture.Value = "/no/such/picture.png";
                First.SaveAndApplyOptions();
                // The options are applied a second time, but Assert.Single requires that the
                // missing file is reported in only one notice.
                First.SaveAndApplyOptions();
                Assert.Single(First.NoticeLogger.Notices, Notice => Notice.EndsWith("  File not found: /no/such/picture.png"));

                HttpRemoteServerOption Options = First.InteractiveOptions.WebRemoteOptions;
                Options.Address.Value = "127.0.0.1";
                Options.Port.Value = ((IPEndPoint)Taken.LocalEndpoint).Port;
                // These options are left unapplied; Close(true) keeps the registry key, so the
                // second run starts its remote on the busy port.
                Options.Running.Value = true;
                First.Close(true);
                // Disposing stops the first answerer's timer, so only Second.Dialogs answers the
                // second run's windows.
                First.Dialogs.Dispose();
                // The scoreboard still starts, and says why its remote does not answer.
                using (TestScoreboard Second = TestScoreboard.Start(First.ProgramName))
                {
                    Assert.Contains(Second.NoticeLogger.Notices, Notice => Notice.Contains("  The web remote could not start: "));
                }
            }
            // The port is released only after both runs have ended.
            Taken.Stop();
        }

        [Fact]
        public void TriggerKeyPlaysItsQueueOnTheDisplayUntilItEndsOrTheScoreboardIsShown()
        {
            using (TestScoreboard Scoreboard = TestScoreboard.Start())
            {
                VideoPlayerOptionVideoQueue Queue = new VideoPlayerOptionVideoQueue();
                Queue.Files.Add(new FileOption("one.mp4"));
                Queue.Files.Add(new FileOption("two.mp4"));
                Queue.TriggerKey.Value = Keys.F7;
                Scoreboard.Options.VideoPlayer.Queues.Add(Queue);
                Scoreboard.Options.VideosEnabled.Value = true;
                Scoreboard.SaveAndApplyOptions();
                frmDisplayScreenLandscape Display = Scoreboard.Screen<frmDisplayScreenLandscape>();
                // The controller plays through the landscape display's own player.
                Assert.Same(Display.mpVideo, Scoreboard.VideoPlayerController.MediaPlayer);
                // Each file plays for 100 ms, so the whole queue ends well within the pump
                // timeout.
                Display.mpVideo.PlayMilliseconds = 100;

                // The key is handled, which returns true, and the first file starts on the video
                // panel.
                Assert.True(UIHelper.ExecuteScoreboardActionForKeyDebounced(Keys.F7, Scoreboard));
                Assert.Equal("one.mp4", Display.mpVideo.URL);
                Assert.Same(Display.pspMainVideo, Display.psMain.CurrentPanel);
                Pump.Until(() => Display.mpVideo.URL == "two.mp4");
                // After the last file, the display goes back to the scoreboard panel by itself.
                Pump.Until(() => Display.psMain.CurrentPanel == Display.pspMainScoreboard);

                UIHelper.ExecuteScoreboardActionForKeyDebounced(Keys.F7, Scoreboard);
                // While a video is shown, showing the scoreboard is offered.
                Assert.True(Scoreboard.CanShowScoreboard.Data);
                // The show-scoreboard key ends the video early and switches the panel back.
                UIHelper.ExecuteScoreboardActionForKeyDebounced(Scoreboard.Options.KeyShowScoreboard.Value, Scoreboard);
                Assert.Same(Display.pspMainScoreboard, Display.psMain.CurrentPanel);
                Assert.False(Scoreboard.CanShowScoreboard.Data);

                // Turning videos off stops the one playing, and the key is refused after that.
                UIHelper.ExecuteScoreboardActionForKeyDebounced(Keys.F7, Scoreboard);
                // Videos are turned off while the queue plays.
                Scoreboard.Options.VideosEnabled.Value = false;
                Scoreboard.SaveAndApplyOptions();
                Assert.Same(Display.pspMainScoreboard, Display.psMain.CurrentPanel);
                UIHelper.ExecuteScoreboardActionForKeyDebounced(Keys.F7, Scoreboard);
                // After videos are off, F7 starts nothing.
                Assert.False(Scoreboard.VideoPlayerController.IsPlaying);
            }
        }

        [Fact]
        public void TheMatchInProgressComesBackAtTheNextStart()
        {
            using (TestScoreboard First = TestScoreboard.Start())
            {
                First.Team1PlayerScoreController.SetValue(5);
                First.PeriodController.SetValue(3);
                First.MatchNumberController.SetValue(21);
                // 75 seconds is shown as "1:15".
                First.PeriodTimeController.SetTime(TimeSpan.FromSeconds(75));
                // The registry key is kept so the second run reads this match back.
                First.Close(true);
                First.Dialogs.Dispose();
                using (TestScoreboard Second = TestScoreboard.Start(First.ProgramName))
                {
                    Assert.Equal(new[] { "5", "3", "21", "1:15" }, new[] { Second.Team1PlayerScoreFormatted.Data, Second.PeriodFormatted.Data,
                        Second.MatchNumberFormatted.Data, Second.PeriodTimeFormatted.Data });
                }
            }
        }

        [Fact]
        public void F1ShowsTheHelpWithItsPurchaseLink()
        {
            using (TestScoreboard Scoreboard = TestScoreboard.Start())
            {
                UIHelper.ExecuteScoreboardActionForKeyDebouncedForm(Keys.F1, Scoreboard, new FormWrapper(Scoreboard.Screen<frmControlScreen>()));
                // Single fails if the help window is missing or opened twice.
                Form Help = Application.OpenForms.Cast<Form>().Single(Window => Window.Text == Scoreboard.ProgramName + " - Help");
                Assert.True(Help.Controls.OfType<LinkLabel>().Single().Visible);
                Help.Close();
            }
        }

        [Fact]
        public void LicensedFeaturesAskBeforeTheyAreUsedAndTheNoticeListsThoseInUse()
        {
            using (TestScoreboard First = TestScoreboard.Start())
            {
                // With no answer queued, the answerer picks "No" where the box offers it, so
                // Videos stays disabled.
                Assert.Equal(RegMain.FeatureStateReturn.Disable, First.RegistrationFeatureEnable(WSS.LicensedFeatureTypeEnum.Videos));
                // "Yes" is used by the next message box, the Data Output prompt.
                First.Dialogs.Answers.Enqueue("Yes");
                Assert.Equal(RegMain.FeatureStateReturn.Enable, First.RegistrationFeatureEnable(WSS.LicensedFeatureTypeEnum.DataOutput));
                Assert.Contains(First.Dialogs.Seen, Text => Text.Contains("Data Output is not registered"));
                First.Options.DataOutput.DataOutputEnabled.Value = true;
                First.Options.VideosEnabled.Value = true;
                // Both licensed features are saved as on, so the second run starts with both in
                // use.
                First.SaveAndApplyOptions();
                First.Close(true);
                First.Dialogs.Dispose();
                using (TestScoreboard Second = TestScoreboard.Start(First.ProgramName))
                {
                    // The notice at the next start lists each feature in use together with how to
                    // turn it off.
                    Assert.Contains(Second.Dialogs.Seen, Text => Text.Contains("Videos (turning it off: Turn videos off)") && Text.Contains("Data Output (turning it off: "));
                }
            }
        }
    }
}
