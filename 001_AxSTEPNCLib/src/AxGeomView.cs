/*
 * Hosts an ActiveX viewer in Windows Forms. AxHost creates the COM object from the class id,
 * AttachInterfaces casts it to IGeomView into the ocx field, and CreateSink connects an event
 * multicaster whose callbacks reach the internal Raise methods, which then invoke the public
 * events. Every property and public method first checks ocx and then calls the IGeomView member of
 * the same name with its arguments, keeping no state of its own between calls. Shared state is
 * limited to ocx, the multicaster, the connection cookie and the nine delegate fields behind the
 * events. Calls succeed only after AttachInterfaces has set ocx, and DetachSink releases the event
 * connection during teardown.
 */
namespace AxSTEPNCLib
{
    using STEPNCLib;
    using System;
    using System.ComponentModel;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;

    /// <summary>
    /// Designer-visible host for the ActiveX viewer with the class id given here. PickShape is the
    /// event the designer wires up on double-click. Every member below goes through the ocx field,
    /// so nothing works until the control is created and its interfaces are attached.
    /// </summary>
    [DefaultEvent("PickShape"), DesignTimeVisible(true), AxHost.Clsid("{ce72548f-6c10-4e47-a675-73280f1af9ac}")]
    public class AxGeomView : AxHost
    {
        /// <summary>
        /// Null until AttachInterfaces succeeds, and the only path to the control.
        /// </summary>
        private IGeomView ocx;
        /// <summary>
        /// Forwards control events to the Raise methods below. It is created only in CreateSink.
        /// </summary>
        private AxGeomViewEventMulticaster eventMulticaster;
        /// <summary>
        /// Holds the event connection so DetachSink can undo it. It stays null if connecting
        /// failed.
        /// </summary>
        private ConnectionPointCookie cookie;
        /// <summary>
        /// Each of these nine private delegates backs one public event below. Null means there is
        /// no subscriber, and within this file only the matching Raise method invokes the field.
        /// </summary>
        private _IGeomViewEvents_PickShapeEventHandler OnPickShapeEvent;
        private _IGeomViewEvents_PickFaceEventHandler OnPickFaceEvent;
        private _IGeomViewEvents_PickEdgeEventHandler OnPickEdgeEvent;
        /// <summary>
        /// Unlike the other eight, this field uses the standard EventHandler type, so subscribers
        /// take (object, EventArgs) and receive no control-specific data.
        /// </summary>
        private EventHandler OnToolMovedEvent;
        private _IGeomViewEvents_RButtonDownEventHandler OnRButtonDownEvent;
        private _IGeomViewEvents_RButtonUpEventHandler OnRButtonUpEvent;
        private _IGeomViewEvents_NotifyMessageEventHandler OnNotifyMessageEvent;
        private _IGeomViewEvents_PickToolpathEventHandler OnPickToolpathEvent;
        private _IGeomViewEvents_PaintedEventHandler OnPaintedEvent;

        public event _IGeomViewEvents_PickShapeEventHandler PickShape
        {
            // Synchronized locks on this instance, so concurrent adds and removes on any of these
            // events are serialized against each other. The handlers still run on whichever thread
            // raises them.
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                // Combining builds a new invocation list. Adding the same handler twice makes it
                // run twice per raise, and handlers run in the order they were added.
                this.OnPickShapeEvent += value;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                // Removal drops the last matching entry from the list. Removing a handler that was
                // never added leaves the field unchanged, and removing the only one sets it back
                // to null, which RaiseOnPickShape treats as having no subscribers.
                this.OnPickShapeEvent -= value;
            }
        }

        // Ereignisse
        public event _IGeomViewEvents_PickFaceEventHandler PickFace
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                // The accessor does not check value. Adding null leaves the list as it was, and
                // within this file only RaiseOnPickFace ever invokes what is stored here.
                this.OnPickFaceEvent += value;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.OnPickFaceEvent -= value;
            }
        }

        /// <summary>
        /// Handler for PickEdge event
        /// </summary>
        public event _IGeomViewEvents_PickEdgeEventHandler PickEdge
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                // Handlers receive the sender argument that RaiseOnPickEdge was given, passed
                // through as is.
                this.OnPickEdgeEvent += value;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.OnPickEdgeEvent -= value;
            }
        }

        /// <summary>
        /// Handler for ToolMoved event
        /// </summary>
        public event EventHandler ToolMoved
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                // Attaching here is not enough on its own for the event to fire. It also needs the
                // connection that CreateSink sets up, and that connection is silently absent if
                // CreateSink failed.
                this.OnToolMovedEvent += value;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.OnToolMovedEvent -= value;
            }
        }

        /// <summary>
        /// Handler for RButtonDown event
        /// </summary>
        public event _IGeomViewEvents_RButtonDownEventHandler RButtonDown
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                // The Raise method reads this field without taking the instance lock, so a handler
                // added while a raise is under way may miss that raise.
                this.OnRButtonDownEvent += value;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                // Unsubscribing needs an equal delegate, meaning the same target and method. A
                // separately written lambda with the same body does not match, so the original
                // handler stays attached.
                this.OnRButtonDownEvent -= value;
            }
        }

        /// <summary>
        /// Handler for RButtonUp event
        /// </summary>
        public event _IGeomViewEvents_RButtonUpEventHandler RButtonUp
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this.OnRButtonUpEvent += value;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.OnRButtonUpEvent -= value;
            }
        }

        /// <summary>
        /// Handler for NotifyMessage event
        /// </summary>
        public event _IGeomViewEvents_NotifyMessageEventHandler NotifyMessage
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                // Subscribers here are the only receivers of what RaiseOnNotifyMessage forwards.
                // Nothing in this class logs, queues or replays those messages for handlers
                // attached later.
                this.OnNotifyMessageEvent += value;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.OnNotifyMessageEvent -= value;
            }
        }

        /// <summary>
        /// Handler for PickToolpath event
        /// </summary>
        public event _IGeomViewEvents_PickToolpathEventHandler PickToolpath
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                // The accessor only stores the delegate. The event object handlers receive is the
                // one passed to RaiseOnPickToolpath.
                this.OnPickToolpathEvent += value;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.OnPickToolpathEvent -= value;
            }
        }

        /// <summary>
        /// Handler for Painted event
        /// </summary>
        public event _IGeomViewEvents_PaintedEventHandler Painted
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this.OnPaintedEvent += value;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.OnPaintedEvent -= value;
            }
        }

        /// <summary>
        /// This string must match the Clsid attribute on the class, because AxHost creates the
        /// control from it.
        /// </summary>
        public AxGeomView()
            : base("ce72548f-6c10-4e47-a675-73280f1af9ac")
        {
        }

        /// <summary>
        /// DispId ties the property to its COM dispatch member. Hidden keeps the designer from
        /// serializing it, since reading it before the control exists would throw.
        /// </summary>
        [DispId(2)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual double zoom
        {
            // The getter and setter each throw InvalidActiveXStateException with their own kind.
            // The error then tells whether a read or a write was attempted before the control was
            // ready.
            get
            {
                // The guard repeats in every member. Calls made before the handle is created, or
                // after attaching failed, throw instead of dereferencing null.
                if (this.ocx == null)
                {
                    // Throwing here, rather than returning a default, keeps a zero from being
                    // taken for a real zoom read from the control.
                    throw new AxHost.InvalidActiveXStateException("zoom", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Each read asks the control again because no value is cached here. Two successive
                // reads can therefore differ if the control changes zoom in between.
                return this.ocx.zoom;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("zoom", AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The value reaches the control as given. No range or sign check happens here, so
                // zero or negative values are forwarded unchanged.
                this.ocx.zoom = value;
            }
        }

        /// <summary>
        /// mouse_mode follows the same guard-and-forward shape as zoom. The int is not checked
        /// against any set of allowed values in this wrapper.
        /// </summary>
        [DispId(3)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int mouse_mode
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("mouse_mode", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.mouse_mode;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("mouse_mode", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.mouse_mode = value;
            }
        }

        /// <summary>
        /// perspective is an int rather than a bool, so any int written here reaches the control
        /// unchanged.
        /// </summary>
        [DispId(0x2a)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int perspective
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("perspective", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.perspective;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("perspective", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.perspective = value;
            }
        }

        /// <summary>
        /// yn is forwarded as an int with no mapping. GetInterferenceChecking asks the control
        /// again rather than returning a value stored here.
        /// </summary>
        public virtual void SetInterferenceChecking(int yn)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("SetInterferenceChecking", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetInterferenceChecking(yn);
        }

        public virtual int GetInterferenceChecking()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("GetInterferenceChecking", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int retVal = this.ocx.GetInterferenceChecking();
            return retVal;
        }

        /// <summary>
        /// eid and display go to the control as given. DisplayAllAnnotations takes only the display
        /// value and no eid.
        /// </summary>
        public virtual void DisplayAnnotations(int eid, int display)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("DisplayAnnotations", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.DisplayAnnotations(eid, display);
        }

        /// <summary>
        /// Reads the control on each call. Nothing here records which tp was last passed to
        /// SetToolpathT.
        /// </summary>
        public virtual int GetCurrentToolpath()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("GetCurrentToolpath", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int retVal = this.ocx.GetCurrentToolpath();
            return retVal;
        }

        /// <summary>
        /// This is a separate control call from GetCurrentToolpath, so the two results can come
        /// from different moments if the control changes in between. GetCurrentPos gathers its
        /// values in a single call instead.
        /// </summary>
        public virtual double GetCurrentToolpathParam()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("GetCurrentToolpathParam", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            double retVal = (double)this.ocx.GetCurrentToolpathParam();
            return retVal;
        }

        /// <summary>
        /// Fills all four outputs straight from the control, including size alongside the offset.
        /// </summary>
        public virtual void GetWorkpieceOffset(out double x, out double y, out double z, out double size)
        {
            // When this guard throws, none of x, y, z or size has been written, so the caller's
            // variables keep their previous values.
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("GetWorkpieceOffset", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.GetWorkpieceOffset(out x, out y, out z, out size);
        }

        /// <summary>
        /// Takes only the offset. The size reported by GetWorkpieceOffset cannot be set here.
        /// </summary>
        public virtual void SetWorkpieceOffset(double x, double y, double z)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("SetWorkpieceOffset", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // A later GetWorkpieceOffset reports whatever the control then holds. This wrapper
            // does not compare that result with the values passed here.
            this.ocx.SetWorkpieceOffset(x, y, z);
        }

        /// <summary>
        /// Takes no eid, unlike DisplayAnnotations. The display value is forwarded unchanged.
        /// </summary>
        public virtual void DisplayAllAnnotations(int display)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("DisplayAllAnnotations", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.DisplayAllAnnotations(display);
        }

        /// <summary>
        /// The eid is forwarded without any check here. GetActiveTechnology asks the control for
        /// its current value instead of echoing this argument.
        /// </summary>
        public virtual void SetActiveTechnology(int eid)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("SetActiveTechnology", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetActiveTechnology(eid);
        }

        public virtual int GetActiveTechnology()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("GetActiveTechnology", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int retVal = this.ocx.GetActiveTechnology();
            return retVal;
        }

        /// <summary>
        /// The result is an int from the control, not a bool, so callers compare it themselves.
        /// </summary>
        public virtual int HasActiveAnimation()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("HasActiveAnimation", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int retVal = this.ocx.HasActiveAnimation();
            return retVal;
        }

        public virtual void ClearCrashed()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("ClearCrashed", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ClearCrashed();
        }

        /// <summary>
        /// tp and t are passed through unchanged. Any range check on the parameter is left to the
        /// control.
        /// </summary>
        public virtual void SetToolpathT(int tp, double t)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("SetToolpathT", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetToolpathT(tp, t);
        }

        /// <summary>
        /// The count bounds the idx taken by GetAxisName, GetAxisValue, SetAxisValue, getAxisMin,
        /// GetAxisMax and isAxisLinear. This wrapper checks none of those indexes.
        /// </summary>
        public virtual int getAxisCount()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("getAxisCount", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int retVal = this.ocx.getAxisCount();
            return retVal;
        }

        public virtual string GetAxisName(int idx)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("GetAxisName", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string retVal = this.ocx.GetAxisName(idx);
            return retVal;
        }

        /// <summary>
        /// Each call reads one axis. Reading several axes takes one control call per index, and
        /// those reads are not taken at the same moment.
        /// </summary>
        public virtual double GetAxisValue(int idx)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("GetAxisValue", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            double retVal = (double)this.ocx.GetAxisValue(idx);
            return retVal;
        }

        /// <summary>
        /// val goes through without being clamped to getAxisMin or GetAxisMax.
        /// </summary>
        public virtual void SetAxisValue(int idx, double val)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("SetAxisValue", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetAxisValue(idx, val);
        }

        /// <summary>
        /// The name is lowercase, unlike GetAxisMax, but both forward idx unchanged and return the
        /// control's value.
        /// </summary>
        public virtual double getAxisMin(int idx)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("getAxisMin", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            double retVal = (double)this.ocx.getAxisMin(idx);
            return retVal;
        }

        public virtual double GetAxisMax(int idx)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("GetAxisMax", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            double retVal = (double)this.ocx.GetAxisMax(idx);
            return retVal;
        }

        /// <summary>
        /// Returns an int flag from the control, not a bool.
        /// </summary>
        public virtual int isAxisLinear(int idx)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("isAxisLinear", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int retVal = this.ocx.isAxisLinear(idx);
            return retVal;
        }

        /// <summary>
        /// Takes no index, unlike the other axis members, and returns the control's value as a
        /// double.
        /// </summary>
        public virtual double getAxisLinearDisplacement()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("getAxisLinearDisplacement", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            double retVal = (double)this.ocx.getAxisLinearDisplacement();
            return retVal;
        }

        public virtual void GetCurrentPosSetup(out double x, out double y, out double z, out double i, out double j, out double k)
        {
            // The control's member takes these six values by ref, while this wrapper exposes them
            // as out. Callers therefore need not initialize their variables before calling.
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("GetCurrentPosSetup", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Definite assignment requires these to be set before they are passed by ref, and
            // before they count as written out parameters. If the control leaves a value
            // untouched, the caller gets 0 for it.
            x = y = z = i = j = k = 0;
            // The control may read these six values as input as well as write them, and the values
            // it reads are always zeros.
            this.ocx.GetCurrentPosSetup(ref x, ref y, ref z, ref i, ref j, ref k);
        }

        public virtual void InvalidateToolpaths()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("InvalidateToolpaths", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.InvalidateToolpaths();
        }

        /// <summary>
        /// mode is forwarded unchecked. GetToolMode reads the control each time rather than
        /// returning this argument.
        /// </summary>
        public virtual void SetToolMode(int mode)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("SetToolMode", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetToolMode(mode);
        }

        public virtual int GetToolMode()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("GetToolMode", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int retVal = this.ocx.GetToolMode();
            return retVal;
        }

        /// <summary>
        /// width and height are passed through unchecked. The returned uint comes straight from the
        /// control.
        /// </summary>
        public virtual uint GetCurrentCrossSection(int width, int height)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("GetCurrentCrossSection", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            uint retVal = this.ocx.GetCurrentCrossSection(width, height);
            return retVal;
        }

        /// <summary>
        /// Every output is filled by the control, including the name string.
        /// </summary>
        public virtual void GetCurrentCrossSectionCalcParams(out string name, out double admax, out double rdmax, out double xmaxofs, out double ymaxofs, out double csa, out double xcgofs, out double ycgofs)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("GetCurrentCrossSectionCalcParams", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.GetCurrentCrossSectionCalcParams(out name, out admax, out rdmax, out xmaxofs, out ymaxofs, out csa, out xcgofs, out ycgofs);
        }

        /// <summary>
        /// Same shape as GetCurrentCrossSectionCalcParams, a string plus seven doubles, but with a
        /// different set and order of doubles. Callers must bind the outputs by position in this
        /// signature, not by assuming the two methods line up.
        /// </summary>
        public virtual void GetCurrentCrossSectionCalcOldParams(out string name, out double acmax, out double rcmax, out double xmaxofs, out double ymaxofs, out double rdmax, out double rdavg, out double xrdavg)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("GetCurrentCrossSectionCalcOldParams", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.GetCurrentCrossSectionCalcOldParams(out name, out acmax, out rcmax, out xmaxofs, out ymaxofs, out rdmax, out rdavg, out xrdavg);
        }

        /// <summary>
        /// The five values go to the control in this order. rgb is an int handed over unchanged,
        /// and this wrapper neither builds nor checks it.
        /// </summary>
        public virtual void DisplayInstanceAsPoint(int eid, double x, double y, double z, int rgb)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("DisplayInstanceAsPoint", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.DisplayInstanceAsPoint(eid, x, y, z, rgb);
        }

        public virtual void DisplayTransparent(int eid, int display)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("DisplayTransparent", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.DisplayTransparent(eid, display);
        }

        /// <summary>
        /// All ten outputs come from one control call. Passing them into SetView in the same order
        /// hands the control the same values it reported.
        /// </summary>
        public virtual void GetView(out double ctr_x, out double ctr_y, out double ctr_z, out double xax_i, out double xax_j, out double xax_k, out double yax_i, out double yax_j, out double yax_k, out double zoom)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("GetView", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.GetView(out ctr_x, out ctr_y, out ctr_z, out xax_i, out xax_j, out xax_k, out yax_i, out yax_j, out yax_k, out zoom);
        }

        /// <summary>
        /// Hands the centre, the x and y axes and the zoom in to the control.
        /// </summary>
        public virtual void SetView(ref double ctr_x, ref double ctr_y, ref double ctr_z, ref double xax_i, ref double xax_j, ref double xax_k, ref double yax_i, ref double yax_j, ref double yax_k, ref double zoom)
        {
            // The parameters are ref, so each must be an assignable variable rather than a
            // literal. Any value the control writes back is visible to the caller after the call.
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("SetView", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetView(ref ctr_x, ref ctr_y, ref ctr_z, ref xax_i, ref xax_j, ref xax_k, ref yax_i, ref yax_j, ref yax_k, ref zoom);
        }

        public virtual int GetCurrentContactState()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("GetCurrentContactState", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int retVal = this.ocx.GetCurrentContactState();
            return retVal;
        }

        /// <summary>
        /// mode is a string passed as given. Null and empty strings are not filtered here.
        /// </summary>
        public virtual void SetMachineMode(string mode)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("SetMachineMode", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetMachineMode(mode);
        }

        /// <summary>
        /// Each read asks the control. The string last passed to SetMachineMode is not stored in
        /// this wrapper.
        /// </summary>
        public virtual string GetMachineMode()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("GetMachineMode", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string retVal = this.ocx.GetMachineMode();
            return retVal;
        }

        /// <summary>
        /// The count bounds idx for GetMachineModeItem and GetMachineModeDescription. Neither index
        /// is checked here.
        /// </summary>
        public virtual int GetMachineModeCount()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("GetMachineModeCount", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int retVal = this.ocx.GetMachineModeCount();
            return retVal;
        }

        /// <summary>
        /// GetMachineModeItem and GetMachineModeDescription are separate calls, so reading both for
        /// one idx takes two calls to the control.
        /// </summary>
        public virtual string GetMachineModeItem(int idx)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("GetMachineModeItem", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string retVal = this.ocx.GetMachineModeItem(idx);
            return retVal;
        }

        public virtual string GetMachineModeDescription(int idx)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("GetMachineModeDescription", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string retVal = this.ocx.GetMachineModeDescription(idx);
            return retVal;
        }

        /// <summary>
        /// desc is forwarded unchanged. The returned string comes from the control without trimming
        /// or null handling here.
        /// </summary>
        public virtual string GetMachineDescription(string desc)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("GetMachineDescription", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string retVal = this.ocx.GetMachineDescription(desc);
            return retVal;
        }

        public virtual int GetDisplayMode()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("GetDisplayMode", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int retVal = this.ocx.GetDisplayMode();
            return retVal;
        }

        /// <summary>
        /// mode is forwarded without a check. GetDisplayMode queries the control each time rather
        /// than returning this argument.
        /// </summary>
        public virtual void SetDisplayMode(int mode)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("SetDisplayMode", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetDisplayMode(mode);
        }

        public virtual void HideAllProducts()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("HideAllProducts", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.HideAllProducts();
        }

        /// <summary>
        /// filename goes to the control as given, with no path normalization, existence check or
        /// null check here. Any problem with the file can only be reported by the control itself.
        /// </summary>
        public virtual void LoadMachineModel(string filename)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("LoadMachineModel", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.LoadMachineModel(filename);
        }

        /// <summary>
        /// Takes no arguments. Whatever it works on is held inside the control, since this wrapper
        /// keeps no selection or visibility state.
        /// </summary>
        public virtual void HideSelected()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("HideSelected", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.HideSelected();
        }

        public virtual void TransparentSelected()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("TransparentSelected", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.TransparentSelected();
        }

        public virtual void ShowAll()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("ShowAll", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ShowAll();
        }

        public virtual void DefaultTransparentAll()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("DefaultTransparentAll", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.DefaultTransparentAll();
        }

        /// <summary>
        /// eid and recursive pass through as ints. recursive is not converted to a bool here, so
        /// any int reaches the control.
        /// </summary>
        public virtual void DefaultColor(int eid, int recursive)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("DefaultColor", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.DefaultColor(eid, recursive);
        }

        public virtual void DefaultTransparent(int eid, int recursive)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("DefaultTransparent", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.DefaultTransparent(eid, recursive);
        }

        /// <summary>
        /// eid, productid, the three doubles and rgb are forwarded in order. The wrapper checks
        /// none of them.
        /// </summary>
        public virtual void DisplayProductPoint(int eid, int productid, double x, double y, double z, int rgb)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("DisplayProductPoint", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.DisplayProductPoint(eid, productid, x, y, z, rgb);
        }

        public virtual void ClearColor(int eid, int recursive)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("ClearColor", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ClearColor(eid, recursive);
        }

        public virtual void ClearDefaultColor(int eid, int recursive)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("ClearDefaultColor", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ClearDefaultColor(eid, recursive);
        }

        public virtual void TestInterference()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("TestInterference", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.TestInterference();
        }

        /// <summary>
        /// filename goes to the control untouched, as in LoadMachineModel and LoadSTGL. Nothing is
        /// called afterwards, so any follow-up such as ZoomAll or Reload is up to the caller.
        /// </summary>
        public virtual void LoadSTEPFile(string filename)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("LoadSTEPFile", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.LoadSTEPFile(filename);
        }

        public virtual void ZoomAll()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("ZoomAll", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ZoomAll();
        }

        public virtual void ColorInstance(int eid, int rgb)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("ColorInstance", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ColorInstance(eid, rgb);
        }

        public virtual void DisplayInstance(int eid, int display)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("DisplayInstance", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.DisplayInstance(eid, display);
        }

        public virtual void CenterToolPosition()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("CenterToolPosition", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.CenterToolPosition();
        }

        /// <summary>
        /// Each call forwards one eid, so showing several toolpaths takes one call per eid.
        /// HideToolpaths takes no eid at all.
        /// </summary>
        public virtual void DisplayToolpath(int eid)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("DisplayToolpath", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.DisplayToolpath(eid);
        }

        public virtual void HideToolpaths()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("HideToolpaths", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.HideToolpaths();
        }

        public virtual void SetActiveWorkingStep(int eid)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("SetActiveWorkingStep", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetActiveWorkingStep(eid);
        }

        /// <summary>
        /// The int result comes straight from the control. This wrapper does not interpret it.
        /// </summary>
        public virtual int MoveToolFwd()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("MoveToolFwd", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int retVal = this.ocx.MoveToolFwd();
            return retVal;
        }

        /// <summary>
        /// Same shape as MoveToolFwd: no arguments, with an int result passed through. A ToolMoved
        /// event, if the control raises one, arrives separately through RaiseOnToolMoved rather
        /// than as part of this return.
        /// </summary>
        public virtual int MoveToolRev()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("MoveToolRev", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int retVal = this.ocx.MoveToolRev();
            return retVal;
        }

        /// <summary>
        /// GetCurrentX, GetCurrentY and GetCurrentZ are three separate control calls. The
        /// coordinates can therefore come from different moments if the position changes between
        /// them, whereas GetCurrentPos returns them together.
        /// </summary>
        public virtual double GetCurrentX()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("GetCurrentX", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            double retVal = (double)this.ocx.GetCurrentX();
            return retVal;
        }

        public virtual double GetCurrentY()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("GetCurrentY", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            double retVal = (double)this.ocx.GetCurrentY();
            return retVal;
        }

        public virtual double GetCurrentZ()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("GetCurrentZ", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            double retVal = (double)this.ocx.GetCurrentZ();
            return retVal;
        }

        /// <summary>
        /// The five values are forwarded in order. r is a double with no sign or range check here.
        /// </summary>
        public virtual void DisplayStatusVolume(double x, double y, double z, double r, int rgb)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("DisplayStatusVolume", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.DisplayStatusVolume(x, y, z, r, rgb);
        }

        public virtual void HideStatusVolumes()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("HideStatusVolumes", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.HideStatusVolumes();
        }

        public virtual void Reload()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("Reload", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.Reload();
        }

        /// <summary>
        /// Returns the current working step, parameter, position, direction, feed, override and
        /// speed in a single control call. These values therefore come from the same call rather
        /// than from separate reads.
        /// </summary>
        public virtual void GetCurrentPos(out int ws, out double t, out double x, out double y, out double z, out double i, out double j, out double k, out double feed, out double @override, out double speed)
        {
            // The @ prefix lets the C# keyword override serve as a parameter name. Callers also
            // have to write @override when they name this argument.
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("GetCurrentPos", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.GetCurrentPos(out ws, out t, out x, out y, out z, out i, out j, out k, out feed, out @override, out speed);
        }

        /// <summary>
        /// Upper end of the range used with SetT. SetT passes its value through without comparing
        /// it with this.
        /// </summary>
        public virtual double GetMaxT()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("GetMaxT", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            double retVal = (double)this.ocx.GetMaxT();
            return retVal;
        }

        public virtual void SetT(double val)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("SetT", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetT(val);
        }

        /// <summary>
        /// Every output is filled by the control in one call.
        /// </summary>
        public virtual void GetCurrentCrossSectionParams(out string name, out double rcmax, out double axmax, out double x, out double y, out double rdmax, out double rdavg, out double rdoffset)
        {
            // Same string-plus-seven-doubles shape as the two CrossSectionCalc methods, but with
            // yet another order of values, so outputs must be matched by position in this
            // signature.
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("GetCurrentCrossSectionParams", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.GetCurrentCrossSectionParams(out name, out rcmax, out axmax, out x, out y, out rdmax, out rdavg, out rdoffset);
        }

        /// <summary>
        /// Only forwarded. ocx, the event delegates and the event connection are left as they are,
        /// so subscribers stay attached after this call.
        /// </summary>
        public virtual void Reset()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("Reset", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.Reset();
        }

        /// <summary>
        /// yn is an int passed as given. IsSimulatorRunning asks the control again instead of
        /// returning this argument.
        /// </summary>
        public virtual void RunSimulator(int yn)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("RunSimulator", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.RunSimulator(yn);
        }

        public virtual int IsSimulatorRunning()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("IsSimulatorRunning", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int retVal = this.ocx.IsSimulatorRunning();
            return retVal;
        }

        /// <summary>
        /// yn is forwarded unchanged. IsDisplayingVoxel reads the current state back from the
        /// control, not from this wrapper.
        /// </summary>
        public virtual void DisplayVoxel(int yn)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("DisplayVoxel", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.DisplayVoxel(yn);
        }

        public virtual int IsDisplayingVoxel()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("IsDisplayingVoxel", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int retVal = this.ocx.IsDisplayingVoxel();
            return retVal;
        }

        public virtual void ResetVoxel()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("ResetVoxel", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ResetVoxel();
        }

        public virtual void ClearSelection()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("ClearSelection", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ClearSelection();
        }

        /// <summary>
        /// filename is forwarded unchanged, as in LoadSTEPFile and LoadMachineModel.
        /// </summary>
        public virtual void LoadSTGL(string filename)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("LoadSTGL", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.LoadSTGL(filename);
        }

        /// <summary>
        /// The event sink is created after AttachInterfaces has set ocx. Any failure is swallowed,
        /// which leaves cookie null. Then no PickShape, ToolMoved or other event is ever raised,
        /// and no error reaches the host.
        /// </summary>
        protected override void CreateSink()
        {
            // AxHost calls this while bringing the control up, after AttachInterfaces, so ocx is
            // already either set or null by the time this runs.
            try
            {
                // The multicaster is built before the cookie. If connecting then fails, this field
                // is set while cookie stays null, and the multicaster is never connected to the
                // control.
                this.eventMulticaster = new AxGeomViewEventMulticaster(this);
                // ConnectionPointCookie looks up the control's connection point for
                // _IGeomViewEvents and registers the multicaster as its sink. Its constructor
                // throws when the source or the sink does not fit, and the catch below absorbs
                // that.
                this.cookie = new ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(_IGeomViewEvents));
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// If CreateSink failed, cookie is null and Disconnect throws a NullReferenceException. The
        /// empty catch absorbs that, so teardown goes on either way.
        /// </summary>
        protected override void DetachSink()
        {
            try
            {
                // Disconnect releases the registration made in CreateSink. cookie is not cleared
                // afterwards, so the field still refers to the disconnected cookie.
                this.cookie.Disconnect();
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Any failure here, including a failed cast to IGeomView, is swallowed and leaves ocx
        /// null. From then on every property and method throws InvalidActiveXStateException instead
        /// of reaching the control, so a bad registration surfaces only at the first call.
        /// </summary>
        protected override void AttachInterfaces()
        {
            // AxHost calls this after creating the control and before CreateSink. That order is
            // why CreateSink can pass ocx as the event source.
            try
            {
                // The cast fails if the created object does not implement IGeomView.
                this.ocx = (IGeomView)this.GetOcx();
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Called by the event multicaster when the control fires PickShape. With no subscribers
        /// the event is dropped quietly. The same holds for every Raise method below.
        /// </summary>
        internal void RaiseOnPickShape(object sender, _IGeomViewEvents_PickShapeEvent e)
        {
            // Handlers run in the order they were added. If one throws, later handlers in the list
            // do not run and the exception goes back to whoever called this method.
            if (this.OnPickShapeEvent != null)
            {
                this.OnPickShapeEvent(sender, e);
            }
        }

        internal void RaiseOnPickFace(object sender, _IGeomViewEvents_PickFaceEvent e)
        {
            if (this.OnPickFaceEvent != null)
            {
                // sender is passed through as received, so handlers should not assume it is this
                // AxGeomView instance.
                this.OnPickFaceEvent(sender, e);
            }
        }

        internal void RaiseOnPickEdge(object sender, _IGeomViewEvents_PickEdgeEvent e)
        {
            if (this.OnPickEdgeEvent != null)
            {
                this.OnPickEdgeEvent(sender, e);
            }
        }

        /// <summary>
        /// ToolMoved carries plain EventArgs and no payload. Handlers have to query position state,
        /// for example GetCurrentPos or GetCurrentX, themselves.
        /// </summary>
        internal void RaiseOnToolMoved(object sender, EventArgs e)
        {
            if (this.OnToolMovedEvent != null)
            {
                this.OnToolMovedEvent(sender, e);
            }
        }

        internal void RaiseOnRButtonDown(object sender, _IGeomViewEvents_RButtonDownEvent e)
        {
            if (this.OnRButtonDownEvent != null)
            {
                // RButtonDown and RButtonUp are raised separately. Nothing in this class pairs
                // them or tracks whether a down was followed by an up.
                this.OnRButtonDownEvent(sender, e);
            }
        }

        internal void RaiseOnRButtonUp(object sender, _IGeomViewEvents_RButtonUpEvent e)
        {
            if (this.OnRButtonUpEvent != null)
            {
                this.OnRButtonUpEvent(sender, e);
            }
        }

        /// <summary>
        /// Carries messages from the control to the host. With no subscriber they are lost.
        /// </summary>
        internal void RaiseOnNotifyMessage(object sender, _IGeomViewEvents_NotifyMessageEvent e)
        {
            if (this.OnNotifyMessageEvent != null)
            {
                this.OnNotifyMessageEvent(sender, e);
            }
        }

        internal void RaiseOnPickToolpath(object sender, _IGeomViewEvents_PickToolpathEvent e)
        {
            if (this.OnPickToolpathEvent != null)
            {
                this.OnPickToolpathEvent(sender, e);
            }
        }

        /// <summary>
        /// Raised on every paint of the control, so handlers should return quickly.
        /// </summary>
        internal void RaiseOnPainted(object sender, _IGeomViewEvents_PaintedEvent e)
        {
            if (this.OnPaintedEvent != null)
            {
                this.OnPaintedEvent(sender, e);
            }
        }
    }
}
