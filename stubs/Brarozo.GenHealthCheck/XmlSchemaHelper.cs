// Stand-in for Brarozo.GenHealthCheck (the maker's framework, not in the repository): the contract of the schema map
// that a product fills with its xml schemas.
using System.Collections.Generic;
using System.IO;

namespace Brarozo.GenHealthCheck.XmlSchema
{
    public enum SchemaType
    {
        PIHCConfig,
        InstallerUserConfig,

        /// <summary>
        /// The PIHC config schema by the name the health check asks for it.
        /// </summary>
        PIHC = PIHCConfig
    }

    public class SchemaARISet
    {
        public SchemaARISet(SchemaType schemaType, List<AssemblyResourceItem> items)
        {
            SchemaType = schemaType;
            Items = items;
        }

        public SchemaType SchemaType { get; private set; }

        public List<AssemblyResourceItem> Items { get; private set; }
    }

    public interface IXmlSchemaHelper
    {
        string FlavourType { get; set; }

        void InitialiseSchemaMap(List<SchemaARISet> sets);

        Stream GetSchema(SchemaType schemaType);
    }
}
