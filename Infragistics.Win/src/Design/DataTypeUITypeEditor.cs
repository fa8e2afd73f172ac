using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using System.Drawing.Design;
using System.Windows.Forms.Design;
using Infragistics.Win;

namespace Infragistics.Win.Design
{
	/// <summary>
	/// This UITypeEditor will invoke a dropdown list containing a list of Types that a user may select
	/// for displaying in a specified EmbeddableEditor.
	/// </summary>
	public class DataTypeUITypeEditor : UITypeEditor
	{
		#region Private members
		
		/// <summary>
		/// A reference to the IWindowsFormEditorService that allows the editor to control its dropdown.
		/// </summary>
		private IWindowsFormsEditorService edSvc = null;

		#endregion

		#region Overridden Properties/Methods 

		#region GetEditStyle

		/// <summary>
		/// Gets the editing style of the Edit method.
		/// </summary>
		/// <param name="context">An ITypeDescriptorContext that can be used to gain additional context information. </param>
		/// <returns></returns>
		public override UITypeEditorEditStyle GetEditStyle(ITypeDescriptorContext context)
		{
			return UITypeEditorEditStyle.DropDown;
		}

		#endregion GetEditStyle

		#region EditValue

		/// <summary>
		/// Edits the specified object's value using the editor style indicated by GetEditStyle.
		/// </summary>
		/// <param name="context">An ITypeDescriptorContext that can be used to gain additional context information. </param>
		/// <param name="provider">An IServiceProvider that this editor can use to obtain services.</param>
		/// <param name="value">The object to edit.</param>
		/// <returns>The new value of the object. If the value of the object has not changed, this should return the same object it was passed.</returns>
		public override object EditValue(ITypeDescriptorContext context, IServiceProvider provider, object value) 
		{
			if (context != null && context.Instance != null && provider != null) 
			{

				// The service is stored in a field so OnListClick can close the drop-down later.
				// That means one editor instance serves one drop-down at a time.
				edSvc = (IWindowsFormsEditorService)provider.GetService(typeof(IWindowsFormsEditorService));
				if (edSvc != null) 
				{
					// The list gets a copy of Types, so an override can return a shared array
					// without the list changing it.
					object[] list = new object[Types.Length];
					Types.CopyTo(list,0);

					object t = typeof(string).GetType(); // I just want a non-null object

					DropDownListBox lb = new DropDownListBox(list,t);
					lb.Click += new EventHandler(OnListClick);

					// Shrink the dropdown to the preferred height of the list
					// when that is smaller than the current height
					if (lb.PreferredHeight < lb.Height)
						lb.Height = lb.PreferredHeight;

					// Blocks until the drop-down closes, either by a click or by the user
					// dismissing it.
					edSvc.DropDownControl((Control)lb);

					// The value changes only when an item was actually clicked. Dismissing the
					// drop-down keeps the original value.
					if (null != lb.SelectedItem && lb.WasItemClicked)
					{   
						value = lb.SelectedItem as Type;
					}
				}
			}
			return value;
		}

		#endregion EditValue

		#region OnListClick

		/// <summary>
		/// Allows processing of parent-specific code after the IWindowsFormsEditorService has been used by the dropdown.
		/// </summary>
		/// <param name="sender">The object that fired the event.</param>
		/// <param name="e">The accompanying event parameters.</param>
		private void OnListClick(object sender, EventArgs e)
		{
			if (edSvc!=null)
				edSvc.CloseDropDown();
		}

		#endregion OnListClick

		#endregion Overridden Properties/Methods

		#region Properties

		#region Public Properties

		#region Types

		/// <summary>
		/// Gets a list of types to be displayed in a dropdown list.
		/// </summary>
		protected virtual Type[] Types
		{
			get
			{
				Type[] types = new Type[]
					{
						typeof(string),
						typeof(bool),
						typeof(int),
						typeof(double),
						typeof(Single),
						typeof(DateTime),
						typeof(UInt32),
						typeof(Int64),
						typeof(Int16),
						typeof(UInt64),
						typeof(UInt16),
						typeof(decimal),
						typeof(byte),
						typeof(SByte),
						typeof(System.Guid),
						typeof(System.Drawing.Color),
						typeof(object),
						typeof(Bitmap),
					};
				return types;
			}
		}

		#endregion Types

		#endregion Public Properties

		#endregion Properties
	}
}
