namespace Brarozo.Lanviria.Detection
{
    /// <summary>
    /// Represents an Ini file path to open + a bool indicating if valid
    /// </summary>
    public class IniFileLocation
    {
        /// <summary>
        /// When false, IniFilePath may still hold the default path if that was asked for.
        /// </summary>
        public bool DoesIniFileExist { get; set; }
        public string IniFilePath { get; set; }
    }
}
