// Stand-in for Brarozo.GenHealthCheck.UI (the WPF part of the maker's health-check framework, not in the
// repository): the bootstrapper the wizard's App.xaml creates. It composes the parts (the assemblies the program
// selects, the framework's Brarozo.GenHealthCheck*.dll beside the program and the product's own), hands them to
// Caliburn.Micro's IoC and shows the shell's window when the application starts. A host framework: plain, and WPF
// does not run here.
using System;
using System.Collections.Generic;
using System.ComponentModel.Composition;
using System.ComponentModel.Composition.Hosting;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows;
using Brarozo.GenHealthCheck.UI.Framework;
using Caliburn.Micro;

namespace Brarozo.GenHealthCheck.UI.Common.Framework
{
    public abstract class AppBootstrapperBase
    {
        protected AppBootstrapperBase()
        {
            Initialize();
        }

        public CompositionContainer Container { get; private set; }

        protected virtual IEnumerable<Assembly> SelectAssemblies()
        {
            return new[] { GetType().Assembly };
        }

        /// <summary>
        /// The product adds the catalogs of its own assemblies.
        /// </summary>
        protected abstract void AddBespokeAssemblies(AggregateCatalog catalog, string currentExeDir);

        private void Initialize()
        {
            LogManager.GetLog = type => new Caliburn.Micro.GenHealthCheck.Logging.TraceLog(type);

            var exeDir = AppDomain.CurrentDomain.BaseDirectory;
            var assemblies = SelectAssemblies().ToList();
            foreach (var file in Directory.GetFiles(exeDir, "Brarozo.GenHealthCheck*.dll"))
            {
                var assembly = Assembly.LoadFrom(file);
                if (!assemblies.Any(a => a.FullName == assembly.FullName))
                {
                    assemblies.Add(assembly);
                }
            }

            var catalog = new AggregateCatalog(assemblies.Select(a => new AssemblyCatalog(a)));
            AddBespokeAssemblies(catalog, exeDir);
            Container = new CompositionContainer(catalog);

            IoC.GetInstance = (type, key) => Container.GetExportedValue<object>(key ?? AttributedModelServices.GetContractName(type));
            IoC.GetAllInstances = type => Container.GetExportedValues<object>(AttributedModelServices.GetContractName(type));
            IoC.BuildUp = instance => Container.SatisfyImportsOnce(instance);

            if (Application.Current != null)
            {
                Application.Current.Startup += (sender, e) => DisplayShell();
            }
        }

        /// <summary>
        /// Shows the shell in its view: the class named as the view model with "View" for "ViewModel" (a window, or
        /// put in one).
        /// </summary>
        private void DisplayShell()
        {
            var shell = IoC.Get<IShell>();
            var viewTypeName = shell.GetType().FullName.Replace(".ViewModels.", ".Views.").Replace("ViewModel", "View");
            var viewType = shell.GetType().Assembly.GetType(viewTypeName);
            var view = viewType == null ? null : Activator.CreateInstance(viewType) as FrameworkElement;
            var window = view as Window ?? new Window { Content = view };
            window.DataContext = shell;
            var viewAware = shell as IViewAware;
            if (viewAware != null)
            {
                window.Loaded += (sender, e) => viewAware.AttachView(window);
            }
            window.Show();
        }
    }
}

namespace Caliburn.Micro.GenHealthCheck.Logging
{
    /// <summary>
    /// Caliburn.Micro's log, written to the .NET trace.
    /// </summary>
    public class TraceLog : ILog
    {
        private readonly Type _type;

        public TraceLog(Type type)
        {
            _type = type;
        }

        public void Info(string format, params object[] args)
        {
            Trace.TraceInformation("{0}: {1}", _type.Name, string.Format(format, args));
        }

        public void Warn(string format, params object[] args)
        {
            Trace.TraceWarning("{0}: {1}", _type.Name, string.Format(format, args));
        }

        public void Error(Exception exception)
        {
            Trace.TraceError("{0}: {1}", _type.Name, exception);
        }
    }
}
