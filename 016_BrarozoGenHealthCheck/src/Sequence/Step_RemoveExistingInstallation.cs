/*
 * Defines a wizard step titled Lanviria Uninstallation that starts with CanContinue false and
 * status IN_HIBERNATE, then moves next only through the base class's default go-next results while
 * always reporting that going back is unavailable.
 */
namespace Brarozo.GenHealthCheck.Sequence
{
  using System.Collections.Generic;
  using System.ComponentModel.Composition;
  using Caliburn.Micro;
  using GenHealthCheck.Framework;
  using GenHealthCheck.Sequence.Framework;
  using Brarozo.Generic;
  using Brarozo.Generic.Common.Types;

  public class Step_RemoveExistingInstallation : StepBase_InputFields, IStep_RemoveExistingInstallation
  {
    /// <summary>
    /// Readonly and only ever set to false, so CanExecuteTheGoPrevAction reports false for the
    /// whole life of the step.
    /// </summary>
    private readonly bool _canExecuteTheGoPrevAction = false;
    public Step_RemoveExistingInstallation(IGenHealthCheckModel model, IPhase parent)
      : base("STEP_REMOVE_EXISTING_INSTALL", model, "Lanviria Uninstallation", parent)
    { }

    public override void InitialiseItem()
    {
      //---------------------------------
      _log.Info("{0} Key={1}: InitialiseItem", this.GetType(), this.Key); // Trace the init
      SetInitialised();
      //---------------------------------
      this.CanContinue = false;  // 2.Stop navigating until the user has seen this screen.
      this.InternalStatus = InternalStatus.IN_HIBERNATE; // 15_Remove Existing Installation has a non standard click through mode.

    }

    public override IEnumerable<IResult> ExecuteTheGoNextAction()
    {
      // Moving next adds no step-specific logic; it returns the base class's default sequence
      // unchanged.
      return DefaultExecuteTheGoNextAction();
    }

    public override bool CanExecuteTheGoPrevAction { get { return _canExecuteTheGoPrevAction; } }
  }
}
