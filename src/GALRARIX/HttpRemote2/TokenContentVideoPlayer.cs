using System.Text;
using System.Web;
using GALRARIX.Common;

namespace GALRARIX.HttpRemote2
{
    /// <summary>
    /// Fills the page's "video-queues" token with a play button for each queue of the video
    /// options, then stop and next buttons, for the item "videos".
    /// </summary>
    public class TokenContentVideoPlayer : ITokenContent
    {
        public VideoPlayerOptions VideoPlayerOptions { get; set; }

        public bool GetTokenContent(string Token, out string Content)
        {
            Content = null;
            if (Token != "video-queues" || VideoPlayerOptions == null) return false;
            StringBuilder Buttons = new StringBuilder();
            for (int i = 0; i < VideoPlayerOptions.Queues.Count; i++)
                Buttons.AppendFormat("<button onclick=\"send('videos','play',{0})\">{1}</button> ", i, HttpUtility.HtmlEncode(VideoPlayerOptions.Queues[i].Name.Value));
            if (VideoPlayerOptions.Queues.Count > 0)
                Buttons.Append("<button onclick=\"send('videos','stop')\">Stop video</button> <button onclick=\"send('videos','next')\">Next video</button>");
            Content = Buttons.ToString();
            return true;
        }
    }
}
