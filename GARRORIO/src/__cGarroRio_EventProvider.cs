/*
 * Connects the peRespuesta event of a COM connection point to .NET delegates. The constructor
 * casts the given object to IConnectionPointContainer. The first handler added calls Init, which
 * looks up the connection point by a fixed interface ID and creates the sink list. Each added
 * handler gets its own sink helper registered through Advise, and its cookie is kept so removal
 * can Unadvise it. Add and remove both lock on this instance, so calls from different threads do
 * not interleave while changing the connection point and list.
 */
namespace GARRORIO {
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    
    #pragma warning disable 1591
    internal sealed partial class __cGarroRio_EventProvider : __cGarroRio_Event, IDisposable {
        
        private IConnectionPointContainer m_ConnectionPointContainer;
        
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        private IConnectionPoint m_ConnectionPoint;
        
        private void Init() {
            IConnectionPoint pCP = null;
            // The byte array forms the GUID of the event interface whose connection point is
            // requested.
            System.Guid g = new System.Guid(new System.Byte[] {4,93,124,112,223,69,99,70,183,73,107,130,1,88,228,59});
            m_ConnectionPointContainer.FindConnectionPoint(ref g, out pCP);
            m_ConnectionPoint = pCP;
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        public void add_peRespuesta(__cGarroRio_peRespuestaEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                // A null connection point means no handler was ever added or the last one was
                // removed, so the lookup runs again.
                if ((m_ConnectionPoint == null)) {
                    this.Init();
                }
                GARRORIO.__cGarroRio_SinkHelper sinkHelper = new GARRORIO.__cGarroRio_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out cookie);
                // The cookie returned by Advise is stored on the helper because Unadvise needs it
                // when this handler is removed.
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_peRespuestaDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        public void remove_peRespuesta(__cGarroRio_peRespuestaEventHandler handler) {
            System.Threading.Monitor.Enter(this);
            try {
                if ((m_aEventSinkHelpers != null)) {
                    int count = m_aEventSinkHelpers.Count;
                    int index = 0;
                    for (
                    ; (index < count); 
                    index = (index + 1)) {
                        GARRORIO.__cGarroRio_SinkHelper sink = ((GARRORIO.__cGarroRio_SinkHelper)(m_aEventSinkHelpers[index]));
                        // Delegates are matched with Equals, and the break below means only the
                        // first matching sink is removed.
                        if (((sink.m_peRespuestaDelegate != null) 
                                    && sink.m_peRespuestaDelegate.Equals(handler))) {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                            // count was read before RemoveAt, so 1 means the list is now empty.
                            // With two handlers, removing one leaves the connection point in
                            // place. Removing the last releases it and resets both fields, so the
                            // next add calls Init again.
                            if ((count == 1)) {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        public __cGarroRio_EventProvider(System.Object container) {
            m_ConnectionPointContainer = ((IConnectionPointContainer)(container));
        }
        
        /// <summary>
        /// Cleanup is handed to ReleaseEventSinks, and suppressing finalization then stops the
        /// runtime from running a finalizer for this object.
        /// </summary>
        public void Dispose() {
            this.ReleaseEventSinks();
            System.GC.SuppressFinalize(this);
        }
    }
}
