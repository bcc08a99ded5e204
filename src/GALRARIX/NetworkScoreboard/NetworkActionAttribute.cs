using System;

namespace GALRARIX.NetworkScoreboard
{
    /// <summary>Marks a scoreboard method as an action that NetworkActionSender may send to the other scoreboards.</summary>
    [AttributeUsage(AttributeTargets.Method)]
    public class NetworkActionAttribute : Attribute
    {
    }
}
