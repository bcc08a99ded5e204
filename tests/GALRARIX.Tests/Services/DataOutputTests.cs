/*
 * Checks DataOutput, which writes the named scoreboard values to a text file when they change. One
 * case covers plain "Name=value" lines and one covers packets built by a SportzcastDataNeeded
 * handler. Also checks the field layout of the wrestling Sportzcast packet. Each test uses a fresh
 * temp file path, deleted in Dispose.
 */
using System;
using System.IO;
using GALRARIX.DataOutput;
using GALRARIX.NumberComponents;
using GALRARIX.Scoreboard;
using GALRARIX.Sportzcast;
using Xunit;

namespace GALRARIX.Tests.Services
{
    public class DataOutputTests : IDisposable
    {
        private readonly string m_sPath = Path.Combine(Path.GetTempPath(), "GALRARIX.Tests.DataOutput-" + Guid.NewGuid().ToString("N") + ".txt");
        /// <summary>
        /// Both containers start at 3, the third constructor argument. This is why the first
        /// Sportzcast line carries "3" before the score changes.
        /// </summary>
        private readonly NumberContainer m_oScore = new NumberContainer(0, 99, 3);
        private readonly NumberContainer m_oUnnamed = new NumberContainer(0, 99, 1);
        private readonly DataOutputOptions m_oOptions = new DataOutputOptions();
        private readonly GALRARIX.DataOutput.DataOutput m_oOutput;

        public DataOutputTests()
        {
            ScoreboardItemContainer Items = new ScoreboardItemContainer();
            new NumberFormatter("0", m_oScore, Items, "Score");
            // A formatter registered with a null name is watched like the others but never
            // written, as the first test shows.
            new NumberFormatter("0", m_oUnnamed, Items, null);
            m_oOutput = new GALRARIX.DataOutput.DataOutput(Items);
            m_oOptions.FilePath.Value = m_sPath;
        }

        public void Dispose()
        {
            File.Delete(m_sPath);
        }

        [Fact]
        public void NamedValuesAreWrittenOnEachChangeOnlyWhileEnabled()
        {
            // Assigning Options while output is disabled writes nothing, even after a value
            // changes.
            m_oOutput.Options = m_oOptions;
            m_oScore.Value = 4;
            Assert.False(File.Exists(m_sPath));

            m_oOptions.DataOutputEnabled.Value = true;
            // Options are assigned again after enabling, and the file immediately holds the
            // current score. The file is rewritten on each change rather than appended to, so it
            // always holds a single line.
            m_oOutput.Options = m_oOptions;
            Assert.Equal("Score=4" + Environment.NewLine, File.ReadAllText(m_sPath));
            m_oScore.Value = 5;
            m_oUnnamed.Value = 2;
            Assert.Equal("Score=5" + Environment.NewLine, File.ReadAllText(m_sPath));

            // Turning the option off takes effect without assigning Options again.
            m_oOptions.DataOutputEnabled.Value = false;
            m_oScore.Value = 6;
            Assert.Equal("Score=5" + Environment.NewLine, File.ReadAllText(m_sPath));
        }

        [Fact]
        public void SportzcastSendsThePacketTheHandlerBuildsOnEachChange()
        {
            // The handler builds a fresh packet each time it is called and fills in the current
            // score. DataOutput then writes whatever Info.Data holds.
            m_oOutput.SportzcastDataNeeded += (sender, Info) =>
            {
                Info.Data = new SportzcastScoreboardDataWrestling();
                Info.Data.SetHomeMatchScore(m_oScore.Value.ToString());
            };
            m_oOptions.DataOutputEnabled.Value = true;
            m_oOptions.Format.Value = DataOutputFormatEnum.Sportzcast;
            m_oOutput.Options = m_oOptions;
            m_oScore.Value = 8;

            string[] Lines = File.ReadAllLines(m_sPath);
            // Two lines are expected: one written when Options is assigned (score 3) and one for
            // the change to 8. The lines are appended, unlike the plain format. Field 3 is the
            // home match score.
            Assert.Equal(2, Lines.Length);
            Assert.Equal("3", Lines[0].Split('|')[3]);
            Assert.Equal("8", Lines[1].Split('|')[3]);
        }

        [Fact]
        public void PacketHoldsEachValueInItsField()
        {
            SportzcastScoreboardDataWrestling Data = new SportzcastScoreboardDataWrestling();
            // A "|" inside a value would break the packet's separators, so it comes out as "/"
            // (the packet shows "Lions/North").
            Data.SetHomeTeamName("Lions|North");
            Data.SetHomeScore("12");
            Data.SetHomeMatchScore("5");
            Data.SetGuestTeamName("Bears");
            Data.SetGuestScore("9");
            Data.SetGuestMatchScore("3");
            Data.SetMatchNumber("7");
            Data.SetWeightClass("152");
            // The second argument of SetClock becomes the flag after the clock field: true gives
            // "1" and false gives "0".
            Data.SetClock("1:05", true);
            Data.SetPeriod("2");
            Assert.Equal("WRESTLING|Lions/North|12|5|Bears|9|3|7|152|1:05|1|2", Data.Packet);
            Data.SetClock("0:59", false);
            Assert.EndsWith("|0:59|0|2", Data.Packet);
        }
    }
}
