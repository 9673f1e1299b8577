using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;
using Brarozo.IfxLite;
using Brarozo.IfxLite.IniParser;
using Brarozo.IfxLite.IniParser.Model;
using Brarozo.Lanviria;

namespace Brarozo.Lanviria.Detection
{
    /// <summary>
    /// Locates and reads the Lanviria Ini File
    /// </summary>
    public static class LanviriaIniFileData
    {
        /// <summary>
        /// The non-virtualised path wins over the virtualised one. When neither exists, the path is
        /// empty unless canReturnLocationIfMissing is true.
        /// </summary>
        public static IniFileLocation GetIniFileLocation(bool canReturnLocationIfMissing = false)
        {
            IniFileLocation retLocation = new Lanviria.Detection.IniFileLocation();
            retLocation.IniFilePath = string.Empty;
            retLocation.DoesIniFileExist = false;

            // first, check un-virtualised install Dir
            retLocation.DoesIniFileExist = File.Exists(LanviriaGlobal.OldStyleInstallation.OLD_STYLE_LANVIRIA_PAYROLL_INI_FILEPATH);
            if (retLocation.DoesIniFileExist)
            {
                retLocation.IniFilePath = LanviriaGlobal.OldStyleInstallation.OLD_STYLE_LANVIRIA_PAYROLL_INI_FILEPATH;
            }
            else
            {

                // second, check virtualised install Dir
                retLocation.DoesIniFileExist = File.Exists(LanviriaGlobal.OldStyleInstallation.OLD_STYLE_LANVIRIA_PAYROLL_VIRTUAL_INI_FILEPATH);
                if (retLocation.DoesIniFileExist)
                {
                    // we found the ini file using the virtualised install folder
                    retLocation.IniFilePath = LanviriaGlobal.OldStyleInstallation.OLD_STYLE_LANVIRIA_PAYROLL_VIRTUAL_INI_FILEPATH;
                }
            }

            if (!retLocation.DoesIniFileExist &&
                    canReturnLocationIfMissing)
            {
                // Gives the non-virtualised path as the place to create the file.
                retLocation.IniFilePath = LanviriaGlobal.OldStyleInstallation.OLD_STYLE_LANVIRIA_PAYROLL_INI_FILEPATH;
            }

            return (retLocation);

        }
        
        /// <summary>
        /// Try to read the traditional Lanviria Windows Ini File, and indicate if this 'could not' happen.
        /// </summary>
        public static IniDataEx ReadWindowsIniFile(StringBuilder msg)
        {
            IniDataEx iniFileData = new IniDataEx();
           
            IniFileLocation iniLocation = LanviriaIniFileData.GetIniFileLocation(false);
            if (iniLocation.DoesIniFileExist)
            {
                iniFileData.IniFilePath = iniLocation.IniFilePath;
                iniFileData.IsOK = IsChecked.No;

                // Parsing works on a rewritten temporary copy; the original file is not changed.
                string tempFile = MakeSafeIniFile(iniLocation.IniFilePath);

                try
                {
                    msg.Append("Found ini").AppendLine();
                    var parser = new FileIniDataParser();
                    // The parser reads the temporary copy, so section names have underscores in
                    // place of spaces.
                    iniFileData.IniData = parser.LoadFile(tempFile, true);
                    iniFileData.IsOK = IsChecked.Yes;
                }
                catch (Exception ex)
                {
                    // On failure the raw original file is dumped into msg for diagnosis.
                    msg.AppendFormat("Failed to parse the file '{0}'.", iniLocation.IniFilePath).AppendLine().AppendLine(ExceptionToDetailsHelper.ExceptionToDetailsString(ex, true));
                    msg.AppendLine().AppendFormat("Dumping {0}", "Lanviria Payroll.ini").AppendLine().AppendLine("======================================================================").AppendLine().AppendLine(File.ReadAllText(iniLocation.IniFilePath)).AppendLine("======================================================================").AppendFormat("End of {0}", "Lanviria Payroll.ini").AppendLine();
                }
                finally
                {
                    FileUtils.SafeDeleteTempFile(tempFile);
                }
            }

            return(iniFileData);
        }

        /// <summary>
        /// A bug exists in read ini library - that reads in data from an ini file with spaces in section names '[xx Accounts]'
        /// so we need to take a copy of the ini file and convert any spaces in sections names into an underscore char.
        /// </summary>
        /// <param name="iniFilePath"></param>
        /// <returns></returns>
        private static string MakeSafeIniFile(string iniFilePath)
        {
            // Copies the file to a new temp file and rewrites every line that contains a bracketed
            // section header.
            string tempFile = Path.GetTempFileName();
            File.Copy(iniFilePath, tempFile, true);

            List<string> lines = File.ReadAllLines(tempFile).ToList();

            string line = string.Empty;
            Regex regexBracketedText = new Regex("^[\\s\\t]{0,}\\[.*\\].*$", RegexOptions.IgnoreCase | RegexOptions.Singleline);

            for (int i = 0; i < lines.Count; i++)
            {
                // loop through
                line = lines[i];

                if (regexBracketedText.IsMatch(line))
                {
                    string before = line.LeftOf('[');
                    // Assumes Between keeps the brackets in the result, since before and after are
                    // joined to it with no brackets added.
                    string inside = line.Between('[', ']', true).Replace(' ', '_');
                    string after = line.RightOf(']');

                    string safe = string.Format("{0}{1}{2}", before, inside, after);

                    lines[i] = safe;
                }
            }

            File.WriteAllLines(tempFile, lines);
            return (tempFile);
        }

    }
}
