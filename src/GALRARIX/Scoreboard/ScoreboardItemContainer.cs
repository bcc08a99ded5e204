/*
 * Keeps a scoreboard's items in the order they were added and enumerates them in that order;
 * AddScoreboardItem checks nothing, so null and duplicate items are kept as given.
 */
using System.Collections;
using System.Collections.Generic;

namespace GALRARIX.Scoreboard
{
    /// <summary>
    /// The items of one scoreboard, in the order they registered.
    /// </summary>
    public class ScoreboardItemContainer : IEnumerable<IScoreboardItem>
    {
        private List<IScoreboardItem> m_oItems = new List<IScoreboardItem>();

        public void AddScoreboardItem(IScoreboardItem TheItem)
        {
            m_oItems.Add(TheItem);
        }

        public IEnumerator<IScoreboardItem> GetEnumerator()
        {
            return m_oItems.GetEnumerator();
        }

        /// <summary>
        /// Forwards to the generic enumerator.
        /// </summary>
        IEnumerator IEnumerable.GetEnumerator()
        {
            return GetEnumerator();
        }
    }
}
