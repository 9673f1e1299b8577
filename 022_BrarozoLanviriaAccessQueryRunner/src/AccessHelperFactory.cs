/*
 * Declares an internal class that has no members or behavior.
 */
using System.Data.OleDb;
using Brarozo.Lanviria.Common;

namespace Brarozo.Lanviria.AccessQueryRunner
{
    internal class AccessHelperFactory
    {
    }
}
