using System;
using System.ComponentModel;
using System.Web.UI;
using System.Web.UI.WebControls;
using Infragistics.WebUI.Shared;

namespace Infragistics.WebUI.Shared
{
	/// <summary>
	/// An interface that allows a control to expose an object that can be used to render the value as the contents of an embedded cell or edit within an embedded cell's edit view
	/// </summary>
	[EditorBrowsable( EditorBrowsableState.Never )]
	public interface IProvidesEmbeddableEditor
	{
		/// <summary>
		/// Returns the id of the control (within the page where the editor instance resides) that implements this interface
		/// </summary>
		string EditorID { get; }

		/// <summary>
		/// Returns the clientid of the control (could be rendered on the page but hidden or could be pulled directly from the scripting) that implements this interface
		/// </summary>
		string EditorClientID { get; }
	
		
		/// <summary>
		/// Method to determine if the control can render out the value associated with a cell using the column whose data type is the object type supplied.
		/// Returns true if it can render out values of that type.
		/// </summary>
		/// <param name="type"></param>
		/// <returns></returns>
		bool CanEditType( System.Type type );

		/// <summary>
		/// Method to determine if the control can render out the value associated with a cell using the column whose data type is the object type supplied.
		/// Returns true if it can render out values of that type. Use if in a render-time scenario.
		/// </summary>
		/// <param name="type"></param>
		/// <returns></returns>
		bool CanRenderType( System.Type type );

        /// <summary>
        /// Called when rendering the cell that hosts the editor. The editor can provide specific rendering instructions if needed based on access to the 
        /// Value property of the <see cref="ValueHost"/> class. For example a checkbox editor may track true/false values and return 'true'/.'false' via this method. 
        /// The default is to use the ToString() method of the supplied object
        /// <see cref="ValueHost"/>
        /// </summary>
        /// <param name="value"></param>
        /// <returns></returns>
        string RenderValue( object value );
	}
}
