/*
 * Wraps a COM panel-browser control for .NET. The dispatch interface and its coclass forward
 * property reads, method calls and the about box to the control by dispatch id. The control's
 * single outgoing event, PanelEvent, is wired through a connection point. Subscribing makes the
 * event provider look up that connection point on first use, then create one sink helper per
 * handler and register it with Advise. The control calls the sink's PanelEvent, which passes the
 * event name and two values to the stored delegate. Unsubscribing unadvises the matching sink, the
 * last removal releases the connection point, and disposal or finalization unadvises any sinks
 * that remain.
 */
namespace PAPANELBROWSERACTIVEXLib6u {
    /// <summary>
    /// Sink object handed to the control's connection point. The control calls PanelEvent on it
    /// through the event interface, and ClassInterfaceType.None keeps that interface as its only
    /// COM-facing surface.
    /// </summary>
    [global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [global::System.Runtime.InteropServices.ClassInterface(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class _DPAPanelBrowserActiveXEvents_SinkHelper : _DPAPanelBrowserActiveXEvents {
        
        /// <summary>
        /// Handler that events are forwarded to. add_PanelEvent sets it only after Advise succeeds,
        /// so an event that arrives in between finds it null and is dropped by the check in
        /// PanelEvent.
        /// </summary>
        public _DPAPanelBrowserActiveXEvents_PanelEventEventHandler m_PanelEventDelegate;
        
        /// <summary>
        /// Cookie returned by Advise for this sink. remove_PanelEvent and the finalizer pass it to
        /// Unadvise to disconnect exactly this sink; it stays zero until Advise has returned.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        /// Entry point the control calls for each event. The name and both values are passed
        /// through unchanged, and nothing happens when no handler is attached.
        /// </summary>
        public void PanelEvent(string EventName, object p1, object p2) {
            if ((this.m_PanelEventDelegate != null)) {
                this.m_PanelEventDelegate(EventName, p1, p2);
            }
        }
        
        /// <summary>
        /// Internal, so only code in this assembly creates sinks. A sink starts with no cookie and
        /// no handler; add_PanelEvent fills in both.
        /// </summary>
        internal _DPAPanelBrowserActiveXEvents_SinkHelper() {
            this.m_dwCookie = 0;
            this.m_PanelEventDelegate = null;
        }
    }
    
    internal sealed partial class _DPAPanelBrowserActiveXEvents_EventProvider : _DPAPanelBrowserActiveXEvents_Event, global::System.IDisposable {
        
        /// <summary>
        /// Set in the constructor by casting the control object; Init asks it for the connection
        /// point. If the object does not support connection points, the cast fails at construction
        /// with an invalid cast.
        /// </summary>
        private global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// Holds one sink helper per subscribed handler, in subscription order. It is null until
        /// the first subscription and is set back to null when the last one is removed.
        /// </summary>
        private global::System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// Connection point for the event interface. Null means it has not been looked up yet or
        /// was already released, and add_PanelEvent takes that as its cue to call Init again.
        /// </summary>
        private global::System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Prepares the state that subscriptions need: the connection point and an empty sink list.
        /// It is called with the provider's lock held, and only when the connection point is null.
        /// </summary>
        private void Init() {
            global::System.Guid eventsInterfaceId = typeof(_DPAPanelBrowserActiveXEvents).GUID;
            // The connection point of the event interface is requested from the control; a null
            // from the lookup would make the Advise call in add_PanelEvent fail.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref eventsInterfaceId, out this.m_ConnectionPoint);
            this.m_aEventSinkHelpers = new global::System.Collections.ArrayList();
        }
        
        /// <summary>
        /// Subscribes one handler. Each call makes its own sink and its own Advise, even for a
        /// handler that is already subscribed. The same handler added twice is therefore called
        /// twice per event and must be removed twice.
        /// </summary>
        public void add_PanelEvent(_DPAPanelBrowserActiveXEvents_PanelEventEventHandler handler) {
            _DPAPanelBrowserActiveXEvents_SinkHelper helper;
            int cookie;
            try {
                // Locks on the provider itself, so add, remove and finalization run one at a time
                // and the list and connection point change together.
                global::System.Threading.Monitor.Enter(this);
                // This is the first subscription, or the first after the last removal, so the
                // connection point must be looked up before Advise can be called.
                if ((this.m_ConnectionPoint == null)) {
                    this.Init();
                }
                helper = new _DPAPanelBrowserActiveXEvents_SinkHelper();
                cookie = 0;
                // If Advise throws, the exception leaves this method after the lock is released,
                // and no sink is added to the list.
                this.m_ConnectionPoint.Advise(helper, out cookie);
                // The cookie and handler are stored only after Advise returns, and the sink joins
                // the list last, so the list holds only advised sinks.
                helper.m_dwCookie = cookie;
                helper.m_PanelEventDelegate = handler;
                this.m_aEventSinkHelpers.Add(helper);
            }
            finally {
                // Released in finally, so a failing Init or Advise does not leave the provider
                // locked.
                global::System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Removes one subscription: the first sink, in subscription order, whose delegate equals
        /// the handler. A handler that was never added, or a call made before any add, changes
        /// nothing.
        /// </summary>
        public void remove_PanelEvent(_DPAPanelBrowserActiveXEvents_PanelEventEventHandler handler) {
            try {
                global::System.Threading.Monitor.Enter(this);
                if ((this.m_aEventSinkHelpers != null)) {
                    // The count is read before the loop. The loop breaks right after its one
                    // removal, so the indices shifted by RemoveAt are never used.
                    int SinkHelperCount = this.m_aEventSinkHelpers.Count;
                    int i = 0;
                    for (
                    ; (i < SinkHelperCount); 
                    i = (i + 1)) {
                        _DPAPanelBrowserActiveXEvents_SinkHelper sinkHelperItem = ((_DPAPanelBrowserActiveXEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                        // Delegate equality compares target and method, so a new delegate for the
                        // same method on the same instance matches the one passed to add.
                        if (((sinkHelperItem.m_PanelEventDelegate != null) 
                                    && sinkHelperItem.m_PanelEventDelegate.Equals(handler))) {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(sinkHelperItem.m_dwCookie);
                            // SinkHelperCount is the count before removal, so a value above 1
                            // means other sinks remain and the connection point stays. For
                            // example, with three handlers, removing one leaves two and keeps the
                            // connection point. With one handler, removing it falls through to the
                            // release.
                            if ((SinkHelperCount > 1)) {
                                break;
                            }
                            // The last sink is gone, so the connection point is released and both
                            // fields are cleared. The next add_PanelEvent then runs Init and looks
                            // the connection point up again.
                            global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                            break;
                        }
                    }
                }
            }
            finally {
                global::System.Threading.Monitor.Exit(this);
            }
        }
        
        /// <summary>
        /// Stores the control object. No COM call is made until the first handler is added.
        /// </summary>
        public _DPAPanelBrowserActiveXEvents_EventProvider(object pCpc) {
            this.m_ConnectionPointContainer = ((global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(pCpc));
        }
        
        /// <summary>
        /// Runs the finalizer's cleanup now by invoking Finalize through reflection. It then
        /// suppresses finalization so the garbage collector does not run that cleanup a second
        /// time.
        /// </summary>
        public void Dispose() {
            this.GetType().GetMethod("Finalize", global::System.Reflection.BindingFlags.NonPublic | global::System.Reflection.BindingFlags.Instance).Invoke(this, null);
            global::System.GC.SuppressFinalize(this);
        }
    }
    
    /// <summary>
    /// Dispatch-only interface of the control. Every member is called through IDispatch by the
    /// dispatch id on it, so those ids, not the order of the members, must match the control.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.InterfaceTypeAttribute(global::System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable | global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [global::System.Runtime.InteropServices.Guid("F410087A-C107-4E68-B0A7-6F973B4B9772")]
    public interface _DPAPanelBrowserActiveX {
        
        [global::System.Runtime.InteropServices.DispIdAttribute(1)]
        string FileName { [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] get; [param: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] set; }
        
        [global::System.Runtime.InteropServices.DispIdAttribute(2)]
        string CurrentDirectory { [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] get; [param: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] set; }
        
        /// <summary>
        /// Passes the file name to the control as a BSTR and returns the control's bool result.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(3)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool OpenFile([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName);
        
        /// <summary>
        /// Takes a method name plus ten VARIANT arguments marked optional, and returns the
        /// control's VARIANT result.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(4)]
        [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Struct)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        object CallPanelMethod([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string Name, [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object p1, [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object p2, [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object p3, [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object p4, [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object p5, [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object p6, [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object p7, [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object p8, [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object p9, [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object p10);
        
        [global::System.Runtime.InteropServices.DispIdAttribute(5)]
        [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        string GetLastError();
        
        [global::System.Runtime.InteropServices.DispIdAttribute(-552)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void AboutBox();
    }
    
    /// <summary>
    /// Handler type for PanelEvent. Its parameters mirror the event interface's PanelEvent, so a
    /// sink can forward calls unchanged, and ComVisible(false) keeps the type out of what COM sees.
    /// </summary>
    [global::System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DPAPanelBrowserActiveXEvents_PanelEventEventHandler([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string EventName, [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object p1, [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object p2);
    
    /// <summary>
    /// Outgoing event interface that the control calls. Init looks up its connection point by this
    /// interface's GUID, and the sink helper implements it.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.InterfaceTypeAttribute(global::System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [global::System.Runtime.InteropServices.Guid("A2395366-6CFB-480C-B61D-A7F49805B73E")]
    public interface _DPAPanelBrowserActiveXEvents {
        
        [global::System.Runtime.InteropServices.DispIdAttribute(1)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void PanelEvent([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string EventName, [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object p1, [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object p2);
    }
    
    /// <summary>
    /// Shares the dispatch interface's GUID and names PAPanelBrowserClass as its coclass. C# code
    /// can therefore write new PAPanelBrowser() to create the control and get the dispatch members
    /// and the PanelEvent event on one type.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.Guid("F410087A-C107-4E68-B0A7-6F973B4B9772")]
    [global::System.Runtime.InteropServices.CoClassAttribute(typeof(PAPanelBrowserClass))]
    public interface PAPanelBrowser : _DPAPanelBrowserActiveX, _DPAPanelBrowserActiveXEvents_Event {
    }
    
    /// <summary>
    /// ComEventInterface links this .NET event to the COM event interface and the provider type.
    /// The runtime creates a provider for the control when a handler is attached and routes += and
    /// -= to it.
    /// </summary>
    [global::System.Runtime.InteropServices.ComVisible(false)]
    [global::System.Runtime.InteropServices.ComEventInterfaceAttribute(typeof(_DPAPanelBrowserActiveXEvents), typeof(_DPAPanelBrowserActiveXEvents_EventProvider))]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public interface _DPAPanelBrowserActiveXEvents_Event {
        
        event _DPAPanelBrowserActiveXEvents_PanelEventEventHandler PanelEvent;
    }
    
    internal sealed partial class _DPAPanelBrowserActiveXEvents_EventProvider {
        
        /// <summary>
        /// Explicit implementation that maps += and -= to add_PanelEvent and remove_PanelEvent,
        /// which hold the connection logic.
        /// </summary>
        event _DPAPanelBrowserActiveXEvents_PanelEventEventHandler _DPAPanelBrowserActiveXEvents_Event.PanelEvent {
            add { this.add_PanelEvent(value); }
            remove { this.remove_PanelEvent(value); }
        }
        
        /// <summary>
        /// Unadvises every sink still connected and releases the connection point.
        /// </summary>
        ~_DPAPanelBrowserActiveXEvents_EventProvider() {
            // Any exception from Unadvise or from the release is swallowed, so finalization does
            // not throw; the lock is still released in finally.
            try {
                global::System.Threading.Monitor.Enter(this);
                // A null connection point means nothing was subscribed or the last handler was
                // already removed, so there is nothing to undo.
                if ((this.m_ConnectionPoint != null)) {
                    // Unadvises every sink still in the list, by its cookie, before the connection
                    // point itself is released.
                    foreach (_DPAPanelBrowserActiveXEvents_SinkHelper sinkHelperItem in this.m_aEventSinkHelpers) {
                        this.m_ConnectionPoint.Unadvise(sinkHelperItem.m_dwCookie);
                    }
                    global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                }
            }
            catch (global::System.Exception) {
            }
            finally {
                global::System.Threading.Monitor.Exit(this);
            }
        }
    }
    
    /// <summary>
    /// Creatable, licensed control class whose extern members are implemented by the runtime, which
    /// forwards each call to the COM object. The source interface is named by a string list ending
    /// in two null characters.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate | global::System.Runtime.InteropServices.TypeLibTypeFlags.FLicensed | global::System.Runtime.InteropServices.TypeLibTypeFlags.FControl)]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.ComSourceInterfacesAttribute("PAPANELBROWSERACTIVEXLib6u._DPAPanelBrowserActiveXEvents\0\0")]
    [global::System.Runtime.InteropServices.Guid("9472DF6B-EF86-443F-A3E7-2D09352BFE61")]
    public class PAPanelBrowserClass : _DPAPanelBrowserActiveX, PAPanelBrowser, _DPAPanelBrowserActiveXEvents_Event {
        /// <summary>
        /// These dispatch ids must equal those on _DPAPanelBrowserActiveX, since the interface and
        /// the class both call the same control.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1)]
        public virtual extern string FileName { [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType = global::System.Runtime.CompilerServices.MethodCodeType.Runtime)] get; [param: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType = global::System.Runtime.CompilerServices.MethodCodeType.Runtime)] set; }
        
        [global::System.Runtime.InteropServices.DispIdAttribute(2)]
        public virtual extern string CurrentDirectory { [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType = global::System.Runtime.CompilerServices.MethodCodeType.Runtime)] get; [param: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType = global::System.Runtime.CompilerServices.MethodCodeType.Runtime)] set; }
        
        /// <summary>
        /// Event implemented by the runtime; subscribing goes through the provider declared on
        /// _DPAPanelBrowserActiveXEvents_Event.
        /// </summary>
        public virtual extern event _DPAPanelBrowserActiveXEvents_PanelEventEventHandler PanelEvent;
        
        [global::System.Runtime.InteropServices.DispIdAttribute(3)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool OpenFile([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName);
        
        /// <summary>
        /// The name goes to the control as a BSTR, each argument as a VARIANT, and the result comes
        /// back as a VARIANT.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(4)]
        [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Struct)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern object CallPanelMethod([global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string Name, [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object p1, [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object p2, [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object p3, [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object p4, [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object p5, [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object p6, [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object p7, [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object p8, [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object p9, [global::System.Runtime.InteropServices.OptionalAttribute()] [global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object p10);
        
        [global::System.Runtime.InteropServices.DispIdAttribute(5)]
        [return: global::System.Runtime.InteropServices.MarshalAsAttribute(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern string GetLastError();
        
        [global::System.Runtime.InteropServices.DispIdAttribute(-552)]
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void AboutBox();
    }
}
