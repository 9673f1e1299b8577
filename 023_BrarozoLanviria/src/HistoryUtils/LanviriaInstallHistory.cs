/*
 * Keeps a history of installer runs in an XML file in a data directory, where each installer_run
 * element (type, name and company_ref attributes) holds run_sub_type elements describing component
 * installs. Lookups go through GetXml, which checks path, directory, file and embedded schema, and
 * records why nothing loaded as a reason id and message on the LanviriaInstallRun passed in. The
 * public queries validate arguments, fill a fresh LanviriaInstallRun through a private Populate
 * method and discard any exception it throws. AddInstallerRunEntry and UpdateCompanyRef run a
 * query first and rewrite the file according to its outcome.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.IO;
using System.Xml.Linq;
using Brarozo.Generic;
using System.Reflection;
using Brarozo.IfxLite;
using Brarozo.IfxLite.Xml;
using Brarozo.Generic.IFormat;

namespace Brarozo.Lanviria.HistoryUtils
{
    /// <summary>
    /// Contains methods for maintaining the ktime component version numbers.
    /// </summary>
    public class LanviriaInstallHistory : ILanviriaInstallHistory
    {
        #region Fields

        /// <summary>
        /// The history file name; GetFilePath joins it to whichever data directory the caller
        /// passes, so each directory has its own history file.
        /// </summary>
        private const string XmlFileName = "KTime_Installer_Runs.xml";

        /// <summary>
        /// Record state is unknown.
        /// </summary>
        /// 
        public const int RECORD_STATE_UNKNOWN = -1;

        /// <summary>
        /// Record is found
        /// </summary>
        public const int RECORD_FOUND = 0;

        /// <summary>
        /// Record not found for component subtype
        /// </summary>
        public const int RECORD_NOT_FOUND_FOR_SUBTYPE = 1;

        /// <summary>
        /// Record not found
        /// </summary>
        public const int RECORD_NOT_FOUND = 2;

        /// <summary>
        /// File does not exist.
        /// </summary>
        public const int FILE_DOES_NOT_EXIST = 3;

        /// <summary>
        /// Directory does not exist
        /// </summary>
        public const int DIRECTORY_DOES_NOT_EXIST = 4;

        /// <summary>
        /// Invalid path
        /// </summary>
        public const int INVALID_PATH = 5;

        /// <summary>
        /// Unable to parse xml.
        /// </summary>
        public const int FAIL_TO_PARSE_XML = 6;

        /// <summary>
        /// Unexcepted exception parsing xml
        /// </summary>
        public const int UNEXPECTED_EX_PARSING_XML = 7;

        /// <summary>
        /// Unexcepted exceptiom parsing
        /// </summary>
        public const int UNEXPECTED_EX_PARSING = 8;

        /// <summary>Defines the <see cref="XNamespace"/> for this Xml Schema.</summary>
        public static XNamespace NS { get; private set; }

        /// <summary>
        /// Reasons dictionary for not found flags
        /// </summary>
        public static Dictionary<int, string> REASONS_DICT { get; private set; }

        #endregion // Fields

        #region constructor

        /// <summary>
        /// static constructor
        /// </summary>
        static LanviriaInstallHistory()
        {
            // Every element this class reads or creates is qualified by this namespace, while
            // attributes such as type and subtype are read and written without one; elements under
            // any other namespace never match the lookups.
            NS = "http://brarozo.co.uk/lanviria_history/v1.0";
            // Maps each reason id to a string.Format template; SetReasonNotFound ignores ids
            // missing from it, so RECORD_STATE_UNKNOWN can only come from the LanviriaInstallRun
            // constructor.
            REASONS_DICT = new Dictionary<int, string>();

            // RECORD_FOUND has an empty template, so formatting it gives an empty message whatever
            // arguments are passed.
            REASONS_DICT.Add(RECORD_FOUND, string.Empty);
            // Templates differ in placeholder count: this one needs three arguments,
            // RECORD_NOT_FOUND, INVALID_PATH and UNEXPECTED_EX_PARSING need two, the others one;
            // passing fewer makes string.Format throw FormatException.
            REASONS_DICT.Add(RECORD_NOT_FOUND_FOR_SUBTYPE, "Installer run record not found for installer [{0}] subtype [{1}] build [{2}]");
            REASONS_DICT.Add(RECORD_NOT_FOUND, "Installer run record not found for installer [{0}] build [{1}]");
            REASONS_DICT.Add(FILE_DOES_NOT_EXIST, "File does not exist [{0}]");
            REASONS_DICT.Add(DIRECTORY_DOES_NOT_EXIST, "Directory does not exist [{0}]");
            REASONS_DICT.Add(INVALID_PATH, "Invalid Path [{0}] [{1}]");
            // The template is a bare placeholder, so the report GetXml builds, file contents and
            // validation errors included, becomes ReasonNotFound unchanged.
            REASONS_DICT.Add(FAIL_TO_PARSE_XML, "{0}");
            REASONS_DICT.Add(UNEXPECTED_EX_PARSING_XML, "Unexpected exception parsing xml [{0}]");
            REASONS_DICT.Add(UNEXPECTED_EX_PARSING, "Unexpected exception parsing [{0}] [{1}]");
        }

        /// <summary>
        /// Default constructor initializes envUtils property to EnvUtils
        /// </summary>
        public LanviriaInstallHistory()
        {
            // Each instance gets its own EnvUtils; the public setter lets another IEnvUtils be
            // assigned after construction.
            this.Utils = new EnvUtils();
        }

        /// <summary>
        /// Gets or sets instance of envUtils
        /// </summary>
        public IEnvUtils Utils { get; set; }
        #endregion // constructor

        #region methods

        /// <summary>
        /// Sets the reason the record was not found
        /// </summary>
        /// <param name="run"></param>
        /// <param name="reasonId"></param>
        /// <param name="args"></param>
        public void SetReasonNotFound(LanviriaInstallRun run, int reasonId, params object[] args)
        {
            // Unknown ids are ignored silently, leaving ReasonId and ReasonNotFound untouched; a
            // later call with a known id overwrites any earlier reason.
            if (REASONS_DICT.ContainsKey(reasonId))
            {
                run.ReasonId = reasonId;
                // Example: RECORD_NOT_FOUND with arguments "A" and "1.2" gives "Installer run
                // record not found for installer [A] build [1.2]".
                run.ReasonNotFound = string.Format(REASONS_DICT[reasonId], args);
            }
        }

        /// <summary>
        /// Gets last installer run
        /// </summary>
        /// <param name="componentSubTypeKey">subtype key like KTIME_ACC, KTIME_PAY, KTIME_COMPAC</param>
        /// <param name="dataDir">Data directory</param>
        /// <returns>LanviriaInstallRun</returns>
        public LanviriaInstallRun GetLastInstallerRun(string componentSubTypeKey, string dataDir)
        {
            LanviriaInstallRun history = new LanviriaInstallRun();

            // Whitespace-only keys are rejected with ArgumentNullException just like null or empty
            // ones.
            if (string.IsNullOrWhiteSpace(componentSubTypeKey))
            {
                throw new ArgumentNullException("componentSubTypeKey");
            }

            if (string.IsNullOrWhiteSpace(dataDir))
            {
                throw new ArgumentNullException("dataDir");
            }

            // The key must equal one of three fixed subtype keys, ignoring case, so a lower-case
            // spelling is accepted; anything else throws ArgumentOutOfRangeException before the
            // file is touched.
            if (!string.Equals(componentSubTypeKey, "KTIME_ACC", StringComparison.OrdinalIgnoreCase) &&
                !string.Equals(componentSubTypeKey, "KTIME_PAY", StringComparison.OrdinalIgnoreCase) &&
                !string.Equals(componentSubTypeKey, "KTIME_COMPAC", StringComparison.OrdinalIgnoreCase))
            {
                throw new ArgumentOutOfRangeException("componentSubTypeKey");
            }


            // Exceptions from the lookup, such as DateTime.Parse rejecting a timestamp, are
            // swallowed; HasInstallerRun and the parent fields may already be set while
            // SelectedRunSubType stays null, so a true HasInstallerRun does not guarantee a
            // selected sub-record.
            try
            {

                this.PopulateWithLastInstallRun(componentSubTypeKey, dataDir, history);
            }
            catch
            {
            }

            // Never null: after a handled failure it carries a reason from GetXml or the Populate
            // method, or else the constructor defaults.
            return history;
        }

        /// <summary>
        /// Has installer run on technet machine.
        /// </summary>
        /// <param name="parentInstallerType">Installer run type</param>
        /// <param name="parentBuildVersionNumber">Build version number</param>
        /// <param name="dataDir">Data directory</param>
        /// <returns>LanviriaInstallRun</returns>
        public LanviriaInstallRun HasInstallerBeenRunAlready(string parentInstallerType, string parentBuildVersionNumber, string dataDir)
        {
            LanviriaInstallRun history = new LanviriaInstallRun();

            // Unlike the subtype queries, the installer type is not checked against a fixed list;
            // only null or whitespace is rejected, in the order type, data directory, build
            // number.
            if (string.IsNullOrWhiteSpace(parentInstallerType))
            {
                throw new ArgumentNullException("parentInstallerType");
            }

            if (string.IsNullOrWhiteSpace(dataDir))
            {
                throw new ArgumentNullException("dataDir");
            }

            if (string.IsNullOrWhiteSpace(parentBuildVersionNumber))
            {
                throw new ArgumentNullException("parentBuildVersionNumber");
            }

            // PopulateInstallRun catches errors while reading sub-records itself, so those surface
            // as UNEXPECTED_EX_PARSING_XML; only exceptions escaping it are swallowed here.
            try
            {
                this.PopulateInstallRun(parentInstallerType, dataDir, parentBuildVersionNumber, history);
            }
            catch
            {
            }
            // AddInstallerRunEntry and UpdateCompanyRef base their decisions on this result's
            // HasInstallerRun, ReasonId and CompanyReference.
            return history;
        }

        /// <summary>
        /// Gets whether the install run has occurred.
        /// </summary>
        /// <param name="componentSubTypeKey">subtype key like KTIME_ACC, KTIME_PAY, KTIME_COMPAC</param>
        /// <param name="dataDir">data Directory</param>
        /// <returns>LanviriaInstallRun</returns>
        public LanviriaInstallRun HasInstallerSubTypeBeenRunAlready(string componentSubTypeKey, string dataDir, string componentInternalBuildVersionNumber)
        {
            LanviriaInstallRun history = new LanviriaInstallRun();

            if (string.IsNullOrWhiteSpace(componentSubTypeKey))
            {
                throw new ArgumentNullException("componentSubTypeKey");
            }

            if (string.IsNullOrWhiteSpace(dataDir))
            {
                throw new ArgumentNullException("dataDir");
            }

            if (string.IsNullOrWhiteSpace(componentInternalBuildVersionNumber))
            {
                throw new ArgumentNullException("componentInternalBuildVersionNumber");
            }

            // Same fixed-key check as GetLastInstallerRun, applied after the three null checks.
            if (!string.Equals(componentSubTypeKey, "KTIME_ACC", StringComparison.OrdinalIgnoreCase) &&
                !string.Equals(componentSubTypeKey, "KTIME_PAY", StringComparison.OrdinalIgnoreCase) &&
                !string.Equals(componentSubTypeKey, "KTIME_COMPAC", StringComparison.OrdinalIgnoreCase))
            {
                throw new ArgumentOutOfRangeException("componentSubTypeKey");
            }

            try
            {
                // The build number passed here is later compared with each run_sub_type's
                // build_number attribute, not with internal_number.
                this.PopulateInstallRunFromComponent(componentSubTypeKey, componentInternalBuildVersionNumber, dataDir, history);
            }
            catch
            {
            }

            return history;
        }

        /// <summary>
        /// Populate LanviriaInstallRun with last installer run record.
        /// </summary>
        /// <param name="componentSubTypeKey">subtype key like KTIME_ACC, KTIME_PAY, KTIME_COMPAC</param>
        /// <param name="dataDir">Eziwork data directory</param>
        /// <param name="run">LanviriaInstallRun reference.</param>
        private void PopulateWithLastInstallRun(string componentSubTypeKey, string dataDir, LanviriaInstallRun run)
        {
            // GetXml returns null after recording a reason on run; in that case nothing else on
            // run changes.
            XDocument doc = GetXml(dataDir, run);

            if (doc != null)
            {
                XName run_sub_type_name = HistoryUtils.LanviriaInstallHistory.NS + "run_sub_type";

                // Descendants searches the whole tree, so run_sub_type elements of every
                // installer_run are candidates.
                IEnumerable<XElement> run_sub_type_elements = doc.Root.Descendants(run_sub_type_name);
                // With no candidates, or none for this subtype, the reason is RECORD_NOT_FOUND
                // with the subtype key in the installer slot and "not-required" in the build slot,
                // e.g. "installer [KTIME_PAY] build [not-required]".
                if (run_sub_type_elements != null && run_sub_type_elements.Count() != 0)
                {
                    // Filters by subtype ignoring case, then sorts descending by the SortIndex of
                    // build_number parsed as a version, so the highest build wins regardless of
                    // its position in the file; a missing build_number is parsed from an empty
                    // string.
                    XElement run_sub_type_element_newest = run_sub_type_elements
                                                                .Where(r => string.Equals(r.ReadStringAttributeOrDefault("subtype", string.Empty), componentSubTypeKey, StringComparison.OrdinalIgnoreCase))
                                                                .OrderByDescending(x => x.ReadStringAttributeOrDefault("build_number", string.Empty).ToBrarozoVersionEx(true).SortIndex)
                                                                .FirstOrDefault();

                    if (run_sub_type_element_newest != null)
                    {
                        // The parent installer_run supplies company_ref, name and type, and all
                        // its descendants become sub-records, including those for other subtypes.
                        XElement installer_run = run_sub_type_element_newest.Parent;

                        run.CompanyReference = installer_run.ReadStringAttributeOrDefault("company_ref", string.Empty);
                        run.HasInstallerRun = true;
                        run.ParentBuildNumber = installer_run.ReadStringAttributeOrDefault("name", string.Empty);
                        run.ParentInstallerType = installer_run.ReadStringAttributeOrDefault("type", string.Empty);

                        // Select is lazy; AddRuns enumerates it, so a timestamp DateTime.Parse
                        // cannot read throws there, after HasInstallerRun was already set to true.
                        run.AddRuns(installer_run.Descendants().Select(r => new RunSubType
                        {
                            ComponentSubTypeKey = r.ReadStringAttributeOrDefault("subtype", string.Empty),
                            BuildNumber = r.ReadStringAttributeOrDefault("build_number", string.Empty),
                            InternalNumber = r.ReadStringAttributeOrDefault("internal_number", string.Empty),
                            ComputerName = r.ReadStringAttributeOrDefault("computer_name", string.Empty),
                            UserName = r.ReadStringAttributeOrDefault("user_name", string.Empty),
                            Timestamp = DateTime.Parse(r.ReadStringAttributeOrDefault("timestamp", string.Empty))
                        }));

                        // Picks the first sub-record in document order with the requested subtype;
                        // because AddInstallerRunEntry inserts with AddFirst, that is the one
                        // added most recently to this run by this class.
                        run.SelectedRunSubType = run.SubTypeCollection.Where(r => r.ComponentSubTypeKey.Equals(componentSubTypeKey, StringComparison.OrdinalIgnoreCase)).FirstOrDefault();
                    }
                    else
                    {
                        // No record found for installer type with all subtypes with build number.
                        this.SetReasonNotFound(run, LanviriaInstallHistory.RECORD_NOT_FOUND, componentSubTypeKey, "not-required");
                    }
                }
                else
                {
                    // No record found for installer type with all subtypes.
                    this.SetReasonNotFound(run, LanviriaInstallHistory.RECORD_NOT_FOUND, componentSubTypeKey, "not-required");
                }
            }
        }

        /// <summary>
        /// Populate LanviriaInstallRun with record found.
        /// </summary>
        /// <param name="parentInstallerType">Installer type</param>
        /// <param name="dataDir">Eziwork data directory</param>
        /// <param name="internalBuildVersionNumber">build version number</param>     
        /// <param name="run">LanviriaInstallRun reference.</param>
        private void PopulateInstallRun(string parentInstallerType, string dataDir, string internalBuildVersionNumber, LanviriaInstallRun run)
        {
            XDocument doc = GetXml(dataDir, run);

            if (doc != null)
            {
                // pick the run for the parent installer type and matching build version number.
                XName installer_run_name = HistoryUtils.LanviriaInstallHistory.NS + "installer_run";
                IEnumerable<XElement> installer_run_elements = doc.Root.Descendants(installer_run_name);
                // Count enumerates the matches; an empty file section gives the same
                // RECORD_NOT_FOUND reason as a missing match.
                if (installer_run_elements.Count() != 0)
                {
                    // Type and name are both compared ignoring case; FirstOrDefault takes the
                    // first in document order, which, since AddInstallerRunEntry inserts runs with
                    // AddFirst, is the most recent matching run it wrote.
                    XElement installerRunElement = installer_run_elements.Where(pr => string.Equals(pr.ReadStringAttributeOrDefault("type", string.Empty), parentInstallerType, StringComparison.OrdinalIgnoreCase) && string.Equals(pr.ReadStringAttributeOrDefault("name", string.Empty), internalBuildVersionNumber, StringComparison.OrdinalIgnoreCase)).FirstOrDefault();

                    if (installerRunElement != null)
                    {
                        // Unlike the other Populate methods, errors while reading sub-records are
                        // caught here; HasInstallerRun is already true by then, so the result
                        // reports both a run and the UNEXPECTED_EX_PARSING_XML reason.
                        try
                        {
                            run.CompanyReference = installerRunElement.ReadStringAttributeOrDefault("company_ref", string.Empty);
                            run.HasInstallerRun = true;
                            run.ParentBuildNumber = installerRunElement.ReadStringAttributeOrDefault("name", string.Empty);
                            run.ParentInstallerType = installerRunElement.ReadStringAttributeOrDefault("type", string.Empty);

                            // No SelectedRunSubType is set because this lookup asks for no
                            // particular subtype.
                            run.AddRuns(installerRunElement.Descendants().Select(r => new RunSubType
                            {                                
                                ComponentSubTypeKey = r.ReadStringAttributeOrDefault("subtype", string.Empty),
                                BuildNumber = r.ReadStringAttributeOrDefault("build_number", string.Empty),
                                InternalNumber = r.ReadStringAttributeOrDefault("internal_number", string.Empty),
                                ComputerName = r.ReadStringAttributeOrDefault("computer_name", string.Empty),
                                UserName = r.ReadStringAttributeOrDefault("user_name", string.Empty),
                                Timestamp = DateTime.Parse(r.ReadStringAttributeOrDefault("timestamp", string.Empty))
                            }));
                        }
                        catch (Exception e)
                        {
                            this.SetReasonNotFound(run, LanviriaInstallHistory.UNEXPECTED_EX_PARSING_XML, e.ExceptionToDetailsString(true));
                        }
                    }
                    else
                    {
                        // Both placeholders are filled, e.g. type "Full" and build "5" give
                        // "...installer [Full] build [5]".
                        this.SetReasonNotFound(run, LanviriaInstallHistory.RECORD_NOT_FOUND, parentInstallerType, internalBuildVersionNumber);
                    }
                }
                else
                {
                    this.SetReasonNotFound(run, LanviriaInstallHistory.RECORD_NOT_FOUND, parentInstallerType, internalBuildVersionNumber);
                }
            }
        }

        /// <summary>
        /// Updates the company reference of the matching installer run record.
        /// </summary>
        /// <param name="parentInstallerType">Installer type</param>
        /// <param name="dataDir">Eziwork data directory</param>    
        /// <param name="traceLog">trace log</param>
        /// <param name="companyRef">company reference</param>
        private void UpdateInstallerRun(string parentInstallerType, string dataDir, string internalBuildVersionNumber, StringBuilder traceLog, string companyRef)
        {

            // This run only receives GetXml's reason, which is never reported; if the file cannot
            // be loaded the method returns without writing to traceLog.
            LanviriaInstallRun run = new LanviriaInstallRun();

            XDocument doc = GetXml(dataDir, run);
            string xmlFilePath = GetFilePath(dataDir);

            if (doc != null)
            {
                // pick the run for the parent installer type and matching build version number.
                XName installer_run_name = HistoryUtils.LanviriaInstallHistory.NS + "installer_run";
                IEnumerable<XElement> installer_run_elements = doc.Root.Descendants(installer_run_name);


                if (installer_run_elements.Count() != 0)
                {
                    // Same match rule as PopulateInstallRun, so the record changed is the one that
                    // lookup would return.
                    XElement installerRunElement = installer_run_elements.Where(pr => string.Equals(pr.ReadStringAttributeOrDefault("type", string.Empty), parentInstallerType, StringComparison.OrdinalIgnoreCase) && string.Equals(pr.ReadStringAttributeOrDefault("name", string.Empty), internalBuildVersionNumber, StringComparison.OrdinalIgnoreCase)).FirstOrDefault();

                    // With no match nothing is logged and the file is not saved.
                    if (installerRunElement != null)
                    {
                        try
                        {
                            // SetAttributeValue replaces an existing company_ref or adds one; a
                            // null value would remove it, but UpdateCompanyRef rejects null
                            // beforehand.
                            installerRunElement.SetAttributeValue("company_ref", companyRef);
                            traceLog.AppendFormat("The company reference has been updated to [{0}] for the current installer [{1}] [{2}]...[{3}]", companyRef, parentInstallerType, internalBuildVersionNumber, xmlFilePath);
                            traceLog.AppendLine();

                            // Save rewrites the whole file from the document GetXml parsed.
                            doc.Save(xmlFilePath);
                        }
                        catch (Exception ex)
                        {
                            // No AppendLine follows, so any later text would continue on the same
                            // line.
                            traceLog.AppendFormat("Unable to update or create XML file [{0}]...[{1}]", xmlFilePath, ex.ExceptionToDetailsString(true));
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Populate LanviriaInstallRun with record found.
        /// </summary>
        /// <param name="componentSubTypeKey">subtype key like KTIME_ACC, KTIME_PAY, KTIME_COMPAC</param>
        /// <param name="componentInternalBuildVersionNumber">build version number</param>
        /// <param name="dataDir">Eziwork data directory</param>
        /// <param name="run">LanviriaInstallRun reference.</param>
        private void PopulateInstallRunFromComponent(string componentSubTypeKey, string componentInternalBuildVersionNumber, string dataDir, LanviriaInstallRun run)
        {
            XDocument doc = GetXml(dataDir, run);

            if (doc != null)
            {
                XName run_sub_type_name = HistoryUtils.LanviriaInstallHistory.NS + "run_sub_type";

                IEnumerable<XElement> run_sub_type_elements = doc.Root.Descendants(run_sub_type_name);
                if (run_sub_type_elements != null && run_sub_type_elements.Count() != 0)
                {
                    // An exact string match on build_number, ignoring case but without version
                    // parsing, so "1.0" and "1.00" differ; the first match in document order wins.
                    XElement run_sub_type_element = run_sub_type_elements
                                                        .Where(r => string.Equals(r.ReadStringAttributeOrDefault("subtype", string.Empty), componentSubTypeKey, StringComparison.OrdinalIgnoreCase) &&
                                                                    string.Equals(r.ReadStringAttributeOrDefault("build_number", string.Empty), componentInternalBuildVersionNumber, StringComparison.OrdinalIgnoreCase))
                                                        .FirstOrDefault();

                    if (run_sub_type_element != null)
                    {
                        // The parent installer_run supplies the parent fields, and all its
                        // descendants become sub-records, as in PopulateWithLastInstallRun.
                        XElement install_run = run_sub_type_element.Parent;

                        run.CompanyReference = install_run.ReadStringAttributeOrDefault("company_ref", string.Empty);
                        run.HasInstallerRun = true;
                        run.ParentBuildNumber = install_run.ReadStringAttributeOrDefault("name", string.Empty);
                        run.ParentInstallerType = install_run.ReadStringAttributeOrDefault("type", string.Empty);

                        run.AddRuns(install_run.Descendants().Select(r => new RunSubType
                        {
                            ComponentSubTypeKey = r.ReadStringAttributeOrDefault("subtype", string.Empty),
                            BuildNumber = r.ReadStringAttributeOrDefault("build_number", string.Empty),
                            InternalNumber = r.ReadStringAttributeOrDefault("internal_number", string.Empty),
                            ComputerName = r.ReadStringAttributeOrDefault("computer_name", string.Empty),
                            UserName = r.ReadStringAttributeOrDefault("user_name", string.Empty),
                            Timestamp = DateTime.Parse(r.ReadStringAttributeOrDefault("timestamp", string.Empty))
                        }));

                        // Same selection as in PopulateWithLastInstallRun: the first sub-record in
                        // document order with the requested subtype.
                        run.SelectedRunSubType = run.SubTypeCollection.Where(r => r.ComponentSubTypeKey.Equals(componentSubTypeKey, StringComparison.OrdinalIgnoreCase)).FirstOrDefault();
                    }
                    else
                    {
                        // No record found for installer type with all subtypes with build number.
                        this.SetReasonNotFound(run, LanviriaInstallHistory.RECORD_NOT_FOUND, componentSubTypeKey, "not-required");
                    }
                }
                else
                {
                    // No record found for installer type with all subtypes.
                    this.SetReasonNotFound(run, LanviriaInstallHistory.RECORD_NOT_FOUND, componentSubTypeKey, "not-required");
                }
            }
        }

        /// <summary>
        /// Add installer run entry.
        /// </summary>
        /// <param name="parentInstallerType">installer type</param>
        /// <param name="dataDir">Eziwork data directory</param>
        /// <param name="subRecords">Collection of component sub type records</param>
        public void AddInstallerRunEntry(string parentInstallerType, string dataDir, string parentBuildVersionNumber, string companyRef, StringBuilder traceLog, DateTime timestamp, List<RunSubType> subRecords)
        {
            // subRecords and timestamp are not checked; a null subRecords fails inside the later
            // try and is only logged to traceLog.
            if (string.IsNullOrWhiteSpace(parentInstallerType))
            {
                throw new ArgumentNullException("parentInstallerType");
            }

            if (string.IsNullOrWhiteSpace(dataDir))
            {
                throw new ArgumentNullException("dataDir");
            }

            if (string.IsNullOrWhiteSpace(parentBuildVersionNumber))
            {
                throw new ArgumentNullException("parentBuildVersionNumber");
            }

            if (string.IsNullOrWhiteSpace(companyRef))
            {
                throw new ArgumentNullException("companyRef");
            }

            if (traceLog == null)
            {
                throw new ArgumentNullException("traceLog");
            }

            string filePath = GetFilePath(dataDir);

            // This query decides the write strategy: FILE_DOES_NOT_EXIST or FAIL_TO_PARSE_XML
            // start a new document, while a match and every other reason load the existing file.
            LanviriaInstallRun history = this.HasInstallerBeenRunAlready(parentInstallerType, parentBuildVersionNumber, dataDir);

            // These flags only skip the backup step below; they do not stop the write attempt.
            bool invalidPath = !history.HasInstallerRun && history.ReasonId == INVALID_PATH ? true : false;
            bool invalidDirectory = !history.HasInstallerRun && history.ReasonId == DIRECTORY_DOES_NOT_EXIST ? true : false;

            bool success = true;

            // Only a file reported as FAIL_TO_PARSE_XML is backed up and removed; every other
            // outcome keeps the file in place.
            if (!history.HasInstallerRun && (!invalidPath && !invalidDirectory))
            {
                if (!history.HasInstallerRun && history.ReasonId == FAIL_TO_PARSE_XML)
                {
                    traceLog.AppendLine(history.ReasonNotFound);
                    try
                    {
                        // The backup name comes from the timestamp argument: "_Invalid_" plus
                        // year-month-day_hour-minute-second and ".xml" replaces ".xml".
                        string invalidFileContent = string.Format("_Invalid_{0:yyyy-MM-dd_HH-mm-ss}.xml", timestamp);
                        // Replace acts on every ".xml" in the full path, including any in
                        // directory names.
                        string fileNameBackup = filePath.Replace(".xml", invalidFileContent);
                        // File.Copy without the overwrite flag throws when a backup of that name
                        // exists, e.g. two calls within the same second; success then becomes
                        // false and nothing is written.
                        File.Copy(filePath, fileNameBackup);
                        // Reached only after a successful copy, because any failure in Copy jumps
                        // to the catch.
                        File.Delete(filePath);
                    }
                    catch (Exception e)
                    {
                        success = false;
                        traceLog.AppendFormat("Unable to backup and delete corrupted file [{0}][{1}]", filePath, e.ExceptionToDetailsString(true));    
                    }
                }
            }


            if (success)
            {
                try
                {
                    XDocument doc = null;
                    XElement installer_runs = null;
                    XElement installer_run = null;

                    XName installer_run_name = HistoryUtils.LanviriaInstallHistory.NS + "installer_run";

                    // A missing file, or one just backed up and deleted, is replaced by a new root
                    // element holding an empty installer_runs element.
                    if (!history.HasInstallerRun && (history.ReasonId == FILE_DOES_NOT_EXIST || history.ReasonId == FAIL_TO_PARSE_XML))
                    {
                        doc = new XDocument(
                            new XDeclaration("1.0", "UTF-8", "yes"),
                            new XElement(HistoryUtils.LanviriaInstallHistory.NS + "root"));
                        installer_runs = new XElement(HistoryUtils.LanviriaInstallHistory.NS + "installer_runs");
                        doc.Root.Add(installer_runs);
                    }
                    else
                    {
                        // All other cases, including INVALID_PATH, DIRECTORY_DOES_NOT_EXIST and
                        // UNEXPECTED_EX_PARSING, load the file directly without the schema check;
                        // any exception is logged by the catch below.
                        doc = XDocument.Load(filePath);
                        // First throws when the file has no installer_runs element, which the
                        // catch also logs.
                        installer_runs = doc.Descendants(HistoryUtils.LanviriaInstallHistory.NS + "installer_runs").First();
                    }

                    // installer_run is still null here, so every call inserts a new installer_run
                    // element even when the query found a matching one; AddFirst puts it before
                    // older runs, so lookups taking the first match find it.
                    if (installer_run == null)
                    {
                        installer_run = new XElement(
                            installer_run_name,
                            new XAttribute("type", parentInstallerType),
                            new XAttribute("name", parentBuildVersionNumber),
                            new XAttribute("company_ref", companyRef));
                        installer_runs.AddFirst(installer_run);
                    }

                    // add the current installer run
                    foreach (var subRecord in subRecords)
                    {
                        // XAttribute throws on a null value, so each string property of every
                        // record must be non-null; the DateTime Timestamp is turned into text here
                        // and read back by the lookups with DateTime.Parse.
                        XElement currentInstallerRun = new XElement(
                            NS + "run_sub_type",
                            new XAttribute("subtype", subRecord.ComponentSubTypeKey),
                            new XAttribute("timestamp", subRecord.Timestamp),
                            new XAttribute("computer_name", subRecord.ComputerName),
                            new XAttribute("user_name", subRecord.UserName),
                            new XAttribute("internal_number", subRecord.InternalNumber),
                            new XAttribute("build_number", subRecord.BuildNumber));
                        // AddFirst reverses the input order: records [A, B] end up in the file as
                        // B then A.
                        installer_run.AddFirst(currentInstallerRun);
                        traceLog.AppendFormat("Current installer [{0}] - subtype [{1}] [{2}] has been added to [{3}]", parentInstallerType, subRecord.ComponentSubTypeKey, subRecord.BuildNumber, filePath);
                        traceLog.AppendLine();

                    }

                    // Saved only after all records are added, so a failure part-way leaves the
                    // file on disk unchanged.
                    doc.Save(filePath);
                }
                catch (Exception ex)
                {
                    success = false;
                    traceLog.AppendFormat("Unable to update or create XML file [{0}]...[{1}]", filePath, ex.ExceptionToDetailsString(true));
                }
            }
        }

        /// <summary>
        /// Gets the xml file path
        /// </summary>
        /// <param name="dataDir">data directory</param>
        /// <returns>Build info xml file path</returns>
        private string GetFilePath(string dataDir)
        {
            // Reads and writes both use this, so they always target the same file for a given data
            // directory.
            string filePath = Path.Combine(dataDir, XmlFileName);           
            return filePath;
        }

        /// <summary>
        /// Gets the info xml file
        /// </summary>
        /// <param name="dataDir">data directory</param>
        /// <param name="run">LanviriaInstallRun reference.</param>
        /// <returns>xml document</returns>
        private XDocument GetXml(string dataDir, LanviriaInstallRun run)
        {
            // Returns null on every failure, each setting one reason on run, checked in the order
            // path, directory, file, schema validation, parse.
            XDocument xmlDocument = null;
            StringBuilder sb = new StringBuilder();
            bool validPath = false;

            // ValidatePath reports through the ref flag and may write messages into sb, which
            // become the second argument of INVALID_PATH.
            PathsEx.ValidatePath(dataDir, sb, ref validPath);

            if (validPath)
            {

                string infoXmlFilePath = this.GetFilePath(dataDir);

                if (Directory.Exists(dataDir))
                {
                    if (File.Exists(infoXmlFilePath))
                    {
                        Assembly asm = Assembly.GetAssembly(typeof(LanviriaGlobal));
                        // The file is validated against the schema embedded in the assembly that
                        // defines LanviriaGlobal. A file that breaks the schema is reported as
                        // FAIL_TO_PARSE_XML, and AddInstallerRunEntry then backs it up and
                        // replaces it.
                        Stream xsd = asm.GetManifestResourceStream("Brarozo.Lanviria.Schema.v1_0.install_history_schema.xsd");
                        // The loader's result supplies IsValidXml, the loaded RawXmlDocument and
                        // the validation Exceptions used below.
                        XmlLoad history = XmlLoader.Load(infoXmlFilePath, new[] { xsd });

                        if (history.IsValidXml)
                        {
                            // The validated document is reparsed from its outer XML so the rest of
                            // the class can work with LINQ to XML.
                            string historyRaw = history.RawXmlDocument.OuterXml;
                            try
                            {
                                xmlDocument = XDocument.Parse(historyRaw);
                            }
                            catch (Exception e)
                            {
                                // This reason is distinct from FAIL_TO_PARSE_XML, so
                                // AddInstallerRunEntry does not back up or replace the file for
                                // it.
                                this.SetReasonNotFound(run, HistoryUtils.LanviriaInstallHistory.UNEXPECTED_EX_PARSING, infoXmlFilePath, e.ExceptionToDetailsString(true));
                            }
                        }
                        else
                        {
                            // Cleared so messages left by ValidatePath do not precede the failure
                            // report.
                            sb.Clear();

                            sb.AppendFormat("Failed to parse the info xml file [{0}].", infoXmlFilePath)
                                .AppendLine()
                                .AppendLine()
                                .AppendLine("---- info file contents ----")
                                .AppendLine(File.ReadAllText(infoXmlFilePath))
                                .AppendLine("---- info file contents ----");

                            foreach (var ex in history.Exceptions)
                            {
                                sb.AppendFormat("{0}", ex.ExceptionToDetailsString()).AppendLine();
                            }

                            this.SetReasonNotFound(run, HistoryUtils.LanviriaInstallHistory.FAIL_TO_PARSE_XML, sb.ToString());
                        }
                    }
                    else
                    {
                        this.SetReasonNotFound(run, HistoryUtils.LanviriaInstallHistory.FILE_DOES_NOT_EXIST, infoXmlFilePath);
                    }
                }
                else
                {
                    this.SetReasonNotFound(run, HistoryUtils.LanviriaInstallHistory.DIRECTORY_DOES_NOT_EXIST, dataDir);
                }
            }
            else
            {
                this.SetReasonNotFound(run, HistoryUtils.LanviriaInstallHistory.INVALID_PATH, dataDir, sb.ToString());
            }

            // On success run's ReasonId is left as it was, so a fresh run still shows
            // RECORD_STATE_UNKNOWN.
            return xmlDocument;
        }

        /// <summary>
        /// Updates an existing run record to update the company reference, as the component info record may not have contained a valid company reference.
        /// </summary>
        public void UpdateCompanyRef(string parentInstallerType, string dataDir, string parentBuildVersionNumber, string companyRef, ISimpleTraceLog log)
        {
            // log is not checked; a null log only fails when a trace message is written.
            if (string.IsNullOrWhiteSpace(parentInstallerType))
            {
                throw new ArgumentNullException("parentInstallerType");
            }

            if (string.IsNullOrWhiteSpace(dataDir))
            {
                throw new ArgumentNullException("dataDir");
            }

            if (string.IsNullOrWhiteSpace(parentBuildVersionNumber))
            {
                throw new ArgumentNullException("parentBuildVersionNumber");
            }

            if (string.IsNullOrWhiteSpace(companyRef))
            {
                throw new ArgumentNullException("companyRef");
            }

            // The file is read once here and again inside UpdateInstallerRun.
            LanviriaInstallRun install_run = this.HasInstallerBeenRunAlready(parentInstallerType, parentBuildVersionNumber, dataDir);

            StringBuilder traceLog = new StringBuilder();

            // install_run is never null since the query always returns an object; the comparison
            // ignores case, so a reference differing only in case is not rewritten. With no
            // matching record CompanyReference is empty, the branch runs, UpdateInstallerRun finds
            // nothing and an empty message is traced.
            if (install_run != null && !string.Equals(companyRef, install_run.CompanyReference, StringComparison.OrdinalIgnoreCase))
            {
                this.UpdateInstallerRun(parentInstallerType, dataDir,parentBuildVersionNumber, traceLog, companyRef);
                log.TraceMessage(traceLog.ToString());
            }
        }
        #endregion methods
    }

    /// <summary>
    /// LanviriaInstallHistory factory.
    /// </summary>
    public static class LanviriaInstallHistoryFactory
    {
        /// <summary>
        /// Gets or sets the LanviriaInstallHistory instance.
        /// </summary>
        public static ILanviriaInstallHistory HistoryUtils { get; set; }

        /// <summary>
        /// Static constructor initializing HistoryUtils.
        /// </summary>
        static LanviriaInstallHistoryFactory()
        {
            // Assigned once when the type is first used; the public setter lets callers swap in
            // another ILanviriaInstallHistory that every later reader of the property receives.
            HistoryUtils = new LanviriaInstallHistory();
        }
    }

    /// <summary>
    /// Contains lanviria run details
    /// </summary>
    public class LanviriaInstallRun
    {
        /// <summary>
        /// Initializes a new instance of the <see cref="LanviriaInstallRun"/> class.
        /// </summary>
        public LanviriaInstallRun()
        {
            this.HasInstallerRun = false;
            this.CompanyReference = string.Empty;
            this.ParentInstallerType = string.Empty;
            this.ParentBuildNumber = string.Empty;
            this.ReasonNotFound = string.Empty;
            // RECORD_STATE_UNKNOWN is not a key in REASONS_DICT, so this is the only place it is
            // set.
            this.ReasonId = LanviriaInstallHistory.RECORD_STATE_UNKNOWN;
            // Created once; the private setter means callers add sub-records only through the list
            // itself or AddRuns.
            this.SubTypeCollection = new List<RunSubType>();
        }

        /// <summary>
        /// Adds sub run to the run collection.
        /// </summary>
        /// <param name="subTypes">RunSubType enumerable</param>
        public void AddRuns(IEnumerable<RunSubType> subTypes)
        {
            // AddRange enumerates the sequence at once, so the lazy projections passed by the
            // Populate methods run here and any DateTime.Parse exception surfaces here.
            this.SubTypeCollection.AddRange(subTypes);
        }

        /// <summary>
        /// Gets or sets a value indicating whether the installer has been run.
        /// </summary>
        public bool HasInstallerRun { get; set; }

        /// <summary>
        /// Gets or sets the company reference.
        /// </summary>
        public string CompanyReference { get; set; }

        /// <summary>
        /// Gets or sets the Parent installer type.
        /// </summary>
        public string ParentInstallerType { get; set; }

        /// <summary>
        /// Gets or sets the parent build version number
        /// </summary>
        public string ParentBuildNumber { get; set; }

        /// <summary>
        /// Gets or sets the reason when HasInstallerRun false.
        /// </summary>
        public string ReasonNotFound { get; set; }

        /// <summary>
        /// Gets or sets the reason id when HasInstallerRun false.
        /// </summary>
        public int ReasonId { get; set; }

        /// <summary>
        /// Gets the collection of run sub types. Aggregation of RunSubType
        /// </summary>
        public List<RunSubType> SubTypeCollection { get; private set; }

        /// <summary>
        /// Gets the selected sub type
        /// </summary>
        public RunSubType SelectedRunSubType { get; internal set; }
    }

    /// <summary>
    /// Contains the details of the data installed on the target machine.
    /// </summary>
    public class RunSubType
    {
        /// <summary>
        /// Initializes a new instance of the <see cref="RunSubType"/> class.
        /// </summary>
        public RunSubType()
        {
            // Empty-string defaults keep AddInstallerRunEntry's XAttribute construction from
            // receiving null for properties a caller leaves unset.
            this.ComponentSubTypeKey = string.Empty;
            this.BuildNumber = string.Empty;
            this.InternalNumber = string.Empty;
            this.ComputerName = string.Empty;
            this.UserName = string.Empty;
            // DateTime.MinValue marks an unset timestamp and is written to the file as is if a
            // caller leaves it.
            this.Timestamp = DateTime.MinValue;
        }

        /// <summary>
        /// Gets or sets the subtype key such as KTIME_ACC, KTIME_PAY, KTIME_COMPAC
        /// </summary>
        public string ComponentSubTypeKey { get; set; }

        /// <summary>
        /// Gets or sets the build number
        /// </summary>
        public string BuildNumber { get; set; }

        /// <summary>
        /// Gets or sets the internal number
        /// </summary>
        public string InternalNumber { get; set; }

        /// <summary>
        /// Gets or sets the user name
        /// </summary>
        public string UserName { get; set; }

        /// <summary>
        /// Gets or sets the computer name
        /// </summary>
        public string ComputerName { get; set; }

        /// <summary>
        /// Gets or sets the installer timestamp
        /// </summary>
        public DateTime Timestamp { get; set; }
    }
}
