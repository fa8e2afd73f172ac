/*
 * Design-time drop-down editor that lets a property grid pick a cursor name from a fixed list.
 * EditValue fetches the Windows Forms editor service and keeps it in a field, then shows a list
 * box filled by FillValues. A click, or Enter through the nested list box, calls OnListClick,
 * which closes the drop-down through that stored service. The selected item then becomes the new
 * value.
 */
using System;
using System.ComponentModel;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
using System.Windows.Forms.Design;
using System.Drawing.Design;

namespace Infragistics.WebUI.UltraWebToolbar
{
	[System.ComponentModel.EditorBrowsable(EditorBrowsableState.Never)] 
	public sealed class CursorUIEditor : System.Drawing.Design.UITypeEditor
	{
		private class CursorEditorListBox: ListBox 
		{
			private CursorUIEditor editor;

			internal CursorEditorListBox( CursorUIEditor editor ): base()
			{
				this.editor = editor;
				this.Visible = true;
				this.IntegralHeight = false;
				this.BorderStyle = BorderStyle.None;
			}

			/// <summary>
			/// Claiming Enter as an input key lets it reach OnKeyDown instead of being handled as a
			/// dialog key.
			/// </summary>
			protected override bool IsInputKey(Keys keyData) 
			{
				if ( keyData == Keys.Enter )
				{
					return true;
				}
				return base.IsInputKey(keyData);
			}

			protected override void OnKeyDown(KeyEventArgs e) 
			{
				if ( e.KeyCode == Keys.Enter )
				{
					// Enter is turned into a click, so it closes the drop-down the same way a
					// mouse click does.
					OnClick(EventArgs.Empty);
				}
				else
					base.OnKeyDown(e);
			}
		}

		private IWindowsFormsEditorService edSvc = null;

		#region Functions



		private ListBox CreateListBox( ITypeDescriptorContext context,
			object value ) 
		{
			ListBox	listBox = new CursorEditorListBox(this);
			listBox.Click += new EventHandler(this.OnListClick);
			FillValues(listBox, context, (string)value);
			return listBox;
		}
			
		[System.Runtime.InteropServices.ComVisible(false)]
		public override object EditValue(ITypeDescriptorContext context,
			System.IServiceProvider provider, object value) 
		{
			// Without a context instance, a provider or the editor service, the value is returned
			// unchanged.
			if (context != null && context.Instance != null && provider != null) 
			{
				edSvc = (IWindowsFormsEditorService)provider.GetService(typeof(IWindowsFormsEditorService));
				if (edSvc != null) 
				{
					ListBox lb = CreateListBox(context, value);
					edSvc.DropDownControl(lb);
					// If nothing is selected when the dropdown closes, SelectedItem is null and
					// the existing value is kept.
					if (lb.SelectedItem != null)
						value = lb.SelectedItem;
				}
			}
			return value;
		}

		/// <summary>
		/// The context and current value are not used; the list always holds the same eight names.
		/// </summary>
		private void FillValues(ListBox listBox, ITypeDescriptorContext context, string value)
		{
			listBox.Items.Add("auto");
			listBox.Items.Add("hand");
			listBox.Items.Add("default");
			listBox.Items.Add("move");
			listBox.Items.Add("crosshair");
			listBox.Items.Add("text");
			listBox.Items.Add("wait");
			listBox.Items.Add("help");
		}

		[System.Runtime.InteropServices.ComVisible(false)]
		public override UITypeEditorEditStyle GetEditStyle(ITypeDescriptorContext context) 
		{
			// The drop-down style is offered only when a context with an instance exists, matching
			// the check in EditValue.
			if (context != null && context.Instance != null) 
			{
				return UITypeEditorEditStyle.DropDown;
			}
			return base.GetEditStyle(context);
		}

		[System.Runtime.InteropServices.ComVisible(false)]
		public override bool GetPaintValueSupported( ITypeDescriptorContext context )
		{
			return false;
		}

		private void OnListClick(object sender, EventArgs e) 
		{
			if ( edSvc != null ) 
			{
				edSvc.CloseDropDown();
			}
		}
		#endregion
	}
}
