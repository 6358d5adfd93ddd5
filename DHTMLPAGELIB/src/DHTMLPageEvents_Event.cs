/*
 * Events a caller subscribes to for the page's Load and Unload.
 */
using System;

namespace DHTMLPAGELIB 
{
	public interface DHTMLPageEvents_Event
	{
        event DHTMLPageEvents_LoadEventHandler Load;
        event DHTMLPageEvents_UnloadEventHandler Unload;
	}
}
