/*
 * Declares the managed view of a COM registration control, so .NET code can create it and call its
 * members through COM interop. RegControlClass is the object that can be created, and its methods
 * have no managed bodies: the runtime routes each call to the COM object behind the instance. The
 * interfaces _RegControl, RegControl___v0, RegControl___v1 and RegControl___v2 each list the same
 * six methods with the same DispIds. __RegControl_SinkHelper is an object built to receive the
 * control's events through __RegControl.
 */
namespace RegisterControl {
    /// <summary>
    /// FHidden keeps this type out of type-library browsing, and ClassInterface None means no class
    /// interface is generated for it, so COM sees it only through __RegControl.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class __RegControl_SinkHelper : RegisterControl.__RegControl {
        /// <summary>
        /// Public and writable so code outside the class can record a connection cookie here; it
        /// starts at zero.
        /// </summary>
        public int m_dwCookie;
        /// <summary>
        /// Internal, so only code in this assembly can create a sink.
        /// </summary>
        internal __RegControl_SinkHelper() {
            this.m_dwCookie = 0;
        }
    }
    /// <summary>
    /// ComImport with this Guid makes `new RegControlClass()` have the runtime create the COM
    /// object, using the Guid as its class identifier. ClassInterface value 0 is None, and
    /// TypeLibType 36 combines the FLicensed and FControl flags. ComSourceInterfaces names
    /// __RegControl as the event interface; names in that list are separated and ended by null
    /// characters, hence the trailing pair.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.ClassInterface(((short)(0)))]
    [System.Runtime.InteropServices.TypeLibType(((short)(36)))]
    [System.Runtime.InteropServices.Guid("DA850328-1285-42CB-81FD-231867902115")]
    [System.Runtime.InteropServices.ComSourceInterfaces("RegisterControl.__RegControl\0\0")]
    public class RegControlClass : RegisterControl._RegControl, RegisterControl.RegControl, RegisterControl.__RegControl_Event {
        /// <summary>
        /// Every method here is extern with InternalCall, so there is no managed body and the
        /// runtime forwards the call to the COM object; a failing HRESULT from the object surfaces
        /// as an exception such as COMException.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809345)]
        public virtual extern void init();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809346)]
        public virtual extern void Closeinit();
        /// <summary>
        /// BStr marshalling copies the returned BSTR into a managed string and frees the native
        /// copy.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.InteropServices.DispId(1610809347)]
        public virtual extern string GenerateSecuritycode();
        /// <summary>
        /// By default a bool return crosses COM as VARIANT_BOOL, where true is -1 and false is 0;
        /// the runtime converts it to a managed bool.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809349)]
        public virtual extern bool CheckForInternet();
        /// <summary>
        /// Struct on an object return means a VARIANT comes back and is unpacked into the managed
        /// type that matches its contents, such as a string or an array, so callers must test the
        /// type before casting.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        [System.Runtime.InteropServices.DispId(1610809356)]
        public virtual extern object GenerateCodes();
        /// <summary>
        /// Returned as a BSTR and converted the same way as GenerateSecuritycode.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.InteropServices.DispId(1610809372)]
        public virtual extern string GetURL();
    }
    /// <summary>
    /// TypeLibType 16 is FHidden. Casting an instance to this interface makes the runtime query the
    /// COM object for this Guid, and the cast throws InvalidCastException if the object does not
    /// support it. Declaration order must match the native vtable, because vtable calls find each
    /// method by its position.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.Guid("178BB920-0E4D-466F-B8EB-978010D6B3D1")]
    [System.Runtime.InteropServices.TypeLibType(((short)(16)))]
    public interface RegControl___v0 {
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809345)]
        void init();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809346)]
        void Closeinit();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.InteropServices.DispId(1610809347)]
        string GenerateSecuritycode();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809349)]
        bool CheckForInternet();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        [System.Runtime.InteropServices.DispId(1610809356)]
        object GenerateCodes();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.InteropServices.DispId(1610809372)]
        string GetURL();
    }
    /// <summary>
    /// Same methods, DispIds and order as RegControl___v0; only the Guid differs, so a cast to this
    /// interface asks the object for a different identifier.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.Guid("952077B8-EF9F-440F-86CB-2A4B1675EF56")]
    [System.Runtime.InteropServices.TypeLibType(((short)(16)))]
    public interface RegControl___v1 {
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809345)]
        void init();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809346)]
        void Closeinit();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.InteropServices.DispId(1610809347)]
        string GenerateSecuritycode();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809349)]
        bool CheckForInternet();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        [System.Runtime.InteropServices.DispId(1610809356)]
        object GenerateCodes();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.InteropServices.DispId(1610809372)]
        string GetURL();
    }
    /// <summary>
    /// Same members and order again under a third Guid; keep all three in step with _RegControl
    /// when changing a signature.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.Guid("EF95B702-652E-4881-8A27-3DD6A21C9EB8")]
    [System.Runtime.InteropServices.TypeLibType(((short)(16)))]
    public interface RegControl___v2 {
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809345)]
        void init();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809346)]
        void Closeinit();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.InteropServices.DispId(1610809347)]
        string GenerateSecuritycode();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809349)]
        bool CheckForInternet();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        [System.Runtime.InteropServices.DispId(1610809356)]
        object GenerateCodes();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.InteropServices.DispId(1610809372)]
        string GetURL();
    }
    /// <summary>
    /// TypeLibType 4304 is FHidden, FDual, FNonExtensible and FDispatchable together, so calls can
    /// go through the vtable or late-bound through IDispatch by DispId. A ComImport interface
    /// without an InterfaceType attribute is treated as dual, which agrees with these flags.
    /// Reordering or inserting methods would make vtable calls land on the wrong native function.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.TypeLibType(((short)(4304)))]
    [System.Runtime.InteropServices.Guid("E29936CF-5598-499C-A16E-79E07380CE19")]
    public interface _RegControl {
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809345)]
        void init();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809346)]
        void Closeinit();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.InteropServices.DispId(1610809347)]
        string GenerateSecuritycode();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809349)]
        bool CheckForInternet();
        /// <summary>
        /// Returns a VARIANT that the runtime unpacks into an object, as on RegControlClass.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        [System.Runtime.InteropServices.DispId(1610809356)]
        object GenerateCodes();
        /// <summary>
        /// Late-bound callers look members up by DispId, so each DispId here must stay equal to the
        /// one on RegControlClass and the other three interfaces; for example, GetURL is 1610809372
        /// in all of them.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.InteropServices.DispId(1610809372)]
        string GetURL();
    }
}
