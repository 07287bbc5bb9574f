/*
 * Receives PanelEvent callbacks through _DFAPanelBrowserEvents and forwards each to the
 * AxFAPanelBrowser given at construction, packing the name and two arguments into one event
 * object.
 */
namespace AxFAPANELBROWSERACTIVEXLib6u
{
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class AxFAPanelBrowserEventMulticaster : FAPANELBROWSERACTIVEXLib6u._DFAPanelBrowserEvents
    {
        
        private AxFAPanelBrowser parent;
        
        public AxFAPanelBrowserEventMulticaster(AxFAPanelBrowser parent)
        {
            this.parent = parent;
        }
        
        public virtual void PanelEvent(string eventName, object p1, object p2)
        {
            _DFAPanelBrowserEvents_PanelEventEvent e = new _DFAPanelBrowserEvents_PanelEventEvent(eventName, p1, p2);
            // The parent control is passed as sender, so handlers see the control rather than this
            // multicaster.
            this.parent.RaiseOnPanelEvent(parent, e);
        }
    }
}
