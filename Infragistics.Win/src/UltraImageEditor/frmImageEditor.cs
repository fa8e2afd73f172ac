/*
 * A dialog for editing a small image: it hosts an image editor control, a colour palette, a
 * fore/back colour indicator, an icon toolbar and a three-panel status bar. Real clicks, keyboard
 * shortcuts and startup code all go through toolBar1_ButtonClick, which switches on each button's
 * Tag to set the edit mode, brush size or zoom, or to run a command, and then writes a localized
 * description to the status bar. Load wires events, applies defaults, then lets values stored in
 * the current user's registry key override them; Closing asks about unsaved edits and writes the
 * same values back. SynchronizeUI copies editor state into the indicator and status panels after
 * edits, guarded against re-entry. After the form closes, the caller reads Image, which returns
 * null or the edited picture depending on the canceled flag set in Closing.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Text;
using System.Windows.Forms;

namespace Infragistics.Win.UltraImageEditor
{
	/// <summary>
	/// The form owns at most one text toolbar form at a time, built on demand by the TextToolbar
	/// property and disposed with this form.
	/// </summary>
	internal class frmImageEditor : System.Windows.Forms.Form
	{
		/// <summary>
		/// Brush widths shared by brush and eraser; LoadSettingsFromRegistry switches on these same
		/// values, so a new size needs a case there as well as in the click handler.
		/// </summary>
		private const int BRUSH_SIZE_SMALL = 1;
		private const int BRUSH_SIZE_MEDIUM = 3;
		private const int BRUSH_SIZE_LARGE = 5;
		/// <summary>
		/// Prefixed to each GradientStyle name to build the resource key for its menu text, e.g.
		/// the None value reads "frmImageEditor_Gradient_None".
		/// </summary>
		private const string GradientResourcePrefix = "frmImageEditor_Gradient_";

		private System.Windows.Forms.ToolBar toolBar1;
		private System.ComponentModel.IContainer components;
		private System.Windows.Forms.Panel pnlLeft;
		private ColorSelector colorSelector1;
		private SelectedColorIndicator selectedColorIndicator1;
		private System.Windows.Forms.Splitter splitter2;
		private UltraImageEditor ultraImageEditor1;
		private System.Windows.Forms.ImageList imageList1;
		private System.Windows.Forms.ToolBarButton ColorSelect;
		private System.Windows.Forms.ToolBarButton DrawAirbrush;
		private System.Windows.Forms.ToolBarButton DrawArc;
		private System.Windows.Forms.ToolBarButton DrawBrush;
		private System.Windows.Forms.ToolBarButton DrawEllipseOutline;
		private System.Windows.Forms.ToolBarButton DrawFilledEllipse;
		private System.Windows.Forms.ToolBarButton DrawFilledEllipseWithOutline;
		private System.Windows.Forms.ToolBarButton DrawFilledRectangle;
		private System.Windows.Forms.ToolBarButton DrawFilledRectangleWithOutline;
		private System.Windows.Forms.ToolBarButton DrawLine;
		private System.Windows.Forms.ToolBarButton DrawPoint;
		private System.Windows.Forms.ToolBarButton DrawRectangleOutline;
		private System.Windows.Forms.ToolBarButton DrawText;
		private System.Windows.Forms.ToolBarButton Fill;
		private System.Windows.Forms.ToolBarButton SelectRectangle;
		private System.Windows.Forms.ToolBarButton Erase;
		private System.Windows.Forms.ToolBarButton separator1;
		private System.Windows.Forms.ToolBarButton separator2;
		private System.Windows.Forms.ToolBarButton separator3;
		private System.Windows.Forms.ToolBarButton SmallBrush;
		private System.Windows.Forms.ToolBarButton MediumBrush;
		private System.Windows.Forms.ToolBarButton LargeBrush;
		/// <summary>
		/// Filled at Load by PopulateGradientStylesMenu and shown as the drop-down of
		/// GradientStyleTool.
		/// </summary>
		private System.Windows.Forms.ContextMenu mnuGradientStyles;
		private System.Windows.Forms.ToolBarButton GradientStyleTool;
		private System.Windows.Forms.ToolBarButton separator4;
		private System.Windows.Forms.ToolBarButton CopyTool;
		private System.Windows.Forms.ToolBarButton CutTool;
		private System.Windows.Forms.ToolBarButton PasteTool;
		private System.Windows.Forms.ToolBarButton UndoTool;
		private System.Windows.Forms.ToolBarButton RedoTool;
		private System.Windows.Forms.ToolBarButton separator5;
		private System.Windows.Forms.ToolBarButton RotateLeftTool;
		private System.Windows.Forms.ToolBarButton RotateRightTool;
		private System.Windows.Forms.ToolBarButton ZoomInTool;
		private System.Windows.Forms.ToolBarButton ZoomOutTool;
		private System.Windows.Forms.ToolBarButton ZoomFitTool;
		private System.Windows.Forms.ToolBarButton separator6;
		private System.Windows.Forms.StatusBar statusBar1;
		private System.Windows.Forms.Panel pnlMain;
		private System.Windows.Forms.StatusBarPanel positionPanel;
		private System.Windows.Forms.StatusBarPanel currentToolPanel;
		private System.Windows.Forms.StatusBarPanel dimensionsPanel;
		private System.Windows.Forms.ToolBarButton ShowPixelGridTool;
		private System.Windows.Forms.ToolBarButton separator7;
		private System.Windows.Forms.ToolBarButton InvertColorsTool;
		private System.Windows.Forms.ToolBarButton SetImageDimensions;
		private System.Windows.Forms.ToolBarButton ImageCapture;
		private System.Windows.Forms.ToolBarButton separator8;
		private System.Windows.Forms.ToolBarButton EraseColor;

		/// <summary>
		/// Set only while SynchronizeUI runs so events raised by its own property writes do not
		/// start it again.
		/// </summary>
		private bool isSynchronizingUI = false;

		/// <summary>
		/// Side length in pixels of the square colour indicator placed under the palette by
		/// pnlLeft_Resize.
		/// </summary>
		private static readonly int SELECTED_COLOR_INDICATOR_HEIGHT = 40;
		/// <summary>
		/// Gap in pixels above and below the indicator; pnlLeft_Resize reserves it twice.
		/// </summary>
		private static readonly int SELECTED_COLOR_INDICATOR_PADDING = 16;

		/// <summary>
		/// Set by the Closing handler and read by the Image property; true makes Image return null.
		/// </summary>
		private bool						canceled		= false;
		/// <summary>
		/// Backing field for the TextToolbar property; may hold a disposed form until that property
		/// next runs.
		/// </summary>
		private frmTextToolbar				textToolbarForm	= null;

		/// <summary>
		/// Subkey of the current user hive that LoadSettingsFromRegistry creates and reads and
		/// SaveSettingsToRegistry writes.
		/// </summary>
		internal static readonly string		REG_KEY			= "Software\\Infragistics\\Win\\AppearanceImageEditor\\ImageEditor";



		/// <summary>
		/// Builds the controls, then turns every toolbar button into an icon-only button;
		/// separators without designer Text end up with a null Tag.
		/// </summary>
		public frmImageEditor()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();

			foreach (ToolBarButton tb in this.toolBar1.Buttons )
			{
				// The button's Text moves into Tag, which toolBar1_ButtonClick switches on, so
				// renaming a button's designer Text changes which case it hits and which
				// description resource key is built.
				tb.Tag = tb.Text;
				// Clearing Text leaves icon-only buttons; the Tag keeps the tool name for
				// dispatch.
				tb.Text = null;
			}
			// Resetting ButtonSize lets the toolbar size its buttons again now that the captions
			// are gone.
			this.toolBar1.ButtonSize = Size.Empty;
		}


		#region Dispose
		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			// On explicit disposal only: the palette handler attached in Load is detached, and the
			// text toolbar form held in textToolbarForm is disposed and the field cleared.
			if( disposing )
			{
				this.colorSelector1.ColorSelected -= new ColorSelectedEventHandler(colorSelector1_ColorSelected);

				if ( this.textToolbarForm != null )
				{
					this.textToolbarForm.Dispose();
					this.textToolbarForm = null;
				}

				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#endregion // Dispose

		#region InitializeComponent

		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(frmImageEditor));
			this.toolBar1 = new System.Windows.Forms.ToolBar();
			this.SelectRectangle = new System.Windows.Forms.ToolBarButton();
			this.Erase = new System.Windows.Forms.ToolBarButton();
			this.EraseColor = new System.Windows.Forms.ToolBarButton();
			this.ColorSelect = new System.Windows.Forms.ToolBarButton();
			this.DrawPoint = new System.Windows.Forms.ToolBarButton();
			this.DrawAirbrush = new System.Windows.Forms.ToolBarButton();
			this.Fill = new System.Windows.Forms.ToolBarButton();
			this.DrawLine = new System.Windows.Forms.ToolBarButton();
			this.DrawArc = new System.Windows.Forms.ToolBarButton();
			this.DrawBrush = new System.Windows.Forms.ToolBarButton();
			this.separator1 = new System.Windows.Forms.ToolBarButton();
			this.DrawEllipseOutline = new System.Windows.Forms.ToolBarButton();
			this.DrawFilledEllipse = new System.Windows.Forms.ToolBarButton();
			this.DrawFilledEllipseWithOutline = new System.Windows.Forms.ToolBarButton();
			this.DrawRectangleOutline = new System.Windows.Forms.ToolBarButton();
			this.DrawFilledRectangle = new System.Windows.Forms.ToolBarButton();
			this.DrawFilledRectangleWithOutline = new System.Windows.Forms.ToolBarButton();
			this.separator2 = new System.Windows.Forms.ToolBarButton();
			this.DrawText = new System.Windows.Forms.ToolBarButton();
			this.separator3 = new System.Windows.Forms.ToolBarButton();
			this.SmallBrush = new System.Windows.Forms.ToolBarButton();
			this.MediumBrush = new System.Windows.Forms.ToolBarButton();
			this.LargeBrush = new System.Windows.Forms.ToolBarButton();
			this.separator4 = new System.Windows.Forms.ToolBarButton();
			this.GradientStyleTool = new System.Windows.Forms.ToolBarButton();
			this.mnuGradientStyles = new System.Windows.Forms.ContextMenu();
			this.InvertColorsTool = new System.Windows.Forms.ToolBarButton();
			this.separator5 = new System.Windows.Forms.ToolBarButton();
			this.CopyTool = new System.Windows.Forms.ToolBarButton();
			this.CutTool = new System.Windows.Forms.ToolBarButton();
			this.PasteTool = new System.Windows.Forms.ToolBarButton();
			this.UndoTool = new System.Windows.Forms.ToolBarButton();
			this.RedoTool = new System.Windows.Forms.ToolBarButton();
			this.separator6 = new System.Windows.Forms.ToolBarButton();
			this.RotateLeftTool = new System.Windows.Forms.ToolBarButton();
			this.RotateRightTool = new System.Windows.Forms.ToolBarButton();
			this.ZoomInTool = new System.Windows.Forms.ToolBarButton();
			this.ZoomOutTool = new System.Windows.Forms.ToolBarButton();
			this.ZoomFitTool = new System.Windows.Forms.ToolBarButton();
			this.separator7 = new System.Windows.Forms.ToolBarButton();
			this.ShowPixelGridTool = new System.Windows.Forms.ToolBarButton();
			this.SetImageDimensions = new System.Windows.Forms.ToolBarButton();
			this.separator8 = new System.Windows.Forms.ToolBarButton();
			this.ImageCapture = new System.Windows.Forms.ToolBarButton();
			this.imageList1 = new System.Windows.Forms.ImageList(this.components);
			this.statusBar1 = new System.Windows.Forms.StatusBar();
			this.currentToolPanel = new System.Windows.Forms.StatusBarPanel();
			this.positionPanel = new System.Windows.Forms.StatusBarPanel();
			this.dimensionsPanel = new System.Windows.Forms.StatusBarPanel();
			this.pnlMain = new System.Windows.Forms.Panel();
			this.ultraImageEditor1 = new Infragistics.Win.UltraImageEditor.UltraImageEditor();
			this.splitter2 = new System.Windows.Forms.Splitter();
			this.pnlLeft = new System.Windows.Forms.Panel();
			this.selectedColorIndicator1 = new Infragistics.Win.UltraImageEditor.SelectedColorIndicator();
			this.colorSelector1 = new Infragistics.Win.UltraImageEditor.ColorSelector();
			((System.ComponentModel.ISupportInitialize)(this.currentToolPanel)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.positionPanel)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.dimensionsPanel)).BeginInit();
			this.pnlMain.SuspendLayout();
			this.pnlLeft.SuspendLayout();
			this.SuspendLayout();
			// 
			// toolBar1
			// 
			this.toolBar1.Buttons.AddRange(new System.Windows.Forms.ToolBarButton[] {
																						this.SelectRectangle,
																						this.Erase,
																						this.EraseColor,
																						this.ColorSelect,
																						this.DrawPoint,
																						this.DrawAirbrush,
																						this.Fill,
																						this.DrawLine,
																						this.DrawArc,
																						this.DrawBrush,
																						this.separator1,
																						this.DrawEllipseOutline,
																						this.DrawFilledEllipse,
																						this.DrawFilledEllipseWithOutline,
																						this.DrawRectangleOutline,
																						this.DrawFilledRectangle,
																						this.DrawFilledRectangleWithOutline,
																						this.separator2,
																						this.DrawText,
																						this.separator3,
																						this.SmallBrush,
																						this.MediumBrush,
																						this.LargeBrush,
																						this.separator4,
																						this.GradientStyleTool,
																						this.InvertColorsTool,
																						this.separator5,
																						this.CopyTool,
																						this.CutTool,
																						this.PasteTool,
																						this.UndoTool,
																						this.RedoTool,
																						this.separator6,
																						this.RotateLeftTool,
																						this.RotateRightTool,
																						this.ZoomInTool,
																						this.ZoomOutTool,
																						this.ZoomFitTool,
																						this.separator7,
																						this.ShowPixelGridTool,
																						this.SetImageDimensions,
																						this.separator8,
																						this.ImageCapture});
			this.toolBar1.ButtonSize = new System.Drawing.Size(24, 24);
			this.toolBar1.DropDownArrows = true;
			this.toolBar1.ImageList = this.imageList1;
			this.toolBar1.Name = "toolBar1";
			this.toolBar1.ShowToolTips = true;
			this.toolBar1.Size = new System.Drawing.Size(568, 75);
			this.toolBar1.TabIndex = 4;
			this.toolBar1.ButtonClick += new System.Windows.Forms.ToolBarButtonClickEventHandler(this.toolBar1_ButtonClick);
			// 
			// SelectRectangle
			// 
			this.SelectRectangle.ImageIndex = 20;
			this.SelectRectangle.Text = "SelectRectangle";
			this.SelectRectangle.ToolTipText = "Select";
			// 
			// Erase
			// 
			this.Erase.ImageIndex = 17;
			this.Erase.Text = "Erase";
			// 
			// EraseColor
			// 
			this.EraseColor.ImageIndex = 36;
			this.EraseColor.Text = "EraseColor";
			// 
			// ColorSelect
			// 
			this.ColorSelect.ImageIndex = 1;
			this.ColorSelect.Text = "ColorSelect";
			this.ColorSelect.ToolTipText = "Pick color";
			// 
			// DrawPoint
			// 
			this.DrawPoint.ImageIndex = 11;
			this.DrawPoint.Text = "DrawPoint";
			this.DrawPoint.ToolTipText = "Pencil";
			// 
			// DrawAirbrush
			// 
			this.DrawAirbrush.ImageIndex = 2;
			this.DrawAirbrush.Text = "DrawAirbrush";
			this.DrawAirbrush.ToolTipText = "Airbrush";
			// 
			// Fill
			// 
			this.Fill.ImageIndex = 19;
			this.Fill.Text = "Fill";
			this.Fill.ToolTipText = "Fill With Color";
			// 
			// DrawLine
			// 
			this.DrawLine.ImageIndex = 10;
			this.DrawLine.Text = "DrawLine";
			this.DrawLine.ToolTipText = "Draw a line";
			// 
			// DrawArc
			// 
			this.DrawArc.ImageIndex = 3;
			this.DrawArc.Text = "DrawArc";
			this.DrawArc.ToolTipText = "Draw an arc";
			// 
			// DrawBrush
			// 
			this.DrawBrush.ImageIndex = 4;
			this.DrawBrush.Text = "DrawBrush";
			this.DrawBrush.ToolTipText = "Draw with a brush";
			// 
			// separator1
			// 
			this.separator1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator;
			// 
			// DrawEllipseOutline
			// 
			this.DrawEllipseOutline.ImageIndex = 5;
			this.DrawEllipseOutline.Text = "DrawEllipseOutline";
			this.DrawEllipseOutline.ToolTipText = "Draw an elliptical outline";
			// 
			// DrawFilledEllipse
			// 
			this.DrawFilledEllipse.ImageIndex = 6;
			this.DrawFilledEllipse.Text = "DrawFilledEllipse";
			this.DrawFilledEllipse.ToolTipText = "Draw a filled ellipse";
			// 
			// DrawFilledEllipseWithOutline
			// 
			this.DrawFilledEllipseWithOutline.ImageIndex = 7;
			this.DrawFilledEllipseWithOutline.Text = "DrawFilledEllipseWithOutline";
			this.DrawFilledEllipseWithOutline.ToolTipText = "Draw a filled ellipse with an outline";
			// 
			// DrawRectangleOutline
			// 
			this.DrawRectangleOutline.ImageIndex = 12;
			this.DrawRectangleOutline.Text = "DrawRectangleOutline";
			this.DrawRectangleOutline.ToolTipText = "Draw a rectangular outline";
			// 
			// DrawFilledRectangle
			// 
			this.DrawFilledRectangle.ImageIndex = 8;
			this.DrawFilledRectangle.Text = "DrawFilledRectangle";
			this.DrawFilledRectangle.ToolTipText = "Draw a filled rectangle";
			// 
			// DrawFilledRectangleWithOutline
			// 
			this.DrawFilledRectangleWithOutline.ImageIndex = 9;
			this.DrawFilledRectangleWithOutline.Text = "DrawFilledRectangleWithOutline";
			this.DrawFilledRectangleWithOutline.ToolTipText = "Draw a filled rectangle with an outline";
			// 
			// separator2
			// 
			this.separator2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator;
			// 
			// DrawText
			// 
			this.DrawText.ImageIndex = 13;
			this.DrawText.Text = "DrawText";
			this.DrawText.ToolTipText = "Text";
			// 
			// separator3
			// 
			this.separator3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator;
			// 
			// SmallBrush
			// 
			this.SmallBrush.ImageIndex = 14;
			this.SmallBrush.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton;
			this.SmallBrush.Text = "SmallBrush";
			this.SmallBrush.ToolTipText = "Small Brush Size";
			// 
			// MediumBrush
			// 
			this.MediumBrush.ImageIndex = 15;
			this.MediumBrush.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton;
			this.MediumBrush.Text = "MediumBrush";
			this.MediumBrush.ToolTipText = "Medium Brush Size";
			// 
			// LargeBrush
			// 
			this.LargeBrush.ImageIndex = 16;
			this.LargeBrush.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton;
			this.LargeBrush.Text = "LargeBrush";
			this.LargeBrush.ToolTipText = "Large Brush Size";
			// 
			// separator4
			// 
			this.separator4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator;
			this.separator4.Text = "separator4";
			// 
			// GradientStyleTool
			// 
			this.GradientStyleTool.DropDownMenu = this.mnuGradientStyles;
			this.GradientStyleTool.ImageIndex = 21;
			this.GradientStyleTool.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton;
			this.GradientStyleTool.Text = "GradientStyleTool";
			this.GradientStyleTool.ToolTipText = "Select the GradientStyle for filled rectangles and ellipses";
			// 
			// InvertColorsTool
			// 
			this.InvertColorsTool.ImageIndex = 33;
			this.InvertColorsTool.Text = "InvertColorsTool";
			this.InvertColorsTool.ToolTipText = "Invert Colors";
			// 
			// separator5
			// 
			this.separator5.Style = System.Windows.Forms.ToolBarButtonStyle.Separator;
			this.separator5.Text = "separator5";
			// 
			// CopyTool
			// 
			this.CopyTool.ImageIndex = 22;
			this.CopyTool.Text = "CopyTool";
			this.CopyTool.ToolTipText = "Copy";
			// 
			// CutTool
			// 
			this.CutTool.ImageIndex = 23;
			this.CutTool.Text = "CutTool";
			this.CutTool.ToolTipText = "Cut";
			// 
			// PasteTool
			// 
			this.PasteTool.ImageIndex = 24;
			this.PasteTool.Text = "PasteTool";
			this.PasteTool.ToolTipText = "Paste";
			// 
			// UndoTool
			// 
			this.UndoTool.ImageIndex = 25;
			this.UndoTool.Text = "UndoTool";
			this.UndoTool.ToolTipText = "Undo";
			// 
			// RedoTool
			// 
			this.RedoTool.ImageIndex = 26;
			this.RedoTool.Text = "RedoTool";
			this.RedoTool.ToolTipText = "Redo";
			// 
			// separator6
			// 
			this.separator6.Style = System.Windows.Forms.ToolBarButtonStyle.Separator;
			this.separator6.Text = "separator6";
			// 
			// RotateLeftTool
			// 
			this.RotateLeftTool.ImageIndex = 27;
			this.RotateLeftTool.Text = "RotateLeftTool";
			this.RotateLeftTool.ToolTipText = "Rotate Left";
			// 
			// RotateRightTool
			// 
			this.RotateRightTool.ImageIndex = 28;
			this.RotateRightTool.Text = "RotateRightTool";
			this.RotateRightTool.ToolTipText = "Rotate Right";
			// 
			// ZoomInTool
			// 
			this.ZoomInTool.ImageIndex = 29;
			this.ZoomInTool.Text = "ZoomInTool";
			this.ZoomInTool.ToolTipText = "Zoom In";
			// 
			// ZoomOutTool
			// 
			this.ZoomOutTool.ImageIndex = 30;
			this.ZoomOutTool.Text = "ZoomOutTool";
			this.ZoomOutTool.ToolTipText = "Zoom Out";
			// 
			// ZoomFitTool
			// 
			this.ZoomFitTool.ImageIndex = 31;
			this.ZoomFitTool.Text = "ZoomFitTool";
			this.ZoomFitTool.ToolTipText = "Zoom Fit";
			// 
			// separator7
			// 
			this.separator7.Style = System.Windows.Forms.ToolBarButtonStyle.Separator;
			this.separator7.Text = "separator7";
			// 
			// ShowPixelGridTool
			// 
			this.ShowPixelGridTool.ImageIndex = 32;
			this.ShowPixelGridTool.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton;
			this.ShowPixelGridTool.Text = "ShowPixelGridTool";
			this.ShowPixelGridTool.ToolTipText = "Shows/hides the gridlines";
			// 
			// SetImageDimensions
			// 
			this.SetImageDimensions.ImageIndex = 34;
			this.SetImageDimensions.Text = "SetImageDimensions";
			this.SetImageDimensions.ToolTipText = "Set the image dimensions";
			// 
			// separator8
			// 
			this.separator8.Style = System.Windows.Forms.ToolBarButtonStyle.Separator;
			this.separator8.Text = "separator8";
			// 
			// ImageCapture
			// 
			this.ImageCapture.ImageIndex = 35;
			this.ImageCapture.Text = "ImageCapture";
			// 
			// imageList1
			// 
			this.imageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit;
			this.imageList1.ImageSize = new System.Drawing.Size(16, 16);
			this.imageList1.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("imageList1.ImageStream")));
			this.imageList1.TransparentColor = System.Drawing.Color.Transparent;
			// 
			// statusBar1
			// 
			this.statusBar1.Location = new System.Drawing.Point(0, 320);
			this.statusBar1.Name = "statusBar1";
			this.statusBar1.Panels.AddRange(new System.Windows.Forms.StatusBarPanel[] {
																						   this.currentToolPanel,
																						   this.positionPanel,
																						   this.dimensionsPanel});
			this.statusBar1.ShowPanels = true;
			this.statusBar1.Size = new System.Drawing.Size(568, 22);
			this.statusBar1.TabIndex = 5;
			this.statusBar1.Text = "statusBar1";
			// 
			// currentToolPanel
			// 
			this.currentToolPanel.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring;
			this.currentToolPanel.ToolTipText = "The currently selected tool";
			this.currentToolPanel.Width = 532;
			// 
			// positionPanel
			// 
			this.positionPanel.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents;
			this.positionPanel.ToolTipText = "The current pixel position";
			this.positionPanel.Width = 10;
			// 
			// dimensionsPanel
			// 
			this.dimensionsPanel.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents;
			this.dimensionsPanel.ToolTipText = "Image dimensions";
			this.dimensionsPanel.Width = 10;
			// 
			// pnlMain
			// 
			this.pnlMain.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.pnlMain.Controls.AddRange(new System.Windows.Forms.Control[] {
																				  this.ultraImageEditor1,
																				  this.splitter2,
																				  this.pnlLeft});
			this.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill;
			this.pnlMain.Location = new System.Drawing.Point(0, 75);
			this.pnlMain.Name = "pnlMain";
			this.pnlMain.Size = new System.Drawing.Size(568, 245);
			this.pnlMain.TabIndex = 6;
			// 
			// ultraImageEditor1
			// 
			this.ultraImageEditor1.DarkGridLineSpacing = 0;
			this.ultraImageEditor1.Dock = System.Windows.Forms.DockStyle.Fill;
			this.ultraImageEditor1.Location = new System.Drawing.Point(156, 0);
			this.ultraImageEditor1.MagnificationLevel = 13.27778F;
			this.ultraImageEditor1.Name = "ultraImageEditor1";
			this.ultraImageEditor1.Size = new System.Drawing.Size(408, 241);
			this.ultraImageEditor1.TabIndex = 8;
			this.ultraImageEditor1.TransparentHatchColor = System.Drawing.Color.PaleGreen;
			this.ultraImageEditor1.ColorSelectColorChanged += new Infragistics.Win.UltraImageEditor.ColorSelectedEventHandler(this.ultraImageEditor1_ColorSelectColorChanged);
			this.ultraImageEditor1.AfterImageEdited += new Infragistics.Win.UltraImageEditor.AfterImageEditedEventHandler(this.ultraImageEditor1_AfterImageEdited);
			// 
			// splitter2
			// 
			this.splitter2.BackColor = System.Drawing.SystemColors.ControlDark;
			this.splitter2.Location = new System.Drawing.Point(152, 0);
			this.splitter2.Name = "splitter2";
			this.splitter2.Size = new System.Drawing.Size(4, 241);
			this.splitter2.TabIndex = 7;
			this.splitter2.TabStop = false;
			// 
			// pnlLeft
			// 
			this.pnlLeft.Controls.AddRange(new System.Windows.Forms.Control[] {
																				  this.selectedColorIndicator1,
																				  this.colorSelector1});
			this.pnlLeft.Dock = System.Windows.Forms.DockStyle.Left;
			this.pnlLeft.Name = "pnlLeft";
			this.pnlLeft.Size = new System.Drawing.Size(152, 241);
			this.pnlLeft.TabIndex = 6;
			this.pnlLeft.Resize += new System.EventHandler(this.pnlLeft_Resize);
			// 
			// selectedColorIndicator1
			// 
			this.selectedColorIndicator1.Anchor = ((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right;
			this.selectedColorIndicator1.Location = new System.Drawing.Point(48, 184);
			this.selectedColorIndicator1.MaximumBoxSize = 16;
			this.selectedColorIndicator1.Name = "selectedColorIndicator1";
			this.selectedColorIndicator1.Size = new System.Drawing.Size(96, 96);
			this.selectedColorIndicator1.TabIndex = 5;
			this.selectedColorIndicator1.ColorsSwitched += new System.EventHandler(this.selectedColorIndicator1_ColorsSwitched);
			// 
			// colorSelector1
			// 
			this.colorSelector1.Dock = System.Windows.Forms.DockStyle.Top;
			this.colorSelector1.Name = "colorSelector1";
			this.colorSelector1.Size = new System.Drawing.Size(152, 177);
			this.colorSelector1.TabIndex = 3;
			// 
			// frmImageEditor
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.ClientSize = new System.Drawing.Size(568, 342);
			this.Controls.AddRange(new System.Windows.Forms.Control[] {
																		  this.pnlMain,
																		  this.statusBar1,
																		  this.toolBar1});
			this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			this.KeyPreview = true;
			this.MinimizeBox = false;
			this.Name = "frmImageEditor";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			this.Text = "Infragistics Image Editor";
			this.KeyDown += new System.Windows.Forms.KeyEventHandler(this.frmImageEditor_KeyDown);
			this.Closing += new System.ComponentModel.CancelEventHandler(this.frmImageEditor_Closing);
			this.Load += new System.EventHandler(this.frmImageEditor_Load);
			((System.ComponentModel.ISupportInitialize)(this.currentToolPanel)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.positionPanel)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.dimensionsPanel)).EndInit();
			this.pnlMain.ResumeLayout(false);
			this.pnlLeft.ResumeLayout(false);
			this.ResumeLayout(false);

		}

		#endregion // InitializeComponent

		/// <summary>
		/// Entry point that runs this form as the main window on a single-threaded apartment
		/// thread, which Windows Forms and its clipboard calls require.
		/// </summary>
		[STAThread]
		static void Main() 
		{
			Application.Run(new frmImageEditor());
		}

		/// <summary>
		/// Sends a palette pick to the editor's drawing fore or back colour, chosen by e.Type, and
		/// shows the same colour in the indicator; Load also calls it directly to start with black
		/// on white.
		/// </summary>
		private void colorSelector1_ColorSelected(object sender, ColorSelectedEventArgs e)
		{
			Color c = e.Color;
			if ( e.Type == ImageEditColorType.ForeColor )
			{
				this.ultraImageEditor1.DrawingForeColor				= c;
				this.selectedColorIndicator1.SelectedForeColor		= c;
			}
			else
			{
				this.ultraImageEditor1.DrawingBackColor				= c;
				this.selectedColorIndicator1.SelectedBackColor		= c;
			}
		}

		/// <summary>
		/// Called by real clicks, by Load, by ProcessShortcutKey and with a null sender by
		/// LoadSettingsFromRegistry, so the sender is never read; a tag with no case, such as a
		/// separator's, only changes the status text.
		/// </summary>
		private void toolBar1_ButtonClick(object sender, System.Windows.Forms.ToolBarButtonClickEventArgs e)
		{
			// Tag holds the button's former designer Text; a null Tag from a separator matches no
			// case.
			String tag = (string)e.Button.Tag;
			switch( tag )
			{
				case "ChooseHotSpot"		: ultraImageEditor1.EditMode = ImageEditMode.ChooseHotSpot;					break;
				case "ColorSelect"			: ultraImageEditor1.EditMode = ImageEditMode.ColorSelect;					break;
				case "DrawAirbrush"			: ultraImageEditor1.EditMode = ImageEditMode.DrawAirbrush;					break;
				case "DrawArc"				: ultraImageEditor1.EditMode = ImageEditMode.DrawArc;						break;
				case "DrawBrush"			: ultraImageEditor1.EditMode = ImageEditMode.DrawBrush;						break;
				case "DrawEllipseOutline"	: ultraImageEditor1.EditMode = ImageEditMode.DrawEllipseOutline;			break;
				case "DrawFilledEllipse"	: ultraImageEditor1.EditMode = ImageEditMode.DrawFilledEllipse;				break;
				case "DrawFilledEllipseWithOutline"		
											: ultraImageEditor1.EditMode = ImageEditMode.DrawFilledEllipseWithOutline;	break;
				case "DrawFilledRectangle"	: ultraImageEditor1.EditMode = ImageEditMode.DrawFilledRectangle;			break;
				case "DrawFilledRectangleWithOutline"	
											: ultraImageEditor1.EditMode = ImageEditMode.DrawFilledRectangleWithOutline;break;
				case "DrawLine"				: ultraImageEditor1.EditMode = ImageEditMode.DrawLine;						break;
				case "DrawPoint"			: ultraImageEditor1.EditMode = ImageEditMode.DrawPoint;						break;
				case "DrawRectangleOutline"	: ultraImageEditor1.EditMode = ImageEditMode.DrawRectangleOutline;			break;
				case "DrawText"				: 
											{
												// The property returns a live form, recreating it if
												// an earlier one was closed and disposed.
												frmTextToolbar f = this.TextToolbar;
												if ( !f.Visible )
												{
													// The text toolbar is placed above the editor's top
													// right corner only when it first becomes visible;
													// reselecting the tool keeps its current position.
													Point p		= new Point( base.Right - f.Width, base.Top - f.Height );
													// Example: with this form's Right at 800 and Top at
													// 100 and a 200 by 50 toolbar, it is placed at (600,
													// 50).
													f.Location  = p;
													this.TextToolbar.Show();
													// Showing the toolbar moves activation to it, so
													// focus is handed back to the editor for typing.
													base.Activate();
													this.ultraImageEditor1.Select();
												}

												// The edit mode is set on every DrawText click,
												// whether or not the toolbar was already visible.
												this.ultraImageEditor1.EditMode = ImageEditMode.DrawText;					
											}
											break;
				case "EraseColor"			: ultraImageEditor1.EditMode = ImageEditMode.EraseColor;					break;
				case "Erase"				: ultraImageEditor1.EditMode = ImageEditMode.Erase;							break;
				case "Fill"					: ultraImageEditor1.EditMode = ImageEditMode.Fill;							break;
				case "SelectRectangle"		: ultraImageEditor1.EditMode = ImageEditMode.SelectRectangle;				break;
				case "SmallBrush" : 
				case "MediumBrush" :
				case "LargeBrush" :
											{
												// Each tag sets the size below; the two unpressed
												// size buttons are cleared so the three toggle
												// buttons act as one radio group.
												int size = BRUSH_SIZE_SMALL;
												if (tag.Equals("SmallBrush"))
												{
													size = BRUSH_SIZE_SMALL;
													this.MediumBrush.Pushed = this.LargeBrush.Pushed = false;
												}
												else if (tag.Equals("MediumBrush"))
												{
													size = BRUSH_SIZE_MEDIUM;
													this.SmallBrush.Pushed = this.LargeBrush.Pushed = false;
												}
												if (tag.Equals("LargeBrush"))
												{
													size = BRUSH_SIZE_LARGE;
													this.SmallBrush.Pushed = this.MediumBrush.Pushed = false;
												}

												// Brush and eraser always share the same size.
												ultraImageEditor1.BrushSize = size;
												ultraImageEditor1.EraseSize = size;
											}
											break;
				// Clipboard commands act on the editor's current selection and image; the edit
				// mode is left unchanged.
				case "CopyTool"				: ultraImageEditor1.CopyToClipboard();																break;
				case "CutTool"				: ultraImageEditor1.CutToClipboard();																break;
				case "PasteTool"			: ultraImageEditor1.PasteFromClipboard();															break;
				// Undo and redo can restore an earlier drawing font, so an open text toolbar is
				// reloaded to match it.
				case "UndoTool"				: ultraImageEditor1.Undo();
											  if ( this.textToolbarForm != null )
												this.textToolbarForm.InitializeFromFont(this.ultraImageEditor1.DrawingFont);	break;
				case "RedoTool"				: ultraImageEditor1.Redo();
											  if ( this.textToolbarForm != null )
												this.textToolbarForm.InitializeFromFont(this.ultraImageEditor1.DrawingFont);	break;
				// Rotations act on the editor's image; the form's dimensions panel is refreshed
				// afterwards only through AfterImageEdited and SynchronizeUI.
				case "RotateLeftTool"		: ultraImageEditor1.RotateLeft();																	break;
				case "RotateRightTool"		: ultraImageEditor1.RotateRight();																break;
				case "ZoomInTool"			:
				case "ZoomOutTool"			:
				case "ZoomFitTool"			:
											{
												if (tag.Equals("ZoomFitTool"))
												{
													// Fit mode lets the editor pick the magnification;
													// any manual zoom step turns it off first.
													ultraImageEditor1.AutoFitMagnifiedView = true;
													// This break leaves only the inner block; execution
													// still reaches the status bar update at the end of
													// the method.
													break;
												}
												else
													ultraImageEditor1.AutoFitMagnifiedView = false;

												// Example: at level 13.27778 zoom in gives 14.27778
												// and zoom out gives 12.27778; at 1.5 the floor is
												// 1, so zoom out does nothing.
												bool zoomIn		= tag.Equals("ZoomInTool");
												// The level is floored only for the lower-bound
												// test, so a fractional level such as 13.27778 still
												// steps by whole units, while any level below 2
												// refuses to zoom out.
												int levelToCompare = (int)Math.Floor(ultraImageEditor1.MagnificationLevel);
												if (zoomIn)
													ultraImageEditor1.MagnificationLevel += 1;
												else if (levelToCompare <= 1)
													break;
												else
													ultraImageEditor1.MagnificationLevel -= 1;
											}break;
				// The grid flag follows the toggle button's Pushed state as read when the click is
				// handled.
				case "ShowPixelGridTool"	: ultraImageEditor1.DrawPixelGrid = e.Button.Pushed;												break;
				case "InvertColorsTool"		: ultraImageEditor1.InvertColors();																	break;
				case "SetImageDimensions"	:
											{
												// The dimensions dialog is shown with the current
												// image size; its Dimensions result is read once the
												// ShowMe call returns.
												frmImageDimensions fid	= new frmImageDimensions();
												fid.ShowMe(ultraImageEditor1.ImageSize);
												Size newSize			= fid.Dimensions;
												// An empty size means the dimensions dialog produced
												// no size, and the image is left alone.
												if ( newSize != Size.Empty )
												{
													this.ultraImageEditor1.SetImageDimensions( newSize.Width, newSize.Height );
													// The status panel is updated here directly with the
													// new width and height.
													this.dimensionsPanel.Text	= Shared.SR.GetString("frmImageEditor_dimensionsPanel_Text", newSize.Width, newSize.Height );
												}
											}
											break;
				case "ImageCapture"			: 
											{
												// The capture dialog receives the current image
												// size; only an OK result replaces the image,
												// through the editor's own SetImage, so the Modified
												// flag and undo history are not reset.
												ImageCaptureDialog dlg	= new ImageCaptureDialog(this.ultraImageEditor1.ImageSize);
												DialogResult result		= dlg.ShowDialog(this);
												if ( result == DialogResult.OK )
												{
													this.ultraImageEditor1.SetImage( dlg.Image );
												}
											}
											break;
			}

			// Every click, including non-tool commands, replaces the status text with the
			// description resource built from the tag.
			this.currentToolPanel.Text	= this.GetToolDescription(tag);
		}

		#region EventHandlers

		/// <summary>
		/// Event wiring happens here rather than in the constructor; defaults are set first and
		/// LoadSettingsFromRegistry runs last, so stored values replace them.
		/// </summary>
		private void frmImageEditor_Load(object sender, System.EventArgs e)
		{
			// Attached here and detached in Dispose.
			this.colorSelector1.ColorSelected += new ColorSelectedEventHandler(this.colorSelector1_ColorSelected);
			// Keeps the position panel in step with the pointer over the editor.
			this.ultraImageEditor1.MouseVirtualPositionChanged += new MouseVirtualPositionChangedEventHandler(this.ultraImageEditor1_MouseVirtualPositionChanged);
			// Passing true leaves the None gradient entry checked at startup.
			this.PopulateGradientStylesMenu(this.mnuGradientStyles, true);
			// Startup routes through the click handler so the edit mode, status text and button
			// state are set by the same path as a user click.
			this.toolBar1_ButtonClick(this, new ToolBarButtonClickEventArgs(this.DrawPoint));
			// Direct calls set both the editor colours and the indicator, because no palette event
			// fires at startup.
			this.colorSelector1_ColorSelected(this, new ColorSelectedEventArgs(Color.Black, ImageEditColorType.ForeColor ));
			this.colorSelector1_ColorSelected(this, new ColorSelectedEventArgs(Color.White, ImageEditColorType.BackColor ));

			// The grid button and the editor flag are set together so the toggle starts in
			// agreement with the view.
			this.ShowPixelGridTool.Pushed = this.ultraImageEditor1.DrawPixelGrid = true;

			// Pushed is set before the call because the handler only clears the other two size
			// buttons and never presses the chosen one.
			this.LargeBrush.Pushed = true;
			this.toolBar1_ButtonClick(this, new ToolBarButtonClickEventArgs(this.LargeBrush));

			Size imageSize = this.ultraImageEditor1.ImageSize;
			// The resource string receives width and height as its two format arguments.
			this.dimensionsPanel.Text = Shared.SR.GetString( "frmImageEditor_dimensionsPanel_Text", imageSize.Width, imageSize.Height );

			// Localized tooltips overwrite the designer tooltip strings, so this must come after
			// InitializeComponent.
			this.AssignLocalizedStrings();

			// Load colors from registry.
			this.LoadSettingsFromRegistry();
		}

		// This handler responds to the MenuItems in the context menu opened from the Gradient
		// drop down button in the toolbar.
		//
		private void OnGradientStyleMenuItemClicked(object sender, System.EventArgs e)
		{
			// Only MenuItem senders inside a context menu are handled; anything else returns
			// without changing the style.
			MenuItem item = sender as MenuItem;

			if ( item == null )
				return;

			// GetContextMenu gives the menu that owns the item, whose siblings are unchecked below
			// so only one style shows as checked.
			ContextMenu cm = item.GetContextMenu();

			if ( cm == null )
				return;

			// Uncheck all the items before checking the clicked item.
			int i;
			for ( i = 0; i < cm.MenuItems.Count; i++)
			{
				cm.MenuItems[i].Checked = false;
			}

			Type t = typeof(GradientStyle);
			
			// Each menu item's MergeOrder holds the numeric GradientStyle value stored by
			// PopulateGradientStylesMenu; MergeOrder is reused as a value slot here.
			this.ultraImageEditor1.DrawingGradientStyle = (GradientStyle)Enum.ToObject(t, item.MergeOrder ) ;

			// The check mark is set only after the editor has accepted the new style.
			item.Checked = true;
		}

		/// <summary>
		/// e.X and e.Y are the pointer's pixel position in image coordinates as reported by the
		/// editor, formatted by a resource string.
		/// </summary>
		private void ultraImageEditor1_MouseVirtualPositionChanged(object sender, MouseVirtualPositionChangedEventArgs e)
		{
			this.positionPanel.Text = Shared.SR.GetString( "frmImageEditor_positionPanel_Text", e.X, e.Y );
		}

		/// <summary>
		/// KeyPreview is on, so the form sees keys before the focused control; Handled is true only
		/// for the shortcuts that ProcessShortcutKey maps.
		/// </summary>
		private void frmImageEditor_KeyDown(object sender, System.Windows.Forms.KeyEventArgs e)
		{
			e.Handled = this.ProcessShortcutKey(e.KeyData);
		}

		/// <summary>
		/// Runs for every close attempt, including one that is then cancelled; the prompt appears
		/// only when the editor reports changes.
		/// </summary>
		private void frmImageEditor_Closing(object sender, System.ComponentModel.CancelEventArgs e)
		{
			if ( this.ultraImageEditor1.Modified )
			{
				String s		= Shared.SR.GetString("frmImageEditor_ConfirmChanges");
				String caption	= Shared.SR.GetString("frmImageEditor_Text");
				// The message and caption both come from resources; the three buttons map to keep,
				// discard, or stay open.
				DialogResult dr = MessageBox.Show( this, s, caption, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question );
				// Yes keeps the edits, so canceled stays false and Image returns the edited
				// picture; No marks the result as discarded.
				this.canceled = false;
				switch( dr )
				{
					case DialogResult.Yes		: break;
					case DialogResult.No		: this.canceled = true; break;
					// Cancel keeps the form open, yet settings are still saved below.
					case DialogResult.Cancel	: e.Cancel = true; break;
				}
			}
			else
			{
				// With no edits Image returns null, so callers get null both for discarded changes
				// and for an unchanged image.
				this.canceled = true;
			}

			// Save colors to registry.
			this.SaveSettingsToRegistry();

			// Close the TextToolbar if it is visible. The reason we do this is that
			// if it isn't, if this form is closed using the X, it will remain visible.
			if (this.TextToolbar.Visible)
				this.TextToolbar.Close();
			
		}

		/// <summary>
		/// Keeps the palette at the top of the left panel and the indicator centred below it
		/// whenever the panel is resized.
		/// </summary>
		private void pnlLeft_Resize(object sender, System.EventArgs e)
		{
			// Example: a 241-pixel-high panel leaves 241 - (40 + 32) = 169 pixels for the colour
			// grid.
			int h		= this.pnlLeft.Height - (SELECTED_COLOR_INDICATOR_HEIGHT + (SELECTED_COLOR_INDICATOR_PADDING * 2));
			this.colorSelector1.Height	= h;
			// The indicator is a 40-pixel square centred horizontally, 16 pixels below the colour
			// grid.
			Rectangle r = new Rectangle(this.pnlLeft.Bounds.Width / 2  - SELECTED_COLOR_INDICATOR_HEIGHT / 2, this.colorSelector1.Bottom + SELECTED_COLOR_INDICATOR_PADDING, SELECTED_COLOR_INDICATOR_HEIGHT, SELECTED_COLOR_INDICATOR_HEIGHT);
			// With a 152-pixel-wide panel and a 169-pixel palette at the top, the indicator gets
			// bounds (56, 185, 40, 40).
			this.selectedColorIndicator1.Bounds = r;
		}

		/// <summary>
		/// Each completed edit refreshes the indicator colours, status tool text and image size
		/// from the editor.
		/// </summary>
		private void ultraImageEditor1_AfterImageEdited(object sender, AfterImageEditedEventArgs e)
		{
			this.SynchronizeUI();
		}

		/// <summary>
		/// After a swap, the editor's drawing colours are read back from the indicator so both show
		/// the same pair.
		/// </summary>
		private void selectedColorIndicator1_ColorsSwitched(object sender, System.EventArgs e)
		{
			this.ultraImageEditor1.DrawingForeColor = this.selectedColorIndicator1.SelectedForeColor;
			this.ultraImageEditor1.DrawingBackColor = this.selectedColorIndicator1.SelectedBackColor;
		}

		/// <summary>
		/// Raised when the editor's colour-select tool picks a colour; SynchronizeUI copies the new
		/// drawing colours into the indicator.
		/// </summary>
		private void ultraImageEditor1_ColorSelectColorChanged(object sender, ColorSelectedEventArgs e)
		{
			// Update the UI to reflect the changed colors.
			this.SynchronizeUI();
		}

		#endregion  // EventHandlers

		/// <summary>
		/// Maps key combinations to toolbar actions and returns true when one matched; keyData
		/// carries the modifiers, so Ctrl+Shift+C matches no case.
		/// </summary>
		private bool ProcessShortcutKey(Keys keyData)
		{
			switch( keyData )
			{
				// Most shortcuts reuse the click path, so the status bar shows the same
				// description as a toolbar click.
				case Keys.Control		| Keys.C	:
				case Keys.Control		| Keys.Insert	
												: this.toolBar1_ButtonClick(this, new ToolBarButtonClickEventArgs(this.CopyTool));				return true;
				case Keys.Control		| Keys.X	: this.toolBar1_ButtonClick(this, new ToolBarButtonClickEventArgs(this.CutTool));				return true;
				case Keys.Control		| Keys.V	:
				case Keys.Shift			| Keys.Insert	
												: this.toolBar1_ButtonClick(this, new ToolBarButtonClickEventArgs(this.PasteTool));				return true;
				case Keys.Control		| Keys.Z	: this.toolBar1_ButtonClick(this, new ToolBarButtonClickEventArgs(this.UndoTool));				return true;
				case Keys.Control		| Keys.Y	: this.toolBar1_ButtonClick(this, new ToolBarButtonClickEventArgs(this.RedoTool));				return true;
				// Ctrl+A calls OffsetImage(0, 0, false) rather than a toolbar button.
				case Keys.Control		| Keys.A	: this.ultraImageEditor1.OffsetImage(0,0, false);												return true;
				// Oemplus and OemMinus are the main-keyboard plus and minus keys, not the numeric
				// keypad keys.
				case Keys.Control		| Keys.Oemplus	: this.toolBar1_ButtonClick(this, new ToolBarButtonClickEventArgs(this.ZoomInTool));			return true;
				case Keys.Control		| Keys.OemMinus	
												: this.toolBar1_ButtonClick(this, new ToolBarButtonClickEventArgs(this.ZoomOutTool));			return true;
				case Keys.Control		| Keys.I	: this.toolBar1_ButtonClick(this, new ToolBarButtonClickEventArgs(this.InvertColorsTool));		return true;
			}

			// Unmatched keys are left for normal processing by the focused control.
			return false;
		}
		
		/// <summary>
		/// Builds one menu entry per GradientStyle name; a null menu is ignored.
		/// </summary>
		private void PopulateGradientStylesMenu( ContextMenu contextMenu , bool checkDefaultItem )
		{
			if ( contextMenu == null )
				return;

			Type t = typeof(GradientStyle);
			// Enum.GetNames lists the names ordered by their underlying values, which fixes the
			// menu order.
			String[] names = Enum.GetNames( t );
			for( int i = 0 ; i < names.GetLength(0) ; i++ )
			{
				// "Default" gets no menu entry; every other GradientStyle name needs a resource
				// named with GradientResourcePrefix plus the enum name.
				if ( names[i].Equals("Default") )
					continue;

				// A missing resource string here gives the entry whatever text SR.GetString
				// returns for an unknown key.
				MenuItem menuItem = new MenuItem( Shared.SR.GetString(GradientResourcePrefix + names[i]));
				contextMenu.MenuItems.Add(menuItem);
				// The enum value is stored in MergeOrder so the click handler can map the item
				// back to its style.
				menuItem.MergeOrder = (int)Enum.Parse( t, names[i] );
				menuItem.Click += new System.EventHandler( this.OnGradientStyleMenuItemClicked );

				// With checkDefaultItem, the "None" entry starts checked.
				if ( checkDefaultItem && names[i].Equals("None") )
					menuItem.Checked = true;
			}
		}

		#region SetImage

		/// <summary>
		/// Sets the Image specified into the <see cref="UltraImageEditor"/> as the current image.
		/// </summary>
		/// <param name="image">The image to load</param>
		internal void SetImage( System.Drawing.Image image )
		{
			// Leaves the Modified flag and undo history as the editor sets them after loading.
			this.SetImage(image, false);
		}
		
		/// <summary>
		/// Sets the Image specified into the <see cref="UltraImageEditor"/> as the current image.
		/// </summary>
		/// <param name="image">The image to load</param>
		/// <param name="resetModified">Reset the 'Modified' flag after loading the image</param>
		internal void SetImage( System.Drawing.Image image, bool resetModified )
		{
			// The editor loads the image first; the reset below then makes the loaded picture the
			// clean baseline.
			this.ultraImageEditor1.SetImage( image );

			if (resetModified)
			{
				// With the flag cleared, closing without edits skips the save prompt and Image
				// returns null.
				this.ultraImageEditor1.ResetModified();
				// Clearing undo keeps Undo from stepping back past the loaded image.
				this.ultraImageEditor1.ClearUndoStack();
			}

		}

		#endregion // SetImage

		/// <summary>
		/// Each key follows the pattern frmImageEditor_&lt;field&gt;_ToolTipText, replacing the
		/// English designer tooltips; the title uses frmImageEditor_Text.
		/// </summary>
		private void AssignLocalizedStrings()
		{
			this.Text									= Shared.SR.GetString("frmImageEditor_Text");
			this.SelectRectangle.ToolTipText			= Shared.SR.GetString("frmImageEditor_SelectRectangle_ToolTipText");
			this.ColorSelect.ToolTipText				= Shared.SR.GetString("frmImageEditor_ColorSelect_ToolTipText");
			this.DrawPoint.ToolTipText					= Shared.SR.GetString("frmImageEditor_DrawPoint_ToolTipText");
			this.DrawAirbrush.ToolTipText				= Shared.SR.GetString("frmImageEditor_DrawAirbrush_ToolTipText");
			this.Erase.ToolTipText						= Shared.SR.GetString("frmImageEditor_Erase_ToolTipText");
			this.EraseColor.ToolTipText					= Shared.SR.GetString("frmImageEditor_EraseColor_ToolTipText");
			this.Fill.ToolTipText						= Shared.SR.GetString("frmImageEditor_Fill_ToolTipText");
			this.DrawLine.ToolTipText					= Shared.SR.GetString("frmImageEditor_DrawLine_ToolTipText");
			this.DrawArc.ToolTipText					= Shared.SR.GetString("frmImageEditor_DrawArc_ToolTipText");
			this.DrawBrush.ToolTipText					= Shared.SR.GetString("frmImageEditor_DrawBrush_ToolTipText");
			this.DrawEllipseOutline.ToolTipText			= Shared.SR.GetString("frmImageEditor_DrawEllipseOutline_ToolTipText");
			this.DrawFilledEllipse.ToolTipText			= Shared.SR.GetString("frmImageEditor_DrawFilledEllipse_ToolTipText");
			this.DrawFilledEllipseWithOutline.ToolTipText		= Shared.SR.GetString("frmImageEditor_DrawFilledEllipseWithOutline_ToolTipText");
			this.DrawRectangleOutline.ToolTipText		= Shared.SR.GetString("frmImageEditor_DrawRectangleOutline_ToolTipText");
			this.DrawFilledRectangle.ToolTipText		= Shared.SR.GetString("frmImageEditor_DrawFilledRectangle_ToolTipText");
			this.DrawFilledRectangleWithOutline.ToolTipText			= Shared.SR.GetString("frmImageEditor_DrawFilledRectangleWithOutline_ToolTipText");
			this.DrawText.ToolTipText					= Shared.SR.GetString("frmImageEditor_DrawText_ToolTipText");
			this.SmallBrush.ToolTipText					= Shared.SR.GetString("frmImageEditor_SmallBrush_ToolTipText");
			this.MediumBrush.ToolTipText				= Shared.SR.GetString("frmImageEditor_MediumBrush_ToolTipText");
			this.LargeBrush.ToolTipText					= Shared.SR.GetString("frmImageEditor_LargeBrush_ToolTipText");
			this.GradientStyleTool.ToolTipText			= Shared.SR.GetString("frmImageEditor_GradientStyleTool_ToolTipText");
			this.InvertColorsTool.ToolTipText			= Shared.SR.GetString("frmImageEditor_InvertColorsTool_ToolTipText");
			this.CopyTool.ToolTipText					= Shared.SR.GetString("frmImageEditor_CopyTool_ToolTipText");
			this.CutTool.ToolTipText					= Shared.SR.GetString("frmImageEditor_CutTool_ToolTipText");
			this.PasteTool.ToolTipText					= Shared.SR.GetString("frmImageEditor_PasteTool_ToolTipText");
			this.UndoTool.ToolTipText					= Shared.SR.GetString("frmImageEditor_UndoTool_ToolTipText");
			this.RedoTool.ToolTipText					= Shared.SR.GetString("frmImageEditor_RedoTool_ToolTipText");
			this.RotateLeftTool.ToolTipText				= Shared.SR.GetString("frmImageEditor_RotateLeftTool_ToolTipText");
			this.RotateRightTool.ToolTipText			= Shared.SR.GetString("frmImageEditor_RotateRightTool_ToolTipText");
			this.ZoomInTool.ToolTipText					= Shared.SR.GetString("frmImageEditor_ZoomInTool_ToolTipText");
			this.ZoomOutTool.ToolTipText				= Shared.SR.GetString("frmImageEditor_ZoomOutTool_ToolTipText");
			this.ZoomFitTool.ToolTipText				= Shared.SR.GetString("frmImageEditor_ZoomFitTool_ToolTipText");
			this.ShowPixelGridTool.ToolTipText			= Shared.SR.GetString("frmImageEditor_ShowPixelGridTool_ToolTipText");
			this.SetImageDimensions.ToolTipText			= Shared.SR.GetString("frmImageEditor_SetImageDimensions_ToolTipText");
			this.ImageCapture.ToolTipText				= Shared.SR.GetString("frmImageEditor_ImageCapture_ToolTipText");
			this.currentToolPanel.ToolTipText			= Shared.SR.GetString("frmImageEditor_currentToolPanel_ToolTipText");
			this.positionPanel.ToolTipText				= Shared.SR.GetString("frmImageEditor_positionPanel_ToolTipText");
			this.dimensionsPanel.ToolTipText			= Shared.SR.GetString("frmImageEditor_dimensionsPanel_ToolTipText");
		}

		/// <summary>
		/// Builds the key frmImageEditor_&lt;text&gt;_Description and returns its string, or empty
		/// when the lookup gives null; e.g. the tag DrawLine reads
		/// frmImageEditor_DrawLine_Description.
		/// </summary>
		private string GetToolDescription( string text )
		{
			// Null or empty text yields an empty description instead of a lookup.
			if ( text == null || text.Length == 0 )
				return string.Empty;

			// A capacity of 100 is only an initial size; longer keys still work.
			StringBuilder sb = new StringBuilder( 100);
			sb.Append("frmImageEditor_");
			sb.Append(text);
			sb.Append("_Description");

			string resource = Shared.SR.GetString(sb.ToString());

			if ( resource != null )
				return resource;
			else
				return string.Empty;
		}

		/// <summary>
		/// Maps an edit mode back to its toolbar button so SynchronizeUI can read that button's Tag
		/// for the status text.
		/// </summary>
		private ToolBarButton GetToolFromImageEditMode( ImageEditMode imageEditMode )
		{
			switch ( imageEditMode )
			{
				case ImageEditMode.ColorSelect				: return this.ColorSelect;
				case ImageEditMode.DrawAirbrush				: return this.DrawAirbrush;
				case ImageEditMode.DrawArc					: return this.DrawArc;
				case ImageEditMode.DrawBrush				: return this.DrawBrush;
				case ImageEditMode.DrawEllipseOutline		: return this.DrawEllipseOutline;
				case ImageEditMode.DrawFilledEllipse		: return this.DrawFilledEllipse;
				case ImageEditMode.DrawFilledEllipseWithOutline	: return this.DrawFilledEllipseWithOutline;
				case ImageEditMode.DrawFilledRectangle		: return this.DrawFilledRectangle;
				case ImageEditMode.DrawFilledRectangleWithOutline	
															: return this.DrawFilledRectangleWithOutline;
				case ImageEditMode.DrawLine					: return this.DrawLine;
				case ImageEditMode.DrawPoint				: return this.DrawPoint;
				case ImageEditMode.DrawRectangleOutline		: return this.DrawRectangleOutline;
				case ImageEditMode.DrawText					: return this.DrawText;
				case ImageEditMode.Erase					: return this.Erase;
				case ImageEditMode.Fill						: return this.Fill;
				case ImageEditMode.SelectRectangle			: return this.SelectRectangle;
			}

			// EraseColor and ChooseHotSpot have no case here, so for them SynchronizeUI leaves the
			// status text unchanged.
			return null;
		}

		/// <summary>
		/// Called last in Load; the outer catch drops any registry or conversion failure, leaving
		/// the values already set by then.
		/// </summary>
		private void LoadSettingsFromRegistry()
		{
			try
			{
				// CreateSubKey makes the key on first run, so the defaults below apply when no
				// values are stored yet.
				Microsoft.Win32.RegistryKey key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey( REG_KEY );
				if ( key != null )
				{
					// Missing position values fall back to the form's current location.
					this.Location			= new Point( Convert.ToInt32(key.GetValue( "DialogX", this.Location.X ) ), Convert.ToInt32(key.GetValue( "DialogY", this.Location.Y ))   );
					// Missing size values fall back to 576 by 376 pixels.
					this.Size				= new Size(  Convert.ToInt32(key.GetValue( "DialogWidth", 576 ) ), Convert.ToInt32(key.GetValue( "DialogHeight", 376 ))  );

					int defaultTool			= (int)ImageEditMode.DrawPoint;
					// The stored integer is cast straight to ImageEditMode without range checking.
					int toolToDraw			= Convert.ToInt32( key.GetValue( "CurrentTool", defaultTool ) );
					this.ultraImageEditor1.EditMode	= (ImageEditMode)toolToDraw;

					// Colours are stored as packed ARGB integers; the defaults are opaque black
					// and white.
					int fgARGB				= Convert.ToInt32( key.GetValue( "ForeColor", Color.Black.ToArgb() ) );
					int bgARGB				= Convert.ToInt32( key.GetValue( "BackColor", Color.White.ToArgb() ) );
					this.ultraImageEditor1.DrawingForeColor = Color.FromArgb( fgARGB );
					this.ultraImageEditor1.DrawingBackColor = Color.FromArgb( bgARGB );

					// Any stored size other than 1, 3 or 5 falls back to the large brush.
					int brushSize			= Convert.ToInt32( key.GetValue( "BrushSize", BRUSH_SIZE_LARGE ) );
					// Each case presses its button and reuses the click handler so the other two
					// buttons are cleared and both brush and eraser sizes are set.
					switch ( brushSize )
					{
						case BRUSH_SIZE_SMALL	: 
							this.SmallBrush.Pushed = true;
							// The click handler clears the other two size buttons and applies the
							// size to both brush and eraser.
							this.toolBar1_ButtonClick(null, new ToolBarButtonClickEventArgs(this.SmallBrush));
							break;
						case BRUSH_SIZE_MEDIUM	: 
							this.MediumBrush.Pushed = true;
							this.toolBar1_ButtonClick(null, new ToolBarButtonClickEventArgs(this.MediumBrush));
							break;
						case BRUSH_SIZE_LARGE	: 
							this.LargeBrush.Pushed = true;
							this.toolBar1_ButtonClick(null, new ToolBarButtonClickEventArgs(this.LargeBrush));
							break;
						default					:
							this.LargeBrush.Pushed = true;
							this.toolBar1_ButtonClick(null, new ToolBarButtonClickEventArgs(this.LargeBrush));
							break;
					}

					// Each font part falls back to the editor's current drawing font when not
					// stored.
					string fontName						= Convert.ToString( key.GetValue( "FontName", this.ultraImageEditor1.DrawingFont.Name ),System.Globalization.CultureInfo.InvariantCulture );
					float fontSize						= Convert.ToSingle( key.GetValue( "FontSize", this.ultraImageEditor1.DrawingFont.Size ) );
					// The stored integer is cast back to the FontStyle bitmask written by
					// SaveSettingsToRegistry.
					FontStyle fontStyle					= (FontStyle)Convert.ToInt32( key.GetValue( "FontStyle", this.ultraImageEditor1.DrawingFont.Style ) );

					// A font that cannot be created, such as one no longer installed, leaves the
					// current drawing font in place.
					try
					{
						this.ultraImageEditor1.DrawingFont	= new Font( fontName, fontSize, fontStyle );
					}
					catch {}
					
					// Pushes the loaded colours, tool text and image size into the indicator and
					// status panels.
					this.SynchronizeUI();
				}
			}
			catch {}
		}

		/// <summary>
		/// Called from Closing before the Cancel choice takes effect, so settings are written even
		/// when the form stays open; any failure is ignored.
		/// </summary>
		private void SaveSettingsToRegistry()
		{
			try
			{
				// OpenSubKey returns null when the key is missing, and then nothing is saved; the
				// key is created on load.
				Microsoft.Win32.RegistryKey key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey( REG_KEY, true );
				if ( key != null )
				{
					key.SetValue( "DialogX", this.Location.X );
					key.SetValue( "DialogY", this.Location.Y );
					key.SetValue( "DialogWidth", this.Size.Width );
					key.SetValue( "DialogHeight", this.Size.Height);

					// The edit mode is stored as its integer value and read back by
					// LoadSettingsFromRegistry with a cast.
					int currentTool = (int) this.ultraImageEditor1.EditMode;
					key.SetValue( "CurrentTool", (int) currentTool );
					key.SetValue( "ForeColor", this.ultraImageEditor1.DrawingForeColor.ToArgb() );
					key.SetValue( "BackColor", this.ultraImageEditor1.DrawingBackColor.ToArgb() );

					// Only the brush size is stored; on load the click handler applies it to the
					// eraser too.
					key.SetValue( "BrushSize", this.ultraImageEditor1.BrushSize );

					key.SetValue( "FontName", this.ultraImageEditor1.DrawingFont.Name );
					key.SetValue( "FontSize", this.ultraImageEditor1.DrawingFont.Size );

					// Example: a bold italic font yields 1 | 2 = 3, since GetHashCode on an enum
					// returns its underlying value.
					FontStyle fs	= this.ultraImageEditor1.DrawingFont.Style;
					int style		= 0;
					// Each style flag is copied as its integer value, giving the same bitmask that
					// LoadSettingsFromRegistry casts back to FontStyle.
					if ( (fs & FontStyle.Bold) == FontStyle.Bold )
						style		|= FontStyle.Bold.GetHashCode();

					if ( (fs & FontStyle.Italic) == FontStyle.Italic )
						style		|= FontStyle.Italic.GetHashCode();

					if ( (fs & FontStyle.Strikeout) == FontStyle.Strikeout )
						style		|= FontStyle.Strikeout.GetHashCode();

					if ( (fs & FontStyle.Underline) == FontStyle.Underline )
						style		|= FontStyle.Underline.GetHashCode();

					key.SetValue( "FontStyle", style );
				}
			}
			catch {}
		}

		/// <summary>
		/// Refreshes the status tool text, indicator colours and dimensions panel from the editor's
		/// current state.
		/// </summary>
		private void SynchronizeUI()
		{
			// Setting editor or indicator properties here can raise events that call back into
			// SynchronizeUI; this flag stops the re-entry.
			if ( this.isSynchronizingUI )
				return;

			try
			{
				this.isSynchronizingUI					= true;

				// Modes with no button leave the previous tool description in place.
				ToolBarButton btn = this.GetToolFromImageEditMode(this.ultraImageEditor1.EditMode);
				if ( btn != null )
				{
					this.currentToolPanel.Text = this.GetToolDescription(btn.Tag as string);
				}

				// Writing these may raise indicator events that lead back here; the flag stops
				// that loop.
				this.selectedColorIndicator1.SelectedForeColor = this.ultraImageEditor1.DrawingForeColor;
				this.selectedColorIndicator1.SelectedBackColor = this.ultraImageEditor1.DrawingBackColor;

				Size imageSize = this.ultraImageEditor1.ImageSize;
				this.dimensionsPanel.Text = Shared.SR.GetString( "frmImageEditor_dimensionsPanel_Text", imageSize.Width, imageSize.Height );
			}
			finally
			{
				// The flag is cleared in finally so an exception cannot leave synchronisation
				// disabled for good.
				this.isSynchronizingUI = false;
			}
		}

		/// <summary>
		/// Replaces the editor's drawing font with one built from the text toolbar's current name,
		/// size and style.
		/// </summary>
		internal void TextToolbar_OnFontChanged()
		{
			Font f = this.ultraImageEditor1.DrawingFont;
			// The new font is assigned before the old one is disposed, so the editor never holds a
			// disposed font.
			this.ultraImageEditor1.DrawingFont	= new Font( this.TextToolbar.FontName, this.TextToolbar.FontSize, this.TextToolbar.FontStyle );
			f.Dispose();
		}

		/// <summary>
		/// Calling this method will return the Image that is currently being edited
		/// </summary>
		public Image Image
		{
			// Reads the editor's image at the time of the call, so it is meant to be read after
			// the form has closed.
			get
			{
				// Image returns null after No, and also when the form closes without edits.
				if ( this.canceled )
				   return null;
 
				return this.ultraImageEditor1.GetImage();
			}
		}

		/// <summary>
		/// Lazily creates the text toolbar form and recreates it if the previous one has been
		/// disposed.
		/// </summary>
		private frmTextToolbar TextToolbar
		{
			get
			{
				// The toolbar form can be disposed on its own when closed; a disposed instance is
				// dropped and recreated with the current drawing font.
				if ( this.textToolbarForm != null && this.textToolbarForm.IsDisposed )
					this.textToolbarForm = null;

				if ( this.textToolbarForm == null )
				{
					// The new toolbar gets this form and the current drawing font, so it opens
					// showing the font in use.
					this.textToolbarForm = new frmTextToolbar(this, this.ultraImageEditor1.DrawingFont);
				}

				return this.textToolbarForm;
			}
		}


    }
}
