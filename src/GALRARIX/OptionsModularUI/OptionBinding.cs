using System;
using System.Collections.Generic;
using GALRARIX.OptionsModular;

namespace GALRARIX.OptionsModularUI
{
    /// <summary>
    /// Joins one option to one editor both ways: the editor starts with the option's value, an
    /// edit is written to the option, and a change of the option (a reset, an import) is shown in
    /// the editor. When the option ends up holding something other than what was edited, the
    /// editor is put back to the option's value.
    /// </summary>
    internal sealed class OptionBinding<TValue> : IDisposable
    {
        private BaseOptionValue<TValue> m_oOption;
        private Func<TValue> m_oGetEditor;
        private Action<TValue> m_oSetEditor;
        private Action<TValue> m_oSetOption;
        private Action<EventHandler> m_oUnsubscribe;
        private EventHandler m_oEditorChanged;
        private bool m_bUpdating;

        /// <param name="SetOption">How an edited value is written; null writes option.Value.</param>
        public OptionBinding(BaseOptionValue<TValue> TheOption, Func<TValue> GetEditor, Action<TValue> SetEditor,
            Action<EventHandler> Subscribe, Action<EventHandler> Unsubscribe, Action<TValue> SetOption = null)
        {
            m_oOption = TheOption;
            m_oGetEditor = GetEditor;
            m_oSetEditor = SetEditor;
            m_oSetOption = SetOption ?? (v => TheOption.Value = v);
            m_oUnsubscribe = Unsubscribe;
            m_oEditorChanged = Editor_Changed;
            ShowOptionValue();
            m_oOption.ValueChanged += Option_ValueChanged;
            Subscribe(m_oEditorChanged);
        }

        private void Editor_Changed(object sender, EventArgs e)
        {
            if (m_bUpdating) return;
            TValue Edited = m_oGetEditor();
            m_bUpdating = true;
            try
            {
                m_oSetOption(Edited);
            }
            finally
            {
                m_bUpdating = false;
            }
            if (!EqualityComparer<TValue>.Default.Equals(Edited, m_oOption.Value)) ShowOptionValue();
        }

        private void Option_ValueChanged(BaseOptionValue<TValue> sender, TValue NewValue)
        {
            if (!m_bUpdating) ShowOptionValue();
        }

        private void ShowOptionValue()
        {
            m_bUpdating = true;
            try
            {
                m_oSetEditor(m_oOption.Value);
            }
            finally
            {
                m_bUpdating = false;
            }
        }

        public void Dispose()
        {
            if (m_oOption == null) return;
            m_oOption.ValueChanged -= Option_ValueChanged;
            m_oUnsubscribe(m_oEditorChanged);
            m_oOption = null;
        }
    }

    /// <summary>The bindings of one kind held by a form; disposing the list undoes them all.</summary>
    public abstract class BaseBindingList : IDisposable
    {
        private List<IDisposable> m_oBindings = new List<IDisposable>();

        public int Count
        {
            get { return m_oBindings.Count; }
        }

        private protected void AddBinding(IDisposable TheBinding)
        {
            m_oBindings.Add(TheBinding);
        }

        public void Dispose()
        {
            foreach (IDisposable TheBinding in m_oBindings) TheBinding.Dispose();
            m_oBindings.Clear();
        }
    }
}
