using System.Web.UI;
using System.Drawing.Design;

namespace Infragistics.WebUI.Shared
{
	/// <summary>
	/// Extends ITemplate interface to expose a method that returns the contentsupported by a template.
	/// </summary>
	public interface ISupportEnhancedTemplates
	{
		/// <summary>
		/// Returns or sets the Template that determines the structure of the control below the header area.
		/// </summary>
		ITemplate Template{ get; set; }

		/// <summary>
		/// Returns the placeholder id for this object to use when rending editable regions.
		/// </summary>
		string EditableContentID{ get; }
	}
}
