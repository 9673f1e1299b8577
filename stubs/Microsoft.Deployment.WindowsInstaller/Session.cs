// Stand-in for Windows Installer's session (Microsoft.Deployment.WindowsInstaller.Session), the host side of a custom
// action: properties by name in memory (a property never set reads as an empty string, as in the installer),
// directory target paths, and every message and log line the custom actions send, kept in order.
using System;
using System.Collections.Generic;

namespace Microsoft.Deployment.WindowsInstaller
{
    public sealed class Session
    {
        private readonly Dictionary<string, string> _properties = new Dictionary<string, string>(StringComparer.Ordinal);

        public Session()
        {
            LogLines = new List<string>();
            Messages = new List<KeyValuePair<InstallMessage, string>>();
        }

        /// <summary>
        /// Property names are case-sensitive; setting null or "" removes the property.
        /// </summary>
        public string this[string property]
        {
            get
            {
                if (string.IsNullOrEmpty(property))
                {
                    throw new ArgumentNullException("property");
                }
                string value;
                return _properties.TryGetValue(property, out value) ? value : string.Empty;
            }
            set
            {
                if (string.IsNullOrEmpty(property))
                {
                    throw new ArgumentNullException("property");
                }
                if (string.IsNullOrEmpty(value))
                {
                    _properties.Remove(property);
                }
                else
                {
                    _properties[property] = value;
                }
            }
        }

        /// <summary>
        /// What the installer would write to its log, in order.
        /// </summary>
        public List<string> LogLines { get; private set; }

        /// <summary>
        /// Each message sent to the installer with the text of its record.
        /// </summary>
        public List<KeyValuePair<InstallMessage, string>> Messages { get; private set; }

        public void Log(string msg)
        {
            LogLines.Add(msg);
        }

        public MessageResult Message(InstallMessage messageType, Record record)
        {
            if (record == null)
            {
                throw new ArgumentNullException("record");
            }
            Messages.Add(new KeyValuePair<InstallMessage, string>(messageType, record.ToString()));
            return MessageResult.OK;
        }

        /// <summary>
        /// Sets the full path of a directory of the installation; the installer keeps it in the property of the same
        /// name.
        /// </summary>
        public void SetTargetPath(string directory, string value)
        {
            if (string.IsNullOrEmpty(directory))
            {
                throw new ArgumentNullException("directory");
            }
            this[directory] = value;
        }
    }
}
