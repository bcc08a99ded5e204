/*
 * Runs the HTTP remote server on a free loopback port and checks page tokens, command receivers
 * for numbers, clocks and actions, custom request handlers and the running checkbox. The
 * constructor finds a free port, sets the options to running and lets the manager start the
 * server; Dispose stops it after each test. Requests go through Send, which makes the HTTP call on
 * a worker thread while the test thread pumps messages. Each reply is compared as the status code,
 * a space and the body.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Threading;
using System.Threading.Tasks;
using System.Windows.Forms;
using GALRARIX.HttpConnection;
using GALRARIX.HttpRemote2;
using GALRARIX.NumberComponents;
using GALRARIX.ScoreboardComponentsGeneric;
using GALRARIX.TimeComponents;
using Xunit;

namespace GALRARIX.Tests.WebRemote
{
    public class WebRemoteTests : IDisposable
    {
        /// <summary>
        /// The page template has three tokens, filled from the token sources a test adds.
        /// </summary>
        private HttpRemoteServer m_oServer = new HttpRemoteServer("{{a}}|{{b}}|{{c}}");
        private HttpRemoteServerOption m_oOptions = new HttpRemoteServerOption();
        /// <summary>
        /// Counts the manager's SaveOptions calls.
        /// </summary>
        private int m_iSaved;

        /// <summary>
        /// Passed as a command response; the expected replies show it sent as JSON with its field
        /// name.
        /// </summary>
        private class Reply
        {
            public bool NumberChanged;
        }

        public WebRemoteTests()
        {
            // Binding port 0 lets the system choose a free port, whose number is kept and the
            // listener released for the server.
            TcpListener Free = new TcpListener(IPAddress.Loopback, 0);
            Free.Start();
            m_oOptions.Port.Value = ((IPEndPoint)Free.LocalEndpoint).Port;
            Free.Stop();
            m_oOptions.Address.Value = "127.0.0.1";
            m_oOptions.Running.Value = true;
            HttpRemoteServerManager Manager = new HttpRemoteServerManager(m_oServer, m_oOptions);
            Manager.SaveOptions += s => m_iSaved++;
            // With Running true this starts the server on the chosen address and port.
            Manager.MakeServerUseOptions();
        }

        public void Dispose()
        {
            m_oServer.Stop();
        }

        /// <summary>Sends from another thread while this one pumps messages; "status body".</summary>
        private string Send(string Path, string Body = null)
        {
            Task<string> Request = Task.Run(() =>
            {
                HttpWebRequest r = (HttpWebRequest)WebRequest.Create("http://127.0.0.1:" + m_oOptions.Port.Value + Path);
                // Without a proxy the request goes straight to the loopback address.
                r.Proxy = null;
                if (Body != null)
                {
                    r.Method = "POST";
                    using (StreamWriter w = new StreamWriter(r.GetRequestStream())) w.Write(Body);
                }
                HttpWebResponse Response;
                try
                {
                    Response = (HttpWebResponse)r.GetResponse();
                }
                catch (WebException ex) when (ex.Response != null)
                {
                    // Error statuses such as 404 arrive as a WebException carrying the response,
                    // which is read so its status and body are still returned.
                    Response = (HttpWebResponse)ex.Response;
                }
                using (Response)
                using (StreamReader Reader = new StreamReader(Response.GetResponseStream()))
                    return (int)Response.StatusCode + " " + Reader.ReadToEnd();
            });
            // Pumps messages every 5 ms for up to 10 s; the request handlers are expected to run
            // on this thread, as the thread check in the handler test shows, so they need this
            // loop.
            for (DateTime Limit = DateTime.Now.AddSeconds(10); !Request.IsCompleted && DateTime.Now < Limit; Thread.Sleep(5)) Application.DoEvents();
            // An unfinished request yields timeout, which fails the caller's comparison.
            return Request.IsCompleted ? Request.Result : "timeout";
        }

        [Fact]
        public void PageGetsTokensFromTheFirstSourceThatKnowsThem()
        {
            ContentTokenHandler First = new ContentTokenHandler(), Second = new ContentTokenHandler();
            First.TokenContentRequested += (string Token, ref string Content) => { if (Token == "a") Content = "1"; };
            // First answers only a, and Second answers all but c.
            Second.TokenContentRequested += (string Token, ref string Content) => { if (Token != "c") Content = "2"; };
            m_oServer.AddTokenContent(First);
            m_oServer.AddTokenContent(Second);
            // 1|2| shows each token takes the first source's answer: a from First, b falling to
            // Second, and c, answered by none, empty.
            Assert.Equal("200 1|2|", Send("/"));
            Assert.True(m_oServer.IsRunning);
            // One SaveOptions call is expected, from the start in the constructor.
            Assert.Equal(1, m_iSaved);
        }

        [Fact]
        public void NumberCommandsChangeTheNumberAndReplyWithTheResponse()
        {
            NumberContainer Number = new NumberContainer(0, 99, 5);
            CommandReceiverNumber Receiver = null;
            NumberContainer.ExternalController Controller = Number.GetExternalController();
            // Each value change sets the receiver's response, so a request that changes the number
            // replies 200 with it as JSON; Receiver is captured here and set on the next line.
            Controller.ValueChanged += (s, e) => Receiver.CommandResponse = new Reply { NumberChanged = true };
            Receiver = new CommandReceiverNumber(m_oServer, "score", Controller);
            // up with body 2 gives 5 + 2 = 7; down with an empty body lowers it by one to 6, so
            // set 6 changes nothing and replies 204 with no body.
            Assert.Equal("200 {\"NumberChanged\":true}", Send("/command/score/up", "2"));
            Assert.Equal(7, Number.Value);
            Assert.Equal("200 {\"NumberChanged\":true}", Send("/command/score/down", ""));
            Assert.Equal("204 ", Send("/command/score/set", "6"));  // no change: no response
            Assert.Equal(6, Number.Value);
            // A body that is not a number gives 400, and set with an empty body empties the
            // number.
            Assert.Equal("400 ", Send("/command/score/set", "x"));
            Assert.Equal("200 {\"NumberChanged\":true}", Send("/command/score/set", ""));
            Assert.True(Number.IsEmpty);
        }

        [Fact]
        public void TimeCommandsSetStartAndStopTheClock()
        {
            Clock TheClock = new Clock();
            new CommandReceiverTime(m_oServer, "period-time", TheClock.GetExternalController());
            // 1:30.5 is read as 1 minute and 30.5 seconds, 90.5 s, and set replies 204; 1:x gives
            // 400.
            Assert.Equal("204 ", Send("/command/period-time/set", "1:30.5"));
            Assert.Equal(TimeSpan.FromSeconds(90.5), TheClock.CurrentTime);
            Assert.Equal("400 ", Send("/command/period-time/set", "1:x"));
            Send("/command/period-time/start", "");
            Assert.True(TheClock.Running);
            Send("/command/period-time/stop", "");
            Assert.False(TheClock.Running);
        }

        [Fact]
        public void ActionRunsOnlyWhileItCan()
        {
            int Runs = 0;
            // The action may run only while this bool is true; it starts false, so execute replies
            // 409 and Runs stays 0.
            DependentSingleValueGeneric<bool> Can = new DependentSingleValueGeneric<bool>(false);
            new CommandReceiverActionExecute(m_oServer, "new-match", () => Runs++, Can.AsReadOnly());
            Assert.Equal("409 ", Send("/command/new-match/execute", ""));
            Assert.Equal(0, Runs);
            Can.Value = true;
            Assert.Equal("204 ", Send("/command/new-match/execute", ""));
            Assert.Equal(1, Runs);
        }

        [Fact]
        public void RequestReceivedSeesOtherRequestsAndUnknownOnesGet404()
        {
            int Runs = 0;
            new CommandReceiverActionExecute(m_oServer, "buzzer", () => Runs++);
            List<string> Seen = new List<string>();
            List<int> Threads = new List<int>();
            // Every request reaches this handler; it handles only /mine, echoing the body as JSON,
            // and all others fall through.
            m_oServer.RequestReceived += (HttpServerContext Context, ref bool Handled) =>
            {
                Threads.Add(Thread.CurrentThread.ManagedThreadId);
                Seen.Add(Context.Request.Url.AbsolutePath);
                if (Context.Request.Url.AbsolutePath != "/mine") return;
                Handled = true;
                Context.Response.Headers["content-type"] = "application/json";
                Context.Response.Body = Context.Request.Body;
                Context.Response.Send();
            };
            Assert.Equal("200 {\"x\":1}", Send("/mine", "{\"x\":1}"));
            // Unhandled paths, unknown command verbs and unknown receivers all get 404.
            Assert.Equal("404 ", Send("/other"));
            Assert.Equal("404 ", Send("/command/buzzer/other", ""));
            Assert.Equal("404 ", Send("/command/none/execute", ""));
            // Not processing messages: commands are refused, but handlers still answer.
            m_oServer.ProcessMessages = false;
            // A known command then gets 503 and its action does not run, while the handler still
            // answers /mine.
            Assert.Equal("503 ", Send("/command/buzzer/execute", ""));
            Assert.Equal("200 {}", Send("/mine", "{}"));
            Assert.Equal(0, Runs);
            // Every handler call is expected on the test thread, the one pumping messages in Send.
            Assert.All(Threads, t => Assert.Equal(Thread.CurrentThread.ManagedThreadId, t));
            // The handler is asked about every request in order, the refused command included.
            Assert.Equal(new[] { "/mine", "/other", "/command/buzzer/other", "/command/none/execute", "/command/buzzer/execute", "/mine" }, Seen.ToArray());
        }
    
        [Fact]
        public void SelectStartsAndStopsTheServerUnlessRefusedOrUnable()
        {
            // The server started by the constructor is stopped and Running cleared, so the
            // checkbox starts from off.
            m_oServer.Stop();
            m_oOptions.Running.Value = false;
            HttpRemoteServerSelect Select = new HttpRemoteServerSelect();
            HttpRemoteServerSelectManager SelectManager = new HttpRemoteServerSelectManager(Select, new HttpRemoteServerManager(m_oServer, m_oOptions));
            bool Refuse = true;
            List<bool> Asked = new List<bool>();
            // Each checkbox change asks this handler with the new state, and Cancel refuses it.
            SelectManager.RunningChanging += (HttpRemoteServerSelectManager s, bool NewRunning, ref bool Cancel) => { Asked.Add(NewRunning); Cancel = Refuse; };
            Select.m_oRunning.Checked = true;
            // A refused start leaves the box, the server and the option all off.
            Assert.False(Select.m_oRunning.Checked || m_oServer.IsRunning || m_oOptions.Running.Value);
            Refuse = false;
            Select.m_oRunning.Checked = true;
            Assert.True(Select.m_oRunning.Checked && m_oServer.IsRunning && m_oOptions.Running.Value);
            Select.m_oRunning.Checked = false;
            Assert.False(m_oServer.IsRunning || m_oOptions.Running.Value);
            // A port in use: the box goes back off.
            TcpListener Busy = new TcpListener(IPAddress.Loopback, m_oOptions.Port.Value);
            Busy.Start();
            Select.m_oRunning.Checked = true;
            Busy.Stop();
            Assert.False(Select.m_oRunning.Checked || m_oServer.IsRunning || m_oOptions.Running.Value);
            Assert.Equal(new[] { true, true, false, true }, Asked.ToArray());
            Select.LocalEndPoint = new IPEndPoint(IPAddress.Parse("192.0.2.7"), 0);
            // The shown URL is expected to use the option's port, not the end point's port 0, in a
            // read-only text box.
            Assert.Contains(Select.Controls.OfType<TextBox>(), t => t.ReadOnly && t.Text == "http://192.0.2.7:" + m_oOptions.Port.Value + "/");
        }
    }
}
