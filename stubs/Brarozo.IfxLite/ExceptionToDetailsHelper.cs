// Stand-in for Brarozo.IfxLite (the maker's framework, not in the repository): turns an exception and its inner
// exceptions into text for traces and error files.
using System;
using System.Text;

namespace Brarozo.IfxLite
{
    public static class ExceptionToDetailsHelper
    {
        public static string ExceptionToDetailsString(this Exception ex, bool withStackTrace = false)
        {
            var details = new StringBuilder();
            var depth = 0;
            for (var current = ex; current != null; current = current.InnerException, depth++)
            {
                if (depth > 0)
                {
                    details.AppendLine("---- inner exception ----");
                }
                details.AppendFormat("{0}: {1}", current.GetType().FullName, current.Message).AppendLine();
                if (withStackTrace && !string.IsNullOrEmpty(current.StackTrace))
                {
                    details.AppendLine(current.StackTrace);
                }
            }
            return details.ToString();
        }
    }
}
