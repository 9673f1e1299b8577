// Stand-in for Brarozo.IfxLite (the maker's framework, not in the repository): the options of a program's command
// line, given as /KEY=value or /KEY:value (a leading - works too); keys ignore case.
using System;
using System.Collections.Generic;

namespace Brarozo.IfxLite
{
    public class CommandLineArgs
    {
        private readonly Dictionary<string, string> _options = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);

        public CommandLineArgs(string[] args)
        {
            foreach (var arg in args ?? new string[0])
            {
                if (string.IsNullOrEmpty(arg) || (arg[0] != '/' && arg[0] != '-'))
                {
                    continue;
                }

                var option = arg.Substring(1);
                var separator = option.IndexOfAny(new[] { '=', ':' });
                var key = separator < 0 ? option : option.Substring(0, separator);
                var value = separator < 0 ? string.Empty : option.Substring(separator + 1).Trim('"');
                _options[key.Trim()] = value;
            }
        }

        public bool ContainsKey(string key)
        {
            return _options.ContainsKey(key);
        }

        /// <summary>
        /// The value of the option, or null when the command line does not hold it.
        /// </summary>
        public string this[string key]
        {
            get
            {
                string value;
                return _options.TryGetValue(key, out value) ? value : null;
            }
        }
    }
}
