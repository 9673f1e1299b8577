using System.ComponentModel;

namespace Brarozo.GenInstaller.CustomAction
{
    /// <summary>
    /// Zero is undefined, so an unset hive value is never taken as a real hive. HKLM ... HKU are the same hives as
    /// HIVE_HKLM ... HIVE_HKU; ByGenInstaller is the hive the generic installer works in, HKLM.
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
        HIVE_HKU,
        HKLM = HIVE_HKLM,
        HKCC = HIVE_HKCC,
        HKCR = HIVE_HKCR,
        HKCU = HIVE_HKCU,
        HKU = HIVE_HKU,
        ByGenInstaller = HIVE_HKLM
    }
}
