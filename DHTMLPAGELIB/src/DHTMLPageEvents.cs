using System;

namespace DHTMLPAGELIB 
{
	/// <summary>
	/// The page's source interface: each sink advised to the page's connection point implements it.
	/// </summary>
	public interface DHTMLPageEvents
	{
        void Load();
        void Unload();
	}
}
