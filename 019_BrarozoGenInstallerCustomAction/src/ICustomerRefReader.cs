/*
 * Reads a customer reference from the app config file in a given directory and returns it with a
 * checked state and an error message.
 */
using Brarozo.IfxLite;

namespace Brarozo.GenInstaller.CustomAction
{
    public interface ICustRefInfo
    {
        IsChecked IsChecked { get; }
        string CustomerReference { get; }
        string ErrorMessage { get; }
    }

    public interface ICustomerRefReader
    {
        ICustRefInfo ReadCustomerReferenceFromAppConfigFile(IInstallTraceLog helper, string directory);
    }
}
