// Part of the stand-ins for the product's client and server ActiveX controls (BSFileClnX.cs,
// BSFileSrvX.cs), which cannot be had without COM: the connection point through which a control
// fires its events, as COM's IConnectionPoint does, to the sinks its container advised.
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;

namespace BSFileControls
{
    /// <summary>
    /// Holds the advised sinks of one event interface T, keyed by cookie. Thread-safe.
    /// </summary>
    internal sealed class ConnectionPoint<T> : UCOMIConnectionPoint where T : class
    {
        private readonly UCOMIConnectionPointContainer container;
        private readonly SortedDictionary<int, T> sinks = new SortedDictionary<int, T>();
        private int lastCookie;

        public ConnectionPoint(UCOMIConnectionPointContainer container)
        {
            this.container = container;
        }

        /// <summary>
        /// Gives the connection point when riid is T's interface id; throws otherwise.
        /// </summary>
        public void Find(ref Guid riid, out UCOMIConnectionPoint ppCP)
        {
            if (riid != typeof(T).GUID)
            {
                // CONNECT_E_NOCONNECTION
                throw new COMException("No connection point for " + riid, unchecked((int)0x80040200));
            }
            ppCP = this;
        }

        public void GetConnectionInterface(out Guid pIID)
        {
            pIID = typeof(T).GUID;
        }

        public void GetConnectionPointContainer(out UCOMIConnectionPointContainer ppCPC)
        {
            ppCPC = container;
        }

        public void Advise(object pUnkSink, out int pdwCookie)
        {
            T sink = pUnkSink as T;
            if (sink == null)
            {
                // CONNECT_E_CANNOTCONNECT
                throw new COMException("The sink does not implement " + typeof(T).Name, unchecked((int)0x80040202));
            }
            lock (sinks)
            {
                pdwCookie = ++lastCookie;
                sinks.Add(pdwCookie, sink);
            }
        }

        public void Unadvise(int dwCookie)
        {
            lock (sinks)
            {
                sinks.Remove(dwCookie);
            }
        }

        public void EnumConnections(out UCOMIEnumConnections ppEnum)
        {
            throw new NotImplementedException();
        }

        /// <summary>
        /// The sinks advised now, in the order they were advised.
        /// </summary>
        public T[] Sinks()
        {
            lock (sinks)
            {
                T[] list = new T[sinks.Count];
                sinks.Values.CopyTo(list, 0);
                return list;
            }
        }
    }
}
