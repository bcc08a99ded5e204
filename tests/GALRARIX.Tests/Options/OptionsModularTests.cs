/*
 * Checks the modular option objects against a per-test registry key under HKCU. The checks cover a
 * save and load round trip for each option type, defaults kept when a value is missing or
 * unreadable, and lists shrinking without stale entries. They also cover Copy keeping the target's
 * existing instances, reset-to-default events, key groups and the collection of file options.
 * AllOptions holds one option of each kind; its Change method moves each one off its default.
 * AssertSameValues then compares the two objects value by value.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using GALRARIX.Common;
using GALRARIX.LED;
using GALRARIX.OptionsModular;
using GALRARIX.OptionsModular.OptionStorageRegistry;
using GALRARIX.Timing;
using Microsoft.Win32;
using Xunit;

namespace GALRARIX.Tests.Options
{
    public class OptionsModularTests : IDisposable
    {
        /// <summary>
        /// A nested option object. It gives a group inside an object (Team1) and an element type
        /// for a list of objects (Teams).
        /// </summary>
        public class TeamGroup : BaseOptionObject
        {
            public StringOption Name = new StringOption("Home");
            public PictureOption Logo = new PictureOption();
        }

        /// <summary>
        /// The fields and the one property are the options the storage code finds. Team1 is a
        /// get-only property, so the tests also cover a group reached through a property.
        /// </summary>
        public class AllOptions : BaseOptionObject
        {
            /// <summary>
            /// KeyA and KeyB join this group in the constructor, because a field initializer cannot
            /// refer to the instance field KeyGroup. Sharing the group is what lets the key options
            /// find each other and the group's disallowed keys.
            /// </summary>
            public KeyOptionGroup KeyGroup = new KeyOptionGroup();
            public BooleanOption Flag = new BooleanOption(false);
            public StringOption Text = new StringOption("Period");
            public IntegerOption Number = new IntegerOption(3);
            public TimeOption Time = new TimeOption(TimeSpan.FromMinutes(2));
            public ColorOption Color = new ColorOption(System.Drawing.Color.Orange);
            public FontOption Font = new FontOption(new Font(FontFamily.GenericSansSerif, 10f));
            public KeyOption KeyA;
            public KeyOption KeyB;
            public FileOption File = new FileOption("");
            public PictureOption Picture = new PictureOption("");
            public SoundOption Sound = new SoundOption("buzzer.wav");
            public ClockDirectionOption Direction = new ClockDirectionOption(TimeKeeper.CountDirectionEnum.Down);
            public DigitTypeOption Digits = new DigitTypeOption(LEDTypeEnum.Segments);
            public WindowStateOption Window = new WindowStateOption();
            public BaseOptionList<StringOption> Files = new BaseOptionList<StringOption>();
            public BaseOptionList<TeamGroup> Teams = new BaseOptionList<TeamGroup>();
            public TeamGroup Team1 { get; } = new TeamGroup();

            public AllOptions()
            {
                KeyA = new KeyOption(KeyGroup, Keys.S);
                KeyB = new KeyOption(KeyGroup, Keys.R);
            }

            /// <summary>Sets every option away from its default.</summary>
            public void Change()
            {
                Flag.Value = true;
                Text.Value = "Round";
                Number.Value = -7;
                Time.Value = new TimeSpan(0, 1, 30);
                Color.Value = System.Drawing.Color.FromArgb(128, 10, 20, 30);
                Font.Value = new Font(FontFamily.GenericSerif, 12.5f, FontStyle.Bold | FontStyle.Italic);
                KeyA.Value = Keys.Control | Keys.Q;
                KeyB.Value = Keys.Pause;
                File.Value = "/tmp/a.txt";
                Picture.Value = "/tmp/logo.png";
                Sound.Value = "";
                Direction.Value = TimeKeeper.CountDirectionEnum.Up;
                Digits.Value = LEDTypeEnum.Dots59;
                Window.Maximized.Value = true;
                Window.WindowWidth.Value = 800;
                Files.Add(new StringOption("one"));
                Files.Add(new StringOption("two"));
                TeamGroup Team = new TeamGroup();
                Team.Name.Value = "Visitor";
                Team.Logo.Value = "/tmp/visitor.png";
                Teams.Add(Team);
                Team1.Name.Value = "Lions";
                Team1.Logo.Value = "/tmp/lions.png";
            }
        }

        /// <summary>
        /// A new GUID per test instance gives each test its own key, so tests never see each
        /// other's values.
        /// </summary>
        private readonly string m_sKeyPath = @"Software\GALRARIX.Tests.Options-" + Guid.NewGuid().ToString("N");

        /// <summary>
        /// The false argument makes the delete pass quietly when a test wrote nothing to the
        /// registry.
        /// </summary>
        public void Dispose()
        {
            Registry.CurrentUser.DeleteSubKeyTree(m_sKeyPath, false);
        }

        /// <summary>
        /// Colors are compared as ARGB because Color equality also compares names, and a loaded
        /// color need not match a named one. Fonts are compared by family name, size and style
        /// rather than by instance. Lists are compared through their values, in order.
        /// </summary>
        private static void AssertSameValues(AllOptions Expected, AllOptions Actual)
        {
            Assert.Equal(Expected.Flag.Value, Actual.Flag.Value);
            Assert.Equal(Expected.Text.Value, Actual.Text.Value);
            Assert.Equal(Expected.Number.Value, Actual.Number.Value);
            Assert.Equal(Expected.Time.Value, Actual.Time.Value);
            Assert.Equal(Expected.Color.Value.ToArgb(), Actual.Color.Value.ToArgb());
            Assert.Equal(Expected.Font.Value.FontFamily.Name, Actual.Font.Value.FontFamily.Name);
            Assert.Equal(Expected.Font.Value.Size, Actual.Font.Value.Size);
            Assert.Equal(Expected.Font.Value.Style, Actual.Font.Value.Style);
            Assert.Equal(Expected.KeyA.Value, Actual.KeyA.Value);
            Assert.Equal(Expected.KeyB.Value, Actual.KeyB.Value);
            Assert.Equal(Expected.File.Value, Actual.File.Value);
            Assert.Equal(Expected.Picture.Value, Actual.Picture.Value);
            Assert.Equal(Expected.Sound.Value, Actual.Sound.Value);
            Assert.Equal(Expected.Direction.Value, Actual.Direction.Value);
            Assert.Equal(Expected.Digits.Value, Actual.Digits.Value);
            Assert.Equal(Expected.Window.Maximized.Value, Actual.Window.Maximized.Value);
            Assert.Equal(Expected.Window.WindowWidth.Value, Actual.Window.WindowWidth.Value);
            Assert.Equal(Expected.Files.ConvertAll(s => s.Value), Actual.Files.ConvertAll(s => s.Value));
            Assert.Equal(Expected.Teams.ConvertAll(t => t.Name.Value + "|" + t.Logo.Value),
                Actual.Teams.ConvertAll(t => t.Name.Value + "|" + t.Logo.Value));
            Assert.Equal(Expected.Team1.Name.Value, Actual.Team1.Name.Value);
            Assert.Equal(Expected.Team1.Logo.Value, Actual.Team1.Logo.Value);
        }

        [Fact]
        public void RegistryRoundTripKeepsEveryOptionType()
        {
            AllOptions Saved = new AllOptions();
            Saved.Change();
            // ParentKeyKeyPathOptions binds storage and object together. The later tests use
            // ParentKeyKeyPath with SaveOptions and LoadOptions, passing the object each time.
            new ParentKeyKeyPathOptions(Registry.CurrentUser, m_sKeyPath, Saved).Save();

            AllOptions Loaded = new AllOptions();
            new ParentKeyKeyPathOptions(Registry.CurrentUser, m_sKeyPath, Loaded).Load();

            AssertSameValues(Saved, Loaded);
        }

        [Fact]
        public void MissingOrUnreadableValuesKeepTheirDefaults()
        {
            using (RegistryKey TheKey = Registry.CurrentUser.CreateSubKey(m_sKeyPath))
            {
                // "Number" holds a string that cannot be read as an integer, so loading must skip
                // it and leave the default 3. "Text" is readable and must be applied.
                TheKey.SetValue("Number", "not a number");
                TheKey.SetValue("Text", "Stored");
            }
            AllOptions Loaded = new AllOptions();
            new ParentKeyKeyPath(Registry.CurrentUser, m_sKeyPath).LoadOptions(Loaded);

            Assert.Equal("Stored", Loaded.Text.Value);
            // The expected object is a fresh AllOptions with only Text set. This proves that every
            // other option, including the unreadable Number, kept its default.
            AssertSameValues(new AllOptions { Text = { Value = "Stored" } }, Loaded);
        }

        [Fact]
        public void SavingAShorterListLeavesNoStaleItems()
        {
            AllOptions Saved = new AllOptions();
            Saved.Change();
            ParentKeyKeyPath Storage = new ParentKeyKeyPath(Registry.CurrentUser, m_sKeyPath);
            Storage.SaveOptions(Saved);
            Saved.Files.RemoveAt(0);
            Storage.SaveOptions(Saved);

            AllOptions Loaded = new AllOptions();
            // The target list starts with an item that is not in storage. Loading must replace the
            // list's contents rather than merge with them, and the second save of one item must
            // not leave "one" behind.
            Loaded.Files.Add(new StringOption("replaced"));
            Storage.LoadOptions(Loaded);

            Assert.Equal(new[] { "two" }, Loaded.Files.ConvertAll(s => s.Value));
        }

        /// <summary>
        /// Copy must assign values into the target's existing option instances. The list Files
        /// grows from three items to two values, and Teams gets a new TeamGroup rather than the
        /// source's instance.
        /// </summary>
        [Fact]
        public void CopySetsValuesOnTheExistingObjects()
        {
            AllOptions Target = new AllOptions();
            Target.Files.Add(new StringOption("a"));
            Target.Files.Add(new StringOption("b"));
            Target.Files.Add(new StringOption("c"));
            PictureOption Logo = Target.Team1.Logo;
            StringOption FirstFile = Target.Files[0];
            List<string> Changes = new List<string>();
            // Only Team1.Logo is watched. Its single change event shows that Copy sets the value
            // once through the normal setter.
            Logo.ValueChanged += (sender, NewValue) => Changes.Add(NewValue);
            AllOptions Source = new AllOptions();
            Source.Change();

            Target.Copy(Source);

            AssertSameValues(Source, Target);
            // The same Logo and first file instances remain, so references and event handlers held
            // by other code stay valid after a copy.
            Assert.Same(Logo, Target.Team1.Logo);
            Assert.Same(FirstFile, Target.Files[0]);
            Assert.NotSame(Source.Teams[0], Target.Teams[0]);
            Assert.Equal(new[] { "/tmp/lions.png" }, Changes);
        }

        /// <summary>
        /// ValueChanged fires only when the value really changes. Setting Red twice gives one
        /// event, and resetting twice gives one event back to Orange.
        /// </summary>
        [Fact]
        public void ResetToDefaultRestoresTheValueAndRaisesValueChangedOnlyOnChange()
        {
            ColorOption Option = new ColorOption(Color.Orange);
            List<Color> Changes = new List<Color>();
            Option.ValueChanged += (sender, NewValue) => Changes.Add(NewValue);

            Option.Value = Color.Red;
            Option.Value = Color.Red;
            ((IBaseOptionHasDefault)Option).ResetToDefault();
            Option.ResetToDefault();

            Assert.Equal(Color.Orange, Option.Value);
            Assert.Equal(new[] { Color.Red, Color.Orange }, Changes);
        }

        [Fact]
        public void KeyOptionsFindSiblingsAndDisallowedKeysThroughTheirGroup()
        {
            AllOptions Options = new AllOptions();
            Options.KeyGroup.Disallow(Keys.Escape);
            // A KeyOption built with a null group has no siblings and no disallowed keys, so both
            // group lookups come back negative.
            KeyOption Alone = new KeyOption(null, Keys.S);

            Assert.True(Options.KeyA.IsKeyDisallowed(Keys.Escape));
            Assert.False(Options.KeyA.IsKeyDisallowed(Keys.S));
            Assert.False(Alone.IsKeyDisallowed(Keys.Escape));
            // The lookup for S returns null because the only option holding S is KeyA itself.
            Assert.Same(Options.KeyB, Options.KeyA.GetKeyOptionUsingKeyExcludingSelf(Keys.R));
            Assert.Null(Options.KeyA.GetKeyOptionUsingKeyExcludingSelf(Keys.S));
            Assert.Null(Alone.GetKeyOptionUsingKeyExcludingSelf(Keys.S));
        }

        /// <summary>
        /// FileOption.GetFilesFromOptionsStructure walks fields, properties, nested groups and
        /// object lists. The result also includes PictureOption values, which the expected paths
        /// show. The paths are sorted with an ordinal comparer because the walk order is not what
        /// is being tested.
        /// </summary>
        [Fact]
        public void GetFilesFromOptionsStructureFindsFilesInGroupsAndLists()
        {
            AllOptions Options = new AllOptions();
            Options.Change();

            List<FileOption> Files = FileOption.GetFilesFromOptionsStructure(Options);

            List<string> Paths = Files.ConvertAll(f => f.Value);
            Paths.Sort(StringComparer.Ordinal);
            // The empty string is the Picture option left at "". Sound is not in the list even
            // though it is a file-like option. The items of the string list Files are not listed
            // either.
            Assert.Equal(new[] { "", "/tmp/a.txt", "/tmp/lions.png", "/tmp/logo.png", "/tmp/visitor.png" }, Paths);
        }
    }
}
