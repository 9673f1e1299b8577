// Stand-in for Brarozo.GenHealthCheck (the maker's health-check framework, not in the repository): namespaces of the
// framework that the health-check files import and use no type of. Each marker below only makes its namespace exist.
namespace Brarozo.GenHealthCheck.Core.Errors
{
    public static class ErrorsNamespace
    {
    }
}

namespace Brarozo.GenHealthCheck.Core.PIHCProperties
{
    public static class PIHCPropertiesNamespace
    {
    }
}

namespace Brarozo.GenHealthCheck.Resources
{
    public static class ResourcesNamespace
    {
    }
}

namespace Brarozo.GenHealthCheck.SingleTests.Scripting
{
    public static class ScriptingNamespace
    {
    }
}

namespace Brarozo.GenHealthCheck.Tests
{
    public static class TestsNamespace
    {
    }
}
