// Stand-in for Brarozo.GenHealthCheck (the maker's framework, not in the repository): the xml names of the
// health-check test report (the namespace the installer (020) reads the report in).
using System.Xml.Linq;

namespace Brarozo.GenHealthCheck.XmlSchema.Common.v1_0
{
    public static class XTestReport
    {
        public static readonly XNamespace NS = XNamespace.Get(@"http://brarozo.co.uk/common/test_report/v1.0");

        public static XName ROOT_NODE
        {
            get
            {
                return NS + "test_report";
            }
        }
    }
}
