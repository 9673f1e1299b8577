/*
 * Wraps the message-box factory taken from the universal helper, exposing the silent-install flag
 * and, when that factory is a mock, the button a mocked box reports as pressed. The constructor
 * reads UnivHelper.MsgBox.Value once, so assigning UnivHelper later does not refresh MsgBox.
 */
using Brarozo.GenInstaller.CustomAction.Framework;
using Brarozo.IfxLite;

namespace Brarozo.GenInstaller.CustomAction.Model
{
    public class InstallerMsgBoxHelper : IInstallerMsgBoxHelper, IHasUniversalHelperParent
    {
        #region Construction

        public InstallerMsgBoxHelper(IUniversalHelper helper)
        {
            UnivHelper = helper;
            MsgBox = UnivHelper.MsgBox.Value;
        }

        #endregion

        #region Class-level properties
        public bool IsSilentInstall
        {
            get
            {
                return UnivHelper.IsSilentInstall;
            }
        }

        public bool IsMockEnabled
        {
            get
            {
                return MsgBox is IMockMsgBoxFactory;
            }
        }

        public IUniversalHelper UnivHelper { get; set; }
        public IMsgBoxFactory MsgBox { get; set; }

        /// <summary>
        /// Reads and writes pass through to the mock factory; with a non-mock factory the getter
        /// returns None and the setter discards the value.
        /// </summary>
        public System.Windows.MessageBoxResult MockPressButton
        {
            get
            {
                var result = System.Windows.MessageBoxResult.None;
                if (IsMockEnabled)
                {
                    result = (MsgBox as IMockMsgBoxFactory).MockPressButton;
                }
                return result;
            }
            set
            {
                if (IsMockEnabled)
                {
                    (MsgBox as IMockMsgBoxFactory).MockPressButton = value;
                }
            }
        }
        #endregion
    }
}
