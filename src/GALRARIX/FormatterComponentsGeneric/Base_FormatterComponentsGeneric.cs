/*
 * Turns cached information into a formatted string and publishes it. The base keeps the last
 * formatted string and recomputes it through GetFormattedValueFromCachedInfo when the formatter
 * changes. It raises DataChanged and the data-output StateChanged only when the text differs. The
 * source-aware subclass adds a Source, which goes through CacheSourceInfo before each reformat.
 * Because the base constructor formats first, a source-based instance formats once before its
 * source is stored and again afterwards.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace GALRARIX.FormatterComponentsGeneric
{
    #region "FormatterBase"

    internal abstract partial class FormatterBase<FormatterType> : GALRARIX.StringComponents.IStringSource, GALRARIX.Scoreboard.IScoreboardItem, GALRARIX.DataOutput.IScoreboardDataOutputItem
   {
       /// <summary>
       /// Starts as an empty string, so a first formatted value of "" raises no events.
       /// </summary>
       private string m_sFormattedValue = "";
       private string m_sDataOutputName = null;
       private FormatterType m_oFormatter;
       private GALRARIX.StringComponents.StringReadOnly m_oReadOnly;

       // stringsource
       public event GALRARIX.ScoreboardComponentsGeneric.ISourceGeneric<string>.DataChangedEventHandler DataChanged;
    
       // scoreboarditem
       // scoreboarddataoutputitem
       private GALRARIX.DataOutput.IScoreboardDataOutputItem.StateChangedEventHandler m_oStateChangedEvent;

       /// <summary>
       /// Explicit interface event with a private backing delegate. Add and remove lock on the
       /// instance so concurrent subscriptions don't lose each other's combined delegates.
       /// </summary>
       event GALRARIX.DataOutput.IScoreboardDataOutputItem.StateChangedEventHandler GALRARIX.DataOutput.IScoreboardDataOutputItem.StateChanged
       {
           add
           {
               lock (this)
               {
                   m_oStateChangedEvent += value;
               }
           }
           remove
           {
               lock (this)
               {
                   m_oStateChangedEvent -= value;
               }
           }
       }

       public FormatterBase()
       {
           FormatCachedValue();
       }

       public FormatterBase(FormatterType TheFormatter) : this(TheFormatter, null, null)
       {
       }

       /// <summary>
       /// Registration with the container comes before the first format, and a null container skips
       /// it. The data-output name may be null and is handed back unchanged by
       /// IScoreboardDataOutputItem.Name.
       /// </summary>
       public FormatterBase(FormatterType TheFormatter, GALRARIX.Scoreboard.ScoreboardItemContainer TheScoreboardItemContainer, string TheDataOutputName)
       {
           m_oFormatter = TheFormatter;
           m_sDataOutputName = TheDataOutputName;

           // register with the container
           if (TheScoreboardItemContainer != null)
           {
               TheScoreboardItemContainer.AddScoreboardItem(this);
           }

           FormatCachedValue();
       }

       /// <summary>
       /// Created on the first call and reused afterwards, so every call returns the same wrapper
       /// around this instance.
       /// </summary>
       public GALRARIX.StringComponents.StringReadOnly AsReadOnly()
       {
           if (m_oReadOnly == null)
           {
               m_oReadOnly = new GALRARIX.StringComponents.StringReadOnly(this);
           }
           return m_oReadOnly;
       }

       public FormatterType Formatter
       {
           get
           {
               return m_oFormatter;
           }
           set
           {
               m_oFormatter = value;
               FormatCachedValue();
           }
       }

       public string Data
       {
           get
           {
               return m_sFormattedValue;
           }
       }

       protected void FormatCachedValue()
       {
           string NewValue = GetFormattedValueFromCachedInfo();

           // nothing changed
           if ((NewValue ?? "") == (m_sFormattedValue ?? ""))
           {
               return;
           }

           m_sFormattedValue = NewValue;

           // Copying the event into a local means the null check and the call use the same
           // delegate even if a handler unsubscribes in between.
           var Handler = DataChanged;
           if (Handler != null)
           {
               Handler(this, m_sFormattedValue);
           }

           Raise_IScoreboardDataOutputItem_StateChanged();
       }

       protected void Raise_IScoreboardDataOutputItem_StateChanged()
       {
           var Handler = m_oStateChangedEvent;
           if (Handler != null)
           {
               Handler(this);
           }
       }

       string GALRARIX.DataOutput.IScoreboardDataOutputItem.Name
       {
           get
           {
               return m_sDataOutputName;
           }
       }
   }

   #endregion

   #region "FormatterSourceBase"

   internal abstract partial class FormatterSourceBase<SourceType, FormatterType> : FormatterBase<FormatterType>
       where SourceType : class
   {
       protected virtual SourceType m_oSource {get; set;}

       public FormatterSourceBase()
       {
       }

       public FormatterSourceBase(FormatterType TheFormatter, SourceType TheSource) : this(TheFormatter, TheSource, null, null)
       {
       }

       /// <summary>
       /// The base constructor runs first and formats with m_oSource still unset. This body then
       /// stores the source, caches it and formats again, so DataChanged can fire twice during
       /// construction.
       /// </summary>
       public FormatterSourceBase(FormatterType TheFormatter, SourceType TheSource, GALRARIX.Scoreboard.ScoreboardItemContainer TheScoreboardItemContainer, string TheDataOutputName)
           : base(TheFormatter, TheScoreboardItemContainer, TheDataOutputName)
       {
           m_oSource = TheSource;
           CacheSourceInfo();
           FormatCachedValue();
       }

       public SourceType Source
       {
           get
           {
               return m_oSource;
           }
           set
           {
               m_oSource = value;
               CacheSourceInfo();
               FormatCachedValue();
           }
       }
   }
   #endregion
}
