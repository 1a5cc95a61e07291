/*
 * Routes += and -= on the __cRFID_Event event to the provider's add and remove methods, and
 * unadvises every sink still listed when the provider is finalized or disposed.
 */
using System;
using System.Runtime.InteropServices;

namespace BribeNor
{
    internal sealed partial class __cRFID_EventProvider
    {
        event __cRFID_peRegresaRegistroEventHandler __cRFID_Event.peRegresaRegistro
        {
            add { add_peRegresaRegistro(value); }
            remove { remove_peRegresaRegistro(value); }
        }

        // Dispose reaches this through Object.Finalize: every sink still advised is unadvised and
        // the connection point released, so a later add starts afresh.
        ~__cRFID_EventProvider()
        {
            // Takes the same lock as add and remove, so teardown cannot interleave with them.
            lock (this)
            {
                try
                {
                    System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint = this.m_ConnectionPoint;
                    // This is null before the first add and after the last remove, when there is
                    // nothing to unadvise.
                    if (connectionPoint != null)
                    {
                        // Each helper's cookie from Advise identifies its sink to Unadvise.
                        foreach (__cRFID_SinkHelper sinkHelper in this.m_aEventSinkHelpers)
                        {
                            connectionPoint.Unadvise(sinkHelper.m_dwCookie);
                        }
                        this.m_ConnectionPoint = null;
                        this.m_aEventSinkHelpers = null;
                        Marshal.ReleaseComObject(connectionPoint);
                    }
                }
                catch (Exception)
                {
                }
            }
        }
    }
}
