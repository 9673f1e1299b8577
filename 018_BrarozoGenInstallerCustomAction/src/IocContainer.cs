/*
 * Keeps one process-wide MEF container that is built lazily. Compose builds an aggregate catalog
 * from a fixed list of assembly files in the current directory. It adds the assembly that defines
 * IMsgBoxStyle and any catalogs already placed in BespokeAssemblies. Resolve and AddInstance
 * compose first if no container exists yet. Resolve writes failures to the Application event log
 * and a log file, then rethrows. UnitTestReset disposes the container so that the next call
 * composes a new one.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel.Composition;
using System.ComponentModel.Composition.Hosting;
using System.ComponentModel.Composition.Primitives;
using System.Diagnostics;
using System.IO;
using System.Reflection;
using System.Text;
using Brarozo.IfxLite;

namespace Brarozo.GenInstaller.CustomAction
{
	public static class IocContainer
	{
		#region Properties

		/// <summary>
		/// Catalogs are only read inside Compose, so any added after the container was built are
		/// not seen until Compose runs again.
		/// </summary>
		public static List<ComposablePartCatalog> BespokeAssemblies { get; internal set; }

		private static CompositionContainer _container;

		public static CompositionContainer UnitTestContainer
		{
			get { return _container; }
		}

		public static bool IsNull
		{
			get { return _container == null; }
		}

		#endregion


		#region Construction

		static IocContainer()
		{
			// initialise a list of bespoke assemblies that have additional Composable catalogs (injectable objects)
			// to be included in the IoC container when Compose is called
			BespokeAssemblies = new List<ComposablePartCatalog>();
		}

		#endregion


		#region Methods

		/// <summary>
		/// Every call builds a new catalog set and replaces _container, so values added earlier
		/// through AddInstance are not carried into the new container.
		/// </summary>
		public static void Compose()
		{
			List<ComposablePartCatalog> catalogs = new List<ComposablePartCatalog>();

			// ***NOT*** WPF Safe
			catalogs.AddRange(
				new ComposablePartCatalog[]
					{
						// our 'static' assemblies
						new DirectoryCatalog(".", "Brarozo.Generic.Common.dll"),
						new DirectoryCatalog(".", "Brarozo.Generic.Common.Core.dll"),
						new DirectoryCatalog(".", "Brarozo.Generic.Flavour.dll"),
						new DirectoryCatalog(".", "Brarozo.GenHealthCheck.XmlSchema.dll"),
						new DirectoryCatalog(".", "Brarozo.GenInstaller.CustomAction.Core.dll"),
						new DirectoryCatalog(".", "Brarozo.GenInstaller.CustomAction.dll"), // installer-specific API calls here
						new DirectoryCatalog(".", "Brarozo.IfxLite.dll"),
						new DirectoryCatalog(".", "Brarozo.IfxLite.DiskDriveInfo.dll"),
						new DirectoryCatalog(".", "Brarozo.IfxLite.MsgBox.dll"),
						new DirectoryCatalog(".", "Brarozo.IfxLite.MsgBox.Windows.dll"),
						new DirectoryCatalog(".", "Brarozo.IfxLite.OS.dll"),
						new DirectoryCatalog(".", "Brarozo.IfxLite.SqlAuthConfig.dll"),
						new DirectoryCatalog(".", "Brarozo.Logging.Web.Common.dll"),
						new DirectoryCatalog(".", "Brarozo.Logging.Web.Upload.dll"),

						// we iterestd in the actual interface (the definition)
						new AssemblyCatalog(Assembly.GetAssembly(typeof (IMsgBoxStyle)))
					});


			catalogs.AddRange(BespokeAssemblies);

			var aggregatedCatalogs = new AggregateCatalog(catalogs);
			_container = new CompositionContainer(aggregatedCatalogs);
		}

		public static void AddInstance<T>(T instance)
		{
			if (IsNull)
			{
				Compose();
			}

			// Registers the instance as an export of contract T, so a later Resolve<T> on the same
			// container returns it.
			AttributedModelServices.ComposeExportedValue(_container, instance);
		}

		public static T Resolve<T>()
		{
			T ret = default(T);

			try
			{
				if (IsNull)
				{
					Compose();
				}

				// GetExportedValue throws when T has no export or more than one, and that
				// exception is then logged and rethrown.
				ret = _container.GetExportedValue<T>();
			}
			catch (Exception ex)
			{
				try
				{
					StringBuilder sb = new StringBuilder();

					sb.AppendLine().AppendLine("IocContainer.Resolve exception");
					sb.AppendLine("-------------------------------------------------------------");
					sb.AppendLine(ex.ExceptionToExpandedDetails());
					sb.AppendLine("-------------------------------------------------------------");

					// For a ReflectionTypeLoadException the per-type load failures are held in
					// LoaderExceptions, so each one is appended after the main details.
					var rtl = ex as ReflectionTypeLoadException;

					if (rtl != null)
					{
						foreach (var item in rtl.LoaderExceptions)
						{
							sb.AppendLine(item.ExceptionToExpandedDetails());
						}
					}

					// The event log write and the file write are each wrapped separately, so a
					// failure in one still allows the other. The outer catch keeps any logging
					// failure from replacing the original exception.
					try
					{
						using (EventLog eventLog = new EventLog("Application"))
						{
							eventLog.Source = "Brarozo.GenInstaller.CustomAction.IoCContainer";
							eventLog.WriteEntry(sb.ToString(), EventLogEntryType.Error, 999, (short) 1);
						}
					}
					catch
					{
					}

					try
					{
						// The file name holds a timestamp down to milliseconds and is resolved in
						// the current directory.
						string logFilename = Path.GetFullPath(String.Format("IoCContainerErrorLog_{0:yyyyMMdd_HHmmss_fff}.log", DateTime.Now));
						logFilename.SafeDeleteFileIfExists();
						File.WriteAllText(logFilename, sb.ToString());
					}
					catch
					{
					}
				}
				catch
				{
				}

				// A bare throw rethrows the original exception with its stack trace intact, so
				// callers never receive default(T) from a failure.
				throw;
			}


			return ret;
		}

		/// <summary>
		/// Setting the field to null makes IsNull true, so the next Resolve or AddInstance composes
		/// again.
		/// </summary>
		public static void UnitTestReset()
		{
			if (!IsNull)
			{
				_container.Dispose();
				_container = null;
			}
		}

		#endregion
	}
}
