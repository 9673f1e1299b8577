// Stand-in for Brarozo.IfxLite (the maker's framework, not in the repository): its ini file reader. The NuGet
// ini-parser package has neither LoadFile(path, relativePath) nor IniData outside its Model namespace, which is how
// the callers name them, so this small reader takes its place.
using System;
using System.Collections.Generic;
using System.IO;
using Brarozo.IfxLite.IniParser.Model;

namespace Brarozo.IfxLite.IniParser
{
    public class FileIniDataParser
    {
        /// <summary>
        /// Reads "[section]" headers and "key=value" lines; lines starting with ';' or '#' are comments. Keys before
        /// the first header are ignored. A relative path is taken from the current directory when
        /// <paramref name="relativePath"/> is true.
        /// </summary>
        public IniData LoadFile(string filePath, bool relativePath)
        {
            if (relativePath && !Path.IsPathRooted(filePath))
            {
                filePath = Path.Combine(Directory.GetCurrentDirectory(), filePath);
            }

            var data = new IniData();
            KeyDataCollection section = null;
            var lineNumber = 0;
            foreach (var rawLine in File.ReadAllLines(filePath))
            {
                lineNumber++;
                var line = rawLine.Trim();
                if (line.Length == 0 || line[0] == ';' || line[0] == '#')
                {
                    continue;
                }

                if (line[0] == '[')
                {
                    var close = line.IndexOf(']');
                    if (close < 0)
                    {
                        throw new InvalidDataException(string.Format("Unclosed section header at line {0} of [{1}]", lineNumber, filePath));
                    }
                    var name = line.Substring(1, close - 1).Trim();
                    if (!data.Sections.TryGetValue(name, out section))
                    {
                        section = new KeyDataCollection();
                        data.Sections.Add(name, section);
                    }
                    continue;
                }

                var equals = line.IndexOf('=');
                if (equals < 0)
                {
                    throw new InvalidDataException(string.Format("Line {0} of [{1}] is neither a section nor a key", lineNumber, filePath));
                }
                if (section != null)
                {
                    section[line.Substring(0, equals).Trim()] = line.Substring(equals + 1).Trim();
                }
            }
            return data;
        }
    }

    public class IniData
    {
        public IniData()
        {
            Sections = new SectionDataCollection();
        }

        public SectionDataCollection Sections { get; private set; }

        public KeyDataCollection this[string sectionName]
        {
            get { return Sections[sectionName]; }
        }
    }
}

namespace Brarozo.IfxLite.IniParser.Model
{
    public class SectionDataCollection : Dictionary<string, KeyDataCollection>
    {
        public SectionDataCollection() : base(StringComparer.OrdinalIgnoreCase) { }

        public bool ContainsSection(string sectionName)
        {
            return ContainsKey(sectionName);
        }
    }

    public class KeyDataCollection : Dictionary<string, string>
    {
        public KeyDataCollection() : base(StringComparer.OrdinalIgnoreCase) { }
    }
}
