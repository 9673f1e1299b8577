using System.Linq;
using Brarozo.GenHealthCheck.Xml;
using Brarozo.Lanviria;

namespace Brarozo.GenHealthCheck.Lanviria
{
    public static class LanviriaExtension
    {
        /// <summary>
        /// Plain "as" casts: each of these returns null when the object is not the Lanviria type
        /// rather than throwing.
        /// </summary>
        public static ILanviriaUserConfigFile ToLanviriaUserConfigFile(this IPIHCUserConfigFile ucf)
        {
            return ucf as ILanviriaUserConfigFile;
        }

        public static ILanviriaInstallDirectoryInfo ToLanviriaInstallDirectoryInfo(this Generic.IInstallDirectoryInfo info)
        {
            return info as ILanviriaInstallDirectoryInfo;
        }

        public static ILanviriaCurrentInstallerInfo ToLanviriaCurrentInstallerInfo(this ICurrentInstallerInfo info)
        {
            return info as ILanviriaCurrentInstallerInfo;
        }

        public static string ReverseString(this string input)
        {
            // Reverses by UTF-16 char, so a surrogate pair comes out in the wrong order; null
            // input throws.
            return new string(input.ToCharArray().Reverse().ToArray());
        }

        public static void SetProductKeyFromModel(this IGenHealthCheckModel model)
        {
            // Overwrites the static product key shared by everything that reads
            // LanviriaGlobal.PRODUCT_KEY.
            LanviriaGlobal.PRODUCT_KEY = (model.InstallerInfo as ILanviriaCurrentInstallerInfo).InstallerSubTypeKey;
        }

        public static ILanviriaInstallerSubType ToLanviriaInstallerSubTypeFromModel(this IGenHealthCheckModel model)
        {
            return LanviriaGlobal.FromProductKeyToInstallerSubType((model.InstallerInfo as ILanviriaCurrentInstallerInfo).InstallerSubTypeKey);
        }
    }
}
