/*
 * Design-time property editor for the toolbar: it opens a modal ToolbarEditorForm on the toolbar's
 * render properties and then tells the designer that the component changed.
 */
namespace Infragistics.WebUI.UltraWebToolbar
{
	using System;
	using System.ComponentModel;
	using System.Drawing.Design;
    using System.Runtime.InteropServices;

	#region ToolbarEditor Factory
	public sealed class ToolbarEditor : UITypeEditor
	{
		public ToolbarEditor() : base()
		{}
	
		[ComVisible(false)]
		public override object EditValue(ITypeDescriptorContext context, IServiceProvider provider, object value)
		{
			// Without a context instance or a service provider, no form opens and the value comes
			// back untouched.
			if (context!=null && context.Instance!=null && provider!=null)
			{
				UltraWebToolbar tb = (UltraWebToolbar) context.Instance;
		
				ToolbarEditorForm tbf = new ToolbarEditorForm();
				// The form edits the toolbar's RenderProps object in place, so the unchanged value
				// is returned and OnComponentChanged records the edit.
				tbf.RenderProps = tb.rp;

				tbf.ShowDialog();
				context.OnComponentChanged();
			}
			
			return value;
		}

		[ComVisible(false)]
		public override UITypeEditorEditStyle GetEditStyle(ITypeDescriptorContext context)
		{
			if (context!=null && context.Instance!=null)
				return UITypeEditorEditStyle.Modal;
			else
				return base.GetEditStyle(context);
		}

		[ComVisible(false)]
		public override bool GetPaintValueSupported(ITypeDescriptorContext context)
		{
			// No preview is painted next to the value in the property grid.
			return false;
		}
	}
	#endregion
}
