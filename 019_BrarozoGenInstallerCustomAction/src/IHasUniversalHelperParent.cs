#pragma warning disable 1591
namespace Brarozo.GenInstaller.CustomAction
{
    /// <summary>
    /// This interface should be implemented by classes whose constructor takes an IUniversalHelper parameter
    /// </summary>
    public interface IHasUniversalHelperParent
    {
        /// <summary>
        /// Returns the IUniversalHelper instance that was passed in to the Constructor
        /// </summary>
        IUniversalHelper UnivHelper { get; }
    }
}
