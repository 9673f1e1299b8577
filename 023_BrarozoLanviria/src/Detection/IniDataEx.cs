using Brarozo.IfxLite;
using Brarozo.IfxLite.IniParser;

namespace Brarozo.Lanviria.Detection
{
    /// <summary>
    /// Represents IniDataEx.
    /// It wraps a,
    /// string of the file path, as well as
    /// IniData which is the storage for the parsed the INI info
    /// </summary>
    public class IniDataEx
    {
        public IniDataEx()
        {
            // Stays Unknow until a read is tried; No means the file was found but parsing has not
            // succeeded.
            IsOK = IsChecked.Unknow;
            IniFilePath = string.Empty;
            // Stays null unless parsing succeeds, so check IsOK before using it.
            IniData = null;
        }

        /// <summary>
        /// Access to the Ini file Data - a wrapper around the library IniData
        /// </summary>
        public IniData IniData { get; internal set; }

        /// <summary>
        /// The cannonical filename (c:\whatever\wherver\whatever)
        /// </summary>
        public string IniFilePath { get; internal set; }

        /// <summary>
        /// If the reading/parsing of the ini file has failed/succeeded then this value will be set
        /// </summary>
        public IsChecked IsOK { get; internal set; }

    }
}
