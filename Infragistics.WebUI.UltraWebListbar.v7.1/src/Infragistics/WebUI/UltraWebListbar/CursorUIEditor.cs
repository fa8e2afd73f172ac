/*
 * Offers a design-time drop-down list of fixed cursor names. EditValue gets the editor service
 * from the provider, builds the list, and shows it with DropDownControl, which returns once the
 * drop-down closes. A click, or Enter through the nested list box, calls OnListClick, which closes
 * the drop-down through the same service stored in edSvc. The selected string is returned, or the
 * incoming value if nothing was picked.
 */
#region Using directives

using System;
using System.ComponentModel;
using System.Drawing.Design;
using System.Windows.Forms;
using System.Web.UI;
using System.Web.UI.Design;

using System.Windows.Forms.Design;
#endregion

namespace Infragistics.WebUI.UltraWebListbar
{
	/// <summary>
	/// Summary description for CursorUIEditor.
	/// </summary>
	public sealed class CursorUIEditor : UITypeEditor
	{
		/// <summary>
		/// Assigned in EditValue and read by OnListClick to close the drop-down. It keeps its value
		/// from the last edit.
		/// </summary>
		private IWindowsFormsEditorService edSvc = null;

		public CursorUIEditor()
		{
		}

		private ListBox CreateListBox(ITypeDescriptorContext context, object value)
		{
			CursorEditorListBox listbox = new CursorEditorListBox(this);
			listbox.Click += new EventHandler(OnListClick);

			FillValues(listbox, context, (string)value);

			return listbox;
		}

		[System.Runtime.InteropServices.ComVisibleAttribute(false)]
		public override System.Object EditValue(System.ComponentModel.ITypeDescriptorContext context, System.IServiceProvider provider, System.Object value)
		{
			// Without a context instance or a provider, no list is shown and the value is returned
			// unchanged.
			if (context != null 
				&& context.Instance != null 
				&& provider != null)
			{
				
				this.edSvc = (IWindowsFormsEditorService)provider.GetService(typeof(IWindowsFormsEditorService));
				
				if (this.edSvc != null) 
				{
					ListBox listbox = CreateListBox(context, value);
					// Returns after OnListClick calls CloseDropDown or the user dismisses the
					// drop-down.
					edSvc.DropDownControl(listbox);

					// If nothing was picked, SelectedItem is null, and the existing value is kept.
					if (listbox.SelectedItem != null)
						value = listbox.SelectedItem;
				}
			}
			
			return value;
		}

		/// <summary>
		/// The same eight names are added in this order on every call.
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

		[System.Runtime.InteropServices.ComVisibleAttribute(false)]
		public override UITypeEditorEditStyle GetEditStyle(System.ComponentModel.ITypeDescriptorContext context)
		{
			// Mirrors the first two checks in EditValue, so the drop-down style is reported only
			// for a real instance.
			if (context != null 
				&& context.Instance != null) 
			{
				return UITypeEditorEditStyle.DropDown;
			}
			return base.GetEditStyle(context);
		}

		[System.Runtime.InteropServices.ComVisibleAttribute(false)]
		public override bool GetPaintValueSupported(System.ComponentModel.ITypeDescriptorContext context)
		{
			// No preview of the value is painted in the property grid.
			return false;
		}

		private void OnListClick(object sender, EventArgs e)
		{
			if (edSvc != null) edSvc.CloseDropDown();
		}

		private class CursorEditorListBox: ListBox
		{
			private CursorUIEditor editor;

			internal CursorEditorListBox(CursorUIEditor editor)
			{
				this.editor = editor;
				Visible = true;
				IntegralHeight = false;
				BorderStyle = BorderStyle.None;
			}

			protected override bool IsInputKey(Keys keyData)
			{
				// Treating Enter as an input key makes it reach OnKeyDown instead of being handled
				// by the surrounding drop-down.
				if (keyData == Keys.Enter) {
						return true;
				} else {
					return base.IsInputKey(keyData);
				}
			}
			
			protected override void OnKeyDown(KeyEventArgs e)
			{
				if (e.KeyCode == Keys.Enter) {
					// Enter reuses the click path, so it closes the drop-down and keeps the
					// current selection.
					this.OnClick(EventArgs.Empty);
				} else {
					base.OnKeyDown(e);
				}
			}
		}
	}
}
