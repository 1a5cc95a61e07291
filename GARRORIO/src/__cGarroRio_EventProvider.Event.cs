/*
 * Implements the peRespuesta event of __cGarroRio_Event by forwarding each subscribe and
 * unsubscribe to add_peRespuesta and remove_peRespuesta. It also detaches every COM sink in one
 * step, under the same lock those methods take, from Dispose or the finalizer.
 */
namespace GARRORIO {
    using System.Runtime.InteropServices.ComTypes;
    
    internal sealed partial class __cGarroRio_EventProvider {
        
        event __cGarroRio_peRespuestaEventHandler __cGarroRio_Event.peRespuesta {
            add { this.add_peRespuesta(value); }
            remove { this.remove_peRespuesta(value); }
        }
        
        // Unadvises every sink still attached and releases the connection point, so a later add
        // runs Init again.
        private void ReleaseEventSinks() {
            System.Threading.Monitor.Enter(this);
            try {
                IConnectionPoint connectionPoint = m_ConnectionPoint;
                if ((connectionPoint != null)) {
                    foreach (GARRORIO.__cGarroRio_SinkHelper sink in m_aEventSinkHelpers) {
                        connectionPoint.Unadvise(sink.m_dwCookie);
                    }
                    // Both fields are cleared before ReleaseComObject, so even if the release
                    // throws, which the catch ignores, the next add looks up the connection point
                    // again.
                    m_ConnectionPoint = null;
                    m_aEventSinkHelpers = null;
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(connectionPoint);
                }
            }
            catch (System.Exception) {
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
        }
        
        ~__cGarroRio_EventProvider() {
            this.ReleaseEventSinks();
        }
    }
}
