/*
 * Describes a file by name, directory and settable full path, with checks for emptiness and for
 * whether the file and its directory exist.
 */
#pragma warning disable 1591

namespace Brarozo.GenInstaller.CustomAction
{
    public interface ISimpleFile
    {
        string FileName { get; }
        string FileDirectory { get; }
        string FullPath { get; set; }
        bool IsEmpty();
        bool FileExists();
        bool DirectoryExists();
        string DefaultFileName { get; }
    }
}
