using System;
using System.Reflection;
using System.Windows.Forms;
using GALRARIX.Options;
using GALRARIX.OptionsModular;

namespace GALRARIX.OptionsModularUI
{
    /// <summary>
    /// Key options bound to KeySelects. A key the option disallows is refused by the KeySelect,
    /// which keeps waiting; a key another option of the group already uses is taken from that
    /// option (it goes to Keys.None), so no two actions share a key.
    /// </summary>
    public class KeyBindingList : BaseBindingList
    {
        public void Add(KeyOption TheOption, KeySelect TheControl)
        {
            KeySelect.KeyCodeChangingEventHandler Refuse = (KeySelect sender, Keys NewKeyCode, ref bool Cancel) =>
            {
                if (TheOption.IsKeyDisallowed(NewKeyCode)) Cancel = true;
            };
            TheControl.KeyCodeChanging += Refuse;
            AddBinding(new OptionBinding<Keys>(TheOption, () => TheControl.KeyCode, v => TheControl.KeyCode = v,
                h => TheControl.KeyCodeChanged += h,
                h => { TheControl.KeyCodeChanged -= h; TheControl.KeyCodeChanging -= Refuse; },
                v => SetKey(TheOption, v)));
        }

        private static void SetKey(KeyOption TheOption, Keys NewKey)
        {
            if (TheOption.IsKeyDisallowed(NewKey)) NewKey = Keys.None;
            KeyOption TheOtherKeyOption = TheOption.GetKeyOptionUsingKeyExcludingSelf(NewKey);
            if (TheOtherKeyOption != null) TheOtherKeyOption.Value = Keys.None;
            TheOption.Value = NewKey;
        }
    }

    /// <summary>Picture options bound to PictureSelects (the path).</summary>
    public class PictureBindingList : BaseBindingList
    {
        public void Add(PictureOption TheOption, PictureSelect TheControl)
        {
            AddBinding(new OptionBinding<string>(TheOption, () => TheControl.Picture, v => TheControl.Picture = v,
                h => TheControl.PictureChanged += h, h => TheControl.PictureChanged -= h));
        }
    }

    /// <summary>On/off options bound to check boxes.</summary>
    public class CheckboxBindingList : BaseBindingList
    {
        public void Add(BooleanOption TheOption, CheckBox TheControl)
        {
            AddBinding(new OptionBinding<bool>(TheOption, () => TheControl.Checked, v => TheControl.Checked = v,
                h => TheControl.CheckedChanged += h, h => TheControl.CheckedChanged -= h));
        }
    }

    /// <summary>Sound options bound to SoundSelects; the Default button goes back to the option's default.</summary>
    public class SoundBindingList : BaseBindingList
    {
        public void Add(SoundOption TheOption, SoundSelect TheControl)
        {
            TheControl.DefaultSound = TheOption.DefaultValue;
            AddBinding(new OptionBinding<string>(TheOption, () => TheControl.Sound, v => TheControl.Sound = v,
                h => TheControl.SoundChanged += h, h => TheControl.SoundChanged -= h));
        }
    }

    /// <summary>Text options bound to TextSelects.</summary>
    public class StringBindingList : BaseBindingList
    {
        public void Add(StringOption TheOption, TextSelect TheControl)
        {
            AddBinding(new OptionBinding<string>(TheOption, () => TheControl.Text, v => TheControl.Text = v,
                h => TheControl.TextChanged += h, h => TheControl.TextChanged -= h));
        }
    }

    /// <summary>
    /// Options whose values are T (or derive from it) bound to any control property by name; the
    /// control must raise &lt;Property&gt;Changed, as every editor does (SelectedColor, Time,
    /// Value, ClockDirectionSetting, DigitTypeSetting, Text, Picture, Checked...). Numbers are
    /// converted between the option's and the property's types, e.g. an int option in a
    /// NumberSelect's decimal Value.
    /// </summary>
    public class GenericBindingList<T> : BaseBindingList
    {
        public void Add<TValue>(BaseOptionValue<TValue> TheOption, Control TheControl, string PropertyName) where TValue : T
        {
            PropertyInfo Property = TheControl.GetType().GetProperty(PropertyName);
            EventInfo Changed = TheControl.GetType().GetEvent(PropertyName + "Changed");
            AddBinding(new OptionBinding<TValue>(TheOption,
                () => (TValue)ConvertTo(Property.GetValue(TheControl, null), typeof(TValue)),
                v => Property.SetValue(TheControl, ConvertTo(v, Property.PropertyType), null),
                h => Changed.AddEventHandler(TheControl, h), h => Changed.RemoveEventHandler(TheControl, h)));
        }

        private static object ConvertTo(object TheValue, Type TheType)
        {
            if (TheValue == null || TheType.IsInstanceOfType(TheValue)) return TheValue;
            return Convert.ChangeType(TheValue, TheType);
        }
    }
}
