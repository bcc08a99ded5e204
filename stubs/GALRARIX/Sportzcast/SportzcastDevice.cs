// Stand-in for the Sportzcast device: it appends each packet it receives as one line to the file the data output options name, where it can be read back.
using System;
using System.IO;

namespace GALRARIX.Sportzcast
{
    internal static class SportzcastDevice
    {
        public static void Send(string Target, string Packet)
        {
            File.AppendAllText(Target, Packet + Environment.NewLine);
        }
    }
}
