// Stand-in for System.Windows.Forms.AxHost, the ActiveX host, which Mono has not (its CreateHandle
// throws off Windows). Compiled into 001 on non-Windows builds only: inside namespace AxSTEPNCLib
// it is found before the System.Windows.Forms one, so AxGeomView runs unchanged over it. The
// "control" it hosts is the managed stand-in view of stubs/STEPNCLib: the host paints the view's
// face tiles and hands it its mouse clicks.
namespace AxSTEPNCLib
{
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;

    public class AxHost : Control, ISupportInitialize
    {
        private object ocx;

        protected AxHost(string clsid) { SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer, true); }

        private STEPNCLib.StandIn.GeomViewClass View { get { return ocx as STEPNCLib.StandIn.GeomViewClass; } }

        /// <summary>The saved state of the control; the designer sets it, nothing reads it.</summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public System.Windows.Forms.AxHost.State OcxState { get; set; }

        public void BeginInit() { }

        /// <summary>The view is created once the designer code has set the host up.</summary>
        public void EndInit() { CreateOcx(); }

        protected override void OnHandleCreated(EventArgs e)
        {
            base.OnHandleCreated(e);
            CreateOcx();
        }

        private void CreateOcx()
        {
            if (ocx != null) return;
            ocx = new STEPNCLib.GeomView();
            View.Repaint = Invalidate;
            AttachInterfaces();
            CreateSink();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && ocx != null) DetachSink();
            base.Dispose(disposing);
        }

        protected object GetOcx() { return ocx; }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            if (View == null) return;
            foreach (var t in View.Tiles(ClientSize.Width, ClientSize.Height))
            {
                var r = new Rectangle(t.X, t.Y, t.Width, t.Height);
                using (var fill = new SolidBrush(Color.FromArgb(t.Transparent ? 64 : 255, Color.FromArgb(t.Rgb))))
                    e.Graphics.FillRectangle(fill, r);
                using (var edge = new Pen(t.Selected ? Color.Red : Color.Black, t.Selected ? 3 : 1))
                    e.Graphics.DrawRectangle(edge, r);
                TextRenderer.DrawText(e.Graphics, t.Label, Font, r, ForeColor, TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter);
            }
        }

        /// <summary>A left click picks in the view; a right one raises RButtonDown (keys as the MK_ flags).</summary>
        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            if (View == null) return;
            if (e.Button == MouseButtons.Left) View.Pick(e.X, e.Y, ClientSize.Width, ClientSize.Height);
            else if (e.Button == MouseButtons.Right)
                View.RButtonDown(e.X, e.Y, 2 | ((ModifierKeys & Keys.Shift) != 0 ? 4 : 0) | ((ModifierKeys & Keys.Control) != 0 ? 8 : 0));
        }

        protected virtual void AttachInterfaces() { }

        protected virtual void CreateSink() { }

        protected virtual void DetachSink() { }

        [AttributeUsage(AttributeTargets.Class)]
        public sealed class ClsidAttribute : Attribute
        {
            public ClsidAttribute(string clsid) { Value = clsid; }
            public string Value { get; }
        }

        public enum ActiveXInvokeKind { MethodInvoke, PropertyGet, PropertySet }

        public class InvalidActiveXStateException : Exception
        {
            public InvalidActiveXStateException(string name, ActiveXInvokeKind kind)
                : base(name + ": the control is not created yet (" + kind + ")") { }
        }

        /// <summary>Connects an event sink to the stand-in view, which raises its events on it.</summary>
        public class ConnectionPointCookie
        {
            private readonly STEPNCLib.StandIn.GeomViewClass source;

            public ConnectionPointCookie(object source, object sink, Type eventInterface)
            {
                this.source = (STEPNCLib.StandIn.GeomViewClass)source;
                this.source.Sink = (STEPNCLib._IGeomViewEvents)sink;
            }

            public void Disconnect() { source.Sink = null; }
        }
    }
}
