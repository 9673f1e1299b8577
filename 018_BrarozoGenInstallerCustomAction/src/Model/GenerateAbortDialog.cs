/*
 * Builds an abort dialog as an HTML file and adds a plain-text copy of it to the error info's log
 * text. Generate looks up the dialog's XML entry by id in an embedded resource and fixes the
 * output path in the temp directory. It then has CreateHtmlContent fill an embedded HTML template.
 * CreateHtmlContent turns the entry's what_next children into numbered or plain paragraphs. It
 * then runs one shared placeholder-replacing routine over both the HTML and the log text.
 * AbortDialogFile must be set before CreateHtmlContent runs, because its value goes into the
 * [THIS_LINK] placeholder.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using System.Xml.Linq;

namespace Brarozo.GenInstaller.CustomAction.Model
{
    public class GenerateAbortDialog
    {
        internal const string UNKNOWN_DIALOG_ID = "UNKNOWN_DIALOG_ID";
        /// <summary>
        /// Brackets the plain-text dialog inside the log text so it stands apart from the
        /// surrounding entries.
        /// </summary>
        private const string SEPARATOR = "=======================================================================";
        /// <summary>
        /// Opening wrapper for each what-next paragraph; the negative text indent against the left
        /// margin gives a hanging indent, so wrapped lines sit past the number.
        /// </summary>
        private const string WHAT_NEXT_PARA_BEGIN = "<p class='MsoNormal' style='margin-left:9.0pt;text-indent:-9.0pt'><span style='font-family:\"Arial\",\"sans-serif\"'>";
        private const string WHAT_NEXT_PARA_END = "</span></p>";
        /// <summary>
        /// Empty paragraph placed before every what-next entry and before the log and trace links,
        /// to space them apart.
        /// </summary>
        private const string WHAT_NEXT_SPACER = "<p class='MsoNormal'><span style='font-family:\"Arial\",\"sans-serif\"'>&nbsp;</span></p>";

        /// <summary>
        /// Returns the path of the written HTML file. When no template entry matches the id,
        /// nothing is written or logged, and whatever AbortDialogFile already held is returned.
        /// </summary>
        internal static string Generate(AbortErrorInfo errorInfo)
        {
            XElement thisDialog = LoadTemplateText(errorInfo.AbortDialogId);

            if (thisDialog != null)
            {
                // The path is TempDir\{company}_Abort_{id}.htm; for example, TempDir C:\Temp,
                // company Co and id 7 give C:\Temp\Co_Abort_7.htm.
                errorInfo.AbortDialogFile = Path.GetFullPath(
                    string.Format("{0}\\{1}_Abort_{2}.htm",
                        errorInfo.TempDir,
                        errorInfo.Flavour.BrarozoCompany,
                        errorInfo.AbortDialogId)
                    );

                // Separators go before and after CreateHtmlContent because that call appends the
                // plain-text dialog lines to the same TextForLogs builder.
                errorInfo.TextForLogs.AppendLine().AppendLine(SEPARATOR);
                string htmlContent = CreateHtmlContent(thisDialog, errorInfo);
                errorInfo.TextForLogs.Append(SEPARATOR).AppendLine();

                // An earlier dialog file with the same company and id is removed before the new
                // content is written.
                if (File.Exists(errorInfo.AbortDialogFile))
                    File.Delete(errorInfo.AbortDialogFile);

                File.WriteAllText(errorInfo.AbortDialogFile, htmlContent);
            }
            return errorInfo.AbortDialogFile;
        }

        /// <summary>
        /// Reads the embedded AbortDialogsText.xml afresh on each call. It returns the abort_dialog
        /// element whose idx equals dialogId, ignoring case, or null if none matches.
        /// SingleOrDefault throws if two elements share the id. Every abort_dialog must carry idx,
        /// because its Value is read without a null check.
        /// </summary>
        internal static XElement LoadTemplateText(string dialogId)
        {
            XDocument xdoc;
            using (Stream xmlTemplateMsgStream = System.Reflection.Assembly.GetExecutingAssembly()
                .GetManifestResourceStream(
                    "Brarozo.GenInstaller.CustomAction.Data.AbortDialogsText.xml"))
            {
                xdoc = XDocument.Load(xmlTemplateMsgStream);
            }

            XElement thisDialog = xdoc.Root.Descendants(GenerateAbortDialog.XNAMES.ABORT_NODE)
                .Where(n => n.Attribute(GenerateAbortDialog.XNAMES.INDEX).Value.Equals(
                    dialogId,
                    StringComparison.OrdinalIgnoreCase)).SingleOrDefault();

            return thisDialog;
        }

        /// <summary>
        /// Returns the filled HTML and, as a side effect, appends a filled plain-text version to
        /// errorInfo.TextForLogs. The dialog element must have idx and title attributes and at
        /// least one msg and one what_next descendant, because First() throws otherwise.
        /// </summary>
        internal static string CreateHtmlContent(XElement dialogData, AbortErrorInfo errorInfo)
        {
            // Create html structure
            StringBuilder sbHtml = new StringBuilder();

            // Create plain text version for display
            errorInfo.TextForLogs
                .AppendLine("Abort Title:       [TITLE_HERE]")
                .AppendLine("Abort Message:     [ABORT_MESSAGE]")
                .AppendLine()
                .AppendLine("Addition Details:  [ADDITION_DETAILS_CONTENT]");

            // The stream is handed to the StreamReader, which disposes it. templateStream is
            // cleared right after, so the finally block disposes it only when the reader was never
            // created, for example if its constructor throws.
            Stream templateStream = null;
            try
            {
                templateStream = System.Reflection.Assembly.GetExecutingAssembly()
                    .GetManifestResourceStream(
                        "Brarozo.GenInstaller.CustomAction.Data.AbortDialogTemplate.txt");
                using (StreamReader sr = new StreamReader(templateStream))
                {
                    templateStream = null;

                    // Loads the template for the error dialog
                    sbHtml.Append(sr.ReadToEnd());
                }
            }
            finally
            {
                if (templateStream != null)
                    templateStream.Dispose();
            }

            string idx = dialogData.Attribute(GenerateAbortDialog.XNAMES.INDEX).Value;
            string title = dialogData.Attribute(GenerateAbortDialog.XNAMES.TITLE).Value;
            // Only the first msg descendant is used as the abort message.
            string msg = dialogData.Descendants(GenerateAbortDialog.XNAMES.MSG)
                .Select(n => n).First().Value;

            // Only item elements are numbered: for text, item, item the items read 1) and 2), and
            // the text entry gets no number.
            int counter = 1;
            // Descendants() walks every level under the first what_next, so nested elements are
            // visited too. Each one gets a spacer, but only item and text elements add a
            // paragraph.
            IEnumerable<XElement> items = dialogData.Descendants(GenerateAbortDialog.XNAMES.WHAT_NEXT).First()
                .Descendants().Select(n => n);

            StringBuilder whatNext = new StringBuilder();
            foreach (XElement item in items)
            {
                whatNext.AppendLine(WHAT_NEXT_SPACER);
                if (item.Name.Equals(GenerateAbortDialog.XNAMES.WHAT_NEXT_ITEM))
                {
                    whatNext.AppendLine(InsertWhatNextItem(counter++, item.Value));
                }
                else if (item.Name.Equals(GenerateAbortDialog.XNAMES.WHAT_NEXT_TEXT))
                {
                    whatNext.AppendLine(InsertWhatNextText(item.Value));
                }
            }

            // One routine fills both outputs so the HTML and the log text stay in step; isHtml
            // only changes how the additional details are filled. The message, what-next text and
            // title go in first, so any placeholders they contain, such as [PRODUCTNAME], are
            // filled by the later replacements.
            var stringReplacer = new Action<StringBuilder, bool>((sb, isHtml) =>
            {
                sb.Replace("[ABORT_MESSAGE]", msg);
                sb.Replace("[WHAT_NEXT_CONTENT]", whatNext.ToString());
                sb.Replace("[DIALOG_IDX]", idx);
                sb.Replace("[TITLE_HERE]", title);

                sb.Replace("[PRODUCTNAME]", errorInfo.Flavour.ProductBRAROZO);
                sb.Replace("[BRIEFNAME]", errorInfo.Flavour.BriefName);
                sb.Replace("[IRISCOMPANY]", errorInfo.Flavour.BrarozoCompany);
                sb.Replace("[SUPPORT_WEB]", errorInfo.Flavour.SupportWeb);
                sb.Replace("[SUPPORT_EMAIL]", errorInfo.Flavour.SupportEmail);
                sb.Replace("[SUPPORT_PHONE]", errorInfo.Flavour.SupportPhone);

                // Detailed message
                if (!string.IsNullOrEmpty(errorInfo.ErrorSummary))
                {
                    // With a summary present, the details shown are SimpleVersionOfFullMessage
                    // rather than the summary itself; in the HTML its line breaks become <br/>.
                    sb.Replace("[ADDITION_DETAILS_HEADER]", "<h3>Additional Details:</h3>");
                    if (isHtml)
                    {
                        sb.Replace("[ADDITION_DETAILS_CONTENT]",
                        errorInfo.SimpleVersionOfFullMessage.Replace(Environment.NewLine, "<br/>"));
                    }
                    else
                    {
                        sb.Replace("[ADDITION_DETAILS_CONTENT]", errorInfo.SimpleVersionOfFullMessage);
                    }
                }
                else
                {
                    sb.Replace("[ADDITION_DETAILS_HEADER]", string.Empty);
                    if (isHtml)
                    {
                        sb.Replace("[ADDITION_DETAILS_CONTENT]", string.Empty);
                    }
                    else
                    {
                        // Without a summary, the HTML drops the details section while the log text
                        // states that there are no notes.
                        sb.Replace("[ADDITION_DETAILS_CONTENT]", "{no additional notes specified}");
                    }
                }

                // Log directory
                if (!string.IsNullOrEmpty(errorInfo.MainLogDir))
                {
                    StringBuilder newItem = new StringBuilder(WHAT_NEXT_SPACER);
                    newItem.Append(WHAT_NEXT_PARA_BEGIN);
                    newItem.AppendFormat(
                        "<a href='file:///{0}'>The log directory</a>",
                        errorInfo.MainLogDir.Replace("\\", "/"));
                    newItem.Append(WHAT_NEXT_PARA_END);
                    sb.Replace("[LOG_FILE_DIR]", newItem.ToString());
                }
                else
                {
                    sb.Replace("[LOG_FILE_DIR]", string.Empty);
                }

                // Trace log
                if (!string.IsNullOrEmpty(errorInfo.TraceLogFile))
                {
                    // Same shape as the log directory link, pointing at the trace log file
                    // instead.
                    StringBuilder newItem = new StringBuilder(WHAT_NEXT_SPACER);
                    newItem.Append(WHAT_NEXT_PARA_BEGIN);
                    newItem.AppendFormat(
                        "<a href='file:///{0}'>The additional trace log</a>",
                        errorInfo.TraceLogFile.Replace("\\", "/"));
                    newItem.Append(WHAT_NEXT_PARA_END);
                    sb.Replace("[TRACE_LOG_FILE]", newItem.ToString());
                }
                else
                {
                    sb.Replace("[TRACE_LOG_FILE]", string.Empty);
                }

                // Filled last, using the path that Generate stores before calling this method.
                sb.Replace("[THIS_LINK]", string.Format("This html file: [{0}]", errorInfo.AbortDialogFile));
            });

            // The HTML is filled first, then the log text whose placeholder lines were appended
            // above.
            stringReplacer(sbHtml, true);
            stringReplacer(errorInfo.TextForLogs, false);

            // Removes any paragraph wrapper strings that substitution carried into the log text,
            // leaving only their inner text.
            errorInfo.TextForLogs
                .Replace(GenerateAbortDialog.WHAT_NEXT_SPACER, string.Empty)
                .Replace(GenerateAbortDialog.WHAT_NEXT_PARA_BEGIN, string.Empty)
                .Replace(GenerateAbortDialog.WHAT_NEXT_PARA_END, string.Empty);

            return sbHtml.ToString();
        }

        /// <summary>
        /// Formats one numbered entry; for example, index 2 and text Retry give the paragraph
        /// wrapper around "2) Retry".
        /// </summary>
        private static string InsertWhatNextItem(int index, string text)
        {
            return string.Format("{0}{1}) {2}{3}", 
                GenerateAbortDialog.WHAT_NEXT_PARA_BEGIN,
                index,
                text,
                GenerateAbortDialog.WHAT_NEXT_PARA_END);
        }

        private static string InsertWhatNextText(string text)
        {
            return string.Format("{0}{1}{2}",
                GenerateAbortDialog.WHAT_NEXT_PARA_BEGIN,
                text,
                GenerateAbortDialog.WHAT_NEXT_PARA_END);
        }

        /// <summary>
        /// Element names live in the dialogs namespace. INDEX and TITLE are plain strings because
        /// they name attributes, which the lookups read without a namespace.
        /// </summary>
        internal static class XNAMES
        {
            public static XNamespace NS = "http://brarozo.co.uk/brarozo_abort_dialogs/v1.0";
            public static XName ROOT = NS + "root";
            public static XName ABORT_NODE = NS + "abort_dialog";
            public static XName MSG = NS + "msg";
            public static XName WHAT_NEXT = NS + "what_next";
            public static XName WHAT_NEXT_ITEM = NS + "item";
            public static XName WHAT_NEXT_TEXT = NS + "text";
            public static XName PARAGRAPH = NS + "p";
            public static string INDEX = "idx";
            public static string TITLE = "title";
        }
    }
}
