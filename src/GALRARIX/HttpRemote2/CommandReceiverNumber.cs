using System.Globalization;
using System.Net;
using GALRARIX.NumberComponents;

namespace GALRARIX.HttpRemote2
{
    /// <summary>
    /// Drives a number: "up" and "down" by the value (1 when none), "set" to the value (none
    /// clears it). The reply is CommandResponse, when the controller's handlers set it during the
    /// change.
    /// </summary>
    public class CommandReceiverNumber : CommandReceiver
    {
        private INumberController m_oController;
        private object m_oCommandResponse;

        public CommandReceiverNumber(HttpRemoteServer Server, string ItemName, INumberController Controller) : base(Server, ItemName)
        {
            m_oController = Controller;
        }

        /// <summary>The reply to the command being run, sent as JSON.</summary>
        public object CommandResponse
        {
            set { m_oCommandResponse = value; }
        }

        internal override HttpStatusCode ExecuteCommand(string Verb, string Value, out object Reply)
        {
            Reply = null;
            long Number = 1;
            if (Value != "" && !long.TryParse(Value, NumberStyles.AllowLeadingSign, CultureInfo.InvariantCulture, out Number)) return HttpStatusCode.BadRequest;
            m_oCommandResponse = null;
            switch (Verb)
            {
                case "up":
                    m_oController.ChangeValue(Number);
                    break;
                case "down":
                    m_oController.ChangeValue(-Number);
                    break;
                case "set":
                    if (Value == "") m_oController.ClearValue();
                    else m_oController.SetValue(Number);
                    break;
                default:
                    return HttpStatusCode.NotFound;
            }
            Reply = m_oCommandResponse;
            m_oCommandResponse = null;
            return HttpStatusCode.OK;
        }
    }
}
