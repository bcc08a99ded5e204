namespace GALRARIX.OptionsModular
{
    /// <summary>
    /// An option that remembers the default it was created with and can go back to it, as the
    /// options screen's reset buttons do.
    /// </summary>
    public interface IBaseOptionHasDefault
    {
        /// <summary>Sets the value back to the default given at construction.</summary>
        void ResetToDefault();
    }
}
