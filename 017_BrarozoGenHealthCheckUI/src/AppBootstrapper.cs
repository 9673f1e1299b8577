/*
 * Sets up the composition bootstrapper for this application: it adds two named libraries from the
 * executable's folder to the part catalog, and names the assemblies searched for views and view
 * models.
 */
using System.Collections.Generic;
using System.ComponentModel.Composition.Hosting;
using System.Reflection;
using System.Windows;

using Brarozo.IfxLite.MsgBox;
using Brarozo.IfxLite;
using Brarozo.GenHealthCheck.UI.Common.Framework;
using Brarozo.GenHealthCheck.UI.Framework;

using Microsoft.Shell;

namespace Brarozo.GenHealthCheck.UI
{
    public class AppBootstrapper : AppBootstrapperBase
    {
        protected override void AddBespokeAssemblies(AggregateCatalog catalog, string currentExeDir)
        {
            // The file name acts as a search pattern, so only that one DLL in the folder is
            // loaded; if it is absent, this catalog simply adds no parts.
            catalog.Catalogs.Add(new DirectoryCatalog(currentExeDir, "Brarozo.Lanviria.Common.dll"));
            catalog.Catalogs.Add(new DirectoryCatalog(currentExeDir, "Brarozo.GenHealthCheck.Lanviria.dll"));
        }

        protected override IEnumerable<Assembly> SelectAssemblies()
        {
            // Limits the search to this executable and the assembly that defines IShell.
            return new[]
            {
                Assembly.GetExecutingAssembly(),
                Assembly.GetAssembly(typeof(IShell))
            };
        }
    }
}
