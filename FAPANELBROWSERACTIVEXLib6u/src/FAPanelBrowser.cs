/*
 * Exposes an ActiveX panel control to .NET code through its dispatch interfaces, and routes the
 * control's one event back into managed delegates. FAPanelBrowserClass is the creatable COM class;
 * calls made on it go by DispId to the control's OpenFile, CallPanelMethod, GetLastError and
 * AboutBox members. In the other direction, the control calls PanelEvent on a
 * _DFAPanelBrowserEvents_SinkHelper, which passes the event name and its two arguments to the
 * delegate in m_PanelEventDelegate. The class and the dispatch interface must carry the same
 * DispIds, because that number, not the method name or its position, selects the member the
 * control runs.
 */
namespace FAPANELBROWSERACTIVEXLib6u
{
    /// <summary>
    /// Receives the control's events by implementing the dispatch event interface.
    /// ClassInterfaceType.None means COM sees only the interfaces it implements, and FHidden keeps
    /// it out of type library browsers.
    /// </summary>
    [global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [global::System.Runtime.InteropServices.ClassInterface(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class _DFAPanelBrowserEvents_SinkHelper : _DFAPanelBrowserEvents
    {
        /// <summary>
        /// Target of every forwarded PanelEvent call. While it is null, events from the control are
        /// dropped without error. A multicast delegate runs each of its handlers in turn.
        /// </summary>
        public _DFAPanelBrowserEvents_PanelEventEventHandler m_PanelEventDelegate;
        
        /// <summary>
        /// Starts at 0 and is never read or changed by this type, so any other value is set by the
        /// code that holds the helper.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Called from COM when the panel raises an event. The arguments are passed through to the
        /// delegate in the same order.
        /// </summary>
        public void PanelEvent(string EventName, object p1, object p2)
        {
            // The null check lets the helper exist and receive calls from the control before any
            // handler has been attached.
            if (this.m_PanelEventDelegate != null)
            {
                this.m_PanelEventDelegate(EventName, p1, p2);
            }
        }
        
        /// <summary>
        /// Internal, so only code in this assembly can create a helper. Both fields start empty,
        /// which leaves the helper inert until a delegate is assigned.
        /// </summary>
        internal _DFAPanelBrowserEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_PanelEventDelegate = null;
        }
    }

    /// <summary>
    /// The Guid is the control's class id, so constructing this class with new creates the COM
    /// control rather than an ordinary managed object. The flags mark it as a licensed, creatable
    /// ActiveX control. ComSourceInterfaces names the single event interface it raises, in the
    /// null-separated, double-null-terminated form that the attribute's string constructor expects.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImport]
    [global::System.Runtime.InteropServices.ClassInterface(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FControl | global::System.Runtime.InteropServices.TypeLibTypeFlags.FLicensed | global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [global::System.Runtime.InteropServices.Guid("DDE1290E-0EC7-4C3C-8EC7-72AE36F55ADE")]
    [global::System.Runtime.InteropServices.ComSourceInterfaces("FAPANELBROWSERACTIVEXLib6u._DFAPanelBrowserEvents\0\0")]
    public class FAPanelBrowserClass : _DFAPanelBrowser, FAPanelBrowser, _DFAPanelBrowserEvents_Event
    {
        /// <summary>
        /// An extern method marked InternalCall has no managed body, and the runtime forwards the
        /// call to the COM object. The file name travels as a BSTR, and the control's answer comes
        /// back as a bool.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(3)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall | global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        public virtual extern bool OpenFile([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName);

        /// <summary>
        /// Invokes a panel member by Name with up to ten VARIANT arguments and returns its VARIANT
        /// result as object, whose runtime type depends on what the panel returns. For example,
        /// passing 5 and "a" sends a VT_I4 and a VT_BSTR. To skip an argument in the middle, pass
        /// Type.Missing, which marshals as a missing parameter.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(4)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall | global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)]
        public virtual extern object CallPanelMethod([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string Name, [global::System.Runtime.InteropServices.Optional] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object p1, [global::System.Runtime.InteropServices.Optional] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object p2, [global::System.Runtime.InteropServices.Optional] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object p3, [global::System.Runtime.InteropServices.Optional] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object p4, [global::System.Runtime.InteropServices.Optional] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object p5, [global::System.Runtime.InteropServices.Optional] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object p6, [global::System.Runtime.InteropServices.Optional] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object p7, [global::System.Runtime.InteropServices.Optional] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object p8, [global::System.Runtime.InteropServices.Optional] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object p9, [global::System.Runtime.InteropServices.Optional] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object p10);

        /// <summary>
        /// A dispatch member with DispId 5 that returns a BSTR. It is unrelated to the Win32
        /// GetLastError function and to Marshal.GetLastWin32Error.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(5)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall | global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string GetLastError();

        /// <summary>
        /// -552 is the standard dispatch id for a control's About box, so hosts that call that id
        /// reach this member.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(-552)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall | global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        public virtual extern void AboutBox();
    }

    /// <summary>
    /// A pure IDispatch interface: every call goes through Invoke with its DispId. Adding, removing
    /// or reordering members here changes nothing at the COM level, but a wrong DispId calls the
    /// wrong member or fails. FHidden hides it in type library browsers.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImport]
    [global::System.Runtime.InteropServices.InterfaceType(global::System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable | global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [global::System.Runtime.InteropServices.Guid("B7FCE5D5-3EE6-433F-A76E-96D0590C65E4")]
    public interface _DFAPanelBrowser
    {
        [global::System.Runtime.InteropServices.DispId(3)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall | global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        bool OpenFile([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName);

        [global::System.Runtime.InteropServices.DispId(4)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall | global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)]
        object CallPanelMethod([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string Name, [global::System.Runtime.InteropServices.Optional] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object p1, [global::System.Runtime.InteropServices.Optional] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object p2, [global::System.Runtime.InteropServices.Optional] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object p3, [global::System.Runtime.InteropServices.Optional] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object p4, [global::System.Runtime.InteropServices.Optional] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object p5, [global::System.Runtime.InteropServices.Optional] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object p6, [global::System.Runtime.InteropServices.Optional] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object p7, [global::System.Runtime.InteropServices.Optional] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object p8, [global::System.Runtime.InteropServices.Optional] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object p9, [global::System.Runtime.InteropServices.Optional] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object p10);

        [global::System.Runtime.InteropServices.DispId(5)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall | global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        [return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetLastError();

        [global::System.Runtime.InteropServices.DispId(-552)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall | global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        void AboutBox();
    }

    /// <summary>
    /// The outgoing interface the control calls. A sink has to implement it and be connected to the
    /// control's connection point before PanelEvent calls arrive.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImport]
    [global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [global::System.Runtime.InteropServices.Guid("6AF7ED66-AE50-4617-9171-5B2FFDC92078")]
    [global::System.Runtime.InteropServices.InterfaceType(global::System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DFAPanelBrowserEvents
    {
        /// <summary>
        /// DispId 1 is the number the control invokes. The name arrives as a BSTR and both
        /// arguments arrive as VARIANTs, so p1 and p2 can hold any type the control sends.
        /// </summary>
        [global::System.Runtime.InteropServices.DispId(1)]
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall | global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        void PanelEvent([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string EventName, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object p1, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object p2);
    }

    /// <summary>
    /// The handler signature matches PanelEvent exactly, so the sink can forward its three
    /// arguments unchanged. ComVisible(false) keeps the delegate out of what COM sees.
    /// </summary>
    [global::System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DFAPanelBrowserEvents_PanelEventEventHandler([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string EventName, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object p1, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object p2);
}
