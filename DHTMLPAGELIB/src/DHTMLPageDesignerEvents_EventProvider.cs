/*
 * Holds a COM connection-point container and releases the connection point it may hold when
 * disposed. The constructor only casts and stores the container. Init looks up the connection
 * point by a fixed interface id and starts an empty helper list. Dispose runs the cleanup under a
 * lock on the instance, then suppresses finalization.
 */
using System;
using System.Runtime.InteropServices;
using System.Collections;

namespace DHTMLPAGELIB 
{
	internal sealed partial class DHTMLPageDesignerEvents_EventProvider : DHTMLPageDesignerEvents_Event, IDisposable
	{
        private UCOMIConnectionPointContainer m_ConnectionPointContainer;
        private ArrayList m_aEventSinkHelpers;
        private UCOMIConnectionPoint m_ConnectionPoint;

        private void Init()
        {
            Guid tmpGuid;
            tmpGuid = new Guid(new byte[] {
                                              0xcc, 0x0c, 0x29, 0x90, 0x7d, 0xf2, 0xd0, 0x11,
                                              0x80, 0x31, 0x00, 0xc0, 0x4f, 0xb6, 0xc7, 0x01
                                          });
            m_ConnectionPointContainer.FindConnectionPoint(ref tmpGuid, out m_ConnectionPoint);
            m_aEventSinkHelpers = new ArrayList();
        }
        public DHTMLPageDesignerEvents_EventProvider(Object container)
		{
			// The cast throws InvalidCastException when the object does not implement the
			// container interface, so a wrong object fails here rather than later.
			m_ConnectionPointContainer = (UCOMIConnectionPointContainer)container;
		}

        private void Finalize()
        {
            lock(this)
            {
                // The null check makes a second Dispose call do nothing.
                if(null != m_ConnectionPoint)
                {
                    // DHTMLPageDesignerEvents_Event has no event, so no sink is ever listed to unadvise.
                    Marshal.ReleaseComObject(m_ConnectionPoint);
                    m_ConnectionPoint = null;
                    m_aEventSinkHelpers = null;
                }
            }
        }

		public void Dispose()
		{
			Finalize();
			GC.SuppressFinalize(this);
		}
	}
}
