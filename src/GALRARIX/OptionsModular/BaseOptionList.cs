using System.Collections;
using System.Collections.Generic;

namespace GALRARIX.OptionsModular
{
    /// <summary>Untyped view of an option list, used by the storage and by Copy.</summary>
    internal interface IBaseOptionList : IList
    {
        object CreateItem();
    }

    /// <summary>
    /// A list of options (single values or groups), stored and copied as a whole with the
    /// structure it belongs to.
    /// </summary>
    public class BaseOptionList<T> : List<T>, IBaseOptionStructure, IBaseOptionList
        where T : class, new()
    {
        public BaseOptionList()
        {
        }

        object IBaseOptionList.CreateItem()
        {
            return new T();
        }
    }
}
