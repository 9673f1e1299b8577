// Stand-in for Brarozo.Generic (the maker's framework, not in the repository): waits for a file that another
// program writes, first until it is there, then until the writer has let go of it.
using System.IO;
using System.Threading;
using Brarozo.IfxLite;

namespace Brarozo.Generic.Common.DelayedFile
{
    public interface IDelayedFileExistanceWatcher
    {
        bool WatchForFileToBeCreated(ISimpleTraceLog helper, string path, string description, int intervalInMilliseconds, int maxTries);
    }

    public interface IDelayedFileReader
    {
        /// <summary>
        /// True when the file can be opened with no other process holding it for writing.
        /// </summary>
        bool CanReadFile(string path);
    }

    public interface IDelayedFileReadWaiter
    {
        /// <summary>
        /// The path once the file can be read, or an empty string when it could not be read in time.
        /// </summary>
        string WaitForActiveFile(ISimpleTraceLog helper, IDelayedFileReader reader, string path, string description, bool canTrace, int maxTries);
    }

    public static class DelayedFileReaderFactory
    {
        public static IDelayedFileExistanceWatcher FileWatcher { get; set; }
        public static IDelayedFileReader FileReader { get; set; }
        public static IDelayedFileReadWaiter FileReadWaiter { get; set; }

        static DelayedFileReaderFactory()
        {
            FileWatcher = new DelayedFileWatcher();
            FileReader = new DelayedFileReader();
            FileReadWaiter = new DelayedFileReadWaiter();
        }
    }

    internal class DelayedFileWatcher : IDelayedFileExistanceWatcher
    {
        /// <summary>
        /// Looks for the file up to <paramref name="maxTries"/> times, <paramref name="intervalInMilliseconds"/>
        /// apart; true as soon as it is there.
        /// </summary>
        public bool WatchForFileToBeCreated(ISimpleTraceLog helper, string path, string description, int intervalInMilliseconds, int maxTries)
        {
            for (var attempt = 0; attempt < maxTries; attempt++)
            {
                if (File.Exists(path))
                {
                    return true;
                }
                Thread.Sleep(intervalInMilliseconds);
            }

            var found = File.Exists(path);
            if (!found)
            {
                helper.TraceMessage("The {0} file [{1}] was not created", description, path);
            }
            return found;
        }
    }

    internal class DelayedFileReader : IDelayedFileReader
    {
        public bool CanReadFile(string path)
        {
            try
            {
                using (new FileStream(path, FileMode.Open, FileAccess.Read, FileShare.Read))
                {
                    return true;
                }
            }
            catch (IOException)
            {
                return false;
            }
            catch (System.UnauthorizedAccessException)
            {
                return false;
            }
        }
    }

    internal class DelayedFileReadWaiter : IDelayedFileReadWaiter
    {
        private const int INTERVAL_IN_MILLISECONDS = 500;

        /// <summary>
        /// Tries up to <paramref name="maxTries"/> times, half a second apart, until the reader can open the file.
        /// </summary>
        public string WaitForActiveFile(ISimpleTraceLog helper, IDelayedFileReader reader, string path, string description, bool canTrace, int maxTries)
        {
            for (var attempt = 0; attempt < maxTries; attempt++)
            {
                if (reader.CanReadFile(path))
                {
                    return path;
                }
                if (canTrace)
                {
                    helper.TraceMessage("Waiting for the {0} file [{1}] to be released", description, path);
                }
                Thread.Sleep(INTERVAL_IN_MILLISECONDS);
            }
            return reader.CanReadFile(path) ? path : string.Empty;
        }
    }
}
