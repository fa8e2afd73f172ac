/*
 * Drop-down list editor for mask properties that offers the mask/description pairs built by the
 * property's MaskTypeConverter. When a pair is picked, it is stored back as the plain mask string.
 */
using System;
using System.Windows.Forms;
using System.Windows.Forms.Design;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.ComponentModel.Design.Serialization;
using Infragistics.Shared;


namespace Infragistics.Win
{
	/// <summary>
	/// Strongly Typed UIEditor. Intended for internal use. Not designed for
	/// general public consuption.
	/// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public class MaskUITypeEditor : UITypeEditorListBase
	{
		/// <summary>
		/// The horizontal scrollbar lets long "mask : description" entries be scrolled rather than
		/// cut off at the fixed width.
		/// </summary>
		protected override void InitializeListBox(ListBox listbox)
		{
			base.InitializeListBox(listbox);
			listbox.HorizontalScrollbar = true;
			
			// this includes the border of the control
			listbox.Width = 300;

			// adjust for the horizontal scroll bar
			listbox.Height = listbox.PreferredHeight + 2 * SystemInformation.HorizontalScrollBarHeight;
		}

		protected override object[] GetListItems(ITypeDescriptorContext context, IServiceProvider provider, object value, ref object currentEntry)
		{
			if (context != null && context.PropertyDescriptor != null)
			{
				// Masks are listed only when the property's converter is a MaskTypeConverter;
				// GetStandardMasks may itself return null. Any other case gives an empty list.
				MaskTypeConverter tc = context.PropertyDescriptor.Converter as MaskTypeConverter;
				if (tc != null)
				{
					return tc.GetStandardMasks(context);
				}
			}
			object[] ret = new object[] {};
			return ret;
		}

		protected override object ValidateEditItem(ITypeDescriptorContext context, IServiceProvider provider, object value, object selectedEntry)
		{
			// Unwraps a chosen pair to its mask string so the property receives a string. Any
			// other selection is returned unchanged.
			if (selectedEntry is MaskTypeConverter.MaskDescPair)
				return ((MaskTypeConverter.MaskDescPair)selectedEntry).mask;
			return selectedEntry;
		}

	}
}
