/*
 * Tests the page event provider against DHTMLPage. Handlers run in subscription order, and
 * removing one unadvises only its sink. The first subscription asks for a fixed connection point
 * IID, and the constructor rejects objects that are not connection-point containers. Dispose
 * unadvises every sink.
 */
using System;
using System.Collections.Generic;
using DHTMLPAGELIB;
using DHTMLPageStub;
using Xunit;

namespace DHTMLPAGELIB.Tests
{
	public class DHTMLPageEventsTests
	{
        [Fact]
        public void HandlersHearThePageUntilRemoved()
        {
            DHTMLPage page = new DHTMLPage();
            DHTMLPageEvents_Event events = new DHTMLPageEvents_EventProvider(page);
            List<string> calls = new List<string>();
            DHTMLPageEvents_LoadEventHandler load1 = () => calls.Add("load1");
            events.Load += load1;
            events.Load += () => calls.Add("load2");
            events.Unload += () => calls.Add("unload");

            page.FireLoad();
            page.FireUnload();
            events.Load -= load1;
            page.FireLoad();

            // Sinks fire in cookie order, which is advise order, and after load1 is removed only
            // load2 answers Load.
            Assert.Equal(new[] { "load1", "load2", "unload", "load2" }, calls);
            // Three sinks were advised, and removing load1 unadvised one, leaving load2 and
            // unload.
            Assert.Equal(2, page.ConnectionPoint.Sinks.Count);
        }

        [Fact]
        public void AsksThePageForTheDHTMLPageEventsConnectionPoint()
        {
            DHTMLPage page = new DHTMLPage();
            DHTMLPageEvents_Event events = new DHTMLPageEvents_EventProvider(page);

            // The IID is recorded only when this first subscription runs Init, because
            // constructing the provider alone does not query the page.
            events.Load += () => { };

            Assert.Equal(new Guid("9012a7b7-f56e-11d0-8043-00c04fb6c701"), page.ConnectionPoint.Iid);
        }

        [Fact]
        public void RefusesAnObjectThatIsNoConnectionPointContainer()
        {
            // The cast runs in the constructor, before any subscription.
            Assert.Throws<InvalidCastException>(() => new DHTMLPageEvents_EventProvider(new object()));
        }

        [Fact]
        public void DisposeUnadvisesEverySink()
        {
            DHTMLPage page = new DHTMLPage();
            DHTMLPageEvents_EventProvider provider = new DHTMLPageEvents_EventProvider(page);
            DHTMLPageEvents_Event events = provider;
            events.Load += () => { };
            events.Load += () => { };
            events.Unload += () => { };

            // Marshal.ReleaseComObject throws for the managed stand-in, after every sink is unadvised.
            Assert.Throws<ArgumentException>(() => provider.Dispose());
            Assert.Empty(page.ConnectionPoint.Sinks);
        }
	}
}
