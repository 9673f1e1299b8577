// Stand-in for Brarozo.IfxLite (the maker's framework, not in the repository): a trace log kept in memory, one
// line per message.
using System.Text;

namespace Brarozo.IfxLite.SimpleLogging
{
    public class StringTraceLog : ISimpleTraceLog
    {
        private readonly StringBuilder _text = new StringBuilder();

        public string TraceMessage(string format, params object[] args)
        {
            var line = args == null || args.Length == 0 ? format : string.Format(format, args);
            lock (_text)
            {
                _text.AppendLine(line);
            }
            return line;
        }

        public override string ToString()
        {
            lock (_text)
            {
                return _text.ToString();
            }
        }
    }
}

namespace Brarozo.IfxLite.Error
{
    /// <summary>
    /// The health-check files import this namespace of the maker's framework and use none of its types; this marker
    /// only makes the namespace exist.
    /// </summary>
    public static class ErrorNamespace
    {
    }
}
