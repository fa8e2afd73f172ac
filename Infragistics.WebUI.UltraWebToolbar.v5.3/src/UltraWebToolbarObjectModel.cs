/*
 * Declares two public enums: text alignment choices and browser target levels.
 */
using System.Drawing.Design;
using System.Web;
using System.Web.UI;

namespace Infragistics.WebUI.UltraWebToolbar
{
	public enum TextAlign
	{
		Left,
		Center,
		Right,
		Justify
	}

	// Browser target options
	public enum BrowserTarget
	{
		Auto,
		DownLevel,
		UpLevel
	}
}
