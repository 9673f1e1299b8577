/*
 * Declares Lanviria installer information that adds a subtype key and a subtype object to the
 * shared installer info and product name.
 */
using Brarozo.Generic;
using Brarozo.Lanviria;


namespace Brarozo.GenHealthCheck.Lanviria
{
    public interface ILanviriaCurrentInstallerInfo : ICurrentInstallerInfo, IHasProductName
    {
        string InstallerSubTypeKey { get; set; }
        ILanviriaInstallerSubType SubType { get; set; }



    }
}
