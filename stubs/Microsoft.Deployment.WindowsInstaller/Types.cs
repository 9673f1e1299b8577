// Stand-in for Windows Installer's managed API (Microsoft.Deployment.WindowsInstaller): the custom action attribute,
// results, message kinds and the installer's exception.
using System;

namespace Microsoft.Deployment.WindowsInstaller
{
    /// <summary>
    /// Marks a public static method taking a Session and returning an ActionResult as a custom action entry point.
    /// </summary>
    [AttributeUsage(AttributeTargets.Method)]
    public sealed class CustomActionAttribute : Attribute
    {
    }

    public enum ActionResult
    {
        Success,
        UserExit,
        Failure
    }

    public enum InstallMessage
    {
        FatalExit = 0x00000000,
        Error = 0x01000000,
        Info = 0x04000000,
        ActionData = 0x09000000
    }

    public enum MessageResult
    {
        None = 0,
        OK = 1
    }

    [Serializable]
    public class InstallerException : SystemException
    {
        public InstallerException()
        {
        }

        public InstallerException(string msg) : base(msg)
        {
        }

        public InstallerException(string msg, Exception innerException) : base(msg, innerException)
        {
        }

        protected InstallerException(System.Runtime.Serialization.SerializationInfo info, System.Runtime.Serialization.StreamingContext context)
            : base(info, context)
        {
        }

        public int ErrorCode { get; protected set; }

        /// <summary>
        /// The installer's own error record; none for errors raised outside it.
        /// </summary>
        public Record GetErrorRecord()
        {
            return null;
        }
    }
}
