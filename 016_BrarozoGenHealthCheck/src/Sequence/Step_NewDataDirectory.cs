/*
 * The input step for choosing the data directory in a new install. DataDir reads and writes the
 * value straight through to the Lanviria user config file, so the chosen path is stored there
 * rather than in the step. A change is written only when it differs, ignoring case, and only then
 * raises a property-changed notification. Initialisation leaves the step in the Initialised state
 * rather than finished.
 */
using System;
using System.Collections.Generic;
using Caliburn.Micro;
using Brarozo.GenHealthCheck.Lanviria;
using Brarozo.GenHealthCheck.Sequence.Framework;
using Brarozo.Generic.Common.Types;


namespace Brarozo.GenHealthCheck.Sequence
{
    public class Step_NewDataDirectory : StepBase_InputFields, IStep_NewDataDirectory
    {
        
        public Step_NewDataDirectory(IGenHealthCheckModel model, IPhase parent)
            : base("STEP_DATA_DIRECTORY", model, "Data Directory Settings", parent)
        {
            // The cast gives null if the config file is not an ILanviriaUserConfigFile, and
            // DataDir would then throw on first access.
            UserConfigFile = Model.ActiveInstall.UserConfigFile as ILanviriaUserConfigFile;
        } 

        /// <summary>
        /// This holds the config file that DataDir reads and writes.
        /// </summary>
        internal ILanviriaUserConfigFile UserConfigFile { get; set; }
        
        public string DataDir
        {
            get { return UserConfigFile.DataDir; }
            set
            {
                // The comparison ignores case, so changing "C:\Data" to "c:\data" writes nothing
                // and raises no notification.
                if (!string.Equals(UserConfigFile.DataDir, value, StringComparison.OrdinalIgnoreCase))
                {
                    UserConfigFile.DataDir = value;
                    NotifyOfPropertyChange(() => DataDir);
                }
            }
        }
        
        //**********************   Functions Below  ****************************
        
        public override void InitialiseItem()
        {
            _log.Info("{0} Key={1}: InitialiseItem", GetType(), Key);
            SetInitialised();
            // Unlike the scan and summary steps, this one stays Initialised rather than
            // HasFinishedRunning.
            InternalStatus = InternalStatus.Initialised;
        }

        public override IEnumerable<IResult> ExecuteTheGoNextAction()
        {
            // Moving on uses the default base behaviour.
            return DefaultExecuteTheGoNextAction();
        }
    }
}
