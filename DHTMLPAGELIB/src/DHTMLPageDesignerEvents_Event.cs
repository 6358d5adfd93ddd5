/*
 * An event interface with no events, so nothing can be subscribed.
 */
using System;

namespace DHTMLPAGELIB 
{
	public interface DHTMLPageDesignerEvents_Event
	{
	}
}
