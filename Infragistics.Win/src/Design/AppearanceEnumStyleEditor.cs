#region Using directives

using System;
using System.Drawing;

using System.Windows.Forms;
using System.Windows.Forms.Design;
using System.ComponentModel;
using Infragistics.Win;
using System.Collections;
using System.Drawing.Design;

using Infragistics.Win.Design;


#endregion Using directives

namespace Infragistics.Win.Design
{
	/// <summary>
	/// Base editor that displays a dropdown list of enum values with a painted preview.
	/// </summary>
	[System.Runtime.InteropServices.ComVisible(false)]
	public abstract class AppearanceEnumStyleEditor : System.Drawing.Design.UITypeEditor 
	{
		#region Private members

		/// <summary>
		/// The service is stored so the list's click handler can close the drop-down it opened.
		/// </summary>
		IWindowsFormsEditorService edSvc = null;
		Color backColor = Color.Empty;
		Color backColor2 = Color.Empty;

		#endregion Private members

		#region Public members

        /// <summary>
        /// Gets the type of the enum edited by this editor.
        /// </summary>
	    protected abstract Type EnumType{get;}
		#region BackColor

		/// <summary>
		/// Gets/Sets the BackColor
		/// </summary>
		protected Color BackColor
		{
			get{ return this.backColor; }
			set{ this.backColor = value; }
		}

		#endregion // BackColor

		#region BackColor2

		/// <summary>
		/// Gets/Sets the BackColor2
		/// </summary>
		protected Color BackColor2
		{
			get{ return this.backColor2; }
			set{ this.backColor2 = value; }
		}

		#endregion // BackColor2

		#endregion Public members

		#region Base class overrides

		/// <summary>
		/// Enables GetEditValue support
		/// </summary>
		/// <param name="context"></param>
		/// <returns></returns>
		public override System.Drawing.Design.UITypeEditorEditStyle GetEditStyle(ITypeDescriptorContext context)
		{
			return System.Drawing.Design.UITypeEditorEditStyle.DropDown;
		}

		/// <summary>
		/// Displays a dropdown list of supported enums
		/// </summary>
		/// <param name="context"></param>
		/// <param name="provider"></param>
		/// <param name="value"></param>
		/// <returns></returns>
		public override object EditValue(ITypeDescriptorContext context, IServiceProvider provider, object value)
		{
			// Without an instance or provider there is nothing to edit, so the value comes back
			// unchanged.
			if (context != null && context.Instance != null && provider != null)
			{
				this.edSvc = (IWindowsFormsEditorService) provider.GetService (typeof(IWindowsFormsEditorService));

				// A value of another enum type is returned as is, since the list would be built
				// from the wrong values.
				if (this.edSvc != null && value != null && value.GetType() == this.EnumType)
				{
					// Colors are refreshed on every edit so the previews match the appearance
					// being edited now.
					InitializeMembers(context);

					DropDownListBox lb = this.CreateListBox((Enum)value);
					// Shrinks the list to its preferred height when it has fewer items than fit,
					// and never grows it.
					if (lb.PreferredHeight < lb.Height)
						lb.Height = lb.PreferredHeight;
					this.edSvc.DropDownControl (lb);
					// Only a click counts as a choice; closing the drop-down any other way keeps
					// the old value.
					if (lb.SelectedItem != null && lb.WasItemClicked)
						value = lb.SelectedItem;
				}
			}
			return value;
		}

		/// <summary>
		/// Specifies that PaintValue is supported
		/// </summary>
		/// <param name="context"></param>
		/// <returns></returns>
		public override bool GetPaintValueSupported(ITypeDescriptorContext context)
		{
			// Previews need the back colors of an AppearanceBase, so other instances get no
			// painted swatch.
			return ( context != null && context.Instance is AppearanceBase );
		}

		/// <summary>
		/// Paints the enum's preview
		/// </summary>
		/// <param name="e"></param>
		public override void PaintValue (System.Drawing.Design.PaintValueEventArgs e)
		{
			if (e.Value == null)
				return;

			// PaintValue can run without EditValue, so the colors must be loaded here as well.
			InitializeMembers (e.Context);

			this.PaintEnum ((Enum)e.Value, e.Bounds, e.Graphics);
		}

		#endregion Base class overrides

		#region Internal Methods

		/// <summary>
		/// Initializes the backcolors used for enum painting
		/// </summary>
		/// <param name="context"></param>
		protected virtual void InitializeMembers (ITypeDescriptorContext context)
		{
			// A null context or a non-appearance instance leaves the colors from the last call in
			// place.
			if (context != null)
			{
				AppearanceBase ab = context.Instance as AppearanceBase;

				if (ab != null)
				{
					this.backColor = ab.BackColor;
					this.backColor2 = ab.BackColor2;
				}
			}

			// Empty colors would paint an invisible preview, so they fall back to the control and
			// text system colors.
			if (this.backColor.IsEmpty)
				this.backColor = SystemColors.Control;

			if (this.backColor2.IsEmpty)
				this.backColor2 = SystemColors.ControlText;
		}

		/// <summary>
		/// Initializes the listbox
		/// </summary>
		/// <param name="listbox"></param>
		protected virtual void InitializeListBox (ListBox listbox)
		{
			// override if we want to change the itemheight
			listbox.ItemHeight = 18;
		}

		/// <summary>
		/// Handles drawing an item in the listbox
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		protected virtual void OnDrawItem(object sender, System.Windows.Forms.DrawItemEventArgs e)
		{
			ListBox lbx = sender as ListBox;
			if ( null == lbx )
				return;

			e.DrawBackground();

			// Each item is taken as an Enum, so the list must only hold enum values.
			Enum valueItem =  (Enum)lbx.Items[e.Index];

			// The swatch is 20 pixels wide and inset by one pixel; with an 18 pixel item it is 20
			// by 16.
			Size imageRectSize  = new Size (20, e.Bounds.Height - 2);
			Rectangle imageRect = new Rectangle (e.Bounds.Location, imageRectSize);
			imageRect.Offset(1,1);

			PaintEnum (valueItem, imageRect, e.Graphics);

			StringFormat sFormat = new StringFormat(StringFormatFlags.NoWrap);
			sFormat.LineAlignment = StringAlignment.Center;
			sFormat.Alignment= StringAlignment.Near;

			Type t = valueItem.GetType();
			string text = Enum.GetName(t, valueItem);

			SolidBrush textBrush = Utilities.CreateSolidBrush( e.ForeColor );
			// The text starts one pixel after the swatch and takes the rest of the item width.
			Rectangle textRect = new Rectangle( imageRect.Right + 1, 
				e.Bounds.Top, 
				e.Bounds.Width - (imageRect.Right + 1), 
				e.Bounds.Height);

			DrawUtility.DrawString( e.Graphics, text, e.Font, textBrush, textRect, sFormat );
			textBrush.Dispose();
			sFormat.Dispose();

			if ( (e.State & DrawItemState.Focus) != 0 )
				e.DrawFocusRectangle();
		}


		/// <summary>
		/// Paints this particular enum
		/// </summary>
		/// <param name="value"></param>
		/// <param name="rect"></param>
		/// <param name="g"></param>
		protected virtual void PaintEnum (Enum value, Rectangle rect, Graphics g)
		{
		}

		#endregion

		#region Private Methods

		private DropDownListBox CreateListBox(Enum defaultItem)
		{
			DropDownListBox dropDownListBox = null;

			object[] enums = GetEnumValues(defaultItem);

			dropDownListBox = new DropDownListBox(enums, defaultItem, false);
			dropDownListBox.Click		+= new EventHandler(OnListClick);
			dropDownListBox.DrawItem	+= new System.Windows.Forms.DrawItemEventHandler (OnDrawItem);
			// Owner drawing with a fixed height is needed for OnDrawItem to be called and for the
			// 18 pixel ItemHeight to apply.
			dropDownListBox.DrawMode	= DrawMode.OwnerDrawFixed;

			this.InitializeListBox(dropDownListBox);

			return dropDownListBox;
		}

		private object[] GetEnumValues(Enum defaultItem)
		{
			System.Collections.ArrayList enums = new ArrayList();

			
			Type t = defaultItem.GetType();
			Array values = Enum.GetValues (t);


			// Each value is read as int, so an enum with another underlying type fails the cast
			// here.
			foreach (int value in values)
				enums.Add( Enum.ToObject(t, value) );

			
			return (object [])enums.ToArray(typeof(object));
		}

		private void OnListClick(object sender, EventArgs e)
		{
			if (this.edSvc != null)
				this.edSvc.CloseDropDown();
		}

        #endregion Private Methods

    }
}
