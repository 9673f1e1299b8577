/*
 * Registers the product's XML schemas with an IXmlSchemaHelper, once. If the helper has no flavour
 * yet, it sets the flavour and turns type and resource-name lists into AssemblyResourceItem lists
 * through GetARI. It then hands the PIHCConfig and InstallerUserConfig sets to the helper.
 */
using System;
using System.Collections.Generic;
using Brarozo.GenHealthCheck.XmlSchema;
using Brarozo.Generic.Flavour;

namespace Brarozo.Lanviria.Common.Schema
{
    public static class XmlSchemaFactory
    {
        public static void InitialiseSchemaMap(IXmlSchemaHelper helper)
        {
            // A non-empty FlavourType makes the whole call do nothing, so later calls keep the
            // first map. A null helper throws NullReferenceException here.
            if (string.IsNullOrEmpty(helper.FlavourType))
            {
                helper.FlavourType = FlavourInfo.Lanviria.FlavourType;

                // PIHCConfig
                List<Type> typePIHCConfig = new List<Type> { 
                typeof(XInstallerNames)
            };

                List<string> resourcePIHCConfig = new List<string> 
            { 
                @"Brarozo.Lanviria.Schema.v1_0.PIHCConfig.xsd" 
            };

                List<AssemblyResourceItem> PIHCConfigARIs = AssemblyResourceItem.GetARI(typePIHCConfig, resourcePIHCConfig);

                // PIHC Userconfig

                List<Type> types = new List<Type> { 
                typeof(XInstallerNames),
               
                typeof(IXmlSchemaHelper),
                typeof(XInstallerNames)
               
            };

                List<string> resourceNames = new List<string> 
            { 
                @"Brarozo.Lanviria.Schema.v1_0.InstallerUserConfig.xsd",
                @"Brarozo.GenHealthCheck.XmlSchema.Common.v1_0.PIHCTestReport.xsd",
                @"Brarozo.Lanviria.Schema.v1_0.PIHCConfig.xsd"
            };

                List<AssemblyResourceItem> ARIs = AssemblyResourceItem.GetARI(types, resourceNames);

                List<SchemaARISet> sets = new List<SchemaARISet> { 
                 new SchemaARISet(SchemaType.PIHCConfig, PIHCConfigARIs),
                 new SchemaARISet(SchemaType.InstallerUserConfig, ARIs)
            };

                helper.InitialiseSchemaMap(sets);
            }
        }
    }
}
