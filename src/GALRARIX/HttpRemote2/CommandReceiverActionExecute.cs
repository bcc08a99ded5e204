using System;
using System.Net;
using GALRARIX.ScoreboardComponentsGeneric;

namespace GALRARIX.HttpRemote2
{
    /// <summary>
    /// Runs an action on "execute"; refused (409) while its CanExecute value is false.
    /// </summary>
    public class CommandReceiverActionExecute : CommandReceiver
    {
        private Action m_oAction;
        private ISourceGeneric<bool> m_oCanExecute;

        /// <param name="CanExecute">Whether the action can run now; null: always.</param>
        public CommandReceiverActionExecute(HttpRemoteServer Server, string ItemName, Action TheAction, ISourceGeneric<bool> CanExecute = null) : base(Server, ItemName)
        {
            m_oAction = TheAction;
            m_oCanExecute = CanExecute;
        }

        internal override HttpStatusCode ExecuteCommand(string Verb, string Value, out object Reply)
        {
            Reply = null;
            if (Verb != "execute") return HttpStatusCode.NotFound;
            if (m_oCanExecute != null && !m_oCanExecute.Data) return HttpStatusCode.Conflict;
            m_oAction();
            return HttpStatusCode.OK;
        }
    }
}
