namespace RegisterControl
{
    /// <summary>
    /// The coclass interface of the control: what code names when it creates RegControlClass through
    /// the interface. Its default interface is _RegControl and its event interface __RegControl_Event.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.Guid("E29936CF-5598-499C-A16E-79E07380CE19")]
    [System.Runtime.InteropServices.CoClass(typeof(RegControlClass))]
    public interface RegControl : _RegControl, __RegControl_Event
    {
    }

    /// <summary>
    /// The control's source (event) dispinterface, whose connection point __RegControl_EventProvider
    /// looks up. The control raises no events, so it has no members.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.Guid("E2024963-FEE1-4064-A429-9664DFDFF70F")]
    [System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public interface __RegControl
    {
    }

    /// <summary>
    /// The managed event interface over __RegControl; __RegControl_EventProvider implements it.
    /// </summary>
    [System.Runtime.InteropServices.ComEventInterface(typeof(__RegControl), typeof(__RegControl_EventProvider))]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public interface __RegControl_Event
    {
    }
}
