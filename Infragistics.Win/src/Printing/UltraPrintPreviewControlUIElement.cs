using System;
using System.Drawing;
using System.Drawing.Design;
using Infragistics.Win.UltraWinScrollBar;
using System.Windows.Forms;
using Infragistics.Win;
using Infragistics.Shared;
using System.Security.Permissions;


namespace Infragistics.Win.Printing
{
	#region UltraPrintPreviewControlUIElement Class

	/// <summary>
	/// The special UIElement for the <see cref="UltraPrintPreviewControl"/> and <see cref="UltraPrintPreviewThumbnail"/> controls
	/// </summary> 
	public class UltraPrintPreviewControlUIElement : ControlUIElementBase
    {
		#region Private Vars

		/// <summary>
		/// Child elements are created lazily and reused on every layout instead of being rebuilt.
		/// </summary>
		private ScrollBarUIElement vertScrollBarElement;
		private ScrollBarUIElement horzScrollBarElement;
		private PreviewPageAreaUIElement pageAreaElement;
		private ScrollbarIntersectionUIElement scrollBarIntersectionElement;

		#endregion Private Vars

		#region Constructor

		/// <summary>
		/// Constructor
		/// </summary> 
		public UltraPrintPreviewControlUIElement( UltraPrintPreviewControlBase control )
            : base(control, control)
        {
        }



		#endregion Constructor

		#region Properties

		#region VerticalScrollBar

		internal ScrollBarUIElement VerticalScrollBar
		{
			get
			{
				if ( null == this.vertScrollBarElement )
				{
					// Bound to the Metrics scroll info object that exists on first access. The
					// element is created once and kept.
					this.vertScrollBarElement =
						new ScrollBarUIElement( this, this.PreviewControl.Metrics.VerticalScrollInfo );
				}

				return this.vertScrollBarElement;
			}
		}

		#endregion VerticalScrollBar 
 
		#region HorizontalScrollBar

		internal ScrollBarUIElement HorizontalScrollBar
		{
			get
			{
				if ( null == this.horzScrollBarElement )
				{
					this.horzScrollBarElement =
						new ScrollBarUIElement( this, this.PreviewControl.Metrics.HorizontalScrollInfo );
				}

				return this.horzScrollBarElement;
			}
		}

		#endregion HorizontalScrollBar

		#region PreviewControl

		private UltraPrintPreviewControlBase PreviewControl
		{
			get
			{
				return this.Control as UltraPrintPreviewControlBase;
			}
		}

		#endregion PreviewControl

		#region PageAreaElement

		private PreviewPageAreaUIElement PageAreaElement
		{
			get
			{
				if ( null == this.pageAreaElement )
					this.pageAreaElement = new PreviewPageAreaUIElement( this );

				return this.pageAreaElement;
			}
		}

		#endregion PageAreaElement

		#region ScrollbarIntersectionElement

		private ScrollbarIntersectionUIElement ScrollbarIntersectionElement
		{
			get
			{
				if ( null == this.scrollBarIntersectionElement )
					this.scrollBarIntersectionElement = new ScrollbarIntersectionUIElement( this );

				return this.scrollBarIntersectionElement;
			}
		}

		#endregion ScrollbarIntersectionElement

		#region BorderStyle

		/// <summary>
		/// Returns or sets the border style of the element.
		/// </summary>
		public override UIElementBorderStyle BorderStyle
		{
			get
			{
				// The getter returns the resolved style, so reading it back after a set can differ
				// from the value assigned.
				return this.PreviewControl.BorderStyleResolved;
			}
			set
			{
				this.PreviewControl.Settings.BorderStyle = value;
			}
		}

		#endregion // BorderStyle

		#endregion Properties

		#region Methods

		#region PositionChildElements

		/// <summary>
		/// Performs the child element positioning
		/// </summary>
		protected override void PositionChildElements()
		{
			Rectangle area = this.RectInsideBorders;
			UltraPrintPreviewControlBase control = this.PreviewControl;

			// Children are cleared on every layout and re-added only for the parts that are
			// currently visible.
			this.ChildElements.Clear();

			bool needsVertScrollBar = control.IsVerticalScrollBarVisible;
			bool needsHorzScrollBar = control.IsHorizontalScrollBarVisible;
			bool needsScrollbarIntersection = needsVertScrollBar && needsHorzScrollBar;

			int vertScrollbarWidth = control.VerticalScrollBarWidth;
			int horzScrollbarHeight = control.HorizontalScrollBarHeight;

			if ( needsVertScrollBar )
			{
				// When both bars show, the vertical bar stops above the horizontal one and the
				// corner goes to the intersection element. For example, a 400x300 area with
				// 17-pixel bars gives a vertical bar of 17x283 at x=383, a corner of 17x17 at
				// (383,283), a horizontal bar of 383x17 at y=283, and a 383x283 page area.
				int scrollbarHeight = needsScrollbarIntersection ? area.Height - horzScrollbarHeight : area.Height;
				Rectangle vertScrollbarRect =
					new Rectangle( area.Right - vertScrollbarWidth,
								   area.Y,
								   vertScrollbarWidth,
								   scrollbarHeight );
				this.VerticalScrollBar.Rect = vertScrollbarRect;
				this.ChildElements.Add( this.VerticalScrollBar );

				if ( needsScrollbarIntersection )
				{
					Rectangle rcScrollbarIntersection = new Rectangle( area.Right - vertScrollbarWidth, area.Bottom - horzScrollbarHeight,
						vertScrollbarWidth, horzScrollbarHeight );
					this.ScrollbarIntersectionElement.Rect = rcScrollbarIntersection;
					this.ChildElements.Add( this.ScrollbarIntersectionElement );
				}

				// adjust rect to scroll
				area.Width -= vertScrollbarWidth;
			}

			if ( needsHorzScrollBar )
			{
				Rectangle horzScrollbarRect =
					new Rectangle( area.X,
								   area.Bottom - horzScrollbarHeight,
								   area.Width,
								   horzScrollbarHeight );
				this.HorizontalScrollBar.Rect = horzScrollbarRect;
				this.ChildElements.Add( this.HorizontalScrollBar );

				// adjust rect to scroll
				area.Height -= horzScrollbarHeight;
			}

			// while getting resized, the width, height can become small enough
			//to cause an argument exception when we show the scroll bars
			//so we check for those values
			if ( area.Width <= 0 || area.Height <= 0 )
				return;

			// Set the rect to be that of the client area
			this.PageAreaElement.Rect = area;

			this.ChildElements.Add( this.PageAreaElement );
		}

		#endregion PositionChildElements

        #region OnPreMouseDown

        /// <summary>
        /// Handles a mouse down message before it is handled. Do not call base implementation.
        /// </summary>
        /// <param name="msgInfo">Contains information about the mouse message being processed. Since for certain msgs the msg might not get passed to the control, this object also contains that information.</param>
        /// <returns>True to prevent any further processing.</returns>
        protected override bool OnPreMouseDown(ref MouseMessageInfo msgInfo)
        {
            //  Give the focus to the control if it has not already gotten it. This will
            //  ensure that clicking on the thumbnail view box will transfer the focus
            //  to the thumbnail.
            if ( this.PreviewControl.IsDesignMode == false &&
                 this.PreviewControl.CanFocus &&
                 this.PreviewControl.CanSelect &&
                 this.PreviewControl.Focused == false &&
                 this.PreviewControl.Settings.AcceptsFocus == true )
            {
                try
                {
                    // We are attempting to focus the control here so assert the UI permission
                    // to avoid any possible security exceptions.
                    if ( DisposableObject.HasSamePublicKey( this.PreviewControl.GetType( ) ) )
                    {
                        UIPermission perm = new UIPermission( UIPermissionWindow.AllWindows );
                        perm.Assert( );
                    }

                    this.PreviewControl.Focus( );
                }
                catch ( System.Security.SecurityException ) { }
            }

            // Always false, so the mouse down continues into normal element processing.
            return false;
        }

        #endregion OnPreMouseDown
        
        #region InitAppearance

		/// <summary>
		/// Called to resolve the appearance of this element.
		/// </summary>
		/// <param name="appearance"></param>
		/// <param name="requestedProps"></param>
		protected override void InitAppearance( ref AppearanceData appearance, ref AppearancePropFlags requestedProps )
		{
			// Control-level appearance settings are merged before base resolution so they are
			// applied first.
			if ( this.PreviewControl.Settings.HasAppearance )
				this.PreviewControl.Settings.Appearance.MergeData( ref appearance, ref requestedProps );

			base.InitAppearance( ref appearance, ref requestedProps );

			if ( Infragistics.Win.Misc.Utilities.ShouldSetAppearanceProperty( ref appearance
				, ref requestedProps
				, AppearancePropFlags.BorderColor3DBase )
				&& SystemColors.ControlDark == appearance.BackColor )
			{
				// When the resolved back color is ControlDark, the 3D border base switches to
				// Control, and BackColor is dropped from the remaining requests.
				appearance.BorderColor3DBase = SystemColors.Control;
				requestedProps &= ~AppearancePropFlags.BackColor;
			}
		}

		#endregion // InitAppearance

        #region CurrentState

        /// <summary>
		/// Returns the current state of this element.
		/// </summary>
		protected override long CurrentState
		{
			get
			{
				if ( this.Control is UltraPrintPreviewControl )
					return (int)( (UltraPrintPreviewControl)this.Control ).CurrentState;
				else if ( this.Control is UltraPrintPreviewThumbnail )
					return (long)( (UltraPrintPreviewThumbnail)this.Control ).CurrentState;

				return base.CurrentState;
			}
		}

		#endregion // CurrentState

		#region KeyActionMappings

		/// <summary>
		/// Returns the key action mappings for this element
		/// </summary>
		protected override KeyActionMappingsBase KeyActionMappings
		{
			get
			{
				if ( this.Control is UltraPrintPreviewControl )
					return ( (UltraPrintPreviewControl)this.Control ).KeyActionMappings;
				else if ( this.Control is UltraPrintPreviewThumbnail )
					return ( (UltraPrintPreviewThumbnail)this.Control ).KeyActionMappings;

				return base.KeyActionMappings;
			}
		}

		#endregion // KeyActionMappings
		
		#region PerformKeyAction

		/// <summary>
		/// Called when a key action is performed.
		/// </summary>
		/// <param name="actionCode"></param>
		/// <param name="shiftKeyDown"></param>
		/// <param name="ctlKeyDown"></param>
		protected override bool PerformKeyAction( Enum actionCode, bool shiftKeyDown, bool ctlKeyDown )
		{
			// The action code is cast to the control's own action enum, so a mapping built for the
			// other control type would throw InvalidCastException here.
			if ( this.Control is UltraPrintPreviewControl )
				return ( (UltraPrintPreviewControl)this.Control ).PerformAction( (UltraPrintPreviewControlAction)actionCode );
			else if ( this.Control is UltraPrintPreviewThumbnail )
				return ( (UltraPrintPreviewThumbnail)this.Control ).PerformAction( (UltraPrintPreviewThumbnailAction)actionCode );

			return base.PerformKeyAction( actionCode, shiftKeyDown, ctlKeyDown );
		}

		#endregion // PerformKeyAction

		#endregion // Methods
	}

	#endregion UltraPrintPreviewControlUIElement Class	
}
