/*
 * Hosts a COM ActiveX control on a Windows Forms surface and exposes its properties, methods and
 * events as ordinary .NET members. AxIPLink keeps the control's dispatch interface in one field,
 * set in AttachInterfaces. Every public member throws InvalidActiveXStateException while that
 * field is null, and otherwise forwards the call. Events flow the other way: CreateSink connects
 * an AxIPLinkEventMulticaster to the control's event interface, and the multicaster turns each COM
 * callback into an argument object. AxIPLink's internal Raise methods then pass that object to any
 * attached .NET handlers. AttachInterfaces must set ocx before CreateSink runs, because the event
 * connection is made on that field.
 */
namespace AxIPLINKLib6 {
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Windows Forms wrapper of the ActiveX control 'IPLinkCtl Class'.
    /// </summary>
    [System.ComponentModel.DefaultEvent("ValueChanged")]
    [System.ComponentModel.DesignTimeVisible(true)]
    [System.Windows.Forms.AxHost.ClsidAttribute("{e358936b-ce65-4bf0-9cee-5b6b1d34e92f}")]
    public class AxIPLink : ActiveX.AxHost {

        /// <summary>
        /// Stays null until AttachInterfaces casts the hosted object successfully; each public
        /// property, method and AboutBox tests it first.
        /// </summary>
        private IPLINKLib6._DClientIPLink ocx;

        /// <summary>
        /// Held alongside the cookie so the sink that receives COM callbacks stays referenced by
        /// this control for as long as it is connected.
        /// </summary>
        private AxIPLinkEventMulticaster eventMulticaster;

        /// <summary>
        /// Set by CreateSink and disconnected by DetachSink; it remains null if the connection in
        /// CreateSink threw.
        /// </summary>
        private ActiveX.AxHost.ConnectionPointCookie cookie;

        /// <summary>
        /// The CLSID string given to the base names the same COM class as the ClsidAttribute on the
        /// class, so the two must change together.
        /// </summary>
        public AxIPLink() :
                base("e358936b-ce65-4bf0-9cee-5b6b1d34e92f") {
            // The about-box delegate points at AboutBox, which throws InvalidActiveXStateException
            // if it is invoked before ocx is set.
            this.SetAboutBoxDelegate(new ActiveX.AxHost.AboutBoxDelegate(AboutBox));
        }

        /// <summary>
        /// Hidden keeps the Windows Forms designer from writing this value into generated code, so
        /// it can only be assigned at run time while the COM control exists; the DispId matches the
        /// COM property's dispatch id.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1)]
        public virtual string NetworkParam {
            get {
                // Before attachment, or after a failed cast, a read fails here with the property
                // name and the PropertyGet kind rather than with a NullReferenceException.
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("NetworkParam", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.NetworkParam;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("NetworkParam", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.NetworkParam = value;
            }
        }

        /// <summary>
        /// Same guard-and-forward pattern as NetworkParam: the bool goes straight to and from the
        /// COM property, and nothing is cached on this side.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(2)]
        public virtual bool Online {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Online", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Online;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Online", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Online = value;
            }
        }

        /// <summary>
        /// Reads and writes go directly to the COM property each time, with the same null guard on
        /// both accessors.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(3)]
        public virtual bool CtlUpdate {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CtlUpdate", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.CtlUpdate;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CtlUpdate", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.CtlUpdate = value;
            }
        }

        /// <summary>
        /// Both a getter and a setter are exposed, and both reach the COM property directly.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(4)]
        public virtual string ErrMessage {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ErrMessage", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ErrMessage;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ErrMessage", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ErrMessage = value;
            }
        }

        /// <summary>
        /// Each event is null until a handler subscribes, and the matching Raise method below
        /// checks for that before invoking it.
        /// </summary>
        public event _DClientIPLinkEvents_ValueChangedEventHandler ValueChanged;

        public event _DClientIPLinkEvents_ValueBitOnEventHandler ValueBitOn;

        public event _DClientIPLinkEvents_ValueBitOffEventHandler ValueBitOff;

        public event _DClientIPLinkEvents_StateChangedEventHandler StateChanged;

        public event _DClientIPLinkEvents_ValueStateChangedEventHandler ValueStateChanged;

        /// <summary>
        /// Returns whatever bool the COM method returns; tagPath is not checked here, so a null or
        /// empty path reaches the control as given.
        /// </summary>
        public virtual bool AddTag(string tagPath, bool active) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AddTag", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.AddTag(tagPath, active);
        }

        /// <summary>
        /// tagPaths and actives are typed object and passed through untouched, results is by ref so
        /// the COM method can replace it, and count is forwarded as given without being compared to
        /// either argument.
        /// </summary>
        public virtual bool AddTags(int count, object tagPaths, object actives, ref object results) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AddTags", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.AddTags(count, tagPaths, actives, ref results);
        }

        /// <summary>
        /// Passes count and tagPaths straight to the control and returns its bool unchanged.
        /// </summary>
        public virtual bool DelTags(int count, object tagPaths) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DelTags", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.DelTags(count, tagPaths);
        }

        /// <summary>
        /// value is by ref so the result read by the control comes back through it, and dataSource
        /// is forwarded as a plain int whose meaning rests with the control.
        /// </summary>
        public virtual bool ReadVal(string tagPath, ref object value, int dataSource) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ReadVal", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.ReadVal(tagPath, ref value, dataSource);
        }

        /// <summary>
        /// Same shape as AddTags: paths and values travel as object, and per-item outcomes come
        /// back through the by-ref results argument.
        /// </summary>
        public virtual bool WriteVals(int count, object tagPaths, object values, ref object results) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("WriteVals", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.WriteVals(count, tagPaths, values, ref results);
        }

        public virtual void AboutBox() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AboutBox", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.AboutBox();
        }

        /// <summary>
        /// Makes this control the multicaster's parent and connects the multicaster to the
        /// control's event interface, which uses ocx and so needs AttachInterfaces to have run
        /// first. Any exception is swallowed, leaving cookie unassigned and the .NET events silent.
        /// </summary>
        protected override void CreateSink() {
            try {
                this.eventMulticaster = new AxIPLinkEventMulticaster(this);
                this.cookie = new ActiveX.AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(IPLINKLib6._DClientIPLinkEvents));
            }
            catch (System.Exception) {
            }
        }

        /// <summary>
        /// If CreateSink failed and cookie is still null, the exception from this call is swallowed
        /// by the empty catch, so detaching never throws.
        /// </summary>
        protected override void DetachSink() {
            try {
                this.cookie.Disconnect();
            }
            catch (System.Exception) {
            }
        }

        /// <summary>
        /// If the object from GetOcx does not implement _DClientIPLink, the cast exception is
        /// swallowed and ocx stays null, so every later member call throws
        /// InvalidActiveXStateException instead.
        /// </summary>
        protected override void AttachInterfaces() {
            try {
                this.ocx = ((IPLINKLib6._DClientIPLink)(this.GetOcx()));
            }
            catch (System.Exception) {
            }
        }

        /// <summary>
        /// The multicaster calls this with the control itself as sender, and the call does nothing
        /// when no handler is attached.
        /// </summary>
        internal void RaiseOnValueChanged(object sender, _DClientIPLinkEvents_ValueChangedEvent e) {
            if ((this.ValueChanged != null)) {
                this.ValueChanged(sender, e);
            }
        }

        /// <summary>
        /// Same null-checked dispatch as RaiseOnValueChanged, for the ValueBitOn event.
        /// </summary>
        internal void RaiseOnValueBitOn(object sender, _DClientIPLinkEvents_ValueBitOnEvent e) {
            if ((this.ValueBitOn != null)) {
                this.ValueBitOn(sender, e);
            }
        }

        /// <summary>
        /// Same null-checked dispatch, for the ValueBitOff event.
        /// </summary>
        internal void RaiseOnValueBitOff(object sender, _DClientIPLinkEvents_ValueBitOffEvent e) {
            if ((this.ValueBitOff != null)) {
                this.ValueBitOff(sender, e);
            }
        }

        /// <summary>
        /// Same null-checked dispatch; the argument carries only the bool state.
        /// </summary>
        internal void RaiseOnStateChanged(object sender, _DClientIPLinkEvents_StateChangedEvent e) {
            if ((this.StateChanged != null)) {
                this.StateChanged(sender, e);
            }
        }

        /// <summary>
        /// Same null-checked dispatch, with the tag path, value and state in one argument.
        /// </summary>
        internal void RaiseOnValueStateChanged(object sender, _DClientIPLinkEvents_ValueStateChangedEvent e) {
            if ((this.ValueStateChanged != null)) {
                this.ValueStateChanged(sender, e);
            }
        }
    }

    /// <summary>
    /// Public fields rather than properties carry the callback data, and the constructor stores
    /// both references exactly as received.
    /// </summary>
    public class _DClientIPLinkEvents_ValueChangedEvent {

        public string tagPath;

        public object value;

        public _DClientIPLinkEvents_ValueChangedEvent(string tagPath, object value) {
            this.tagPath = tagPath;
            this.value = value;
        }
    }

    /// <summary>
    /// Handlers receive the hosting control as sender together with the argument object.
    /// </summary>
    public delegate void _DClientIPLinkEvents_ValueChangedEventHandler(object sender, _DClientIPLinkEvents_ValueChangedEvent e);

    /// <summary>
    /// Holds the same two fields as the ValueChanged argument but is a separate type, so the two
    /// events cannot share a handler.
    /// </summary>
    public class _DClientIPLinkEvents_ValueBitOnEvent {

        public string tagPath;

        public object value;

        public _DClientIPLinkEvents_ValueBitOnEvent(string tagPath, object value) {
            this.tagPath = tagPath;
            this.value = value;
        }
    }

    public delegate void _DClientIPLinkEvents_ValueBitOnEventHandler(object sender, _DClientIPLinkEvents_ValueBitOnEvent e);

    /// <summary>
    /// Mirrors the ValueBitOn argument type field for field.
    /// </summary>
    public class _DClientIPLinkEvents_ValueBitOffEvent {

        public string tagPath;

        public object value;

        public _DClientIPLinkEvents_ValueBitOffEvent(string tagPath, object value) {
            this.tagPath = tagPath;
            this.value = value;
        }
    }

    public delegate void _DClientIPLinkEvents_ValueBitOffEventHandler(object sender, _DClientIPLinkEvents_ValueBitOffEvent e);

    /// <summary>
    /// The only argument type without a tag path: it holds just one bool.
    /// </summary>
    public class _DClientIPLinkEvents_StateChangedEvent {

        public bool state;

        public _DClientIPLinkEvents_StateChangedEvent(bool state) {
            this.state = state;
        }
    }

    public delegate void _DClientIPLinkEvents_StateChangedEventHandler(object sender, _DClientIPLinkEvents_StateChangedEvent e);

    /// <summary>
    /// The only argument type that combines a tag path, a value and a state flag.
    /// </summary>
    public class _DClientIPLinkEvents_ValueStateChangedEvent {

        public string tagPath;

        public object value;

        public bool state;

        public _DClientIPLinkEvents_ValueStateChangedEvent(string tagPath, object value, bool state) {
            this.tagPath = tagPath;
            this.value = value;
            this.state = state;
        }
    }

    public delegate void _DClientIPLinkEvents_ValueStateChangedEventHandler(object sender, _DClientIPLinkEvents_ValueStateChangedEvent e);

    /// <summary>
    ///Implements the Interop wrapper class for multicasting events of the ActiveX control 'IPLinkCtl Class'
    ///</summary>
    [ClassInterface(ClassInterfaceType.None)]
    public class AxIPLinkEventMulticaster : IPLINKLib6._DClientIPLinkEvents {

        /// <summary>
        /// Reference to parent instance.
        /// </summary>
        private AxIPLink parent;

        /// <summary>
        ///Constructor
        ///</summary>
        public AxIPLinkEventMulticaster(AxIPLink parent) {
            // Every callback below forwards through this reference, so it has to point at the
            // hosting control before the COM control starts raising events.
            this.parent = parent;
        }
        
        /// <summary>
        /// Forwards the ValueChanged event to the parent control.
        /// </summary>
        public virtual void ValueChanged(string tagPath, object value) {
            // Each callback builds a new argument object and passes tagPath and value through
            // unchanged, including null.
            _DClientIPLinkEvents_ValueChangedEvent e = new _DClientIPLinkEvents_ValueChangedEvent(tagPath, value);
            // The parent is passed as the sender, so subscribers see the hosting control rather
            // than this multicaster.
            parent.RaiseOnValueChanged(parent, e);
        }
        
        /// <summary>
        /// Forwards the ValueBitOn event to the parent control.
        /// </summary>
        public virtual void ValueBitOn(string tagPath, object value) {
            // As with ValueChanged, the parent's Raise method does nothing when no handler is
            // subscribed to ValueBitOn.
            _DClientIPLinkEvents_ValueBitOnEvent e = new _DClientIPLinkEvents_ValueBitOnEvent(tagPath, value);
            parent.RaiseOnValueBitOn(parent, e);
        }
        
        /// <summary>
        /// Forwards the ValueBitOff event to the parent control.
        /// </summary>
        public virtual void ValueBitOff(string tagPath, object value) {
            // ValueBitOff uses its own argument type and event, so handlers must subscribe to it
            // separately from ValueBitOn.
            _DClientIPLinkEvents_ValueBitOffEvent e = new _DClientIPLinkEvents_ValueBitOffEvent(tagPath, value);
            parent.RaiseOnValueBitOff(parent, e);
        }
        
        /// <summary>
        /// Forwards the StateChanged event to the parent control.
        /// </summary>
        public virtual void StateChanged(bool state) {
            // This event carries only the connection state and no tag path.
            _DClientIPLinkEvents_StateChangedEvent e = new _DClientIPLinkEvents_StateChangedEvent(state);
            // The bool is copied into the argument object unchanged before the parent dispatches
            // it.
            parent.RaiseOnStateChanged(parent, e);
        }
        
        /// <summary>
        /// Forwards the ValueStateChanged event to the parent control.
        /// </summary>
        public virtual void ValueStateChanged(string tagPath, object value, bool state) {
            // All three arguments are kept in the order the COM event supplies them.
            _DClientIPLinkEvents_ValueStateChangedEvent e = new _DClientIPLinkEvents_ValueStateChangedEvent(tagPath, value, state);
            // Dispatch goes through the parent, which supplies the null check on the
            // ValueStateChanged event.
            parent.RaiseOnValueStateChanged(parent, e);
        }
    }
}
