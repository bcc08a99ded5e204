namespace GALRARIX.OptionsModular
{
    /// <summary>
    /// A structure of options: an option group (BaseOptionObject) or an option list
    /// (BaseOptionList). Storage, Copy and the file search walk it through its public fields and
    /// properties of option type.
    /// </summary>
    public interface IBaseOptionStructure
    {
    }
}
