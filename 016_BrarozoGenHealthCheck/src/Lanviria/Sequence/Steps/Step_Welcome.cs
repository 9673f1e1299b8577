/*
 * The welcome step for the Lanviria installer. After the base welcome set-up, it fills in the
 * texts the welcome screen binds to: the greeting with product name and major version, network
 * install, exit-existing-copy and backup notices. It hides the release notes link and leaves the
 * URL empty. It disallows skipping all tests, then marks itself finished and allowed to continue,
 * so the user can move on without any test running here. The extra headings and messages are plain
 * settable properties, apart from those the base class provides.
 */
using Brarozo.GenHealthCheck.Resources;
using Brarozo.GenHealthCheck.Sequence.Framework;
using Caliburn.Micro;
using System.Linq;
using Brarozo.GenHealthCheck.Xml;
using Brarozo.GenHealthCheck.Sequence;
using Brarozo.IfxLite;
using Brarozo.GenHealthCheck.SingleTests.Scripting;
using Brarozo.GenHealthCheck.SingleTests;
using Brarozo.Lanviria;
using Brarozo.Generic.Common.Types;


namespace Brarozo.GenHealthCheck.Lanviria.Sequence.Steps
{
    internal class Step_Welcome : StepBase_Welcome, IStep_LanviriaWelcome
    {
        
        public Step_Welcome(IGenHealthCheckModel model, IPhase parent)
            : base("STEP_WELCOME", model, "About", parent)
        {
            // The release notes link is hidden from construction, which matches the empty URL set
            // later.
            CanDisplayReleaseNotesLink = false;
        }
        
        public override void InitialiseItem()
        {
            _log.Info("{0} Key={1}: InitialiseItem", GetType(), Key);
            // The base initialisation runs first, so the values assigned below override anything
            // it sets.
            base.InitialiseItem();

            // The skip-all option is switched off on this step.
            CanSkipAllTests = false;
            ILanviriaCurrentInstallerInfo lanviriaInstallerInfo = Model.InstallerInfo as ILanviriaCurrentInstallerInfo;
            // Throws if the installer info is not an ILanviriaCurrentInstallerInfo, since the cast
            // gives null.
            WelcomeMessage1 = string.Format("Welcome to the {0} version {1} installer.", lanviriaInstallerInfo.ProductName, lanviriaInstallerInfo.MajorVersionText);
            ReleaseNotesUrl = string.Empty;
            NetworkInstallHeading = "NETWORK INSTALLATION";
            NetworkInstallMessage = "New or Upgrade installations........";
            ImportantMessageHeading = "Important Notice";
            ExitExistingHeading = "EXIT EXISTING COPY OF THE PROGRAM BEFORE INSTALLING";
            ExitExistingMessage = "If you or anyone on the network has an existing copy of the program running, they must exit the program now, before continuing with this install.";
            BackupDataHeading = "BACKUP DATA FILES";
            BackupDataMessage = "If you are re-installing or updating the software and you have data that you wish to retain, you should, as a precaution, first take a backup copy of the data files (files ending in '.tps') in the folder in which you installed the data. You will also be given the option of creating a backup from within this install program.";

            // The step has nothing to run, so it is finished and continuable as soon as it is
            // initialised.
            InternalStatus = InternalStatus.HasFinishedRunning;
            CanContinue = true;
        }

       

        #region Properties
        /// <summary>
        /// These headings and messages are set only in InitialiseItem and hold null until then.
        /// </summary>
        public string ImportantMessageHeading
        {
            get;
            set;
        }

        public string ExitExistingHeading
        {
            get;
            set;
        }

        public string ExitExistingMessage
        {
            get;
            set;
        }

        public string BackupDataHeading
        {
            get;
            set;
        }

        public string BackupDataMessage
        {
            get;
            set;
        }

        public string NetworkInstallHeading
        {
            get;
            set;
        }

        public string NetworkInstallMessage
        {
            get;
            set;
        }

        #endregion

 
    }
}
