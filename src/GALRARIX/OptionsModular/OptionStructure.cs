/*
 * Finds the option members of groups by reflection and uses them for three walks: listing a
 * group's named options, enumerating every node below a root, and copying values between two
 * structures of the same shape. A member counts when its declared type is a group, a single value
 * or an option list and its current value is not null. Copy never replaces an option object.
 * Single values are assigned through ValueObject, groups are matched by member name, and lists are
 * resized in place before their items are copied.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Reflection;

namespace GALRARIX.OptionsModular
{
    /// <summary>
    /// Walks option structures: the options of a group are its public instance fields and
    /// readable properties whose type is an option, a group or an option list.
    /// </summary>
    internal static class OptionStructure
    {
        private static bool IsOptionType(Type TheType)
        {
            // Decided by the declared member type, so a member typed as object or as
            // KeyOptionGroup is never walked.
            return typeof(BaseOptionObject).IsAssignableFrom(TheType) ||
                typeof(IBaseOptionValue).IsAssignableFrom(TheType) ||
                typeof(IBaseOptionList).IsAssignableFrom(TheType);
        }

        /// <summary>The named options of a group, in declaration order; null members are left out.</summary>
        internal static List<KeyValuePair<string, object>> GetMembers(BaseOptionObject Group)
        {
            List<KeyValuePair<string, object>> Result = new List<KeyValuePair<string, object>>();
            Type TheType = Group.GetType();
            foreach (MemberInfo Member in TheType.GetMembers(BindingFlags.Public | BindingFlags.Instance))
            {
                object Value = null;
                FieldInfo Field = Member as FieldInfo;
                PropertyInfo Property = Member as PropertyInfo;
                // Write-only and indexed properties are skipped, since they can't be read without
                // arguments.
                if (Field != null && IsOptionType(Field.FieldType))
                    Value = Field.GetValue(Group);
                else if (Property != null && Property.CanRead && Property.GetIndexParameters().Length == 0 &&
                    IsOptionType(Property.PropertyType))
                    Value = Property.GetValue(Group, null);
                if (Value != null)
                    Result.Add(new KeyValuePair<string, object>(Member.Name, Value));
            }
            return Result;
        }

        /// <summary>Every option, group and list below Root (Root included).</summary>
        internal static IEnumerable<object> GetAllNodes(object Root)
        {
            // Walks pre-order, depth first. A group holding a FileOption A and a list [B, C]
            // yields the group, A, the list, B, C, with members in the order GetMembers gives
            // them.
            yield return Root;
            IEnumerable Children = null;
            if (Root is BaseOptionObject)
            {
                List<object> Values = new List<object>();
                foreach (KeyValuePair<string, object> Member in GetMembers((BaseOptionObject)Root))
                    Values.Add(Member.Value);
                Children = Values;
            }
            else if (Root is IBaseOptionList)
                Children = (IBaseOptionList)Root;
            if (Children == null)
                yield break;
            foreach (object Child in Children)
            {
                // Null list items are skipped rather than yielded.
                if (Child == null)
                    continue;
                foreach (object Node in GetAllNodes(Child))
                    yield return Node;
            }
        }

        /// <summary>Copies the values of From into the existing objects of Target.</summary>
        internal static void Copy(object Target, object From)
        {
            // A single value takes From's value through its Value setter, so ValueChanged fires
            // only when the value differs.
            if (Target is IBaseOptionValue)
            {
                ((IBaseOptionValue)Target).ValueObject = ((IBaseOptionValue)From).ValueObject;
            }
            else if (Target is BaseOptionObject)
            {
                Dictionary<string, object> FromMembers = new Dictionary<string, object>();
                foreach (KeyValuePair<string, object> Member in GetMembers((BaseOptionObject)From))
                    FromMembers[Member.Key] = Member.Value;
                foreach (KeyValuePair<string, object> Member in GetMembers((BaseOptionObject)Target))
                {
                    object FromMember;
                    // Target members with no same-named member in From keep their values.
                    if (FromMembers.TryGetValue(Member.Key, out FromMember))
                        Copy(Member.Value, FromMember);
                }
            }
            else if (Target is IBaseOptionList)
            {
                IBaseOptionList TargetList = (IBaseOptionList)Target;
                IBaseOptionList FromList = (IBaseOptionList)From;
                // A target of 3 items copied from a source of 1 loses its last two items, and then
                // item 0 takes the source's values. A shorter target first gets new items from
                // CreateItem.
                while (TargetList.Count > FromList.Count)
                    TargetList.RemoveAt(TargetList.Count - 1);
                while (TargetList.Count < FromList.Count)
                    TargetList.Add(TargetList.CreateItem());
                for (int i = 0; i < FromList.Count; i++)
                    Copy(TargetList[i], FromList[i]);
            }
        }
    }
}
