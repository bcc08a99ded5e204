/*
 * Starts, stops or sets the clock behind its controller from web remote commands. For set, the
 * value is parsed into seconds and passed on as a TimeSpan; any other verb answers 404.
 */
using System;
using System.Globalization;
using System.Net;
using GALRARIX.TimeComponents;

namespace GALRARIX.HttpRemote2
{
    /// <summary>
    /// Drives a clock: "start", "stop", and "set" with a time "[[h:]m:]s[.fraction]" ("2:00",
    /// "90", "0:05.5").
    /// </summary>
    public class CommandReceiverTime : CommandReceiver
    {
        private Clock.ExternalController m_oController;

        public CommandReceiverTime(HttpRemoteServer Server, string ItemName, Clock.ExternalController Controller) : base(Server, ItemName)
        {
            m_oController = Controller;
        }

        internal override HttpStatusCode ExecuteCommand(string Verb, string Value, out object Reply)
        {
            Reply = null;
            switch (Verb)
            {
                case "start":
                    m_oController.StartRunning();
                    break;
                case "stop":
                    m_oController.StopRunning();
                    break;
                case "set":
                    double Seconds = 0, Part;
                    // Each colon-separated part multiplies the running total by 60 before adding
                    // itself: "1:30.5" gives 1, then 1*60+30.5 = 90.5 seconds.
                    foreach (string Text in Value.Split(':'))
                    {
                        // No sign is allowed, so a negative part, an empty value or an empty part
                        // such as the middle of "1::2" answers 400.
                        if (!double.TryParse(Text, NumberStyles.AllowDecimalPoint, CultureInfo.InvariantCulture, out Part)) return HttpStatusCode.BadRequest;
                        Seconds = Seconds * 60 + Part;
                    }
                    m_oController.SetTime(TimeSpan.FromSeconds(Seconds));
                    break;
                default:
                    return HttpStatusCode.NotFound;
            }
            return HttpStatusCode.OK;
        }
    }
}
