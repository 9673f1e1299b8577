/*
 * Wraps a COM source as a connection point container, looks up one connection point by a fixed
 * identifier in Init, and keeps a list for event sink helpers.
 */
namespace RegisterControl
{
    internal sealed class __RegControl_EventProvider : __RegControl_Event, System.IDisposable
    {
        // Fields
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        private System.Collections.ArrayList m_aEventSinkHelpers;
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        // Methods
        private void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint = null;
            System.Guid guid1 = new System.Guid(new byte[] { 0x63, 0x49, 2, 0xe2, 0xe1, 0xfe, 100, 0x40, 0xa4, 0x29, 150, 100, 0xdf, 0xdf, 0xf7, 15 });
            // If the container has no point for this identifier, the COM failure surfaces as an
            // exception.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref guid1, out connectionPoint);
            this.m_ConnectionPoint = (System.Runtime.InteropServices.ComTypes.IConnectionPoint)connectionPoint;
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        public __RegControl_EventProvider(object RCSource)
        {
            // The cast throws InvalidCastException when RCSource lacks IConnectionPointContainer;
            // null is stored unchanged.
            this.m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)RCSource;
        }
        public void Dispose()
        {
            // Only finalization is suppressed; the connection point and list are left untouched.
            System.GC.SuppressFinalize(this);
        }
    }

}
