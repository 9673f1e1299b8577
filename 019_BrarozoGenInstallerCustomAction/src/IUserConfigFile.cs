using Brarozo.IfxLite;

namespace Brarozo.GenInstaller.CustomAction
{
    /// <summary>
    /// The IUserConfigFile interface describes behaviour for config file activities.
    /// 
    /// Developers must be aware of How to use the NullObject pattern
    /// http://en.wikibooks.org/wiki/Computer_Science_Design_Patterns/Null_Object
    /// </summary>
    public interface IUserConfigFile : IHasUniversalHelperParent
    {
        /// <summary>
        /// Returns whether there are valid config values in the object.
        /// </summary>
        bool HasValidConfigInformation { get; }

        /// <summary>
        /// Indicates whether the config has a tests section
        /// </summary>
        bool HasTestsReport { get; }

        /// <summary>
        /// Initialises the UserConfig xml document from a file.
        /// </summary>
        /// <param name="filePath">File path from which to read</param>
        void LoadUserConfigFromFile(string filePath);

        /// <summary>
        /// Loads the raw xml from the registry into the UserConfig xml document.
        /// </summary>
        void LoadUserConfigFromRegistry();

        /// <summary>
        /// Returns the UserConfig document stored in this object as a raw xml string.
        /// </summary>
        string ToRawXml();

        /// <summary>
        /// Config file path that the settings were loaded from.
        /// </summary>
        string ConfigFilePath { get; }
    }
}
