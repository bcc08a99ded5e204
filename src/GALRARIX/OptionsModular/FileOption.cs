using System.Collections.Generic;

namespace GALRARIX.OptionsModular
{
    /// <summary>
    /// An option holding a file path; empty means no file. The picture and sound options are
    /// file options.
    /// </summary>
    public class FileOption : BaseOptionValue<string>
    {
        /// <summary>An empty path, as list items start.</summary>
        public FileOption() : this("")
        {
        }

        public FileOption(string DefaultValue) : base(DefaultValue)
        {
        }

        /// <summary>
        /// Every file option reachable in the structure, nested groups and lists included, so a
        /// caller can tell which files the options still use. Empty paths are included.
        /// </summary>
        public static List<FileOption> GetFilesFromOptionsStructure(IBaseOptionStructure Options)
        {
            List<FileOption> Result = new List<FileOption>();
            foreach (object Node in OptionStructure.GetAllNodes(Options))
            {
                FileOption TheFile = Node as FileOption;
                if (TheFile != null)
                    Result.Add(TheFile);
            }
            return Result;
        }
    }
}
