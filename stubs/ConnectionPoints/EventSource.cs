// Stands in for Solid Edge's event source: the COM object (its application, a document, a command)
// that serves connection points, keeps the sinks advised on them, and calls those sinks when an
// event happens. There is no COM here, so callers reach it as a managed IConnectionPointContainer.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace ConnectionPoints
{
    public sealed class EventSource : IConnectionPointContainer
    {
        private const int CONNECT_E_NOCONNECTION = unchecked((int)0x80040200);
        private const int CONNECT_E_CANNOTCONNECT = unchecked((int)0x80040202);

        private readonly Dictionary<Guid, ConnectionPoint> connectionPoints = new Dictionary<Guid, ConnectionPoint>();

        public EventSource(params Type[] eventInterfaces)
        {
            foreach (Type eventInterface in eventInterfaces)
                Serve(eventInterface);
        }

        /// <summary>
        /// From now on serves a connection point for the event interface, under its IID.
        /// </summary>
        public void Serve(Type eventInterface)
        {
            connectionPoints[eventInterface.GUID] = new ConnectionPoint(eventInterface.GUID);
        }

        /// <summary>
        /// Raises an event: calls the interface's method on every sink advised on its connection
        /// point. What the sinks set in ref arguments is left in args.
        /// </summary>
        public void Raise(Type eventInterface, string method, params object[] args)
        {
            foreach (object sink in connectionPoints[eventInterface.GUID].Sinks.Values)
                eventInterface.GetMethod(method).Invoke(sink, args);
        }

        public void FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP)
        {
            if (!connectionPoints.TryGetValue(riid, out ConnectionPoint connectionPoint))
                throw new COMException("No connection point for " + riid, CONNECT_E_NOCONNECTION);
            ppCP = connectionPoint;
        }

        public void EnumConnectionPoints(out IEnumConnectionPoints ppEnum) => throw new NotImplementedException();

        private sealed class ConnectionPoint : IConnectionPoint
        {
            private readonly Guid iid;
            private int lastCookie;

            internal readonly Dictionary<int, object> Sinks = new Dictionary<int, object>();

            internal ConnectionPoint(Guid iid)
            {
                this.iid = iid;
            }

            /// <summary>
            /// Takes only a sink that implements the interface, as COM's QueryInterface would.
            /// </summary>
            public void Advise(object pUnkSink, out int pdwCookie)
            {
                if (!pUnkSink.GetType().GetInterfaces().Any(i => i.GUID == iid))
                    throw new COMException("The sink does not implement " + iid, CONNECT_E_CANNOTCONNECT);
                pdwCookie = ++lastCookie;
                Sinks.Add(pdwCookie, pUnkSink);
            }

            public void Unadvise(int dwCookie)
            {
                Sinks.Remove(dwCookie);
            }

            public void GetConnectionInterface(out Guid pIID) => throw new NotImplementedException();

            public void GetConnectionPointContainer(out IConnectionPointContainer ppCPC) => throw new NotImplementedException();

            public void EnumConnections(out IEnumConnections ppEnum) => throw new NotImplementedException();
        }
    }
}
