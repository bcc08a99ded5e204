/*
 * Checks the bindings that keep an option and its editor control in step. A binding copies the
 * option's value to the editor at once, then copies each later change in either direction until
 * its list is disposed. Also covered: type conversion in generic bindings, key editors that refuse
 * disallowed keys or take a key from another option in the same group, the debounce editor
 * switching its options, and file option appliers.
 */
using System;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using GALRARIX.Common;
using GALRARIX.Options;
using GALRARIX.OptionsModular;
using GALRARIX.OptionsModularUI;
using Xunit;

namespace GALRARIX.Tests.Editors
{
    public class BindingListTests
    {
        [Fact]
        public void StringBindingMovesValueBothWaysUntilDisposed()
        {
            StringOption Option = new StringOption("Period");
            TextSelect Editor = new TextSelect();
            StringBindingList Bindings = new StringBindingList();

            // Adding the binding pushes the option's value into the editor straight away.
            Bindings.Add(Option, Editor);
            Assert.Equal("Period", Editor.Text);
            Editor.Text = "Half";
            Assert.Equal("Half", Option.Value);
            // ResetToDefault goes back to the constructor value "Period", and that change also
            // reaches the editor.
            Option.ResetToDefault();
            Assert.Equal("Period", Editor.Text);

            // Once the list is disposed, editor changes no longer reach the option.
            Bindings.Dispose();
            Editor.Text = "Quarter";
            Assert.Equal("Period", Option.Value);
        }

        [Fact]
        public void GenericBindingConvertsBetweenOptionAndPropertyTypes()
        {
            IntegerOption Thickness = new IntegerOption(2);
            ColorOption Colour = new ColorOption(Color.Orange);
            NumberSelect Number = new NumberSelect { Minimum = 1, Maximum = 3 };
            ColorSelect ColourEditor = new ColorSelect();
            GenericBindingList<object> Bindings = new GenericBindingList<object>();

            // The editor property is named as a string. The integer option and the decimal Value
            // are converted in both directions.
            Bindings.Add(Thickness, Number, "Value");
            Bindings.Add(Colour, ColourEditor, "SelectedColor");
            Assert.Equal(2m, Number.Value);
            Assert.Equal(Color.Orange, ColourEditor.SelectedColor);

            Number.Value = 3;
            ColourEditor.SelectedColor = Color.Red;
            Assert.Equal(3, Thickness.Value);
            Assert.Equal(Color.Red, Colour.Value);

            // A value the editor cannot hold is shown at its limit and written back as such.
            Thickness.Value = 9;
            // The maximum is 3, so the editor shows 3 for the option's 9.
            Assert.Equal(3m, Number.Value);
        }

        [Fact]
        public void KeySelectRefusesDisallowedKeyAndKeepsWaiting()
        {
            KeyOptionGroup Group = new KeyOptionGroup();
            // The group refuses Escape for every option in it.
            Group.Disallow(Keys.Escape);
            KeyOption Option = new KeyOption(Group, Keys.S);
            KeySelect Editor = new KeySelect();
            new KeyBindingList().Add(Option, Editor);

            // A refused key returns false and changes neither the editor nor the option; the
            // editor goes on waiting for a key.
            Assert.False(Editor.CaptureKey(Keys.Escape));
            Assert.Equal(Keys.S, Editor.KeyCode);
            Assert.Equal(Keys.S, Option.Value);

            Assert.True(Editor.CaptureKey(Keys.G));
            Assert.Equal(Keys.G, Option.Value);
            // Keys.None is accepted, which clears the option.
            Assert.True(Editor.CaptureKey(Keys.None));
            Assert.Equal(Keys.None, Option.Value);
        }

        [Fact]
        public void KeyTakenFromAnotherOptionClearsThatOptionAndItsEditor()
        {
            KeyOptionGroup Group = new KeyOptionGroup();
            KeyOption Start = new KeyOption(Group, Keys.S);
            KeyOption Reset = new KeyOption(Group, Keys.R);
            KeySelect StartEditor = new KeySelect();
            KeySelect ResetEditor = new KeySelect();
            KeyBindingList Bindings = new KeyBindingList();
            Bindings.Add(Start, StartEditor);
            Bindings.Add(Reset, ResetEditor);

            // S belongs to Start in the same group. Capturing it for Reset sets Start to None, and
            // Start's editor shows None as well.
            ResetEditor.CaptureKey(Keys.S);

            Assert.Equal(Keys.S, Reset.Value);
            Assert.Equal(Keys.None, Start.Value);
            Assert.Equal(Keys.None, StartEditor.KeyCode);
        }

        [Fact]
        public void KeyDebounceSelectEditsOnlyTheOptionsItHolds()
        {
            KeyDebounceOption First = new KeyDebounceOption();
            KeyDebounceOption Second = new KeyDebounceOption();
            KeyDebounceSelect Editor = new KeyDebounceSelect { Options = First };
            // The debounce editor holds exactly one NumberSelect child; Single throws if there are
            // none or several.
            NumberSelect Time = Editor.Controls.OfType<NumberSelect>().Single();

            Time.Value = 120;
            Assert.Equal(120, First.DebounceTime.Value);

            Editor.Options = Second;
            // Switching to Second loads its default of 50 into the number box. Later edits go only
            // to Second, and First keeps its 120.
            Assert.Equal(50m, Time.Value);
            Time.Value = 200;
            Assert.Equal(120, First.DebounceTime.Value);
            Assert.Equal(200, Second.DebounceTime.Value);
        }

        [Fact]
        public void FileOptionApplierAppliesAtOnceAndOnChangeUntilDisposed()
        {
            PictureOption Option = new PictureOption("first.png");
            string Applied = null;
            FileOptionApplierList Appliers = new FileOptionApplierList();

            // The applier calls the callback at once with the current path, then again on each
            // change, including a change to an empty string.
            Appliers.Add(new FileOptionApplier(Option, (sender, path) => Applied = path));
            Assert.Equal("first.png", Applied);
            Option.Value = "";
            Assert.Equal("", Applied);

            // After disposal the callback is no longer called, so Applied keeps its last value.
            Appliers.Dispose();
            Option.Value = "second.png";
            Assert.Equal("", Applied);
        }
    }
}
