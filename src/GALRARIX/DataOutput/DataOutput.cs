using System;
using System.Collections.Generic;
using System.IO;
using System.Text;
using GALRARIX.Scoreboard;
using GALRARIX.Sportzcast;

namespace GALRARIX.DataOutput
{
    /// <summary>
    /// Sends the named data-output items of a scoreboard whenever one of them changes, and when
    /// its options are set, while the options enable it. The items are those in the container
    /// when the output is built, so it is built after them. In the name=value format the file is
    /// rewritten with every item; in the Sportzcast format SportzcastDataNeeded asks for the packet,
    /// which is sent to the device (nothing is sent when the handler gives none).
    /// </summary>
    public class DataOutput
    {
        public delegate void SportzcastDataNeededEventHandler(DataOutput sender, SportzcastDataNeededInfo EventInfo);

        public event SportzcastDataNeededEventHandler SportzcastDataNeeded;

        private List<IScoreboardDataOutputItem> m_oItems = new List<IScoreboardDataOutputItem>();
        private DataOutputOptions m_oOptions;

        public DataOutput(ScoreboardItemContainer Items)
        {
            foreach (IScoreboardItem TheItem in Items)
            {
                IScoreboardDataOutputItem Item = TheItem as IScoreboardDataOutputItem;
                if (Item == null || Item.Name == null)
                    continue;
                m_oItems.Add(Item);
                Item.StateChanged += Item_StateChanged;
            }
        }

        /// <summary>Setting the options sends the current values (when they enable it).</summary>
        public DataOutputOptions Options
        {
            get
            {
                return m_oOptions;
            }
            set
            {
                m_oOptions = value;
                Send();
            }
        }

        private void Item_StateChanged(IScoreboardDataOutputItem sender)
        {
            Send();
        }

        private void Send()
        {
            if (m_oOptions == null || !m_oOptions.DataOutputEnabled.Value || m_oOptions.FilePath.Value == "")
                return;
            try
            {
                if (m_oOptions.Format.Value == DataOutputFormatEnum.Sportzcast)
                {
                    SportzcastDataNeededInfo Info = new SportzcastDataNeededInfo();
                    SportzcastDataNeeded?.Invoke(this, Info);
                    if (Info.Data != null)
                        SportzcastDevice.Send(m_oOptions.FilePath.Value, Info.Data.Packet);
                    return;
                }
                StringBuilder Text = new StringBuilder();
                foreach (IScoreboardDataOutputItem Item in m_oItems)
                    Text.Append(Item.Name).Append('=').Append(Item.Data).AppendLine();
                File.WriteAllText(m_oOptions.FilePath.Value, Text.ToString());
            }
            catch (Exception ex) when (ex is IOException || ex is UnauthorizedAccessException || ex is ArgumentException)
            {
                // A file that cannot be written skips this send; the next change tries again, so
                // the scoreboard keeps running while the path is wrong.
            }
        }

        /// <summary>The packet the SportzcastDataNeeded handler builds for this send.</summary>
        public class SportzcastDataNeededInfo
        {
            public SportzcastScoreboardDataWrestling Data { get; set; }
        }
    }
}
