namespace Brarozo.GenInstaller.CustomAction
{
    using System.ComponentModel.Composition;

    using Brarozo.IfxLite;
    using Brarozo.GenInstaller.CustomAction.Framework;
    using Brarozo.Logging.Web;
    using Brarozo.Logging.Web.Upload;

    // -------------------------------------------------
    // IFinalTraceCopyInfo
    // --------------------
    // Usage: Do our best to leave at least one trace behind for debugging purposes. 
    // This should only happen once and only on a final uninstall									
    // --------------------									
    // NOTE 1: Even this one is not a perfect solution, as it only brings up the current UI - not what happened
    // in the hidden part before the user got there to see that current UI and what actually happened then.		
    // ------------					
    // NOTE 2: Unfortunately, this function is not guaranteed to get called in a fully orderly fashion.
    // For example, in a 2/3 reboot desktop install, when the machine is rebooted before the user has time to
    // answer the FinishedPage prompts, it literally gets killed in mid-air.
    // ------------------
    // It's not really a perfect solution, as it doesn't show what actually originally happened. It only shows			
    // what happens after the last UI screen displays in the 1st install.										
    // ------------					
    // Unfortunetly, if the machine reboots before the after-setup custom action gets to here
    //
    // At WORST, customer won't give us the log files and we can't see but why with 1st attempts last UI.
    // At BEST, they will... AND we'll see why more than we used to.
    // -------------------------------------------------

    public interface IFinalTraceCopyInfo
    {
        /// <summary>
        /// State gathered by PrepareForFinalCopyTraceFilesToLogsDir and consumed by
        /// ExecuteFinalTraceFileCopy.
        /// </summary>
        bool IsOK { get; set; }

        /// <summary>
        /// Guards the once-only rule described above.
        /// </summary>
        bool HasNotCopiedTraceYet { get; set;  }

        string StartTime { get; set; }

        string StatusFileFormat { get; set; }


        // version of product we are install, not the version of the installer - important distinction
        string ReleaseVersionText { get; set; }

        /// <summary>
        /// Each Has flag goes with the path property beside it, recording whether that path can be
        /// used.
        /// </summary>
        bool HasLogsPath { get; set; }

        string TraceLogsDir { get; set; }

        string SrcTraceFile { get; set; }

        bool HasSrcTraceFile { get; set; }

        string SrcStatusFile { get; set;  }

        bool HasSrcStatusFile { get; set; }

        string TargetFileNameOnly { get; set; }

        string FullTargetFile { get; set; }        

        string SrcXmlConfigFile { get; set;  }

        bool HasSrcXmlConfigFile { get; set; }

        string TargetXmlConfigFile { get; set; }

        string CustRef { get; set; }

        ApplicationTypeID AppId { get; set; }

        string AppVersion { get; set; }
   
        string InstallAttemptGuidTxt { get; set; }

    }

    public interface ITraceCopyExecuter
    {
        /// <summary>
        /// Gathers what to copy; must be called before ExecuteFinalTraceFileCopy, which takes its
        /// result.
        /// </summary>
        IFinalTraceCopyInfo PrepareForFinalCopyTraceFilesToLogsDir(IUniversalHelper helper);

        /// <summary>
        /// May be cut short by a reboot, as the notes above say, so the copy may never happen.
        /// </summary>
        void ExecuteFinalTraceFileCopy(IUniversalHelper helper, IFinalTraceCopyInfo info);
    }
}
