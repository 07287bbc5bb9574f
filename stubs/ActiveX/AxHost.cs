// Stand-in for the ActiveX hosting of System.Windows.Forms.AxHost, which on Mono hosts nothing.
// It creates the stand-in control of this assembly whose Guid equals the CLSID, attaches the
// wrapper's interfaces and event sink once the control exists, and detaches the sink on Dispose.
using System;
using System.ComponentModel;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Windows.Forms;

namespace ActiveX
{
    public class AxHost : Control, ISupportInitialize
    {
        public delegate void AboutBoxDelegate();

        private readonly object ocx;
        private AboutBoxDelegate aboutBox;

        protected AxHost(string clsid)
        {
            Guid guid = new Guid(clsid);
            // Unlike the library AxHost, which creates the registered COM class, this stub builds
            // a type of its own assembly whose Guid equals clsid, and GetOcx stays null when none
            // does.
            foreach (Type type in typeof(AxHost).Assembly.GetTypes())
                if (type.GUID == guid && !type.IsInterface)
                    ocx = Activator.CreateInstance(type);
            Control control = ocx as Control;
            if (control != null)
            {
                control.Dock = DockStyle.Fill;
                Controls.Add(control);
            }
            // These run from the base constructor here, before the derived class's constructor
            // body has run.
            AttachInterfaces();
            CreateSink();
        }

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public System.Windows.Forms.AxHost.State OcxState { get; set; }

        public object GetOcx()
        {
            return ocx;
        }

        protected virtual void AttachInterfaces()
        {
        }

        protected virtual void CreateSink()
        {
        }

        protected virtual void DetachSink()
        {
        }

        protected void SetAboutBoxDelegate(AboutBoxDelegate d)
        {
            aboutBox = d;
        }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                DetachSink();
                IDisposable disposable = ocx as IDisposable;
                if (disposable != null)
                    disposable.Dispose();
            }
            base.Dispose(disposing);
        }

        public class ConnectionPointCookie
        {
            private IConnectionPoint connectionPoint;
            private int cookie;

            public ConnectionPointCookie(object source, object sink, Type eventInterface)
            {
                Guid guid = eventInterface.GUID;
                ((IConnectionPointContainer)source).FindConnectionPoint(ref guid, out connectionPoint);
                connectionPoint.Advise(sink, out cookie);
            }

            public void Disconnect()
            {
                if (connectionPoint != null)
                    connectionPoint.Unadvise(cookie);
                connectionPoint = null;
            }
        }
    }
}
