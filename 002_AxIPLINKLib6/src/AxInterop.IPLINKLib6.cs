namespace AxIPLINKLib6 {
    using System.Runtime.InteropServices;
    
    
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
            _DClientIPLinkEvents_ValueBitOnEvent e = new _DClientIPLinkEvents_ValueBitOnEvent(tagPath, value);
            parent.RaiseOnValueBitOn(parent, e);
        }
        
        /// <summary>
        /// Forwards the ValueBitOff event to the parent control.
        /// </summary>
        public virtual void ValueBitOff(string tagPath, object value) {
            _DClientIPLinkEvents_ValueBitOffEvent e = new _DClientIPLinkEvents_ValueBitOffEvent(tagPath, value);
            parent.RaiseOnValueBitOff(parent, e);
        }
        
        /// <summary>
        /// Forwards the StateChanged event to the parent control.
        /// </summary>
        public virtual void StateChanged(bool state) {
            // This event carries only the connection state and no tag path.
            _DClientIPLinkEvents_StateChangedEvent e = new _DClientIPLinkEvents_StateChangedEvent(state);
            parent.RaiseOnStateChanged(parent, e);
        }
        
        /// <summary>
        /// Forwards the ValueStateChanged event to the parent control.
        /// </summary>
        public virtual void ValueStateChanged(string tagPath, object value, bool state) {
            // All three arguments are kept in the order the COM event supplies them.
            _DClientIPLinkEvents_ValueStateChangedEvent e = new _DClientIPLinkEvents_ValueStateChangedEvent(tagPath, value, state);
            parent.RaiseOnValueStateChanged(parent, e);
        }
    }
}
