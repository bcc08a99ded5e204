using GALRARIX.OptionsModular;

namespace GALRARIX.HttpRemote2
{
    /// <summary>The web remote's settings: whether it runs, and where it listens.</summary>
    public class HttpRemoteServerOption : BaseOptionObject
    {
        public BooleanOption Running;
        public IntegerOption Port;

        /// <summary>The address to listen at; empty: every address of this machine.</summary>
        public StringOption Address;

        public HttpRemoteServerOption()
        {
            Running = new BooleanOption(false);
            Port = new IntegerOption(8080);
            Address = new StringOption("");
        }
    }
}
