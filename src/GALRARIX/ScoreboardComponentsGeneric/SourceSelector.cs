using System;
using System.Collections.Generic;
using System.Windows.Forms;

namespace GALRARIX.ScoreboardComponentsGeneric
{
    /// <summary>
    /// Holds one option per key and follows a key source. Whenever the key source is assigned or
    /// its key changes, the option registered for the current key is handed to the SetSource
    /// delegate and to CurrentChanged. The option for every key the source can give must have been
    /// created first.
    /// </summary>
    public class SourceSelector<TKey, TOption> : IDisposable
    {
        private SetSourceDelegate m_oSetSource;
        private Dictionary<TKey, TOption> m_oOptions = new Dictionary<TKey, TOption>();
        private ISourceGeneric<TKey> m_oCurrentSourceSource;
        private TKey m_oCurrentSource;
        private List<Control> m_oControlFocusPosters = new List<Control>();

        public delegate void SetSourceDelegate(TOption SourceOption);

        public delegate void CurrentChangedEventHandler(TOption SourceOption);

        public event CurrentChangedEventHandler CurrentChanged;

        public SourceSelector()
        {
        }

        public SourceSelector(SetSourceDelegate TheSetSource)
        {
            m_oSetSource = TheSetSource;
        }

        /// <summary>
        /// The controls that show or choose the selected source.
        /// </summary>
        public List<Control> ControlFocusPosters
        {
            get
            {
                return m_oControlFocusPosters;
            }
        }

        public void CreateSource(TKey Key, TOption Option)
        {
            m_oOptions[Key] = Option;
        }

        public TKey CurrentSource
        {
            get
            {
                return m_oCurrentSource;
            }
        }

        /// <summary>
        /// The current key is applied as soon as the source is assigned.
        /// </summary>
        public ISourceGeneric<TKey> CurrentSourceSource
        {
            get
            {
                return m_oCurrentSourceSource;
            }
            set
            {
                if (m_oCurrentSourceSource != null)
                {
                    m_oCurrentSourceSource.DataChanged -= m_oCurrentSourceSource_DataChanged;
                }
                m_oCurrentSourceSource = value;
                if (m_oCurrentSourceSource != null)
                {
                    m_oCurrentSourceSource.DataChanged += m_oCurrentSourceSource_DataChanged;
                    SelectSource(m_oCurrentSourceSource.Data);
                }
            }
        }

        private void m_oCurrentSourceSource_DataChanged(ISourceGeneric<TKey> sender, TKey NewData)
        {
            SelectSource(NewData);
        }

        private void SelectSource(TKey Key)
        {
            TOption Option = m_oOptions[Key];
            m_oCurrentSource = Key;
            m_oSetSource?.Invoke(Option);
            CurrentChanged?.Invoke(Option);
        }

        public void Dispose()
        {
            CurrentSourceSource = null;
        }
    }
}
