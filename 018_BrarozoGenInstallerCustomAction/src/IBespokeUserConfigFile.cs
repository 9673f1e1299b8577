namespace Brarozo.GenInstaller.CustomAction
{
    using Brarozo.Generic;

    /// <summary>
    /// A flavour's user config file with the values a silent install takes from it: the customer, the install and
    /// data folders, and the schemas it is checked against.
    /// </summary>
    public interface IBespokeUserConfigFile : IUserConfigFile, IHasXmlSchemaHelper, IHasCompanyName, IHasDataDir
    {
        string CustomerReference { get; set; }

        string InstallDir { get; set; }
    }
}
