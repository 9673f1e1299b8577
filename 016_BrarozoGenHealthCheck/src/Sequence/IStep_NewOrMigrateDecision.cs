/*
 * Contract for choosing a new install or existing directories, exposing the detected install
 * directory read-only.
 */
namespace Brarozo.GenHealthCheck.Sequence
{
  using Brarozo.GenHealthCheck.Sequence.Framework;
  using Brarozo.Lanviria;

  public interface IStep_NewOrMigrateDecision : IStepBase_InputFields, IStep
  {
    bool UsingNewInstall { get; set; }
    bool UsingExistingDirectories { get; set; }
    ILanviriaInstallDirectoryInfo InstallDir { get; }
  }
}
