namespace GALRARIX.HttpRemote2
{
    /// <summary>
    /// A token source that asks its TokenContentRequested handlers; a token is known when a handler
    /// sets Content.
    /// </summary>
    public class ContentTokenHandler : ITokenContent
    {
        public delegate void TokenContentRequestedEventHandler(string Token, ref string Content);

        public event TokenContentRequestedEventHandler TokenContentRequested;

        public bool GetTokenContent(string Token, out string Content)
        {
            Content = null;
            TokenContentRequested?.Invoke(Token, ref Content);
            return Content != null;
        }
    }
}
