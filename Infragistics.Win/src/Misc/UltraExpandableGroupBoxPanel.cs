/*
 * Hosts the child controls inside an UltraExpandableGroupBox. The constructor sets styles so that
 * all painting, background included, goes through OnPaint and OnPaintBackground. The panel takes
 * over background painting only while its parent is an UltraExpandableGroupBox. In that case it
 * paints a transparent background. When CanSubclass is false, it also compares DisplayRectangle
 * with the one from the previous paint to decide whether to request a full repaint. The overridden
 * appearance and layout properties only add attributes that hide them, and each still reads and
 * writes the base value.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using System.Windows.Forms.ComponentModel;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.ComponentModel.Design.Serialization;
using System.Windows.Forms.Design;
using System.Drawing.Design;
using System.Drawing.Drawing2D;
using System.Diagnostics.CodeAnalysis;
using Infragistics.Shared;
using Infragistics.Win;
using Infragistics.Win.Misc;
using Infragistics.Win.Misc.Design;

namespace Infragistics.Win.Misc
{
	/// <summary>
	/// Represents the inner panel that provides the actual panel like functionality for the <c>UltraExpandableGroupBox</c>
	/// </summary>
	[ToolboxItem( false )]
	[Designer(typeof(UltraExpandableGroupBoxPanelDesigner))]
	public class UltraExpandableGroupBoxPanel :
        IGPanel
    {
        #region Private Members

        /// <summary>
        /// DisplayRectangle recorded at the last background paint while CanSubclass is false. It
        /// stays Empty until the first such paint, so that paint never triggers an extra
        /// invalidate.
        /// </summary>
        private Rectangle lastDisplayRectPainted = Rectangle.Empty;

        #endregion //Private Members

        #region Constructor

        /// <summary>
		/// Initializes a new <see cref="UltraExpandableGroupBoxPanel"/>.
		/// </summary>
		public UltraExpandableGroupBoxPanel( )	 
		{
			// With AllPaintingInWmPaint and UserPaint, background erasing happens inside the paint
			// cycle through OnPaintBackground. DoubleBuffer renders off-screen to reduce flicker,
			// and ResizeRedraw repaints the whole panel after any size change.
			this.SetStyle(ControlStyles.AllPaintingInWmPaint, true);
            this.SetStyle(ControlStyles.UserPaint, true);
            this.SetStyle(ControlStyles.ResizeRedraw, true);
            this.SetStyle(ControlStyles.DoubleBuffer, true);
        }

        #endregion //Constructor

        #region Properties

        #region NonPublic

        /// <summary>
        /// Null when the panel has no parent or its parent is another kind of control, and
        /// PaintBackground then falls back to the default background.
        /// </summary>
        private UltraExpandableGroupBox ExpandableGroupBox
        {
            get 
            { 
                return this.Parent as UltraExpandableGroupBox; 
            }
        }
        #endregion //NonPublic

        #region Overrides

        #region Anchor
        /// <summary>
        /// Not supported.
        /// </summary>
		[Browsable( false )]
		[EditorBrowsable( EditorBrowsableState.Never )]
		public override AnchorStyles Anchor
		{
			get
			{
				return base.Anchor;
			}
			set
			{
				base.Anchor = value;
			}
		}
		#endregion //Anchor

        #region BackColor
        /// <summary>
        /// Not supported.
        /// </summary>
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		[Browsable( false )]
		[EditorBrowsable( EditorBrowsableState.Never )]
		public override System.Drawing.Color BackColor
		{
			get
			{
				return base.BackColor;
			}
			set
			{
				base.BackColor = value;
			}
		}
		#endregion //BackColor

        #region BackgroundImage
        /// <summary>
        /// Not supported.
        /// </summary>
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		[Browsable( false )]
		[EditorBrowsable( EditorBrowsableState.Never )]
		public override Image BackgroundImage
		{
			get
			{
				return base.BackgroundImage;
			}
			set
			{
				base.BackgroundImage = value;
			}
		}
		#endregion //BackgroundImage

        #region Dock
        /// <summary>
        /// Not supported.
        /// </summary>
		[Browsable( false )]
		[EditorBrowsable( EditorBrowsableState.Never )]
		public override DockStyle Dock
		{
			get
			{
				return base.Dock;
			}
			set
			{
				base.Dock = value;
			}
		}
		#endregion //Dock

        #region DockPadding
        /// <summary>
        /// Not supported.
        /// </summary>
		[Browsable( false )]
		[EditorBrowsable( EditorBrowsableState.Never )]
		public new DockPaddingEdges DockPadding
		{
			// Redeclared with new and without a setter, yet it still returns the base
			// DockPaddingEdges object, so its edges can be changed through it.
			get
			{
				return base.DockPadding;
			}
		}
		#endregion //DockPadding

        #region Font
        /// <summary>
        /// Not supported.
        /// </summary>
		[Browsable( false )]
		[EditorBrowsable( EditorBrowsableState.Never )]
		public override Font Font
		{
			get
			{
				return base.Font;
			}
			set
			{
				base.Font = value;
			}
		}
		#endregion //Font

        #region ForeColor
        /// <summary>
        /// Not supported.
        /// </summary>
		[Browsable( false )]
		[EditorBrowsable( EditorBrowsableState.Never )]
		public override Color ForeColor
		{
			get
			{
				return base.ForeColor;
			}
			set
			{
				base.ForeColor = value;
			}
		}
		#endregion //ForeColor

		#region Location
        /// <summary>
        /// Not supported.
        /// </summary>
		[Browsable( false )]
		[EditorBrowsable( EditorBrowsableState.Never )]
		public new System.Drawing.Point Location
		{
			get
			{
				return base.Location;
			}
			set
			{
				base.Location = value;
			}
		}
		#endregion //Location

		#region Size
        /// <summary>
        /// Not supported.
        /// </summary>
		[Browsable( false )]
		[EditorBrowsable( EditorBrowsableState.Never )]
		public new System.Drawing.Size Size
		{
			get
			{
				return base.Size;
			}
			set
			{
				base.Size = value;
			}
		}
		#endregion //Size

		#region TabIndex
        /// <summary>
        /// Not supported.
        /// </summary>
		[Browsable( false )]
		[EditorBrowsable( EditorBrowsableState.Never )]
		public new int TabIndex
		{
			get
			{
				return base.TabIndex;
			}
			set
			{
				base.TabIndex = value;
			}
		}
		#endregion //TabIndex

        #region TabStop
        /// <summary>
        /// Not supported.
        /// </summary>
		[Browsable( false )]
		[EditorBrowsable( EditorBrowsableState.Never )]
		public new bool TabStop
		{
			get
			{
				return base.TabStop;
			}
			set
			{
				base.TabStop = value;
			}
		}
		#endregion //TabStop

        #endregion //Overrides

        #endregion //Properties

        #region Methods

        #region Overrides

        #region OnPaint
        /// <summary>
        /// Paints the control.
        /// </summary>
        /// <param name="e"><see cref="PaintEventArgs"/> that contains information relevant to painting.</param>
        protected override void OnPaint(System.Windows.Forms.PaintEventArgs e)
        {
            // Raises the Paint event for this panel directly instead of calling the base OnPaint.
            // The panel draws nothing of its own in the foreground.
            base.RaisePaintEvent(this, e);
        }
		#endregion //OnPaint

        #region OnPaintBackground
        /// <summary>
        /// Paints the background of the control.
        /// </summary>
        /// <param name="e"><see cref="PaintEventArgs"/> that contains information relevant to painting.</param>
        protected override void OnPaintBackground(System.Windows.Forms.PaintEventArgs e)
        {
			// PaintBackground returns false only when there is no expandable group box parent, and
			// then the standard background is drawn.
			if ( false == this.PaintBackground( e ) )
				base.OnPaintBackground( e ); 
        }

		// Returns whether the background was painted. False means it wasn't, so the default painting should go on.
        private bool PaintBackground( System.Windows.Forms.PaintEventArgs e )
        {
            UltraExpandableGroupBox ultraExpandableGroupBox = this.ExpandableGroupBox;
            if (ultraExpandableGroupBox == null)
                return false;

            // Only when CanSubclass is false is a change of DisplayRectangle between paints
            // detected and handled here.
            if ( false == this.CanSubclass ) 
            {
                // Example: the last paint had DisplayRectangle (0,0,100,50), it is now
                // (2,2,96,46), and ClientRectangle is (0,0,100,50). All three tests pass and the
                // panel is invalidated. If the display rectangle now equals the client rectangle,
                // no invalidate is requested even though it changed.
                if ( !this.lastDisplayRectPainted.IsEmpty && /* was a painted before */
                    this.lastDisplayRectPainted != this.DisplayRectangle && /* and is not now */
                    this.ClientRectangle != this.DisplayRectangle )
                {
                    // Invalidate(false) queues a repaint of the whole panel, excluding child
                    // controls, because the current paint may be clipped to a smaller area.
                    this.Invalidate(false);
                }

                // Recorded on every such paint, whether or not an invalidate was requested, so the
                // next comparison is made against this paint.
                this.lastDisplayRectPainted = this.DisplayRectangle;
            }

            // Draws the background through the base transparent-background routine, limited to
            // this paint's clip rectangle. Reaching this point means the default background is
            // skipped.
            base.PaintTransparentBackground(e.Graphics, e.ClipRectangle);

            return true;
        }
		#endregion //OnPaintBackground

        #region OnResize
        /// <summary>
        /// Performs layout when resized.
        /// </summary>
        /// <param name="e">An <see cref="EventArgs"/> for the event.</param>
		protected override void OnResize(System.EventArgs e)
		{
			// Layout runs before base.OnResize raises Resize, so Resize handlers see the children
			// already arranged for the new size.
			base.PerformLayout();
			base.OnResize(e);
		}
		#endregion //OnResize

        #endregion //Overrides

        #endregion //Methods
	}
}
