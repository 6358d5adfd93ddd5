/*
 * Handler type for Load, called by the sink with no arguments.
 */
using System;

namespace DHTMLPAGELIB 
{
	public delegate void DHTMLPageEvents_LoadEventHandler();
}
