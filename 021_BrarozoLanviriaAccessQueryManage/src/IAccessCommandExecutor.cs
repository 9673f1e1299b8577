/*
 * The operations AccessCommandExecutor implements and AccessCommandFactory hands out: finding the
 * runner, reading client ids, and switching tracing.
 */
using Brarozo.IfxLite;

namespace Brarozo.Lanviria.AccessQueryManager64
{
    public interface IAccessCommandExecutor
    {
        string GetAccessDBClientId(ISimpleTraceLog helper, string productKey, string dataDir);
        bool CanSuppressNormalTracing { get; set; }
        bool FindAccessQueryExe(ISimpleTraceLog helper);
    }
}
