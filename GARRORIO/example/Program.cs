/*
 * Exercises the GARRORIO event provider with an in-process source that fires peRespuesta. Lector
 * serves as container and connection point, and keeps advised sinks by cookie. Main attaches two
 * handlers, fires a single-tag event, removes one handler, fires a multi-tag event, disposes the
 * provider, and fires once more, printing the sink count at each step.
 */
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using GARRORIO;

namespace GARRORIOExample
{
    // Stands in for the GARRORIO cGarroRio component: a managed connection-point source of __cGarroRio.
    class Lector : IConnectionPointContainer, IConnectionPoint
    {
        /// <summary>
        /// Maps each Advise cookie to its sink, and Unadvise drops a sink by that cookie.
        /// </summary>
        readonly Dictionary<int, __cGarroRio> sinks = new Dictionary<int, __cGarroRio>();
        int nextCookie = 1;

        public int Count { get { return sinks.Count; } }

        public void FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP)
        {
            // Requests for any IID other than __cGarroRio's get this COMException, so the
            // provider's add fails.
            if (riid != typeof(__cGarroRio).GUID) throw new COMException("CONNECT_E_NOCONNECTION", unchecked((int)0x80040200));
            ppCP = this;
        }

        public void EnumConnectionPoints(out IEnumConnectionPoints ppEnum) { throw new NotImplementedException(); }
        public void GetConnectionInterface(out Guid pIID) { pIID = typeof(__cGarroRio).GUID; }
        public void GetConnectionPointContainer(out IConnectionPointContainer ppCPC) { ppCPC = this; }
        public void Advise(object pUnkSink, out int pdwCookie) { pdwCookie = nextCookie++; sinks.Add(pdwCookie, (__cGarroRio)pUnkSink); }
        public void Unadvise(int dwCookie) { sinks.Remove(dwCookie); }
        public void EnumConnections(out IEnumConnections ppEnum) { throw new NotImplementedException(); }

        // As pfGenerarEvento: the component fires peRespuesta (dispatch id 1) on every advised sink.
        public void pfGenerarEvento(ref eTipoRespuesta pintTipoRespuesta, ref string pstrTag)
        {
            // Iterates over a copy so unadvising inside a callback is harmless. Both arguments are
            // by ref and passed to each sink in turn, so one handler's changes reach the next.
            foreach (__cGarroRio sink in new List<__cGarroRio>(sinks.Values)) sink.peRespuesta(ref pintTipoRespuesta, ref pstrTag);
        }
    }

    static class Program
    {
        static void Main()
        {
            Lector lector = new Lector();
            // As the runtime does for cGarroRioClass's event: the provider named by __cGarroRio_Event's ComEventInterface.
            ComEventInterfaceAttribute info = (ComEventInterfaceAttribute)typeof(__cGarroRio_Event).GetCustomAttributes(typeof(ComEventInterfaceAttribute), false)[0];
            // Passes lector to the provider's constructor as its source. Nothing is advised until
            // the first +=.
            __cGarroRio_Event garroRio = (__cGarroRio_Event)Activator.CreateInstance(info.EventProvider, lector);

            __cGarroRio_peRespuestaEventHandler mostrar = (ref eTipoRespuesta t, ref string d) => Console.WriteLine("handler 1: peRespuesta " + t + " " + d);
            __cGarroRio_peRespuestaEventHandler segundo = (ref eTipoRespuesta t, ref string d) => Console.WriteLine("handler 2: peRespuesta " + t + " " + d);
            garroRio.peRespuesta += mostrar;
            garroRio.peRespuesta += segundo;
            Console.WriteLine("sinks advised: " + lector.Count);
            // pfGenerarEvento takes both arguments by ref, so they must be variables. Handler 1
            // prints "handler 1: peRespuesta eeSingleTag E20034120131FB0000A1B2C3", with the enum
            // formatted as its member name.
            eTipoRespuesta tipo = eTipoRespuesta.eeSingleTag;
            string dato = "E20034120131FB0000A1B2C3";
            lector.pfGenerarEvento(ref tipo, ref dato);

            // This unadvises only handler 2's sink. The count was 2, so the connection point stays
            // and 1 is printed.
            garroRio.peRespuesta -= segundo;
            Console.WriteLine("after -= handler 2, sinks advised: " + lector.Count);
            tipo = eTipoRespuesta.eeMultiTag;
            dato = "E20034120131FB0000D4E5F6";
            lector.pfGenerarEvento(ref tipo, ref dato);

            ((IDisposable)garroRio).Dispose();
            Console.WriteLine("after Dispose, sinks advised: " + lector.Count);
            // After Dispose no sinks are advised, so nothing is printed.
            lector.pfGenerarEvento(ref tipo, ref dato);
        }
    }
}
