/*
 * Defines plain data classes that each hold the arguments of one view event, plus matching handler
 * delegates that take a sender object and one of those classes. Each constructor copies its
 * arguments into public fields with no checks or conversion, so values are stored exactly as
 * given, including a null msg. The fields stay writable after construction, so one handler can
 * change them and later handlers will see the change. None of the classes derive from EventArgs,
 * so each delegate names its exact class instead.
 */
using System.Windows.Forms; 

namespace AxSTEPNCLib 
{ 
	/// <summary>
	/// Has the same layout as the face and edge pick classes below: one int eid and three double
	/// coordinates. Keeping them as separate types means each delegate accepts only its own event.
	/// </summary>
	public class _IGeomViewEvents_PickShapeEvent 
	{ 
		public int eid; 

		public double x; 

		public double y; 

		public double z;

		public _IGeomViewEvents_PickShapeEvent(int eid, double x, double y, double z)
		{
			this.eid = eid;
			this.x = x;
			this.y = y;
			this.z = z;
		}
	}
	public class _IGeomViewEvents_PickFaceEvent 
	{ 
		public int eid; 

		public double x; 

		public double y; 

		public double z;

		public _IGeomViewEvents_PickFaceEvent(int eid, double x, double y, double z)
		{
			this.eid = eid;
			this.x = x;
			this.y = y;
			this.z = z;
		}
	}
	public class _IGeomViewEvents_PickEdgeEvent 
	{ 
		public int eid; 

		public double x; 

		public double y; 

		public double z;

		public _IGeomViewEvents_PickEdgeEvent(int eid, double x, double y, double z)
		{
			this.eid = eid;
			this.x = x;
			this.y = y;
			this.z = z;
		}
	}
	/// <summary>
	/// Unlike the pick events, x and y are ints here, and keys is stored as a raw int with no
	/// decoding.
	/// </summary>
	public class _IGeomViewEvents_RButtonDownEvent 
	{ 
		public int x; 

		public int y; 

		public int keys;

		public _IGeomViewEvents_RButtonDownEvent(int x, int y, int keys)
		{
			this.x = x;
			this.y = y;
			this.keys = keys;
		}
	}
	public class _IGeomViewEvents_RButtonUpEvent 
	{ 
		public int x; 

		public int y; 

		public int keys;

		public _IGeomViewEvents_RButtonUpEvent(int x, int y, int keys)
		{
			this.x = x;
			this.y = y;
			this.keys = keys;
		}
	}
	public class _IGeomViewEvents_NotifyMessageEvent 
	{ 
		public string msg; 
		public _IGeomViewEvents_NotifyMessageEvent(string msg)
		{
			this.msg = msg;
		}
	}
	public class _IGeomViewEvents_PickToolpathEvent 
	{ 
		public int workingstep; 

		public int toolpath; 

		public double ws_param; 

		public double tp_param; 

		public double x; 

		public double y; 

		public double z; 

		/// <summary>
		/// Stores two int values and two double parameters alongside the double x, y and z. The
		/// constructor's argument order matches the field order.
		/// </summary>
		public _IGeomViewEvents_PickToolpathEvent(int workingstep, int toolpath, double ws_param, double tp_param, double x, double y, double z)
		{
			this.workingstep = workingstep;
			this.toolpath = toolpath;
			this.ws_param = ws_param;
			this.tp_param = tp_param;
			this.x = x;
			this.y = y;
			this.z = z;
		}
	}
	public class _IGeomViewEvents_PaintedEvent 
	{ 
		public int pending_animation;
		public _IGeomViewEvents_PaintedEvent(int pending_animation)
		{
			this.pending_animation = pending_animation;
		}
	}

	public delegate void _IGeomViewEvents_NotifyMessageEventHandler(object sender, _IGeomViewEvents_NotifyMessageEvent e);

	public delegate void _IGeomViewEvents_PaintedEventHandler(object sender, _IGeomViewEvents_PaintedEvent e);

	public delegate void _IGeomViewEvents_PickEdgeEventHandler(object sender, _IGeomViewEvents_PickEdgeEvent e);

	public delegate void _IGeomViewEvents_PickFaceEventHandler(object sender, _IGeomViewEvents_PickFaceEvent e);

	public delegate void _IGeomViewEvents_PickShapeEventHandler(object sender, _IGeomViewEvents_PickShapeEvent e);

	public delegate void _IGeomViewEvents_PickToolpathEventHandler(object sender, _IGeomViewEvents_PickToolpathEvent e);

	public delegate void _IGeomViewEvents_RButtonDownEventHandler(object sender, _IGeomViewEvents_RButtonDownEvent e);

	public delegate void _IGeomViewEvents_RButtonUpEventHandler(object sender, _IGeomViewEvents_RButtonUpEvent e);
}
