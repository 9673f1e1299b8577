/*
 * Base for loading a user XML configuration, either from a file checked against schemas and a
 * gross validation, or from the copy saved in the registry. Derived classes supply the schemas,
 * parse the raw XML into their own properties, and validate, log and reset those properties. A
 * successful file load writes the raw XML to the registry. When nothing has been loaded yet,
 * HasValidConfigInformation falls back to reading that registry copy on first use. Reset clears
 * the shared state and the derived data before each load.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Text;

using Brarozo.GenInstaller.CustomAction.Settings;

namespace Brarozo.GenInstaller.CustomAction.Model
{

    /// <summary>
    /// Provides helper methods and properties around the users XML configuration file.
    /// </summary>
    public abstract class UserConfigFileBase : IUserConfigFile, IHasUniversalHelperParent
    {
        public const string LOAD_FUNCION_NAME = "Load Xml Config File";

        /// <summary>
        /// Backing field kept apart from the property so that setting it never triggers the
        /// registry fallback in the getter.
        /// </summary>
        protected bool _hasValidConfigInformation = false;

        /// <summary>
        /// Initialises a new instance of the UserConfigFileBase class.
        /// </summary>
        public UserConfigFileBase()
        {
            // Reset calls the abstract ResetUserDataProperties here, before any derived
            // constructor body has run, so overrides must not rely on state set by that
            // constructor.
            this.Reset();
        }

        /// <summary>
        /// The universal helper for this type.
        /// </summary>
        public IUniversalHelper UnivHelper
        {
            get;
            set;
        }

        internal bool HasLoadedConfig
        {
            get;
            set;
        }

        protected string RawXml
        {
            get;
            set;
        }

        public string ConfigFilePath
        {
            get;
            set;
        }

        public bool HasValidConfigInformation
        {
            get
            {
                // A getter with a side effect: when nothing is loaded, registry use is allowed
                // (MustUseRegistryOnly set, or MustNotUseRegistry clear) and the system is
                // initialised, it loads the registry copy first. Unless a config is already
                // loaded, UnivHelper and its Model.MethodData must be set before this is read.
                if (!this.HasLoadedConfig)
                {
                    if (this.UnivHelper.Model.MethodData.MustUseRegistryOnly
                        || !this.UnivHelper.Model.MethodData.MustNotUseRegistry)
                    {
                        if (this.UnivHelper.IsSystemInitialised)
                        {
                            this.LoadUserConfigFromRegistry();
                        }
                    }
                }
                return _hasValidConfigInformation;
            }
            set { this._hasValidConfigInformation = value; }
        }

        public bool HasTestsReport
        {
            get;
            set;
        }

        protected abstract List<Stream> InternalGetConfigSchemas();

        protected abstract void InternalLoadUserConfigFromFile(string xml);

        /// <summary>
        /// Loads and validates a config file and saves it to the registry on success. Errors are
        /// logged and stored in UnivHelper.Result rather than thrown. A null or empty path only
        /// traces and leaves the reset state.
        /// </summary>
        public void LoadUserConfigFromFile(string filePath)
        {
            this.UnivHelper.TraceMessage("---> In LoadUserConfigFromFile [{0}]", filePath);
            this.Reset();

            if (!string.IsNullOrEmpty(filePath))
            {
                // Strips one pair of surrounding single quotes, so '...\cfg.xml' becomes
                // ...\cfg.xml.
                int lastChar = filePath.Length;
                if (filePath.IndexOf('\'') == 0 && filePath.LastIndexOf('\'') == (lastChar - 1))
                {
                    filePath = filePath.Substring(1, lastChar - 2);
                    this.UnivHelper.TraceMessage("Trimmed leading & trailing single quotes [{0}]", filePath);
                }

                // Resolved against the current directory after the quotes are stripped, so the
                // quote test sees the path as given.
                filePath = Path.GetFullPath(filePath);
                this.UnivHelper.TraceMessage("Full path = [{0}]", filePath);
                if (System.IO.File.Exists(filePath))
                {
                    List<Stream> schemaFiles = this.InternalGetConfigSchemas();

                    // Check schema & report errors
                    StringBuilder failMsg = new StringBuilder();
                    string errorDetails = String.Empty;
                    Brarozo.IfxLite.Xml.XmlLoad loadResult =
                        Brarozo.IfxLite.Xml.XmlLoader.Load(filePath, schemaFiles);

                    if (loadResult.IsValidXml)
                    {
                        string rawXml = loadResult.RawXmlDocument.OuterXml;
                        this.LoadDetails(rawXml, filePath);
                        // LoadDetails has already set HasLoadedConfig, so reading the property on
                        // the next line does not fall back to the registry.
                        this.HasValidConfigInformation = this.RunGrossValidationCheck(failMsg);

                        if (this.HasValidConfigInformation)
                        {
                            // Only a config that passes both schema and gross validation replaces
                            // the registry copy.
                            this.WriteToRegistry(rawXml);
                            this.LogDetails(filePath);
                        }
                        else
                        {
                            errorDetails = string.Format(
                                "The config xml file {0} contains errors.{1}",
                                filePath, 
                                Environment.NewLine);
                        }
                    }
                    else
                    {
                        errorDetails = string.Format(
                            "Failed to parse the config xml file [{0}].{1}",
                            filePath, Environment.NewLine);
                        // Each parse or schema exception is added as its own detailed block.
                        foreach (Exception ex in loadResult.Exceptions)
                        {
                            failMsg.AppendFormat("{0}",
                                Brarozo.IfxLite.ExceptionToDetailsHelper.ExceptionToDetailsString(ex)
                                ).AppendLine();
                        }
                    }

                    // Both failure paths end here: the summary line is put first, then the
                    // collected details follow.
                    if (!loadResult.IsValidXml || !this.HasValidConfigInformation)
                    {
                        failMsg.Insert(0, errorDetails);
                        failMsg.AppendLine().AppendLine();
                        this.UnivHelper.Result = this.UnivHelper.LogError("{0}", failMsg.ToString());
                    }
                }
                else
                {
                    this.UnivHelper.Result = this.UnivHelper.LogError(
                        "Failed to load expected config file [{0}]. File not found", filePath);
                }
            }
            this.UnivHelper.TraceMessage("<--- Out LoadUserConfigFromFile [{0}]", filePath);
        }

        protected abstract bool RunGrossValidationCheck(StringBuilder errors);

        protected abstract void ResetUserDataProperties();

        protected abstract void LogDetails(string filePath);

        /// <summary>
        /// HasLoadedConfig is set only after the derived parse returns, so an exception thrown
        /// there leaves it false.
        /// </summary>
        protected void LoadDetails(string xml, string filePath)
        {
            this.RawXml = xml;
            this.ConfigFilePath = filePath;

            this.InternalLoadUserConfigFromFile(this.RawXml);

            this.HasLoadedConfig = true;
        }

        public void WriteToRegistry(string rawXml)
        {
            // Same value name that LoadUserConfigFromRegistry reads back.
            this.UnivHelper.Reg.SetRegistryValueString("Z_Active\\Config Data", rawXml, true);
        }

        /// <summary>
        /// Restores the config from the registry, using empty strings when values are absent.
        /// Non-blank XML is parsed and marked valid without rerunning the schema or gross
        /// validation checks; blank XML leaves everything reset.
        /// </summary>
        public void LoadUserConfigFromRegistry()
        {
            this.Reset();

            this.RawXml = this.UnivHelper.Reg.GetRegistryValueString(
                "Z_Active\\Config Data", string.Empty);
            this.ConfigFilePath = this.UnivHelper.Reg.GetRegistryValueString(
                "Z_Active\\Config File", string.Empty);

            if (!string.IsNullOrWhiteSpace(this.RawXml))
            {
                this.InternalLoadUserConfigFromFile(this.RawXml);
                this.HasValidConfigInformation = true;
                this.HasLoadedConfig = true;
            }
        }

        /// <summary>
        /// Both flags must be true, or InvalidOperationException is thrown. Because HasLoadedConfig
        /// is checked first, the registry fallback in HasValidConfigInformation never runs from
        /// here.
        /// </summary>
        public string ToRawXml()
        {
            if (!this.HasLoadedConfig)
                throw new InvalidOperationException("Must test that there is valid configuration file before running this method.");

            if (!this.HasValidConfigInformation)
                throw new InvalidOperationException("Must test that there is valid configuration file before running this method.");

            return this.RawXml;
        }

        /// <summary>
        /// Clears the shared state, then calls the derived reset. HasValidConfigInformation is
        /// cleared through its setter, which writes the field directly, so no registry load
        /// happens.
        /// </summary>
        protected void Reset()
        {
            this.HasLoadedConfig = false;
            this.HasValidConfigInformation = false;
            this.HasTestsReport = false;
            this.RawXml = string.Empty;
            this.ConfigFilePath = string.Empty;
            this.ResetUserDataProperties();
        }
    }
}
