#region Using directives
using System;
using System.Drawing.Design;
using System.Windows.Forms;
using System.Windows.Forms.Design;
using System.Windows.Forms.Design.Behavior;
#endregion // Using directives

namespace Infragistics.Win.UltraWinTree
{
	// Component Rules: Component provides a UITypeEditor
	//
	/// <summary>
	/// Used to edit <see cref="Infragistics.Win.UltraWinTree.TreeNodesCollection"/>. 
	/// </summary>
	/// <remarks>
	/// <para class="body">
	/// <see cref="Infragistics.Win.UltraWinTree.TreeNodesCollection"/> are edited using a standard property grid in Visual Studio. The popup used to edit them is the <see cref="Infragistics.Win.UltraWinTree.NodePropertyEditor"/> control.</para>
	/// </remarks>
	public class TreeNodeEditor : UITypeEditor
	{
		/// <summary>
		/// Kept as a field, but set again on every edit, so it only holds the service of the latest
		/// edit.
		/// </summary>
		private IWindowsFormsEditorService edSvc = null;
			
		/// <summary>
		/// Initializes a new <see cref="Infragistics.Win.UltraWinTree.TreeNodeEditor"/>
		/// </summary>
		public TreeNodeEditor() : base()
		{

		}

		/// <summary>
		/// Retrieves the editing style of the Edit method.
		/// </summary>
		/// <param name="context">An <see cref="System.ComponentModel.ITypeDescriptorContext"/> that can be used to gain additional context information.</param>
		/// <returns>As UITypeEditorEditStyle value that indicates the style of editor used by the <see cref="EditValue(System.ComponentModel.ITypeDescriptorContext, System.IServiceProvider, object)"/> method.</returns>
		/// <remarks>
		/// <p class="body">If the UITypeEditor does not support this method, then <see cref="System.Drawing.Design.UITypeEditor.GetEditStyle(System.ComponentModel.ITypeDescriptorContext)"/> will return <see cref="System.Drawing.Design.UITypeEditorEditStyle.None"/>.</p>
		/// </remarks>
		public override UITypeEditorEditStyle GetEditStyle(System.ComponentModel.ITypeDescriptorContext context) 
		{
			// Modal makes the property grid show a button that calls EditValue.
			return System.Drawing.Design.UITypeEditorEditStyle.Modal;
		}

		/// <summary>
		/// Edits the specified object's value using the editor style indicated by the <see cref="GetEditStyle(System.ComponentModel.ITypeDescriptorContext)"/> method. 
		/// </summary>
		/// <param name="context">An <see cref="System.ComponentModel.ITypeDescriptorContext"/> that can be used to gain additional context information.</param>
		/// <param name="provider">An <see cref="System.IServiceProvider"/> that this editor can use to obtain services.</param>
		/// <param name="value">The object to edit.</param>
		/// <returns>The new value of the object. If the value of the object has not changed, this should return the same object it was passed.</returns>
		public override object EditValue(System.ComponentModel.ITypeDescriptorContext context, IServiceProvider provider, object value)
		{
			TreeNodesCollection coll = value as TreeNodesCollection;

			// A value that is not a TreeNodesCollection is passed back untouched.
			if (coll == null)
				return value;

			// Nodes that come from data binding cannot be edited here, so a warning is shown and
			// the value is returned unchanged.
			if (coll.Control.BoundRootDescendantCount > 0)
			{
				// Use the UI service.
				//
				IUIService uiSvc = provider == null ? null : provider.GetService( typeof( IUIService ) ) as IUIService;
				// The dialog is owned by the designer's window when IUIService is available, and
				// by the tree control otherwise.
				MessageBox.Show( uiSvc == null ? (IWin32Window)coll.Control : uiSvc.GetDialogOwnerWindow(),
					Infragistics.Shared.SR.GetString( "NodesCollectionEditor_CannotModifyNodes" ),
					"Infragistics UltraWinTree", MessageBoxButtons.OK );
				return value;
			}

			// No check for a null provider here, unlike the IUIService lookup above.
			edSvc = (IWindowsFormsEditorService)
				provider.GetService(typeof(IWindowsFormsEditorService));

			
			// The dialog edits the control's nodes in place, so the same collection is returned
			// whatever the dialog result.
			NodePropertyEditor nodePropEditor = new NodePropertyEditor( ((TreeNodesCollection)value).Control );

			
			// 	Popup the addition editor
			edSvc.ShowDialog( nodePropEditor );

			// release the editor
			nodePropEditor.Dispose();
				
			// Returning the same instance tells the property grid the property reference did not
			// change.
			return value;
		}
	}
}
