// Stand-in for Brarozo.IfxLite (the maker's framework, not in the repository): the trace sink the callers write to.
// TraceMessage gives back the text it traced (the installer's helpers pass it on).
namespace Brarozo.IfxLite
{
    public interface ISimpleTraceLog
    {
        string TraceMessage(string format, params object[] args);
    }
}
