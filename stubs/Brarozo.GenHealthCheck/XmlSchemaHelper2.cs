// Stand-in for Brarozo.GenHealthCheck (the maker's framework, not in the repository): the schema map as the
// installer's config file makes its own (not a shared part).
namespace Brarozo.GenHealthCheck.XmlSchema
{
    public class XmlSchemaHelper2 : XmlSchemaHelper
    {
    }
}
