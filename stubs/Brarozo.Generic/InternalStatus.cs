// Stand-in for Brarozo.Generic (the maker's framework, not in the repository): where a wizard step or test stands.
namespace Brarozo.Generic.Common.Types
{
    public enum InternalStatus
    {
        Initialised,
        AWAITING_INPUT,
        BUSY,
        COMPLETED,
        IN_HIBERNATE,
        HasFinishedRunning
    }
}
