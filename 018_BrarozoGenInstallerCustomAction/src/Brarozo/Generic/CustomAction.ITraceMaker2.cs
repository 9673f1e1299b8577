/*
 * Declares a contract for types that carry an IXmlSchemaHelper and expose it as a settable
 * property, so a caller can assign or replace it.
 */
namespace Brarozo.Generic
{
    using System.ComponentModel.Composition;

    using Brarozo.GenHealthCheck.XmlSchema;
    using Brarozo.IfxLite;
    using Brarozo.GenInstaller.CustomAction.Framework;
    using Brarozo.Logging.Web;
    using Brarozo.Logging.Web.Upload;

    // use of schema helper entity is optional
    public interface IHasXmlSchemaHelper
    {
        IXmlSchemaHelper SchemaHelper { get; set; }
    }
}
