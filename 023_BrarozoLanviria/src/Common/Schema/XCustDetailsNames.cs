/*
 * Supplies the XName values for customer-detail XML: the two node names are built in NS on each
 * read, while COMPANY_NAME and CUSTOMER_REFERENCE have no namespace.
 */
using System.Xml.Linq;

namespace Brarozo.Lanviria.Common.Schema
{
    public static class XCustDetailsNames
    {
        public static XNamespace NS = "http://brarozo.co.uk/application/lanviria/customer_data/v1.0";

        public static XName NODE_ROOT
        {
            get
            {
                return NS + "root";
            }
        }

        public static XName NODE_CUSTOMER_DATA
        {
            get
            {
                return NS + "customer_data";
            }
        }

        public static XName COMPANY_NAME = @"customer_name";

        public static XName CUSTOMER_REFERENCE = @"customer_reference";
    }
}
