/*
 * Bridges events from a COM object to .NET delegates through the COM connection-point protocol.
 * The constructor keeps the source object as a connection-point container. The first add looks up
 * the connection point and creates the helper list. Each added delegate gets its own sink helper,
 * which is registered with Advise, and the cookie it returns is stored for later removal. Removing
 * the last delegate releases the connection point and nulls the shared fields. Both add and remove
 * lock on the instance.
 */
using System;
using System.Collections;
using System.Reflection;
using System.Runtime.InteropServices;

namespace BribeNor
{
    internal sealed partial class __cRFID_EventProvider : __cRFID_Event, IDisposable
    {
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Holds one sink helper per added delegate, in add order; it is null before the first add
        /// and again after the last removal.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        private void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pConnectionPoint = null;
            Guid g = new Guid(new byte[] { 0x71, 0xf6, 0x70, 0x7c, 0x5f, 0x3c, 0x3b, 0x44, 0x8d, 0x7a, 0x70, 0x3d, 0x6f, 0x60, 0xa6, 0xb9 });
		    // The connection point found for this interface id is stored without a null check, so
		    // Advise depends on the lookup succeeding.
		    this.m_ConnectionPointContainer.FindConnectionPoint(ref g, out pConnectionPoint);
		    this.m_ConnectionPoint = pConnectionPoint;
		    this.m_aEventSinkHelpers = new ArrayList();
        }

        public void add_peRegresaRegistro(__cRFID_peRegresaRegistroEventHandler peRegresaRegistroDelegate)
        {
            lock (this)
            {
                if (this.m_ConnectionPoint == null)
                {
                    Init();
                }

                __cRFID_SinkHelper pSinkHelper = new __cRFID_SinkHelper();
                
                int dwCookie = 0;

                // Advise hooks the helper to the COM source and returns the cookie that Unadvise
                // needs in order to detach that same helper.
                this.m_ConnectionPoint.Advise(pSinkHelper, out dwCookie);

                pSinkHelper.m_dwCookie = dwCookie;
                pSinkHelper.m_peRegresaRegistroDelegate = peRegresaRegistroDelegate;
                
                this.m_aEventSinkHelpers.Add(pSinkHelper);
            }
        }

        public void remove_peRegresaRegistro(__cRFID_peRegresaRegistroEventHandler peRegresaRegistroDelegate)
        {
            lock (this)
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    // The loop stops at the first match, so a delegate added twice must be removed
                    // twice.
                    for (int index = 0; index < count; index++)
                    {
                        __cRFID_SinkHelper sinkHelper = (__cRFID_SinkHelper)this.m_aEventSinkHelpers[index];
                        if (sinkHelper.m_peRegresaRegistroDelegate != null && sinkHelper.m_peRegresaRegistroDelegate.Equals(peRegresaRegistroDelegate))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);

                            // count was read before RemoveAt, so this holds when the last
                            // listener was just removed. Nulling both fields makes the next add
                            // call Init again.
                            if (count <= 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);

                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }

                            break;
                        }
                    }
                }
            }
        }

        public __cRFID_EventProvider(object objSource)
        {
            // The cast throws InvalidCastException if the source does not implement
            // IConnectionPointContainer.
            this.m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer) objSource;
        }

        public void Dispose()
        {
            // Invoking Finalize through reflection dispatches virtually, so any finalizer this
            // type defines runs now; SuppressFinalize keeps it from running again.
            typeof(object).GetMethod("Finalize", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(this, null);
            GC.SuppressFinalize(this);
        }

    }
}
