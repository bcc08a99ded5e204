/*
 * Checks that ScoreboardStateSaver stores registered clocks, numbers and enum values under a
 * registry key and puts them back. Restored clocks come back stopped, and missing or unreadable
 * stored values leave the current values alone. A load has to run in order: build a
 * ScoreboardStateMain from the saver, fill it from storage, then hand it back to the saver.
 */
using System;
using GALRARIX.NumberComponents;
using GALRARIX.OptionsModular.OptionStorageRegistry;
using GALRARIX.ScoreboardComponentsGeneric;
using GALRARIX.ScoreboardStateSave;
using GALRARIX.TimeComponents;
using Microsoft.Win32;
using Xunit;

namespace GALRARIX.Tests.Services
{
    public class ScoreboardStateSaveTests : IDisposable
    {
        /// <summary>
        /// A private enum, so the test shows that any enum type can be stored through
        /// EnumValueGeneric.
        /// </summary>
        private enum SourceEnum { PeriodTime, Timeout, TimeOfDay }

        /// <summary>
        /// Each test gets its own subkey under a shared parent. Dispose removes the parent only
        /// once no other test's subkey is left in it.
        /// </summary>
        private readonly string m_sKeyPath = @"Software\GALRARIX.Tests\State-" + Guid.NewGuid().ToString("N");
        private readonly Clock m_oClock = new Clock();
        private readonly NumberContainer m_oScore = new NumberContainer(0, 99, 0);
        private readonly NumberContainer m_oWeight = new NumberContainer(0, 999, 0);
        private readonly EnumValueGeneric<SourceEnum> m_oSource = new EnumValueGeneric<SourceEnum>();
        private readonly ScoreboardStateSaver m_oSaver = new ScoreboardStateSaver();
        private readonly ParentKeyKeyPath m_oStorage;

        public ScoreboardStateSaveTests()
        {
            m_oStorage = new ParentKeyKeyPath(Registry.CurrentUser, m_sKeyPath);
            m_oSaver.AddClock("PeriodTime", m_oClock);
            m_oSaver.AddNumber("Score", m_oScore);
            m_oSaver.AddNumber("Weight", m_oWeight);
            m_oSaver.AddEnum("Source", m_oSource);
        }

        public void Dispose()
        {
            Registry.CurrentUser.DeleteSubKeyTree(m_sKeyPath, false);
            using (RegistryKey Parent = Registry.CurrentUser.OpenSubKey(@"Software\GALRARIX.Tests"))
                if (Parent == null || Parent.SubKeyCount > 0) return;
            Registry.CurrentUser.DeleteSubKey(@"Software\GALRARIX.Tests", false);
        }

        /// <summary>
        /// LoadOptions only fills the state object. Nothing reaches the clock or the numbers until
        /// LoadScoreboardState applies it.
        /// </summary>
        private void Load()
        {
            ScoreboardStateMain State = new ScoreboardStateMain(m_oSaver);
            m_oStorage.LoadOptions(State);
            m_oSaver.LoadScoreboardState(State);
        }

        [Fact]
        public void SavedClocksNumbersAndEnumsComeBackStopped()
        {
            m_oClock.CurrentTime = TimeSpan.FromSeconds(95.5);
            m_oScore.Value = 7;
            // An empty number must also round-trip as empty, not as 0.
            m_oWeight.ClearValue();
            m_oSource.Value = SourceEnum.Timeout;
            m_oStorage.SaveOptions(m_oSaver.SaveScoreboardState());

            // Every value is moved away from the saved one, and the clock is started, so the
            // asserts show that Load overwrote them.
            m_oClock.CurrentTime = TimeSpan.FromMinutes(2);
            m_oClock.Running = true;
            m_oScore.Value = 0;
            m_oWeight.Value = 152;
            m_oSource.Value = SourceEnum.TimeOfDay;
            Load();

            Assert.Equal(TimeSpan.FromSeconds(95.5), m_oClock.CurrentTime);
            // The clock was running before the load and is stopped after it.
            Assert.False(m_oClock.Running);
            Assert.Equal(7, m_oScore.Value);
            Assert.True(m_oWeight.IsEmpty);
            Assert.Equal(SourceEnum.Timeout, m_oSource.Value);
        }

        [Fact]
        public void NothingStoredOrUnreadableLeavesTheValues()
        {
            m_oScore.Value = 4;
            m_oSource.Value = SourceEnum.Timeout;
            Load();
            Assert.Equal(4, m_oScore.Value);

            // A stored item whose Value cannot be read as a number is skipped, so the score stays
            // 4.
            using (RegistryKey Key = Registry.CurrentUser.CreateSubKey(m_sKeyPath + @"\Items\0"))
            {
                Key.SetValue("Name", "Score");
                Key.SetValue("Value", "many");
            }
            Load();
            Assert.Equal(4, m_oScore.Value);
            Assert.Equal(SourceEnum.Timeout, m_oSource.Value);
        }
    }
}
