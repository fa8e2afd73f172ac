using System;
using System.Collections;					// for ArrayList
using System.ComponentModel;
using System.Drawing.Design;
using System.Windows.Forms;
using System.Windows.Forms.Design;

using Infragistics.Win;

namespace Infragistics.Win.Design
{
	/// <summary>
	/// Lets the user select or reset the alpha level in the AppearanceData structure.
	/// </summary>
	[System.Runtime.InteropServices.ComVisible(false)]
	public class AlphaLevelEditor : UITypeEditor
	{
		private IWindowsFormsEditorService edSvc = null;
		private AlphaLevelEditorForm alphaLevelEditorForm = null;
		/// <summary>
		/// -1 means no level was chosen; any value above it replaces the edited value.
		/// </summary>
		private short selectedAlphaLevel = -1;
		
		/// <summary>
		/// Gets the editing style of the Edit method.
		/// </summary>
		public override UITypeEditorEditStyle GetEditStyle(ITypeDescriptorContext context)
		{
			return UITypeEditorEditStyle.DropDown;
		}

		/// <summary>
		/// Edits the specifed value using the editor style provided by the GetEditStyle method.
		/// </summary>
		public override object EditValue(ITypeDescriptorContext context, IServiceProvider provider, object value) 
		{
			if (context != null && context.Instance != null && provider != null) 
			{
				this.edSvc = (IWindowsFormsEditorService)provider.GetService (typeof(IWindowsFormsEditorService));
				if (this.edSvc != null) 
				{
					// Value is read without a null check, and only exact Int16 values open the
					// picker.
					if( value.GetType() == typeof( Int16 ) ) 
					{
						// instantiate a new AlphaLevelEditorForm
						this.alphaLevelEditorForm = new AlphaLevelEditorForm((short)value);

						// The form must not be top-level to be hosted inside the drop-down.
						this.alphaLevelEditorForm.TopLevel = false;

						this.alphaLevelEditorForm.OnAlphaLevelChanged += new AlphaLevelEditorForm.OnAlphaLevelChangedEventHandler(this.OnAlphaLevelChanged );

						this.selectedAlphaLevel = -1;

						// Blocks until the drop-down closes; the chosen level arrives through
						// OnAlphaLevelChanged meanwhile.
						this.edSvc.DropDownControl( this.alphaLevelEditorForm );

						// selectedAlphaLevel is reset to -1 before each drop-down, so only a level
						// picked now replaces the value.
						if ( this.selectedAlphaLevel > -1 )
							value = this.selectedAlphaLevel;
					}
				}
			}
			return value;
		}

		/// <summary>
		/// Override to specify whether the object wants to handle 
		/// painting.   If true, the editor can paint on the value
		/// anywhere in the rect.  Clipping occurrs outside of the rect.
		/// </summary>
		/// <param name="context"></param>
		/// <returns></returns>
		public override bool GetPaintValueSupported(ITypeDescriptorContext context)
		{
			return false;
		}

		/// <summary>
		/// Subscription to the OnAlphaLevelChanged of the AlphaLevelEditorForm.
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void OnAlphaLevelChanged(object sender, AlphaLevelEditorForm.AlphaLevelChangedEventArgs e)
		{
			this.selectedAlphaLevel = e.AlphaLevel;
		}
	}
}
