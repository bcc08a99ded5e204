using System.Net;

namespace GALRARIX.HttpRemote2
{
    /// <summary>
    /// Receives the web remote's commands for one item, "/command/[item]/[verb]". It registers
    /// itself with the server under its item name.
    /// </summary>
    public abstract class CommandReceiver
    {
        protected CommandReceiver(HttpRemoteServer Server, string ItemName)
        {
            Server.AddCommandReceiver(ItemName, this);
        }

        /// <summary>
        /// Runs Verb with Value (the request body, trimmed; "" when none). Returns OK when done,
        /// with Reply an object sent back as JSON (null: no content); NotFound for an unknown verb,
        /// BadRequest for a bad value, Conflict when the item cannot do it now.
        /// </summary>
        internal abstract HttpStatusCode ExecuteCommand(string Verb, string Value, out object Reply);
    }
}
