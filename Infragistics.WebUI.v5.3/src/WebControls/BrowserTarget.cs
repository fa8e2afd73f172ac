using System;

namespace Infragistics.WebUI.WebControls
{
	/// <summary>
	/// An enum that defines the type of browser the client-side should be targeting.
	/// </summary>
	public enum BrowserTarget
	{
		/// <summary>
		/// Specifies that the client-side objects should target an 'up-level' browser. 
		/// In Version 4 of IE and Netscape, 'up-level' refers to browsers that support 
		/// layers, XML data islands, HTML 4 and the full 'W3C DOM'.
		/// </summary>
		UpLevel = 0,
		/// <summary>
		/// Specifies that the client-side objects should target a 'down-level' browser. 
		/// 'Down-level' refers to previous versions of Version 4 IE and Netscape.
		/// </summary>
		DownLevel,
		/// <summary>
		/// Specifies that the client-side objects should target the browser according to what the browser supports.
		/// </summary>
		Auto
	}
}
