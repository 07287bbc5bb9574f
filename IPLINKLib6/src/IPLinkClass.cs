/*
 * Declares the managed side of a COM dispatch control that subscribes tags, reads and writes
 * values by tag path, and raises value and connection-state events. Callers construct the control
 * through the IPLink interface, and the runtime forwards each extern member of IPLinkClass to the
 * COM object by its dispatch id. Events travel the other way: the control calls
 * _DClientIPLinkEvents on a sink helper, which passes the call on to the one delegate it holds.
 * The event provider creates one sink helper for each subscribed handler and advises it on the
 * control's connection point. It unadvises the helper when that handler is removed, and unadvises
 * all remaining helpers on cleanup.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace IPLINKLib6
{
    /// <summary>
    /// Outgoing dispatch interface that the control calls on each advised sink. Calls are matched
    /// by the dispatch ids 1 to 5, not by method name, so these ids must agree with the control's
    /// own definitions.
    /// </summary>
    [ComImport, Guid("C2710A5D-036C-4426-9106-2E16552FC546"), TypeLibType(TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DClientIPLinkEvents
    {
        /// <summary>
        /// Value is marshalled as a VARIANT, so handlers receive it as a boxed object of whatever
        /// type the control sends.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1)]
        void ValueChanged([MarshalAs(UnmanagedType.BStr)] string TagPath, [MarshalAs(UnmanagedType.Struct)] object Value);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(2)]
        void ValueBitOn([MarshalAs(UnmanagedType.BStr)] string TagPath, [MarshalAs(UnmanagedType.Struct)] object Value);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(3)]
        void ValueBitOff([MarshalAs(UnmanagedType.BStr)] string TagPath, [MarshalAs(UnmanagedType.Struct)] object Value);
        /// <summary>
        /// Only this event carries no tag path; it reports a single bool for the control as a
        /// whole.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(4)]
        void StateChanged(bool State);
        /// <summary>
        /// Combines the tag path and value of the value events with the bool carried by
        /// StateChanged.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(5)]
        void ValueStateChanged([MarshalAs(UnmanagedType.BStr)] string TagPath, [MarshalAs(UnmanagedType.Struct)] object Value, bool State);
    }

    /// <summary>
    /// Incoming dispatch interface. It shares its GUID with IPLink, so both names refer to the same
    /// COM interface, and IPLink only adds the event surface.
    /// </summary>
    [ComImport, Guid("24A11FAA-5834-4120-931D-B01718F62901"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    public interface _DClientIPLink
    {
        /// <summary>
        /// The four properties are reached as dispatch get/put pairs under ids 1 to 4, and string
        /// values cross as BSTRs.
        /// </summary>
        [DispId(1)]
        string NetworkParam { [return: MarshalAs(UnmanagedType.BStr)] get; [param: MarshalAs(UnmanagedType.BStr)] set; }
        [DispId(2)]
        bool Online { get; set; }
        [DispId(3)]
        bool CtlUpdate { get; set; }
        [DispId(4)]
        string ErrMessage { [return: MarshalAs(UnmanagedType.BStr)] get; [param: MarshalAs(UnmanagedType.BStr)] set; }
        /// <summary>
        /// Each single-tag operation returns a bool produced by the control; the meaning of true
        /// and false is defined by the control, not here.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(9)]
        bool DelTag([MarshalAs(UnmanagedType.BStr)] string TagPath);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(10)]
        bool WriteVal([MarshalAs(UnmanagedType.BStr)] string TagPath, [MarshalAs(UnmanagedType.Struct)] object Value);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(11)]
        bool AddTag([MarshalAs(UnmanagedType.BStr)] string TagPath, bool Active);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(12)]
        bool ActiveTag([MarshalAs(UnmanagedType.BStr)] string TagPath, bool Active);
        /// <summary>
        /// Batch forms take a Count together with VARIANT-wrapped arrays passed as object. Results
        /// is passed by ref so the control can hand a new VARIANT back through it.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(13)]
        bool AddTags(int Count, [MarshalAs(UnmanagedType.Struct)] object TagPaths, [MarshalAs(UnmanagedType.Struct)] object Actives, [MarshalAs(UnmanagedType.Struct)] ref object Results);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(14)]
        bool DelTags(int Count, [MarshalAs(UnmanagedType.Struct)] object TagPaths);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(15)]
        bool WriteVals(int Count, [MarshalAs(UnmanagedType.Struct)] object TagPaths, [MarshalAs(UnmanagedType.Struct)] object Values, [MarshalAs(UnmanagedType.Struct)] ref object Results);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(16)]
        bool ActiveTags(int Count, [MarshalAs(UnmanagedType.Struct)] object TagPaths, [MarshalAs(UnmanagedType.Struct)] object Actives, [MarshalAs(UnmanagedType.Struct)] ref object Results);
        /// <summary>
        /// The value read comes back through ref Value. DataSource is passed unchanged to the
        /// control, and its accepted values are not defined in this declaration.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(17)]
        bool ReadVal([MarshalAs(UnmanagedType.BStr)] string TagPath, [MarshalAs(UnmanagedType.Struct)] ref object Value, int DataSource);
        /// <summary>
        /// Batch read: both Values and Results are ref, so two output VARIANTs are filled by one
        /// call.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(18)]
        bool ReadVals(int Count, [MarshalAs(UnmanagedType.Struct)] object TagPaths, [MarshalAs(UnmanagedType.Struct)] ref object Values, [MarshalAs(UnmanagedType.Struct)] ref object Results, int DataSource);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(19)]
        void ClearAll();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(-552)]
        void AboutBox();
    }

    /// <summary>
    /// CoClass lets C# code write new IPLink(), which constructs IPLinkClass. Inheriting
    /// _DClientIPLinkEvents_Event adds the five events to the same interface.
    /// </summary>
    [ComImport, Guid("24A11FAA-5834-4120-931D-B01718F62901"), CoClass(typeof(IPLinkClass))]
    public interface IPLink : _DClientIPLink, _DClientIPLinkEvents_Event
    {
    }

    /// <summary>
    /// ComEventInterface tells the runtime which source interface to use and which provider class
    /// to build. On first subscription the runtime creates that provider and hands it the COM
    /// object.
    /// </summary>
    [ComVisible(false), ComEventInterface(typeof(_DClientIPLinkEvents), typeof(_DClientIPLinkEvents_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface _DClientIPLinkEvents_Event
    {
        event _DClientIPLinkEvents_ValueChangedEventHandler ValueChanged;
        event _DClientIPLinkEvents_ValueBitOnEventHandler ValueBitOn;
        event _DClientIPLinkEvents_ValueBitOffEventHandler ValueBitOff;
        event _DClientIPLinkEvents_StateChangedEventHandler StateChanged;
        event _DClientIPLinkEvents_ValueStateChangedEventHandler ValueStateChanged;
    }

    /// <summary>
    /// Creatable coclass. ClassInterfaceType.None suppresses an automatic class interface, and the
    /// ComSourceInterfaces string names the event interface by its full name in a
    /// double-null-terminated list.
    /// </summary>
    [
      ComImport, Guid("E358936B-CE65-4BF0-9CEE-5B6B1D34E92F"),
      TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl), 
      ClassInterface(ClassInterfaceType.None), 
      ComSourceInterfaces("IPLINKLib6._DClientIPLinkEvents\0\0")
    ]
    public class IPLinkClass : _DClientIPLink, IPLink, _DClientIPLinkEvents_Event
    {
        /// <summary>
        /// Extern members marked InternalCall with MethodCodeType.Runtime have no managed body; the
        /// interop runtime supplies it and forwards the call to the COM object.
        /// </summary>
        [DispId(1)]
        public virtual extern string NetworkParam { [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [param: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }
        [DispId(2)]
        public virtual extern bool Online { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }
        [DispId(3)]
        public virtual extern bool CtlUpdate { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }
        [DispId(4)]
        public virtual extern string ErrMessage { [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] get; [param: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] set; }
        /// <summary>
        /// The runtime routes these extern events' add and remove to the event provider named on
        /// _DClientIPLinkEvents_Event.
        /// </summary>
        public virtual extern event _DClientIPLinkEvents_ValueChangedEventHandler ValueChanged;
        public virtual extern event _DClientIPLinkEvents_ValueBitOnEventHandler ValueBitOn;
        public virtual extern event _DClientIPLinkEvents_ValueBitOffEventHandler ValueBitOff;
        public virtual extern event _DClientIPLinkEvents_StateChangedEventHandler StateChanged;
        public virtual extern event _DClientIPLinkEvents_ValueStateChangedEventHandler ValueStateChanged;
        /// <summary>
        /// DelTag through ClearAll repeat the _DClientIPLink signatures and dispatch ids. They must
        /// stay identical to that interface, or the class would no longer implement it.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(9)]
        public virtual extern bool DelTag([MarshalAs(UnmanagedType.BStr)] string TagPath);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(10)]
        public virtual extern bool WriteVal([MarshalAs(UnmanagedType.BStr)] string TagPath, [MarshalAs(UnmanagedType.Struct)] object Value);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(11)]
        public virtual extern bool AddTag([MarshalAs(UnmanagedType.BStr)] string TagPath, bool Active);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(12)]
        public virtual extern bool ActiveTag([MarshalAs(UnmanagedType.BStr)] string TagPath, bool Active);
        [DispId(13), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool AddTags(int Count, [MarshalAs(UnmanagedType.Struct)] object TagPaths, [MarshalAs(UnmanagedType.Struct)] object Actives, [MarshalAs(UnmanagedType.Struct)] ref object Results);
        [DispId(14), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool DelTags(int Count, [MarshalAs(UnmanagedType.Struct)] object TagPaths);
        [DispId(15), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool WriteVals(int Count, [MarshalAs(UnmanagedType.Struct)] object TagPaths, [MarshalAs(UnmanagedType.Struct)] object Values, [MarshalAs(UnmanagedType.Struct)] ref object Results);
        [DispId(16), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool ActiveTags(int Count, [MarshalAs(UnmanagedType.Struct)] object TagPaths, [MarshalAs(UnmanagedType.Struct)] object Actives, [MarshalAs(UnmanagedType.Struct)] ref object Results);
        [DispId(17), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool ReadVal([MarshalAs(UnmanagedType.BStr)] string TagPath, [MarshalAs(UnmanagedType.Struct)] ref object Value, int DataSource);
        [DispId(18), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern bool ReadVals(int Count, [MarshalAs(UnmanagedType.Struct)] object TagPaths, [MarshalAs(UnmanagedType.Struct)] ref object Values, [MarshalAs(UnmanagedType.Struct)] ref object Results, int DataSource);
        [DispId(19), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void ClearAll();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(-552)]
        public virtual extern void AboutBox();
    }

    /// <summary>
    /// Each delegate mirrors one _DClientIPLinkEvents method parameter for parameter, so a sink
    /// helper can forward its arguments unchanged.
    /// </summary>
    [ComVisible(false)]
    public delegate void _DClientIPLinkEvents_ValueChangedEventHandler([MarshalAs(UnmanagedType.BStr)] string TagPath, [MarshalAs(UnmanagedType.Struct)] object Value);
    [ComVisible(false)]
    public delegate void _DClientIPLinkEvents_ValueBitOnEventHandler([MarshalAs(UnmanagedType.BStr)] string TagPath, [MarshalAs(UnmanagedType.Struct)] object Value);
    [ComVisible(false)]
    public delegate void _DClientIPLinkEvents_ValueBitOffEventHandler([MarshalAs(UnmanagedType.BStr)] string TagPath, [MarshalAs(UnmanagedType.Struct)] object Value);
    [ComVisible(false)]
    public delegate void _DClientIPLinkEvents_StateChangedEventHandler(bool State);
    [ComVisible(false)]
    public delegate void _DClientIPLinkEvents_ValueStateChangedEventHandler([MarshalAs(UnmanagedType.BStr)] string TagPath, [MarshalAs(UnmanagedType.Struct)] object Value, bool State);

    /// <summary>
    /// Receives the control's event calls. The provider sets only one delegate field on each
    /// instance, so each helper serves exactly one handler of one event.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden), ClassInterface(ClassInterfaceType.None)]
    public sealed class _DClientIPLinkEvents_SinkHelper : _DClientIPLinkEvents
    {
        /// <summary>
        /// The fields are public so the provider's lambdas can store a handler here and later read
        /// it back for comparison.
        /// </summary>
        public _DClientIPLinkEvents_ValueChangedEventHandler m_ValueChangedDelegate;
        public _DClientIPLinkEvents_ValueBitOnEventHandler m_ValueBitOnDelegate;
        public _DClientIPLinkEvents_ValueBitOffEventHandler m_ValueBitOffDelegate;
        public _DClientIPLinkEvents_StateChangedEventHandler m_StateChangedDelegate;
        public _DClientIPLinkEvents_ValueStateChangedEventHandler m_ValueStateChangedDelegate;
        /// <summary>
        /// Cookie returned by Advise. It is the only key Unadvise accepts for detaching this
        /// helper.
        /// </summary>
        public int m_dwCookie;

        public void ValueChanged(string TagPath, object Value)
        {
            // A helper advised for one event still receives calls for all five events. The null
            // check makes the calls for events it does not serve do nothing.
            if (m_ValueChangedDelegate != null)
                m_ValueChangedDelegate(TagPath, Value);
        }

        public void ValueBitOn(string TagPath, object Value)
        {
            if (m_ValueBitOnDelegate != null)
                m_ValueBitOnDelegate(TagPath, Value);
        }

        public void ValueBitOff(string TagPath, object Value)
        {
            if (m_ValueBitOffDelegate != null)
                m_ValueBitOffDelegate(TagPath, Value);
        }

        public void StateChanged(bool State)
        {
            if (m_StateChangedDelegate != null)
                m_StateChangedDelegate(State);
        }

        public void ValueStateChanged(string TagPath, object Value, bool State)
        {
            if (m_ValueStateChangedDelegate != null)
                m_ValueStateChangedDelegate(TagPath, Value, State);
        }

        /// <summary>
        /// The internal constructor means only code in this assembly, namely the provider, creates
        /// helpers, and each helper starts with every delegate empty.
        /// </summary>
        internal _DClientIPLinkEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_ValueChangedDelegate = null;
            this.m_ValueBitOnDelegate = null;
            this.m_ValueBitOffDelegate = null;
            this.m_StateChangedDelegate = null;
            this.m_ValueStateChangedDelegate = null;
        }
    }
}

namespace IPLINKLib6
{
    /// <summary>
    /// Connects handlers of the IPLink events to the control's connection point, one sink helper
    /// per handler, in the way the panel browser's event provider does.
    /// </summary>
    internal sealed class _DClientIPLinkEvents_EventProvider : _DClientIPLinkEvents_Event, IDisposable
    {
        /// <summary>
        /// Set once from the constructor argument and used only to find the connection point.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Holds every advised helper. It is null before the first subscription and again after the
        /// last handler is removed.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Looked up lazily. A null value signals Add that Init must run before the next Advise.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        public _DClientIPLinkEvents_EventProvider(object pCpc)
        {
            // The cast queries the COM object for IConnectionPointContainer and throws
            // InvalidCastException if the object does not implement it.
            m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)pCpc;
        }

        /// <summary>
        /// Looks up the connection point by the event interface's GUID and starts an empty helper
        /// list. It runs on the first subscription and again after Remove has released everything.
        /// </summary>
        private void Init()
        {
            Guid eventsInterfaceId = typeof(_DClientIPLinkEvents).GUID;
            // FindConnectionPoint throws if the control exposes no connection point for this
            // interface, which leaves m_ConnectionPoint null.
            m_ConnectionPointContainer.FindConnectionPoint(ref eventsInterfaceId, out m_ConnectionPoint);
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        /// <summary>
        /// Each call creates and advises a separate helper, even for a handler already added.
        /// Adding the same handler twice therefore creates two helpers, and each event reaches that
        /// handler twice.
        /// </summary>
        private void Add(Action<_DClientIPLinkEvents_SinkHelper> setDelegate)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                    Init();
                _DClientIPLinkEvents_SinkHelper helper = new _DClientIPLinkEvents_SinkHelper();
                int cookie = 0;
                // Advise throws on failure before the helper is added to the list, so a failed
                // subscription leaves no entry behind.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // The delegate is stored after Advise. An event that arrives in between meets a
                // null field and is dropped.
                setDelegate(helper);
                m_aEventSinkHelpers.Add(helper);
            }
        }

        /// <summary>
        /// Detaches the first helper whose selected delegate field equals handler; delegate
        /// equality compares the target and the method. If nothing matches, or the list is null,
        /// the call does nothing.
        /// </summary>
        private void Remove(Func<_DClientIPLinkEvents_SinkHelper, Delegate> getDelegate, Delegate handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers == null)
                    return;
                for (int i = 0; i < m_aEventSinkHelpers.Count; i++)
                {
                    _DClientIPLinkEvents_SinkHelper helper = (_DClientIPLinkEvents_SinkHelper)m_aEventSinkHelpers[i];
                    Delegate current = getDelegate(helper);
                    if (current != null && current.Equals(handler))
                    {
                        // Removing the entry changes later indexes, which is why the loop breaks
                        // at once instead of continuing.
                        m_aEventSinkHelpers.RemoveAt(i);
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                        // When the last helper goes, the connection point is released and both
                        // fields are nulled. The next Add then finds the connection point again
                        // through Init.
                        if (m_aEventSinkHelpers.Count == 0)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        // Only one helper is detached per call. A handler added twice needs two
                        // removes; after one remove, one helper is still advised and still fires.
                        break;
                    }
                }
            }
        }

        /// <summary>
        /// Each event passes Add a lambda that writes its handler into the matching field, and
        /// passes Remove a lambda that reads the same field. Add and Remove themselves stay the
        /// same for all five events.
        /// </summary>
        public event _DClientIPLinkEvents_ValueChangedEventHandler ValueChanged
        {
            add { Add(h => h.m_ValueChangedDelegate = value); }
            remove { Remove(h => h.m_ValueChangedDelegate, value); }
        }

        public event _DClientIPLinkEvents_ValueBitOnEventHandler ValueBitOn
        {
            add { Add(h => h.m_ValueBitOnDelegate = value); }
            remove { Remove(h => h.m_ValueBitOnDelegate, value); }
        }

        public event _DClientIPLinkEvents_ValueBitOffEventHandler ValueBitOff
        {
            add { Add(h => h.m_ValueBitOffDelegate = value); }
            remove { Remove(h => h.m_ValueBitOffDelegate, value); }
        }

        public event _DClientIPLinkEvents_StateChangedEventHandler StateChanged
        {
            add { Add(h => h.m_StateChangedDelegate = value); }
            remove { Remove(h => h.m_StateChangedDelegate, value); }
        }

        public event _DClientIPLinkEvents_ValueStateChangedEventHandler ValueStateChanged
        {
            add { Add(h => h.m_ValueStateChangedDelegate = value); }
            remove { Remove(h => h.m_ValueStateChangedDelegate, value); }
        }

        /// <summary>
        /// Runs Cleanup when the provider is collected without Dispose having been called.
        /// </summary>
        ~_DClientIPLinkEvents_EventProvider()
        {
            Cleanup();
        }

        /// <summary>
        /// Unadvises every listed helper and releases the connection point. Any exception ends the
        /// work silently, so the remaining steps are skipped and no exception leaves the finalizer
        /// or Dispose.
        /// </summary>
        private void Cleanup()
        {
            try
            {
                if (m_ConnectionPoint != null)
                {
                    foreach (_DClientIPLinkEvents_SinkHelper helper in m_aEventSinkHelpers)
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                    Marshal.ReleaseComObject(m_ConnectionPoint);
                }
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Cleanup runs here first, and SuppressFinalize then keeps the finalizer from running it a
        /// second time.
        /// </summary>
        public void Dispose()
        {
            Cleanup();
            GC.SuppressFinalize(this);
        }
    }
}
