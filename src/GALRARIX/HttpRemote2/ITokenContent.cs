namespace GALRARIX.HttpRemote2
{
    /// <summary>A source of the text that replaces a {{token}} in the web remote's page.</summary>
    public interface ITokenContent
    {
        /// <summary>False when the source does not know the token.</summary>
        bool GetTokenContent(string Token, out string Content);
    }
}
