namespace Brarozo.GenInstaller.CustomAction.Framework
{
    /// <summary>
    /// Why the installer stops, as its trace manager reports it home: an error, the person cancelling, or an abort of
    /// a silent install.
    /// </summary>
    public enum LogMsgType
    {
        Error,
        UserCancel,
        NonUIAbort
    }
}
