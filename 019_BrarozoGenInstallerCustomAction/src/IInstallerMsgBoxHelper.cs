using Brarozo.IfxLite;

namespace Brarozo.GenInstaller.CustomAction
{
    /// <summary>
    /// The IInstallerMsgBoxHelper provides a MsgBox property that can be used for showing feedback
    /// dialogs to the user.
    /// </summary>
    public interface IInstallerMsgBoxHelper : IHasUniversalHelperParent
    {
        /// <summary>
        /// Checks if the current installation mode is in a quiet or silent state.
        /// </summary>
        bool IsSilentInstall { get; }
        
        /// <summary>
        /// Object that shows a variety of fixit/help screens to the person and logs their responses
        /// (or timeout notices) in the logs
        /// </summary>
        IMsgBoxFactory MsgBox { get; }
    }
}
