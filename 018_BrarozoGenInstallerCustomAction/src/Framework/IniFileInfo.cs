/*
 * Works out where an ini file lives and where its timestamped archive copy goes, all from the
 * constructor arguments. Only the two existence checks read the disk, and they do so on every
 * call.
 */
namespace Brarozo.GenInstaller.CustomAction.Framework
{
  using System;
  using System.IO;

  public class IniFileInfo
  {
    public IniFileInfo(string iniFileName, string iniFileDir, string archiveDir, string timestampAsString)
    {   
      this.IniFileName = iniFileName;
      this.SourceDir = iniFileDir;
      // Path.Combine returns archiveDir unchanged if it is an absolute path, so the archive can
      // sit outside SourceDir.
      this.ArchiveDir = Path.Combine(this.SourceDir, archiveDir);
      this.PathToIniFile = Path.Combine(this.SourceDir, this.IniFileName);
      
      // DateTime.Parse throws if the text cannot be parsed under the current culture, and then no
      // instance is created.
      var timestamp = DateTime.Parse(timestampAsString);
      // Every field is zero-padded to a fixed width, so archive names sort by time when sorted as
      // plain text.
      var sortableTimeStamp = string.Format("{0:yyyy-MM-dd_HH-mm-ss}", timestamp);
      
      this.PathToArchiveIniFile = Path.Combine(this.ArchiveDir, string.Format("{0}.{1}", this.IniFileName, sortableTimeStamp));
    }


    public string SourceDir { get; private set; }

    public string IniFileName { get; private set; }

    public string ArchiveDir { get; private set; }

    public string ArchiveIniFileName { get; private set; }

    public string PathToIniFile { get; private set; }

    public string PathToArchiveIniFile { get; private set; }

    public bool DoesIniFileExist
    {
      get
      {
        return File.Exists(this.PathToIniFile);
      }
    }

    public bool DoesArchiveIniFileExist
    {
      get
      {
        return File.Exists(this.PathToArchiveIniFile);
      }
    }
  }
}
