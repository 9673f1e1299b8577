// Stand-in for Brarozo.IfxLite (the maker's framework, not in the repository): the part the installer's custom
// action assembly exports so that the part catalog finds that assembly.
namespace Brarozo.IfxLite
{
    public interface ICAAssemblyPlaceHolder
    {
    }
}
