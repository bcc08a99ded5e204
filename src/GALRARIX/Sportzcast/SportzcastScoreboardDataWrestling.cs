namespace GALRARIX.Sportzcast
{
    /// <summary>
    /// One wrestling data packet for the Sportzcast device. Home is team 1 and guest team 2;
    /// Score is the team score and MatchScore the wrestler's. The packet is one text line of
    /// fields separated by '|', in this order: "WRESTLING", home team name, home score, home match
    /// score, guest team name, guest score, guest match score, match number, weight class, clock,
    /// clock running ("1" or "0"), period. A field not set is empty; a '|' in a value becomes '/'.
    /// </summary>
    public class SportzcastScoreboardDataWrestling
    {
        private enum FieldEnum
        {
            HomeTeamName, HomeScore, HomeMatchScore, GuestTeamName, GuestScore, GuestMatchScore,
            MatchNumber, WeightClass, Clock, ClockRunning, Period
        }

        private string[] m_sFields = new string[11];

        public void SetHomeTeamName(string TheName) { SetField(FieldEnum.HomeTeamName, TheName); }

        public void SetHomeScore(string TheScore) { SetField(FieldEnum.HomeScore, TheScore); }

        public void SetHomeMatchScore(string TheScore) { SetField(FieldEnum.HomeMatchScore, TheScore); }

        public void SetGuestTeamName(string TheName) { SetField(FieldEnum.GuestTeamName, TheName); }

        public void SetGuestScore(string TheScore) { SetField(FieldEnum.GuestScore, TheScore); }

        public void SetGuestMatchScore(string TheScore) { SetField(FieldEnum.GuestMatchScore, TheScore); }

        public void SetMatchNumber(string TheNumber) { SetField(FieldEnum.MatchNumber, TheNumber); }

        public void SetWeightClass(string TheWeight) { SetField(FieldEnum.WeightClass, TheWeight); }

        public void SetPeriod(string ThePeriod) { SetField(FieldEnum.Period, ThePeriod); }

        public void SetClock(string ClockText, bool Running)
        {
            SetField(FieldEnum.Clock, ClockText);
            SetField(FieldEnum.ClockRunning, Running ? "1" : "0");
        }

        public string Packet
        {
            get
            {
                return "WRESTLING|" + string.Join("|", m_sFields);
            }
        }

        private void SetField(FieldEnum TheField, string TheValue)
        {
            m_sFields[(int)TheField] = (TheValue ?? "").Replace('|', '/');
        }
    }
}
