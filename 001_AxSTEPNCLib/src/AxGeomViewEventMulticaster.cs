/*
 * Forwards events from the geometry view COM component to the AxGeomView control that wraps it.
 * The component calls the _IGeomViewEvents methods on this object, and each method packs its
 * arguments into the matching event-args object and hands it to the corresponding Raise method on
 * the parent. The parent is both the target and the reported sender, so handlers see the control
 * rather than this forwarder. No state is kept beyond the parent reference.
 */
namespace AxSTEPNCLib
{
    using System;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;

    /// <summary>
    /// With ClassInterfaceType.None, COM sees only the implemented event interface and no generated
    /// class interface.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public class AxGeomViewEventMulticaster : STEPNCLib._IGeomViewEvents
    {
        /// <summary>
        /// Set once by the constructor, and every callback dereferences it, so it has to be
        /// supplied before the component fires events.
        /// </summary>
        private AxGeomView parent;

        public AxGeomViewEventMulticaster(AxGeomView parent)
        {
            this.parent = parent;
        }

        public virtual void PickShape(int eid, double x, double y, double z)
        {
            AxSTEPNCLib._IGeomViewEvents_PickShapeEvent e = new AxSTEPNCLib._IGeomViewEvents_PickShapeEvent(eid, x, y, z);
            parent.RaiseOnPickShape(parent, e);
        }

        public virtual void PickFace(int eid, double x, double y, double z)
        {
            AxSTEPNCLib._IGeomViewEvents_PickFaceEvent e = new AxSTEPNCLib._IGeomViewEvents_PickFaceEvent(eid, x, y, z);
            parent.RaiseOnPickFace(parent, e);
        }

        public virtual void PickEdge(int eid, double x, double y, double z)
        {
            AxSTEPNCLib._IGeomViewEvents_PickEdgeEvent e = new AxSTEPNCLib._IGeomViewEvents_PickEdgeEvent(eid, x, y, z);
            parent.RaiseOnPickEdge(parent, e);
        }

        public virtual void ToolMoved()
        {
            // The tool-moved callback carries no data, so a plain EventArgs is passed.
            EventArgs e = new EventArgs();
            parent.RaiseOnToolMoved(parent, e);
        }

        public virtual void RButtonDown(int x, int y, int keys)
        {
            AxSTEPNCLib._IGeomViewEvents_RButtonDownEvent e = new AxSTEPNCLib._IGeomViewEvents_RButtonDownEvent(x, y, keys);
            parent.RaiseOnRButtonDown(parent, e);
        }

        public virtual void RButtonUp(int x, int y, int keys)
        {
            AxSTEPNCLib._IGeomViewEvents_RButtonUpEvent e = new AxSTEPNCLib._IGeomViewEvents_RButtonUpEvent(x, y, keys);
            parent.RaiseOnRButtonUp(parent, e);
        }

        public virtual void NotifyMessage(string msg)
        {
            AxSTEPNCLib._IGeomViewEvents_NotifyMessageEvent e = new AxSTEPNCLib._IGeomViewEvents_NotifyMessageEvent(msg);
            parent.RaiseOnNotifyMessage(parent, e);
        }

        /// <summary>
        /// The arguments go into the event object in the same order they arrive.
        /// </summary>
        public virtual void PickToolpath(int workingstep, int toolpath, double ws_param, double tp_param, double x, double y, double z)
        {
            AxSTEPNCLib._IGeomViewEvents_PickToolpathEvent e = new AxSTEPNCLib._IGeomViewEvents_PickToolpathEvent(workingstep, toolpath, ws_param, tp_param, x, y, z);
            parent.RaiseOnPickToolpath(parent, e);
        }

        public virtual void Painted(int pending_animation)
        {
            AxSTEPNCLib._IGeomViewEvents_PaintedEvent e = new AxSTEPNCLib._IGeomViewEvents_PaintedEvent(pending_animation);
            parent.RaiseOnPainted(parent, e);
        }
    }
}
