namespace GALRARIX.OptionsModular
{
    /// <summary>
    /// Base of an option group. A group's options are its public fields and properties of option
    /// type (single values, other groups and option lists), created by the subclass constructor.
    /// </summary>
    public class BaseOptionObject : IBaseOptionStructure
    {
        public BaseOptionObject()
        {
        }

        /// <summary>
        /// Copies the values of From into this group's own option objects, matching them by
        /// member name, nested groups and lists included. No option object is replaced, so
        /// whoever holds or listens to one keeps it.
        /// </summary>
        public void Copy(BaseOptionObject From)
        {
            OptionStructure.Copy(this, From);
        }
    }
}
