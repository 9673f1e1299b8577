namespace Brarozo.GenInstaller.CustomAction.Model
{
  using System.ComponentModel.Composition;
  using Brarozo.GenInstaller.CustomAction.Framework;
  using Brarozo.GenInstaller.CustomAction.Model.Machinery;
  using Brarozo.GenInstaller.CustomAction.Model.Selfclone;
  using Microsoft.Deployment.WindowsInstaller;

  /// <summary>
  /// Class that implements IUniversalFactory, used to create an instance of a UniversalHelper.
  /// This class is managed using MEF.
  /// </summary>
  [Export(typeof(IUniversalFactory))]
  [PartCreationPolicy(CreationPolicy.Shared)]
  internal class UniversalFactory : IUniversalFactory
  {
    #region IUniversalFactory Members

    /// <summary>
    /// Set on every PopulateHelper call from the IFlavourHint resolved out of the container, so it
    /// holds whatever the most recent build used.
    /// </summary>
    public IFlavourHint FlavourHint
    {
      get;
      set;
    }

    /// <summary>
    /// Create an IUniversalHelper with access to the Registry 
    /// and to the Session Dictionary Vars
    /// </summary>
    public IUniversalHelper BuildHelper(Session session, string methodName)
    {
      // Both flags false means the helper reads the registry first and falls back to the session
      // dictionary if that read throws.
      const bool mustNotUseRegistry = false;
      const bool mustUseRegistryOnly = false;

      IUniversalHelper helper = new UniversalHelper(session, methodName, mustNotUseRegistry, mustUseRegistryOnly);
      return this.PopulateHelper(helper);
    }

    /// <summary>
    /// Create an IUniversalHelper with access to the Session Dictionary Vars only.
    /// This is useful when the Registry Area cannot be used (e.g. Silent Mode 
    /// before final trace log has been copied into the Install Directory)
    /// </summary>
    public IUniversalHelper BuildHelperWithSessionVars(Session session, string methodName)
    {
      // Restricts population to the session dictionary; Populate then never starts with the
      // registry.
      const bool mustNotUseRegistry = true;
      const bool mustUseRegistryOnly = false;

      IUniversalHelper helper = new UniversalHelper(session, methodName, mustNotUseRegistry, mustUseRegistryOnly);
      return this.PopulateHelper(helper);
    }

    /// <summary>
    /// Create an IUniversalHelper with access to the Registry only.
    /// This is useful when the Session Dictionary Vars are not available 
    /// (e.g. After the final trace file has been copied into the Install Directory)
    /// </summary>
    public IUniversalHelper BuildHelperWithRegistryOnly(Session session, string methodName)
    {
      // MustUseRegistryOnly mainly affects InitialiseLogsFromCurrentSettings, which then starts
      // logging from the registry instead of the session.
      const bool mustNotUseRegistry = false;
      const bool mustUseRegistryOnly = true;

      IUniversalHelper helper = new UniversalHelper(session, methodName, mustNotUseRegistry, mustUseRegistryOnly);
      return this.PopulateHelper(helper);
    }

    /// <summary>
    /// Create an IUniversalHelper with access to the Registry only.
    /// The System.Variables are populated from the Last Reg Root rather than from
    /// the Current Reg Root. This is useful when the Final Stage reads an old global 
    /// log from the wrong area (as the Current Reg Root has already been returned to the original one).
    /// </summary>
    public IUniversalHelper BuildHelperFromTemporaryRegArea(Session session, string methodName)
    {
      const bool mustNotUseRegistry = false;
      const bool mustUseRegistryOnly = true;
      // Only this builder passes true, so only this path reads the area name from
      // REGKEY_LAST_TEMP_AREA instead of the current root.
      const bool mustPopulateFromTempArea = true;

      IUniversalHelper helper = new UniversalHelper(session, methodName, mustNotUseRegistry, mustUseRegistryOnly);

      return this.PopulateHelper(helper, mustPopulateFromTempArea);
    }
    
    #endregion
    
    /// <summary>
    /// Order matters: the helper is registered before any other component is resolved, the model is
    /// wired before the bespoke hooks run, and Populate runs between the Begin and End hooks so
    /// both hooks see the same helper.
    /// </summary>
    internal IUniversalHelper PopulateHelper(IUniversalHelper helper, bool mustPopulateFromTempArea = false)
    {
      // Ensure the constructed Helper has been MEF imported so that it can import other components that
      // need a IUniversalHelper (e.g. for trace logging) in their constructor.
      IocContainer.AddInstance<IUniversalHelper>(helper);


      //--------------------------------------------------------------------------------
      this.FlavourHint = IocContainer.Resolve<IFlavourHint>();

      // Populate reads FlavourHint for the temp root, the flavour type and the default registry
      // area, so it must be assigned before Populate runs.
      helper.Model.FlavourHint = this.FlavourHint;
      // Copies the process-wide static hive onto this helper's RegHelper, so a
      // SetDefaultRegistryHive call from an earlier helper carries over.
      helper.Reg.CurrentHiveName = UniversalHelper.DefaultRegistryHive;

      var userConfigFile = IocContainer.Resolve<IUserConfigFile>();
      helper.Model.SetUserConfigFile(userConfigFile);

      var navigationHelper = IocContainer.Resolve<INavigationHelper>();
      helper.Model.SetNavigationHelper(navigationHelper);

      //--------------------------------------------------------------------------------

      helper.Bespoke = IocContainer.Resolve<IBespokeInstallerMethods>();
      
      // Runs before any registry or session values are loaded, so the hook can only rely on what
      // the constructor and the steps above have set.
      helper.Bespoke.BespokePopulateHelperBegin(helper, mustPopulateFromTempArea);


      helper.Populate(mustPopulateFromTempArea);


      // Runs after Populate, so the loaded method data and registry root are available to the
      // hook.
      helper.Bespoke.BespokePopulateHelperEnd(helper, mustPopulateFromTempArea);

      return helper;
    }

  }
}
