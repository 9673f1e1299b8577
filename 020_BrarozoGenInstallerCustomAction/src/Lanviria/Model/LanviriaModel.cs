using System.ComponentModel.Composition;
using Brarozo.GenHealthCheck.XmlSchema;
using Brarozo.GenInstaller.CustomAction.Model;
using Brarozo.Lanviria;

// ReSharper disable once CheckNamespace
namespace Brarozo.GenInstaller.CustomAction.Lanviria.Model
{
    /// <summary>
    /// Empty model; everything comes from ILanviriaModel.
    /// </summary>
    internal class LanviriaModel : ILanviriaModel
    {
    }
}
