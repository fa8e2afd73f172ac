using System;
using System.Drawing;
using System.Drawing.Design;
using System.Drawing.Imaging;
using System.ComponentModel;
using System.Windows.Forms;
using System.Windows.Forms.Design;

namespace Infragistics.Win.Design
{
	#region ImageEditorEx Class


	/// <summary>
	/// An editor that handles editing properties of type Object which can be an ImageList index or Image
	/// </summary>
	[System.Runtime.InteropServices.ComVisible(false)]
	public class ImageEditorEx : UITypeEditor
	{
		#region Private members

		/// <summary>
		/// Shared by every editor instance and loaded once on first paint; a missing resource
		/// leaves it null and it is looked up again next time.
		/// </summary>
		private static Bitmap imageSetToImageGraphic = null;
		private static Bitmap imageSetToIndexGraphic = null;

		#endregion

		#region Constructor

		/// <summary>
		/// Consturctor
		/// </summary>
		public ImageEditorEx()
		{}

		#endregion

		#region Base overrides

		/// <summary>
		/// Gets the edit style, which is modal.
		/// </summary>
		public override UITypeEditorEditStyle GetEditStyle(ITypeDescriptorContext context)
		{
			return UITypeEditorEditStyle.Modal;
		}

		/// <summary>
		/// Edits the specified value.
		/// </summary>
		/// <remarks>
		/// Handles the editing of the value by displaying an image editor dialog.
		/// </remarks>
		public override object EditValue(ITypeDescriptorContext context, IServiceProvider provider, object value) 
		{
			if (context != null && provider != null)
			{
				// Access the Property Browser's UI display service
				IWindowsFormsEditorService editorService = (IWindowsFormsEditorService)provider.GetService(typeof(IWindowsFormsEditorService));

				if (editorService != null)
				{
					// Only null, an int index or an Image is edited; any other value is returned
					// without a dialog.
					if (value == null || value.GetType() == typeof(int) || value is Image)
					{
						AppearanceImageEditorForm editorForm = new AppearanceImageEditorForm(context, provider, value, 
							this.GetImageList(context, provider, value), 
							context.PropertyDescriptor == null ? string.Empty : context.PropertyDescriptor.DisplayName);

						// Display a Form to be the UI for the UITypeEditor
						if (DialogResult.OK == editorService.ShowDialog(editorForm) && editorForm.SelectedImage != null)
						{
							// Return the value from the Form, if not null
							value = editorForm.SelectedImage;
						}
					}
				}

			}

			return value;
		}

		/// <summary>
		/// Returns True, indicating theat the <see cref="PaintValue"/> method is implemented.
		/// </summary>
		/// <param name="context"></param>
		/// <returns></returns>
		public override bool GetPaintValueSupported(ITypeDescriptorContext context)
		{
			return true;
		}

		/// <summary>
		/// Paints a representation of the value of an object.
		/// </summary>
		public override void PaintValue(PaintValueEventArgs e)
		{
			if ( null == e.Value )
				return;

			Image image = null;

			// The swatch only tells an index from a picture; it does not show the image itself.
			if ( e.Value is int )
				image = this.ImageSetToIndexGraphic;
			else if ( e.Value is Image )
				image = this.ImageSetToImageGraphic;
			else
			{
				// Values that are neither an index nor an Image get the base painting.
				base.PaintValue (e);
				return;
			}

			// Handle the magenta color
			ImageAttributes imageAttr = new ImageAttributes();

			// set the color key to null so the colormap can kick in
			imageAttr.ClearColorKey();

			// create and initialize the temp colormap (magenta key) -> transparent
			ColorMap tempColorMap = new ColorMap();
			tempColorMap.NewColor = Color.Transparent;
			tempColorMap.OldColor = Color.Magenta;

			// set the remap table for that colormap
			imageAttr.SetRemapTable (new ColorMap [] { tempColorMap } );

			// draw the image using that image attributes
			Rectangle destBounds;
			// The glyph is scaled to fit the given bounds.
			destBounds = e.Bounds;
			e.Graphics.DrawImage ( image, destBounds, 0, 0, image.Size.Width, image.Size.Height, GraphicsUnit.Pixel, imageAttr);
		}

		#endregion // Base overrides

		#region GetImageList

		/// <summary>
		/// Gets the image list offered by the editor dialog.
		/// </summary>
		/// <param name="context">UITypeEditor context</param>
		/// <param name="provider">The service container</param>
		/// <param name="value">The current value</param>
		/// <returns>An ImageList or null</returns>
		protected virtual System.Windows.Forms.ImageList GetImageList(ITypeDescriptorContext context, IServiceProvider provider, object value)
		{
			// Gives no image list by default, so the dialog offers no list unless a subclass
			// supplies one.
			return null;
		}

		#endregion // GetImageList

		#region Properties

		private Bitmap ImageSetToImageGraphic
		{
			get
			{
				if ( null == imageSetToImageGraphic )
				{
					// The resource name is taken relative to the namespace of Appearance, not of
					// this editor.
					System.IO.Stream streamImage = typeof(ImageEditorEx).Module.Assembly.GetManifestResourceStream(typeof(Appearance), "ImageSetToImage.bmp");
					if (streamImage != null)
						imageSetToImageGraphic = new Bitmap(streamImage);
				}

				return imageSetToImageGraphic;
			}
		}


		private Bitmap ImageSetToIndexGraphic
		{
			get
			{
				if ( null == imageSetToIndexGraphic )
				{
					System.IO.Stream streamImage = typeof(ImageEditorEx).Module.Assembly.GetManifestResourceStream(typeof(Appearance), "ImageSetToIndex.bmp");
					if (streamImage != null)
						imageSetToIndexGraphic = new Bitmap(streamImage);
				}

				return imageSetToIndexGraphic;
			}
		}

		#endregion //Properties
	}
	#endregion //ImageEditorEx Class
}
