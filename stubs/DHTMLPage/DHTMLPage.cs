// Stand-in for the DHTML page's COM object (the connection-point container a caller hands to
// DHTMLPAGELIB's event provider), which can't be had here: no COM on this machine. It hands out one
// connection point, keeps the sinks advised to it, and fires the page's Load and Unload on them.
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using DHTMLPAGELIB;

namespace DHTMLPageStub
{
	public class DHTMLPage : UCOMIConnectionPointContainer
	{
        public readonly DHTMLPageConnectionPoint ConnectionPoint = new DHTMLPageConnectionPoint();

        public void FindConnectionPoint(ref Guid riid, out UCOMIConnectionPoint ppCP)
        {
            ConnectionPoint.Iid = riid;
            ppCP = ConnectionPoint;
        }
        public void EnumConnectionPoints(out UCOMIEnumConnectionPoints ppEnum)
        {
            throw new NotImplementedException();
        }

        public void FireLoad()
        {
            foreach(object sink in ConnectionPoint.Sinks.Values)
                ((DHTMLPageEvents)sink).Load();
        }
        public void FireUnload()
        {
            foreach(object sink in ConnectionPoint.Sinks.Values)
                ((DHTMLPageEvents)sink).Unload();
        }
	}

	public class DHTMLPageConnectionPoint : UCOMIConnectionPoint
	{
        /// <summary>The IID last asked for in FindConnectionPoint.</summary>
        public Guid Iid;
        /// <summary>The advised sinks by cookie, in the order they were advised.</summary>
        public readonly SortedDictionary<int, object> Sinks = new SortedDictionary<int, object>();
        private int m_LastCookie;

        public void Advise(object pUnkSink, out int pdwCookie)
        {
            pdwCookie = ++m_LastCookie;
            Sinks.Add(pdwCookie, pUnkSink);
        }
        public void Unadvise(int dwCookie)
        {
            Sinks.Remove(dwCookie);
        }
        public void GetConnectionInterface(out Guid pIID)
        {
            throw new NotImplementedException();
        }
        public void GetConnectionPointContainer(out UCOMIConnectionPointContainer ppCPC)
        {
            throw new NotImplementedException();
        }
        public void EnumConnections(out UCOMIEnumConnections ppEnum)
        {
            throw new NotImplementedException();
        }
	}
}
