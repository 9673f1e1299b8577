/*
 * Holds the shared IAccessCommandExecutor; the static constructor and ResetForUT assign a fresh
 * AccessCommandExecutor, and tests can replace it.
 */
namespace Brarozo.Lanviria.AccessQueryManager64
{
    public static class AccessCommandFactory
    {
        public static IAccessCommandExecutor Executor { get; set; }

        // static init
        static AccessCommandFactory()
        {
            ResetForUT();
        }

        public static void ResetForUT()
        {
            Executor = new AccessCommandExecutor();
        }
    }
}
