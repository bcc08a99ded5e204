using GALRARIX.OptionsModular;

namespace GALRARIX.DataOutput
{
    /// <summary>How the data output writes the scoreboard's values.</summary>
    public enum DataOutputFormatEnum
    {
        /// <summary>The file is rewritten on every change with one "Name=Value" line per value.</summary>
        NameValueLines,
        /// <summary>Each change sends a Sportzcast wrestling packet to the device.</summary>
        Sportzcast
    }

    public class DataOutputFormatOption : BaseOptionValue<DataOutputFormatEnum>
    {
        public DataOutputFormatOption(DataOutputFormatEnum DefaultValue) : base(DefaultValue)
        {
        }
    }

    /// <summary>
    /// The settings of a DataOutput: whether it sends, in which format, and the file it writes to
    /// (for Sportzcast, where the device receives the packets). Nothing is sent without a file.
    /// </summary>
    public class DataOutputOptions : BaseOptionObject
    {
        public BooleanOption DataOutputEnabled;
        public DataOutputFormatOption Format;
        public StringOption FilePath;

        public DataOutputOptions()
        {
            DataOutputEnabled = new BooleanOption(false);
            Format = new DataOutputFormatOption(DataOutputFormatEnum.NameValueLines);
            FilePath = new StringOption("");
        }
    }
}
