using System;

namespace DHTMLPAGELIB 
{
	/// <summary>
	/// One sink per subscribed handler: only the delegate of the event it was added for is set.
	/// </summary>
	internal sealed class DHTMLPageEvents_SinkHelper : DHTMLPageEvents
	{
        public int m_dwCookie;
        public DHTMLPageEvents_LoadEventHandler m_LoadDelegate;
        public DHTMLPageEvents_UnloadEventHandler m_UnloadDelegate;

        public void Load()
        {
            if(null != m_LoadDelegate)
                m_LoadDelegate();
        }
        public void Unload()
        {
            if(null != m_UnloadDelegate)
                m_UnloadDelegate();
        }
	}
}
