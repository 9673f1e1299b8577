using System.ComponentModel.Composition;

namespace Brarozo.IfxLite
{
    /// <summary>
    /// Used to help MEF to locate the CA module
    /// </summary>
    [Export(typeof(ICAAssemblyPlaceHolder))]
    [PartCreationPolicy(CreationPolicy.Shared)]
    public class CAAssemblyPlaceHolder : ICAAssemblyPlaceHolder
    {
    }
}
