// Stand-in for Brarozo.IfxLite (the maker's framework, not in the repository): the text of an enum value, taken from
// its [Description] where it has one.
using System;
using System.ComponentModel;
using System.Reflection;

namespace Brarozo.IfxLite
{
    public static class EnumDescHelper
    {
        /// <summary>
        /// The [Description] of the value, or its name (e.g. "Success") when it has none.
        /// </summary>
        public static string ToDescription(this Enum value)
        {
            var name = value.ToString();
            var field = value.GetType().GetField(name, BindingFlags.Public | BindingFlags.Static);
            if (field != null)
            {
                var description = (DescriptionAttribute)Attribute.GetCustomAttribute(field, typeof(DescriptionAttribute));
                if (description != null)
                {
                    return description.Description;
                }
            }
            return name;
        }
    }
}
