using System;
using System.Drawing;
using GALRARIX.LED;
using GALRARIX.Timing;

namespace GALRARIX.OptionsModular
{
    /// <summary>An on/off option.</summary>
    public class BooleanOption : BaseOptionValue<bool>
    {
        public BooleanOption(bool DefaultValue) : base(DefaultValue)
        {
        }
    }

    /// <summary>A text option. The parameterless form starts empty, as list items do.</summary>
    public class StringOption : BaseOptionValue<string>
    {
        public StringOption() : this("")
        {
        }

        public StringOption(string DefaultValue) : base(DefaultValue)
        {
        }
    }

    /// <summary>A whole-number option (thicknesses, window positions and sizes).</summary>
    public class IntegerOption : BaseOptionValue<int>
    {
        public IntegerOption(int DefaultValue) : base(DefaultValue)
        {
        }
    }

    /// <summary>A length of time, such as a period or timeout length.</summary>
    public class TimeOption : BaseOptionValue<TimeSpan>
    {
        public TimeOption(TimeSpan DefaultValue) : base(DefaultValue)
        {
        }
    }

    public class ColorOption : BaseOptionValue<Color>
    {
        public ColorOption(Color DefaultValue) : base(DefaultValue)
        {
        }
    }

    public class FontOption : BaseOptionValue<Font>
    {
        public FontOption(Font DefaultValue) : base(DefaultValue)
        {
        }
    }

    /// <summary>Whether a clock counts up or down.</summary>
    public class ClockDirectionOption : BaseOptionValue<TimeKeeper.CountDirectionEnum>
    {
        public ClockDirectionOption(TimeKeeper.CountDirectionEnum DefaultValue) : base(DefaultValue)
        {
        }
    }

    /// <summary>How the LED digits are drawn.</summary>
    public class DigitTypeOption : BaseOptionValue<LEDTypeEnum>
    {
        public DigitTypeOption(LEDTypeEnum DefaultValue) : base(DefaultValue)
        {
        }
    }

    /// <summary>A picture file path; empty means no picture.</summary>
    public class PictureOption : FileOption
    {
        public PictureOption() : this("")
        {
        }

        public PictureOption(string DefaultValue) : base(DefaultValue)
        {
        }
    }

    /// <summary>A sound file path; the default is the sound shipped with the program.</summary>
    public class SoundOption : FileOption
    {
        public SoundOption(string DefaultValue) : base(DefaultValue)
        {
        }
    }
}
