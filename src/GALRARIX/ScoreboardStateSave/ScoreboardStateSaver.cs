/*
 * Registers named values as a text getter and a text setter each. It can copy them all into a
 * ScoreboardStateMain or apply one back. SaveScoreboardState builds a ScoreboardStateMain, whose
 * constructor calls FillState to write each value's text in registration order.
 * LoadScoreboardState looks each stored item up by name and skips names that were never
 * registered. All text uses the invariant culture, so it reads back the same on any machine.
 */
using System;
using System.Collections.Generic;
using System.Globalization;
using GALRARIX.NumberComponents;
using GALRARIX.ScoreboardComponentsGeneric;
using GALRARIX.TimeComponents;

namespace GALRARIX.ScoreboardStateSave
{
    /// <summary>
    /// Saves and restores the values registered with it, each under its name: a clock's time (a
    /// restored clock is stopped), a number or its empty state (saved as ""), an enum value's name.
    /// A stored value that is missing or unreadable leaves its value as it is.
    /// </summary>
    public class ScoreboardStateSaver
    {
        private class StateValue
        {
            public string Name;
            public Func<string> GetText;
            public Action<string> SetText;
        }

        private List<StateValue> m_oValues = new List<StateValue>();

        public void AddClock(string Name, Clock TheClock)
        {
            // The "c" format writes 2 minutes 5 seconds as 00:02:05. Text that does not parse in
            // that format is ignored, and a parsed time stops the clock before it is set.
            Add(Name, () => TheClock.CurrentTime.ToString("c", CultureInfo.InvariantCulture), Text =>
            {
                TimeSpan Time;
                if (!TimeSpan.TryParseExact(Text, "c", CultureInfo.InvariantCulture, out Time)) return;
                TheClock.Running = false;
                TheClock.CurrentTime = Time;
            });
        }

        public void AddNumber(string Name, NumberContainer TheNumber)
        {
            // An empty number saves as "" and reads back by clearing. Text that is not a whole
            // number, such as "3.5", leaves the value unchanged.
            Add(Name, () => TheNumber.IsEmpty ? "" : TheNumber.Value.ToString(CultureInfo.InvariantCulture), Text =>
            {
                long Value;
                if (Text == "") TheNumber.ClearValue();
                else if (long.TryParse(Text, NumberStyles.Integer, CultureInfo.InvariantCulture, out Value)) TheNumber.Value = Value;
            });
        }

        public void AddEnum<T>(string Name, EnumValueGeneric<T> TheValue) where T : struct
        {
            // The value is saved as its member name. Enum.TryParse here is case-sensitive and also
            // accepts numeric text.
            Add(Name, () => TheValue.Value.ToString(), Text =>
            {
                T Value;
                if (Enum.TryParse(Text, out Value)) TheValue.Value = Value;
            });
        }

        private void Add(string Name, Func<string> GetText, Action<string> SetText)
        {
            m_oValues.Add(new StateValue { Name = Name, GetText = GetText, SetText = SetText });
        }

        /// <summary>The current values of everything registered.</summary>
        public ScoreboardStateMain SaveScoreboardState()
        {
            return new ScoreboardStateMain(this);
        }

        public void LoadScoreboardState(ScoreboardStateMain State)
        {
            foreach (ScoreboardStateItem Item in State.Items)
            {
                // This is a linear search for each stored item; if several registrations share a
                // name, the first one wins.
                StateValue TheValue = m_oValues.Find(v => v.Name == Item.Name.Value);
                if (TheValue != null) TheValue.SetText(Item.Value.Value);
            }
        }

        internal void FillState(ScoreboardStateMain State)
        {
            foreach (StateValue TheValue in m_oValues)
            {
                ScoreboardStateItem Item = new ScoreboardStateItem();
                Item.Name.Value = TheValue.Name;
                // GetText reads the live value now, so the state is a snapshot taken at save time.
                Item.Value.Value = TheValue.GetText();
                State.Items.Add(Item);
            }
        }
    }
}
