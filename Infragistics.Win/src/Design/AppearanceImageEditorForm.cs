/*
 * A design-time dialog for picking a new image for an appearance image property. The image can
 * come from a file through the standard Image UITypeEditor, from an entry of an optional
 * ImageList, or from the current image edited in a separate image editor. The choice is kept in
 * selectedImage as an Image or as an int list index. Both preview labels resolve it through
 * GetImageResolved. New choices pass through OnNewImageSelected, which sets the OK button's state
 * and repaints the preview. The dialog's position and size are read from the current user's
 * registry on Load and written back on Closed.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Imaging;
using System.Windows.Forms;
using Infragistics.Shared;

namespace Infragistics.Win.Design
{
	internal class AppearanceImageEditorForm : System.Windows.Forms.Form
	{
		/// <summary>
		/// Space added on each side of every image list item, so 16x16 images give 22x22 cells.
		/// </summary>
		internal static readonly int IMAGE_PADDING = 3;
		/// <summary>
		/// The subkey under the current user hive is created when the dialog loads, but it is only
		/// opened when settings are saved.
		/// </summary>
		internal static readonly string REG_KEY = @"Software\Infragistics\Win\AppearanceImageEditor";

		private System.Windows.Forms.ListBox lstImages;
		private System.Windows.Forms.Label label3;
		private System.Windows.Forms.Label lblCurrentImage;
		private System.Windows.Forms.Button cmdSelectFromFile;
		private System.Windows.Forms.Button cmdOK;
		private System.Windows.Forms.Button cmdCancel;
		private System.Windows.Forms.Label lblPropertyName;
		private System.Windows.Forms.Label lblSelectedImagePreview;
		private System.Windows.Forms.GroupBox grpSelectNewImage;
		private System.Windows.Forms.Label lblSelectedImagePreviewLabel;
		private System.Windows.Forms.Label lblSelectFromFile;
		private System.Windows.Forms.Label lblSelectFromImagelist;
		private System.Windows.Forms.Label lblPropertyNameLabel;
		private System.Windows.Forms.Label lblCurrentImageLabel;
		private System.Windows.Forms.Label lblEditImage;
		private System.Windows.Forms.Button cmdEditImage;
		private System.Windows.Forms.Label label2;
		private System.ComponentModel.Container components = null;

		// The Imagelist != null when the appearance is a child appearance. It
		// is used to draw the image preview based on the parent's image list images.
		private System.Windows.Forms.ImageList	imageList = null;
		/// <summary>
		/// Shown in lblPropertyName.
		/// </summary>
		private string							propertyName = string.Empty;
		/// <summary>
		/// Holds null, an Image, or an int index into lstImages. SelectedImage exposes it to the
		/// caller, and Cancel resets it to null.
		/// </summary>
		private object							selectedImage = null;
		/// <summary>
		/// The property's value on entry. If it is an int below the list's item count, it is
		/// preselected in lstImages.
		/// </summary>
		private object							currentImage = null;
        /// <summary>
        /// Set just before code assigns lstImages.SelectedIndex, so that the resulting
        /// SelectedIndexChanged is swallowed once and not treated as the user's pick.
        /// </summary>
        private bool ignoreNextImageSelection = false;
		/// <summary>
		/// Both are handed to the Image UITypeEditor when selecting from a file.
		/// </summary>
		private System.ComponentModel.ITypeDescriptorContext context = null;
		private System.IServiceProvider provider = null;


		/// <summary>
		/// InitializeComponent must run first so the controls exist.
		/// </summary>
		internal AppearanceImageEditorForm(
			System.ComponentModel.ITypeDescriptorContext context,
			System.IServiceProvider provider,
			object							currentImage,
			System.Windows.Forms.ImageList	imageList,
			string							propertyName
			) : base()
		{
			//
			// Required for Windows Form Designer support
			//
			this.InitializeComponent();

			// Assigned before InitializeImageListbox and InitDialogStrings, because both read
			// imageList and the list fill also reads currentImage.
			this.currentImage	= currentImage;
			this.imageList		= imageList;
			this.propertyName	= propertyName;

			// Initialize the imagelist
			//
			this.InitializeImageListbox();

			// Set the property name
			//
			this.lblPropertyName.Text = propertyName;

			this.context = context;
			this.provider = provider;

			// The net result is a sizable tool window with a control box but no maximize or
			// minimize buttons.
			this.MaximizeBox = true;
			this.MinimizeBox = true;
			this.ControlBox = true;
			this.FormBorderStyle = FormBorderStyle.SizableToolWindow;
			this.MaximizeBox = false;
			this.MinimizeBox = false;

			// Replaces the designer texts with resource strings.
			this.InitDialogStrings();
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Windows Designer Code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
            this.lstImages = new System.Windows.Forms.ListBox();
            this.lblCurrentImage = new System.Windows.Forms.Label();
            this.grpSelectNewImage = new System.Windows.Forms.GroupBox();
            this.label2 = new System.Windows.Forms.Label();
            this.lblEditImage = new System.Windows.Forms.Label();
            this.cmdEditImage = new System.Windows.Forms.Button();
            this.lblSelectedImagePreviewLabel = new System.Windows.Forms.Label();
            this.lblSelectFromFile = new System.Windows.Forms.Label();
            this.lblSelectFromImagelist = new System.Windows.Forms.Label();
            this.cmdSelectFromFile = new System.Windows.Forms.Button();
            this.label3 = new System.Windows.Forms.Label();
            this.lblSelectedImagePreview = new System.Windows.Forms.Label();
            this.cmdOK = new System.Windows.Forms.Button();
            this.cmdCancel = new System.Windows.Forms.Button();
            this.lblPropertyNameLabel = new System.Windows.Forms.Label();
            this.lblCurrentImageLabel = new System.Windows.Forms.Label();
            this.lblPropertyName = new System.Windows.Forms.Label();
            this.grpSelectNewImage.SuspendLayout();
            this.SuspendLayout();
            // 
            // lstImages
            // 
            this.lstImages.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.lstImages.ColumnWidth = 40;
            this.lstImages.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed;
            this.lstImages.HorizontalScrollbar = true;
            this.lstImages.IntegralHeight = false;
            this.lstImages.Location = new System.Drawing.Point(19, 140);
            this.lstImages.MultiColumn = true;
            this.lstImages.Name = "lstImages";
            this.lstImages.Size = new System.Drawing.Size(234, 121);
            this.lstImages.TabIndex = 10;
            this.lstImages.MeasureItem += new System.Windows.Forms.MeasureItemEventHandler(this.lstImages_MeasureItem);
            this.lstImages.DrawItem += new System.Windows.Forms.DrawItemEventHandler(this.lstImages_DrawItem);
            this.lstImages.SelectedIndexChanged += new System.EventHandler(this.lstImages_SelectedIndexChanged);
            // 
            // lblCurrentImage
            // 
            this.lblCurrentImage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.lblCurrentImage.Location = new System.Drawing.Point(160, 48);
            this.lblCurrentImage.Name = "lblCurrentImage";
            this.lblCurrentImage.Size = new System.Drawing.Size(38, 37);
            this.lblCurrentImage.TabIndex = 3;
            this.lblCurrentImage.Paint += new System.Windows.Forms.PaintEventHandler(this.lblCurrentImage_Paint);
            // 
            // grpSelectNewImage
            // 
            this.grpSelectNewImage.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.grpSelectNewImage.Controls.AddRange(new System.Windows.Forms.Control[] {
                                                                                            this.label2,
                                                                                            this.lblEditImage,
                                                                                            this.cmdEditImage,
                                                                                            this.lblSelectedImagePreviewLabel,
                                                                                            this.lblSelectFromFile,
                                                                                            this.lblSelectFromImagelist,
                                                                                            this.cmdSelectFromFile,
                                                                                            this.label3,
                                                                                            this.lstImages,
                                                                                            this.lblSelectedImagePreview});
            this.grpSelectNewImage.ForeColor = System.Drawing.SystemColors.ControlText;
            this.grpSelectNewImage.Location = new System.Drawing.Point(19, 108);
            this.grpSelectNewImage.Name = "grpSelectNewImage";
            this.grpSelectNewImage.Size = new System.Drawing.Size(275, 321);
            this.grpSelectNewImage.TabIndex = 4;
            this.grpSelectNewImage.TabStop = false;
            this.grpSelectNewImage.Text = "Select New Image";
            // 
            // label2
            // 
            this.label2.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right));
            this.label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.label2.Location = new System.Drawing.Point(19, 104);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(234, 2);
            this.label2.TabIndex = 13;
            this.label2.Text = "label2";
            // 
            // lblEditImage
            // 
            this.lblEditImage.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right));
            this.lblEditImage.Location = new System.Drawing.Point(19, 71);
            this.lblEditImage.Name = "lblEditImage";
            this.lblEditImage.Size = new System.Drawing.Size(207, 18);
            this.lblEditImage.TabIndex = 7;
            this.lblEditImage.Text = "&Edit Image...";
            // 
            // cmdEditImage
            // 
            this.cmdEditImage.Anchor = (System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
            this.cmdEditImage.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
            this.cmdEditImage.Location = new System.Drawing.Point(226, 69);
            this.cmdEditImage.Name = "cmdEditImage";
            this.cmdEditImage.Size = new System.Drawing.Size(27, 28);
            this.cmdEditImage.TabIndex = 8;
            this.cmdEditImage.Text = "...";
            this.cmdEditImage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.cmdEditImage.Click += new System.EventHandler(this.cmdEditImage_Click);
            // 
            // lblSelectedImagePreviewLabel
            // 
            this.lblSelectedImagePreviewLabel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right));
            this.lblSelectedImagePreviewLabel.Location = new System.Drawing.Point(19, 286);
            this.lblSelectedImagePreviewLabel.Name = "lblSelectedImagePreviewLabel";
            this.lblSelectedImagePreviewLabel.Size = new System.Drawing.Size(197, 19);
            this.lblSelectedImagePreviewLabel.TabIndex = 11;
            this.lblSelectedImagePreviewLabel.Text = "Selected Image Preview:";
            // 
            // lblSelectFromFile
            // 
            this.lblSelectFromFile.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right));
            this.lblSelectFromFile.Location = new System.Drawing.Point(19, 26);
            this.lblSelectFromFile.Name = "lblSelectFromFile";
            this.lblSelectFromFile.Size = new System.Drawing.Size(207, 19);
            this.lblSelectFromFile.TabIndex = 5;
            this.lblSelectFromFile.Text = "&Select From File...";
            // 
            // lblSelectFromImagelist
            // 
            this.lblSelectFromImagelist.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right));
            this.lblSelectFromImagelist.Location = new System.Drawing.Point(19, 112);
            this.lblSelectFromImagelist.Name = "lblSelectFromImagelist";
            this.lblSelectFromImagelist.Size = new System.Drawing.Size(250, 19);
            this.lblSelectFromImagelist.TabIndex = 9;
            this.lblSelectFromImagelist.Text = "Select From &Imagelist";
            // 
            // cmdSelectFromFile
            // 
            this.cmdSelectFromFile.Anchor = (System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
            this.cmdSelectFromFile.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
            this.cmdSelectFromFile.Location = new System.Drawing.Point(226, 24);
            this.cmdSelectFromFile.Name = "cmdSelectFromFile";
            this.cmdSelectFromFile.Size = new System.Drawing.Size(27, 28);
            this.cmdSelectFromFile.TabIndex = 6;
            this.cmdSelectFromFile.Text = "...";
            this.cmdSelectFromFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.cmdSelectFromFile.Click += new System.EventHandler(this.cmdSelectFromFile_Click);
            // 
            // label3
            // 
            this.label3.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right));
            this.label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.label3.Location = new System.Drawing.Point(19, 60);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(234, 1);
            this.label3.TabIndex = 3;
            this.label3.Text = "label3";
            // 
            // lblSelectedImagePreview
            // 
            this.lblSelectedImagePreview.Anchor = (System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right);
            this.lblSelectedImagePreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.lblSelectedImagePreview.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
            this.lblSelectedImagePreview.Location = new System.Drawing.Point(216, 275);
            this.lblSelectedImagePreview.Name = "lblSelectedImagePreview";
            this.lblSelectedImagePreview.Size = new System.Drawing.Size(37, 37);
            this.lblSelectedImagePreview.TabIndex = 12;
            this.lblSelectedImagePreview.Paint += new System.Windows.Forms.PaintEventHandler(this.lblSelectedImagePreview_Paint);
            // 
            // cmdOK
            // 
            this.cmdOK.Anchor = (System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
            this.cmdOK.Enabled = false;
            this.cmdOK.Location = new System.Drawing.Point(312, 20);
            this.cmdOK.Name = "cmdOK";
            this.cmdOK.Size = new System.Drawing.Size(103, 28);
            this.cmdOK.TabIndex = 13;
            this.cmdOK.Text = "OK";
            this.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.cmdOK.Click += new System.EventHandler(this.cmdOK_Click);
            // 
            // cmdCancel
            // 
            this.cmdCancel.Anchor = (System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right);
            this.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.cmdCancel.Location = new System.Drawing.Point(312, 56);
            this.cmdCancel.Name = "cmdCancel";
            this.cmdCancel.Size = new System.Drawing.Size(103, 28);
            this.cmdCancel.TabIndex = 14;
            this.cmdCancel.Text = "Cancel";
            this.cmdCancel.Click += new System.EventHandler(this.cmdCancel_Click);
            // 
            // lblPropertyNameLabel
            // 
            this.lblPropertyNameLabel.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
            this.lblPropertyNameLabel.Location = new System.Drawing.Point(19, 19);
            this.lblPropertyNameLabel.Name = "lblPropertyNameLabel";
            this.lblPropertyNameLabel.Size = new System.Drawing.Size(131, 18);
            this.lblPropertyNameLabel.TabIndex = 0;
            this.lblPropertyNameLabel.Text = "Property Name:";
            // 
            // lblCurrentImageLabel
            // 
            this.lblCurrentImageLabel.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
            this.lblCurrentImageLabel.Location = new System.Drawing.Point(19, 60);
            this.lblCurrentImageLabel.Name = "lblCurrentImageLabel";
            this.lblCurrentImageLabel.Size = new System.Drawing.Size(131, 19);
            this.lblCurrentImageLabel.TabIndex = 2;
            this.lblCurrentImageLabel.Text = "Current Image:";
            // 
            // lblPropertyName
            // 
            this.lblPropertyName.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right));
            this.lblPropertyName.Location = new System.Drawing.Point(160, 19);
            this.lblPropertyName.Name = "lblPropertyName";
            this.lblPropertyName.Size = new System.Drawing.Size(132, 18);
            this.lblPropertyName.TabIndex = 1;
            this.lblPropertyName.Text = "Image";
            // 
            // AppearanceImageEditorForm
            // 
            this.AcceptButton = this.cmdOK;
            this.AutoScaleBaseSize = new System.Drawing.Size(5, 14);
            this.CancelButton = this.cmdCancel;
            this.ClientSize = new System.Drawing.Size(432, 446);
            this.Controls.AddRange(new System.Windows.Forms.Control[] {
                                                                          this.lblPropertyName,
                                                                          this.lblCurrentImageLabel,
                                                                          this.lblPropertyNameLabel,
                                                                          this.cmdOK,
                                                                          this.grpSelectNewImage,
                                                                          this.cmdCancel,
                                                                          this.lblCurrentImage});
            this.Font = new System.Drawing.Font("Tahoma", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((System.Byte)(0)));
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.MinimumSize = new System.Drawing.Size(400, 408);
            this.Name = "AppearanceImageEditorForm";
            this.ShowInTaskbar = false;
            this.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "Appearance Image Editor";
            this.Load += new System.EventHandler(this.AppearanceImageEditorForm_Load);
            this.Closed += new System.EventHandler(this.AppearanceImageEditorForm_Closed);
            this.grpSelectNewImage.ResumeLayout(false);
            this.ResumeLayout(false);

		}
		#endregion

		#region Private Events

		private void AppearanceImageEditorForm_Load(object sender, System.EventArgs e)
		{
			// Restores the position and size saved when the dialog last closed.
			ApplySettingsFromRegistry();
		}

		private void lblCurrentImage_Paint(object sender, System.Windows.Forms.PaintEventArgs e)
		{
			// When the resolved image is null, PaintImagePreview draws nothing and the bordered
			// label stays empty.
			this.PaintImagePreview(this.CurrentImageResolved, this.lblCurrentImage.ClientRectangle, e.Graphics);
		}

		private void lblSelectedImagePreview_Paint(object sender, System.Windows.Forms.PaintEventArgs e)
		{
			this.PaintImagePreview(this.SelectedImageResolved, this.lblSelectedImagePreview.ClientRectangle, e.Graphics);
		}

		private void lstImages_DrawItem(object sender, System.Windows.Forms.DrawItemEventArgs e)
		{
			// Owner-draw can be raised with index -1, for example on an empty list.
			if ( e.Index < 0 || e.Index > ((ListBox)sender).Items.Count)
				return;
                    
			// Items are the Image objects copied from imageList.Images, so items only exist when
			// imageList is non-null. That makes the imageList uses below safe to reach.
			Image image = ((ListBox)sender).Items[e.Index] as Image;

			if ( image == null)
				return;
		
			Rectangle rect = e.Bounds;
			e.Graphics.FillRectangle(System.Drawing.SystemBrushes.Window, rect);
                    
			// A selected cell overpaints the window background with the highlight color and a
			// focus rectangle.
			if ( (e.State & DrawItemState.Selected) == DrawItemState.Selected)
			{    
				e.Graphics.FillRectangle(SystemBrushes.Highlight, rect);
				ControlPaint.DrawFocusRectangle(e.Graphics, rect, SystemColors.HighlightText, SystemColors.Highlight);       
			}

			// Maps the image list's TransparentColor to Color.Transparent so those pixels show the
			// cell background. When TransparentColor is already Transparent, no remap is set.
			ImageAttributes imageAttribute = new ImageAttributes();
			imageAttribute.ClearColorKey();
		                
			// Get the transparent color from the imagelist
			//
			Color transparentColor = Color.Transparent;
			if ( this.imageList != null && !this.imageList.TransparentColor.Equals(Color.Transparent) )
				transparentColor = imageList.TransparentColor;

			if ( ! transparentColor.Equals(Color.Transparent) )
			{
                ColorMap myColorMap;
                
				myColorMap = new ColorMap();
				myColorMap.NewColor = Color.Transparent;
				myColorMap.OldColor = transparentColor;
                
				imageAttribute.SetRemapTable(new ColorMap[]{myColorMap});
			}
  
			// Draw the image in the center of the preview rectangle    
			//
			Rectangle rectImage = new Rectangle(
				rect.X + (rect.Width - this.imageList.ImageSize.Width)/2,
				rect.Y + (rect.Height - this.imageList.ImageSize.Height)/2,
				this.imageList.ImageSize.Width, this.imageList.ImageSize.Height
				);

			// Centering uses the list's ImageSize, not the image's own size. A 22-pixel cell with
			// 16-pixel images gives an offset of (22-16)/2 = 3, the padding.
			e.Graphics.DrawImage(
				image,
				rectImage,				
				0,0,
				rectImage.Width, rectImage.Height,     
				GraphicsUnit.Pixel, 				
				imageAttribute
				);


		}
	
		private void lstImages_MeasureItem(object sender, System.Windows.Forms.MeasureItemEventArgs e)
		{
			if ( this.imageList != null )
			{
				// Uses the same padded size as InitializeImageListbox, with 32x32 as the fallback
				// without an image list.
				e.ItemHeight = imageList.ImageSize.Height + 2*IMAGE_PADDING;
				e.ItemWidth  = imageList.ImageSize.Width + 2*IMAGE_PADDING;
			}
			else
			{
				e.ItemHeight = 32 ;
				e.ItemWidth  = 32;
			}
		}
  
		private void lstImages_SelectedIndexChanged(object sender, System.EventArgs e)
		{
            // Ignore a selection change that was made by code.
            //
            if (this.ignoreNextImageSelection)
            {
                this.ignoreNextImageSelection = false;
                return;
            }

			// A user pick stores the int index, not the Image, so the property receives an
			// image-list index. A cleared selection gives null, which disables OK.
			if ( this.lstImages.SelectedIndex < 0 )
				this.selectedImage = null;
			else
				this.selectedImage = this.lstImages.SelectedIndex;

			this.OnNewImageSelected();
		}

		private void cmdOK_Click(object sender, System.EventArgs e)
		{
			// cmdOK carries DialogResult.OK, so closing here returns OK, and the caller reads the
			// kept value from SelectedImage.
			this.Close();
		}

		private void cmdCancel_Click(object sender, System.EventArgs e)
		{
			// Clearing the value here makes SelectedImage return null after Cancel.
			this.selectedImage = null;

			this.Close();
		}

		private void cmdSelectFromFile_Click(object sender, System.EventArgs e)
		{
			System.Drawing.Image img = null;
        
			try
			{
                System.Drawing.Design.UITypeEditor editor = TypeDescriptor.GetEditor(typeof(Image), typeof(System.Drawing.Design.UITypeEditor)) as System.Drawing.Design.UITypeEditor;
                // The current selection is passed as the editor's starting value. Any exception
                // from getting or running the editor is reported in a message box and leaves img
                // null.
                img = editor.EditValue(context, provider, this.selectedImage) as Image;
			}
			catch(Exception x)
			{
				string message = x.Message;
				MessageBox.Show(this, message, SR.GetString("AppearanceImageEditor_SelectImageFileErrorTitle"), MessageBoxButtons.OK, MessageBoxIcon.Error );
			}

		
			// A null result, or the same reference as before, leaves the selection and the OK
			// button unchanged.
			if ( img != null && img != this.selectedImage )
			{
				this.selectedImage = img;
				this.OnNewImageSelected();
			}
		}

		private void cmdEditImage_Click(object sender, System.EventArgs e)
		{
			Infragistics.Win.UltraImageEditor.frmImageEditor imageEditor = 
				new Infragistics.Win.UltraImageEditor.frmImageEditor();

			// The editor is seeded with the selected image, or with the current image when nothing
			// is selected.
			Image selImage = this.GetImageResolved(this.selectedImage);
			Image currImage = this.GetImageResolved(this.currentImage);

			if ( selImage != null )
				imageEditor.SetImage(selImage, true);
			else if ( currImage != null )
				imageEditor.SetImage(currImage, true);

			// Display the appearance image editor
			//
			imageEditor.ShowDialog(this);

			// The editor's dialog result is not checked, so any non-null Image it holds becomes
			// the selection.
			Image editedImage = imageEditor.Image;

			if ( editedImage != null )
			{
				this.selectedImage = editedImage;
				// OK is enabled here directly, not through OnNewImageSelected.
				this.cmdOK.Enabled = true;
			}
		}

		private void AppearanceImageEditorForm_Closed(object sender, System.EventArgs e)
		{
			// Persists the bounds on every close, whether by OK or Cancel.
			SaveSettingsToRegistry();
		}
		#endregion

		#region Internal Properties
		internal object SelectedImage
		{
			get
			{
				// Returns the raw value: null, an Image, or an int list index.
				return this.selectedImage;
			}
		}

		internal Image CurrentImageResolved
        {
			get
			{
				// Used by the current-image preview painter.
				return this.GetImageResolved(this.currentImage);
			}
		}
		
		internal Image SelectedImageResolved
		{
			get
			{
				// Used by the selected-image preview painter.
				return this.GetImageResolved(this.selectedImage);
			}
		}
		#endregion

		#region Private Methods
		private void ApplySettingsFromRegistry()
		{
			try
			{
				// Read the user's preferred settings from the registry
				//
				Microsoft.Win32.RegistryKey key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(REG_KEY);

				// CreateSubKey creates the key if it is missing, so the later OpenSubKey in
				// SaveSettingsToRegistry can find it. Missing values fall back to the present
				// location and to 400x408, which matches MinimumSize.
				if (key != null)
				{
					// Assign registry values to the dialog's location and size
					//
					this.Location = 
						new Point(
						System.Convert.ToInt32(key.GetValue("DialogX", this.Location.X)),
						System.Convert.ToInt32(key.GetValue("DialogY", this.Location.Y))
						);

					this.Size = 
						new Size(
						System.Convert.ToInt32(key.GetValue("DialogWidth", 400)),
						System.Convert.ToInt32(key.GetValue("DialogHeight", 408))
						);
				}
			}
			catch
			{
				// If there's a problem reading the entries, just use default settings						
			}
		}

		/// <summary>
		/// The previews and the edit button resolve both Image values and list indexes through this
		/// one call against imageList.
		/// </summary>
		internal Image	GetImageResolved(object image)
		{
			return AppearanceData.GetImageFromImageList(image, this.imageList);
		}

		private void InitDialogStrings()
		{
			this.lblPropertyNameLabel.Text = SR.GetString("AppearanceImageEditor_PropertyNameLabel");
			this.lblCurrentImageLabel.Text = SR.GetString("AppearanceImageEditor_CurrentImageLabel");

			this.grpSelectNewImage.Text = SR.GetString("AppearanceImageEditor_SelectNewImage");
			this.lblSelectFromFile.Text = SR.GetString("AppearanceImageEditor_SelectFromFile");

			// Without an image list, the list is disabled and its label says so.
			if ( this.imageList != null )
				this.lblSelectFromImagelist.Text = SR.GetString("AppearanceImageEditor_SelectFromImagelist");
			else
				this.lblSelectFromImagelist.Text = SR.GetString("AppearanceImageEditor_NoImageListSpecified");

			this.lblSelectedImagePreviewLabel.Text = SR.GetString("AppearanceImageEditor_SelectImageLabel");
			
			this.cmdOK.Text = SR.GetString("AppearanceImageEditor_OK");
			this.cmdCancel.Text = SR.GetString("AppearanceImageEditor_Cancel");

			this.Text = SR.GetString("AppearanceImageEditor_DialogTitle");
			this.lblEditImage.Text = SR.GetString("AppearanceImageEditor_EditImage");
			
		}

		private void InitializeImageListbox()
		{
			if ( this.imageList != null )
			{
				// Padded cell size, for example 16x16 images give 22-pixel rows and columns.
				this.lstImages.ItemHeight = imageList.ImageSize.Height + 2*IMAGE_PADDING;
				this.lstImages.ColumnWidth = imageList.ImageSize.Width + 2*IMAGE_PADDING;
			
				this.lstImages.Items.Clear();

				// Load up the images into the list box
				//
				for(int i=0;i< this.imageList.Images.Count; i++)
					this.lstImages.Items.Add(this.imageList.Images[i]);
                
                // Preselect the current image when it is an imagelist index
                //
                if ( null != this.currentImage &&
                    this.currentImage.GetType( ) == typeof( int ) &&
                    (int)this.currentImage < this.lstImages.Items.Count )
                {
                    // Setting SelectedIndex raises SelectedIndexChanged. The flag keeps that event
                    // from overwriting selectedImage and enabling OK.
                    this.ignoreNextImageSelection = true;
                    this.lstImages.SelectedIndex = (int)this.currentImage;
                }

				this.lstImages.Enabled = true;
			}
			else
				this.lstImages.Enabled = false;
		}

		private void OnNewImageSelected()
		{
			// Reset the selection in the imagelist if we were given
			// an actual image, not an imageList index
			//
			if ( this.selectedImage == null || this.selectedImage is Image )
			{
				// Only set the flag when the index will really change. Otherwise no event would
				// consume it and the next user pick would be ignored.
				if ( this.lstImages.SelectedIndex > -1 )
				{
                    this.ignoreNextImageSelection = true;
					this.lstImages.SelectedIndex = -1;
				}
			}

			// OK is enabled only while something is selected.
			this.cmdOK.Enabled = ( this.selectedImage != null );

			// Update the image preview
			//
			this.lblSelectedImagePreview.Refresh();
		}

		/// <summary>
		/// Both previews call this with the label's client rectangle. A null image or Graphics
		/// draws nothing.
		/// </summary>
		private void PaintImagePreview(Image image, Rectangle rectBackground, Graphics g)
		{
			if ( image == null || g == null )
				return;

			ImageAttributes imageAttribute = new ImageAttributes();
			imageAttribute.ClearColorKey();
		                
			// Get the transparent color from the imagelist
			//
			Color transparentColor = Color.Transparent;
			// Uses the same transparent-color remap as the list items.
			if ( this.imageList != null && !this.imageList.TransparentColor.Equals(Color.Transparent) )
				transparentColor = imageList.TransparentColor;

			if ( ! transparentColor.Equals(Color.Transparent) )
			{
                ColorMap myColorMap;
                
				myColorMap = new ColorMap();
				myColorMap.NewColor = Color.Transparent;
				myColorMap.OldColor = transparentColor;
                
				imageAttribute.SetRemapTable(new ColorMap[]{myColorMap});
			}
  
			// Draw the image in the center of the preview rectangle    
			//
			Rectangle rectImage = new Rectangle(
                rectBackground.X + (rectBackground.Width - image.Size.Width) / 2,
                rectBackground.Y + (rectBackground.Height - image.Size.Height) / 2,
				image.Size.Width, image.Size.Height
				);

			g.DrawImage(
				image,
				rectImage,				
				0,0,
				rectImage.Width, rectImage.Height,     
				GraphicsUnit.Pixel, 				
				imageAttribute
				);
		}
		
		/// <summary>
		/// OpenSubKey opens the key for writing. When the key is missing, nothing is saved, and any
		/// registry error is swallowed.
		/// </summary>
		private void SaveSettingsToRegistry()
		{
			try
			{
				// Write into the registry the user's preferred settings	
				//
				Microsoft.Win32.RegistryKey key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(REG_KEY, true);

				if (key != null)
				{
					// Store the dialog's location and size
					//
					key.SetValue("DialogX", this.Location.X);
					key.SetValue("DialogY", this.Location.Y);

					key.SetValue("DialogWidth", this.Size.Width);
					key.SetValue("DialogHeight", this.Size.Height);
				}
			}
			catch
			{
				// If there's a problem writing the entries, the settings are simply not saved
			}
		}
		#endregion
	}
}
