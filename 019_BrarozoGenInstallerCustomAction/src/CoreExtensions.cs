/*
 * Extension methods that turn a bool into the shared "Yes"/"No" text and a registry helper's
 * current hive into that hive name's description text.
 */
using Brarozo.IfxLite;

namespace Brarozo.GenInstaller.CustomAction
{
    /// <summary>
    /// Generic extra functionality to the core library.
    /// </summary>
    public static class CoreExtensions
    {
        #region YesOrNo convertors

        public static string ToYesOrNoString(this bool value)
        {
            // For example, true yields "Yes" and false yields "No".
            return value ? AGlobal.YES_STRING : AGlobal.NO_STRING;
        }

        public static string ToCurrentHiveText(this IRegHelper reg)
        {
            return reg.CurrentHiveName.ToDescription();
        }

        #endregion YesOrNo convertors
    }
}
