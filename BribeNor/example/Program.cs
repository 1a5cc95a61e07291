/*
 * Exercises the BribeNor event provider against an in-process source. Lector acts as both
 * connection-point container and connection point, and keeps each advised sink under its own
 * cookie. Main adds two handlers, fires, removes one, fires, disposes, and fires again. Each +=
 * advises a separate sink, so the printed counts run 2, 1, 0.
 */
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using BribeNor;

namespace BribeNorExample
{
    // Stands in for the BribeNor cRFID component: a managed connection-point source of __cRFID.
    class Lector : IConnectionPointContainer, IConnectionPoint
    {
        /// <summary>
        /// Maps each cookie handed out by Advise to its sink, and Unadvise removes a sink by that
        /// cookie.
        /// </summary>
        readonly Dictionary<int, __cRFID> sinks = new Dictionary<int, __cRFID>();
        int nextCookie = 1;

        public int Count { get { return sinks.Count; } }

        public void FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP)
        {
            // Only the __cRFID interface is served. Any other IID fails with this COMException,
            // which then propagates out of the provider's add.
            if (riid != typeof(__cRFID).GUID) throw new COMException("CONNECT_E_NOCONNECTION", unchecked((int)0x80040200));
            ppCP = this;
        }

        public void EnumConnectionPoints(out IEnumConnectionPoints ppEnum) { throw new NotImplementedException(); }
        public void GetConnectionInterface(out Guid pIID) { pIID = typeof(__cRFID).GUID; }
        public void GetConnectionPointContainer(out IConnectionPointContainer ppCPC) { ppCPC = this; }
        /// <summary>
        /// Cookies start at 1 and rise by one per call, so the two handlers in Main get 1 and 2.
        /// </summary>
        public void Advise(object pUnkSink, out int pdwCookie) { pdwCookie = nextCookie++; sinks.Add(pdwCookie, (__cRFID)pUnkSink); }
        public void Unadvise(int dwCookie) { sinks.Remove(dwCookie); }
        public void EnumConnections(out IEnumConnections ppEnum) { throw new NotImplementedException(); }

        // The component fires peRegresaRegistro (dispatch id 1) on every advised sink.
        public void RegresaRegistro(string registro)
        {
            // Iterates over a copy, so a sink that unadvises during its callback does not change
            // the dictionary being enumerated. registro is by ref, so a value one handler assigns
            // reaches later sinks.
            foreach (__cRFID sink in new List<__cRFID>(sinks.Values)) sink.peRegresaRegistro(ref registro);
        }
    }

    static class Program
    {
        static void Main()
        {
            Lector lector = new Lector();
            // As the runtime does for cRFID's events: the provider named by __cRFID_Event's ComEventInterface.
            ComEventInterfaceAttribute info = (ComEventInterfaceAttribute)typeof(__cRFID_Event).GetCustomAttributes(typeof(ComEventInterfaceAttribute), false)[0];
            // The provider's constructor casts lector to IConnectionPointContainer. No connection
            // point is fetched until the first +=.
            __cRFID_Event rfid = (__cRFID_Event)Activator.CreateInstance(info.EventProvider, lector);

            __cRFID_peRegresaRegistroEventHandler mostrar = (ref string r) => Console.WriteLine("handler 1: peRegresaRegistro " + r);
            __cRFID_peRegresaRegistroEventHandler segundo = (ref string r) => Console.WriteLine("handler 2: peRegresaRegistro " + r);
            rfid.peRegresaRegistro += mostrar;
            rfid.peRegresaRegistro += segundo;
            Console.WriteLine("sinks advised: " + lector.Count);
            lector.RegresaRegistro("E20034120131FB0000A1B2C3");

            // This finds handler 2's sink and unadvises cookie 2. Two sinks were listed, so the
            // connection point is kept.
            rfid.peRegresaRegistro -= segundo;
            Console.WriteLine("after -= handler 2, sinks advised: " + lector.Count);
            lector.RegresaRegistro("E20034120131FB0000D4E5F6");

            ((IDisposable)rfid).Dispose();
            Console.WriteLine("after Dispose, sinks advised: " + lector.Count);
            // No sinks remain, so this call prints nothing.
            lector.RegresaRegistro("E20034120131FB0000000000");
        }
    }
}
