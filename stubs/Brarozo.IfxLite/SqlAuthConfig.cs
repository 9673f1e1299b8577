// Stand-in for Brarozo.IfxLite (the maker's framework, not in the repository): reads a database credentials file,
// <sql_auth><db name="..." password="..." /></sql_auth>, into entries by name. It reads plain files only: the
// maker's own encoded files are not read. A file with no content holds no entries, and a name the file does not
// hold has no password.
using System;
using System.Collections.Generic;
using System.IO;
using System.Xml.Linq;

namespace Brarozo.IfxLite.SqlAuthConfig
{
    public interface ISqlAuthDBConfig
    {
        string Name { get; }
        string Password { get; }
    }

    public interface ISqlAuthDictionary
    {
        ISqlAuthDBConfig this[string name] { get; }
    }

    public interface ISqlAuthHelper
    {
        ISqlAuthDictionary ReadConfigFile(string path);
    }

    public static class SqlAuthDBConfigFactory
    {
        public static ISqlAuthHelper Helper { get; set; }

        static SqlAuthDBConfigFactory()
        {
            Helper = new SqlAuthHelper();
        }
    }

    internal class SqlAuthDBConfig : ISqlAuthDBConfig
    {
        public string Name { get; set; }
        public string Password { get; set; }
    }

    internal class SqlAuthDictionary : ISqlAuthDictionary
    {
        private readonly Dictionary<string, ISqlAuthDBConfig> _entries = new Dictionary<string, ISqlAuthDBConfig>(StringComparer.OrdinalIgnoreCase);

        public void Add(ISqlAuthDBConfig entry)
        {
            _entries[entry.Name] = entry;
        }

        public ISqlAuthDBConfig this[string name]
        {
            get
            {
                ISqlAuthDBConfig entry;
                return _entries.TryGetValue(name, out entry) ? entry : new SqlAuthDBConfig { Name = name, Password = string.Empty };
            }
        }
    }

    internal class SqlAuthHelper : ISqlAuthHelper
    {
        public ISqlAuthDictionary ReadConfigFile(string path)
        {
            var dictionary = new SqlAuthDictionary();
            var text = File.ReadAllText(path);
            if (!string.IsNullOrWhiteSpace(text))
            {
                foreach (var db in XDocument.Parse(text).Root.Elements("db"))
                {
                    dictionary.Add(new SqlAuthDBConfig
                    {
                        Name = (string)db.Attribute("name") ?? string.Empty,
                        Password = (string)db.Attribute("password") ?? string.Empty
                    });
                }
            }
            return dictionary;
        }
    }
}
