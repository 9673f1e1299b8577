/*
 * Disk-space thresholds for installation, as constants in bytes: a data-directory allowance, plus
 * minimum and recommended totals for network and standalone installs, each derived from a megabyte
 * or gigabyte figure.
 */
using System.Dynamic;


namespace Brarozo.Lanviria
{
    /// <summary>
    /// Disk Space Values for Installation
    /// </summary>
    public static class DiskSpace
    {
        public const long DISK_SPACE_DATA_DIR_FIDDLE_FACTOR_MB = 200;
        /// <summary>
        /// 0x400 is 1024, so 200 * 1024 * 1024 = 209,715,200 bytes.
        /// </summary>
        public const long DISK_SPACE_DATA_DIR_FIDDLE_FACTOR = DISK_SPACE_DATA_DIR_FIDDLE_FACTOR_MB * 0x400 * 0x400; // 200 mb

        // Network         
        public static class Network
        {
            public const long DISK_SPACE_MIN_IN_GB = 4;
            public const long DISK_SPACE_RECOMMENDED_IN_GB = 20;

            public const long DISK_SPACE_MIN = DISK_SPACE_MIN_IN_GB * 0x400 * 0x400 * 0x400; // 4gb
            /// <summary>
            /// The first operand is long, so the product is computed in long and does not overflow
            /// int: 20 * 1024^3 = 21,474,836,480 bytes.
            /// </summary>
            public const long DISK_SPACE_RECOMMENDED = DISK_SPACE_RECOMMENDED_IN_GB * 0x400 * 0x400 * 0x400; // 20gb
        }

        public static class Standalone
        {
            public const long DISK_SPACE_MIN_IN_GB = 4;
            public const long DISK_SPACE_RECOMMENDED_IN_GB = 15;

            public const long DISK_SPACE_MIN = DISK_SPACE_MIN_IN_GB * 0x400 * 0x400 * 0x400; // 4gb
            public const long DISK_SPACE_RECOMMENDED = DISK_SPACE_RECOMMENDED_IN_GB * 0x400 * 0x400 * 0x400; // 15gb
        }
    }
}
