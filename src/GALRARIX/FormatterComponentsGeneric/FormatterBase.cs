namespace GALRARIX.FormatterComponentsGeneric
{
    internal abstract partial class FormatterBase<FormatterType>
    {
        /// <summary>
        /// The text for the cached information. It is also called from the base constructor,
        /// before any formatter or source is known, and must then give "".
        /// </summary>
        protected abstract string GetFormattedValueFromCachedInfo();
    }

    internal abstract partial class FormatterSourceBase<SourceType, FormatterType>
    {
        /// <summary>
        /// Copies what the text needs from m_oSource, which may be null, into fields.
        /// </summary>
        protected abstract void CacheSourceInfo();
    }
}
