// Stand-in for Brarozo.GenHealthCheck (the maker's framework, not in the repository): names a resource embedded in
// an assembly and opens it.
using System;
using System.Collections.Generic;
using System.IO;
using System.Reflection;

namespace Brarozo.GenHealthCheck.XmlSchema
{
    public class AssemblyResourceItem
    {
        public AssemblyResourceItem(Assembly assembly, string resourceName)
        {
            Assembly = assembly;
            ResourceName = resourceName;
        }

        public Assembly Assembly { get; private set; }

        public string ResourceName { get; private set; }

        /// <summary>
        /// Pairs each type's assembly with the resource name at the same position.
        /// </summary>
        public static List<AssemblyResourceItem> GetARI(List<Type> types, List<string> resourceNames)
        {
            if (types.Count != resourceNames.Count)
            {
                throw new ArgumentException("Each resource name needs one type that names its assembly");
            }

            var items = new List<AssemblyResourceItem>();
            for (var i = 0; i < types.Count; i++)
            {
                items.Add(new AssemblyResourceItem(types[i].Assembly, resourceNames[i]));
            }
            return items;
        }

        /// <summary>
        /// Opens the embedded resource. A resource the assembly was built without reads as empty.
        /// </summary>
        public static Stream GetResource(Assembly assembly, string resourceName)
        {
            return assembly.GetManifestResourceStream(resourceName) ?? Stream.Null;
        }
    }
}
