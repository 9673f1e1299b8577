// Stand-in for Brarozo.GenHealthCheck.UI (the WPF part of the maker's health-check framework, not in the
// repository): the view model bases of the wizard's shell, title, step area and steps. Only the members the wizard
// (017) uses.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.ComponentModel.DataAnnotations;
using System.Linq;
using System.Text;
using Brarozo.GenHealthCheck.AppProcessing;
using Brarozo.GenHealthCheck.Sequence;
using Brarozo.GenHealthCheck.Sequence.TestSteps;
using Brarozo.GenHealthCheck.SingleTests;
using Brarozo.GenHealthCheck.UI.ViewModels;
using Brarozo.GenHealthCheck.UI.ViewModels.Steps;
using Brarozo.IfxLite;
using Caliburn.Micro;

namespace Brarozo.GenHealthCheck.UI.ViewModels
{
    public interface ITitleView
    {
    }

    public interface IStepActivityViewModel
    {
        IStep CurrentStep { get; set; }
    }

    /// <summary>
    /// A screen over the master model: it hears the master, health and sequence models change.
    /// </summary>
    public abstract class ScreenEx : Screen
    {
        private IMasterModel _model;

        public IMasterModel Model
        {
            get
            {
                if (_model == null)
                {
                    _model = IoC.Get<IMasterModel>();
                    _model.PropertyChanged += (s, e) => OnMasterModelPropertyChanged(s, e);
                    if (_model.HealthModel != null)
                    {
                        _model.HealthModel.PropertyChanged += (s, e) => OnHealthModelPropertyChanged(s, e);
                    }
                    if (_model.SequenceModel != null)
                    {
                        _model.SequenceModel.PropertyChanged += (s, e) => OnSequenceModelPropertyChanged(s, e);
                    }
                }
                return _model;
            }
        }

        public IAppEventAggregator EventAggregator
        {
            get { return AppEventAggregator.Current; }
        }

        protected virtual void OnMasterModelPropertyChanged(object sender, PropertyChangedEventArgs e)
        {
        }

        protected virtual void OnHealthModelPropertyChanged(object sender, PropertyChangedEventArgs e)
        {
        }

        protected virtual void OnSequenceModelPropertyChanged(object sender, PropertyChangedEventArgs e)
        {
        }
    }

    /// <summary>
    /// The area that shows the current step: a new view model for each step (SetNewActivityView).
    /// </summary>
    public abstract class StepActivityViewModelBase : ScreenEx, IStepActivityViewModel
    {
        private IStep _currentStep;
        private object _singleStepView;

        public IStep CurrentStep
        {
            get { return _currentStep; }
            set
            {
                _currentStep = value;
                NotifyOfPropertyChange(() => CurrentStep);
                SetNewActivityView();
            }
        }

        public object SingleStepView
        {
            get { return _singleStepView; }
            set
            {
                _singleStepView = value;
                NotifyOfPropertyChange(() => SingleStepView);
            }
        }

        /// <summary>
        /// A step the product has no view model for is shown by its title.
        /// </summary>
        protected virtual void SetNewActivityView()
        {
            SingleStepView = new GenericStepViewModel(CurrentStep);
        }
    }

    /// <summary>
    /// One test in the summary lists.
    /// </summary>
    public class SummaryTestItemViewModel : PropertyChangedBase
    {
        private bool _showRowDetails;

        public SummaryTestItemViewModel(ISingleTest test)
        {
            Test = test;
        }

        public ISingleTest Test { get; private set; }

        public string Name
        {
            get { return Test.Name; }
        }

        public string ResultText
        {
            get { return Test.ResultText; }
        }

        public TestStatus Status
        {
            get { return Test.Status; }
        }

        public bool ShowRowDetails
        {
            get { return _showRowDetails; }
            set
            {
                _showRowDetails = value;
                NotifyOfPropertyChange(() => ShowRowDetails);
            }
        }
    }
}

namespace Brarozo.GenHealthCheck.UI.ViewModels.Steps
{
    using Brarozo.GenHealthCheck.UI.Framework;

    /// <summary>
    /// A step shown by its title only.
    /// </summary>
    public class GenericStepViewModel : SingleStepViewModelBase
    {
        public GenericStepViewModel(ISequenceItem step)
            : base(step)
        {
            DisplayName = step.Title;
        }
    }
}

namespace Brarozo.GenHealthCheck.UI.Framework
{
    public interface IShell
    {
    }

    /// <summary>
    /// The wizard's window: loads the models (LoadDataModels) once its view is there, then walks the phases and their
    /// steps with GoNext.
    /// </summary>
    public abstract class ShellViewModelBase : ScreenEx, IShell
    {
        private LinkedListNode<Sequence.Framework.IPhase> _phase;
        private int _stepIndex = -1;
        private readonly HashSet<Sequence.Framework.IPhase> _initialisedPhases = new HashSet<Sequence.Framework.IPhase>();

        public IMasterModel MasterModel
        {
            get { return Model; }
        }

        public IStepActivityViewModel MasterView
        {
            get { return IoC.Get<IStepActivityViewModel>(); }
        }

        public abstract IEnumerable<IResult> LoadDataModels();

        protected override void OnViewLoaded(object view)
        {
            base.OnViewLoaded(view);
            Coroutine.BeginExecute(LoadDataModels().GetEnumerator(), null, (s, e) => GoNext());
        }

        public bool CanGoNext
        {
            get { return Model.AreModelsLoaded && (MasterView.CurrentStep == null || MasterView.CurrentStep.CanContinue); }
        }

        /// <summary>
        /// Runs the current step's go-next action, then shows the next step (initialising its phase the first time).
        /// </summary>
        public void GoNext()
        {
            if (!Model.AreModelsLoaded)
            {
                return;
            }
            var current = MasterView.CurrentStep;
            var action = current == null ? Enumerable.Empty<IResult>() : current.ExecuteTheGoNextAction() ?? Enumerable.Empty<IResult>();
            Coroutine.BeginExecute(action.GetEnumerator(), null, (s, e) => ShowNextStep());
        }

        private void ShowNextStep()
        {
            var phases = Model.SequenceModel.Sequence.Phases;
            if (_phase == null)
            {
                _phase = phases.First;
            }
            while (_phase != null)
            {
                if (_initialisedPhases.Add(_phase.Value) && !_phase.Value.IsInitialised)
                {
                    _phase.Value.InitialiseItem();
                }
                if (++_stepIndex < _phase.Value.Steps.Count)
                {
                    var step = _phase.Value.Steps[_stepIndex];
                    step.InitialiseItem();
                    MasterView.CurrentStep = step;
                    NotifyOfPropertyChange(() => CanGoNext);
                    return;
                }
                _phase = _phase.Next;
                _stepIndex = -1;
            }
        }
    }

    /// <summary>
    /// The view model of one step: it hears the step's own changes.
    /// </summary>
    public class SingleStepViewModelBase : ScreenEx
    {
        public SingleStepViewModelBase(ISequenceItem step)
        {
            SequenceItem = step;
            if (step != null)
            {
                step.PropertyChanged += (s, e) => OnStepDataPropertyChanged(s, e);
            }
        }

        public ISequenceItem SequenceItem { get; private set; }

        protected virtual void OnStepDataPropertyChanged(object sender, PropertyChangedEventArgs e)
        {
        }
    }

    /// <summary>
    /// A step's view model whose properties carry validation attributes ([Required], [PathValidator] ...): HasErrors
    /// and GetErrors check them on the view model as it is now.
    /// </summary>
    public abstract class ValidatingSingleStepViewModel<T> : SingleStepViewModelBase, INotifyDataErrorInfo
        where T : ValidatingSingleStepViewModel<T>
    {
        protected ValidatingSingleStepViewModel(ISequenceItem step)
            : base(step)
        {
            PropertyChanged += (s, e) =>
            {
                if (!string.IsNullOrEmpty(e.PropertyName) && e.PropertyName != "HasErrors")
                {
                    var handler = ErrorsChanged;
                    if (handler != null)
                    {
                        handler(this, new DataErrorsChangedEventArgs(e.PropertyName));
                    }
                }
            };
        }

        public event EventHandler<DataErrorsChangedEventArgs> ErrorsChanged;

        public bool HasErrors
        {
            get { return Validate().Any(); }
        }

        public IEnumerable GetErrors(string propertyName)
        {
            return Validate().Where(r => string.IsNullOrEmpty(propertyName) || r.MemberNames.Contains(propertyName)).Select(r => r.ErrorMessage).ToList();
        }

        private List<ValidationResult> Validate()
        {
            var results = new List<ValidationResult>();
            foreach (var property in typeof(T).GetProperties().Where(p => p.GetCustomAttributes(typeof(ValidationAttribute), true).Any()))
            {
                var context = new ValidationContext(this) { MemberName = property.Name };
                Validator.TryValidateProperty(property.GetValue(this, null), context, results);
            }
            return results;
        }
    }

    /// <summary>
    /// A path that the file system accepts; rooted too when MustPathBeRooted. An empty value is left to [Required].
    /// </summary>
    [AttributeUsage(AttributeTargets.Property)]
    public class PathValidatorAttribute : ValidationAttribute
    {
        public bool MustPathBeRooted { get; set; }

        protected override ValidationResult IsValid(object value, ValidationContext validationContext)
        {
            var path = value as string;
            if (string.IsNullOrEmpty(path))
            {
                return ValidationResult.Success;
            }
            var errors = new StringBuilder();
            var isValid = false;
            if (MustPathBeRooted)
            {
                PathsEx.ValidatePath(path, errors, ref isValid);
            }
            else
            {
                isValid = path.IndexOfAny(System.IO.Path.GetInvalidPathChars()) < 0;
                if (!isValid)
                {
                    errors.AppendFormat("The path [{0}] holds invalid characters", path);
                }
            }
            return isValid ? ValidationResult.Success : new ValidationResult(errors.ToString().Trim(), new[] { validationContext.MemberName });
        }
    }
}
