/*
 * Drives a page's Load and Unload events through the event provider: three handlers are
 * subscribed, both events fired, one Load handler removed and both fired again, then the provider
 * disposed. The provider connects to the page only on the first subscription, and each handler
 * becomes its own advised sink on the page's connection point.
 */
using System;
using DHTMLPAGELIB;
using DHTMLPageStub;

namespace DHTMLPageExample
{
	class Program
	{
        static void Main()
        {
            DHTMLPage page = new DHTMLPage();
            DHTMLPageEvents_EventProvider provider = new DHTMLPageEvents_EventProvider(page);
            // The provider implements these events explicitly, so += and -= must go through this
            // interface.
            DHTMLPageEvents_Event events = provider;

            DHTMLPageEvents_LoadEventHandler first = () => Console.WriteLine("  Load handler 1 called");
            events.Load += first;
            events.Load += () => Console.WriteLine("  Load handler 2 called");
            events.Unload += () => Console.WriteLine("  Unload handler called");
            // Prints 3, one sink per handler.
            Console.WriteLine("Advised sinks: " + page.ConnectionPoint.Sinks.Count);

            Console.WriteLine("Page fires Load:");
            page.FireLoad();
            Console.WriteLine("Page fires Unload:");
            page.FireUnload();

            events.Load -= first;
            // Prints 2.
            Console.WriteLine("Load handler 1 removed; advised sinks: " + page.ConnectionPoint.Sinks.Count);
            Console.WriteLine("Page fires Load:");
            page.FireLoad();
            Console.WriteLine("Page fires Unload:");
            page.FireUnload();

            try
            {
                provider.Dispose();
            }
            catch(ArgumentException ex)
            {
                // Dispose unadvises every sink, then Marshal.ReleaseComObject refuses the managed stand-in.
                Console.WriteLine("Dispose: " + ex.GetType().Name + ": " + ex.Message);
            }
            Console.WriteLine("Advised sinks after Dispose: " + page.ConnectionPoint.Sinks.Count);
        }
	}
}
