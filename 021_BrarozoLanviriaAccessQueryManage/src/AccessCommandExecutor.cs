/*
 * Finds the AccessQueryRunner executable under a search root and runs it as an external process to
 * read or update a product's client id for a data directory. FindAccessQueryExe must succeed
 * first, because it caches the found file in AccessQueryExe, and both client id methods build
 * their output path and command line from it. Both methods go through RunExternalProcess, which
 * deletes any old output file, runs the exe, waits for the XML response and reads it with
 * RequestResultReader. Routine traces depend on CanSuppressNormalTracing, which starts true;
 * problems inside RunExternalProcess are traced either way.
 */
using System;
using System.IO;
using System.Linq;
using System.Text;
using Brarozo.Generic;
using Brarozo.Generic.Common.DelayedFile;
using Brarozo.IfxLite;

namespace Brarozo.Lanviria.AccessQueryManager64
{
    public class AccessCommandExecutor : IAccessCommandExecutor
    {
        /// <summary>
        /// This is a mutable static, read only by the constructor, so changing it affects only
        /// executors created afterwards; 30000 ms is 30 seconds.
        /// </summary>
        public static int DEFAULT_TIMEOUT_IN_MILLISECONDS = 30000;

        public FileInfo AccessQueryExe { get; set; }
        public int TimeoutInMilliseconds { get; set; }
        public bool CanSuppressNormalTracing { get; set; }
        public string ExeSearchRoot { get; set; }

        /// <summary>
        /// The search starts from the directory holding the executing assembly's file.
        /// </summary>
        public AccessCommandExecutor() : this(Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)) { }

        public AccessCommandExecutor(string searchRoot)
        {
            ExeSearchRoot = searchRoot;
            TimeoutInMilliseconds = DEFAULT_TIMEOUT_IN_MILLISECONDS;
            CanSuppressNormalTracing = true;
            AccessQueryExe = null;
        }

        /// <summary>
        /// Returns true if the cached exe still exists, or if a search of ExeSearchRoot and all its
        /// subdirectories finds the runner and caches it. Returns false if the root directory is
        /// missing or the file isn't found; in both cases AccessQueryExe is left as it was.
        /// </summary>
        public bool FindAccessQueryExe(ISimpleTraceLog helper)
        {
            var found = false;
            if (AccessQueryExe == null || (AccessQueryExe != null && !AccessQueryExe.Exists))
            {
                if (!CanSuppressNormalTracing)
                {
                    helper.TraceMessage("Locating Access Query Exe starting from [{0}]", ExeSearchRoot);
                }

                var searchRoot = new DirectoryInfo(ExeSearchRoot);
                searchRoot.Refresh();
                if (searchRoot.Exists)
                {
                    if (!CanSuppressNormalTracing)
                    {
                        helper.TraceMessage("Start exe search root dir [{0}] exists", ExeSearchRoot);
                    }

                    // When several copies exist in subdirectories, the first one GetFiles returns
                    // is used, and the API does not specify that order.
                    var fileInfo = searchRoot.GetFiles("Brarozo.Lanviria.AccessQueryRunner.exe", SearchOption.AllDirectories).
                        FirstOrDefault();

                    if (fileInfo != null)
                    {
                        AccessQueryExe = fileInfo;
                        found = true;
                        if (!CanSuppressNormalTracing)
                        {
                            helper.TraceMessage("Found Access Query Exe at [{0}]", AccessQueryExe.FullName);
                        }
                    }
                    else
                    {
                        if (!CanSuppressNormalTracing)
                        {
                            helper.TraceMessage("Failed to find Access Query Exe at [{0}]", "Brarozo.Lanviria.AccessQueryRunner.exe");
                        }
                    }
                }
            }
            else
            {
                if (!CanSuppressNormalTracing)
                {
                    helper.TraceMessage("Found Access Query Exe at [{0}]", AccessQueryExe.FullName);
                }
                found = AccessQueryExe.Exists;
            }

            return found;
        }

        /// <summary>
        /// Requires AccessQueryExe to be set. For productKey "ABC" the response goes to
        /// ABC_get_client_id.xml beside the exe, and the arguments read /ACTION=GET_CLIENT_ID
        /// /DATADIR="&lt;dir&gt;" /PRODUCT=ABC /OUTPUT="&lt;exe dir&gt;\ABC_get_client_id.xml". An
        /// empty string comes back when no result could be read.
        /// </summary>
        public string GetAccessDBClientId(ISimpleTraceLog helper, string productKey, string dataDir)
        {
            var retVal = string.Empty;
            var outputFileName = string.Format("{0}_get_client_id.xml", productKey);
            var outputFile = new FileInfo(System.IO.Path.Combine(AccessQueryExe.Directory.FullName, outputFileName));
            var args = new StringBuilder();
            args.Append("/ACTION=GET_CLIENT_ID").
                Append(" /DATADIR=").Append('"').Append(FileUtils.TrimTrailingSlash(dataDir)).Append('"').
                AppendFormat(" /PRODUCT={0}", productKey).
                Append(" /OUTPUT=").Append('"').Append(outputFile).Append('"');
            retVal = RunExternalProcess(helper, dataDir, outputFile, args);
            return retVal;
        }

        /// <summary>
        /// Uses the same layout as the get call, plus /CLIENTID and a _set_client_id.xml output
        /// file. The return value is the result text read from the response, not the clientId
        /// passed in, and is empty when nothing was read.
        /// </summary>
        public string UpdateAccessDBClientId(ISimpleTraceLog helper, string productKey, string dataDir, string clientId)
        {
            var outputFileName = string.Format("{0}_set_client_id.xml", productKey);
            var outputFile = new FileInfo(System.IO.Path.Combine(AccessQueryExe.Directory.FullName, outputFileName));
            var args = new StringBuilder();
            args.Append("/ACTION=UPDATE_CLIENT_ID").
                Append(" /DATADIR=").Append('"').Append(FileUtils.TrimTrailingSlash(dataDir)).Append('"').
                 AppendFormat(" /PRODUCT={0}", productKey).
                 AppendFormat(" /CLIENTID={0}", clientId).
                Append(" /OUTPUT=").Append('"').Append(outputFile).Append('"');
            clientId = RunExternalProcess(helper, dataDir, outputFile, args);
            return clientId;
        }

        /// <summary>
        /// Returns the result element text of the response file, or an empty string when the run
        /// throws or the file is missing or has no result. The process output is traced on failure,
        /// and on every run when normal tracing is on.
        /// </summary>
        internal string RunExternalProcess(ISimpleTraceLog helper, string dataDir, FileInfo outputFile, StringBuilder args)
        {
            var retVal = string.Empty;
            var output = new StringBuilder();
            Exception caught = null;
            outputFile.Refresh();
            try
            {
                var returnCode = 0;

                // Deleting a leftover file means the wait below can only see a response written by
                // this run.
                if (outputFile.Exists)
                {
                    outputFile.Delete();
                }

                if (File.Exists(AccessQueryExe.FullName))
                {
                    if (!CanSuppressNormalTracing)
                    {
                        var requestMessage = new StringBuilder();
                        requestMessage.AppendLine("About to execute the following command:").
                                       AppendFormat("[ {0} {1} ]", AccessQueryExe.FullName, args.ToString()).
                                       AppendLine();

                        helper.TraceMessage(requestMessage.ToString());
                    }

                    // The process text is collected into output, and dataDir is passed along with
                    // the timeout.
                    returnCode = ExternalProcessFactory.RunIsolatedExternalExecutable2.Invoke(AccessQueryExe.FullName, args.ToString(), output, TimeoutInMilliseconds, dataDir);

                    // A non-zero return code always has its output traced; a zero code is traced
                    // only when normal tracing is on.
                    if ((returnCode != 0) ||
                        ((returnCode == 0) && !CanSuppressNormalTracing))
                    {
                        helper.TraceMessage(output.ToString());
                    }
                }
                else
                {
                    helper.TraceMessage("The expected Access Query executable [{0}] is missing", AccessQueryExe.FullName);
                }
            }
            catch (Exception e)
            {
                caught = e;
            }
            finally
            {
                // The response is still awaited after a non-zero code or a missing exe; since the
                // old file was deleted, the missing-file message then follows.
                if (caught == null)
                {
                    outputFile.Refresh();
                    var canRead = true;
                    if (canRead)
                    {
                        var fileWatcher = DelayedFileReaderFactory.FileWatcher;
                        // This first waits for the file to appear, then waits until it is ready to
                        // be read.
                        canRead = fileWatcher.WatchForFileToBeCreated(helper, outputFile.FullName,
                                                                      "Access Query response", 500, 30);
                    }

                    if (canRead)
                    {
                        var fileReader = DelayedFileReaderFactory.FileReader;
                        var fileWaiter = DelayedFileReaderFactory.FileReadWaiter;

                        fileWaiter.WaitForActiveFile(helper, fileReader, outputFile.FullName,
                                                     "Access Query response", true, 30);
                    }

                    outputFile.Refresh();
                    if (outputFile.Exists)
                    {
                        // Errors reported inside the response are traced, but the result text is
                        // still returned.
                        var reader = new RequestResultReader(outputFile.FullName);
                        reader.ReadFromXmlFile();
                        retVal = reader.Result;

                        if (reader.HasErrors)
                        {
                            helper.TraceMessage(reader.Errors);
                        }
                    }
                    else
                    {
                        helper.TraceMessage("The expected Access Query response file [{0}] is missing", outputFile.FullName);
                    }
                }
                else
                {
                    // After an exception the response file is not read, so the method returns an
                    // empty string.
                    helper.TraceMessage("Unexpected error running Access Query executable");
                    helper.TraceMessage(ExceptionToDetailsHelper.ExceptionToDetailsString(caught, true));
                }
            }

            return retVal;
        }
    }
}
