namespace Brarozo.GenHealthCheck.Sequence
{
  using System;
  using System.Collections.Generic;
  using System.ComponentModel.Composition;
  using System.Linq;
  using System.Text;
  using Caliburn.Micro;
  using GenHealthCheck.Framework;
  using GenHealthCheck.Lanviria;
  using GenHealthCheck.Lanviria.Model;
  using GenHealthCheck.Sequence.Framework;
  using Brarozo.Generic;
  using Brarozo.Lanviria;
  using Brarozo.Lanviria.Common;


  /// <summary>
  /// Created per import (NonShared), so each import gets its own step with its own selection state.
  /// </summary>
  [Export(typeof(IStep_NewOrMigrateDecision))]
  [PartCreationPolicy(CreationPolicy.NonShared)]
  public class Step_NewOrMigrateDecision : StepBase_InputFields, IStep_NewOrMigrateDecision
  {
    private bool _usingNewInstall = false;
    private bool _usingExistingDirectories = false;
    public Step_NewOrMigrateDecision(IGenHealthCheckModel model, IPhase parent)
      : base("STEP_NEW_OR_MIGRATE_DECISION", model, "Installation Type", parent)
    { }


    public override void InitialiseItem()
    {
      //---------------------------------
      _log.Info("{0} Key={1}: InitialiseItem", this.GetType(), this.Key); // Trace the init
      SetInitialised();
      //---------------------------------
      //Force the user to make a selection based on detected state.
      //
      //If its detected install then the user can
      //       Do an upgrade
      //       Do a Migration
      //
      //If its a new directory system then dow an upgrade or a new install
      //
      //If its a new computer then do a new install.
      //
      // 1.CanContinue => to false to meke the user revisit this screen.
      // 2.Stop navigating until the user has made an approriate selection.
      this.IsUnlocked = true;  // At this point we can revisit this step...
      // The step can be revisited, but moving on stays off until one of the two choices sets
      // CanContinue.
      this.CanContinue = false;  // Disable moving next until an appropriate selection has been made.
      //keep a copy of the detected state.
      LockedInstallTypeAction = this.Model.ActiveInstall.InstallTypeAction;
      InternalStatus = Brarozo.Generic.Common.Types.InternalStatus.AWAITING_INPUT;

      // Grab the preconfigured directories from the system...
      var lanviriaDirectories = Model.TestFrwx.PcInfo.DetectedState.TestedDirectories.FirstOrDefault();
      // If no tested directories were detected, InstallDir stays null, and choosing existing
      // directories then sets no directories in ExecuteTheGoNextAction.
      if (lanviriaDirectories != null)
      {
        this.InstallDir = lanviriaDirectories.ToLanviriaInstallDirectoryInfo();
      }
    }

    public DetectedStateType LockedInstallTypeAction { get; set; }

    /// <summary>
    /// If Yes (UnLocked) then allow the user to change the install type.
    /// </summary>
    public bool IsUnlocked { get; set; } // false

    /// <summary>
    /// Choose the path system. Move onto the configutation step.
    /// </summary>
    public bool UsingNewInstall
    {
      get
      {
        return _usingNewInstall;
      }
      set
      {
        // Acts only on a real change, so rebinding the same value sets no install type and sends
        // no notification.
        if (!_usingNewInstall.Equals(value))
        {
          _usingNewInstall = value;
          // Clearing the flag leaves InstallTypeAction and CanContinue as they were; only setting
          // it chooses NEW.
          if (_usingNewInstall)
          {
            Model.ActiveInstall.InstallTypeAction = DetectedStateType.NEW;
            this.CanContinue = true;  // Input seems right to allow continue
          }

          NotifyOfPropertyChange(() => this.HasValidSettings); // Refresh Confirm button
        }
      }
    }

   /// <summary>
   /// Move on to the configuration step
   /// </summary>
    public bool UsingExistingDirectories
    {
      get
      {
        return _usingExistingDirectories;
      }
      set
      {
        if (!_usingExistingDirectories.Equals(value))
        {
          _usingExistingDirectories = value;
          if (_usingExistingDirectories) // True?
          {
            Model.ActiveInstall.InstallTypeAction = DetectedStateType.MIGRATE;
            this.CanContinue = true;  // Input seems right to allow continue
          }

          NotifyOfPropertyChange(() => this.HasValidSettings); // Refresh Confirm button

        }
      }
    }

    public ILanviriaInstallDirectoryInfo InstallDir { get; private set; }

    /// <summary>
    /// Valid once either choice has been made, whatever the detected type was.
    /// </summary>
    public override bool HasValidSettings
    {
      get
      {
        return this.Model.ActiveInstall.InstallTypeAction == DetectedStateType.MIGRATE ||
               this.Model.ActiveInstall.InstallTypeAction == DetectedStateType.NEW;
      }
    }

    public DetectedStateType InstallTypeAction
    {
      get
      {
        return this.Model.ActiveInstall.InstallTypeAction;
      }
      set
      {
        this.Model.ActiveInstall.InstallTypeAction = value;
        // CanContinue follows validity here, unlike the two checkbox setters, which only ever turn
        // it on.
        this.CanContinue = this.HasValidSettings;
        NotifyOfPropertyChange(() => this.InstallTypeAction);
        RefreshNavFlags();
      }
    }

    /// <summary>
    /// SPECIALISED BEHAVIOUR.
    /// 
    /// When you are performing the installation it trashes your confguration settings and restores the test values....
    /// So we have to preserv user effect and propogate it after we trash the install defaults.
    /// </summary>
    /// <returns></returns>
    /// 
    public override IEnumerable<IResult> ExecuteTheGoNextAction()
    {
      // ResetConfiguration clears InstallTypeAction along with the rest, so the user's choice is
      // saved first and written back afterwards.
      if (InternalStatus == Brarozo.Generic.Common.Types.InternalStatus.AWAITING_INPUT)
      {
        // If we did not do an install remove the trashed reset values....
        DetectedStateType tempInstallTypeAction = this.InstallTypeAction;  // Save which option the user selected.
        this.Model.ActiveInstall.ResetConfiguration(); // Result0 : Trash current install configuration...
        this.Model.ActiveInstall.InstallTypeAction = tempInstallTypeAction; // Force the installation type to be correct...
      }

      // Prepare the screen for the users next selection...
      if (InternalStatus == Brarozo.Generic.Common.Types.InternalStatus.AWAITING_INPUT &&
          (this.InstallTypeAction == DetectedStateType.MIGRATE ||
           this.InstallTypeAction == DetectedStateType.NEW))
      {
        //This is important. I disable the screen them i do the screen setting update!
        yield return new DelegateResult(() =>
        {
          InternalStatus = Brarozo.Generic.Common.Types.InternalStatus.BUSY;
          this.CanContinue = false; // Stop the user moving on to use actions
          EventAggregator.PublishOnCurrentThread(AppUIActionMsg.SendRecheckNavStatusMessage(this));
        });

        // Local scope : This is important .. if an install type cannot be detected then we should nto push the details to the general install.
        bool haveValidInstallDetails = false;
        var UserConfig = Model.ActiveInstall.UserConfigFile as LanviriaUserConfigFile;

        // 1. Set the input visual state...
        if (this.UsingNewInstall)
        {
          // A new install always takes the default folders, never the detected ones.
          var defs = new Brarozo.Lanviria.Detection.DefaultDirs(); // Extra code to make it more testable...
          UserConfig.InstallDir = defs.InstallDir;
          UserConfig.DataDir = defs.DataDir;
        }
        else if (this.UsingExistingDirectories && this.InstallDir != null)
        {
          UserConfig.InstallDir = InstallDir.InstallDir;
          UserConfig.DataDir = InstallDir.DataDir;

          // Only the migrate path with existing directories counts as valid details; a new install
          // leaves haveValidInstallDetails false, so the controls stay unlocked.
          if (Model.ActiveInstall.InstallTypeAction == DetectedStateType.MIGRATE)
          {
            haveValidInstallDetails = true;
          }
        }

        //The command line args are trash at this point, so we have to build up.
        //the correct arguemnts...
        var additionalInstallerArgs = new StringBuilder(Model.ActiveInstall.InstallerExeArgs);
        // Adds PIHC_IS_NEW_OR_MIGRATE with a backslash-escaped quoted value, e.g. `
        // PIHC_IS_NEW_OR_MIGRATE=\"Migrate\" `. Each pass through this branch appends another copy
        // to the existing args.
        if (this.InstallTypeAction == DetectedStateType.MIGRATE)
        {
          additionalInstallerArgs
            .AppendFormat(" {0}=", "PIHC_IS_NEW_OR_MIGRATE").Append('\\').Append('"').Append("Migrate").Append('\\').Append('"').Append(" ");
        }
        else if (this.InstallTypeAction == DetectedStateType.NEW)
        {
          //large steps add new install option to the additional options to the InstallerExe cmd line arg.
          additionalInstallerArgs
              .AppendFormat(" {0}=", "PIHC_IS_NEW_OR_MIGRATE").Append('\\').Append('"').Append("New").Append('\\').Append('"').Append(" ");
        }

        // The base arguments are assumed to be rebuilt by the reset above; otherwise the flag
        // would pile up.
        Model.ActiveInstall.InstallerExeArgs = additionalInstallerArgs.ToString();

        yield return new DelegateResult(() =>
        {
          InternalStatus = Brarozo.Generic.Common.Types.InternalStatus.COMPLETED;
          this.CanContinue = true;
          EventAggregator.PublishOnCurrentThread(AppUIActionMsg.SendRecheckNavStatusMessage(this));
        });

        //Force a recheck by setting a dummy message...
        yield return new DelegateResult(() =>
        {
          if (haveValidInstallDetails)
          {
            LockStepControls();
            this.CanContinue = true;
          }

          EventAggregator.PublishOnCurrentThread(AppUIActionMsg.SendRecheckNavStatusMessage(this));
        });

        // Read when the iterator reaches this point, that is after the earlier results ran, and
        // the COMPLETED result has already set CanContinue to true.
        if (this.CanContinue)
        {
          //Check that the properties of the Install directory mean that we should allow the user to select this option...
          foreach (var item in DefaultExecuteTheGoNextAction()) yield return item;
        }
      }
      else
      {
        // Once the step is no longer awaiting input, the earlier choice is kept and only the lock
        // is reapplied.
        LockStepControls();
        foreach (var item in DefaultExecuteTheGoNextAction()) yield return item;
      }
    }

    /// <summary>
    /// Marks the step done, blocks further changes, and records the final choice as the locked
    /// type.
    /// </summary>
    private void LockStepControls()
    {
      InternalStatus = Brarozo.Generic.Common.Types.InternalStatus.COMPLETED;
      IsUnlocked = false;
      LockedInstallTypeAction = InstallTypeAction;
    }
  }
}
