/*
 * Holds a file path split into name and directory; the three are kept in step only when FullPath
 * is assigned, so setting FileName or FileDirectory alone leaves FullPath unchanged. Assigning a
 * non-empty FullPath also creates its directory on disk if it is missing.
 */
using System;
using System.ComponentModel.Composition;
using System.IO;

namespace Brarozo.GenInstaller.CustomAction.Model
{
    [Export(typeof(ISimpleFile))]
    [PartCreationPolicy(CreationPolicy.NonShared)]
    public class SimpleFile : ISimpleFile
    {
        /// <summary>
        /// The fields start empty rather than null, so a new instance reports IsEmpty as true and
        /// both existence checks as false.
        /// </summary>
        internal string _fileName = string.Empty;
        internal string _fileDirectory = string.Empty;
        internal string _fullPath = string.Empty;
        #region Constructors

        /// <summary>
        /// default constructor
        /// </summary>
        public SimpleFile()
        {
        }

        /// <summary>
        /// Constructor which takes the default name to use for the file
        /// </summary>
        /// <param name="defaultFileName"></param>
        public SimpleFile(string defaultFileName)
        {
            DefaultFileName = defaultFileName;
        }

        /// <summary>
        /// Constructor which takes the full path of the file
        /// </summary>
        /// <param name="useFullPath"></param>
        /// <param name="fullPath"></param>
        public SimpleFile(bool useFullPath, string fullPath)
        {
            // DefaultFileName is taken from the path before FullPath is assigned, which derives
            // the name and directory and may create the directory.
            DefaultFileName = Path.GetFileName(fullPath);
            FullPath = fullPath;
        }
        #endregion

        #region ISimpleFile Members

        public string FileName
        {
            get { return _fileName; }
            set
            {
                // The comparison ignores case, so assigning a value that differs only in case
                // keeps the old spelling.
                if (!string.Equals(_fileName, value, StringComparison.OrdinalIgnoreCase))
                {
                    _fileName = value;
                }
            }
        }

        public string FileDirectory
        {
            get { return _fileDirectory; }
            set
            {
                if (!string.Equals(_fileDirectory, value, StringComparison.OrdinalIgnoreCase))
                {
                    _fileDirectory = value;
                }
            }
        }

        public string FullPath
        {
            get { return _fullPath; }
            set
            {
                if (!string.Equals(_fullPath, value, StringComparison.OrdinalIgnoreCase))
                {
                    _fullPath = value;
                    if (string.IsNullOrEmpty(_fullPath))
                    {
                        _fileName = string.Empty;
                        _fileDirectory = string.Empty;
                    }
                    else
                    {
                        _fileName = Path.GetFileName(_fullPath);
                        _fileDirectory = Path.GetDirectoryName(_fullPath);
                        // Path.GetDirectoryName gives empty for a bare file name and null for a
                        // root path, so no directory is created in those cases.
                        if (!string.IsNullOrEmpty(_fileDirectory))
                        {
                            // create it if it does not exist.
                            if (!Directory.Exists(_fileDirectory))
                            {
                                Directory.CreateDirectory(_fileDirectory);
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Based on FileName alone, so a path ending in a separator, which has no file name, also
        /// counts as empty.
        /// </summary>
        public bool IsEmpty()
        {
            return string.IsNullOrEmpty(FileName);
        }

        public bool FileExists()
        {
            var ret = false;
            if (!string.IsNullOrEmpty(FullPath))
            {
                ret = File.Exists(FullPath);
            }
            return ret;
        }

        /// <summary>
        /// Returns false whenever FullPath is empty, even if FileDirectory was set directly.
        /// </summary>
        public bool DirectoryExists()
        {
            var ret = false;
            if (!string.IsNullOrEmpty(FullPath))
            {
                ret = Directory.Exists(FileDirectory);
            }
            return ret;
        }
        #endregion


        /// <summary>
        /// Set by the constructors or directly; assigning FullPath does not change it.
        /// </summary>
        public string DefaultFileName { get; set; }
    }
}
