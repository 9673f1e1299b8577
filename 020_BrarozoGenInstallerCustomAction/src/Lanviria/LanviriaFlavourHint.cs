/*
 * Supplies the Lanviria answers to the flavour hint: registry roots, logging prefix, phone-home id
 * and the status-file name pattern. Construction fixes the flavour and switches the registry hive.
 * Each sub-type member goes through GetSubType, which loads the default settings once and then
 * caches them. Under the MEF shared policy one instance serves the container, so that cache is
 * shared too.
 */
using System;
using System.ComponentModel.Composition;
using Brarozo.GenInstaller.CustomAction;
using Brarozo.GenInstaller.CustomAction.Model;

// ReSharper disable CheckNamespace

namespace Brarozo.GenInstaller.CustomAction.Lanviria
{

    [Export(typeof(IFlavourHint))]
    [PartCreationPolicy(CreationPolicy.Shared)]
    public class LanviriaFlavourHint : IFlavourHint
    {

        private Brarozo.Lanviria.ILanviriaInstallerSubType SubType { get; set; }

        private Brarozo.Generic.Flavour.IFlavourInfo Flavour { get; set; }

        public LanviriaFlavourHint()
        {
            // Null means the sub type has not been loaded yet, and GetSubType fills it on first
            // use.
            SubType = null;
            Flavour = Brarozo.Generic.Flavour.FlavourInfo.Lanviria;
            // Composing this export therefore changes the registry hive as a side effect.
            Brarozo.GenInstaller.CustomAction.Model.UniversalHelper.SetCurrentRegistryHive(Brarozo.GenInstaller.CustomAction.RegHiveName.ByGenInstaller);
        }

        public string FlavourType
        {
            get { return Flavour.FlavourType; }
        }

        private Brarozo.Lanviria.ILanviriaInstallerSubType GetSubType()
        {
            if (SubType == null)
                SubType = Brarozo.Lanviria.LanviriaGlobal.DefaultSettings.GetDefaultSettings();
            return SubType;
        }

        public string GetPhoneHomeAppId(IUniversalHelper helper)
        {
            return GetSubType().ApplicationId;
        }

        public string RegistryRoot
        {
            get { return GetSubType().RegInstallRootKey; }
        }

        public string RegistryRootTempArea
        {
            get { return GetSubType().RegInstallTempAreaRootKey; }

        }

        public string RegistryRootInstallerArea
        {
            get { return GetSubType().RegInstallPropertiesRootKey; }
        }

        public string LoggingPrefix
        {
            get { return GetSubType().LoggingPrefix; }
        }

        /// <summary>
        /// The doubled braces leave a literal placeholder. With prefix "Abc" and major version "7"
        /// the result is "Abc_v7_Status_{0}.txt", ready for a second String.Format.
        /// </summary>
        public string GetStatusFileFormat(IUniversalHelper helper)
        {
            return String.Format("{0}_v{1}_Status_{{0}}.txt", GetSubType().LoggingPrefix,
                                 helper.Model.MethodData.MajorVersionTxt);
        }

    }
}
