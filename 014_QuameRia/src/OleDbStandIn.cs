// The OleDb types the code names are those of the Access (Jet 4.0) engine stand-in (stubs/OleDb),
// whose types share their names with System.Data's. When this assembly loads, before Dac's first
// query, the stand-in's factory becomes what DbProviderFactories gives for "System.Data.OleDb".
extern alias OleDbStandIn;

global using OleDbConnection = OleDbStandIn::System.Data.OleDb.OleDbConnection;

namespace QuameRia
{
    internal static class OleDbStandInSetup
    {
        [System.Runtime.CompilerServices.ModuleInitializer]
        internal static void Install()
        {
            OleDbStandIn::System.Data.OleDb.OleDbFactory.Install();
        }
    }
}

namespace System.Runtime.CompilerServices
{
    [AttributeUsage(AttributeTargets.Method, Inherited = false)]
    internal sealed class ModuleInitializerAttribute : Attribute
    {
    }
}
