/*
 * Bridges the COM connection point of a page event source to the .NET Load and Unload events. Each
 * added handler gets its own sink helper, which is advised on the connection point and kept in a
 * list together with its cookie. Removing a handler finds the first helper holding an equal
 * delegate, unadvises it and drops it. The connection point is looked up on the first add and
 * released when the last helper goes or on Dispose, so the list and the connection point become
 * null together. All changes run under a lock on the instance.
 */
using System;
using System.Runtime.InteropServices;
using System.Collections;

namespace DHTMLPAGELIB 
{
	internal sealed partial class DHTMLPageEvents_EventProvider : DHTMLPageEvents_Event, IDisposable
	{
        private UCOMIConnectionPointContainer m_ConnectionPointContainer;
        private ArrayList m_aEventSinkHelpers;
        private UCOMIConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Runs only while the connection point is null. The byte array is the interface id of the
        /// events whose connection point is requested, and a fresh helper list is started alongside
        /// it.
        /// </summary>
        private void Init()
        {
            Guid tmpGuid;
            tmpGuid = new Guid(new byte[] {
                                              0xb7, 0xa7, 0x12, 0x90, 0x6e, 0xf5, 0xd0, 0x11,
                                              0x80, 0x43, 0x00, 0xc0, 0x4f, 0xb6, 0xc7, 0x01
                                          });
            m_ConnectionPointContainer.FindConnectionPoint(ref tmpGuid, out m_ConnectionPoint);
            m_aEventSinkHelpers = new ArrayList();
        }
        public void add_Unload(DHTMLPageEvents_UnloadEventHandler handler)
        {
            lock(this)
            {
                // The first add, or the first add after the last remove, reconnects here.
                if(null == m_ConnectionPoint)
                    Init();
                // There is one helper per add, even when the same delegate is added twice, so each
                // add needs its own matching remove.
                DHTMLPageEvents_SinkHelper helper = new DHTMLPageEvents_SinkHelper();
                int cookie   = 0;
                // Advise registers the helper as a sink and returns a cookie. The cookie is stored
                // on the helper because Unadvise needs it later.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_UnloadDelegate  = handler;
                m_aEventSinkHelpers.Add(helper);
            }
        }
                        
        public void remove_Unload(DHTMLPageEvents_UnloadEventHandler handler)
        {
            lock(this)
            {
                int index = 0;
                // The list is null before the first add and after the last remove: nothing to remove.
                int count = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
                DHTMLPageEvents_SinkHelper helper;
                while(index < count)
                {
                    helper = (DHTMLPageEvents_SinkHelper)m_aEventSinkHelpers[index];
                    // Helpers whose Unload delegate is null are skipped. Delegate equality
                    // compares target and method, so a new delegate for the same method and target
                    // still matches.
                    if( (null != helper.m_UnloadDelegate) && 
                         helper.m_UnloadDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                        // count was read before RemoveAt, so 1 means the helper just removed was
                        // the last one. With one helper listed, count is 1 and the connection
                        // point is released. With two, count is 2 and it stays.
                        if(count == 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        // Only the first matching helper is removed per call.
                        break;
                    }
                    ++index;
                }
            }
        }
        public void add_Load(DHTMLPageEvents_LoadEventHandler handler)
        {
            lock(this)
            {
                if(null == m_ConnectionPoint)
                    Init();
                DHTMLPageEvents_SinkHelper helper = new DHTMLPageEvents_SinkHelper();
                int cookie   = 0;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_LoadDelegate  = handler;
                m_aEventSinkHelpers.Add(helper);
            }
        }
                        
        public void remove_Load(DHTMLPageEvents_LoadEventHandler handler)
        {
            lock(this)
            {
                int index = 0;
                // The list is null before the first add and after the last remove: nothing to remove.
                int count = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
                DHTMLPageEvents_SinkHelper helper;
                while(index < count)
                {
                    helper = (DHTMLPageEvents_SinkHelper)m_aEventSinkHelpers[index];
                    // This uses the same matching as remove_Unload, applied to the Load delegate.
                    if( (null != helper.m_LoadDelegate) && 
                         helper.m_LoadDelegate.Equals(handler))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                        if(count == 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                    ++index;
                }
            }
        }
        /// <summary>
        /// The explicit interface events route subscription through the add and remove methods, so
        /// all bookkeeping happens under the lock.
        /// </summary>
        event DHTMLPageEvents_LoadEventHandler DHTMLPageEvents_Event.Load
        {
            add { add_Load(value); }
            remove { remove_Load(value); }
        }
        event DHTMLPageEvents_UnloadEventHandler DHTMLPageEvents_Event.Unload
        {
            add { add_Unload(value); }
            remove { remove_Unload(value); }
        }
        public DHTMLPageEvents_EventProvider(Object container)
		{
			// The container is only cast and stored. No COM call is made until a handler is added.
			m_ConnectionPointContainer = (UCOMIConnectionPointContainer)container;
		}

        private void Finalize()
        {
            lock(this)
            {
                // Null means nothing is connected, so a second Dispose, or one with no handlers,
                // does nothing.
                if(null != m_ConnectionPoint)
                {
                    int index = 0;
                    int count = m_aEventSinkHelpers.Count;
                    DHTMLPageEvents_SinkHelper helper;
                    while(index < count)
                    {
                        helper = (DHTMLPageEvents_SinkHelper)m_aEventSinkHelpers[index];
                        // Every remaining sink is unadvised before the connection point is
                        // released.
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                        ++index;
                    }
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
