namespace Brarozo.GenInstaller.CustomAction.Lanviria
{
    /// <summary>
    /// The Lanviria installer's bespoke model, as its bespoke methods hand it out.
    /// </summary>
    public interface ILanviriaModel : IBespokeModel
    {
    }
}
