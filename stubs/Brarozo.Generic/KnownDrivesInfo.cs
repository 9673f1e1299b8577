// Stand-in for Brarozo.Generic (the maker's framework, not in the repository): reads the drive list that the
// health check's drive lister writes as the signed-in user (<root><drive root_dir="M:\" unc_alias="\\server\share"
// .../></root>) and finds the network drives this process does not see.
using System.Collections.Generic;
using System.IO;
using System.Xml.Linq;

namespace Brarozo.Generic.Common.StdDriveLister
{
    public class KnownDrive
    {
        /// <summary>
        /// The drive's root, e.g. "M:\".
        /// </summary>
        public string DriveLetter { get; set; }

        /// <summary>
        /// The network share the drive stands for, e.g. "\\server\share".
        /// </summary>
        public string UncAlias { get; set; }
    }

    public class KnownDrivesInfo
    {
        public KnownDrivesInfo()
        {
            UnmappedDrives = new List<KnownDrive>();
        }

        /// <summary>
        /// The listed network drives (those with a share) whose root this process cannot reach.
        /// </summary>
        public List<KnownDrive> UnmappedDrives { get; private set; }

        public void PopulateFromFile(string path)
        {
            UnmappedDrives.Clear();
            foreach (var drive in XDocument.Load(path).Root.Descendants("drive"))
            {
                var root = (string)drive.Attribute("root_dir") ?? string.Empty;
                var unc = (string)drive.Attribute("unc_alias") ?? string.Empty;
                if (root.Length != 0 && unc.Length != 0 && !Directory.Exists(root))
                {
                    UnmappedDrives.Add(new KnownDrive { DriveLetter = root, UncAlias = unc });
                }
            }
        }
    }
}
