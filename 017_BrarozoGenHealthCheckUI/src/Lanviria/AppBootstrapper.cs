using System.Collections.Generic;
using System.ComponentModel.Composition.Hosting;
using System.Linq;
using System.Reflection;
using Brarozo.GenHealthCheck.UI.Common.Framework;
using Brarozo.GenHealthCheck.UI.ViewModels;
using Microsoft.Shell;

namespace Brarozo.GenHealthCheck.UI.Lanviria
{
    /// <summary>
    /// Top level bootstrapper - note this does ITS OWN thing from the other bits - whose
    /// bootstrappers in turn require the existence of the objects defined in here ;-)  see App.xaml which is what instantiates us
    /// </summary>
    public class AppBootstrapper : AppBootstrapperBase
    {
        static AppBootstrapper()
        {
        }

        /// <summary>
        /// Adds every Lanviria plugin assembly lying beside the exe to the composition catalog.
        /// </summary>
        protected override void AddBespokeAssemblies(
            System.ComponentModel.Composition.Hosting.AggregateCatalog catalog,
            string currentExeDir
            )
        {
            catalog.Catalogs.Add(new DirectoryCatalog(currentExeDir, "Brarozo.Lanviria.*.dll"));
        }


        protected override IEnumerable<System.Reflection.Assembly> SelectAssemblies()
        {
            // Order matters: this assembly comes first so its cards are found before the general
            // ones from the installer support assembly.
            var allAssemblies = new Assembly[] 
            {
                // Firstly ourselves so that ICards in this loop occur before general ICards
                Assembly.GetExecutingAssembly(),

                // And then the installer support one
                Assembly.GetAssembly(typeof(ITitleView)),
            };

            return allAssemblies;
        }
    }
}
