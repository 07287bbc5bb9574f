/*
 * Bridges a COM object's connection point to .NET subscriptions for the PanelEvent event. The
 * constructor keeps the object as a connection point container. The first add looks up the
 * connection point for the _DFAPanelBrowserEvents interface and starts a sink list. Each added
 * handler gets its own sink helper, registered with Advise, and the returned cookie is kept for
 * Unadvise. Removing the last handler releases the connection point and clears the list, so a
 * later add looks the connection point up again.
 */
namespace FAPANELBROWSERACTIVEXLib6u
{
    internal sealed partial class _DFAPanelBrowserEvents_EventProvider : FAPANELBROWSERACTIVEXLib6u._DFAPanelBrowserEvents_Event, System.IDisposable
    {
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        private System.Collections.ArrayList m_aEventSinkHelpers;
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        private void Init()
        {
            System.Guid eventsInterfaceId = typeof(_DFAPanelBrowserEvents).GUID;
            // The events interface's GUID selects which connection point the container returns.
            m_ConnectionPointContainer.FindConnectionPoint(ref eventsInterfaceId, out m_ConnectionPoint);
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        public event FAPANELBROWSERACTIVEXLib6u._DFAPanelBrowserEvents_PanelEventEventHandler PanelEvent
        {
            add
            {
                lock (this)
                {
                    // A null connection point means no handler is registered, either on first use
                    // or after the last handler was removed.
                    if (m_ConnectionPoint == null)
                    {
                        Init();
                    }
                    _DFAPanelBrowserEvents_SinkHelper sinkHelper = new _DFAPanelBrowserEvents_SinkHelper();
                    int cookie = 0;
                    m_ConnectionPoint.Advise(sinkHelper, out cookie);
                    sinkHelper.m_dwCookie = cookie;
                    sinkHelper.m_PanelEventDelegate = value;
                    m_aEventSinkHelpers.Add(sinkHelper);
                }
            }
            remove
            {
                lock (this)
                {
                    // A null list means nothing was added or every handler was already removed, so
                    // removing does nothing.
                    if (m_aEventSinkHelpers == null)
                    {
                        return;
                    }
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; index++)
                    {
                        _DFAPanelBrowserEvents_SinkHelper sinkHelper = (_DFAPanelBrowserEvents_SinkHelper)m_aEventSinkHelpers[index];
                        // Only the first matching sink is removed, so a delegate added twice needs
                        // two removals.
                        if (sinkHelper.m_PanelEventDelegate != null && sinkHelper.m_PanelEventDelegate.Equals(value))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            // count was read before RemoveAt, so a value of 1 means the list is
                            // now empty.
                            if (count <= 1)
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }

        public _DFAPanelBrowserEvents_EventProvider(System.Object container)
        {
            m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)container;
        }

        /// <summary>
        /// SuppressFinalize stops the runtime from calling the finalizer again after this direct
        /// call.
        /// </summary>
        public void Dispose() { Finalize(); System.GC.SuppressFinalize(this); }
    }
}
