/*
 * Declares an install-history store. It looks up earlier installer and sub-type runs for a data
 * directory, records new runs, updates a run's company reference, and exposes an IEnvUtils.
 */
using System;
using System.Text;
using System.Collections.Generic;
using Brarozo.IfxLite;

namespace Brarozo.Lanviria.HistoryUtils
{
    public interface ILanviriaInstallHistory
    {
        /// <summary>
        /// Gets a main installer or subitem
        /// </summary>
        /// <param name="componentSubTypeKey"></param>
        /// <param name="dataDir"></param>
        /// <returns></returns>
        LanviriaInstallRun GetLastInstallerRun(string componentSubTypeKey, string dataDir);

        LanviriaInstallRun HasInstallerBeenRunAlready(string parentInstallerType, string parentBuildVersionNumber, string dataDir);

        LanviriaInstallRun HasInstallerSubTypeBeenRunAlready(string componentSubTypeKey, string dataDir, string componentInternalBuildVersionNumber);

        /// <summary>
        /// Records one run of a parent installer, together with its trace log, timestamp and the
        /// runs of its sub-types.
        /// </summary>
        void AddInstallerRunEntry(string parentInstallerType, string dataDir, string parentBuildVersionNumber, string companyRef, StringBuilder traceLog, DateTime timestamp, List<RunSubType> subRecords);

        void UpdateCompanyRef(string parentInstallerType, string dataDir, string parentBuildVersionNumber, string companyRef, ISimpleTraceLog log);

        IEnvUtils Utils { get; set; }
    }
}
