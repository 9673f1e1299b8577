/*
 * Message types passed to LogMessage. IS_INFO_MSG is zero and each later member is one more than
 * the last.
 */
namespace Brarozo.GenInstaller.CustomAction
{
    public enum InstallLogMsgType
    {
        IS_INFO_MSG = 0,
        IS_WARNING_MSG,
        IS_ERROR_MSG,
        IS_CANCEL_MSG,
        Standard,
        Detail,
        Information,
        Informationl,
        Warning,
        Error,
        UserCancel
    }
}
