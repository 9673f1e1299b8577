// Stand-in for Brarozo.IfxLite (the maker's framework, not in the repository): the trace sink the callers write to.
namespace Brarozo.IfxLite
{
    public interface ISimpleTraceLog
    {
        void TraceMessage(string format, params object[] args);
    }
}
