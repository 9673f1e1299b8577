// Stand-in for Brarozo.IfxLite (the maker's framework, not in the repository): a three-state check result.
namespace Brarozo.IfxLite
{
    public enum IsChecked
    {
        Unknow,
        Yes,
        No,
        IsFailed = No,
        IsSuccessful = Yes
    }
}
