/*
 * Offers a drop-down list of eight fixed cursor names in the property grid and returns the one
 * picked. EditValue gets the editor service from the provider, keeps it in a field and shows the
 * list. A click, or a Return key the nested list box turns into a click, closes the drop-down
 * through that stored service, after which the selected item becomes the new value.
 */
using System;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Drawing.Design;
using System.Windows.Forms;
using System.Windows.Forms.Design;
using System.Web.UI.Design;
using System.Web.UI.WebControls;
using System.Runtime.InteropServices;

namespace Infragistics.WebUI.UltraWebListbar
{
	/// <summary>
	/// Drop-down editor for choosing a cursor name.
	/// </summary>
	public sealed class CursorUIEditor : System.Drawing.Design.UITypeEditor
	{
		/// <summary>
		/// Return would otherwise not reach OnKeyDown; claiming it as an input key lets it act like
		/// a click, which closes the drop-down.
		/// </summary>
		private class CursorEditorListBox : System.Windows.Forms.ListBox
		{
			private CursorUIEditor editor;

			internal CursorEditorListBox(CursorUIEditor editor)
			{
				this.editor = editor;
				this.Visible = true;
				this.IntegralHeight = false;
				this.BorderStyle = System.Windows.Forms.BorderStyle.None;
			}

			protected override bool IsInputKey(System.Windows.Forms.Keys keyData)
			{
				if (keyData == Keys.Return)	
					return true;
				return base.IsInputKey(keyData);
			}

			protected override void OnKeyDown(System.Windows.Forms.KeyEventArgs e)
			{
				if ( e.KeyCode == Keys.Return ) 
				{
					this.OnClick( EventArgs.Empty );
				}
				else 
				{
					base.OnKeyDown( e );
				}
			}
		}

		#region Data Members

		/// <summary>
		/// Set by EditValue and read by OnListClick, so a click can close the drop-down this editor
		/// opened.
		/// </summary>
		private IWindowsFormsEditorService edSvc = null;

		#endregion Data Members

		#region Constructor

		public CursorUIEditor()
		{
		}

		#endregion Constructor

		#region Methods

		private System.Windows.Forms.ListBox CreateListBox( ITypeDescriptorContext context, object value )
		{
			CursorEditorListBox cel = new CursorEditorListBox(this);
			cel.Click += new EventHandler(OnListClick);
			this.FillValues( cel, context, (string)value );
			return cel;
		}

		/// <summary>
		/// Shows the list of cursor names and returns the chosen one.
		/// </summary>
		/// <param name="context"></param>
		/// <param name="provider"></param>
		/// <param name="value"></param>
		/// <returns>The cursor name selected in the list.</returns>
		[ComVisible(false)]		
		public override object EditValue( ITypeDescriptorContext context, IServiceProvider provider, object value )
		{
			// Without an instance, a provider or the editor service, the incoming value is
			// returned unchanged.
			if ( ( context != null ) && ( context.Instance != null ) && ( provider != null ) )
			{
				edSvc = ( IWindowsFormsEditorService )provider.GetService( typeof( IWindowsFormsEditorService ) );

				if ( edSvc != null )
				{
					System.Windows.Forms.ListBox list = CreateListBox( context, value );

					edSvc.DropDownControl( list );

					// From within the DropDownControl() call, 'value' will
					// get set to the value the user selected from the
					// ListBox.
					//
					if ( list.SelectedItem != null )
						value = list.SelectedItem;
				}
			}

			// If nothing was selected, the original value comes back.
			return value;
		}

		/// <summary>
		/// context and value are not read; the list is the same each time and nothing is
		/// preselected.
		/// </summary>
		private void FillValues(System.Windows.Forms.ListBox listBox, ITypeDescriptorContext context, string value)
		{
			listBox.Items.Add( "auto" );
			listBox.Items.Add( "hand" );
			listBox.Items.Add( "default" );
			listBox.Items.Add( "move" );
			listBox.Items.Add( "crosshair" );
			listBox.Items.Add( "text" );
			listBox.Items.Add( "wait" );
			listBox.Items.Add( "help" );
		}

		[ComVisible(false)]		
		public override UITypeEditorEditStyle GetEditStyle( ITypeDescriptorContext context )
		{
    			
			// Without an instance it falls back to the base style, so no drop-down is offered.
			if ( context != null && context.Instance != null )
				return UITypeEditorEditStyle.DropDown;
			else
				return base.GetEditStyle( context );
		}

		[ComVisible(false)]		
		public override bool GetPaintValueSupported( ITypeDescriptorContext context )
		{
			// No small preview is painted next to the value in the grid.
			return false;
		}
	
		private void OnListClick(object sender, EventArgs e)
		{
			if (edSvc != null)
				edSvc.CloseDropDown();
		}

		#endregion Methods
	}
}
