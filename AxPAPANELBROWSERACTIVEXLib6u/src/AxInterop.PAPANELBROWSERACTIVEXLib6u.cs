/*
 * Exposes a COM panel browser control to .NET code. AxPAPanelBrowser keeps the control's dispatch
 * interface in ocx and forwards its two properties and its methods to it, throwing
 * InvalidActiveXStateException from each of them while ocx is null. AttachInterfaces fills ocx
 * from GetOcx. CreateSink uses ocx to connect an AxPAPanelBrowserEventMulticaster to the control's
 * event interface, so it relies on ocx having been set first. When the control fires PanelEvent,
 * the multicaster packs the three arguments into a _DPAPanelBrowserActiveXEvents_PanelEventEvent
 * and passes it to RaiseOnPanelEvent, which calls the PanelEvent handlers.
 */
#pragma warning disable 1591

namespace AxPAPANELBROWSERACTIVEXLib6u
{
    [System.ComponentModel.DefaultEvent("PanelEvent")]
    [System.ComponentModel.DesignTimeVisible(true)]
    [System.Windows.Forms.AxHost.ClsidAttribute("{9472df6b-ef86-443f-a3e7-2d09352bfe61}")]
    public class AxPAPanelBrowser : ActiveX.AxHost
    {
        /// <summary>
        /// Stays null until AttachInterfaces succeeds. Every property and method checks it and
        /// throws InvalidActiveXStateException, naming the member and the kind of access, instead
        /// of calling through null.
        /// </summary>
        private PAPANELBROWSERACTIVEXLib6u._DPAPanelBrowserActiveX ocx;

        /// <summary>
        /// Receives the control's events. It is created in CreateSink and kept here alongside the
        /// cookie that connects it.
        /// </summary>
        private AxPAPanelBrowserEventMulticaster eventMulticaster;

        /// <summary>
        /// Only DetachSink uses this, to disconnect. If CreateSink failed it stays null, and
        /// DetachSink's call then throws into its empty catch.
        /// </summary>
        private ActiveX.AxHost.ConnectionPointCookie cookie;

        public AxPAPanelBrowser() : 
                base("9472df6b-ef86-443f-a3e7-2d09352bfe61")
        {
            // Hands AboutBox to the base as the about-box delegate. That path therefore throws too
            // if ocx is not attached yet.
            this.SetAboutBoxDelegate(new ActiveX.AxHost.AboutBoxDelegate(AboutBox));
        }

        /// <summary>
        /// Hidden from designer serialization, so the designer never writes FileName into generated
        /// code. The value is read from and written to the control each time.
        /// </summary>
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(1)]
        public virtual string FileName
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FileName", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.FileName;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FileName", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.FileName = value;
            }
        }

        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispId(2)]
        public virtual string CurrentDirectory
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CurrentDirectory", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.CurrentDirectory;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CurrentDirectory", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.CurrentDirectory = value;
            }
        }

        /// <summary>
        /// Raised only through RaiseOnPanelEvent. Handlers hear nothing unless CreateSink managed
        /// to connect the multicaster.
        /// </summary>
        public event _DPAPanelBrowserActiveXEvents_PanelEventEventHandler PanelEvent;

        public virtual bool OpenFile(string fileName)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("OpenFile", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool returnValue = this.ocx.OpenFile(fileName);
            return returnValue;
        }

        /// <summary>
        /// Lets callers pass only a name. The ten remaining arguments are filled with
        /// Missing.Value, which COM interop passes as an omitted optional argument, and the call
        /// goes through reflection with that array.
        /// </summary>
        public virtual object CallPanelMethod(string name)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CallPanelMethod", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Eleven entries in the interface's parameter order: the name, then one placeholder
            // for each of p1 through p10.
            object[] paramsArray = new object[] {
                    name,
                    System.Reflection.Missing.Value,
                    System.Reflection.Missing.Value,
                    System.Reflection.Missing.Value,
                    System.Reflection.Missing.Value,
                    System.Reflection.Missing.Value,
                    System.Reflection.Missing.Value,
                    System.Reflection.Missing.Value,
                    System.Reflection.Missing.Value,
                    System.Reflection.Missing.Value,
                    System.Reflection.Missing.Value};
            System.Type t = typeof(PAPANELBROWSERACTIVEXLib6u._DPAPanelBrowserActiveX);
            System.Reflection.MethodInfo m = t.GetMethod("CallPanelMethod");
            // Exceptions thrown by the control come back wrapped in TargetInvocationException
            // here, unlike the overload below, which calls the interface directly.
            object returnValue = m.Invoke(this.ocx, paramsArray);
            return returnValue;
        }

        /// <summary>
        /// Passes all ten arguments straight through. A caller who wants to omit one passes
        /// Missing.Value for it.
        /// </summary>
        public virtual object CallPanelMethod(string name, object p1, object p2, object p3, object p4, object p5, object p6, object p7, object p8, object p9, object p10)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CallPanelMethod", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            object returnValue = this.ocx.CallPanelMethod(name, p1, p2, p3, p4, p5, p6, p7, p8, p9, p10);
            return returnValue;
        }

        public virtual string GetLastError()
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetLastError", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string returnValue = this.ocx.GetLastError();
            return returnValue;
        }

        public virtual void AboutBox()
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AboutBox", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.AboutBox();
        }

        /// <summary>
        /// Any failure is swallowed. PanelEvent then never fires, and cookie may stay null.
        /// </summary>
        protected override void CreateSink()
        {
            try
            {
                this.eventMulticaster = new AxPAPanelBrowserEventMulticaster(this);
                this.cookie = new ActiveX.AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(PAPANELBROWSERACTIVEXLib6u._DPAPanelBrowserActiveXEvents));
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// A null cookie, or a failed disconnect, is ignored by the empty catch.
        /// </summary>
        protected override void DetachSink()
        {
            try
            {
                this.cookie.Disconnect();
            }
            catch (System.Exception)
            {
            }
        }

        protected override void AttachInterfaces()
        {
            try
            {
                // If GetOcx fails or returns an object without this interface, the exception is
                // swallowed and ocx stays null. Every later member call then throws
                // InvalidActiveXStateException.
                this.ocx = ((PAPANELBROWSERACTIVEXLib6u._DPAPanelBrowserActiveX)(this.GetOcx()));
            }
            catch (System.Exception)
            {
            }
        }

        internal void RaiseOnPanelEvent(object sender, _DPAPanelBrowserActiveXEvents_PanelEventEvent e)
        {
            // With no subscribers, the event is dropped without error.
            if ((this.PanelEvent != null))
            {
                this.PanelEvent(sender, e);
            }
        }
    }
}

namespace AxPAPANELBROWSERACTIVEXLib6u
{
    // Summary:
    //     Event delegator to wrap the event with the correct parameters.
    public class _DPAPanelBrowserActiveXEvents_PanelEventEvent
    {
        /// <summary>
        /// The event name as the control sent it. p1 and p2 carry its other two arguments
        /// unchanged, as plain objects.
        /// </summary>
        public string eventName;

        public object p1;

        public object p2;

        public _DPAPanelBrowserActiveXEvents_PanelEventEvent (string eventName, object p1, object p2)
        {
            this.eventName = eventName;
            this.p1 = p1;
            this.p2 = p2;
        }
    }
}

namespace AxPAPANELBROWSERACTIVEXLib6u
{
    /// <summary>
    /// No class interface is generated, so COM sees only the event interface that this class
    /// implements. That is the interface the connection point calls into.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class AxPAPanelBrowserEventMulticaster : PAPANELBROWSERACTIVEXLib6u._DPAPanelBrowserActiveXEvents
    {
        private AxPAPanelBrowser parent;

        public AxPAPanelBrowserEventMulticaster (AxPAPanelBrowser parent) 
        {
            this.parent = parent;
        }

        /// <summary>
        /// Called by the control through the connection point. It wraps the three arguments and
        /// raises the host's event with parent as the sender, so handlers receive the
        /// AxPAPanelBrowser rather than this multicaster.
        /// </summary>
        public virtual void PanelEvent (string eventName, object p1, object p2)
        {
            _DPAPanelBrowserActiveXEvents_PanelEventEvent e = new _DPAPanelBrowserActiveXEvents_PanelEventEvent(eventName, p1, p2);
            this.parent.RaiseOnPanelEvent(parent, e);
        }
    }

    // Summary:
    //     Handler delegate
    public delegate void _DPAPanelBrowserActiveXEvents_PanelEventEventHandler(object sender, _DPAPanelBrowserActiveXEvents_PanelEventEvent e);
}
#pragma warning restore 1591
