/*
 * Names the installer, old, temp and rollback registry key areas. It creates or backs up these
 * areas and clones, deletes and removes nodes between them.
 */
#pragma warning disable 1591

namespace Brarozo.GenInstaller.CustomAction
{
    public interface IRollbackRegKeys : IHasUniversalHelperParent
    {
        string RegKey_Installer { get; }
        string RegKey_Installer_Old { get; }
        string RegKey_Installer_Temp { get; }
        string RegKey_Installer_Rollback { get; }
        bool CreateOrBackupRegistryRootAreas();
        void CloneRegistryNode(string srcRegNode, string targetRegNode, string srcDesc, string targetDesc, bool canSkipTrace = false);
        void DeleteRegistryNode(string regNodeToDelete, string nodeDesc);
        void InitialiseTempAreaFlags();
        void RemoveTempRegistryArea();
        /// <summary>
        /// Takes the method data from which the temp area names are set.
        /// </summary>
        void SetTempRegKeyAreaNames(IMethodData md);
        string ToString();
    }
}
