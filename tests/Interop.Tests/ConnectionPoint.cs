using System;
using System.Collections.Generic;
using System.Runtime.InteropServices.ComTypes;

namespace Interop.Tests
{
    /// <summary>A managed connection point and its container: holds each advised sink under its cookie.</summary>
    internal sealed class ConnectionPoint : IConnectionPoint, IConnectionPointContainer
    {
        public readonly Dictionary<int, object> Sinks = new Dictionary<int, object>();
        public Guid Found;
        private int _nextCookie = 100;

        public void FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP)
        {
            Found = riid;
            ppCP = this;
        }

        public void Advise(object pUnkSink, out int pdwCookie)
        {
            pdwCookie = _nextCookie++;
            Sinks.Add(pdwCookie, pUnkSink);
        }

        public void Unadvise(int dwCookie)
        {
            if (!Sinks.Remove(dwCookie)) throw new ArgumentException("Unknown cookie " + dwCookie);
        }

        /// <summary>Raises the event on every sink, as the COM source would.</summary>
        public void Raise<T>(Action<T> call)
        {
            foreach (var sink in new List<object>(Sinks.Values)) call((T)sink);
        }

        public void EnumConnectionPoints(out IEnumConnectionPoints ppEnum) => throw new NotImplementedException();
        public void GetConnectionInterface(out Guid pIID) => throw new NotImplementedException();
        public void GetConnectionPointContainer(out IConnectionPointContainer ppCPC) => throw new NotImplementedException();
        public void EnumConnections(out IEnumConnections ppEnum) => throw new NotImplementedException();
    }
}
