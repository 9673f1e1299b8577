namespace Brarozo.GenInstaller.CustomAction
{
    /// <summary>
    /// The product's own model that a flavour's IBespokeInstallerMethods hands out (BespokeModel); the generic
    /// installer only passes it on.
    /// </summary>
    public interface IBespokeModel
    {
    }
}
