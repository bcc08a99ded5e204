using System.Net;
using GALRARIX.Common;

namespace GALRARIX.HttpRemote2
{
    /// <summary>
    /// The video queues from the web remote: "play" with a queue's index, "stop" and "next".
    /// A play refused by the player (videos off, no files) answers 409.
    /// </summary>
    public class CommandReceiverVideoPlayer : CommandReceiver
    {
        private VideoPlayer.ExternalController m_oController;

        public CommandReceiverVideoPlayer(HttpRemoteServer Server, string ItemName, VideoPlayer.ExternalController Controller) : base(Server, ItemName)
        {
            m_oController = Controller;
        }

        internal override HttpStatusCode ExecuteCommand(string Verb, string Value, out object Reply)
        {
            Reply = null;
            switch (Verb)
            {
                case "play":
                    int Index;
                    if (!int.TryParse(Value, out Index)) return HttpStatusCode.BadRequest;
                    return m_oController.PlayQueue(Index) ? HttpStatusCode.OK : HttpStatusCode.Conflict;
                case "stop":
                    m_oController.StopPlayback();
                    return HttpStatusCode.OK;
                case "next":
                    m_oController.PlayNext();
                    return HttpStatusCode.OK;
            }
            return HttpStatusCode.NotFound;
        }
    }
}
