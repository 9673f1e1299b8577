using System.ComponentModel;

namespace Brarozo.GenInstaller.CustomAction
{
    /// <summary>
    /// Zero is undefined, so an unset hive value is never taken as a real hive.
    /// </summary>
    public enum RegHiveName
    {
        [Description("Undefined HIVE")]
        HIVE_UNDEFINED = 0,
        [Description("HKLM")]
        HIVE_HKLM,
        [Description("HKCC")]
        HIVE_HKCC,
        [Description("HKCR")]
        HIVE_HKCR,
        [Description("HKCU")]
        HIVE_HKCU,
        [Description("HKU")]
        HIVE_HKU
    }
}
