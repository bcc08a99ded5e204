// Stand-in for sending [NetworkAction] calls to other scoreboards: in Standalone nothing is sent, so each action runs locally.
namespace GALRARIX.NetworkScoreboard
{
    public class NetworkActionSender
    {
        public NetworkActionSender(BaseNetworkScoreboard TheScoreboard)
        {
        }

        /// <summary>True when the calling action was sent on instead of running here: never, in Standalone.</summary>
        public bool SendActionForCaller(params object[] Arguments)
        {
            return false;
        }
    }
}
