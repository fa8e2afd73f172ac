#region Using directives

using System;
using System.Windows.Forms;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Windows.Forms.Design;
using System.Drawing.Design;
using System.Text.RegularExpressions;

using Infragistics.Shared;

#endregion Using directives

namespace Infragistics.Win.Design
{
	/// <summary>
	/// Designer editor for regular expression string properties
	/// </summary>
	public class RegexUITypeEditor : UITypeEditor
	{
		#region Base Class Overrides

		/// <summary>
		/// Returns the edit style used by this editor
		/// </summary>
		/// <param name="context">Type context descriptor</param>
		/// <returns>UITypeEditorEditStyle.Modal</returns>
		public override UITypeEditorEditStyle GetEditStyle(ITypeDescriptorContext context)
		{
			return UITypeEditorEditStyle.Modal;
		}

		/// <summary>
		/// Called to edit the value using the supplied provider and context 
		/// </summary>
		/// <param name="context">Type context descriptor</param>
		/// <param name="provider">Service provider instance</param>
		/// <param name="value">The object value to edit</param>
		/// <returns>The original value if the dialog was not confirmed, otherwise the edited value</returns>
		public override object EditValue(ITypeDescriptorContext context, IServiceProvider provider, object value)
		{
			// Without a provider or editor service the value is returned unchanged.
			if (provider != null)
			{
				IWindowsFormsEditorService edSvc = provider.GetService(typeof(IWindowsFormsEditorService)) as IWindowsFormsEditorService;
				if (edSvc != null)
				{
					RegexUITypeEditorForm form = new RegexUITypeEditorForm( value as string );

					// The value is replaced only when the dialog returns OK; otherwise the
					// incoming value is returned unchanged.
					if ( edSvc.ShowDialog( form ) == DialogResult.OK )
					{
						value = form.Regex;
					}
				}
			}

			return value;
		}

		#endregion Base Class Overrides
	}
}
