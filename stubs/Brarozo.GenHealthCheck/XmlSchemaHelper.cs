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
        PIHC = PIHCConfig,

        /// <summary>
        /// The installer's user config schemas (with the test report and PIHC config) by the name the Lanviria
        /// installer asks for them.
        /// </summary>
        Lanviria = InstallerUserConfig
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

        /// <summary>
        /// Every schema of that type that its assembly holds, to validate a document against.
        /// </summary>
        IEnumerable<Stream> GetSchemasForValidation(SchemaType schemaType);

        /// <summary>
        /// The map as it stands; its text lists each schema type with its resources.
        /// </summary>
        SchemaMapView ReadOnlySchemaMap { get; }
    }

    public class SchemaMapView
    {
        private readonly IDictionary<SchemaType, List<AssemblyResourceItem>> _map;

        public SchemaMapView(IDictionary<SchemaType, List<AssemblyResourceItem>> map)
        {
            _map = map;
        }

        /// <summary>
        /// E.g. "Schema map: PIHCConfig = [Brarozo.Lanviria.Schema.v1_0.PIHCConfig.xsd]", one type a line.
        /// </summary>
        public override string ToString()
        {
            var text = new System.Text.StringBuilder("Schema map:");
            foreach (var entry in _map)
            {
                text.AppendLine().AppendFormat("{0} = [{1}]", entry.Key, string.Join(", ", entry.Value.ConvertAll(i => i.ResourceName)));
            }
            return text.ToString();
        }
    }
}
