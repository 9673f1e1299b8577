/*
 * Command-line entry point that reads or updates a client identifier through the helper factory
 * and can write the outcome as an XML file. Main requires PRODUCT, stores it in a shared global
 * before any helper call, then dispatches on ACTION. It passes the writer's StringBuilder so the
 * helper's error text ends up in the output. RequestResultWriter holds the result text and the
 * errors and serializes both as CDATA.
 */
using Brarozo.IfxLite;
using Brarozo.Lanviria.Common;
using System;
using System.IO;
using System.Text;
using System.Xml.Linq;

namespace Brarozo.Lanviria.AccessQueryRunner
{
    static class Program
    {
        /// <remarks>
        /// The expected command line options are:
        /// 
        /// /PRODUCT:lanviria
        /// /ACTION:GET_CLIENT_ID		= get the client id.
        /// /ACTION:UPDATE_CLIENT_ID	= set the client id.
        ///	/DATADIR:"c:\ProgramData\5250\LanviriaDataServer"
        /// /CLIENTID:{guid}			= used only for /ACTION:UPDATE_CLIENT_ID
        /// /OUTPUT:"path\OutputXmlFilename.xml"
        /// 
        /// Output format:
        /// 
        /// <lanviria_access_query>
        ///     <result><![CDATA[Whatever result.]]></result>
        ///     <errors><![CDATA[Whatever errors there were.]]></errors>
        /// </lanviria_access_query>
        /// 
        /// </remarks>

        static void Main(string[] args)
        {
            CommandLineArgs commandLineArgs = new CommandLineArgs(args);

            if (commandLineArgs.ContainsKey("PRODUCT"))
            {
                // These commands require the product key:

                RequestResultWriter resultWriter = new RequestResultWriter();

                string productKey = commandLineArgs["PRODUCT"];

                LanviriaGlobal.PRODUCT_KEY = productKey; // We must set this here because no exe globals are declared.

                // ACTION is compared without case; a value matching neither branch does no work,
                // yet the output file is still written with the default result and empty errors.
                if (string.Equals(commandLineArgs["ACTION"], "GET_CLIENT_ID", StringComparison.OrdinalIgnoreCase))
                {
                    string dataDirectory = commandLineArgs["DATADIR"];

                    resultWriter.Result = LanviriaAccessHelperFactory.Helper.GetClientIDFromAccessDB(productKey, dataDirectory, resultWriter.Errors);
                }
                else if (string.Equals(commandLineArgs["ACTION"], "UPDATE_CLIENT_ID", StringComparison.OrdinalIgnoreCase))
                {
                    // CLIENTID is passed unchanged; the helper writes an empty string when it is
                    // null.
                    string clientId = commandLineArgs["CLIENTID"];

                    string dataDirectory = commandLineArgs["DATADIR"];

                    // This branch never sets Result, so the output keeps the [EMPTY] placeholder,
                    // and success shows only as an empty errors element.
                    LanviriaAccessHelperFactory.Helper.UpdateClientIDInAccessDB(productKey, dataDirectory, resultWriter.Errors, clientId);
                }

                // Without OUTPUT the outcome is discarded, since Main prints nothing and returns
                // no exit code.
                if (commandLineArgs.ContainsKey("OUTPUT"))
                {
                    resultWriter.SaveToXmlFile(commandLineArgs["OUTPUT"]);
                }
            }
            else
            {
                // Other requests don't require the product key.
            }
        }
    }

    class RequestResultWriter
    {
        // General purpose XML result-with-errors wrapper:

        public RequestResultWriter()
        {
            // The [EMPTY] placeholder separates "no result was set" from a read that returned an
            // empty string.
            Result = "[EMPTY]";

            Errors = new StringBuilder();
        }

        public string Result { get; set; }

        public StringBuilder Errors { get; set; }

        public void SaveToXmlFile(string file)
        {
            // Every failure, such as an invalid path or a write error, is swallowed, so the caller
            // cannot tell whether the file was written.
            try
            {
                FileInfo fileInfo = new FileInfo(file);
                // Refresh updates the cached directory state before Exists is checked, and the
                // next line creates the directory when it is missing.
                fileInfo.Directory.Refresh();
                if (!fileInfo.Directory.Exists) { fileInfo.Directory.Create(); }

                // Both values go into CDATA sections, so error text containing < or & needs no
                // escaping; the declaration marks the document as standalone UTF-8.
                XDocument doc =
                    new XDocument
                    (
                        new XDeclaration("1.0", "UTF-8", "yes"),
                        new object[]
                        {
                            new XElement
                            (
                                "lanviria_access_query",
                                new object[]
                                {
                                    new XElement("result", new XCData(Result)),
                                    new XElement("errors", new XCData(Errors.ToString()))
                                }
                            )
                        }
                    );

                doc.Save(fileInfo.FullName);
            }
            catch { }
        }
    }
}
