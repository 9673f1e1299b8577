/*
 * Keeps installer dialog navigation state across custom-action calls. Initialise clears the dialog
 * fields, reads CURRENT_DIALOG and rebuilds the history stack from the DIALOG_STACK session
 * property. Derived classes then choose the next or previous dialog through the Determine methods
 * and the NextDialog and PrevDialog setters, which mirror each choice into NEXT_DIALOG or
 * PREV_DIALOG and set IsDialogFound. ReportIsDialogFoundStatus writes the stack back to session
 * and records success or an error state. Installer flags come from the session or, when method
 * data demands registry-only access, from registry values that CopyInstallerFlagsToRegistry
 * writes.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using Brarozo.GenInstaller.CustomAction.Framework;
using Microsoft.Deployment.WindowsInstaller;
using Microsoft.Win32;
using Brarozo.IfxLite;


namespace Brarozo.GenInstaller.CustomAction.Model
{
    public abstract class NavigationHelperBase : INavigationHelper, IHasUniversalHelperParent
    {
        internal InstallerDialog _currentDialog;
        internal InstallerDialog _nextDialog;
        internal InstallerDialog _prevDialog;
        /// <summary>
        /// Dialogs visited going forward, with the most recent on top; Initialise replaces it
        /// wholesale with the stack parsed from session.
        /// </summary>
        internal Stack<InstallerDialog> _dialogStack=new Stack<InstallerDialog>();
      
        /// <summary>
        /// Filled on first use of SessionHelper, so UnivHelper must be assigned before any session
        /// property is read.
        /// </summary>
        internal ISessionHelper _sessionHelper=null;

        #region initeralising methods

        /// <summary>
        /// Each derived class supplies how the next dialog is chosen for a new install, update,
        /// patch and repair, and how SpoofNextDlg maps one dialog to another.
        /// </summary>
        public abstract void DetermineNewForwardSequence();
        public abstract void DetermineUpdateForwardSequence();
        public abstract void DeterminePatchForwardSequence();
        public abstract void DetermineRepairForwardSequence();
        public abstract InstallerDialog SpoofNextDlg(InstallerDialog dlg);

        /// <summary>
        /// Must run before navigation in each call: Reset clears current, next and previous, and
        /// the stack is rebuilt from session, so pushes from an earlier call survive only if
        /// SaveStackToSession ran. IsDialogFound starts false so only this call's choice counts.
        /// </summary>
        public void Initialise(bool isNextButton)
        {
            Reset();
            IsNextButton = isNextButton;

            //Start from the current dialog
            _currentDialog = DialogHelper.ToDialogEnum(SessionHelper["CURRENT_DIALOG"]);
            IsDialogFound = false;

            //Now populate model from session variable
            _dialogStack = DialogHelper.PopulateStack(SessionHelper["DIALOG_STACK"]);
        }

      
        #endregion

        #region Properties
        public IUniversalHelper UnivHelper { get; set; }
        protected bool IsStackEmpty { get { return _dialogStack.Count == 0; } }
        /// <summary>
        /// Resolved lazily from UnivHelper.Model and cached in _sessionHelper.
        /// </summary>
        internal ISessionHelper SessionHelper
        {
            get
            {
                if (_sessionHelper == null)
                {
                    _sessionHelper = UnivHelper.Model.SessionHelper;
                }
                return _sessionHelper;
            }
        }


        /// <summary>
        /// Throws on an empty stack; callers test IsStackEmpty first.
        /// </summary>
        protected InstallerDialog TopOfStack
        {
            get
            {
                if (IsStackEmpty)
                    throw new InvalidOperationException("Must check the stack is not empty before checking the top of stack");
                return _dialogStack.Peek();
            }
        }


        public bool IsNextButton { get; internal set; }
        /// <summary>
        /// Simply the inverse of IsNextButton, so every call is treated as either Next or Back.
        /// </summary>
        public bool IsPrevButton { get { return !IsNextButton; } }

        public bool IsDialogFound { get; set; }
        public InstallerDialog CurrentDialog
        {
            get
            {
                return _currentDialog;
            }
            set
            {
                _currentDialog = value;
            }
        }
        /// <summary>
        /// Setting records the dialog in session, then pushes it only when a dialog has been found
        /// and it differs from the current top, so assigning the same dialog twice leaves one stack
        /// entry. IsDialogFound can already be true from an earlier assignment, in which case
        /// PushDialogOnToStack decides, pushing only what DialogHelper.IsAnActualDialog accepts.
        /// </summary>
        public InstallerDialog NextDialog
        {
            get
            {
                return _nextDialog;
            }
            set
            {
                value = SetNextDialogInternal(value);
               

                if (IsDialogFound)
                {
                    if (IsStackEmpty || (!IsStackEmpty && (TopOfStack != value)))
                    {
                        PushDialogOnToStack(value);
                    }
                }
            }
        }

        /// <summary>
        /// Unlike NextDialog, this never touches the stack; DetermineCommonBackSequence pops before
        /// assigning it.
        /// </summary>
        public InstallerDialog PrevDialog
        {
            get
            {
                return _prevDialog;
            }
            set
            {
                _prevDialog = value;
                SessionHelper["PREV_DIALOG"] = DialogHelper.ToDialogText(value);
                UnivHelper.TraceMessage("Setting [PREV_DIALOG] = [{0}]", SessionHelper["PREV_DIALOG"]);
                if (value != InstallerDialog.None)
                {
                    IsDialogFound = true;
                }
            }
        }

        /// <summary>
        /// IsDialogFound only goes from false to true here; assigning None never clears it.
        /// </summary>
        internal InstallerDialog SetNextDialogInternal(InstallerDialog dlg)
        {
            _nextDialog = dlg;
            SessionHelper["NEXT_DIALOG"] = DialogHelper.ToDialogText(dlg);
            UnivHelper.TraceMessage("Setting [NEXT_DIALOG] = [{0}]", SessionHelper["NEXT_DIALOG"]);
            if (dlg != InstallerDialog.None)
            {
                IsDialogFound = true;
            }
            return dlg;
        }

        #endregion

        #region other methods
        public void PushDialogOnToStack(InstallerDialog dlg)
        {
            if (DialogHelper.IsAnActualDialog(dlg))
            {
                _dialogStack.Push(dlg);
            }
        }

        /// <summary>
        /// Sets the next dialog and IsDialogFound without adding the dialog to the back-navigation
        /// stack.
        /// </summary>
        public void SetNextDialogWithoutStack(InstallerDialog dlg)
        {
            SetNextDialogInternal(dlg);
         
        }
        /// <summary>
        /// A mismatch between the top and CurrentDialog only traces a warning; the top is still
        /// popped and returned.
        /// </summary>
        public InstallerDialog PopDialogFromStack()
        {
            if (IsStackEmpty)
                throw new InvalidOperationException("Must check the stack is not empty before attempting to pop the stack");
            if (TopOfStack != CurrentDialog)
            {
                UnivHelper.TraceMessage("****** WARNING CurrentDialog = [{0}]/ TopOfSack = [{1}] mismatch", CurrentDialog, TopOfStack);
            }

            var dlg = _dialogStack.Pop();
            return dlg;
        }
        /// <summary>
        /// Serialised with DialogHelper into DIALOG_STACK, which the next Initialise parses back.
        /// </summary>
        public void SaveStackToSession()
        {
            //save the dialog stack in session
            var result = DialogHelper.ConvertStackToString(_dialogStack, UnivHelper);
            UnivHelper.SetAndTraceSessionVariable("DIALOG_STACK", result);
        }

        /// <summary>
        /// If nextDialog is already on the stack, everything above it is popped, unwinding to its
        /// earlier occurrence; the NextDialog setter then finds it on top and does not push it
        /// again. Example: stack A,B,C with C on top and nextDialog B pops C, leaves A,B, and no
        /// second B is pushed.
        /// </summary>
        public void SetNextDialogWithStackInfiniteLoopCheck(InstallerDialog nextDialog)
        {
            //Ensure no loop entered bu going back and finding a previous occurrance that matches this
            var exists = _dialogStack.ToArray().Where(item => item == nextDialog).FirstOrDefault() != InstallerDialog.None;
            if (exists)
            {
                // Each pass goes through PopDialogFromStack, so it may trace mismatch warnings
                // against CurrentDialog.
                while (TopOfStack != nextDialog)
                {
                    PopDialogFromStack();
                }
            }

            //Push dialog into the stack
            NextDialog = nextDialog;
        }

        /// <summary>
        /// Clears only the three dialog fields; the stack and IsDialogFound are left for Initialise
        /// to replace.
        /// </summary>
        internal void Reset()
        {
            _currentDialog = InstallerDialog.None;
            _nextDialog = InstallerDialog.None;
            _prevDialog = InstallerDialog.None;


        }

        /// <summary>
        /// Only dialogs that IsAnActualDialog accepts, and only in a non-silent install, move the
        /// state to Listening.
        /// </summary>
        public void SetWaitingForDialogState(InstallerDialog dlg)
        {
            if (DialogHelper.IsAnActualDialog(dlg) && !UnivHelper.IsSilentInstall) 
            {
                UnivHelper.SetInstallationState(InstallationState.Listening, "About to load {0} dialog", dlg);
            }
        }



        /// <summary>
        /// Ends a navigation call. The stack is saved whether or not a dialog was found. On success
        /// Result is Success and the state becomes Listening for the chosen next or previous
        /// dialog; on failure the matching property is set to None, variables are dumped and the
        /// state becomes Error with the traced message as reason.
        /// </summary>
        public void ReportIsDialogFoundStatus()
        {
            //Save the stack to session and set the installation state to Listening
            SaveStackToSession();
            


            if (IsDialogFound)
            {
                UnivHelper.Result = ActionResult.Success;
                InstallerDialog dlg = InstallerDialog.None;
                if (IsNextButton)
                {
                    UnivHelper.TraceMessage("[CURRENT_DIALOG]=[{0}] --> [NEXT_DIALOG]=[{1}]", CurrentDialog, NextDialog);
                    dlg = NextDialog;
                }
                else
                {
                    //this is previous button
                    UnivHelper.TraceMessage("[CURRENT_DIALOG]=[{0}] --> [PREV_DIALOG]=[{1}]", CurrentDialog, PrevDialog);
                    dlg = PrevDialog;
                }

                SetWaitingForDialogState(dlg);

            }
            else
            {
                UnivHelper.Result = ActionResult.Failure;
                string msgDlg = IsNextButton ? "next" : "previous";
                //reset state as causes issues
                if (IsNextButton)
                {
                    // Goes through the setter so NEXT_DIALOG in session is rewritten;
                    // IsDialogFound is false in this branch and stays false, so nothing is pushed.
                    NextDialog=InstallerDialog.None;
                }
                else
                {
                    PrevDialog=InstallerDialog.None;
                }
                var reason = UnivHelper.TraceMessage("Unable to find {0} dialog from {1}", msgDlg, CurrentDialog);
                
                UnivHelper.DumpVariables();
                UnivHelper.SetInstallationState(InstallationState.Error, reason);
            }
        }
        #endregion

        #region virtual methods 
        /// <summary>
        /// Checks in order: REMOVE=ALL gives UNINSTALL; otherwise INSTALLPROCESS New without a
        /// major upgrade gives NEW, Patch gives PATCH, Repair or _IsMaintenance=Reinstall gives
        /// REPAIR, REPAIR_OR_REMOVE gives that mode, and anything else UPDATE. Example:
        /// INSTALLPROCESS=New with FLAGMAJORUPGRADE yes and no Reinstall falls through to UPDATE.
        /// Comparisons ignore case.
        /// </summary>
        public virtual GenericInstallMode GetInstallModeFromSession()
        {
            GenericInstallMode mode = GenericInstallMode.UNKNOWN;
            //Check REMOVE="ALL" - REMOVEALL
            string removeall = SessionHelper["REMOVE"];
            if (!removeall.Equals("ALL", StringComparison.OrdinalIgnoreCase))
            {
                string installprocess = SessionHelper["INSTALLPROCESS"];
                string ismaintenance = SessionHelper["_IsMaintenance"];
                if (!IsMajorUpgrade && installprocess.Equals("New", StringComparison.OrdinalIgnoreCase))
                {
                    mode = GenericInstallMode.NEW;

                }
                else if ( installprocess.Equals("Patch", StringComparison.OrdinalIgnoreCase))
                {
                    //if patch we just check this 
                    mode = GenericInstallMode.PATCH;
                   
                }
                else if (installprocess.Equals("Repair", StringComparison.OrdinalIgnoreCase) ||
                          ismaintenance.Equals("Reinstall", StringComparison.OrdinalIgnoreCase) )
                {
                    mode = GenericInstallMode.REPAIR;
                }
                else if (installprocess.Equals("REPAIR_OR_REMOVE", StringComparison.OrdinalIgnoreCase))
                {
                    mode = GenericInstallMode.REPAIR_OR_REMOVE;
                }
                else
                {
                    //otherwise we're an update
                    mode = GenericInstallMode.UPDATE;
                }

            }
            else
            {
                mode = GenericInstallMode.UNINSTALL;
            }
            UnivHelper.TraceMessage("InstallationMode is [{0}]", mode);
            return mode;
        }

        /// <summary>
        /// Comparisons here are ordinal and case-sensitive, unlike the session version; an
        /// unrecognised or empty value returns UNKNOWN, MajorUpgrade maps to UPDATE, and no value
        /// maps to UNINSTALL.
        /// </summary>
        public GenericInstallMode GetInstallModeFromRegistry()
        {
            GenericInstallMode mode = GenericInstallMode.UNKNOWN;

            //if we don't have session availability check reg value
            string result = UnivHelper.Reg.GetRegistryValueString("Installation Mode", "");
    
            if (result.Equals("MajorUpgrade"))
            {
                mode = GenericInstallMode.UPDATE;
            }
            else if (result.Equals("New"))
            {
                mode = GenericInstallMode.NEW;
            }
            else if (result.Equals("Repair"))
            {
                mode = GenericInstallMode.REPAIR;
            }
            else if (result.Equals("Patch"))
            {
                mode = GenericInstallMode.PATCH;
            }
            else if (result.Equals("REPAIR_OR_REMOVE"))
            {
                mode = GenericInstallMode.REPAIR_OR_REMOVE;
            }
            return mode;
        }

        /// <summary>
        /// Pops the current dialog and makes the new top the previous dialog. Example: stack A,B,C
        /// pops C, PrevDialog becomes B, stack is A,B; B stays stacked, so a later Next from B does
        /// not push it again. With one entry or none, PrevDialog is not assigned and IsDialogFound
        /// is unchanged.
        /// </summary>
        public virtual void DetermineCommonBackSequence()
        {
            //Back functionality is same as previous button
            if (!IsStackEmpty)
            {
                var oldTop = PopDialogFromStack();
                //Now determine new top of stack
                if (!IsStackEmpty)
                    PrevDialog = TopOfStack;
               
            }
        }
                       
        #endregion

        #region IsPropertyMethods

        public bool HasValidCompanyReference { get { return Brarozo.IfxLite.Extensions.IsYes(UnivHelper["IS_VALID_COMPANYREF"]); } }

        /// <summary>
        /// Decides which source every registry-or-session flag below reads.
        /// </summary>
        private bool IsSessionAvailable { get { return !UnivHelper.Model.MethodData.MustUseRegistryOnly; } }

        /// <summary>
        /// Each flag reads its session property when the session is available, else the matching
        /// registry value written by CopyInstallerFlagsToRegistry, parsed with IsYes. Session tests
        /// differ per flag: some test for any non-empty value, others compare text ignoring case.
        /// </summary>
        public bool IsMajorUpgrade { get { return IsSessionAvailable ? (Brarozo.IfxLite.Extensions.IsYes(SessionHelper["FLAGMAJORUPGRADE"])) : (Brarozo.IfxLite.Extensions.IsYes(UnivHelper.Reg.GetRegistryString(@"Z_Active\Installer Flags\Flag: Is Major Upgrade"))); } }
        public bool IsMajorUpgrade2 { get { return IsSessionAvailable ? (Brarozo.IfxLite.Extensions.IsYes(SessionHelper["IS_MAJOR_UPGRADE"])) : (Brarozo.IfxLite.Extensions.IsYes(UnivHelper.Reg.GetRegistryString(@"Z_Active\Installer Flags\Flag: Is Major Upgrade2"))); } }
        public bool IsInstalled { get { return IsSessionAvailable ? (!string.IsNullOrEmpty(SessionHelper["Installed"])) : (Brarozo.IfxLite.Extensions.IsYes(UnivHelper.Reg.GetRegistryString(@"Z_Active\Installer Flags\Flag: Is Installed"))); } }
        public bool IsRepair { get { return IsSessionAvailable ? (string.Equals(SessionHelper["_IsMaintenance"], "Reinstall", StringComparison.OrdinalIgnoreCase)) : Brarozo.IfxLite.Extensions.IsYes(UnivHelper.Reg.GetRegistryString(@"Z_Active\Installer Flags\Flag: Is Repair")); } }
        public bool IsRepairOrRemove { get { return IsSessionAvailable ? (string.Equals(SessionHelper["INSTALLPROCESS"], "REPAIR_OR_REMOVE", StringComparison.OrdinalIgnoreCase)) : Brarozo.IfxLite.Extensions.IsYes(UnivHelper.Reg.GetRegistryString(@"Z_Active\Installer Flags\Flag: Is Repair Or Remove")); } }
        public bool IsPatch { get { return IsSessionAvailable ? (!string.IsNullOrEmpty(SessionHelper["PATCH"])) : Brarozo.IfxLite.Extensions.IsYes(UnivHelper.Reg.GetRegistryString(@"Z_Active\Installer Flags\Flag: Is Patch")); } }
        public bool IsResume { get { return IsSessionAvailable ? (!string.IsNullOrEmpty(SessionHelper["RESUME"])) : Brarozo.IfxLite.Extensions.IsYes(UnivHelper.Reg.GetRegistryString(@"Z_Active\Installer Flags\Flag: Is Resume")); } }
        public bool IsPreselected { get { return IsSessionAvailable ? (!string.IsNullOrEmpty(SessionHelper["Preselected"])) : Brarozo.IfxLite.Extensions.IsYes(UnivHelper.Reg.GetRegistryString(@"Z_Active\Installer Flags\Flag: Is PreSelected")); } }
        public bool IsReinstallMode { get { return IsSessionAvailable ? (!string.IsNullOrEmpty(SessionHelper["REINSTALLMODE"])) : Brarozo.IfxLite.Extensions.IsYes(UnivHelper.Reg.GetRegistryString(@"Z_Active\Installer Flags\Flag: Is ReInstallMode")); } }
        public bool IsReinstall { get { return IsSessionAvailable ? (SessionHelper["_IsMaintenance"].Equals("Reinstall", StringComparison.OrdinalIgnoreCase)) : Brarozo.IfxLite.Extensions.IsYes(UnivHelper.Reg.GetRegistryString(@"Z_Active\Installer Flags\Flag: Is ReInstall")); } }
        public bool IsRemove { get { return IsSessionAvailable ? (SessionHelper["_IsMaintenance"].Equals("Remove", StringComparison.OrdinalIgnoreCase)) : Brarozo.IfxLite.Extensions.IsYes(UnivHelper.Reg.GetRegistryString(@"Z_Active\Installer Flags\Flag: Is Remove")); } }
        public bool IsRemoveAll { get { return IsSessionAvailable ? (SessionHelper["REMOVE"].Equals("ALL", StringComparison.OrdinalIgnoreCase)) : Brarozo.IfxLite.Extensions.IsYes(UnivHelper.Reg.GetRegistryString(@"Z_Active\Installer Flags\Flag: Is Remove All")); } }
        public bool IsMaintenanceOperation { get { return IsSessionAvailable ? (!string.IsNullOrEmpty(SessionHelper["_IsMaintenance"])) : Brarozo.IfxLite.Extensions.IsYes(UnivHelper.Reg.GetRegistryString(@"Z_Active\Installer Flags\Flag: Is Maintenance")); } }

        public string GetMaintenanceOperation { get { return IsSessionAvailable ? SessionHelper["_IsMaintenance"] : UnivHelper.Reg.GetRegistryString(@"Z_Active\Installer Flags\Flag: Maintenance Type"); } }
        /// <summary>
        /// These three always read the session, with no registry fallback, whatever
        /// IsSessionAvailable says.
        /// </summary>
        public bool IsDataPathValid { get { return SessionHelper["PATHSTATUS"].Equals("valid", StringComparison.OrdinalIgnoreCase); } }
        public bool IsDataPathInvalid { get { return SessionHelper["PATHSTATUS"].Equals("invalid", StringComparison.OrdinalIgnoreCase); } }
        public bool IsInstallValidSupported { get { return SessionHelper["ISINSTALLVALID"].Equals("Supported", StringComparison.OrdinalIgnoreCase); } }

        /// <summary>
        /// Evaluates each flag from its current source and stores it as a yes/no string, with
        /// Maintenance Type stored as raw text; it has to run while the session is available for
        /// later registry-only reads to see session-derived values.
        /// </summary>
        public void CopyInstallerFlagsToRegistry()
        {
          
            IRegHelper reg = UnivHelper.Reg;

            //NOTE: We ned to copy these due to setup.exe cleanup not clearing up session database and so
            //we don't pickup the correct install mode
            reg.SetRegistryValueString(@"Z_Active\Installer Flags\Flag: Is Major Upgrade",  IsMajorUpgrade.ToYesOrNoString(), true);
            reg.SetRegistryValueString(@"Z_Active\Installer Flags\Flag: Is Major Upgrade2", IsMajorUpgrade2.ToYesOrNoString(), true);
            reg.SetRegistryValueString(@"Z_Active\Installer Flags\Flag: Is Installed", IsInstalled.ToYesOrNoString(), true);
            reg.SetRegistryValueString(@"Z_Active\Installer Flags\Flag: Is Patch", IsPatch.ToYesOrNoString(), true);
            reg.SetRegistryValueString(@"Z_Active\Installer Flags\Flag: Is Resume", IsResume.ToYesOrNoString(), true);
            reg.SetRegistryValueString(@"Z_Active\Installer Flags\Flag: Is PreSelected", IsPreselected.ToYesOrNoString(), true);
            reg.SetRegistryValueString(@"Z_Active\Installer Flags\Flag: Is ReInstallMode", IsReinstallMode.ToYesOrNoString(), true);
            reg.SetRegistryValueString(@"Z_Active\Installer Flags\Flag: Is ReInstall", IsReinstall.ToYesOrNoString(), true);
            reg.SetRegistryValueString(@"Z_Active\Installer Flags\Flag: Is Repair", IsRepair.ToYesOrNoString(), true);
            reg.SetRegistryValueString(@"Z_Active\Installer Flags\Flag: Is Repair Or Remove", IsRepairOrRemove.ToYesOrNoString(), true);
            reg.SetRegistryValueString(@"Z_Active\Installer Flags\Flag: Is Remove", IsRemove.ToYesOrNoString(), true);
            reg.SetRegistryValueString(@"Z_Active\Installer Flags\Flag: Is Remove All", IsRemoveAll.ToYesOrNoString(), true);
            reg.SetRegistryValueString(@"Z_Active\Installer Flags\Flag: Is Maintenance", IsMaintenanceOperation.ToYesOrNoString(), true);
            reg.SetRegistryValueString(@"Z_Active\Installer Flags\Flag: Maintenance Type", GetMaintenanceOperation, true);
        }
        #endregion 
    }


}
