/*
 * Makes the ASP.NET parser drop whitespace-only literals between child tags.
 */
using System.Web.UI;

namespace Infragistics.WebUI.UltraWebToolbar
{
	public class MySubObjectBuilder : ControlBuilder
	{
		public override bool AllowWhitespaceLiterals()
		{
			return false;
		}
	}
}
