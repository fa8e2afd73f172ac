/*
 * Design-time drop-down editor that offers the strings "left", "center" and "right". EditValue
 * takes the Windows Forms editor service from the provider, builds the list box and shows it with
 * DropDownControl. A mouse click or Enter closes the drop-down through OnListClick, and the
 * selected string is then returned. Without a context instance, a provider or the service, the
 * value passes through unchanged.
 */
using System;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Drawing.Design;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using System.Windows.Forms.Design;

namespace Infragistics.WebUI.UltraWebListbar
{
    /// <summary>
    /// Type editor for choosing a text alignment
    /// </summary>
    public sealed class TextAlignEditor : UITypeEditor
	{        
        [ComVisible(false)]
		public override object EditValue(System.ComponentModel.ITypeDescriptorContext context, IServiceProvider provider, object value)
		{
			if(context != null && context.Instance != null && provider != null)
			{
				// The service is kept in a field so OnListClick can close the drop-down later.
				edSvc = (IWindowsFormsEditorService)provider.GetService(typeof(IWindowsFormsEditorService));
				if(edSvc != null)
				{
					ListBox listBox = CreateListBox(context, value);
					edSvc.DropDownControl(listBox);
					// If nothing was selected, the original value is returned unchanged.
					if (listBox.SelectedItem != null)
						value = listBox.SelectedItem;//value contains the selected string
				}
			}
			return value;
		}
		
		private ListBox CreateListBox(ITypeDescriptorContext context, object value)
		{
			TextAlignEditorListBox listBox = new TextAlignEditorListBox(this);
			listBox.Click += new EventHandler(OnListClick);
			this.FillValues(listBox, context, (string)value);
			return listBox;
		}
		/// <summary>
		/// The list holds the same three strings whatever the context or current value, and no
		/// entry is preselected.
		/// </summary>
		private void FillValues(ListBox listBox, ITypeDescriptorContext context, string value)
		{
			listBox.Items.Add("left");
			listBox.Items.Add("center");
			listBox.Items.Add("right");
		}
        [ComVisible(false)]
		public override UITypeEditorEditStyle GetEditStyle(ITypeDescriptorContext context)
		{
			// DropDown is offered only when there is an instance being edited; otherwise the base
			// style applies.
			if(context != null && context.Instance != null)
			{
				return UITypeEditorEditStyle.DropDown;
			}
			return base.GetEditStyle(context);
		}

		
		
		private IWindowsFormsEditorService edSvc = null;//Used to display the ListBox

        [ComVisible(false)]
		public override bool GetPaintValueSupported(ITypeDescriptorContext context)
		{
			return false;
		}

		
		private void OnListClick(object sender, System.EventArgs e)
		{
			if(edSvc != null)
			{
				edSvc.CloseDropDown();
			}
		}
		
		private class TextAlignEditorListBox : System.Windows.Forms.ListBox
		{
			
			private TextAlignEditor editor;
			
			internal TextAlignEditorListBox(TextAlignEditor editor)
			{
				this.editor = editor;
				this.Visible = true;
				this.IntegralHeight = false;
				this.BorderStyle = System.Windows.Forms.BorderStyle.None;
			}
			
			/// <summary>
			/// Marking Return as an input key lets Enter reach OnKeyDown instead of being consumed
			/// as a dialog key.
			/// </summary>
			protected override bool IsInputKey(Keys keyData)
			{
				if(keyData == Keys.Return)
				{
					return true;
				}
				return base.IsInputKey(keyData);
			}
			
			protected override void OnKeyDown(KeyEventArgs e)
			{
				if(e.KeyCode == Keys.Return)
				{
					// Enter raises Click, so OnListClick closes the drop-down just as a mouse
					// click does.
					this.OnClick(System.EventArgs.Empty);
				}
				else
				{
					base.OnKeyDown(e);
				}
			}
		}
	}
}
