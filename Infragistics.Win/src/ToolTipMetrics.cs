using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace Infragistics.Win
{
	// Moved this logic so that we can call it just before we need to display the tooltip.
	//
	/// <summary>
	/// Calculates the final size of the tooltip.
	/// </summary>
	internal partial class ToolTipMetrics
	{

		#region Private Members

		/// <summary>
		/// Shared value a TargetPoint takes when no callout target has been set.
		/// </summary>
		internal static Point nullTargetPoint;
		internal static int roundedCornerRadius;

		private ToolTip toolTip;
		private Size balloonSize = Size.Empty;
		private Point location = Point.Empty;
		private Point targetPoint = ToolTipMetrics.nullTargetPoint;
		private CalloutVAlign calloutVAlignment = CalloutVAlign.None;
        
		#endregion Private Members

		#region Structures

		internal enum CalloutVAlign
		{
			None,
			/// <summary>
			/// Tooltip body is below the callout point. For rectangular tooltips, the location
			/// of the callout will be the top-left corner of the tooltip. For listtip, 
			/// this represents the bottom left corner.
			/// </summary>
			Top,

			/// <summary>
			/// Tooltip body is above the callout point. For rectangular tooltips, the location
			/// of the callout will be the bottom-left corner of the tooltip. For listtip, 
			/// this represents the top-left corner of the tooltip, body is overlaid at the very bottom.
			/// </summary>
			Bottom,
		}
		#endregion //Structures

		#region Constructor
		/// <summary>
		/// Sizes and positions a tooltip, including the callout triangle when the tooltip is a
		/// balloon.
		/// </summary>
		internal ToolTipMetrics( ToolTip toolTip)
		{
			this.toolTip = toolTip;
		}
		#endregion //Constructor

		#region Properties

		#region ContentRect

		/// <summary>
		/// The body area in tooltip coordinates. For a balloon whose callout is on top, the body is
		/// shifted down by the callout height, then shrunk by the border and margin.
		/// </summary>
		public Rectangle ContentRect
		{
			get
			{
				Size itemSize = this.BalloonSize;

				Rectangle retRect = new Rectangle( Point.Empty, itemSize );

				// if its a balloon we need to move the rect down to accommodate the callout
				if ( this.toolTip.IsBalloon )
				{
					if ( this.CalloutVAlignment == CalloutVAlign.Top )
						retRect.Offset( 0, this.CalloutSize.Height );
				}

				// inflate for borders and margins
				this.toolTip.InflateForBorderAndMargin( ref retRect, -1 );

				return retRect;
			}
		}

		#endregion //ContentRect

		#region ItemSize

		/// <summary>
		/// Returns or sets the size of the tooltip excluding the size that may
		/// be used by the callout (if the tooltip is a balloon).
		/// </summary>
		public Size BalloonSize
		{
			get
			{
				return this.balloonSize;
			}
			set
			{
				this.balloonSize = value;
			}
		}

		#endregion //ItemSize

		#region CalloutSize

		/// <summary>
		/// Returns the size of the callout.
		/// </summary>
		public Size CalloutSize
		{
			get
			{
				if ( !this.toolTip.IsBalloon )
					return Size.Empty;

				return GetCalloutSize(this.BalloonSize);
			}
		}

		#endregion //CalloutSize

		#region MinimumCalloutDistanceFromEdge

		/// <summary>
		/// Returns the distance the callout should be from the near edge
		/// </summary>
		public int MinimumCalloutDistanceFromEdge
		{
			get
			{
				if ( !this.toolTip.IsBalloon )
					return 0;

				// The edge distance is based on the callout size, not the balloon size. Example:
				// callout 15 wide gives 15/3=5, clamped up to 11, minus 3, which is 8.
				return GetMinimumCalloutOffDistanceFromEdge(this.CalloutSize) - 3;
			}
		}
		#endregion //MinimumCalloutDistanceFromEdge

		#region CalloutVAlignment
		public CalloutVAlign CalloutVAlignment
		{
			get { return this.calloutVAlignment; }
			set { this.calloutVAlignment = value; }
		}
		#endregion //CalloutVAlignment

		#region Location

		/// <summary>
		/// Returns or sets the location of the tooltip.
		/// </summary>
		public Point Location
		{
			get
			{
				return this.location;
			}
			set
			{
				this.location = value;
			}
		}

		#endregion //Location

		#region TargetPoint

		/// <summary>
		/// Returns or sets the position of the callout.
		/// </summary>
		public Point TargetPoint
		{
			get
			{
				return this.targetPoint;
			}
			set
			{
				this.targetPoint = value;
			}
		}

		#endregion //TargetPoint

		#region FinalRect

		/// <summary>
		/// Returns the final position for the tooltip (including callout)
		/// </summary>
		public Rectangle FinalRect
		{
			get
			{
				return new Rectangle(this.location, this.TotalSize);
			}
		}

		#endregion //FinalRect

		#region TotalSize

		/// <summary>
		/// Returns the full size of the tooltip
		/// </summary>
		public Size TotalSize
		{
			get
			{
				// Only the height grows, because the callout sits above or below the body and
				// never beside it.
				Size totalSize = this.balloonSize;

				if ( this.toolTip.IsBalloon )
					totalSize.Height += this.CalloutSize.Height;

				return totalSize;
			}
		}

		#endregion //TotalSize

		#endregion //Properties

		#region Methods

		#region GetToolTipRegion

		/// <summary>
		/// Returns the combined region for the tooltip
		/// </summary>
		public Region GetToolTipRegion()
		{
			// The image is drawn with magenta where the tooltip is transparent, and ImageRegion
			// turns the remaining pixels into the window region. The bitmap is disposed once the
			// region is built.
			using (Bitmap tooltip = GetToolTipImage(true))
			{
				ImageRegion imageRegion = new ImageRegion(tooltip, Color.Magenta);
				return imageRegion.Region;
			}
		}
		#endregion //GetToolTipRegion

		#region GetResolvedBorderStyle
		private UIElementBorderStyle GetResolvedBorderStyle()
		{
			switch ( this.toolTip.BorderStyle )
			{
				case ToolTipBorderStyle.None:
					return UIElementBorderStyle.None;
				case ToolTipBorderStyle.Raised:
				{
					// A balloon cannot use the soft raised border, so it falls back to solid.
					if ( this.toolTip.IsBalloon )
    					return UIElementBorderStyle.Solid;
					else
						return UIElementBorderStyle.RaisedSoft;
				}
				default:
					return UIElementBorderStyle.Solid;
			}
		}
		#endregion //GetResolvedBorderStyle

		#region SetStringFormat

		private void SetStringFormat( StringFormat stringFormat, HAlign hAlign )
		{
			switch ( hAlign )
			{
				default:
					stringFormat.Alignment = StringAlignment.Near;
					break;
				case HAlign.Right:
					stringFormat.Alignment = StringAlignment.Far;
					break;
				case HAlign.Center:
					stringFormat.Alignment = StringAlignment.Center;
					break;
			}
		}

		#endregion //SetStringFormat

		#region SetStringFormat

		private void SetStringFormat( StringFormat stringFormat, VAlign vAlign )
		{
			this.SetStringFormat( stringFormat, vAlign, false );
		}

		/// <summary>
		/// defaultToTop decides whether VAlign.Default maps to top or to center.
		/// </summary>
		private void SetStringFormat( StringFormat stringFormat, VAlign vAlign, bool defaultToTop )
		{
			switch ( vAlign )
			{
				case VAlign.Default:
					if ( defaultToTop )
						stringFormat.LineAlignment = StringAlignment.Near;
					else
						stringFormat.LineAlignment = StringAlignment.Center;
					break;
				case VAlign.Top:
					stringFormat.LineAlignment = StringAlignment.Near;
					break;
				case VAlign.Bottom:
					stringFormat.LineAlignment = StringAlignment.Far;
					break;
				default:
					stringFormat.LineAlignment = StringAlignment.Center;
					break;
			}
		}

		#endregion //SetStringFormat

		#region DrawRaisedBorders

		/// <summary>
		/// The inner light edge goes on the top and left, and the dark edge goes on the bottom and
		/// right, inset by 1 so it stays inside the rect.
		/// </summary>
		private void DrawRaisedBorders( Graphics g, Rectangle borderRect )
		{
			Pen outerColor = Pens.Black;
			Pen innerColor = SystemPens.ControlLight;

			g.DrawLine( innerColor, new Point( borderRect.Left, borderRect.Bottom ), new Point( borderRect.Left, borderRect.Top ) );
			g.DrawLine( innerColor, new Point( borderRect.Left, borderRect.Top ), new Point( borderRect.Right, borderRect.Top ) );
			g.DrawLine( outerColor, new Point( borderRect.Left, borderRect.Bottom-1 ), new Point( borderRect.Right-1, borderRect.Bottom-1 ) );
			g.DrawLine( outerColor, new Point( borderRect.Right-1, borderRect.Bottom-1 ), new Point( borderRect.Right-1, borderRect.Top ) );

		}

		#endregion //DrawRaisedBorders 

		#region GetCalloutSize
		internal static Size GetCalloutSize(Size toolTipSize)
		{
			// The callout is a third of the height, clamped to 11..22, and it is square. Example:
			// height 90 gives 30, clamped to 22. Height 20 gives 6, raised to 11.
			int calloutHeight = Math.Max(Math.Min(toolTipSize.Height / 3, 22), 11);
			int calloutWidth = calloutHeight;

			return new Size(calloutWidth, calloutHeight);
		}
		#endregion //GetCalloutSize	

		#region GetMinimumCalloutOffDistanceFromEdge
		internal static int GetMinimumCalloutOffDistanceFromEdge(Size toolTipSize)
		{
			// A third of the width, clamped to 11..15. Example: width 60 gives 20, clamped to 15.
			return Math.Max(Math.Min(toolTipSize.Width / 3, 15), 11);
		}
		#endregion //GetMinimumCalloutOffDistanceFromEdge	

		#endregion //Methods
	}
}
