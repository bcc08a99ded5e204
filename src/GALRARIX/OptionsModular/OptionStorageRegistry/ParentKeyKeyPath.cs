/*
 * Maps an option structure onto a registry key, recursing through groups and lists with
 * OptionStructure.GetMembers and turning each single value into invariant-culture text.
 * SaveOptions and LoadOptions open the root key and hand it to SaveStructure or LoadStructure.
 * Those call SaveMember or LoadMember for each named member or list index, which either convert a
 * value or open a subkey and recurse. Loading assigns values through ValueObject, so groups and
 * their option objects stay the same instances, while lists are emptied and refilled with items
 * from CreateItem. ParentKeyKeyPathOptions binds one structure to a location.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using Microsoft.Win32;

namespace GALRARIX.OptionsModular.OptionStorageRegistry
{
    /// <summary>
    /// Saves and loads an option structure under a registry key given as a parent key and a path
    /// below it. A single option is a string value named after its member; a group or a list is a
    /// subkey, whose list items are named 0, 1, 2 and so on. A value missing from the registry (or
    /// not readable as its type) leaves the option as it is, so it keeps its default.
    /// </summary>
    public class ParentKeyKeyPath
    {
        /// <summary>
        /// The parent key is used as given and not disposed here; each save or load opens its own
        /// subkey and disposes it.
        /// </summary>
        private readonly RegistryKey m_oParentKey;
        private readonly string m_sKeyPath;

        public ParentKeyKeyPath(RegistryKey ParentKey, string KeyPath)
        {
            m_oParentKey = ParentKey;
            m_sKeyPath = KeyPath;
        }

        public RegistryKey ParentKey
        {
            get
            {
                return m_oParentKey;
            }
        }

        public string KeyPath
        {
            get
            {
                return m_sKeyPath;
            }
        }

        public void SaveOptions(IBaseOptionStructure Options)
        {
            // CreateSubKey opens the key writable, creating the path if needed.
            using (RegistryKey TheKey = m_oParentKey.CreateSubKey(m_sKeyPath))
            {
                SaveStructure(TheKey, Options);
            }
        }

        /// <summary>Does nothing when the key does not exist yet.</summary>
        public void LoadOptions(IBaseOptionStructure Options)
        {
            // OpenSubKey opens read-only and gives null when the path is missing.
            using (RegistryKey TheKey = m_oParentKey.OpenSubKey(m_sKeyPath))
            {
                if (TheKey != null)
                    LoadStructure(TheKey, Options);
            }
        }

        private static void SaveStructure(RegistryKey TheKey, object Structure)
        {
            // Anything that is neither a group nor a list writes nothing.
            if (Structure is BaseOptionObject)
            {
                foreach (KeyValuePair<string, object> Member in OptionStructure.GetMembers((BaseOptionObject)Structure))
                    SaveMember(TheKey, Member.Key, Member.Value);
            }
            else if (Structure is IBaseOptionList)
            {
                IBaseOptionList TheList = (IBaseOptionList)Structure;
                // Items are named by invariant index text 0, 1, 2, the names LoadStructure reads
                // back.
                for (int i = 0; i < TheList.Count; i++)
                    SaveMember(TheKey, i.ToString(CultureInfo.InvariantCulture), TheList[i]);
            }
        }

        private static void SaveMember(RegistryKey TheKey, string Name, object Member)
        {
            IBaseOptionValue TheValue = Member as IBaseOptionValue;
            if (TheValue != null)
            {
                // Each single value is stored as a registry string value, whatever its type; see
                // ValueToText.
                TheKey.SetValue(Name, ValueToText(TheValue.ValueObject));
                return;
            }
            // A list is written afresh, so no item of a longer earlier list is left behind.
            if (Member is IBaseOptionList)
                TheKey.DeleteSubKeyTree(Name, false);
            // A group is written into its existing subkey, so values under it that no member
            // writes remain.
            using (RegistryKey SubKey = TheKey.CreateSubKey(Name))
            {
                SaveStructure(SubKey, Member);
            }
        }

        private static void LoadStructure(RegistryKey TheKey, object Structure)
        {
            if (Structure is BaseOptionObject)
            {
                foreach (KeyValuePair<string, object> Member in OptionStructure.GetMembers((BaseOptionObject)Structure))
                    LoadMember(TheKey, Member.Key, Member.Value);
            }
            else if (Structure is IBaseOptionList)
            {
                // The stored list replaces the list's items; the items run from 0 to the first
                // missing index.
                IBaseOptionList TheList = (IBaseOptionList)Structure;
                TheList.Clear();
                for (int i = 0; ; i++)
                {
                    // Each candidate item is made with CreateItem (the item type's parameterless
                    // constructor) and added only when index i is stored. With items saved at 0, 1
                    // and 3, two items load and index 3 is never reached.
                    object Item = TheList.CreateItem();
                    if (!LoadMember(TheKey, i.ToString(CultureInfo.InvariantCulture), Item))
                        break;
                    TheList.Add(Item);
                }
            }
        }

        /// <summary>False when nothing is stored under Name.</summary>
        private static bool LoadMember(RegistryKey TheKey, string Name, object Member)
        {
            IBaseOptionValue TheValue = Member as IBaseOptionValue;
            if (TheValue != null)
            {
                // A missing value, or one that is not a registry string, counts as not stored.
                string Text = TheKey.GetValue(Name) as string;
                if (Text == null)
                    return false;
                object Value;
                // Text that doesn't parse leaves the option at its current value but still returns
                // true, so a list item is kept with the value it was created with.
                if (TryTextToValue(Text, TheValue.ValueType, out Value))
                    TheValue.ValueObject = Value;
                return true;
            }
            using (RegistryKey SubKey = TheKey.OpenSubKey(Name))
            {
                // A group member whose subkey is missing keeps its values; the group caller
                // ignores the false result.
                if (SubKey == null)
                    return false;
                LoadStructure(SubKey, Member);
                return true;
            }
        }

        private static string ValueToText(object Value)
        {
            // Null becomes an empty string, which reads back as empty text for a string option.
            if (Value == null)
                return "";
            if (Value is Color)
            {
                Color TheColor = (Color)Value;
                // Named colors are saved by name and others as their signed ARGB integer, which is
                // why the loader tries the integer first.
                return TheColor.IsNamedColor ? TheColor.Name : TheColor.ToArgb().ToString(CultureInfo.InvariantCulture);
            }
            if (Value is Font)
            {
                Font TheFont = (Font)Value;
                // A bold 9.75-point Arial is saved as "Arial;9.75;1;3", with style and unit as
                // their enum numbers. The invariant culture keeps the decimal point a dot.
                return string.Format(CultureInfo.InvariantCulture, "{0};{1};{2};{3}",
                    TheFont.FontFamily.Name, TheFont.Size, (int)TheFont.Style, (int)TheFont.Unit);
            }
            // Numbers, TimeSpans and enums format with the invariant culture. A flags enum such as
            // Keys gives a comma-separated name list, which Enum.Parse reads back.
            if (Value is IFormattable)
                return ((IFormattable)Value).ToString(null, CultureInfo.InvariantCulture);
            // Other types, such as bool, use ToString, which Convert.ChangeType reads back.
            return Value.ToString();
        }

        private static bool TryTextToValue(string Text, Type ValueType, out object Value)
        {
            Value = null;
            try
            {
                if (ValueType == typeof(string))
                    Value = Text;
                else if (ValueType == typeof(Color))
                {
                    int Argb;
                    Value = int.TryParse(Text, NumberStyles.Integer, CultureInfo.InvariantCulture, out Argb) ?
                        Color.FromArgb(Argb) : Color.FromName(Text);
                }
                else if (ValueType == typeof(Font))
                {
                    string[] Parts = Text.Split(';');
                    // Font text with fewer than four parts throws IndexOutOfRangeException, and a
                    // bad number throws FormatException; both are caught below as unreadable.
                    Value = new Font(Parts[0], float.Parse(Parts[1], CultureInfo.InvariantCulture),
                        (FontStyle)int.Parse(Parts[2], CultureInfo.InvariantCulture),
                        (GraphicsUnit)int.Parse(Parts[3], CultureInfo.InvariantCulture));
                }
                else if (ValueType.IsEnum)
                    Value = Enum.Parse(ValueType, Text);
                else if (ValueType == typeof(TimeSpan))
                    Value = TimeSpan.Parse(Text, CultureInfo.InvariantCulture);
                else
                    Value = Convert.ChangeType(Text, ValueType, CultureInfo.InvariantCulture);
                return true;
            }
            catch (Exception ex) when (ex is FormatException || ex is ArgumentException ||
                ex is OverflowException || ex is IndexOutOfRangeException)
            {
                // Only these parse failures count as unreadable; other exceptions leave the
                // method.
                return false;
            }
        }
    }

    /// <summary>
    /// The registry storage of one option structure, fixed at construction, as the program keeps
    /// its options and interactive options.
    /// </summary>
    public class ParentKeyKeyPathOptions : ParentKeyKeyPath
    {
        /// <summary>
        /// Save and Load always use the structure given at construction.
        /// </summary>
        private readonly IBaseOptionStructure m_oOptions;

        public ParentKeyKeyPathOptions(RegistryKey ParentKey, string KeyPath, IBaseOptionStructure Options)
            : base(ParentKey, KeyPath)
        {
            m_oOptions = Options;
        }

        public IBaseOptionStructure Options
        {
            get
            {
                return m_oOptions;
            }
        }

        public void Save()
        {
            SaveOptions(m_oOptions);
        }

        public void Load()
        {
            LoadOptions(m_oOptions);
        }
    }
}
