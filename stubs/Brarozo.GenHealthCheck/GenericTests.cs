// Stand-in for Brarozo.GenHealthCheck (the maker's health-check framework, not in the repository): the framework's
// own generic tests that a product's steps add by id (SingleTests.Tests). Each does what its name says on the machine
// it runs on and keeps what it found in its trace; the few that can stop an installation fail with the reason.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel.Composition;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using System.Xml.Linq;
using Microsoft.Win32;

namespace Brarozo.GenHealthCheck.SingleTests.Tests
{
    /// <summary>
    /// A generic test's texts: its name, and the message it fails with ({0} the reason) where it can fail.
    /// </summary>
    internal class GenericTestInfo : TestInfoBase
    {
        public const int FAILED = -1;

        private readonly string _name;
        private readonly string _failure;

        public GenericTestInfo(string name, string failure)
        {
            _name = name;
            _failure = failure;
        }

        public override void LoadTextDictionary()
        {
            Texts = new Dictionary<int, string> { { TEST_DISPLAY_NAME, _name }, { FAILED, _failure } };
        }
    }

    /// <summary>
    /// A generic test's builder: Run checks through the test's helper, and the test passes unless Run failed it.
    /// </summary>
    internal abstract class GenericTestBuilder : TestBuilder
    {
        protected GenericTestBuilder(IGenHealthCheckModel model, string name, string failure = null)
            : base(model, new GenericTestInfo(name, failure))
        {
            Test.CurrentTestRun.ExecuteTestHandler += (sender, e) => SafeTestAction(GetType().Name, e, helper =>
            {
                helper.SetInProgress();
                Run(helper);
                if (helper.CanContinue)
                {
                    helper.SetFinalStatusOK();
                }
            }, Model.IsInUIMode);
        }

        public override ITestBuilder Clone()
        {
            return (ITestBuilder)Activator.CreateInstance(GetType(), Model);
        }

        protected abstract void Run(ITestHelper helper);

        protected void Fail(ITestHelper helper, object reason)
        {
            helper.SetFinalStatusFailed(GenericTestInfo.FAILED, InfoClass.Texts[GenericTestInfo.FAILED], reason);
        }
    }

    /// <summary>
    /// HKLM can be read and HKCU written: a value is written under HKCU\Software, read back and removed.
    /// </summary>
    [Export(typeof(ITestBuilder)), PartCreationPolicy(CreationPolicy.NonShared), ExportTestId(TestName = "TEST_GEN_HAS_REGISTRY_ACCESS_READ_HKLM_WRITE_HKCU")]
    internal class Builder_HasRegistryAccess : GenericTestBuilder
    {
        [ImportingConstructor]
        public Builder_HasRegistryAccess(IGenHealthCheckModel model)
            : base(model, "Registry access", "The registry cannot be read (HKLM) or written (HKCU): {0}")
        {
        }

        protected override void Run(ITestHelper helper)
        {
            try
            {
                using (var software = Registry.LocalMachine.OpenSubKey("Software"))
                {
                    helper.TraceMessage("HKLM\\Software read: {0} keys", software == null ? 0 : software.GetSubKeyNames().Length);
                }
                var probe = Guid.NewGuid().ToString();
                using (var software = Registry.CurrentUser.CreateSubKey("Software"))
                {
                    software.SetValue("BRAROZO PIHC Probe", probe);
                    var readBack = software.GetValue("BRAROZO PIHC Probe") as string;
                    software.DeleteValue("BRAROZO PIHC Probe", false);
                    if (readBack != probe)
                    {
                        Fail(helper, "HKCU\\Software gave back another value than it was given");
                        return;
                    }
                }
                helper.TraceMessage("HKCU\\Software written, read back and restored");
            }
            catch (Exception ex) when (ex is System.Security.SecurityException || ex is UnauthorizedAccessException || ex is IOException)
            {
                Fail(helper, ex.Message);
            }
        }
    }

    /// <summary>
    /// The operating system is one the suite runs on: Windows 7 (6.1) or later, or a Unix with Mono.
    /// </summary>
    [Export(typeof(ITestBuilder)), PartCreationPolicy(CreationPolicy.NonShared), ExportTestId(TestName = "TEST_GEN_IS_VALID_OS")]
    internal class Builder_IsValidOS : GenericTestBuilder
    {
        [ImportingConstructor]
        public Builder_IsValidOS(IGenHealthCheckModel model)
            : base(model, "Operating system", "The operating system [{0}] is not one the installation runs on")
        {
        }

        protected override void Run(ITestHelper helper)
        {
            var os = Environment.OSVersion;
            helper.TraceMessage("Operating system: {0} ({1}-bit)", os.VersionString, Environment.Is64BitOperatingSystem ? 64 : 32);
            var isValid = os.Platform == PlatformID.Unix || (os.Platform == PlatformID.Win32NT && os.Version >= new Version(6, 1));
            if (!isValid)
            {
                Fail(helper, os.VersionString);
            }
        }
    }

    /// <summary>
    /// No other installation is running: no msiexec process in this session.
    /// </summary>
    [Export(typeof(ITestBuilder)), PartCreationPolicy(CreationPolicy.NonShared), ExportTestId(TestName = "TEST_GEN_ARE_EXISTING_MSIEXEC_PROCESSES")]
    internal class Builder_AreExistingMsiexecProcesses : GenericTestBuilder
    {
        [ImportingConstructor]
        public Builder_AreExistingMsiexecProcesses(IGenHealthCheckModel model)
            : base(model, "Other installations", "Another installation is running (msiexec process {0}): let it finish, then run this installer again")
        {
        }

        protected override void Run(ITestHelper helper)
        {
            var session = Process.GetCurrentProcess().SessionId;
            var running = Process.GetProcessesByName("msiexec").Where(p => p.SessionId == session).Select(p => p.Id).ToList();
            helper.TraceMessage("msiexec processes in this session: {0}", running.Count);
            if (running.Count != 0)
            {
                Fail(helper, string.Join(", ", running));
            }
        }
    }

    /// <summary>
    /// The drives the invoking user sees, traced as the xml drive list the installer maps again for itself
    /// (&lt;root&gt;&lt;drive root_dir unc_alias/&gt;&lt;/root&gt;; a network drive's alias is its share, from /proc/mounts).
    /// </summary>
    [Export(typeof(ITestBuilder)), PartCreationPolicy(CreationPolicy.NonShared), ExportTestId(TestName = "TEST_GEN_MAP_ALL_KNOWN_DRIVES_AS_INVOKER")]
    internal class Builder_MapAllKnownDrivesAsInvoker : GenericTestBuilder
    {
        [ImportingConstructor]
        public Builder_MapAllKnownDrivesAsInvoker(IGenHealthCheckModel model)
            : base(model, "Known drives")
        {
        }

        protected override void Run(ITestHelper helper)
        {
            var mountSources = File.Exists("/proc/mounts")
                ? File.ReadAllLines("/proc/mounts").Select(l => l.Split(' ')).Where(f => f.Length > 1).GroupBy(f => f[1]).ToDictionary(g => g.Key, g => g.Last()[0])
                : new Dictionary<string, string>();
            var drives = new XDocument(new XDeclaration("1.0", "utf-8", null), new XElement("root",
                DriveInfo.GetDrives().Select(d => new XElement("drive",
                    new XAttribute("root_dir", d.Name),
                    new XAttribute("drive_type", d.DriveType),
                    new XAttribute("unc_alias", d.DriveType == DriveType.Network && mountSources.ContainsKey(d.Name.TrimEnd('/')) ? mountSources[d.Name.TrimEnd('/')] : string.Empty)))));
            helper.TraceMessage("Drives known to [{0}]:", Environment.UserName);
            helper.TraceMessage(drives.Declaration + Environment.NewLine + drives.Root);
        }
    }

    /// <summary>
    /// What else is known of the operating system and the machine.
    /// </summary>
    [Export(typeof(ITestBuilder)), PartCreationPolicy(CreationPolicy.NonShared), ExportTestId(TestName = "TEST_GEN_SCAN_EXTENDED_OS_DATA")]
    internal class Builder_ScanExtendedOSData : GenericTestBuilder
    {
        [ImportingConstructor]
        public Builder_ScanExtendedOSData(IGenHealthCheckModel model)
            : base(model, "Operating system details")
        {
        }

        protected override void Run(ITestHelper helper)
        {
            helper.TraceMessage("OS: {0}, {1}-bit, process {2}-bit", Environment.OSVersion.VersionString, Environment.Is64BitOperatingSystem ? 64 : 32, Environment.Is64BitProcess ? 64 : 32);
            if (File.Exists("/etc/os-release"))
            {
                helper.TraceMessage("Distribution: {0}", File.ReadAllLines("/etc/os-release").Where(l => l.StartsWith("PRETTY_NAME=")).Select(l => l.Substring(12).Trim('"')).FirstOrDefault());
            }
            helper.TraceMessage("Machine: {0}, {1} processors, system folder [{2}]", Environment.MachineName, Environment.ProcessorCount, Environment.SystemDirectory);
            helper.TraceMessage("User: {0}\\{1}", Environment.UserDomainName, Environment.UserName);
        }
    }

    /// <summary>
    /// The environment variables, one a line.
    /// </summary>
    [Export(typeof(ITestBuilder)), PartCreationPolicy(CreationPolicy.NonShared), ExportTestId(TestName = "TEST_GEN_GET_ENVIRONMENT_VARIABLES")]
    internal class Builder_GetEnvironmentVariables : GenericTestBuilder
    {
        [ImportingConstructor]
        public Builder_GetEnvironmentVariables(IGenHealthCheckModel model)
            : base(model, "Environment variables")
        {
        }

        protected override void Run(ITestHelper helper)
        {
            foreach (var variable in Environment.GetEnvironmentVariables().Cast<DictionaryEntry>().OrderBy(v => (string)v.Key, StringComparer.OrdinalIgnoreCase))
            {
                helper.TraceMessage("{0}={1}", variable.Key, variable.Value);
            }
        }
    }

    /// <summary>
    /// The .NET Frameworks here: the running runtime, those the registry lists (NET Framework Setup\NDP) and the
    /// framework folders beside the running one.
    /// </summary>
    [Export(typeof(ITestBuilder)), PartCreationPolicy(CreationPolicy.NonShared), ExportTestId(TestName = "TEST_GEN_GET_NET_FRAMEWORKS")]
    internal class Builder_GetNetFrameworks : GenericTestBuilder
    {
        [ImportingConstructor]
        public Builder_GetNetFrameworks(IGenHealthCheckModel model)
            : base(model, ".NET Frameworks")
        {
        }

        protected override void Run(ITestHelper helper)
        {
            var mono = Type.GetType("Mono.Runtime");
            helper.TraceMessage("Running: CLR {0}{1}", Environment.Version, mono == null ? string.Empty : ", Mono " + mono.GetMethod("GetDisplayName", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Static).Invoke(null, null));
            using (var ndp = Registry.LocalMachine.OpenSubKey(@"SOFTWARE\Microsoft\NET Framework Setup\NDP"))
            {
                foreach (var name in ndp == null ? new string[0] : ndp.GetSubKeyNames())
                {
                    using (var version = ndp.OpenSubKey(name + (name == "v4" ? @"\Full" : string.Empty)))
                    {
                        helper.TraceMessage("Registered: {0} version [{1}] release [{2}]", name, version == null ? null : version.GetValue("Version"), version == null ? null : version.GetValue("Release"));
                    }
                }
            }
            var frameworks = Path.GetDirectoryName(RuntimeEnvironment.GetRuntimeDirectory().TrimEnd('\\', '/'));
            foreach (var folder in Directory.GetDirectories(frameworks).OrderBy(f => f))
            {
                helper.TraceMessage("Framework folder: [{0}]", folder);
            }
        }
    }
}
