/*
 * Gathers every top-level file of one folder into another folder, creating that folder if needed.
 * A same-named file already in the destination gets the source's lines added to its end. Otherwise
 * the file is simply moved.
 */
namespace Brarozo.GenInstaller.CustomAction.Framework
{
  using System.IO;
  using System.Reflection;
  using Brarozo.IfxLite;

  public static class InstallerFileUtils
  {
    /// <summary>
    /// This static lock is shared by all calls in the process, so two moves into the same folder
    /// cannot interleave their appends.
    /// </summary>
    private static object _fileMovePadlock = new object();

    public static void MoveLogs(IInstallTraceLog helper, string srcFolder, string destFolder)
    {
      lock (_fileMovePadlock)
      {
        // Set as soon as any file is seen, and used only to choose the trace message.
        bool copiedOne = false;
        helper.TraceMessage("---> In {0}: From {1} to {2}. ", MethodInfo.GetCurrentMethod().Name, srcFolder, destFolder);

        if (Directory.Exists(srcFolder))
        {
          if (!Directory.Exists(destFolder))
          {
            Directory.CreateDirectory(destFolder);
            helper.TraceMessage("Created destination folder {0}", destFolder);
          }
          // Files in subfolders are left where they are.
          foreach (string f in Directory.GetFiles(srcFolder, "*", SearchOption.TopDirectoryOnly))
          {
            copiedOne = true;
            string fileName = Path.GetFileName(f);

            string destFile = Path.Combine(destFolder, fileName);
            if (File.Exists(destFile))
            {
              // dest exists already: append the source lines to it, then delete the source
              File.AppendAllLines(destFile, File.ReadAllLines(f));
              File.Delete(f);

              helper.TraceMessage("Copied / appended file {0}", fileName.ToString());
            }
            else
            {
              File.Move(f, destFile);
              
              helper.TraceMessage("Moved file {0}", fileName);
            }
          }

          if (!copiedOne)
          {
            helper.TraceMessage("No logs to copy");
          }
        }
        else
        {
          // A missing source folder is only traced, not reported as an error.
          helper.TraceMessage("Source folder {0} does not exist", srcFolder);
        }
      
        helper.TraceMessage("<--- Out {0}", MethodInfo.GetCurrentMethod().Name);
      }
    }
  }
}
