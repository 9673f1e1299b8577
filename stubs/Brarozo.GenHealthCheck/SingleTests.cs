// Stand-in for Brarozo.GenHealthCheck (the maker's health-check framework, not in the repository): single tests. A
// part exports a test builder (MEF, with its test id); the builder's handler runs when the test is executed, through
// a helper that keeps the test's status, result and trace. Only the members the callers use.
using System;
using System.Collections.Generic;
using System.ComponentModel.Composition;
using System.IO;
using System.Linq;
using System.Reflection;
using Brarozo.GenHealthCheck.Sequence;
using Brarozo.GenHealthCheck.Sequence.TestSteps;
using Brarozo.IfxLite;
using Brarozo.IfxLite.SimpleLogging;

namespace Brarozo.GenHealthCheck.SingleTests
{
    public interface ITestId
    {
        string Name { get; }
    }

    public class TestId : ITestId
    {
        public TestId(string name)
        {
            Name = name;
        }

        public string Name { get; private set; }

        public override string ToString()
        {
            return Name;
        }
    }

    /// <summary>
    /// The id a test builder is exported under.
    /// </summary>
    [MetadataAttribute]
    [AttributeUsage(AttributeTargets.Class, AllowMultiple = false)]
    public class ExportTestIdAttribute : Attribute
    {
        public string TestName { get; set; }
    }

    public interface ITestIdMetadata
    {
        string TestName { get; }
    }

    /// <summary>
    /// A test's texts by number: the display name and summary, and a message for each result code.
    /// </summary>
    public abstract class TestInfoBase
    {
        public const int TEST_DISPLAY_NAME = 1;
        public const int TEST_DISPLAY_SUMMARY = 2;
        public const int GAI_SUCCESS = 3;
        public const int GAI_INFORMATION = 4;
        public const int GAI_FAILURE = 5;
        public const int GAI_ERROR = 6;

        /// <summary>
        /// The messages of the checks every builder has (TestBuilder's ERR_CODE_*); a test's own dictionary keeps them.
        /// </summary>
        private static readonly Dictionary<int, string> CommonTexts = new Dictionary<int, string>
        {
            { TestBuilder.ERR_CODE_PARENT_DIR_NOT_EXISTS, "The {0} [{1}] could not be found, nor the drive it is on." },
            { TestBuilder.ERR_CODE_DIR_IN_RECYCLE_BIN, "The {0} [{1}] is in the recycle bin." },
            { TestBuilder.ERR_CODE_NO_READ_WRITE_ACCESS, "The {0} [{1}] cannot be written and read back: {2}" },
            { TestBuilder.ERR_CODE_UNEXPECTED_ERROR, "The test stopped on an unexpected error: {0}" }
        };

        private Dictionary<int, string> _texts = new Dictionary<int, string>(CommonTexts);

        public Dictionary<int, string> Texts
        {
            get { return _texts; }
            set
            {
                _texts = value;
                foreach (var common in CommonTexts.Where(c => !_texts.ContainsKey(c.Key)))
                {
                    _texts.Add(common.Key, common.Value);
                }
            }
        }

        public abstract void LoadTextDictionary();
    }

    public interface ITestRun
    {
        event EventHandler<ExecuteTestEventArgs> ExecuteTestHandler;

        ISimpleTraceLog TraceLog { get; }
    }

    public class ExecuteTestEventArgs : EventArgs
    {
        /// <summary>
        /// Set before the run to skip the test.
        /// </summary>
        public bool Cancel { get; set; }
    }

    public class SingleTest : ISingleTest, ITestRun
    {
        public SingleTest(ITestId id, TestInfoBase info)
        {
            Id = id;
            Info = info;
            Parameters = new Dictionary<string, string>();
            TraceLog = new StringTraceLog();
        }

        public event EventHandler<ExecuteTestEventArgs> ExecuteTestHandler;

        public ITestId Id { get; private set; }

        public TestInfoBase Info { get; private set; }

        public string Name
        {
            get
            {
                string name;
                return Info.Texts.TryGetValue(TestInfoBase.TEST_DISPLAY_NAME, out name) || Info.Texts.TryGetValue(TestInfoBase.GAI_SUCCESS, out name) ? name : Id.Name;
            }
        }

        public string Description { get; set; }

        public TestStatus Status { get; internal set; }

        public int ResultCode { get; internal set; }

        public string ResultText { get; internal set; }

        public IDictionary<string, string> Parameters { get; private set; }

        public ITestRun CurrentTestRun
        {
            get { return this; }
        }

        public ISimpleTraceLog TraceLog { get; private set; }

        public void Execute()
        {
            var args = new ExecuteTestEventArgs();
            var handler = ExecuteTestHandler;
            if (handler == null)
            {
                Status = TestStatus.Failed;
                ResultText = string.Format("The test [{0}] has nothing to run", Id.Name);
                return;
            }
            handler(this, args);
            if (Status == TestStatus.NotRun || Status == TestStatus.InProgress)
            {
                Status = TestStatus.Failed;
                ResultText = string.Format("The test [{0}] ended without a result", Id.Name);
            }
        }
    }

    /// <summary>
    /// What a test's handler works through: its parameters, its trace and its result.
    /// </summary>
    public interface ITestHelper : ISimpleTraceLog
    {
        IGenHealthCheckModel Model { get; }
        IDictionary<string, string> Parameters { get; }

        /// <summary>
        /// False once the test has failed or been skipped.
        /// </summary>
        bool CanContinue { get; }

        void SetInProgress();
        void SetFinalStatusOK();
        void SetFinalStatusFailed(int resultCode, string format, params object[] args);
    }

    internal class TestHelper : ITestHelper
    {
        private readonly SingleTest _test;

        public TestHelper(SingleTest test, IGenHealthCheckModel model)
        {
            _test = test;
            Model = model;
        }

        public IGenHealthCheckModel Model { get; private set; }

        public IDictionary<string, string> Parameters
        {
            get { return _test.Parameters; }
        }

        public bool CanContinue
        {
            get { return _test.Status != TestStatus.Failed && _test.Status != TestStatus.Skipped; }
        }

        public string TraceMessage(string format, params object[] args)
        {
            return _test.TraceLog.TraceMessage(format, args);
        }

        public void SetInProgress()
        {
            _test.Status = TestStatus.InProgress;
        }

        public void SetFinalStatusOK()
        {
            _test.Status = TestStatus.Passed;
        }

        public void SetFinalStatusFailed(int resultCode, string format, params object[] args)
        {
            _test.Status = TestStatus.Failed;
            _test.ResultCode = resultCode;
            _test.ResultText = args == null || args.Length == 0 ? format : string.Format(format, args);
            TraceMessage(_test.ResultText);
        }

        public void SetSkipped()
        {
            _test.Status = TestStatus.Skipped;
        }
    }

    public interface ITestBuilder
    {
        ISingleTest BuildTest();
        ITestBuilder Clone();
    }

    public interface IHas1Parameter
    {
        ITestBuilder AddParameters(string parameter);
    }

    /// <summary>
    /// A test's builder: the product's builder subscribes its handler to Test.CurrentTestRun and runs its checks in
    /// SafeTestAction, which turns an exception into a failed result.
    /// </summary>
    public abstract class TestBuilder : ITestBuilder
    {
        public const int ERR_CODE_PARENT_DIR_NOT_EXISTS = -9001;
        public const int ERR_CODE_DIR_IN_RECYCLE_BIN = -9002;
        public const int ERR_CODE_NO_READ_WRITE_ACCESS = -9003;
        public const int ERR_CODE_UNEXPECTED_ERROR = -9004;

        private readonly SingleTest _test;

        protected TestBuilder(IGenHealthCheckModel model, TestInfoBase infoClass)
        {
            Model = model;
            InfoClass = infoClass;
            InfoClass.LoadTextDictionary();
            var exportedId = GetType().GetCustomAttributes(typeof(ExportTestIdAttribute), false).Cast<ExportTestIdAttribute>().FirstOrDefault();
            _test = new SingleTest(new TestId(exportedId != null ? exportedId.TestName : GetType().Name), infoClass);
            DescriptionArgs = new List<object>();
        }

        public IGenHealthCheckModel Model { get; private set; }

        public TestInfoBase InfoClass { get; private set; }

        public ISingleTest Test
        {
            get { return _test; }
        }

        /// <summary>
        /// The values the summary text ({0}, {1} ...) is filled with.
        /// </summary>
        public List<object> DescriptionArgs { get; private set; }

        public abstract ITestBuilder Clone();

        public void AddParameter(string key, string value)
        {
            _test.Parameters[key] = value;
        }

        public ISingleTest BuildTest()
        {
            string summary;
            if (InfoClass.Texts.TryGetValue(TestInfoBase.TEST_DISPLAY_SUMMARY, out summary))
            {
                _test.Description = string.Format(summary, DescriptionArgs.ToArray());
            }
            return _test;
        }

        protected void SafeTestAction(string actionName, ExecuteTestEventArgs e, Action<ITestHelper> action, bool isInUIMode)
        {
            RunSafely(actionName, e, action);
        }

        protected void SafeTestActionWithoutRegistry(string actionName, ExecuteTestEventArgs e, Action<ITestHelper> action, bool isInUIMode)
        {
            RunSafely(actionName, e, action);
        }

        private void RunSafely(string actionName, ExecuteTestEventArgs e, Action<ITestHelper> action)
        {
            var helper = new TestHelper(_test, Model);
            if (e.Cancel)
            {
                helper.TraceMessage("[{0}] skipped", actionName);
                helper.SetSkipped();
                return;
            }
            try
            {
                action(helper);
            }
            catch (Exception ex)
            {
                helper.TraceMessage("[{0}] failed", actionName);
                helper.SetFinalStatusFailed(ERR_CODE_UNEXPECTED_ERROR, InfoClass.Texts[ERR_CODE_UNEXPECTED_ERROR], ex.ExceptionToDetailsString(true));
            }
        }

        /// <summary>
        /// Fails the test when the directory lies in a recycle bin ($Recycle.Bin or RECYCLER).
        /// </summary>
        protected void IsDirectoryInRecycleBin(ITestHelper helper, string dir, string friendlyName)
        {
            var path = (dir ?? string.Empty).ToUpperInvariant();
            if (path.Contains(@"\$RECYCLE.BIN") || path.Contains(@"\RECYCLER"))
            {
                helper.SetFinalStatusFailed(ERR_CODE_DIR_IN_RECYCLE_BIN, InfoClass.Texts[ERR_CODE_DIR_IN_RECYCLE_BIN], friendlyName, dir);
            }
        }

        /// <summary>
        /// Writes a file into the directory (creating the directory if need be) and reads it back; fails the test when
        /// that is not possible. A directory made for the check is removed again when <paramref name="removeIfCreated"/>.
        /// </summary>
        protected void DoesDirectoryHaveReadWriteAccess(ITestHelper helper, string dir, string friendlyName, bool removeIfCreated)
        {
            var created = false;
            try
            {
                if (!Directory.Exists(dir))
                {
                    Directory.CreateDirectory(dir);
                    created = true;
                }
                var probe = Path.Combine(dir, string.Format("pihc_{0:N}.tmp", Guid.NewGuid()));
                File.WriteAllText(probe, "PIHC");
                var readBack = File.ReadAllText(probe);
                File.Delete(probe);
                if (readBack != "PIHC")
                {
                    throw new IOException("The text read back differs from the text written");
                }
                helper.TraceMessage("The {0} [{1}] can be written and read", friendlyName, dir);
            }
            catch (Exception ex)
            {
                helper.SetFinalStatusFailed(ERR_CODE_NO_READ_WRITE_ACCESS, InfoClass.Texts[ERR_CODE_NO_READ_WRITE_ACCESS], friendlyName, dir, ex.Message);
            }
            finally
            {
                if (created && removeIfCreated)
                {
                    try
                    {
                        Directory.Delete(dir, true);
                    }
                    catch (IOException)
                    {
                    }
                    catch (UnauthorizedAccessException)
                    {
                    }
                }
            }
        }

        /// <summary>
        /// The ready drive the path is on, or null when there is none (e.g. a drive letter this machine does not have).
        /// </summary>
        protected DriveInfo GetDriveFromPath(string path)
        {
            string root;
            try
            {
                root = Path.GetPathRoot(path);
            }
            catch (ArgumentException)
            {
                return null;
            }
            if (string.IsNullOrEmpty(root))
            {
                return null;
            }
            return DriveInfo.GetDrives().FirstOrDefault(d => string.Equals(d.Name.TrimEnd('\\', '/'), root.TrimEnd('\\', '/'), StringComparison.OrdinalIgnoreCase) && d.IsReady);
        }
    }
}

namespace Brarozo.GenHealthCheck.Sequence
{
    using Brarozo.GenHealthCheck.SingleTests;

    public interface ISingleTest
    {
        ITestId Id { get; }
        string Name { get; }
        string Description { get; }
        TestStatus Status { get; }
        int ResultCode { get; }
        string ResultText { get; }
        IDictionary<string, string> Parameters { get; }
        ITestRun CurrentTestRun { get; }

        /// <summary>
        /// Runs the test's handlers; a test whose handler set no final status ends failed.
        /// </summary>
        void Execute();
    }
}

namespace Brarozo.GenHealthCheck.SingleTests.Tests
{
    using Brarozo.GenHealthCheck.SingleTests;

    // The ids of the framework's own tests that the product's steps add (their builders are in GenericTests.cs).

    public static class TEST_GEN_HAS_REGISTRY_ACCESS_READ_HKLM_WRITE_HKCU_INFO
    {
        public static ITestId Id { get { return new TestId("TEST_GEN_HAS_REGISTRY_ACCESS_READ_HKLM_WRITE_HKCU"); } }
    }

    public static class TEST_GEN_IS_VALID_OS_INFO
    {
        public static ITestId Id { get { return new TestId("TEST_GEN_IS_VALID_OS"); } }
    }

    public static class TEST_GEN_ARE_EXISTING_MSIEXEC_PROCESSES_INFO
    {
        public static ITestId Id { get { return new TestId("TEST_GEN_ARE_EXISTING_MSIEXEC_PROCESSES"); } }
    }

    public static class TEST_GEN_MAP_ALL_KNOWN_DRIVES_AS_INVOKER_INFO
    {
        public static ITestId Id { get { return new TestId("TEST_GEN_MAP_ALL_KNOWN_DRIVES_AS_INVOKER"); } }
    }

    public static class TEST_GEN_SCAN_EXTENDED_OS_DATA_INFO
    {
        public static ITestId Id { get { return new TestId("TEST_GEN_SCAN_EXTENDED_OS_DATA"); } }
    }

    public static class TEST_GEN_GET_ENVIRONMENT_VARIABLES_INFO
    {
        public static ITestId Id { get { return new TestId("TEST_GEN_GET_ENVIRONMENT_VARIABLES"); } }
    }

    public static class TEST_GEN_GET_NET_FRAMEWORKS_INFO
    {
        public static ITestId Id { get { return new TestId("TEST_GEN_GET_NET_FRAMEWORKS"); } }
    }
}
