/*
 * Connects .NET handlers for each geometry-view event to a COM connection point on a container
 * object. The constructor only stores the container. The first add_ call runs Init, which finds
 * the connection point by its interface GUID and creates the helper list. Each add_ call advises a
 * new _IGeomViewEvents_SinkHelper holding one delegate and keeps it with its cookie. Each remove_
 * call unadvises the first matching helper and releases the connection point once no helpers
 * remain. Every add and remove locks on the instance, and the connection point and list are always
 * set and cleared together.
 */
namespace STEPNCLib
{
    using System.Runtime.InteropServices.ComTypes;
    using System.Collections;
    using System.Reflection;
    using System.Runtime.InteropServices;

    [ClassInterface(ClassInterfaceType.None)]
    internal sealed partial class _IGeomViewEvents_EventProvider 
            : _IGeomViewEvents_Event , System.IDisposable 
    {
        /// <summary>
        /// Runs lazily from the first add_ call, or from the first add_ after the last handler was
        /// removed and everything was released. It asks the stored container for the connection
        /// point matching the GUID below and starts an empty helper list. A null container passed
        /// to the constructor makes this fail here, not at construction.
        /// </summary>
        private void Init()
        {
            IConnectionPoint tempConnectionPoint = null ;
            // The 16 bytes form the interface ID handed to FindConnectionPoint. It must equal the
            // ID the COM object exposes for its event interface, so it has to stay byte for byte
            // as written.
            System.Guid tempGuid = new System.Guid(new byte[]{0x62,0xa0,0x94,0x01,0x81,0x3f,0xc1,0x4b,0x84,0xe2,0x5c,0x98,0x68,0x15,0xb7,0x2c});
            // The connection point comes back through an out parameter already typed
            // IConnectionPoint, so the cast on the next line only restates that type.
            m_ConnectionPointContainer.FindConnectionPoint(ref tempGuid, out tempConnectionPoint);
            m_ConnectionPoint = (IConnectionPoint) tempConnectionPoint;
            // Created together with the connection point because the remove_ methods test only the
            // list for null and the add_ methods test only the connection point. Both fields must
            // agree on whether the provider is initialised.
            m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// Each subscription gets its own sink helper and its own Advise call. Adding the same
        /// handler twice therefore makes two helpers with two cookies, and it takes two remove_
        /// calls to undo them.
        /// </summary>
        public void add_PickShape( _IGeomViewEvents_PickShapeEventHandler handler)
        {
            // Locking on the instance serialises every add_ and remove_ call, so Init, the list
            // and the connection point change as one unit. Any other code that locks on this
            // object shares the same lock.
            lock(this)
            {
                // A null connection point means either no handler was ever added or the last one
                // was removed and released. Both cases rebuild the state through Init.
                if (m_ConnectionPoint == null)
                    Init();
                _IGeomViewEvents_SinkHelper tempSinkHelper = new _IGeomViewEvents_SinkHelper() ;
                int cookie = 0;
                // Advise registers the helper as an event sink with the COM object and returns a
                // cookie for this registration. That cookie is the only handle remove_ can later
                // pass to Unadvise.
                m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                    // Only this event's delegate field is set, so the helper's other delegate
                    // fields stay null. The remove_ methods for other events rely on that null to
                    // skip this helper.
                    tempSinkHelper.m_PickShapeDelegate = handler;
                    // Reached only after Advise has returned a cookie, so every helper in the list
                    // has a live registration to unadvise.
                    m_aEventSinkHelpers.Add(tempSinkHelper);
            }
        }

        /// <summary>
        /// Removes at most one subscription: the first helper, in the order added, whose PickShape
        /// delegate equals the handler. A handler that was never added, or was already removed,
        /// leaves everything unchanged. Delegate equality compares target and method, so a newly
        /// built delegate for the same method and object still matches.
        /// </summary>
        public void remove_PickShape( _IGeomViewEvents_PickShapeEventHandler handler)
        {
            lock(this)
            {
                // A null list means the provider was never initialised or has already released its
                // connection point, so there is nothing to unadvise.
                if (m_aEventSinkHelpers == null)
                    return;
                // count is taken before any removal. The loop breaks right after RemoveAt, so the
                // shifted indices are never read with a stale count.
                int count = m_aEventSinkHelpers.Count;
                bool bRelease = false;
                _IGeomViewEvents_SinkHelper fctSink = null ;
                for (int index = 0;index < count;index++)
                {
                    fctSink = (_IGeomViewEvents_SinkHelper) m_aEventSinkHelpers[index];
					// Skips helpers created by the other add_ methods, whose delegate for this
					// event is null.
					if (fctSink.m_PickShapeDelegate == null)
						continue ;
                if (!(fctSink.m_PickShapeDelegate.Equals(handler)))
                        continue;
                    // The helper leaves the list before Unadvise, using the cookie it stored when
                    // it was added.
                    m_aEventSinkHelpers.RemoveAt(index);
                    m_ConnectionPoint.Unadvise(fctSink.m_dwCookie);
                    // count is the size before removal, so this is true only when the removed
                    // helper was the last one. For example, with three helpers count is 3 and the
                    // connection point is kept; with one helper count is 1 and it is released
                    // below.
                    bRelease = count <= 1;
                    break;
                }
                // Releasing the COM wrapper and clearing both fields returns the provider to its
                // uninitialised state. A later add_ call then runs Init again and gets a fresh
                // connection point.
                if (bRelease)
                {
                    Marshal.ReleaseComObject(m_ConnectionPoint);
                    m_ConnectionPoint = null ;
                    m_aEventSinkHelpers = null ;
                }
            }
        }

        /// <summary>
        /// Same steps as add_PickShape, storing the handler in the helper's PickFace field.
        /// </summary>
        public void add_PickFace( _IGeomViewEvents_PickFaceEventHandler handler)
        {
            lock(this)
            {
                if (m_ConnectionPoint == null)
                    Init();
                _IGeomViewEvents_SinkHelper tempSinkHelper = new _IGeomViewEvents_SinkHelper() ;
                int cookie = 0;
                m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                    tempSinkHelper.m_PickFaceDelegate = handler;
                    m_aEventSinkHelpers.Add(tempSinkHelper);
            }
        }

        /// <summary>
        /// Same search as remove_PickShape, matching on the PickFace field. Helpers registered for
        /// other events stay advised.
        /// </summary>
        public void remove_PickFace( _IGeomViewEvents_PickFaceEventHandler handler)
        {
            lock(this)
            {
                if (m_aEventSinkHelpers == null)
                    return;
                int count = m_aEventSinkHelpers.Count;
                bool bRelease = false;
                _IGeomViewEvents_SinkHelper fctSink = null ;
                for (int index = 0;index < count;index++)
                {
                    fctSink = (_IGeomViewEvents_SinkHelper) m_aEventSinkHelpers[index];
					if (fctSink.m_PickFaceDelegate == null)
						continue ;
                if (!(fctSink.m_PickFaceDelegate.Equals(handler)))
                        continue;
                    m_aEventSinkHelpers.RemoveAt(index);
                    m_ConnectionPoint.Unadvise(fctSink.m_dwCookie);
                    // count covers helpers for every event, so the connection point is kept while
                    // a helper of any event remains. For example, one PickFace and one Painted
                    // helper give count 2, and removing the PickFace one releases nothing.
                    bRelease = count <= 1;
                    break;
                }
                if (bRelease)
                {
                    Marshal.ReleaseComObject(m_ConnectionPoint);
                    m_ConnectionPoint = null ;
                    m_aEventSinkHelpers = null ;
                }
            }
        }

        /// <summary>
        /// Same steps as add_PickShape, storing the handler in the PickEdge field.
        /// </summary>
        public void add_PickEdge( _IGeomViewEvents_PickEdgeEventHandler handler)
        {
            lock(this)
            {
                if (m_ConnectionPoint == null)
                    Init();
                _IGeomViewEvents_SinkHelper tempSinkHelper = new _IGeomViewEvents_SinkHelper() ;
                int cookie = 0;
                m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                    tempSinkHelper.m_PickEdgeDelegate = handler;
                    m_aEventSinkHelpers.Add(tempSinkHelper);
            }
        }

        /// <summary>
        /// Same search as remove_PickShape, matching on the PickEdge field.
        /// </summary>
        public void remove_PickEdge( _IGeomViewEvents_PickEdgeEventHandler handler)
        {
            lock(this)
            {
                if (m_aEventSinkHelpers == null)
                    return;
                int count = m_aEventSinkHelpers.Count;
                bool bRelease = false;
                _IGeomViewEvents_SinkHelper fctSink = null ;
                for (int index = 0;index < count;index++)
                {
                    fctSink = (_IGeomViewEvents_SinkHelper) m_aEventSinkHelpers[index];
					if (fctSink.m_PickEdgeDelegate == null)
						continue ;
                if (!(fctSink.m_PickEdgeDelegate.Equals(handler)))
                        continue;
                    m_aEventSinkHelpers.RemoveAt(index);
                    m_ConnectionPoint.Unadvise(fctSink.m_dwCookie);
                    bRelease = count <= 1;
                    break;
                }
                if (bRelease)
                {
                    Marshal.ReleaseComObject(m_ConnectionPoint);
                    m_ConnectionPoint = null ;
                    m_aEventSinkHelpers = null ;
                }
            }
        }

        /// <summary>
        /// Same steps as add_PickShape, storing the handler in the ToolMoved field.
        /// </summary>
        public void add_ToolMoved( _IGeomViewEvents_ToolMovedEventHandler handler)
        {
            lock(this)
            {
                if (m_ConnectionPoint == null)
                    Init();
                _IGeomViewEvents_SinkHelper tempSinkHelper = new _IGeomViewEvents_SinkHelper() ;
                int cookie = 0;
                m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                    tempSinkHelper.m_ToolMovedDelegate = handler;
                    m_aEventSinkHelpers.Add(tempSinkHelper);
            }
        }

        /// <summary>
        /// Same search as remove_PickShape, matching on the ToolMoved field.
        /// </summary>
        public void remove_ToolMoved( _IGeomViewEvents_ToolMovedEventHandler handler)
        {
            lock(this)
            {
                if (m_aEventSinkHelpers == null)
                    return;
                int count = m_aEventSinkHelpers.Count;
                bool bRelease = false;
                _IGeomViewEvents_SinkHelper fctSink = null ;
                for (int index = 0;index < count;index++)
                {
                    fctSink = (_IGeomViewEvents_SinkHelper) m_aEventSinkHelpers[index];
					if (fctSink.m_ToolMovedDelegate == null)
						continue ;
                if (!(fctSink.m_ToolMovedDelegate.Equals(handler)))
                        continue;
                    m_aEventSinkHelpers.RemoveAt(index);
                    m_ConnectionPoint.Unadvise(fctSink.m_dwCookie);
                    bRelease = count <= 1;
                    break;
                }
                if (bRelease)
                {
                    Marshal.ReleaseComObject(m_ConnectionPoint);
                    m_ConnectionPoint = null ;
                    m_aEventSinkHelpers = null ;
                }
            }
        }

        /// <summary>
        /// Same steps as add_PickShape, storing the handler in the RButtonDown field.
        /// </summary>
        public void add_RButtonDown( _IGeomViewEvents_RButtonDownEventHandler handler)
        {
            lock(this)
            {
                if (m_ConnectionPoint == null)
                    Init();
                _IGeomViewEvents_SinkHelper tempSinkHelper = new _IGeomViewEvents_SinkHelper() ;
                int cookie = 0;
                m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                    tempSinkHelper.m_RButtonDownDelegate = handler;
                    m_aEventSinkHelpers.Add(tempSinkHelper);
            }
        }

        /// <summary>
        /// Same search as remove_PickShape, matching on the RButtonDown field.
        /// </summary>
        public void remove_RButtonDown( _IGeomViewEvents_RButtonDownEventHandler handler)
        {
            lock(this)
            {
                if (m_aEventSinkHelpers == null)
                    return;
                int count = m_aEventSinkHelpers.Count;
                bool bRelease = false;
                _IGeomViewEvents_SinkHelper fctSink = null ;
                for (int index = 0;index < count;index++)
                {
                    fctSink = (_IGeomViewEvents_SinkHelper) m_aEventSinkHelpers[index];
					if (fctSink.m_RButtonDownDelegate == null)
						continue ;
                if (!(fctSink.m_RButtonDownDelegate.Equals(handler)))
                        continue;
                    m_aEventSinkHelpers.RemoveAt(index);
                    m_ConnectionPoint.Unadvise(fctSink.m_dwCookie);
                    bRelease = count <= 1;
                    break;
                }
                if (bRelease)
                {
                    Marshal.ReleaseComObject(m_ConnectionPoint);
                    m_ConnectionPoint = null ;
                    m_aEventSinkHelpers = null ;
                }
            }
        }

        /// <summary>
        /// Same steps as add_PickShape, storing the handler in the RButtonUp field.
        /// </summary>
        public void add_RButtonUp( _IGeomViewEvents_RButtonUpEventHandler handler)
        {
            lock(this)
            {
                if (m_ConnectionPoint == null)
                    Init();
                _IGeomViewEvents_SinkHelper tempSinkHelper = new _IGeomViewEvents_SinkHelper() ;
                int cookie = 0;
                m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                    tempSinkHelper.m_RButtonUpDelegate = handler;
                    m_aEventSinkHelpers.Add(tempSinkHelper);
            }
        }

        /// <summary>
        /// Same search as remove_PickShape, matching on the RButtonUp field.
        /// </summary>
        public void remove_RButtonUp( _IGeomViewEvents_RButtonUpEventHandler handler)
        {
            lock(this)
            {
                if (m_aEventSinkHelpers == null)
                    return;
                int count = m_aEventSinkHelpers.Count;
                bool bRelease = false;
                _IGeomViewEvents_SinkHelper fctSink = null ;
                for (int index = 0;index < count;index++)
                {
                    fctSink = (_IGeomViewEvents_SinkHelper) m_aEventSinkHelpers[index];
					if (fctSink.m_RButtonUpDelegate == null)
						continue ;
                if (!(fctSink.m_RButtonUpDelegate.Equals(handler)))
                        continue;
                    m_aEventSinkHelpers.RemoveAt(index);
                    m_ConnectionPoint.Unadvise(fctSink.m_dwCookie);
                    bRelease = count <= 1;
                    break;
                }
                if (bRelease)
                {
                    Marshal.ReleaseComObject(m_ConnectionPoint);
                    m_ConnectionPoint = null ;
                    m_aEventSinkHelpers = null ;
                }
            }
        }

        /// <summary>
        /// Same steps as add_PickShape, storing the handler in the NotifyMessage field.
        /// </summary>
        public void add_NotifyMessage( _IGeomViewEvents_NotifyMessageEventHandler handler)
        {
            lock(this)
            {
                if (m_ConnectionPoint == null)
                    Init();
                _IGeomViewEvents_SinkHelper tempSinkHelper = new _IGeomViewEvents_SinkHelper() ;
                int cookie = 0;
                m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                    tempSinkHelper.m_NotifyMessageDelegate = handler;
                    m_aEventSinkHelpers.Add(tempSinkHelper);
            }
        }

        /// <summary>
        /// Same search as remove_PickShape, matching on the NotifyMessage field.
        /// </summary>
        public void remove_NotifyMessage( _IGeomViewEvents_NotifyMessageEventHandler handler)
        {
            lock(this)
            {
                if (m_aEventSinkHelpers == null)
                    return;
                int count = m_aEventSinkHelpers.Count;
                bool bRelease = false;
                _IGeomViewEvents_SinkHelper fctSink = null ;
                for (int index = 0;index < count;index++)
                {
                    fctSink = (_IGeomViewEvents_SinkHelper) m_aEventSinkHelpers[index];
					if (fctSink.m_NotifyMessageDelegate == null)
						continue ;
                if (!(fctSink.m_NotifyMessageDelegate.Equals(handler)))
                        continue;
                    m_aEventSinkHelpers.RemoveAt(index);
                    m_ConnectionPoint.Unadvise(fctSink.m_dwCookie);
                    bRelease = count <= 1;
                    break;
                }
                if (bRelease)
                {
                    Marshal.ReleaseComObject(m_ConnectionPoint);
                    m_ConnectionPoint = null ;
                    m_aEventSinkHelpers = null ;
                }
            }
        }

        /// <summary>
        /// Same steps as add_PickShape, storing the handler in the PickToolpath field.
        /// </summary>
        public void add_PickToolpath( _IGeomViewEvents_PickToolpathEventHandler handler)
        {
            lock(this)
            {
                if (m_ConnectionPoint == null)
                    Init();
                _IGeomViewEvents_SinkHelper tempSinkHelper = new _IGeomViewEvents_SinkHelper() ;
                int cookie = 0;
                m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                    tempSinkHelper.m_PickToolpathDelegate = handler;
                    m_aEventSinkHelpers.Add(tempSinkHelper);
            }
        }

        /// <summary>
        /// Same search as remove_PickShape, matching on the PickToolpath field.
        /// </summary>
        public void remove_PickToolpath( _IGeomViewEvents_PickToolpathEventHandler handler)
        {
            lock(this)
            {
                if (m_aEventSinkHelpers == null)
                    return;
                int count = m_aEventSinkHelpers.Count;
                bool bRelease = false;
                _IGeomViewEvents_SinkHelper fctSink = null ;
                for (int index = 0;index < count;index++)
                {
                    fctSink = (_IGeomViewEvents_SinkHelper) m_aEventSinkHelpers[index];
					if (fctSink.m_PickToolpathDelegate == null)
						continue ;
                if (!(fctSink.m_PickToolpathDelegate.Equals(handler)))
                        continue;
                    m_aEventSinkHelpers.RemoveAt(index);
                    m_ConnectionPoint.Unadvise(fctSink.m_dwCookie);
                    bRelease = count <= 1;
                    break;
                }
                if (bRelease)
                {
                    Marshal.ReleaseComObject(m_ConnectionPoint);
                    m_ConnectionPoint = null ;
                    m_aEventSinkHelpers = null ;
                }
            }
        }

        /// <summary>
        /// Same steps as add_PickShape, storing the handler in the Painted field.
        /// </summary>
        public void add_Painted( _IGeomViewEvents_PaintedEventHandler handler)
        {
            lock(this)
            {
                if (m_ConnectionPoint == null)
                    Init();
                _IGeomViewEvents_SinkHelper tempSinkHelper = new _IGeomViewEvents_SinkHelper() ;
                int cookie = 0;
                m_ConnectionPoint.Advise(tempSinkHelper, out cookie);
                tempSinkHelper.m_dwCookie = cookie;
                    tempSinkHelper.m_PaintedDelegate = handler;
                    m_aEventSinkHelpers.Add(tempSinkHelper);
            }
        }

        /// <summary>
        /// Same search as remove_PickShape, matching on the Painted field. Like every remove_
        /// method, it releases the connection point only when the list held a single helper before
        /// removal.
        /// </summary>
        public void remove_Painted( _IGeomViewEvents_PaintedEventHandler handler)
        {
            lock(this)
            {
                if (m_aEventSinkHelpers == null)
                    return;
                int count = m_aEventSinkHelpers.Count;
                bool bRelease = false;
                _IGeomViewEvents_SinkHelper fctSink = null ;
                for (int index = 0;index < count;index++)
                {
                    fctSink = (_IGeomViewEvents_SinkHelper) m_aEventSinkHelpers[index];
					if (fctSink.m_PaintedDelegate == null)
						continue ;
                if (!(fctSink.m_PaintedDelegate.Equals(handler)))
                        continue;
                    m_aEventSinkHelpers.RemoveAt(index);
                    m_ConnectionPoint.Unadvise(fctSink.m_dwCookie);
                    bRelease = count <= 1;
                    break;
                }
                if (bRelease)
                {
                    Marshal.ReleaseComObject(m_ConnectionPoint);
                    m_ConnectionPoint = null ;
                    m_aEventSinkHelpers = null ;
                }
            }
        }

        /// <summary>
        /// Only stores the container, so no COM call happens until the first add_. The explicit
        /// cast throws InvalidCastException if the object is not an IConnectionPointContainer,
        /// while a null container is stored as is.
        /// </summary>
        public _IGeomViewEvents_EventProvider(System.Object container)
            : base()
        {
            m_ConnectionPointContainer = (IConnectionPointContainer)container;
        }

        
        /// <summary>
        /// Invokes, through reflection, the non-public instance Finalize method found on the
        /// runtime type. Disposal and finalisation therefore run the same method.
        /// </summary>
        public void Dispose()
        {
            GetType().GetMethod("Finalize", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(this, null);
            // Keeps the garbage collector from running the finalizer again after Dispose has
            // already invoked it.
            System.GC.SuppressFinalize(this);
        }

        /// <summary>
        /// IConnectionPointContainer interface used to register our connection point with the control
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer = null;

        /// <summary>
        /// Contains all the helpers object wrapping the delegates
        /// </summary>
        private ArrayList m_aEventSinkHelpers = null;

        /// <summary>
        /// Connection point we provide.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint = null;
    }
}
