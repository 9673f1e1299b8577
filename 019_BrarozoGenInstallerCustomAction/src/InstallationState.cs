/*
 * States passed to SetInstallationState. Each of the first ten has a Description that holds a text
 * name.
 */
using System.ComponentModel;

namespace Brarozo.GenInstaller.CustomAction
{
    public enum InstallationState
    {
        [Description("InProgress")]
        STATE_IN_PROGRESS = 0,
        [Description("Failed")]
        STATE_FAILED = 1,
        [Description("Success")]
        STATE_SUCCESS = 2,
        [Description("Cancelled")]
        STATE_CANCELLED = 3,
        [Description("NonUIAbort")]
        STATE_NON_UI_ABORT = 4,
        [Description("WaitingForUserInput")]
        STATE_WAITING_FOR_USER = 5,
        [Description("Listening")]
        Listening = 6,
        [Description("Error")]
        Error = 7,
        [Description("ErrorAbort")]
        ErrorAbort = 8,
        [Description("UserCancel")]
        UserCancel = 9,
        /// <summary>
        /// NonUIAbort has the same value, 4, as STATE_NON_UI_ABORT, so the two compare equal and
        /// turning 4 back into a name may give either. It has no Description of its own.
        /// </summary>
        NonUIAbort = STATE_NON_UI_ABORT
    }


}
