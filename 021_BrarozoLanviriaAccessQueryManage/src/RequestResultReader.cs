/*
 * Reads an Access Query XML response and keeps the text of the first result and first errors
 * elements found below the root. Both values start empty and stay empty if the file is missing, an
 * element is absent, or reading or parsing throws, because the catch ignores every exception.
 */
using System.IO;
using System.Linq;
using System.Xml.Linq;

namespace Brarozo.Lanviria.AccessQueryManager64
{
    public class RequestResultReader
    {
        public RequestResultReader(string xmlfile)
        {
            XmlFile = xmlfile;
            Result = string.Empty;
            Errors = string.Empty;
        }

        public string XmlFile { get; set; }
        public string Result { get; set; }
        public string Errors { get; set; }

        public bool HasErrors
        {
            // This is true only when an errors element was found and its text is non-empty.
            get { return (!string.IsNullOrEmpty(Errors)); }
        }

        public void ReadFromXmlFile()
        {
            try
            {
                var fileInfo = new FileInfo(XmlFile);
                fileInfo.Refresh();
                if (fileInfo.Exists)
                {
                    var responseDoc = XDocument.Parse(File.ReadAllText(fileInfo.FullName));

                    // Descendants searches at any depth, and Value joins all the text nested
                    // inside the element.
                    var result = responseDoc.Root.Descendants("result").FirstOrDefault();
                    var errors = responseDoc.Root.Descendants("errors").FirstOrDefault();

                    if (result != null)
                    {
                        Result = result.Value;
                    }

                    if (errors != null)
                    {
                        Errors = errors.Value;
                    }
                }
            }
            catch
            {
            }
        }
    }
}
