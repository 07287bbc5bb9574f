// Stand-in for the connection points through which an ActiveX control calls its event sinks.
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices.ComTypes;

namespace ActiveX
{
    public class ConnectionPoint : IConnectionPoint
    {
        private readonly IConnectionPointContainer container;
        private readonly Guid eventInterface;
        private readonly Dictionary<int, object> sinks = new Dictionary<int, object>();
        private int lastCookie;

        public ConnectionPoint(IConnectionPointContainer container, Type eventInterface)
        {
            this.container = container;
            this.eventInterface = eventInterface.GUID;
        }

        /// <summary>The sinks advised now, as the event interface T.</summary>
        public List<T> Sinks<T>()
        {
            lock (sinks)
                return new List<object>(sinks.Values).ConvertAll(s => (T)s);
        }

        /// <summary>
        /// Any sink is accepted here, while a COM connection point refuses one lacking the event
        /// interface; this stub fails only later, when Sinks casts it.
        /// </summary>
        public void Advise(object pUnkSink, out int pdwCookie)
        {
            lock (sinks)
            {
                pdwCookie = ++lastCookie;
                sinks.Add(pdwCookie, pUnkSink);
            }
        }

        public void Unadvise(int dwCookie)
        {
            lock (sinks)
                sinks.Remove(dwCookie);
        }

        public void GetConnectionInterface(out Guid pIID)
        {
            pIID = eventInterface;
        }

        public void GetConnectionPointContainer(out IConnectionPointContainer ppCPC)
        {
            ppCPC = container;
        }

        public void EnumConnections(out IEnumConnections ppEnum)
        {
            throw new NotImplementedException();
        }

        /// <summary>This point when riid is its event interface, else null.</summary>
        public IConnectionPoint For(Guid riid)
        {
            return riid == eventInterface ? this : null;
        }
    }
}
