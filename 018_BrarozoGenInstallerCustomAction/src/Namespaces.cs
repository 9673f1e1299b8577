// The files of the installer framework import these namespaces of its other assemblies and use none of their types;
// each marker only makes its namespace exist.
namespace Brarozo.GenInstaller.CustomAction.Core { internal static class CoreNamespace { } }
namespace Brarozo.GenInstaller.CustomAction.Reg { internal static class RegNamespace { } }
namespace Brarozo.GenInstaller.CustomAction.RegModel { internal static class RegModelNamespace { } }
namespace Brarozo.GenInstaller.CustomAction.DataFixer.Model { internal static class DataFixerModelNamespace { } }
namespace Brarozo.GenInstaller.CustomAction.LicenseFileValidation { internal static class LicenseFileValidationNamespace { } }
namespace Brarozo.GenInstaller.CustomAction.Settings { internal static class SettingsNamespace { } }
namespace Brarozo.GenInstaller.CustomAction.Model.Machinery { internal static class MachineryNamespace { } }
namespace Brarozo.GenInstaller.CustomAction.Model.Phonehome { internal static class PhonehomeNamespace { } }
namespace Brarozo.GenInstaller.CustomAction.Model.Selfclone { internal static class SelfcloneNamespace { } }
