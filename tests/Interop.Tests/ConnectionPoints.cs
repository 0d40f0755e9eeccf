/*
 * Stands in for a COM object's event source in the tests. The single connection point it hands out
 * files each advised sink under a cookie counting up from 1, and logs each cookie it is unadvised
 * with. Tests can then call the sinks in Sinks directly and check in Unadvised what was released.
 */
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace Interop.Tests
{
    /// <summary>Plays the COM runtime's part: a container with one connection point, for the events interface given.</summary>
    internal sealed class ConnectionPoints : IConnectionPointContainer, IConnectionPoint
    {
        private readonly Guid iid;
        private int nextCookie = 1;
        public readonly Dictionary<int, object> Sinks = new Dictionary<int, object>();
        public readonly List<int> Unadvised = new List<int>();

        public ConnectionPoints(Type events)
        {
            iid = events.GUID;
        }

        public void FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP)
        {
            // Any other interface id fails with a COMException, so a provider that asks for the
            // wrong events interface fails at once rather than registering a sink nobody calls.
            if (riid != iid)
                throw new COMException("no connection point for " + riid, unchecked((int)0x80040200));
            ppCP = this;
        }

        public void Advise(object pUnkSink, out int pdwCookie)
        {
            // Cookies start at 1 and are never reused, so the first two sinks get 1 and 2, which
            // the tests assert.
            pdwCookie = nextCookie++;
            Sinks.Add(pdwCookie, pUnkSink);
        }

        public void Unadvise(int dwCookie)
        {
            Sinks.Remove(dwCookie);
            // Every cookie is logged in call order, including one never advised (Remove then just
            // returns false), so double or stray releases show up in the list.
            Unadvised.Add(dwCookie);
        }

        public void EnumConnectionPoints(out IEnumConnectionPoints ppEnum) { throw new NotSupportedException(); }
        public void GetConnectionInterface(out Guid pIID) { throw new NotSupportedException(); }
        public void GetConnectionPointContainer(out IConnectionPointContainer ppCPC) { throw new NotSupportedException(); }
        public void EnumConnections(out IEnumConnections ppEnum) { throw new NotSupportedException(); }
    }
}
