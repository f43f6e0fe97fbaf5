/*
 * Receives geometry-view events through the _IGeomViewEvents interface and passes each one on to a
 * .NET delegate. Each event method checks its own delegate field and, when one is set, calls it
 * with the same arguments in the same order. When the field is null, the event is dropped and the
 * method returns normally. The delegates are public fields, so the holder of the helper wires
 * handlers by assigning them, and any of them may stay unset.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace STEPNCLib
{
	/// <summary>
	/// With ClassInterfaceType.None no class interface is generated, so COM clients reach this
	/// object only through the interfaces it implements, here _IGeomViewEvents.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	public sealed class _IGeomViewEvents_SinkHelper : _IGeomViewEvents
	{
		public _IGeomViewEvents_PickShapeEventHandler m_PickShapeDelegate;

		public _IGeomViewEvents_PickFaceEventHandler m_PickFaceDelegate;

		public _IGeomViewEvents_PickEdgeEventHandler m_PickEdgeDelegate;

		public _IGeomViewEvents_ToolMovedEventHandler m_ToolMovedDelegate;

		public _IGeomViewEvents_RButtonDownEventHandler m_RButtonDownDelegate;

		public _IGeomViewEvents_RButtonUpEventHandler m_RButtonUpDelegate;

		public _IGeomViewEvents_NotifyMessageEventHandler m_NotifyMessageDelegate;

		public _IGeomViewEvents_PickToolpathEventHandler m_PickToolpathDelegate;

		public _IGeomViewEvents_PaintedEventHandler m_PaintedDelegate;

		public int m_dwCookie;

		public void PickShape(int ShapeElemType, double X, double Y, double Z)
		{
			// Without this null check, a pick event arriving before a handler is assigned would
			// throw NullReferenceException inside the COM callback.
			if (this.m_PickShapeDelegate != null)
			{
				this.m_PickShapeDelegate(ShapeElemType, X, Y, Z);
			}
		}

		public void PickFace(int ShapeElemType, double X, double Y, double Z)
		{
			if (this.m_PickFaceDelegate != null)
			{
				this.m_PickFaceDelegate(ShapeElemType, X, Y, Z);
			}
		}

		public void PickEdge(int ShapeElemType, double X, double Y, double Z)
		{
			if (this.m_PickEdgeDelegate != null)
			{
				this.m_PickEdgeDelegate(ShapeElemType, X, Y, Z);
			}
		}

		public void ToolMoved()
		{
			if (this.m_ToolMovedDelegate != null)
			{
				this.m_ToolMovedDelegate();
			}
		}

		public void RButtonDown(int pointX, int pointY, int nothing)
		{
			if (this.m_RButtonDownDelegate != null)
			{
				this.m_RButtonDownDelegate(pointX, pointY, nothing);
			}
		}

		public void RButtonUp(int pointX, int pointY, int nothing)
		{
			if (this.m_RButtonUpDelegate != null)
			{
				this.m_RButtonUpDelegate(pointX, pointY, nothing);
			}
		}

		public void NotifyMessage(string message)
		{
			if (this.m_NotifyMessageDelegate != null)
			{
				this.m_NotifyMessageDelegate(message);
			}
		}

		/// <summary>
		/// All seven values, including the move index and both tool-direction components, are
		/// forwarded unchanged.
		/// </summary>
		public void PickToolpath(int ShapeElemType, int TPMoveIdx, double X, double Y, double Z, double ToolDirX, double ToolDirY)
		{
			if (this.m_PickToolpathDelegate != null)
			{
				this.m_PickToolpathDelegate(ShapeElemType, TPMoveIdx, X, Y, Z, ToolDirX, ToolDirY);
			}
		}

		public void Painted(int PaintedCount)
		{
			if (this.m_PaintedDelegate != null)
			{
				this.m_PaintedDelegate(PaintedCount);
			}
		}

		/// <summary>
		/// Being internal, only code in this assembly can create the helper; it starts with every
		/// delegate null and the cookie zero.
		/// </summary>
		internal _IGeomViewEvents_SinkHelper()
		{
			this.m_dwCookie = 0;
			this.m_PickShapeDelegate = null;
			this.m_PickFaceDelegate = null;
			this.m_PickEdgeDelegate = null;
			this.m_ToolMovedDelegate = null;
			this.m_RButtonDownDelegate = null;
			this.m_RButtonUpDelegate = null;
			this.m_NotifyMessageDelegate = null;
			this.m_PickToolpathDelegate = null;
			this.m_PaintedDelegate = null;
		}
	}
}
