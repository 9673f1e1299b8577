/*
 * Adds a DataDir to the base install directory record; it starts as an empty string until
 * detection or the defaults fill it in.
 */
using Brarozo.Generic;
using Brarozo.Generic.Model;

namespace Brarozo.Lanviria
{
    public class LanviriaInstallDirectoryInfo : BrarozoInstallDirectoryInfo, ILanviriaInstallDirectoryInfo
    {
        public LanviriaInstallDirectoryInfo(string dir, bool isFromRegistry) : base(dir, isFromRegistry)
        {
            DataDir = string.Empty;
         }

        public string DataDir { get; set; }
    }
}
