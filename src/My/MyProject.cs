using Microsoft.VisualBasic.Devices;

namespace Wrestling_Scoreboard_Standard.My
{
    /// <summary>
    /// The program's My.Computer, as Visual Basic's My gives it: the registry and the file system.
    /// </summary>
    internal static class MyProject
    {
        private static readonly ServerComputer m_oComputer = new ServerComputer();

        internal static ServerComputer Computer
        {
            get
            {
                return m_oComputer;
            }
        }
    }
}
