// Stand-in for Brarozo.GenHealthCheck (the maker's health-check framework, not in the repository): the wizard's
// sequence of phases and steps, and the step bases a product's steps derive from. A step with tests runs them when
// it is initialised. Only the members the callers use.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.ComponentModel.Composition;
using System.Linq;
using Brarozo.Generic.Common.Types;
using Brarozo.GenHealthCheck.AppProcessing;
using Brarozo.GenHealthCheck.Sequence.Framework;
using Brarozo.GenHealthCheck.Sequence.TestSteps;
using Brarozo.GenHealthCheck.SingleTests;
using Caliburn.Micro;

namespace Brarozo.GenHealthCheck.Sequence
{
    /// <summary>
    /// A phase or a step of the wizard.
    /// </summary>
    public interface ISequenceItem : INotifyPropertyChanged
    {
        string Key { get; }
        string Title { get; }
        IGenHealthCheckModel Model { get; }
        void InitialiseItem();
    }

    public interface IStep : ISequenceItem
    {
        bool CanContinue { get; set; }
        InternalStatus InternalStatus { get; set; }
        string NextStepLabel { get; set; }
        bool CanExecuteTheGoPrevAction { get; }
        IEnumerable<IResult> ExecuteTheGoNextAction();
    }

    public interface IStep_NewInstallDirectory : IStepBase_InputFields, IStep
    {
        string InstallDir { get; set; }
    }

    public interface IStep_NewDataDirectory : IStepBase_InputFields, IStep
    {
        string DataDir { get; set; }
    }

    public interface IStep_FinalSummary : IStep
    {
        string ActionSummaryText { get; }
        bool HasAgreedFinalScreen { get; set; }
    }

    public interface IStep_RemoveExistingInstallation : IStepBase_InputFields, IStep
    {
    }

    /// <summary>
    /// The welcome step of a Lanviria installer (the framework's welcome view shows it).
    /// </summary>
    public interface IStep_LanviriaWelcome : IStep
    {
    }

    /// <summary>
    /// The phases of the wizard, in order.
    /// </summary>
    public interface ISequence
    {
        IGenHealthCheckModel Model { get; }
        LinkedList<IPhase> Phases { get; }
    }

    [Export(typeof(ISequence))]
    [PartCreationPolicy(CreationPolicy.Shared)]
    public class Sequence : ISequence
    {
        [ImportingConstructor]
        public Sequence(IGenHealthCheckModel model)
        {
            Model = model;
            Phases = new LinkedList<IPhase>();
        }

        public IGenHealthCheckModel Model { get; private set; }

        public LinkedList<IPhase> Phases { get; private set; }
    }

    public interface ISequenceModel : INotifyPropertyChanged
    {
        ISequence Sequence { get; }
        bool HasSkipAllOption { get; }

        /// <summary>
        /// Every test of every step added so far.
        /// </summary>
        IEnumerable<ISingleTest> AllTests { get; }

        /// <summary>
        /// Puts the product's phases into the sequence.
        /// </summary>
        void InitialiseItem();
    }

    public abstract class SequenceModelBase : PropertyChangedBase, ISequenceModel
    {
        protected SequenceModelBase(string name, IGenHealthCheckModel model, ISequence sequence)
        {
            Name = name;
            Model = model;
            Sequence = sequence;
        }

        public string Name { get; private set; }

        public IGenHealthCheckModel Model { get; private set; }

        public ISequence Sequence { get; private set; }

        public bool HasSkipAllOption { get; set; }

        public IEnumerable<ISingleTest> AllTests
        {
            get { return Sequence.Phases.SelectMany(p => p.Steps).OfType<IStepWithTests>().SelectMany(s => s.Tests); }
        }

        public abstract void InitialiseItem();
    }
}

namespace Brarozo.GenHealthCheck.Sequence.Framework
{
    public interface IPhase : ISequenceItem
    {
        List<IStep> Steps { get; }
        bool IsInitialised { get; set; }
    }

    public abstract class PhaseBase : PropertyChangedBase, IPhase
    {
        protected readonly ILog _log;

        protected PhaseBase(string key, ISequence parent, string title)
        {
            Key = key;
            Title = title;
            Parent = parent;
            Steps = new List<IStep>();
            _log = LogManager.GetLog(GetType());
        }

        public string Key { get; private set; }

        public string Title { get; private set; }

        public ISequence Parent { get; private set; }

        public IGenHealthCheckModel Model
        {
            get { return Parent.Model; }
        }

        public List<IStep> Steps { get; private set; }

        public bool IsInitialised { get; set; }

        public abstract void InitialiseItem();
    }

    public abstract class StepBase : PropertyChangedBase, IStep
    {
        protected readonly ILog _log;
        private bool _canContinue;
        private InternalStatus _internalStatus;

        protected StepBase(string key, IGenHealthCheckModel model, string title, IPhase parentPhase)
        {
            Key = key;
            Model = model;
            Title = title;
            ParentPhase = parentPhase;
            NextStepLabel = "Next";
            _log = LogManager.GetLog(GetType());
        }

        public string Key { get; private set; }

        public string Title { get; private set; }

        public IGenHealthCheckModel Model { get; private set; }

        public IPhase ParentPhase { get; private set; }

        public string NextStepLabel { get; set; }

        public bool IsInitialised { get; private set; }

        public IAppEventAggregator EventAggregator
        {
            get { return AppEventAggregator.Current; }
        }

        public bool CanContinue
        {
            get { return _canContinue; }
            set
            {
                _canContinue = value;
                NotifyOfPropertyChange(() => CanContinue);
            }
        }

        public InternalStatus InternalStatus
        {
            get { return _internalStatus; }
            set
            {
                _internalStatus = value;
                NotifyOfPropertyChange(() => InternalStatus);
            }
        }

        public virtual bool CanExecuteTheGoPrevAction
        {
            get { return true; }
        }

        public virtual void InitialiseItem()
        {
            SetInitialised();
        }

        public abstract IEnumerable<IResult> ExecuteTheGoNextAction();

        protected void SetInitialised()
        {
            IsInitialised = true;
        }

        /// <summary>
        /// The step is done: marks it completed and asks the shell to read the navigation flags again.
        /// </summary>
        protected IEnumerable<IResult> DefaultExecuteTheGoNextAction()
        {
            yield return new DelegateResult(() =>
            {
                InternalStatus = InternalStatus.COMPLETED;
                RefreshNavFlags();
            });
        }

        protected void RefreshNavFlags()
        {
            NotifyOfPropertyChange(() => CanContinue);
            EventAggregator.PublishOnCurrentThread(AppUIActionMsg.SendRecheckNavStatusMessage(this));
        }
    }

    public interface IStepBase_InputFields
    {
        /// <summary>
        /// Whether what the user entered can be used (the view sets it from its validation).
        /// </summary>
        bool HasValidSettings { get; set; }
    }

    public abstract class StepBase_InputFields : StepBase, IStepBase_InputFields
    {
        private bool _hasValidSettings;

        protected StepBase_InputFields(string key, IGenHealthCheckModel model, string title, IPhase parentPhase)
            : base(key, model, title, parentPhase)
        {
        }

        public virtual bool HasValidSettings
        {
            get { return _hasValidSettings; }
            set
            {
                _hasValidSettings = value;
                CanContinue = value;
            }
        }
    }

    public interface IStepWithTests : IStep
    {
        List<ISingleTest> Tests { get; }
    }

    /// <summary>
    /// A step that runs tests: InitialiseItem adds them (InitialiseTests) and runs each in turn; the step can continue
    /// when none failed.
    /// </summary>
    public abstract class StepBase_WithTests : StepBase, IStepWithTests
    {
        protected StepBase_WithTests(string key, IGenHealthCheckModel model, string title, IPhase parentPhase)
            : base(key, model, title, parentPhase)
        {
            Tests = new List<ISingleTest>();
        }

        public List<ISingleTest> Tests { get; private set; }

        protected ITestFramework TestFrwx
        {
            get { return Model.TestFrwx; }
        }

        public abstract void InitialiseTests();

        public override void InitialiseItem()
        {
            SetInitialised();
            InternalStatus = InternalStatus.BUSY;
            Tests.Clear();
            InitialiseTests();
            foreach (var test in Tests)
            {
                test.Execute();
            }
            InternalStatus = InternalStatus.HasFinishedRunning;
            CanContinue = !Tests.GetFilteredTests(TestStatus.Failed).Any();
        }

        public override IEnumerable<IResult> ExecuteTheGoNextAction()
        {
            return DefaultExecuteTheGoNextAction();
        }
    }

    /// <summary>
    /// The first screen: texts the product's step fills in.
    /// </summary>
    public abstract class StepBase_Welcome : StepBase
    {
        protected StepBase_Welcome(string key, IGenHealthCheckModel model, string title, IPhase parentPhase)
            : base(key, model, title, parentPhase)
        {
            CanSkipAllTests = true;
        }

        public bool CanDisplayReleaseNotesLink { get; set; }

        public bool CanSkipAllTests { get; set; }

        public string WelcomeMessage1 { get; set; }

        public string ReleaseNotesUrl { get; set; }

        public override IEnumerable<IResult> ExecuteTheGoNextAction()
        {
            return DefaultExecuteTheGoNextAction();
        }
    }
}

namespace Brarozo.GenHealthCheck.Sequence.Steps
{
    /// <summary>
    /// The framework's licence step: the user can go on once the licence is agreed.
    /// </summary>
    public class Step_LicenceAgreement : StepBase
    {
        private bool _hasAgreedLicence;

        public Step_LicenceAgreement(IGenHealthCheckModel model, IPhase parentPhase)
            : base("STEP_LICENCE_AGREEMENT", model, "Licence Agreement", parentPhase)
        {
        }

        public bool HasAgreedLicence
        {
            get { return _hasAgreedLicence; }
            set
            {
                _hasAgreedLicence = value;
                CanContinue = value;
                NotifyOfPropertyChange(() => HasAgreedLicence);
            }
        }

        public override void InitialiseItem()
        {
            SetInitialised();
            InternalStatus = InternalStatus.AWAITING_INPUT;
            CanContinue = HasAgreedLicence;
        }

        public override IEnumerable<IResult> ExecuteTheGoNextAction()
        {
            return DefaultExecuteTheGoNextAction();
        }
    }
}

namespace Brarozo.GenHealthCheck.Sequence.Phases
{
    /// <summary>
    /// The framework's operating-system phase. Its own checks are not in the repository: the stand-in adds no step.
    /// </summary>
    public class PhaseOperatingSystemValidation : PhaseBase
    {
        public PhaseOperatingSystemValidation(ISequence parent, ISequenceModel sequenceModel)
            : base("PHASE_OPERATING_SYSTEM_VALIDATION", parent, "Operating System Validation")
        {
        }

        public override void InitialiseItem()
        {
            IsInitialised = true;
        }
    }
}

namespace Brarozo.GenHealthCheck.Sequence.TestSteps
{
    public enum TestStatus
    {
        NotRun,
        InProgress,
        Passed,
        Failed,
        Warning,
        Skipped
    }

    public static class TestStepsExtensions
    {
        public static List<ISingleTest> GetFilteredTests(this IEnumerable<ISingleTest> tests, TestStatus status)
        {
            return tests.Where(t => t.Status == status).ToList();
        }
    }
}
