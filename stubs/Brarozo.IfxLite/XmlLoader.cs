// Stand-in for Brarozo.IfxLite (the maker's framework, not in the repository): loads an xml file, checked against
// the schemas given, and reads attributes with a default.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Xml;
using System.Xml.Linq;
using System.Xml.Schema;

namespace Brarozo.IfxLite.Xml
{
    public class XmlLoad
    {
        public XmlLoad()
        {
            Exceptions = new List<Exception>();
        }

        public XmlDocument RawXmlDocument { get; internal set; }

        public List<Exception> Exceptions { get; private set; }

        public bool IsValidXml
        {
            get { return RawXmlDocument != null && Exceptions.Count == 0; }
        }
    }

    public static class XmlLoader
    {
        /// <summary>
        /// Loads <paramref name="path"/>, validating it against each schema stream that is not null. Every schema or
        /// validation error is kept in Exceptions.
        /// </summary>
        public static XmlLoad Load(string path, IEnumerable<Stream> schemas)
        {
            var load = new XmlLoad();
            var settings = new XmlReaderSettings();
            try
            {
                foreach (var schema in (schemas ?? new Stream[0]).Where(s => s != null))
                {
                    using (var schemaReader = XmlReader.Create(schema))
                    {
                        settings.Schemas.Add(null, schemaReader);
                    }
                }
                if (settings.Schemas.Count > 0)
                {
                    settings.ValidationType = ValidationType.Schema;
                    settings.ValidationEventHandler += (sender, e) => load.Exceptions.Add(e.Exception);
                }

                var document = new XmlDocument();
                using (var reader = XmlReader.Create(path, settings))
                {
                    document.Load(reader);
                }
                load.RawXmlDocument = document;
            }
            catch (Exception ex)
            {
                load.Exceptions.Add(ex);
            }
            return load;
        }
    }

}

namespace Brarozo.IfxLite
{
    public static class XElementExtensions
    {
        public static string ReadStringAttributeOrDefault(this XElement element, XName name, string defaultValue)
        {
            var attribute = element.Attribute(name);
            return attribute == null ? defaultValue : attribute.Value;
        }

        /// <summary>
        /// "true"/"false" (any case, also 1/0); a missing or unreadable attribute gives the default.
        /// </summary>
        public static bool ReadBoolAttributeOrDefault(this XElement element, XName name, bool defaultValue)
        {
            var attribute = element.Attribute(name);
            if (attribute == null)
            {
                return defaultValue;
            }
            var text = attribute.Value.Trim();
            bool value;
            if (bool.TryParse(text, out value))
            {
                return value;
            }
            return text == "1" ? true : text == "0" ? false : defaultValue;
        }
    }
}
