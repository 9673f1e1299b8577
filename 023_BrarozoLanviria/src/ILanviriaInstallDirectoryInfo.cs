using Brarozo.Generic;

namespace Brarozo.Lanviria
{
    /// <summary>
    /// An install directory with the data directory that goes with it.
    /// </summary>
    public interface ILanviriaInstallDirectoryInfo : IInstallDirectoryInfo
    {
        string DataDir { get; set; }
    }
}
