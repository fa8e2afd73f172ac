#region Using directives

using System;
using System.Text;
using Infragistics.Shared;
using Infragistics.Win.UltraWinScrollBar;
using System.ComponentModel;
using System.Windows.Forms;
using System.IO;
using System.Collections;
using System.Drawing;
using System.Security.Permissions;
using Infragistics.Win;

#endregion

namespace Infragistics.Win.UltraImageEditor
{
	/// <summary>
	/// A control for choosing colors from a palette.
	/// </summary>
	[ ToolboxItem( false )]
	public class ColorSelector : System.Windows.Forms.Control
	{
		#region Private Members

		private Infragistics.Win.UltraWinScrollBar.UltraScrollBar ultraScrollBar1;

		private System.ComponentModel.IContainer components;
		private ToolTip toolTip1;
		private System.Windows.Forms.Timer mouseLatencyTimer;
		private Infragistics.Shared.ColorsCollectionBase customPalette;
		/// <summary>
		/// The default width for color boxes in the control's palette.
		/// </summary>
		private const int DEFAULT_COLOR_BOX_WIDTH = 16;

		/// <summary>
		/// The width for color boxes in the control's palette.
		/// </summary>
		private int colorBoxWidth = DEFAULT_COLOR_BOX_WIDTH;

		/// <summary>
		/// Palette of colors from which the user can select.
		/// </summary>
		private System.Collections.ArrayList palette = null;

		/// <summary>
		/// A collections of colors defined by the user.
		/// </summary>
		private CustomColorCollection userDefinedColors = null;

		/// <summary>
		/// Index of the top row in the view.
		/// </summary>
		private int currentRow = 0;

		/// <summary>
		/// Cursor for the control.
		/// </summary>
		private System.Windows.Forms.Cursor colorSelectorCursor = null;

		/// <summary>
		/// Foreground Color selected by the left mouse button.
		/// </summary>
		private System.Drawing.Color selectedForeColor = System.Drawing.Color.Black;

		/// <summary>
		/// Background Color selected by the right mouse button.
		/// </summary>
		private System.Drawing.Color selectedBackColor = System.Drawing.Color.White;

		/// <summary>
		/// Indicates whether tool tips should appear for colors on mouse hover.
		/// </summary>
		private bool showToolTips = true;

		/// <summary>
		/// Indicates whether the ColorSelector includes 'KnownColors' in its palette.
		/// </summary>
		private bool includeKnownColors = true;

		/// <summary>
		/// Indiciates whether the 'UserDefinedColors' collection is being updated programmatically.
		/// </summary>
		private bool updatingUserDefinedColors = false;

		/// <summary>
		/// Indicates whether the ColorSelector should change in size when it does not have the optimal width
		/// and height to display blocks of colors from its palette.
		/// </summary>
		private bool autoSize = true;

		/// <summary>
		/// Indicates whether the contorl shoudl accept focus through mouse and keyboard interaction.
		/// </summary>
		private bool acceptsFocus = true;

		/// <summary>
		/// The button that was pressed last on on the control.
		/// </summary>
		private MouseButtons lastMouseDownButton = MouseButtons.None;

		#endregion Private Members

		#region Constructor
		/// <summary>
		/// Initializes a new <b>ColorSelector</b>.
		/// </summary>
		public ColorSelector() : base()
		{
			// Call this method to initialize all of our custom components...
			this.InitializeComponent();

			this.toolTip1 = new ToolTip( this );

			this.Paint += new PaintEventHandler( this.pnlColors_Paint );
			this.MouseDown += new System.Windows.Forms.MouseEventHandler( this.pnlColors_MouseDown );
			this.MouseMove += new System.Windows.Forms.MouseEventHandler( this.pnlColors_MouseMove );
			this.MouseLeave += new System.EventHandler(this.pnlColors_MouseLeave);

			// Get the cursor that is embedded as a resource...
			System.Type type = typeof( Infragistics.Win.UltraControlBase );
			Stream resourceStream = type.Module.Assembly.GetManifestResourceStream( type, "UltraImageEditor.Cursors.ColorSelector.cur" );
			this.colorSelectorCursor = new Cursor( resourceStream );
			resourceStream.Close();

			// Create palette and populate...
			this.palette = new ArrayList( 256 );

			// Initialize color palette...
			this.RefreshPalette();

			this.SetStyle( ControlStyles.UserPaint | ControlStyles.UserMouse | ControlStyles.AllPaintingInWmPaint | ControlStyles.DoubleBuffer, true );
			
			// Stop the ultraScrollBar on this ColorSelector from changing the cursor...
			this.ultraScrollBar1.Appearance.Cursor = Cursors.Arrow;
		}
		#endregion Constructor

		#region Disposed code
		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if ( disposing )
			{
				// Try to protect against the cursor being dispossed twice,
				// once by us in this method, and once by .Net managed object disposal...
				if ( this.colorSelectorCursor != null )
				{
					this.colorSelectorCursor.Dispose();
					this.colorSelectorCursor = null;
				}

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
			this.components = new System.ComponentModel.Container();
			this.ultraScrollBar1 = new Infragistics.Win.UltraWinScrollBar.UltraScrollBar();
			this.mouseLatencyTimer = new System.Windows.Forms.Timer(this.components);
			this.SuspendLayout();
			// 
			// ultraScrollBar1
			// 
			this.ultraScrollBar1.Dock = System.Windows.Forms.DockStyle.Right;
			this.ultraScrollBar1.Location = new System.Drawing.Point(133, 0);
			this.ultraScrollBar1.Name = "ultraScrollBar1";
			this.ultraScrollBar1.NonAutoSize = new System.Drawing.Size(17, 320);
			this.ultraScrollBar1.ScrollBarInfo.Enabled = true;
			this.ultraScrollBar1.ScrollBarInfo.LargeChange = 1;
			this.ultraScrollBar1.ScrollBarInfo.Orientation = System.Windows.Forms.Orientation.Vertical;
			this.ultraScrollBar1.Size = new System.Drawing.Size(17, 220);
			this.ultraScrollBar1.TabIndex = 0;
			this.ultraScrollBar1.ValueChanged += new System.EventHandler(this.ultraScrollBar1_ValueChanged);
			// 
			// mouseLatencyTimer
			// 
			this.mouseLatencyTimer.Interval = 250;
			this.mouseLatencyTimer.Tick += new System.EventHandler(this.mouseLatencyTimer_Tick);
			// 
			// ColorSelector
			// 
			this.Controls.AddRange(new System.Windows.Forms.Control[] {
            this.ultraScrollBar1});
			this.Name = "ColorSelector";
			this.Size = new System.Drawing.Size(150, 220);
			this.ResumeLayout(false);

		}
		#endregion Windows Form Designer generated code
		#endregion Disposed code

		#region Private Methods

		/// <summary>
		/// Initializes the default color palette for the control.
		/// </summary>
		/// <param name="includeKnownColors">False to exclude the known color set from the palette.</param> 
		/// <remarks>
		/// This method clears the <see cref="palette"/> array, creates a default palette, and adds it to the <see cref="palette"/> array.
		/// The default color palette contains:
		/// <list type="bullet" >
		///	<item><description>8 colors demonstrating the full black-to-white range.</description></item>
		///	<item><description>33 different hues, each in 8 levels from normal to black.</description></item>
		///	<item><description>The colors from the KnownColor enumeration.</description></item>
		/// </list>
		/// </remarks>
		private void InitializeDefaultPalette( bool includeKnownColors )
		{
			// When the palette is null nothing is rebuilt. The palette is created in the
			// constructor before the first RefreshPalette, so this only holds if that order
			// changes.
			if ( this.palette != null )
			{
				// The palette is rebuilt from nothing on every refresh. User-defined colors are
				// appended again afterwards by UpdatePaletteWithUserDefinedColors, so they are not
				// lost here.
				this.palette.Clear();
				
				// A supplied ColorPalette replaces the generated greys and hues completely. Known
				// colors are still appended after it when IncludeKnownColors is set.
				if (this.ColorPalette == null)
				{
					Color[] colors = new Color[33];

					System.Drawing.Color color;
					// Generate the shades of grey for the first column of the palette...
					this.palette.Add( Color.FromArgb( 255, 255, 255 ) );
					// The eight greys fall in steps of about 36.4 from 255 down to 0, which fills
					// the first column of eight.
					this.palette.Add( Color.FromArgb( 219, 219, 219 ) );
					this.palette.Add( Color.FromArgb( 182, 182, 182 ) );
					this.palette.Add( Color.FromArgb( 146, 146, 146 ) );
					this.palette.Add( Color.FromArgb( 109, 109, 109 ) );
					this.palette.Add( Color.FromArgb(  73,  73,  73 ) );
					this.palette.Add( Color.FromArgb(  36,  36,  36 ) );
					this.palette.Add( Color.FromArgb(   0,   0,   0 ) );

					// The hue circle is mapped onto 0..256 and split into 33 equal steps of about
					// 7.76. For example, i = 32 gives (int)(32 * 7.76) = 248, so the last hue
					// stays just below a full turn.
					float hueStep = ((float)256/colors.Length);
			
					// Generate an array of varying HSV colors...
					for( int i = 0; i < colors.Length; i++ )
					{
						colors[i] = ColorHandler.HSVtoColor( (int)( i * hueStep ), 255, 255 );
					}

					// Populate each column in the view with the different shades of a particular color...
					foreach( Color rowColor in colors )
					{
						// Rebuilding the color from R, G and B alone drops any alpha, so the
						// shades are derived from an opaque base.
						color = Color.FromArgb( rowColor.R, rowColor.G, rowColor.B );
			
						ColorHandler.RGB rgb = new ColorHandler.RGB( color.R, color.G, color.B );
						ColorHandler.HSV v = ColorHandler.RGBtoHSV(rgb);
			
						// Each hue adds 8 entries, and the shade is added before the next one is
						// computed. That gives values 255, 224, 192 ... 32. The value 0 computed
						// on the last pass is never added. Greys plus hues make 8 + 33 * 8 = 272
						// default boxes.
						for( int i = 7; i >= 0; i-- )
						{
							this.palette.Add( color );
							// Only the value (brightness) changes, so every shade in a column
							// keeps the hue and saturation of its base color.
							v.value = (32 * i);
							color = ColorHandler.HSVtoColor( v );
						}
					}
				}
				else
				{
					// ColorPalette is not null, add contents to palette
					foreach(Color paletteColor in this.ColorPalette)
					{
						this.palette.Add(paletteColor);
					}
				}

				// Optionally add all the .NET known colors at the end of the palette...

				{
					{
						System.Array values;
						int i;

						if ( includeKnownColors )
						{
							values = Enum.GetValues( typeof( System.Drawing.KnownColor ) );
				
							for( i = 0; i < values.GetLength(0)-1;i++ )
							{
								KnownColor knownColor = (KnownColor)values.GetValue(i);
								this.palette.Add( System.Drawing.Color.FromKnownColor( knownColor ) );
							}
						}
					}
				}
			}
		}

		/// <summary>
		/// Appends the user colors after everything else, so they always form the tail of the
		/// palette. The order here must match the order they are added in AddColorToPalette.
		/// </summary>
		private void UpdatePaletteWithUserDefinedColors()
		{
			if ( this.userDefinedColors != null && this.userDefinedColors.Count > 0 )
			{
				for ( int i = 0; i < this.userDefinedColors.Count; i++ )
				{
					this.palette.Add( this.userDefinedColors[i] );
				}
			}
		}

		/// <summary>
		/// Causes the palette to be emptied and refilled.
		/// </summary>
		/// <remarks>
		/// <para>
		/// Use this method to cause changes in the other
		/// ColorSelector properties that affect the palette.
		/// </para>
		/// </remarks>
		private void RefreshPalette()
		{
			// The refresh order matters. The palette must be refilled before RecalculateScrollInfo
			// counts it. Otherwise the scroll range is worked out from a stale count.
			bool includeKnownColors = this.includeKnownColors;

			// Initialize the default palette...
			this.InitializeDefaultPalette( includeKnownColors );

			// Update the default palette with any user customizations...
			this.UpdatePaletteWithUserDefinedColors();

			// Cause the control's appearance to be updated...
			this.Invalidate();

			// Cause the range of scroll positions to be updated
			// to accomodate the added palette colors.
			this.RecalculateScrollInfo();
		}
		/// <summary>
		/// Recalculates the range of scroll positions for this control,
		/// based on the <see cref="palette"/> and the current size of the control.
		/// </summary>
		private void RecalculateScrollInfo()
		{            
			if ( this.palette != null && this.ultraScrollBar1 != null)
			{
				//  Calculate the total number of rows within the current palette. 
				int numRows = palette.Count;

				//  Calculate the scrollbar width...                
				int scrollWidth = this.ultraScrollBar1 == null ? SystemInformation.VerticalScrollBarWidth : this.ultraScrollBar1.Width;

				//  Calculate the client area available (minus the scrollbar width)...
				int clientWidth = this.Width - scrollWidth;
				int clientHeight = this.Height;

				//  Calculates the total number of rows that can be displayed in their entirety, 
				//  given the client area. This defines the number of columns that can be fully displayed.
				//  This value is used to determine the maximum scroll position available on 
				//  the control. 
				
				int colsPerRow = clientWidth / this.colorBoxWidth;
				// The count is of colors, not rows, so it is divided by the boxes per row and
				// rounded up. For example, a 150 pixel control with a 17 pixel scroll bar and 16
				// pixel boxes fits 133 / 16 = 8 boxes per row. Then 272 colors need ceil(272 / 8)
				// = 34 rows.
				int maxScrollableRow = (int)Math.Ceiling( (float)numRows / (float)colsPerRow );
				// This is the number of whole rows visible at once. With a height of 220 it is 220
				// / 16 = 13.
				int colsPerPage = clientHeight / this.colorBoxWidth;

				// When every row fits, scrolling is turned off and the range is pinned to 0. The
				// currentRow update below then resets the view to the top.
				if ( colsPerPage >= maxScrollableRow )
				{
					// If all the rows can be displayed into the current 
					// client area, disable the scrolling behavior...
					this.ultraScrollBar1.Minimum = 0;
					this.ultraScrollBar1.Maximum = 0;
					this.ultraScrollBar1.Enabled = false;
				}
				else
				{
					//  If all of the rows cannot be displayed, set the Minimum and Maximum 
					//  properties of the scroll bar. The maximum range of the scroll bar 
					//  depends on the LargeChange value: Maximum = MaximumScrollRow + 
					//  (LargeChange - 1). LargeChange was specified in the properties for 
					//  the scroll bar, and SmallChange takes it default value of 1.
					this.ultraScrollBar1.Enabled = true;
					// The last scroll value leaves a full page visible. With 34 rows and 13 per
					// page, the top row can go up to 21.
					this.ultraScrollBar1.Initialize( 0, maxScrollableRow - 1, 1, colsPerPage );
				}
			}
			else if ( this.ultraScrollBar1 != null )
			{
				// If all the rows can be displayed into the current 
				// client area, disable the scrolling behavior...
				this.ultraScrollBar1.Minimum = 0;
				this.ultraScrollBar1.Maximum = 0;
				this.ultraScrollBar1.Enabled = false;
			}
			
			// currentRow is re-read after every recalculation, so a range that shrank never leaves
			// the view past the end of the palette.
			if ( this.ultraScrollBar1 != null )
				this.currentRow = this.ultraScrollBar1.Value;
		}

		#endregion Private Methods

		#region Public methods
		/// <summary>
		/// Gets the <see cref="System.Drawing.Color"/> of the color box at the specified location.
		/// </summary>
		/// <param name="x">x-coordinate of the color box.</param>
		/// <param name="y">y-coordinate of the color box.</param>
		/// <returns>A <see cref="System.Drawing.Color"/> object representing the color at the specified location.
		/// The value Empty indicated that no color box exists at the specified location.
		/// </returns>
		public Color GetColorFromPoint( int x, int y )
		{
			return this.GetColorFromPoint( new Point(x, y) );
		}

		/// <summary>
		/// Gets the <see cref="System.Drawing.Color"/> of the color box at the specified location.
		/// </summary>
		/// <param name="point"> Point that specifies the location of the color box.</param>
		/// <returns>A <see cref="System.Drawing.Color"/> object representing the color at the specified location.
		/// The value Empty indicates that no color box exists at the specified location.</returns>
		public Color GetColorFromPoint( System.Drawing.Point point )
		{
			// The same box arithmetic is used by the paint handler. Both must agree, or clicks and
			// tooltips will report a different box from the one drawn.
			int cnt = this.palette.Count;
			int scrollWidth = this.ultraScrollBar1 == null ? 0 : this.ultraScrollBar1.Width;
			int clientWidth = this.Width - scrollWidth;
			int clientHeight = this.Height;
			int colsPerRow = clientWidth / this.colorBoxWidth;
			// The first visible box is the top row times the boxes per row. For example, with row
			// 3 scrolled to the top and 8 per row, the view starts at index 24.
			int colorIndex = this.currentRow * colsPerRow;
			
			colorIndex += (point.Y / this.colorBoxWidth) * colsPerRow;
			colorIndex += point.X / this.colorBoxWidth;

			// A point below the last color, or a negative coordinate, gives Color.Empty. Callers
			// test for Empty to ignore clicks and hovers on empty space.
			if ( colorIndex < 0 || colorIndex >= this.palette.Count )
				return Color.Empty;

			return (System.Drawing.Color)this.palette[colorIndex];
		}

		internal void AddColorToPalette( Color color )
		{
			// Reading the property creates the collection on first use, so it is never null here.
			CustomColorCollection myCustomPalette = this.UserDefinedColors;

			// Do not add the same color to palette more than once.
			for ( int i = 0; i < myCustomPalette.Count; i++ )
			{
				// Colors are compared by ARGB value rather than by Color equality. A named known
				// color and the same unnamed RGB value therefore count as a duplicate.
				if ( myCustomPalette[i].ToArgb() == color.ToArgb() )
				{
					return;
				}
			}

			// The flag makes OnUserDefinedColorsChanged skip a full RefreshPalette for this
			// insert. The color is appended to the palette by hand below instead.
			this.updatingUserDefinedColors = true;

			try
			{
				myCustomPalette.Add( color );
			}
			finally
			{
				// The flag is cleared in finally, so a failing Add cannot leave later user edits
				// ignored.
				this.updatingUserDefinedColors = false;
			}

			// Appending here matches where UpdatePaletteWithUserDefinedColors puts user colors, so
			// a later full refresh keeps the same order.
			this.palette.Add( color );
			this.Invalidate();
			// The scroll range must grow with the new color, or a box added past the last visible
			// row could not be reached.
			this.RecalculateScrollInfo();
		}

		#endregion Public methods

		#region Public events

		/// <summary>
		/// Event that occurs when a 
		/// <see cref="ColorSelector"/>'s <b>SelectedForeColor</b> or <b>SelectedBackColor</b>
		/// property changes.
		/// </summary>
		public event ColorSelectedEventHandler ColorSelected;

		private void FireColorSelected( Color color )
		{
			if ( this.ColorSelected != null )
			{
				ColorSelectedEventArgs e = new ColorSelectedEventArgs( color, ImageEditColorType.ForeColor );
				this.ColorSelected( this, e );
			}
		}
		#endregion Public events

		#region Event handlers for palette panel
		// Event handler for when the color selector panel needs to repaint itself...
		private void pnlColors_Paint( object sender, System.Windows.Forms.PaintEventArgs e )
		{
			if ( this.palette != null )
			{
				Control control = sender as Control;

				// The scroll bar is subtracted only while it is a child of the control. This keeps
				// the column count in step with GetColorFromPoint.
				int scrollWidth = this.ultraScrollBar1.Width;
				int clientWidth = control.Width - (control.Contains(this.ultraScrollBar1) ? scrollWidth : 0);

				Graphics graphics = e.Graphics;

				int colsPerRow = clientWidth/this.colorBoxWidth;
				
				int startIndex = this.currentRow * colsPerRow;
				// Rows are rounded up so a partly visible bottom row is still drawn. For example,
				// a height of 220 gives (219 / 16) + 1 = 14 rows, and 14 * 8 = 112 boxes from
				// startIndex.
				int stopIndex = startIndex + ((Height-1)/this.colorBoxWidth+1)*colsPerRow;

				int currentIndex = startIndex;
				int i = 0;
							
				// Make sure we are not repainting color boxes that would
				// leak past the bottom of the client area...
				
				Pen blackPen = new Pen( SystemColors.ControlDark );
				int j = 0;

				bool done = false;

				// Row loop
				while( currentIndex <= stopIndex && !done )
				{
					j = 0;

					// Col loop
					for ( ; j < colsPerRow; j++ )
					{
						// Make sure this is inside of the range of colors in the palette...
						if ( currentIndex >= this.palette.Count )
						{
							// When the palette runs out, the row and column loops both stop, even
							// if the page is not full.
							done = true;
							break;
						}

						// Draw rectangle in color of the row and column we're at...
						Rectangle rect = new Rectangle( j * this.colorBoxWidth, i * this.colorBoxWidth,
							this.colorBoxWidth, this.colorBoxWidth);

						// Draw the outer border...
						graphics.DrawRectangle( blackPen, rect );
						
						// Create the inside fill rectangle...
						rect.Offset( 1, 1 );
						// The fill is moved one pixel in and shrunk by one so it sits inside the
						// border drawn above and leaves its top and left edges visible.
						rect.Width -= 1;
						rect.Height -= 1;
						
						using ( SolidBrush fillBrush = new SolidBrush((Color)this.palette[currentIndex]) )
						{
							graphics.FillRectangle( fillBrush, rect );
						}

						currentIndex++;
					}

					// On to next row...
					i++;
				}
				// Dispose pens and brushes...
				blackPen.Dispose();
			}
		}

		/// <summary>
		/// Called when the value of the vertical scroll bar changes.
		/// </summary>
		/// <param name="sender">Object that fired the event.</param>
		/// <param name="e">Event arguments.</param>
		private void ultraScrollBar1_ValueChanged(object sender, System.EventArgs e)
		{
			// The tooltip belongs to the box under the mouse before scrolling. It is hidden
			// because a different color now sits under the mouse.
			this.toolTip1.Hide();
			this.currentRow = this.ultraScrollBar1.Value;
			this.Invalidate();
		}

		private void pnlColors_MouseDown(object sender, System.Windows.Forms.MouseEventArgs e)
		{
			if ( this.toolTip1 != null )
			{
				// The text is cleared on click so a tooltip from the hover does not stay up while
				// a color is being picked.
				this.toolTip1.ToolTipText = string.Empty;
			}

			if ( e.Button == MouseButtons.Left || e.Button == MouseButtons.Right )
			{
				Color color = this.GetColorFromPoint( e.X, e.Y );
				
				// Clicks on empty space below the last box leave both selected colors unchanged.
				if ( color == Color.Empty )
					return;
				
				if ( e.Button == MouseButtons.Left )
					this.SelectedForeColor = color;
				else
					this.SelectedBackColor = color;
			}
		}
		
		private void mouseLatencyTimer_Tick(object sender, System.EventArgs e)
		{			
			Point point = Cursor.Position;
			// Cursor.Position is in screen coordinates and must be converted before the hit test.
			point = this.PointToClient( point );
			
			Color color = this.GetColorFromPoint( point );            
			if ( !color.IsEmpty )
			{                
				System.Array colors = Enum.GetValues( typeof( System.Drawing.KnownColor ) );
				string name = null;
				
				if ( colors != null )
				{
					// All known colors are searched, and the first one whose A, R, G and B all
					// match gives the name. Comparing channels rather than Color values lets
					// unnamed palette colors find their name too.
					for( int i = 0; i < colors.GetLength( 0 ); i++ )
					{
						Color knownColor = Color.FromKnownColor( (KnownColor)colors.GetValue(i) );
						if ( knownColor.R == color.R && knownColor.G == color.G
							&& knownColor.B == color.B && knownColor.A == color.A )
						{
							name = knownColor.Name;
							break;
						}
					}
				}
				
				string colorValue = string.Format( "({0}, {1}, {2})", color.R, color.G, color.B );

				// Known colors show their name in front of the RGB value,
				// all other colors show just the RGB value...
				if ( name == null )
				{
					name = colorValue;
				}
				else
				{                    
					// For example, this builds text such as "Red (255, 0, 0)". A color with no
					// matching known color shows only "(r, g, b)".
					StringBuilder builder = new StringBuilder( name.Length + colorValue.Length );
					builder.Append( name );
					builder.Append( " " );
					builder.Append( colorValue );
					name = builder.ToString();                    
				}

				this.toolTip1.ToolTipText = name;    
				this.toolTip1.InitialDelay = 0;
				this.toolTip1.Show();
				// The timer stops after showing the tip, so the text is not rebuilt every 250 ms
				// while the mouse rests.
				this.mouseLatencyTimer.Enabled = false;
			}
		}

		private void pnlColors_MouseMove(object sender, System.Windows.Forms.MouseEventArgs e)
		{
			if ( this.showToolTips )
			{
				// Turning the timer off and on again restarts the 250 ms countdown. The tooltip
				// then appears only after the mouse has stayed still for that long.
				this.mouseLatencyTimer.Enabled = false;
				this.mouseLatencyTimer.Enabled = true;
			}
		}

		private void pnlColors_MouseLeave(object sender, System.EventArgs e)
		{
			// Stopping the timer stops a pending tick from showing a tooltip after the mouse has
			// left.
			this.mouseLatencyTimer.Enabled = false;
			this.toolTip1.Hide();
		}

		private void OnCustomColorPaletteChanged(object sender, System.EventArgs e)
		{
			this.RefreshPalette();
		}

		private void OnUserDefinedColorsChanged(object sender, System.EventArgs e)
		{
			// AddColorToPalette has already updated the palette itself when this flag is set.
			if ( this.updatingUserDefinedColors )
				return;

			this.RefreshPalette();
		}

		#endregion Event handlers for palette panel

		#region Public properties
        /// <summary>
        /// Gets or sets the foreground color selected by the user.
        /// This corresponds to the the color selected using the left mouse button.
        /// </summary>
        [ Browsable( false ) ]
        [ DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden ) ]
        public System.Drawing.Color SelectedForeColor
        {
            get
            {
                return this.selectedForeColor;
            }
            set
            {
                // An unchanged value returns early, so ColorSelected is raised only on a real
                // change.
                if ( value == this.selectedForeColor )
                    return;

                // Color.Empty is rejected because GetColorFromPoint uses it to mean no box.
                if ( value.IsEmpty )
                    throw new ArgumentException();

                this.selectedForeColor = value;

                if ( this.ColorSelected != null )
                {
                    this.ColorSelected( this, new ColorSelectedEventArgs( value, ImageEditColorType.ForeColor ) );
                }
            }
        }
        /// <summary>
        /// Gets or sets the background color selected by the user.
        /// This corresponds to the the color selected using the right mouse button.
        /// </summary>
        [ Browsable( false ) ]
        [ DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden ) ]
        public System.Drawing.Color SelectedBackColor
        {
            get
            {
                return this.selectedBackColor;
            }
            set
            {
                // An unchanged value returns early, so ColorSelected is raised only on a real
                // change.
                if ( value == this.selectedBackColor )
                    return;

                // Color.Empty is rejected because GetColorFromPoint uses it to mean no box.
                if ( value.IsEmpty )
                    throw new ArgumentException();

                this.selectedBackColor = value;

                if ( this.ColorSelected != null )
                {
                    this.ColorSelected( this, new ColorSelectedEventArgs( value, ImageEditColorType.BackColor ) );
                }
            }
        }
		/// <summary>
		/// Gets or sets the width (in pixels) of each color box in the <see cref="ColorSelector"/>.
		/// </summary>
		[ DefaultValue(DEFAULT_COLOR_BOX_WIDTH) ]
		public int ColorBoxWidth
		{
			get
			{
				return this.colorBoxWidth;
			}
			set
			{
				if ( value == this.colorBoxWidth )
					return;

				// Widths below 4 are refused. Each box loses one pixel to its border and one more
				// to the inset fill.
				if ( value < 4 )
					throw new ArgumentOutOfRangeException("value", value, "The 'ColorBoxWidth' must be at least 4.");

				this.colorBoxWidth = value;

				// Resizing first lets SetBoundsCore snap the control to whole boxes of the new
				// width before the scroll range is recalculated.
				if ( this.Created && this.AutoSize )
					this.SetBoundsCore( this.Left, this.Top, this.Width, this.Height, BoundsSpecified.Width | BoundsSpecified.Height );

				if ( this.IsHandleCreated )
					this.Invalidate( true );

				this.RecalculateScrollInfo();
			}
		}

		/// <summary>
		/// Gets or sets whether tool tips should display for color boxes when the mouse is is hover over them.
		/// </summary>
		[ DefaultValue(true) ]
		public bool ShowToolTips
		{
			get
			{
				return this.showToolTips;
			}
			set
			{ 
				if ( value == this.showToolTips )
					return;

				this.showToolTips = value;
				// Stopping the timer keeps a hover that was already pending from showing one more
				// tooltip.
				if ( !value && this.mouseLatencyTimer != null )
					this.mouseLatencyTimer.Enabled = false;
			}
		}

		/// <summary>
		/// Gets or sets the array of colors to be used in the ColorSelectors palette.
		/// </summary>
		/// <remarks>
		/// You may use this property to supply a custom array of colors to be used in the ColorSelectors palette
		/// instead of the default array of colors if add the KnownColors to that array.
		/// </remarks>
		[ Browsable( false )]
		[ DefaultValue( null ) ]
		
		public Infragistics.Shared.ColorsCollectionBase ColorPalette
		{
			get
			{
				return this.customPalette;
			}
			set
			{
				// No need to do anything if the old value is the same as the new...
				if ( this.customPalette == value )
					return;

				// The handler is detached from the old collection first, so its later changes no
				// longer refresh this control.
				if( this.customPalette is CustomColorCollection )
				{
					((CustomColorCollection)this.customPalette).CollectionChanged -= new EventHandler(this.OnCustomColorPaletteChanged);
				}

				// Set the custom palette to the supplied value (including null)...
				this.customPalette = value;

				// Only a CustomColorCollection raises CollectionChanged. Other collections are
				// read once here and again on each later refresh.
				if( value is CustomColorCollection )
				{
					((CustomColorCollection)value).CollectionChanged += new EventHandler(this.OnCustomColorPaletteChanged);
				}
				// Update the palette...
				this.RefreshPalette();
			}
		}

		/// <summary>
		/// Determines whether the known colors should be included in the component's palette.
		/// </summary>
		[ DefaultValue(true) ]
		public bool IncludeKnownColors
		{
			get
			{
				// Known System.Drawing colors are part of the palette by default...
				return this.includeKnownColors;
			}
			set
			{
				if ( this.includeKnownColors == value )
					return;

				this.includeKnownColors = value;

				// Update the palette...
				this.RefreshPalette();
			}
		}
		
		/// <summary>
		/// An arbitrary collection of colors which can be serialized at design-time.
		/// </summary>
		[ 
		DesignerSerializationVisibility( DesignerSerializationVisibility.Content )
		]
		public CustomColorCollection UserDefinedColors
		{
			get
			{
				// Lazy creation of the custom palette, and attach the listener
				// to update if the numbers of colors it contains changes.
				if ( this.userDefinedColors == null )
				{
					this.userDefinedColors = new CustomColorCollection();
					// The handler is attached at creation, so Add, Remove, Clear and Set on the
					// collection all refresh the palette.
					this.userDefinedColors.CollectionChanged += new EventHandler( this.OnUserDefinedColorsChanged );
				}

				return this.userDefinedColors;
			}
		}

        /// <summary>
        /// Reurns true if the UserDefinedColors property should be serialized.
        /// </summary>
        /// <returns><b>True</b> if the <see cref="UserDefinedColors"/> property should be serialized.</returns>
        protected bool ShouldSerializeUserDefinedColors()
        {
            // An empty or never-created collection is not serialized.
            return this.userDefinedColors != null && this.userDefinedColors.Count > 0;
        }
        /// <summary>
        /// Clears the custom colors.
        /// </summary>
		public void ResetUserDefinedColors()
		{
			if ( this.userDefinedColors != null )
				this.userDefinedColors.Clear();			
		}

		/// <summary>
		/// Gets or sets whether the control should automatically resize itself to display 
		/// blocks of color boxes.
		/// </summary>
		[ DefaultValue(true) ]
		public bool AutoSize
		{
			get
			{
				return this.autoSize;
			}
			set
			{
				if ( this.autoSize == value )
					return;

				this.autoSize = value;
				if ( value && this .Created )
					this.SetBoundsCore( this.Left, this.Top, this.Width, this.Height, BoundsSpecified.Width | BoundsSpecified.Height );
			}
		}

		/// <summary>
		/// Gets or sets whether the control can respond to user interaction.
		/// </summary>
		[ DefaultValue(true) ]
		public bool AcceptsFocus
		{
			get
			{
				return this.acceptsFocus;
			}
			set
			{
				if ( this.acceptsFocus == value )
					return;

				this.acceptsFocus = value;
				this.SetStyle( ControlStyles.Selectable, value );
				
				if ( this.IsHandleCreated )
					this.UpdateStyles();
			}
		}

		#endregion Public properties

		#region Other protected/public overrides
		/// <summary>
		/// Retrieves the size that this control handles internally to display its colors.
		/// </summary>
		/// <param name="proposedSize"><see cref="System.Drawing.Size"/> object representing the 
		/// size proposed for the control.</param>
		/// <returns>A <see cref="System.Drawing.Size"/> object representing the optimal size of the control.</returns>
		public System.Drawing.Size GetPreferredSize( Size proposedSize )
		{
			int newWidth = proposedSize.Width;
			int newHeight = proposedSize.Height;
			
			// Determine how large the optimal size should be...
			int scrollbarWidth = this.ultraScrollBar1 == null ? SystemInformation.VerticalScrollBarWidth : this.ultraScrollBar1.Width;

            // At least one column is assumed, so the divisions below never use zero.
            int normalColumns = Math.Max(1, (newWidth - scrollbarWidth) / this.colorBoxWidth);

            int paletteCount = (this.palette == null) ? DEFAULT_COLOR_BOX_WIDTH : this.palette.Count;

            int narrowWidth = normalColumns * this.colorBoxWidth + scrollbarWidth;
            // The wider choice never asks for more columns than there are colors.
            int wideWidth = Math.Min(normalColumns + 1, paletteCount) * this.colorBoxWidth + scrollbarWidth;

            // The width snaps to whole boxes, rounding at half a box. For example, a proposed 150
            // with a 17 pixel scroll bar and 16 pixel boxes gives 8 columns, 8 * 16 + 17 = 145,
            // and 150 <= 153, so the result is 146.
            if (newWidth <= narrowWidth + colorBoxWidth / 2)
            {
                // The extra pixel leaves room for the right border line of the last column.
                newWidth = narrowWidth + 1;
            }
            else
            {
                newWidth = wideWidth + 1;
                ++normalColumns;
            }

            int normalRows = newHeight / this.colorBoxWidth;
		    int totalRows = paletteCount / normalColumns;
		    if ( paletteCount % normalColumns > 0 )
		       totalRows++;

            int fitHeight = Math.Max(1, normalRows) * this.colorBoxWidth;
            int fillHeight = fitHeight + this.colorBoxWidth;

            // The height snaps to whole rows in the same way. For example, 220 gives 13 rows or
            // 208 pixels, and 220 is not below 216, so it grows to 14 rows, 224 + 1 = 225.
            if (newHeight < fitHeight + colorBoxWidth / 2)
            {
                newHeight = fitHeight + 1;
            }
            else
            {
                newHeight = fillHeight + 1;
            }

		    Size size = new System.Drawing.Size(newWidth, newHeight);
			return size;
		}

		/// <summary>
		/// Handle the <see cref="Control.Resize"/> event.
		/// </summary>
		/// <param name="e">Event arguments.</param>
		protected override void OnResize( EventArgs e )
		{
			// The scroll range is recalculated before invalidating, so the repaint uses the new
			// currentRow.
			this.RecalculateScrollInfo();

			if ( this.IsHandleCreated )
				this.Invalidate();

			base.OnResize (e);
		}

		/// <summary>
		/// Gets the default size of the component in pixels.
		/// </summary>
		protected override Size DefaultSize
		{
			get
			{
			    // 128 is 8 boxes of the default width 16, and 192 is 12 rows.
			    return new Size( 128 + SystemInformation.VerticalScrollBarWidth, 192 );
            }
		}

		/// <summary>
		/// Changes the height and width of the control if AutoSize is true.
		/// </summary>
		/// <param name="x">The new System.Windows.Forms.Control.Left property value of the control.</param>
		/// <param name="y">The new System.Windows.Forms.Control.Top property value of the control.</param>
		/// <param name="width">The new System.Windows.Forms.Control.Width property value of the control.</param>
		/// <param name="height">The new System.Windows.Forms.Control.Height property value of the control.</param>
		/// <param name="specified">A bitwise combination of the <see cref="BoundsSpecified"/> values.</param>
		[EditorBrowsable( EditorBrowsableState.Advanced )]
		protected override void SetBoundsCore( int x, int y, int width, int height, BoundsSpecified specified )
		{
			// Sizes are adjusted only after creation. Until then, designer and layout bounds pass
			// through unchanged.
			if ( this.AutoSize && this.Created && ( specified & ( BoundsSpecified.Width | BoundsSpecified.Height ) ) != 0 )
			{
				System.Drawing.Size optimalSize = this.GetPreferredSize( new Size( width, height ) );
			
				width = optimalSize.Width;
				height = optimalSize.Height;
			}

			base.SetBoundsCore (x, y, width, height, specified);
		}

		/// <summary>
		/// Handles UI initialization when the Control is first created.
		/// </summary>
		protected override void OnCreateControl()
		{
			// This applies the deferred AutoSize adjustment once the control exists, because
			// SetBoundsCore skipped it before creation.
			if ( this.AutoSize )
				this.SetBoundsCore( this.Left, this.Top, this.Width, this.Height, BoundsSpecified.Width | BoundsSpecified.Height );
			
			base.OnCreateControl ();
		}

		/// <summary>
		/// Handles mouse wheel scrolling.
		/// </summary>
		/// <param name="e">MouseEventArgs object with data about the event that occurred.</param>
		protected override void OnMouseWheel( MouseEventArgs e )
		{
			if ( this.ultraScrollBar1 != null )
			{
				if ( this.ClientRectangle.Contains( e.X, e.Y ) )
				{
					// Each wheel notch moves one row. The value is kept within Minimum and
					// MaximumDragValue, so the scroll bar is never set outside its range.
					if (  e.Delta > 0 && this.ultraScrollBar1.Value > this.ultraScrollBar1.Minimum )
                        this.ultraScrollBar1.Value -= 1; // one line scroll
					else if ( e.Delta < 0 && this.ultraScrollBar1.Value < this.ultraScrollBar1.MaximumDragValue )
                        this.ultraScrollBar1.Value += 1; // one line scroll
				}
			}

			base.OnMouseWheel (e);
		}

		/// <summary>
		/// Gets/sets the current cursor for the control.
		/// </summary>
		public override Cursor Cursor
		{
			get
			{
				// Return the custom cursor if it isn't null.
				if ( this.Enabled == true && this.colorSelectorCursor != null && !this.DesignMode )
				{
					return this.colorSelectorCursor;
				}
				else
					return base.Cursor;
			}
			set
			{
				base.Cursor = value;
			}
		}


		/// <summary>
		/// Displays the color chooser on double-click.
		/// </summary>
		/// <param name="e">Event arguments.</param>
		protected override void OnDoubleClick(EventArgs e)
		{
			// The button comes from the last mouse down. It decides whether the foreground or
			// background color is edited, and any other button ignores the double-click.
			if ( this.lastMouseDownButton != MouseButtons.Left && this.lastMouseDownButton != MouseButtons.Right )
				return;

			// Show the ColorChooser...
			ColorChooser chooser = new ColorChooser();

			if ( this.lastMouseDownButton == MouseButtons.Left )
				chooser.Color = this.SelectedForeColor;
			else
				chooser.Color = this.SelectedBackColor;

			DialogResult result = chooser.ShowDialog();

			// Only apply the color if the user did not cancel the color chooser...
			if ( result == DialogResult.OK )
			{
				// Set the selected color...			
				if ( this.lastMouseDownButton == MouseButtons.Left )
					this.SelectedForeColor = chooser.Color;
				else
					this.SelectedBackColor = chooser.Color;

				// A custom color was chosen, so add the color to the color selector's custom color collection
				// and repaint...
				this.AddColorToPalette( chooser.Color );
	            
				this.Invalidate();
			}

			base.OnDoubleClick (e);
		}

		/// <summary>
		/// Captures the <see cref="MouseButtons"/> on <see cref="OnMouseDown"/>.
		/// </summary>
		/// <param name="e">Mouse event args.</param>
		protected override void OnMouseDown(MouseEventArgs e)
		{
			// The button is recorded before base.OnMouseDown raises MouseDown. OnDoubleClick later
			// needs it because EventArgs carries no button.
			this.lastMouseDownButton = e.Button;

			base.OnMouseDown (e);
		}

		#endregion Other protected/public overrides
	}

	/// <summary>
	/// Collections class that provides a strongly typed collection of System.Drawing.Color objects.
	/// </summary>
	/// <remarks>
	/// This class is <b>not</b> sorted.
	/// </remarks>
	public class CustomColorCollection : Infragistics.Shared.ColorsCollectionBase
	{
		/// <summary>
		/// Initializes a new <b>CustomColorCollection</b>.
		/// </summary>
		public CustomColorCollection() : base()
		{
		}

		/// <summary>
		/// Provides subclasses an opportunity to provide initial color(s) to the
		/// collection by default..
		/// </summary>
		protected override void FillColors()
		{
			// Don't fill any colors by default.  We want the
			// collection to start out empty.
		}

		/// <summary>
		/// Allows developers to take action after the collection is cleared.
		/// </summary>
		protected override void OnClearComplete()
		{
			base.OnClearComplete ();

			// Each completed change raises CollectionChanged, which is what lets ColorSelector
			// refresh its palette.
			this.OnCollectionChanged( EventArgs.Empty );
		}
        
		/// <summary>
		/// Allows developers to take action after an element has been inserted into the collection.
		/// </summary>
		/// <param name="index">Index of the inserted element.</param>
		/// <param name="value">Value of the inserted element.</param>
		protected override void OnInsertComplete(int index, Object value)
		{
			base.OnInsertComplete (index, value);

			this.OnCollectionChanged( EventArgs.Empty );
		}
        
		/// <summary>
		/// Allows developers to take action after an element has been removed from the collection.
		/// </summary>
		/// <param name="index">Index of the removed element.</param>
		/// <param name="value">Value of the removed elememt.</param>
		protected override void OnRemoveComplete(int index, Object value)
		{
			base.OnRemoveComplete (index, value);

			this.OnCollectionChanged( EventArgs.Empty );
		}
        
		/// <summary>
		/// Allows developers to take action after an element has been changed.
		/// </summary>
		/// <param name="index">Index of the changed element.</param>
		/// <param name="oldValue">Old value of the changed element.</param>
		/// <param name="newValue">New value of the changed element.</param>
		protected override void OnSetComplete(int index, Object oldValue, Object newValue)
		{
			base.OnSetComplete (index, oldValue, newValue);

			this.OnCollectionChanged( EventArgs.Empty );
		}
        
		/// <summary>
		/// Allows developers to validate values as they are being inserted or altered.
		/// </summary>
		/// <param name="value">Value being inserted or set in the collection.</param>
		protected override void OnValidate(Object value)
		{
			base.OnValidate (value);

			// Make sure we are only collecting colors...
			if( !(value is System.Drawing.Color) )
				throw new System.ArgumentException( "A valid 'System.Drawing.Color' must be specified." );
		}
		
		/// <summary>
		/// Adds a <c ref="System.Drawing.Color"/> to the collection.
		/// </summary>
		/// <param name="color"><c ref="System.Drawing.Color"/> to add.</param>
		public void Add( Color color )
		{
			this.InnerList.Add( color );
		}
        
		/// <summary>
		/// Insert a <c ref="System.Drawing.Color"/> to the collection at the specified index.
		/// </summary>
		/// <param name="index">Index to insert the <c ref="System.Drawing.Color"/> at.
		/// </param>
		/// <param name="color"><c ref="System.Drawing.Color"/> to insert.</param>
		public void Insert( Int32 index, Color color )
		{
			this.InnerList.Insert( index, color );
		}
        
		/// <summary>
		/// Remove a specific color from the collection.
		/// </summary>
		/// <param name="color"><c ref="System.Drawing.Color" /> to remove.</param>
		public void Remove( Color color )
		{
			this.InnerList.Remove( color );
		}		

		/// <summary>
		/// Sorts the collection using an IComparer.
		/// </summary>
		/// <param name="comparer">IComparer that will be used to compare colors in the collection.</param>
		public void Sort( System.Collections.IComparer comparer )
		{
			this.InnerList.Sort( comparer );
		}

		/// <summary>
		/// Event that occurs when the collection changes.
		/// </summary>
		public event EventHandler CollectionChanged;

		/// <summary>
		/// Called when the collection changes.
		/// </summary>
		/// <param name="e"><see cref="System.EventArgs"/> object with event data.</param>
		protected virtual void OnCollectionChanged( EventArgs e )
		{
			if ( this.CollectionChanged != null )
			{
				this.CollectionChanged( this, e );
			}
		}
	}
}
