/*
 * A modal dialog for picking a color: colorWheel holds the current color, and six scroll bars and
 * six text boxes show and edit its red, green, blue and hue, saturation, brightness components.
 * Edits from a scroll bar, a text box, the arrow keys or the eyedropper drag are written into
 * colorWheel. Its ColorChanged handler then calls UpdateColorInfo, which pushes the wheel's RGB
 * and HSV values back into every bar, box and the preview panel. The initializing flag makes the
 * text handlers ignore text the code writes itself. The isInTextChange flag keeps the box being
 * typed in from being overwritten mid-edit.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

namespace Infragistics.Win.UltraImageEditor
{
	/// <summary>
	/// Summary description for ColorChooser.
	/// </summary>
	public class ColorChooser : System.Windows.Forms.Form
	{
		internal Infragistics.Win.UltraWinScrollBar.UltraScrollBar hsbBlue;
		internal Infragistics.Win.UltraWinScrollBar.UltraScrollBar hsbGreen;
		internal Infragistics.Win.UltraWinScrollBar.UltraScrollBar hsbRed;
		internal Infragistics.Win.UltraWinScrollBar.UltraScrollBar hsbBrightness;
		internal Infragistics.Win.UltraWinScrollBar.UltraScrollBar hsbSaturation;
		internal Infragistics.Win.UltraWinScrollBar.UltraScrollBar hsbHue;
		internal System.Windows.Forms.Button btnCancel;
		internal System.Windows.Forms.Button btnOK;
		internal System.Windows.Forms.Panel pnlSelectedColor;
		private System.Windows.Forms.Label lbGrabScreen;
		internal ColorWheelControl colorWheel;
		/// <summary>
		/// Built from an embedded cursor resource in the constructor; the form owns it and disposes
		/// it in Dispose.
		/// </summary>
		private System.Windows.Forms.Cursor	eyeDropper;
		private System.Windows.Forms.TextBox txtHue;
		private System.Windows.Forms.TextBox txtSaturation;
		private System.Windows.Forms.TextBox txtBrightness;
		private System.Windows.Forms.TextBox txtRed;
		private System.Windows.Forms.TextBox txtGreen;
		private System.Windows.Forms.TextBox txtBlue;
		internal System.Windows.Forms.Label lblBlueCaption;
		internal System.Windows.Forms.Label lblBrightnessCaption;
		internal System.Windows.Forms.Label lblSaturationCaption;
		internal System.Windows.Forms.Label lblRedCaption;
		internal System.Windows.Forms.Label lblHueCaption;
		internal System.Windows.Forms.Label lblGreenCaption;
		private System.ComponentModel.Container components = null;

		/// <summary>
		/// True while code writes a text box. TextChanged and Validating handlers then return at
		/// once, so programmatic text is not parsed and fed back into the wheel.
		/// </summary>
		private bool initializing = false;
		/// <summary>
		/// True only while a text-changed handler runs. RefreshText then skips the focused box, so
		/// clearing it to empty is not instantly replaced by the old value coming back from the
		/// wheel.
		/// </summary>
		private bool isInTextChange = false;

		public ColorChooser()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();

			// Load a custom cursor - the eye dropper.
			//
			System.IO.Stream stream = typeof (UltraImageEditor).Module.Assembly.GetManifestResourceStream( typeof (UltraImageEditor), "Cursors.ColorSelector.cur" );
			// The cursor is created from the stream before it is closed on the next line.
			eyeDropper = new System.Windows.Forms.Cursor( stream );
			stream.Close();

			// ensure the window buttons are enabled
			this.MaximizeBox		= true;
			this.MinimizeBox		= true;
			this.ControlBox			= true;
			this.FormBorderStyle	= System.Windows.Forms.FormBorderStyle.FixedDialog;

			// now disable it
			this.MaximizeBox		= false;
			this.MinimizeBox		= false;

			// Subscribed before the first sync so every later wheel change reaches the bars and
			// boxes.
			colorWheel.ColorChanged += new EventHandler( this.myColorWheel_ColorChanged );
			this.StartPosition		= System.Windows.Forms.FormStartPosition.CenterParent;

			// Fills all controls from the wheel's starting color, white as set in
			// InitializeComponent.
			UpdateColorInfo();
			// Only direct children are scanned; all six scroll bars are added straight to
			// this.Controls, so each gets Initialize(0, 255, 1, 10).
			foreach ( System.Windows.Forms.Control control in this.Controls )
			{
				if ( control is Infragistics.Win.UltraWinScrollBar.UltraScrollBar )
				{
					((Infragistics.Win.UltraWinScrollBar.UltraScrollBar)control).Initialize( 0, 255, 1, 10 );
				}
			}

			// Runs last so the localized strings replace the designer's literal captions.
			InitializeDialogStrings();
		}

		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if (eyeDropper != null)
				{
					this.eyeDropper.Dispose();
				}

				// Dispose all components
				//
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Windows Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.hsbBlue = new Infragistics.Win.UltraWinScrollBar.UltraScrollBar();
			this.hsbGreen = new Infragistics.Win.UltraWinScrollBar.UltraScrollBar();
			this.hsbRed = new Infragistics.Win.UltraWinScrollBar.UltraScrollBar();
			this.hsbBrightness = new Infragistics.Win.UltraWinScrollBar.UltraScrollBar();
			this.hsbSaturation = new Infragistics.Win.UltraWinScrollBar.UltraScrollBar();
			this.hsbHue = new Infragistics.Win.UltraWinScrollBar.UltraScrollBar();
			this.btnCancel = new System.Windows.Forms.Button();
			this.btnOK = new System.Windows.Forms.Button();
			this.lblBlueCaption = new System.Windows.Forms.Label();
			this.lblBrightnessCaption = new System.Windows.Forms.Label();
			this.colorWheel = new ColorWheelControl();
			this.lblSaturationCaption = new System.Windows.Forms.Label();
			this.lblRedCaption = new System.Windows.Forms.Label();
			this.lblHueCaption = new System.Windows.Forms.Label();
			this.pnlSelectedColor = new System.Windows.Forms.Panel();
			this.lblGreenCaption = new System.Windows.Forms.Label();
			this.lbGrabScreen = new System.Windows.Forms.Label();
			this.txtHue = new System.Windows.Forms.TextBox();
			this.txtSaturation = new System.Windows.Forms.TextBox();
			this.txtBrightness = new System.Windows.Forms.TextBox();
			this.txtRed = new System.Windows.Forms.TextBox();
			this.txtGreen = new System.Windows.Forms.TextBox();
			this.txtBlue = new System.Windows.Forms.TextBox();
			this.SuspendLayout();
			// 
			// hsbBlue
			// 
			this.hsbBlue.Anchor = ( (System.Windows.Forms.AnchorStyles)( ( ( System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left )
				| System.Windows.Forms.AnchorStyles.Right ) ) );
			this.hsbBlue.Location = new System.Drawing.Point( 80, 592 );
			this.hsbBlue.Name = "hsbBlue";
			this.hsbBlue.NonAutoSize = new System.Drawing.Size( 296, 17 );
			this.hsbBlue.ScrollBarInfo.ButtonStyle = Infragistics.Win.UIElementButtonStyle.ButtonSoft;
			this.hsbBlue.ScrollBarInfo.Enabled = true;
			this.hsbBlue.ScrollBarInfo.LargeChange = 1;
			this.hsbBlue.ScrollBarInfo.Maximum = 255;
			this.hsbBlue.Size = new System.Drawing.Size( 330, 17 );
			this.hsbBlue.SupportThemes = false;
			this.hsbBlue.TabIndex = 18;
			this.hsbBlue.Scroll += new System.Windows.Forms.ScrollEventHandler( this.HandleRGBScroll );
			// 
			// hsbGreen
			// 
			this.hsbGreen.Anchor = ( (System.Windows.Forms.AnchorStyles)( ( ( System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left )
				| System.Windows.Forms.AnchorStyles.Right ) ) );
			this.hsbGreen.Location = new System.Drawing.Point( 80, 568 );
			this.hsbGreen.Name = "hsbGreen";
			this.hsbGreen.NonAutoSize = new System.Drawing.Size( 296, 17 );
			this.hsbGreen.ScrollBarInfo.ButtonStyle = Infragistics.Win.UIElementButtonStyle.ButtonSoft;
			this.hsbGreen.ScrollBarInfo.Enabled = true;
			this.hsbGreen.ScrollBarInfo.LargeChange = 1;
			this.hsbGreen.ScrollBarInfo.Maximum = 255;
			this.hsbGreen.Size = new System.Drawing.Size( 330, 17 );
			this.hsbGreen.SupportThemes = false;
			this.hsbGreen.TabIndex = 15;
			this.hsbGreen.Scroll += new System.Windows.Forms.ScrollEventHandler( this.HandleRGBScroll );
			// 
			// hsbRed
			// 
			this.hsbRed.Anchor = ( (System.Windows.Forms.AnchorStyles)( ( ( System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left )
				| System.Windows.Forms.AnchorStyles.Right ) ) );
			this.hsbRed.Location = new System.Drawing.Point( 80, 544 );
			this.hsbRed.Name = "hsbRed";
			this.hsbRed.NonAutoSize = new System.Drawing.Size( 296, 17 );
			this.hsbRed.ScrollBarInfo.ButtonStyle = Infragistics.Win.UIElementButtonStyle.ButtonSoft;
			this.hsbRed.ScrollBarInfo.Enabled = true;
			this.hsbRed.ScrollBarInfo.LargeChange = 1;
			this.hsbRed.ScrollBarInfo.Maximum = 255;
			this.hsbRed.Size = new System.Drawing.Size( 330, 17 );
			this.hsbRed.SupportThemes = false;
			this.hsbRed.TabIndex = 12;
			this.hsbRed.Scroll += new System.Windows.Forms.ScrollEventHandler( this.HandleRGBScroll );
			// 
			// hsbBrightness
			// 
			this.hsbBrightness.Anchor = ( (System.Windows.Forms.AnchorStyles)( ( ( System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left )
				| System.Windows.Forms.AnchorStyles.Right ) ) );
			this.hsbBrightness.Location = new System.Drawing.Point( 80, 512 );
			this.hsbBrightness.Name = "hsbBrightness";
			this.hsbBrightness.NonAutoSize = new System.Drawing.Size( 296, 17 );
			this.hsbBrightness.ScrollBarInfo.ButtonStyle = Infragistics.Win.UIElementButtonStyle.ButtonSoft;
			this.hsbBrightness.ScrollBarInfo.Enabled = true;
			this.hsbBrightness.ScrollBarInfo.LargeChange = 1;
			this.hsbBrightness.ScrollBarInfo.Maximum = 255;
			this.hsbBrightness.Size = new System.Drawing.Size( 330, 17 );
			this.hsbBrightness.SupportThemes = false;
			this.hsbBrightness.TabIndex = 9;
			this.hsbBrightness.Scroll += new System.Windows.Forms.ScrollEventHandler( this.HandleHSVScroll );
			// 
			// hsbSaturation
			// 
			this.hsbSaturation.Anchor = ( (System.Windows.Forms.AnchorStyles)( ( ( System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left )
				| System.Windows.Forms.AnchorStyles.Right ) ) );
			this.hsbSaturation.Location = new System.Drawing.Point( 80, 488 );
			this.hsbSaturation.Name = "hsbSaturation";
			this.hsbSaturation.NonAutoSize = new System.Drawing.Size( 296, 17 );
			this.hsbSaturation.ScrollBarInfo.ButtonStyle = Infragistics.Win.UIElementButtonStyle.ButtonSoft;
			this.hsbSaturation.ScrollBarInfo.Enabled = true;
			this.hsbSaturation.ScrollBarInfo.LargeChange = 1;
			this.hsbSaturation.ScrollBarInfo.Maximum = 255;
			this.hsbSaturation.Size = new System.Drawing.Size( 330, 17 );
			this.hsbSaturation.SupportThemes = false;
			this.hsbSaturation.TabIndex = 6;
			this.hsbSaturation.Scroll += new System.Windows.Forms.ScrollEventHandler( this.HandleHSVScroll );
			// 
			// hsbHue
			// 
			this.hsbHue.Anchor = ( (System.Windows.Forms.AnchorStyles)( ( ( System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left )
				| System.Windows.Forms.AnchorStyles.Right ) ) );
			this.hsbHue.Location = new System.Drawing.Point( 80, 464 );
			this.hsbHue.Name = "hsbHue";
			this.hsbHue.NonAutoSize = new System.Drawing.Size( 296, 17 );
			this.hsbHue.ScrollBarInfo.ButtonStyle = Infragistics.Win.UIElementButtonStyle.ButtonSoft;
			this.hsbHue.ScrollBarInfo.Enabled = true;
			this.hsbHue.ScrollBarInfo.LargeChange = 1;
			this.hsbHue.ScrollBarInfo.Maximum = 255;
			this.hsbHue.Size = new System.Drawing.Size( 330, 17 );
			this.hsbHue.SupportThemes = false;
			this.hsbHue.TabIndex = 3;
			this.hsbHue.Scroll += new System.Windows.Forms.ScrollEventHandler( this.HandleHSVScroll );
			// 
			// btnCancel
			// 
			this.btnCancel.Anchor = ( (System.Windows.Forms.AnchorStyles)( ( System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right ) ) );
			this.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.btnCancel.Location = new System.Drawing.Point( 416, 40 );
			this.btnCancel.Name = "btnCancel";
			this.btnCancel.TabIndex = 21;
			this.btnCancel.Text = "Cancel";
			// 
			// btnOK
			// 
			this.btnOK.Anchor = ( (System.Windows.Forms.AnchorStyles)( ( System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right ) ) );
			this.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK;
			this.btnOK.Location = new System.Drawing.Point( 416, 8 );
			this.btnOK.Name = "btnOK";
			this.btnOK.TabIndex = 20;
			this.btnOK.Text = "OK";
			// 
			// lblBlueCaption
			// 
			this.lblBlueCaption.Anchor = ( (System.Windows.Forms.AnchorStyles)( ( System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left ) ) );
			this.lblBlueCaption.AutoSize = true;
			this.lblBlueCaption.Location = new System.Drawing.Point( 8, 594 );
			this.lblBlueCaption.Name = "lblBlueCaption";
			this.lblBlueCaption.Size = new System.Drawing.Size( 27, 13 );
			this.lblBlueCaption.TabIndex = 17;
			this.lblBlueCaption.Text = "Blue";
			this.lblBlueCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// lblBrightnessCaption
			// 
			this.lblBrightnessCaption.Anchor = ( (System.Windows.Forms.AnchorStyles)( ( System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left ) ) );
			this.lblBrightnessCaption.AutoSize = true;
			this.lblBrightnessCaption.Location = new System.Drawing.Point( 8, 514 );
			this.lblBrightnessCaption.Name = "lblBrightnessCaption";
			this.lblBrightnessCaption.Size = new System.Drawing.Size( 58, 13 );
			this.lblBrightnessCaption.TabIndex = 8;
			this.lblBrightnessCaption.Text = "Brightness";
			this.lblBrightnessCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// colorWheel
			// 
			this.colorWheel.Anchor = ( (System.Windows.Forms.AnchorStyles)( ( ( ( System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom )
				| System.Windows.Forms.AnchorStyles.Left )
				| System.Windows.Forms.AnchorStyles.Right ) ) );
			this.colorWheel.Color = System.Drawing.Color.FromArgb( 255, 255, 255 );
			this.colorWheel.Location = new System.Drawing.Point( 8, 8 );
			this.colorWheel.Name = "colorWheel";
			this.colorWheel.Size = new System.Drawing.Size( 400, 392 );
			this.colorWheel.TabIndex = 0;
			// 
			// lblSaturationCaption
			// 
			this.lblSaturationCaption.Anchor = ( (System.Windows.Forms.AnchorStyles)( ( System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left ) ) );
			this.lblSaturationCaption.AutoSize = true;
			this.lblSaturationCaption.Location = new System.Drawing.Point( 8, 490 );
			this.lblSaturationCaption.Name = "lblSaturationCaption";
			this.lblSaturationCaption.Size = new System.Drawing.Size( 56, 13 );
			this.lblSaturationCaption.TabIndex = 5;
			this.lblSaturationCaption.Text = "Saturation";
			this.lblSaturationCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// lblRedCaption
			// 
			this.lblRedCaption.Anchor = ( (System.Windows.Forms.AnchorStyles)( ( System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left ) ) );
			this.lblRedCaption.AutoSize = true;
			this.lblRedCaption.Location = new System.Drawing.Point( 8, 546 );
			this.lblRedCaption.Name = "lblRedCaption";
			this.lblRedCaption.Size = new System.Drawing.Size( 25, 13 );
			this.lblRedCaption.TabIndex = 11;
			this.lblRedCaption.Text = "Red";
			this.lblRedCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// lblHueCaption
			// 
			this.lblHueCaption.Anchor = ( (System.Windows.Forms.AnchorStyles)( ( System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left ) ) );
			this.lblHueCaption.AutoSize = true;
			this.lblHueCaption.Location = new System.Drawing.Point( 8, 466 );
			this.lblHueCaption.Name = "lblHueCaption";
			this.lblHueCaption.Size = new System.Drawing.Size( 25, 13 );
			this.lblHueCaption.TabIndex = 2;
			this.lblHueCaption.Text = "Hue";
			this.lblHueCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// pnlSelectedColor
			// 
			this.pnlSelectedColor.Anchor = ( (System.Windows.Forms.AnchorStyles)( ( System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right ) ) );
			this.pnlSelectedColor.Location = new System.Drawing.Point( 416, 80 );
			this.pnlSelectedColor.Name = "pnlSelectedColor";
			this.pnlSelectedColor.Size = new System.Drawing.Size( 75, 24 );
			this.pnlSelectedColor.TabIndex = 22;
			// 
			// lblGreenCaption
			// 
			this.lblGreenCaption.Anchor = ( (System.Windows.Forms.AnchorStyles)( ( System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left ) ) );
			this.lblGreenCaption.AutoSize = true;
			this.lblGreenCaption.Location = new System.Drawing.Point( 8, 570 );
			this.lblGreenCaption.Name = "lblGreenCaption";
			this.lblGreenCaption.Size = new System.Drawing.Size( 36, 13 );
			this.lblGreenCaption.TabIndex = 14;
			this.lblGreenCaption.Text = "Green";
			this.lblGreenCaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// lbGrabScreen
			// 
			this.lbGrabScreen.Anchor = ( (System.Windows.Forms.AnchorStyles)( ( ( System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left )
				| System.Windows.Forms.AnchorStyles.Right ) ) );
			this.lbGrabScreen.BackColor = System.Drawing.SystemColors.ControlDark;
			this.lbGrabScreen.Location = new System.Drawing.Point( 8, 416 );
			this.lbGrabScreen.Name = "lbGrabScreen";
			this.lbGrabScreen.Size = new System.Drawing.Size( 480, 32 );
			this.lbGrabScreen.TabIndex = 1;
			this.lbGrabScreen.Text = "[Click here and drag to any location to capture a color from the screen]";
			this.lbGrabScreen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			this.lbGrabScreen.MouseUp += new System.Windows.Forms.MouseEventHandler( this.lbGrabScreen_MouseUp );
			this.lbGrabScreen.MouseMove += new System.Windows.Forms.MouseEventHandler( this.lbGrabScreen_MouseMove );
			this.lbGrabScreen.MouseDown += new System.Windows.Forms.MouseEventHandler( this.lbGrabScreen_MouseDown );
			// 
			// txtHue
			// 
			this.txtHue.Location = new System.Drawing.Point( 418, 462 );
			this.txtHue.Name = "txtHue";
			this.txtHue.Size = new System.Drawing.Size( 68, 20 );
			this.txtHue.TabIndex = 4;
			this.txtHue.Text = "";
			this.txtHue.KeyDown += new System.Windows.Forms.KeyEventHandler( this.TextBox_KeyDown );
			this.txtHue.KeyPress += new System.Windows.Forms.KeyPressEventHandler( this.TextBox_KeyPress );
			this.txtHue.Validating += new System.ComponentModel.CancelEventHandler( this.HSBValidating );
			this.txtHue.TextChanged += new System.EventHandler( this.HSBTextChanged );
			// 
			// txtSaturation
			// 
			this.txtSaturation.Location = new System.Drawing.Point( 418, 486 );
			this.txtSaturation.Name = "txtSaturation";
			this.txtSaturation.Size = new System.Drawing.Size( 68, 20 );
			this.txtSaturation.TabIndex = 7;
			this.txtSaturation.Text = "";
			this.txtSaturation.KeyDown += new System.Windows.Forms.KeyEventHandler( this.TextBox_KeyDown );
			this.txtSaturation.KeyPress += new System.Windows.Forms.KeyPressEventHandler( this.TextBox_KeyPress );
			this.txtSaturation.Validating += new System.ComponentModel.CancelEventHandler( this.HSBValidating );
			this.txtSaturation.TextChanged += new System.EventHandler( this.HSBTextChanged );
			// 
			// txtBrightness
			// 
			this.txtBrightness.Location = new System.Drawing.Point( 418, 510 );
			this.txtBrightness.Name = "txtBrightness";
			this.txtBrightness.Size = new System.Drawing.Size( 68, 20 );
			this.txtBrightness.TabIndex = 10;
			this.txtBrightness.Text = "";
			this.txtBrightness.KeyDown += new System.Windows.Forms.KeyEventHandler( this.TextBox_KeyDown );
			this.txtBrightness.KeyPress += new System.Windows.Forms.KeyPressEventHandler( this.TextBox_KeyPress );
			this.txtBrightness.Validating += new System.ComponentModel.CancelEventHandler( this.HSBValidating );
			this.txtBrightness.TextChanged += new System.EventHandler( this.HSBTextChanged );
			// 
			// txtRed
			// 
			this.txtRed.Location = new System.Drawing.Point( 418, 542 );
			this.txtRed.Name = "txtRed";
			this.txtRed.Size = new System.Drawing.Size( 68, 20 );
			this.txtRed.TabIndex = 13;
			this.txtRed.Text = "";
			this.txtRed.KeyDown += new System.Windows.Forms.KeyEventHandler( this.TextBox_KeyDown );
			this.txtRed.KeyPress += new System.Windows.Forms.KeyPressEventHandler( this.TextBox_KeyPress );
			this.txtRed.Validating += new System.ComponentModel.CancelEventHandler( this.RGBValidating );
			this.txtRed.TextChanged += new System.EventHandler( this.RGBTextChanged );
			// 
			// txtGreen
			// 
			this.txtGreen.Location = new System.Drawing.Point( 418, 566 );
			this.txtGreen.Name = "txtGreen";
			this.txtGreen.Size = new System.Drawing.Size( 68, 20 );
			this.txtGreen.TabIndex = 16;
			this.txtGreen.Text = "";
			this.txtGreen.KeyDown += new System.Windows.Forms.KeyEventHandler( this.TextBox_KeyDown );
			this.txtGreen.KeyPress += new System.Windows.Forms.KeyPressEventHandler( this.TextBox_KeyPress );
			this.txtGreen.Validating += new System.ComponentModel.CancelEventHandler( this.RGBValidating );
			this.txtGreen.TextChanged += new System.EventHandler( this.RGBTextChanged );
			// 
			// txtBlue
			// 
			this.txtBlue.Location = new System.Drawing.Point( 418, 590 );
			this.txtBlue.Name = "txtBlue";
			this.txtBlue.Size = new System.Drawing.Size( 68, 20 );
			this.txtBlue.TabIndex = 19;
			this.txtBlue.Text = "";
			this.txtBlue.KeyDown += new System.Windows.Forms.KeyEventHandler( this.TextBox_KeyDown );
			this.txtBlue.KeyPress += new System.Windows.Forms.KeyPressEventHandler( this.TextBox_KeyPress );
			this.txtBlue.Validating += new System.ComponentModel.CancelEventHandler( this.RGBValidating );
			this.txtBlue.TextChanged += new System.EventHandler( this.RGBTextChanged );
			// 
			// ColorChooser
			// 
			this.AcceptButton = this.btnOK;
			this.AutoScaleBaseSize = new System.Drawing.Size( 5, 13 );
			this.CancelButton = this.btnCancel;
			this.ClientSize = new System.Drawing.Size( 498, 632 );
			this.Controls.AddRange( new System.Windows.Forms.Control[] {
																		   this.txtBlue,
																		   this.txtGreen,
																		   this.txtRed,
																		   this.txtBrightness,
																		   this.txtSaturation,
																		   this.txtHue,
																		   this.lbGrabScreen,
																		   this.hsbBlue,
																		   this.hsbGreen,
																		   this.hsbRed,
																		   this.hsbBrightness,
																		   this.hsbSaturation,
																		   this.hsbHue,
																		   this.btnCancel,
																		   this.btnOK,
																		   this.lblBlueCaption,
																		   this.lblBrightnessCaption,
																		   this.lblSaturationCaption,
																		   this.lblRedCaption,
																		   this.lblHueCaption,
																		   this.lblGreenCaption,
																		   this.colorWheel,
																		   this.pnlSelectedColor} );
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.Name = "ColorChooser";
			this.Text = "Select Color";
			this.ResumeLayout( false );

		}
		#endregion
		
		#region UpdateColorInfo
		/// <summary>
		/// The single point that copies the wheel's state into every dependent control; each edit
		/// path reaches it through ColorChanged.
		/// </summary>
		private void UpdateColorInfo()
		{
			SetRGB( colorWheel.RGB );
			SetHSV( colorWheel.HSV );
			this.pnlSelectedColor.BackColor = colorWheel.Color;
		}
		#endregion

		#region SetRGBLabels
		/// <summary>
		/// initializing is set around the writes so the three RGB TextChanged events they raise are
		/// ignored.
		/// </summary>
		private void SetRGBLabels( ColorHandler.RGB rgb )
		{
			this.initializing = true;
			RefreshText( this.txtRed, rgb.Red );
			RefreshText( this.txtBlue, rgb.Blue );
			RefreshText( this.txtGreen, rgb.Green );
			this.initializing = false;
		}
		#endregion

		#region SetHSVLabels
		private void SetHSVLabels( ColorHandler.HSV hsv )
		{
			this.initializing = true;
			RefreshText( this.txtHue, hsv.Hue );
			RefreshText( this.txtSaturation, hsv.Saturation );
			RefreshText( this.txtBrightness, hsv.value );
			this.initializing = false;
		}
		#endregion

		#region SetRGB
		/// <summary>
		/// Scroll bars first, then the text boxes; an HSV set follows in UpdateColorInfo, so both
		/// views always come from the same wheel color.
		/// </summary>
		private void SetRGB( ColorHandler.RGB RGB )
		{
			RefreshValue( hsbRed,   RGB.Red );
			RefreshValue( hsbBlue,  RGB.Blue );
			RefreshValue( hsbGreen, RGB.Green );
			SetRGBLabels( RGB );
		}
		#endregion

		#region SetHSV
		private void SetHSV( ColorHandler.HSV HSV )
		{
			RefreshValue( hsbHue, HSV.Hue );
			RefreshValue( hsbSaturation, HSV.Saturation );
			RefreshValue( hsbBrightness, HSV.value );
			SetHSVLabels( HSV );
		}
		#endregion

		#region RefreshValue
		private void RefreshValue( Infragistics.Win.UltraWinScrollBar.UltraScrollBar hsb,
								   int value )
		{
			hsb.Value = value;
		}
		#endregion

		#region RefreshText
		private void RefreshText( System.Windows.Forms.TextBox txt,
								  int value )
		{
			// Skips only the box that has focus during a text-changed pass; any other box, or any
			// update outside typing, is rewritten.
			if ( txt.IsHandleCreated && txt.Focused && this.isInTextChange )
			{
				return;
			}
			txt.Text = value.ToString();
		}
		#endregion

		#region GetTextBoxValue
		/// <summary>
		/// Two modes. Lenient (false, while typing): empty or longer than 3 characters returns the
		/// wheel's current component unchanged. A parsed 0–255 value is returned, and anything else
		/// falls back to the current component. Strict (true, on validation): "300" gives 255, "-5"
		/// gives 0, "abc" or "" keeps the current component. The box text is rewritten to the
		/// result, e.g. "0012" becomes "12".
		/// </summary>
		private int GetTextBoxValue( System.Windows.Forms.TextBox textBox, bool overwriteInvalidValue )
		{
			int iPreviousValue = this.GetAssociatedValue( textBox );
			bool invalidValue = textBox.TextLength == 0 || textBox.TextLength > 3;
			if ( !overwriteInvalidValue )
			{
				if ( invalidValue )
				{
					return iPreviousValue;
				}
			}

			try
			{
				// int.Parse throws on empty or non-numeric text; the catch leaves iPreviousValue
				// as the current component.
				int tmp = int.Parse( textBox.Text );

				if ( !invalidValue )
				{
					if ( tmp < 0 || tmp > 255 )
					{
						invalidValue = true;
					}
				}
				if ( overwriteInvalidValue && tmp < 0 )
				{
					iPreviousValue = 0;
				}
				else if ( overwriteInvalidValue && tmp > 255 )
				{
					iPreviousValue = 255;
				}
				else if ( tmp >= 0 && tmp <= 255 )
				{
					iPreviousValue = tmp;
				}
			}
			catch
			{
				invalidValue = true;
			}

			if ( overwriteInvalidValue && textBox.Text != iPreviousValue.ToString() )
			{
				// Guarded so rewriting the text does not re-enter the TextChanged handlers.
				this.initializing = true;
				textBox.Text		 = iPreviousValue.ToString();
				this.initializing = false;
			}

			return iPreviousValue;
		}
		#endregion

		#region GetAssociatedValue
		/// <summary>
		/// Maps a box to the wheel's current value for the same component; an unknown box yields 0.
		/// </summary>
		private int GetAssociatedValue( System.Windows.Forms.TextBox textBox )
		{
			if ( textBox == this.txtRed )
			{
				return this.colorWheel.RGB.Red;
			}

			if ( textBox == this.txtGreen )
			{
				return this.colorWheel.RGB.Green;
			}

			if ( textBox == this.txtBlue )
			{
				return this.colorWheel.RGB.Blue;
			}

			if ( textBox == this.txtHue )
			{
				return this.colorWheel.HSV.Hue;
			}

			if ( textBox == this.txtSaturation )
			{
				return this.colorWheel.HSV.Saturation;
			}

			if ( textBox == this.txtBrightness )
			{
				return this.colorWheel.HSV.value;
			}
			
			// won't happen
			return 0;
		}
		#endregion

		#region GetAssociatedScrollBar
		/// <summary>
		/// Maps a box to its matching scroll bar; an unknown box yields null.
		/// </summary>
		private Infragistics.Win.UltraWinScrollBar.UltraScrollBar GetAssociatedScrollBar( System.Windows.Forms.TextBox textBox )
		{
			if ( textBox == this.txtRed )
			{
				return hsbRed;
			}

			if ( textBox == this.txtGreen )
			{
				return hsbGreen;
			}

			if ( textBox == this.txtBlue )
			{
				return hsbBlue;
			}

			if ( textBox == this.txtHue )
			{
				return hsbHue;
			}

			if ( textBox == this.txtSaturation )
			{
				return hsbSaturation;
			}

			if ( textBox == this.txtBrightness )
			{
				return hsbBrightness;
			}
			
			// won't happen
			return null;
		}
		#endregion

		#region SetAssociatedValue
		/// <summary>
		/// Changes one component and keeps the others from the wheel's current RGB or HSV. RGB goes
		/// through Color.FromArgb, which throws outside 0–255, so callers must pass a clamped
		/// value; HSV goes through SetColor.
		/// </summary>
		private void SetAssociatedValue( System.Windows.Forms.TextBox textBox, int value )
		{
			ColorHandler.RGB rgb = this.colorWheel.RGB;
			ColorHandler.HSV hsv = this.colorWheel.HSV;

			if ( textBox == this.txtRed )
			{
				this.colorWheel.Color = Color.FromArgb( value, rgb.Green, rgb.Blue );
				return;
			}

			if ( textBox == this.txtGreen )
			{
				this.colorWheel.Color = Color.FromArgb( rgb.Red, value, rgb.Blue );
				return;
			}

			if ( textBox == this.txtBlue )
			{
				this.colorWheel.Color = Color.FromArgb( rgb.Red, rgb.Green, value );
				return;
			}

			if ( textBox == this.txtHue )
			{
				this.colorWheel.SetColor( value, hsv.Saturation, hsv.value );
				return;
			}
			
			if ( textBox == this.txtSaturation )
			{
				this.colorWheel.SetColor( hsv.Hue, value, hsv.value );
				return;
			}
			
			if ( textBox == this.txtBrightness )
			{
				this.colorWheel.SetColor( hsv.Hue, hsv.Saturation, value );
				return;
			}

		}
		#endregion

		#region InitializeDialogStrings
		private void InitializeDialogStrings()
		{
			this.Text = Infragistics.Shared.SR.GetString("SelectColor_Title");

			this.lbGrabScreen.Text = Infragistics.Shared.SR.GetString("SelectColor_DragLabel");

			this.lblBlueCaption.Text = Infragistics.Shared.SR.GetString("SelectColor_Blue");
			this.lblBrightnessCaption.Text = Infragistics.Shared.SR.GetString("SelectColor_Brightness");
			this.lblGreenCaption.Text = Infragistics.Shared.SR.GetString("SelectColor_Green");
			this.lblHueCaption.Text = Infragistics.Shared.SR.GetString("SelectColor_Hue");
			this.lblRedCaption.Text = Infragistics.Shared.SR.GetString("SelectColor_Red");
			this.lblSaturationCaption.Text = Infragistics.Shared.SR.GetString("SelectColor_Saturation");
			this.btnCancel.Text = Infragistics.Shared.SR.GetString("DialogCancel");
			this.btnOK.Text = Infragistics.Shared.SR.GetString("DialogOK");
		}
		#endregion

		#region Color
		/// <summary>
		/// Read by the caller after the dialog closes. Setting it goes through the wheel, so any
		/// ColorChanged it raises refreshes all controls.
		/// </summary>
		public Color Color
		{
			get
			{
				return this.colorWheel.Color;
			}
			set
			{
				this.colorWheel.Color = value;
			}
		}
		#endregion

		#region myColorWheel_ColorChanged
		private void myColorWheel_ColorChanged(object sender, EventArgs e)
		{
			UpdateColorInfo();
		}
		#endregion

		#region HandleHSVScroll
		/// <summary>
		/// The sender's Value is set to NewValue first, so reading all three HSV bars on the next
		/// line includes the new position.
		/// </summary>
		private void HandleHSVScroll( object sender, ScrollEventArgs e )
		{
			( (Infragistics.Win.UltraWinScrollBar.UltraScrollBar)sender ).Value = e.NewValue;
			this.colorWheel.SetColor( this.hsbHue.Value, this.hsbSaturation.Value, this.hsbBrightness.Value );
		}
		#endregion

		#region HandleRGBScroll
		private void HandleRGBScroll( object sender, ScrollEventArgs e )
		{
			( (Infragistics.Win.UltraWinScrollBar.UltraScrollBar)sender ).Value = e.NewValue;
			// Same order as the HSV handler: the moved bar is updated before the three RGB bars
			// are read together.
			ColorHandler.RGB rgb = new ColorHandler.RGB( this.hsbRed.Value, this.hsbGreen.Value, this.hsbBlue.Value );
			this.colorWheel.Color = Color.FromArgb( rgb.Red, rgb.Green, rgb.Blue );
		}
		#endregion

		#region lbGrabScreen_MouseMove
		private void lbGrabScreen_MouseMove( object sender, MouseEventArgs e )
		{
			// Capture stays true while the button pressed on the label is held, so sampling only
			// happens during a drag that began there.
			if ( lbGrabScreen.Capture )
			{
				// A 1×1 capture at the cursor's screen position; the bitmap is disposed once its
				// single pixel is read.
				Bitmap bmpDesktop = Utilities.CaptureScreen( new Rectangle( Control.MousePosition, new Size( 1, 1 ) ) );
				if ( null != bmpDesktop )
				{
					Color pixelColor = bmpDesktop.GetPixel( 0, 0 );
					bmpDesktop.Dispose( );
					// set the image color
					this.colorWheel.Color = pixelColor;
				}
			}
		}
		#endregion

		#region lbGrabScreen_MouseDown
		private void lbGrabScreen_MouseDown(object sender, System.Windows.Forms.MouseEventArgs e)
		{
			// The eyedropper shows for the whole drag; MouseUp restores the default cursor.
			this.Cursor = eyeDropper;
		}
		#endregion

		#region lbGrabScreen_MouseUp
		private void lbGrabScreen_MouseUp(object sender, System.Windows.Forms.MouseEventArgs e)
		{
			this.Cursor = System.Windows.Forms.Cursors.Default;
		}
		#endregion

		#region HSBTextChanged
		/// <summary>
		/// Lenient mode while typing: partial or out-of-range text leaves the component at its
		/// current value.
		/// </summary>
		private void HSBTextChanged(object sender, EventArgs e)
		{
			if ( this.initializing )
			{
				return;
			}
			this.isInTextChange = true;
			System.Windows.Forms.TextBox textBox = sender as System.Windows.Forms.TextBox;

			this.SetAssociatedValue( textBox, this.GetTextBoxValue( textBox, false ) );

			this.isInTextChange = false;
		}
		#endregion

		#region RGBTextChanged
		private void RGBTextChanged(object sender, EventArgs e)
		{
			if ( this.initializing )
			{
				return;
			}
			this.isInTextChange = true;
			System.Windows.Forms.TextBox textBox = sender as System.Windows.Forms.TextBox;

			this.SetAssociatedValue( textBox, this.GetTextBoxValue( textBox, false ) );

			this.isInTextChange = false;
		}
		#endregion

		#region TextBox_KeyPress
/// <summary>
/// Digits and control keys such as Backspace get through; '-' is punctuation, so negative numbers
/// cannot be typed.
/// </summary>
private void TextBox_KeyPress( object sender, System.Windows.Forms.KeyPressEventArgs e )
{
	// We'll only allow form non-alphanumeric characters that are used for 
	// editing.
	//
	if ( Char.IsLetter(e.KeyChar) ||
	     Char.IsPunctuation(e.KeyChar) ||
	     Char.IsSymbol(e.KeyChar) ||
	     Char.IsWhiteSpace(e.KeyChar) )
		e.Handled = true;
}
		#endregion

		#region HSBValidating
		/// <summary>
		/// Strict mode on leaving the box: the value is clamped to 0–255 and the text rewritten.
		/// e.Cancel is never set, so focus always moves on.
		/// </summary>
		private void HSBValidating(object sender, System.ComponentModel.CancelEventArgs e)
		{
			if ( this.initializing )
			{
				return;
			}
			System.Windows.Forms.TextBox textBox = sender as System.Windows.Forms.TextBox;

			this.SetAssociatedValue( textBox, this.GetTextBoxValue( textBox, true ) );
		}
		#endregion

		#region RGBValidating
		private void RGBValidating(object sender, System.ComponentModel.CancelEventArgs e)
		{
			if ( this.initializing )
			{
				return;
			}
			System.Windows.Forms.TextBox textBox = sender as System.Windows.Forms.TextBox;

			this.SetAssociatedValue( textBox, this.GetTextBoxValue( textBox, true ) );
		}
		#endregion
/// <summary>
/// Up/Down step the component by 1, and PageUp/PageDown step it by the scroll bar's LargeChange,
/// clamped to 0–255.
/// </summary>
private void TextBox_KeyDown( object sender, System.Windows.Forms.KeyEventArgs e )
{
	// In Visual Studio, if you select the text in the text box and then 
	// using the up/down arrows to increment/decrement the value, the text
	// is not changed even if the values is changed. We need to make ensure
	// the text is updated.
	//
	switch (e.KeyCode)
	{
		case System.Windows.Forms.Keys.Up:
		case System.Windows.Forms.Keys.Down:
		case System.Windows.Forms.Keys.PageUp:
		case System.Windows.Forms.Keys.PageDown:
		{
			System.Windows.Forms.TextBox textBox = sender as System.Windows.Forms.TextBox;
			int previousValue = this.GetAssociatedValue( textBox );

			// Acts only when the text equals the current value zero-padded to the text's length.
			// For a value of 7, "7" matches "d1" and "007" matches "d3", but a half-typed "12"
			// while the value is 7 does not.
			if ( textBox.TextLength > 0 && textBox.Text == previousValue.ToString("d" + textBox.TextLength) )
			{
				Infragistics.Win.UltraWinScrollBar.UltraScrollBar scroll = this.GetAssociatedScrollBar( textBox );
				int nextValue = previousValue;
				switch (e.KeyCode)
				{
					case System.Windows.Forms.Keys.Up:
						nextValue++;
						break;
					case System.Windows.Forms.Keys.Down:
						nextValue--;
						break;
					case System.Windows.Forms.Keys.PageUp:
						nextValue += scroll.LargeChange;
						break;
					case System.Windows.Forms.Keys.PageDown:
						nextValue -= scroll.LargeChange;
						break;
				}

				if ( nextValue != previousValue )
				{
					// At 255, Up gives 256, which differs from 255, so 255 is set again and the
					// key is marked handled. At 0, Down gives -1 and is clamped to 0.
					this.SetAssociatedValue( textBox, Math.Min( 255, Math.Max( 0, nextValue ) ) );
					e.Handled = true;
				}
			}
		}
		break;
	}
}
	}
}
