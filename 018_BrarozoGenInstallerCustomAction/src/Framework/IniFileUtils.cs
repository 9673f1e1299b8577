namespace Brarozo.GenInstaller.CustomAction.Framework
{
  using System;
  using System.IO;
  using System.Reflection;
  using System.Text;
  using Brarozo.IfxLite;

  public static class IniFileUtils
  {
    public static void CreateIniFileBackup(IUniversalHelper helper, IniFileInfo info)
    {
      helper.TraceMessage("--> In {0}", MethodInfo.GetCurrentMethod().Name);

      // A missing ini file is only traced, not treated as an error.
      if (info.DoesIniFileExist)
      {
        if (!Directory.Exists(info.ArchiveDir))
        {
          helper.TraceMessage("About to create ini file backup directory [{0}]", info.ArchiveDir);
          Directory.CreateDirectory(info.ArchiveDir);
        }

        // File.Copy without overwrite throws if the target exists, so an archive with the same
        // timestamp is deleted first.
        if (File.Exists(info.PathToArchiveIniFile))
        { // This can happen in a backup / restore operation
          // Don't care if file gets overwritten (that's what we want to do)
          File.Delete(info.PathToArchiveIniFile);
        }

        helper.TraceMessage("Backing up ini [{0}] to [{1}]", info.PathToIniFile, info.PathToArchiveIniFile);
        File.Copy(info.PathToIniFile, info.PathToArchiveIniFile);
      }
      else
      {
        helper.TraceMessage("No ini found...skipping backup operation");
      }

      helper.TraceMessage("<-- Out {0}", MethodInfo.GetCurrentMethod().Name);
    }

    public static void RestoreIniFileFromBackup(IUniversalHelper helper, IniFileInfo info)
    {
      helper.TraceMessage("--> In {0}", MethodInfo.GetCurrentMethod().Name);

      // Errors during restore are caught and written to the trace, so a failed restore never
      // reaches the caller.
      if (info.DoesArchiveIniFileExist)
      {
        var result = new StringBuilder();
        result.AppendFormat("Restoring ini file from backup [{0}]...", info.PathToArchiveIniFile);

        try
        {
          // The backup is copied next to the ini first, so a failed copy leaves the ini in place.
          var restoredIniFile = info.PathToIniFile + ".restore";
          File.Copy(info.PathToArchiveIniFile, restoredIniFile, true);

          // The delete has to come before the move below because the move does not overwrite.
          if (info.DoesIniFileExist)
          {
            File.Delete(info.PathToIniFile);
          }

          File.Move(restoredIniFile, info.PathToIniFile);
          result.Append("Succeeded.");
        }
        catch (Exception ex)
        {
          result.AppendFormat("Failed ==> Reason [{0}]", ex.Message);
        }
        finally
        {
          // Runs in finally so the trace gets either the success or the failure text.
          helper.TraceMessage(result.ToString());
        }
      }
      else
      {
        helper.TraceMessage("No backup ini file found...skipping ini restore operation");
      }

      helper.TraceMessage("<-- Out {0}", MethodInfo.GetCurrentMethod().Name);
    }
  }
}
