namespace Brarozo.GenInstaller.CustomAction.Model
{
  using System;
  using System.Collections.Generic;
  using System.Text;
  using Brarozo.GenInstaller.CustomAction.Framework;
  using Brarozo.GenInstaller.CustomAction.Model.Machinery;
  using Brarozo.GenInstaller.CustomAction.Model.Phonehome;
  using Brarozo.GenInstaller.CustomAction.Model.Selfclone;
  using Brarozo.Generic.Flavour;
  using Brarozo.IfxLite;
  using Brarozo.Logging.Web.Upload;
  using Microsoft.Deployment.WindowsInstaller;

  /// <summary>
  /// Class that acts as a mediator between the IUniversalCheck class and the Session / Registry data.
  /// Each method check is constructed with one of these, so that it can access features irrespective
  /// of the exact nature of the current installer type and flavour.
  /// </summary>
  public class UniversalHelper : IUniversalHelper, IInstallTraceLog, ISimpleTraceLog, ITraceManager, ICurrentStatus
  {
    public TraceManager TraceMgr { get; set; }
    public CurrentStatus Current { get; set; }
    public bool IsSilentModeInitialised { get; set; }

    static UniversalHelper()
    {
      // HKLM is the starting default until SetCurrentRegistryHive is called; the value is static
      // and shared by every helper in the process.
      DefaultRegistryHive = RegHiveName.HKLM;
    }

    public static void SetCurrentRegistryHive(RegHiveName defaultHive)
    {
      DefaultRegistryHive = defaultHive;
    }

    /// <summary>
    /// Changes the static default for helpers built afterwards; the RegHelper this instance already
    /// holds keeps its hive.
    /// </summary>
    public IUniversalHelper SetDefaultRegistryHive(RegHiveName defaultHive)
    {
      UniversalHelper.SetCurrentRegistryHive(defaultHive);
      return this;
    }
    
    public static RegHiveName DefaultRegistryHive { get; private set; }

    /// <summary>
    /// Initializes a new instance of the UniversalHelper class, populated from the
    /// additional sources specified by the bool flags.
    /// </summary>
    public UniversalHelper(Session session, string methodName, bool mustNotUseRegistry = false, bool mustUseRegistryOnly = false)
    {
      // Silent-mode commands stay rejected until InitialiseSilentMode is called.
      this.IsSilentModeInitialised = false;

      this.InitCommonModel(session, methodName, mustNotUseRegistry, mustUseRegistryOnly);

      this.Current = new CurrentStatus();
      // TraceManager receives the Model and Reg built by InitCommonModel, so that call must come
      // first.
      this.TraceMgr = new TraceManager(this.Model, this.Current, this.Reg);
    }

    /// <summary>
    /// Populate all the items in the Common and Turbo models, as well as the common TestSwitches
    /// </summary>
    public void Populate(bool mustPopulateFromTempArea = false)
    {
      // The temp root is set before either populate path, because both read or write
      // AGlobal.TempReg values.
      AGlobal.TempReg.SetTempRoot(this.Model.FlavourHint.RegistryRootTempArea);

      var m = this.Model as CommonModel;
      // The cast assumes Model is a CommonModel, which InitCommonModel always assigns.
      m.Flavour = FlavourInfo.FromFlavourType(Model.FlavourHint.FlavourType);

      if (this.Model.MethodData.MustNotUseRegistry)
      {
        // Called from SilentMode, before the final trace log to the installation directory,
        // so only the session dictionary is usable
        PopulateFromSession(true);
      }
      else
      {
        // Call from a normal method check.  If CommonData PopulateFromSession has already been called during
        // SilentMode setup, the registry should still have the persisted dictionary entries from the 
        // session dictionary.  The registry needs to be populated after the install directory has been determined
        PopulateFromRegistry(true, mustPopulateFromTempArea);
      }
    }

    /// <summary>
    /// Populate from the Registry, updating CommonData, and setting flags
    /// depending on what could be loaded
    /// </summary>
    internal void PopulateFromRegistry(bool isFirstAttempt, bool mustPopulateFromTempArea = false)
    {
      try
      {
        // This path holds the name of the registry area to read from, not the data itself.
        string regPath = AGlobal.TempReg.REGKEY_PATH_TO_CURRENT_ROOT;

        if (mustPopulateFromTempArea)
        { // Read the data from the backed up root
          regPath = AGlobal.TempReg.REGKEY_LAST_TEMP_AREA;
        }

        string tempRegistryAreaName = Reg.GetNonStdRegValue((string) null, regPath);

        // With no stored name, the flavour's installer area is used and also written back as the
        // current root, so later reads in this process find it.
        if (string.IsNullOrWhiteSpace(tempRegistryAreaName))
        {
          // If this temp registry area is not explicitly named, then use the default area.
          // This will default to the Install Root in normal single flavour intallers.   In multiple flavour
          // installers, the flavour area can be selected independently from the 
          // responsibility area (FlavourRegistryArea) by overriding
          tempRegistryAreaName = Model.FlavourHint.RegistryRootInstallerArea;
          AGlobal.TempReg.REGKEY_PATH_TO_CURRENT_ROOT = tempRegistryAreaName;
        }

        AGlobal.Reg.REGKEY_INSTALLER = tempRegistryAreaName;
        // Every relative key read below is resolved against this root, so it must be set before
        // the reads.
        Reg.SetRegistryRoot(tempRegistryAreaName);

        var methodData = this.Model.MethodData as MethodData;

        methodData.ReleaseVersionTxt = this.Reg.GetRegistryValueString("Z_Active\\Installer Version", "");
        methodData.MajorVersionTxt = this.Reg.GetRegistryValueString("Z_Active\\Installer Major Version", "");
        methodData.ReleaseLabelTxt = this.Reg.GetRegistryValueString("Z_Active\\Installer Release", "");
        methodData.InstallStartTimeTxt = this.Reg.GetRegistryValueString("Z_Active\\Install Start Time", "");
        methodData.InstallAttemptGuidTxt = this.Reg.GetRegistryValueString("Z_Active\\Install Attempt GUID", "");

        var currentTaxYearAsString = this.Reg.GetRegistryValueString("Z_Active\\Current Tax Year", "");
        
        // An empty or missing tax year gives -1; a non-numeric value makes int.Parse throw, and
        // the catch below then falls back to the session.
        if (!string.IsNullOrEmpty(currentTaxYearAsString))
        {
          methodData.CurrentTaxYear = int.Parse(currentTaxYearAsString);
        }
        else
        {
          methodData.CurrentTaxYear = -1;
        }

        methodData.InstallerProductName = this.Reg.GetRegistryValueString("Z_Active\\ProductName", "");
        methodData.InternalBuildNumberTxt = this.Reg.GetRegistryValueString("Z_Active\\Internal Build Number", "");
        // Keys in this dictionary are case-insensitive, as created in InitCommonModel.
        methodData.LoadDictionary(this.Reg.GetRegistryValueString("Z_Active\\Misc Data Pairs", ""));
        // Runs last because the rollback key names are derived from the method data loaded above.
        this.Model.RollbackKeys.SetTempRegKeyAreaNames(methodData);
      }
      catch (Exception)
      {
        // If the error was because the registry could not be found, then attempt to
        // load from the session dictionary. The getters will not crash if
        // the session variable does not exist.  
        if (isFirstAttempt)
        {
          // Passing false stops the two populate methods from calling each other forever; each
          // falls back to the other at most once.
          PopulateFromSession(false);
        }
      }
    }


    /// <summary>
    /// Populate the common data block from the session variables
    /// </summary>
    void PopulateFromSession(bool isFirstAttempt)
    {
      try
      {
        // The session indexer is used here, so every read below depends on the session being
        // available.
        string regPath = this["CURRENT_REG_ROOT"];

        if (string.IsNullOrWhiteSpace(regPath))
        {
          // If this common trace area is not explicitly named, then use the default area.
          // This will default to the Install Root in normal single flavour intallers.   In multiple flavour
          // installers, the flavour area can be selected independently from the 
          // responsibility area (FlavourRegistryArea) by overriding
          regPath = Model.FlavourHint.RegistryRootInstallerArea;
          AGlobal.TempReg.REGKEY_PATH_TO_CURRENT_ROOT = regPath;
          // The default root is also written back to the session, so later custom actions in the
          // same session see the same root.
          this["CURRENT_REG_ROOT"] = regPath;
        }

        AGlobal.Reg.REGKEY_INSTALLER = regPath;
        this.Reg.SetRegistryRoot(regPath);

        var methodData = this.Model.MethodData as MethodData;
        methodData.ReleaseVersionTxt = this["INSTALLER_RELEASE_VERSION"];
        methodData.MajorVersionTxt = this["MAJOR_VERSION"];
        methodData.ReleaseLabelTxt = this["INSTALLER_RELEASE_TEXT_LABEL"];
        methodData.InstallStartTimeTxt = this["INSTALL_START_TIME"];
        methodData.InstallAttemptGuidTxt = this["INSTALL_ATTEMPT_GUID"];

        var currentTaxYearAsString = this["CURRENT_TAX_YEAR"];

        if (!string.IsNullOrEmpty(currentTaxYearAsString))
        {
          methodData.CurrentTaxYear = int.Parse(currentTaxYearAsString);
        }
        else
        {
          methodData.CurrentTaxYear = -1;
        }

        methodData.InstallerProductName = this["ProductName"];
        methodData.InternalBuildNumberTxt = this["INTERNAL_BUILD_NUMBER_TEXT"];
        methodData.LoadDictionary(this["MISC_DATA_PAIRS"]);
        this.Model.RollbackKeys.SetTempRegKeyAreaNames(methodData);
      }
      catch (Exception)
      {
        // If the error was because the session variables could not be loaded, then attempt
        // to load from the registry instead
        if (isFirstAttempt)
        {
          // The fallback reads from the current root only and never from the temp area, whatever
          // the original call requested.
          PopulateFromRegistry(false);
        }
      }
    }

    /// <summary>
    /// Initialise all the members of the common model, with extended functionality in 
    /// Turbo Check derivatives
    /// </summary>
    internal void InitCommonModel(Session session, string methodName, bool mustNotUseRegistry, bool mustUseRegistryOnly)
    {
      // The hive is fixed when the helper is built; later changes to DefaultRegistryHive do not
      // affect this RegHelper.
      var reg = new RegHelper(DefaultRegistryHive);
      this.Reg = reg;

      var sessionHelper = new SessionHelper
      {
        Session = session,
        UnivHelper = this
      };

      var methodData = new MethodData
      {
        MethodName = methodName,
        MustNotUseRegistry = mustNotUseRegistry,
        MustUseRegistryOnly = mustUseRegistryOnly,
        UnivHelper = this,
        InstallerMiscData = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase)
      };

      // Each helper takes its own timestamp when it is built.
      methodData.SetTimestampString();
      sessionHelper.MethodData = methodData;

      var testSwitches = new TestSwitches
      {
        SessionHelper = sessionHelper,
        MethodData = methodData,
        Reg = reg,
        UnivHelper = this
      };

      var commonModel = new CommonModel
      {
        Flavour = new FlavourInfo(),
        SessionHelper = sessionHelper,
        MethodData = methodData,
        TestSwitches = testSwitches,
        RollbackKeys = new RollbackRegKeys {UnivHelper = this},
        UnivHelper = this,
        CustomerRefReader = new CustomerRefReader()
      };

      this.Model = commonModel;
    }
    
    /// <summary>
    /// Session Dictionary Indexer, to read and write Session Keys
    /// </summary>
    /// <param name="index">Dictionary Key</param>
    /// <returns>String Value in Session Dictionary associated with Key</returns>
    public string this[string index] { get { return this.Model.SessionHelper[index]; } set { this.Model.SessionHelper[index] = value; } }

    /// <summary>
    /// Set the IsSilentModeInitialised flag, indicating that commands relating to silent install can
    /// be accepted
    /// </summary>
    public void InitialiseSilentMode()
    {
      this.IsSilentModeInitialised = true;
    }

    /// <summary>
    /// User Method name passed into constructor
    /// </summary>
    public string MethodName { get { return this.Model.MethodData.MethodName; } }

    /// <summary>
    /// True if using a config file to control behaviour and no error has occurred loading the 
    /// config data
    /// </summary>
    public bool IsSilentInstall { get { return this.Model.UserConfigFile.HasValidConfigInformation; } } 
    
    /// <summary>
    /// Access for all the common data items
    /// </summary>
    public ICommonModel Model { get; internal set; }

    /// <summary>
    /// Access the Registry Helper
    /// </summary>
    public IRegHelper Reg { get; internal set; }

    #region ITraceManager Members

    public string TraceMessage(string format, params object[] args)
    {
      return this.TraceMgr.TraceMessage(format, args);
    }

    public string LogMessage(string format, params object[] args)
    {
      return this.TraceMgr.LogMessage(format, args);
    }

    public string LogMessage(InstallLogMsgType msgType, string format, params object[] args)
    {
      return this.TraceMgr.LogMessage(msgType, format, args);
    }

    public ActionResult LogError(string errorMessage, params object[] args)
    {
      return this.TraceMgr.LogError(errorMessage, args);
    }

    public ActionResult LogError(Exception ex, string errorMessage, params object[] args)
    {
      return this.TraceMgr.LogError(ex, errorMessage, args);
    }

    public ActionResult LogUserCancel(string errorMessage, params object[] args)
    {
      return this.TraceMgr.LogUserCancel(errorMessage, args);
    }

    #endregion
    
    #region ICurrentStatus Members

    public bool CanWriteToTrace
    {
      get
      {
        return this.TraceMgr.CanWriteToTrace;
      }
    }

    public ISimpleFile TraceFile
    {
      get
      {
        return this.TraceMgr.TraceFile;
      }
    }

    public ISimpleFile UserLogFile
    {
      get
      {
        return this.TraceMgr.UserLogFile;
      }
    }

    public IInstallerStatusFile StatusFile
    {
      get
      {
        return this.TraceMgr.StatusFile;
      }
    }

    public void ResetCurrentUserLogFile()
    {
      this.TraceMgr.ResetCurrentUserLogFile();
    }

    public string TraceSessionVariable(string sessionKey)
    {
      return this.TraceMgr.TraceSessionVariable(sessionKey);
    }

    public string SetAndTraceSessionVariable(string sessionKey, string value)
    {
      return this.TraceMgr.SetAndTraceSessionVariable(sessionKey, value);
    }

    public string TraceRegistryValueString(string regKey, string defaultValue = "")
    {
      return this.TraceMgr.TraceRegistryValueString(regKey, defaultValue);
    }

    public void SetAndTraceRegistryValueString(string key, string value, bool canCreateIfMissing = true)
    {
      this.TraceMgr.SetAndTraceRegistryValueString(key, value, canCreateIfMissing);
    }

    public void SetRegistryValueString(string key, string value, bool canCreateIfMissing = true)
    {
      this.TraceMgr.SetRegistryValueString(key, value, canCreateIfMissing);
    }

    public ActionResult Result
    {
      get { return this.Current.Result; }
      set { this.Current.Result = value; }
    }

    public bool CanContinue
    {
      get { return Current.CanContinue; }
    }

    public bool HasActiveInstallDirectory
    {
      get { return this.Current.HasActiveInstallDirectory; }
      set { this.Current.HasActiveInstallDirectory = value; }
    }

    public string AbortDialogId
    {
      get { return this.Current.AbortDialogId; }
      set { this.Current.AbortDialogId = value; }
    }

    #endregion

    public void DumpVariables()
    {
      this.TraceMgr.DumpVariables();
    }

    public void InitialiseTraceLogPath()
    {
      this.TraceMgr.InitialiseTraceLogPath();
    }

    public void TerminateTracing()
    {
      this.TraceMgr.TerminateTracing();
    }

    /// <summary>
    /// Check if the code is running normally.  If some dev testswitch is active, it will 
    /// return false, and shortcut some of the normal operation, faking it instead for 
    /// testing purposes.
    /// </summary>
    /// <returns>True if no testswitches are active, allowing normal operation.</returns>
    public bool IsNormalCode()
    {
      return this.Model.TestSwitches.IsNormalCode();
    }

    /// <summary>
    /// Returns false if any of the listed actions has an active test switch; an empty list returns
    /// true.
    /// </summary>
    public bool IsNormalCode(IEnumerable<string> testActions)
    {
      bool isNormal = true;
      
      foreach (string action in testActions)
      {
        // Once a switch is found, no further actions are checked.
        if(isNormal)
        { 
          isNormal = !this.Model.TestSwitches.HasTestActionHere(action);
        }
      }

      return isNormal;
    }

    /// <summary>
    /// Write out a StatusFile with the given installation / installer processing state and also
    /// remember this state for downstream use e.g. Memory dump state.  This status file is
    /// written out to the Install Dir.
    /// </summary>
    public void SetInstallationState(InstallationState state, string additional = null, params object[] args)
    {
      this.StatusFile.SetInstallationState(state, this.Model.MethodData, additional, args);
    }

    public void WriteUserLogStartBlock()
    {
      this.TraceMgr.WriteUserLogStartBlock();
    }

    public void WriteUserLogTerminationBlock(bool isInstallerAborting = false)
    {
      this.TraceMgr.WriteUserLogTerminationBlock(isInstallerAborting);
    }

    /// <summary>
    /// Provide way to write a string to a specific Register key path.
    /// </summary>
    public void SetAndTraceRawRegistryValue(string fullKeyPath, string value)
    {
      this.TraceMgr.SetAndTraceRawRegistryValue(fullKeyPath, value);
    }

    public IUserConfigFile LoadXmlConfigFromFile(string filePath)
    {
      return this.TraceMgr.LoadXmlConfigFromFile(filePath);
    }

    public IUserConfigFile LoadXmlConfigFromRegistry()
    {
      return this.TraceMgr.LoadXmlConfigFromRegistry();
    }

    /// <summary>
    /// Start the correct type of trace logging, depending on what data is accessible at this point
    /// </summary>
    public void InitialiseLogsFromCurrentSettings()
    {
      // The default is to log from the session; only the registry-only builders start logging from
      // the registry.
      if (!Model.MethodData.MustUseRegistryOnly)
      {
        this.TraceMgr.InitialiseLogsFromSession(isFirstAttempt: true);
      }
      else
      {
        this.TraceMgr.InitialiseLogsFromRegistry(isFirstAttempt: true);
      }
    }


    #region IPhoneHome Members

    /// <summary>
    /// The phone helper is fetched through GetLazyPhoneHelper on every access instead of being held
    /// by this class.
    /// </summary>
    public string PhoneHomeCategory { set { this.TraceMgr.GetLazyPhoneHelper().PhoneHomeCategory = value; } }

    public string PhoneHomeContents { set { this.TraceMgr.GetLazyPhoneHelper().PhoneHomeContents = value; } }

    public void TransmitInstallerStatus()
    {
      this.TraceMgr.GetLazyPhoneHelper().TransmitInstallerStatus();
    }

    /// <summary>
    /// Phone home with the contents of PhoneHomeContents, in the category of PhoneHomeCategory.
    /// </summary>
    public ActionResult PhoneHome()
    {
      return this.TraceMgr.GetLazyPhoneHelper().PhoneHome();
    }

    #endregion
    
    /// <overloads>Show a message box message indicating an Information, Warning or Error event
    /// with a consistent title.  The standard two button version (OK / Cancel) corresponds to the
    /// two button messagebox version. </overloads>
    public Lazy<IMsgBoxFactory> MsgBox { get { return this.TraceMgr.MsgBox; } }

    #region IUniversalHelper Members


    /// <summary>
    /// Perform bespoke actions if installer is in bespoke mode, e.g. retain files from previous version of the product
    /// </summary>
    public IBespokeInstallerMethods Bespoke { get; set; }
    
    /// <summary>
    /// Returns false when VersionMsi is missing or does not parse, so a missing value counts as
    /// version 5 or later. Example: "4.5" gives true, "5.0" gives false.
    /// </summary>
    public bool IsVersionMsiPre_v5
    {
      get
      {
        bool result = false;

        string versionMSI = this["VersionMsi"];
        double version = 0.0;
        result = double.TryParse(versionMSI, out version);
        result = result && (version < 5.0);

        return result;
      }
    }

    /// <summary>
    /// Installers running on Windows Installer earlier than 5.0 get the older licence dialog.
    /// </summary>
    public InstallerDialog GetLicenceAgreementDialog()
    {
      InstallerDialog retVal = InstallerDialog.LicenseAgreementDialog;
      if (IsVersionMsiPre_v5)
      {
        retVal = InstallerDialog.OldLicenceAgreementDialog;
      }

      return retVal;
    }

    public GenericInstallMode GetInstallModeFromSession()
    {
      return this.Model.NavigationHelper.GetInstallModeFromSession();
    }

    public GenericInstallMode GetInstallModeFromRegistry()
    {
      return this.Model.NavigationHelper.GetInstallModeFromRegistry();
    }


    //-------------------------------------------------------

    /// <summary>
    /// Access the raw (fullpath) support directory 
    /// </summary>
    public string ReadSupportDirectoryFromRegistry()
    {
      return this.Reg.GetRegistryValueString("Support Directory", "");
    }

    /// <summary>
    /// Access the raw (fullpath) install directory 
    /// Note that trailing slash is key!
    /// </summary>
    public string ReadInstallDirectoryFromRegistry()
    {
      // Bespoke decides where the install dir is read from, so this returns null until
      // PopulateHelper has set Bespoke.
      return this.Bespoke.BespokeGetInstallDirFromRegistry(this);
    }

    /// <summary>
    /// Access the similarly named registry value
    /// </summary>
    public string ReadCustomerRefFromRegistry()
    {
      return this.Reg.GetRegistryValueString("Z_Active\\Company Reference", "");
    }

    public IInstallerMsgBoxHelper GetMsgBoxHelper()
    {
      return new InstallerMsgBoxHelper(this);
    }

    /// <summary>
    /// Read and Write HasUserCancelled as 'Yes' or 'No' to temporary registry area. This flag is only read by
    /// the Final Check and the Finaliser.
    /// </summary>
    public bool HasUserCancelled
    {
      get
      {
        bool result = false;

        IRegHelper helper = this.Reg;
        // A missing flag counts as not cancelled. The value is stored as "Yes" or "No".
        if (helper.DoesRegistryFullPathValueExist(AGlobal.TempReg.REGKEY_TEMP_HAS_USER_CANCELLED_FLAG))
        {
          result = helper.GetFromFullRegistryString(AGlobal.TempReg.REGKEY_TEMP_HAS_USER_CANCELLED_FLAG, false).IsYes();
        }
      
        return result;
      }

      set
      {
        SetAndTraceRawRegistryValue(AGlobal.TempReg.REGKEY_TEMP_HAS_USER_CANCELLED_FLAG, value.ToYesOrNoString()); 
      }
    }

    /// <summary>
    /// Return true if the registry has been initialised with base key names and the 
    /// messiah utils have been initialised with the major version Tag e.g. "T30"
    /// </summary>
    public bool IsSystemInitialised
    {
      get
      {
        bool result = false;

        // Both the current registry root and the major version have to be loaded; either one empty
        // means the system is not initialised.
        result = (!String.IsNullOrEmpty(AGlobal.TempReg.REGKEY_PATH_TO_CURRENT_ROOT) &&
                  !String.IsNullOrEmpty(this.Model.MethodData.MajorVersionTxt));
        
        return result;
      }
    }

    public void CopyStandardLogsFromSupportDir()
    {
      TraceMgr.CopyStandardLogsFromSupportDir();
    }

    public Session SessionObject
    {
      get { return this.Model.SessionHelper.SessionObject; }
    }

    /// <summary>
    /// Read and Write HasRunFinalStageAlready as 'Yes' or 'No' to temporary registry area.
    /// </summary>
    /// <remarks>
    /// This flag is only read by the Initialise Logs
    /// </remarks>
    public bool HasRunFinalStageAlready
    {
      get
      {
        bool result = false;

        // Before initialisation the getter returns false and the setter does nothing, because the
        // temp key path may not be set yet.
        if (IsSystemInitialised)
        {
          IRegHelper helper = this.Reg;
          if (helper.DoesRegistryFullPathValueExist(AGlobal.TempReg.REGKEY_TEMP_COPY_TRACE_FLAG))
          {
            result = helper.GetFromFullRegistryString(AGlobal.TempReg.REGKEY_TEMP_COPY_TRACE_FLAG, false).IsYes();
          }
        }

        return result;
      }

      set
      {
        if (IsSystemInitialised)
        {
          IRegHelper helper = this.Reg;
          helper.SetRegistryValueWithFullPathKey(AGlobal.TempReg.REGKEY_TEMP_COPY_TRACE_FLAG, value.ToYesOrNoString(), true);
        }
      }
    }

    public bool CanRunFromInstallDirectory
    {
      get
      {
        bool result = false;

        if (IsSystemInitialised)
        {
          IRegHelper helper = this.Reg;
          // The value is read relative to the current registry root, unlike the temp flags, which
          // use full paths.
          if (helper.DoesRegistryKeyExist("Run from Install Dir"))
          {
            result = helper.GetRegistryValueString("Run from Install Dir", "").IsYes();
          }
        }

        return result;
      }

      set
      {
        if (IsSystemInitialised)
        {
          IRegHelper helper = this.Reg;
          helper.SetRegistryValueString("Run from Install Dir", value.ToYesOrNoString(), true);
        }
      }
    }

    public void SwitchLoggingToInstallDirectory()
    {
      this.TraceMgr.SwitchLoggingToInstallDirectory();
    }

    public StringBuilder DiagnosticDump()
    {
      return this.TraceMgr.DiagnosticDump();
    }

    public void DiagnosticDumpToTrace()
    {
      // The whole dump goes out as a single trace message.
      var buffer = DiagnosticDump();
      TraceMessage("{0}", buffer.ToString());
    }

    #endregion
  }

}
