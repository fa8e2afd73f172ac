using System;
using System.Security.Permissions;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Design;
using System.Diagnostics;
using System.Windows.Forms.Design;
using Infragistics.Shared;

using System.Windows.Forms;

using Infragistics.Win.UltraWinToolTip;

namespace Infragistics.Win
{	
	/// <summary>
	/// A customized ToolTip based on the Win32 ToolTip windows control, with support for UltraToolTip elements.
	/// </summary>
	public partial class ToolTip:Infragistics.Shared.DisposableObject
	{
		#region constants

		internal static int DEFAULT_AUTO_POP_DELAY = 5000;
		private static readonly object EVENT_TOOLTIPDISPLAYED = new object();
		internal static int roundedCorderRadius = 7;
		
		internal static int defaultToolTipMargin			= 1;
		internal static int defaultToolTipMarginVertical	= 9;
		internal static int defaultToolTipMarginHorizontal	= 10;

		internal static int paddingUnderTitle				= 2;
		internal static int paddingAfterTitleImage			= 2;
		#endregion //constants


		#region Data Members

		internal LocationAdjustInfo adjustInfo;

		private ToolTipForm form = null;
        private System.Windows.Forms.ToolTip ttp = null; //Used only in Netscape scenario.
		private System.Windows.Forms.Control owningControl = null;
		private string toolTipText = null;
		private StringFormat stringFormat = null;
		private DefaultableInteger leftMargin = new DefaultableInteger ();
		private DefaultableInteger rightMargin= new DefaultableInteger ();
		private DefaultableInteger topMargin= new DefaultableInteger ();
		private DefaultableInteger bottomMargin = new DefaultableInteger ();
		private int autoPopDelay = DEFAULT_AUTO_POP_DELAY;
		private System.Windows.Forms.Timer timer = null;
		private System.Windows.Forms.Timer initialDelayTimer = null;
		private int initialDelay = 0;
		private ToolTipBorderStyle borderStyle = ToolTipBorderStyle.Solid;
		private Font toolTipFont = null;

		private Color backColor = SystemColors.Info;
		private Color foreColor = SystemColors.InfoText;
		
		private EmbeddableEditorRendererControl embeddableEditorRendererControl = null;

		private bool requiredSizeDirty = true;
		private Size lastCalculatedRequiredSize = Size.Empty;
		private int tmp = 0;

		private ToolTipDisplayStyle displayStyle = ToolTipDisplayStyle.Standard;
		private ToolTipImage toolTipImage = Infragistics.Win.ToolTipImage.Custom;
		private Image customToolTipImage = null;
		private string toolTipTitle = string.Empty;
		private Font titleFont = null;
		private ToolTipMetrics toolTipMetrics = null;
		private StringFormat titleStringFormat = null;

		private ResolveToolTipAppearanceCallback appearanceResolutionCallback = null;
		private ResolveToolTipAppearanceCallback toolTipTitleAppearanceResolutionCallback = null;
		private System.Collections.Hashtable standardToolTipImagesTable = null;		
		#endregion //Private Data Members



		/// <summary>
		/// Initializes a new instance of the <see cref="ToolTip"/> class.
		/// </summary>
		/// <param name="owningControl">Control to associate the ToolTip with.</param>
		public ToolTip(System.Windows.Forms.Control owningControl)
		{
			// A null form means neither custom form could be created. The control then falls back
			// to the Windows Forms ToolTip for the rest of its life. Every member that touches the
			// form checks for null for this reason.
			form = GetNewToolTipForm(owningControl);
			if (form == null)
			{
				ttp = new System.Windows.Forms.ToolTip();
				// An AutomaticDelay of zero makes the fallback tooltip show without its own
				// delays. This instance's timers do not drive the fallback.
				ttp.AutomaticDelay = 0;
			}
			else
			{
				// Set toolTip's accessible name to its text.
				//
				form.AccessibleName = this.ToolTipText;
			}
			this.owningControl = owningControl;
			// Reset needs IsBalloon, and with it displayStyle, so it runs after the fields above
			// are set.
			this.Reset ();
		}

		/// <summary>
		/// Tries the native form under an unmanaged-code assertion first. If that throws, the
		/// assertion is reverted and the managed form is tried under a UI window permission. Null
		/// is returned when both attempts fail.
		/// </summary>
		private ToolTipForm GetNewToolTipForm(Control owningControl)
		{
			bool revertAssert = false;
			try
			{				
				SecurityPermission reflectionPermission = new SecurityPermission(SecurityPermissionFlag.UnmanagedCode);
				reflectionPermission.Assert();
				revertAssert = true;

				return CreateToolTipFormEx(owningControl);
			}
			catch
			{
				try
				{
					// The assertion must be reverted before a different permission is asserted in
					// the same frame.
					if (revertAssert)
						System.Security.CodeAccessPermission.RevertAssert();

					UIPermission uiPermission = new UIPermission(UIPermissionWindow.AllWindows);
					uiPermission.Assert();
				
					return CreateToolTipForm(owningControl);	
				}
				catch
				{
				}
			}

			return null;
		}
		/// <summary>
		/// Creates a tooltip form that uses native API to show itself and thus doesn't grab focus.
		/// </summary>
		private ToolTipForm CreateToolTipFormEx(Control owningControl)
		{
			return new ToolTipFormEx(this, owningControl);
		}
		/// <summary>
		/// Creates a regular tooltip form
		/// </summary>
		private ToolTipForm CreateToolTipForm(Control owningControl)
		{
			return new ToolTipForm(this, owningControl);
		}
		
		private void DirtyRequiredSize()
		{
			this.requiredSizeDirty = true;
		}
		private bool IsRequiredSizeDirty
		{
			get
			{
				return this.requiredSizeDirty;
			}		
		}	

		internal void Reset()
		{
			this.ResetAdjustInfo ();
		}

		internal void ResetAdjustInfo()
		{			
			this.adjustInfo = this.CreateDefaultAdjustInfo();
		}

		private ToolTip.LocationAdjustInfo CreateDefaultAdjustInfo()
		{
			// Default placement has no target, no exclusion and no width limit, and may move and
			// clip on both axes.
			return ToolTip.CreateAdjustInfo(0, true, true, true, Rectangle.Empty, false, false, Point.Empty, SystemInformation.RightAlignedMenus, this.IsBalloon);
		}
		#region public properties

		/// <summary>
		/// Gets/Sets whether the ToolTip displays a shadow.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public bool DisplayShadow
		{
			get
			{
				if (this.form == null)
					return false;
				return this.form.DisplayShadow;
			}
			set
			{
				if (this.form != null)
					this.form.DisplayShadow = value;
			}
		}

		/// <summary>
		/// Returns the control with which this <see cref="ToolTip"/> is associated
		/// </summary>
		public Control Control
		{
			get
			{
				return this.form;
			}
		}
		/// <summary>
		/// Gets/Sets the text that identifies the purpose of the tool displayed by the <see cref="ToolTip"/>
		/// </summary>
		public string ToolTipText
		{
			get
			{
				return this.toolTipText;
			}
			set
			{
				// Equal text is ignored so that repeated sets do not force a re-measure and
				// repaint. A null value is stored as an empty string.
				if (null != value && value.Equals(this.toolTipText))
					return;
				this.toolTipText = value == null ? string.Empty : value;

				// Set toolTip's accessible name to its text.
				//
				if (null != this.form)
					form.AccessibleName = value;
                
				this.OnPropertyChanged();
			}
		}
		/// <summary>
		/// Specifies the owner of the ToolTip control
		/// </summary>
		public Form Owner
		{
			get
			{
				if (this.form != null)
					return this.form.Owner;
				return null;
			}
			set
			{
				if (this.form != null)
					this.form.Owner = value;
			}
		}
		/// <summary>
		/// Returns the owning control of ThisToolTip
		/// </summary>
		public System.Windows.Forms.Control OwningControl
		{
			get
			{
				return this.owningControl;
			}
		}

		/// <summary>
		/// Returns/Sets the Color for the background of the ToolTip
		/// </summary>
		public Color BackColor
		{
			get { return backColor; }
			set { backColor = value; }
		}

		/// <summary>
		/// Gets or sets the forecolor for the ToolTip
		/// </summary>
		public Color ForeColor
		{
			get { return this.foreColor; }
			set {this.foreColor = value;}
		}

		/// <summary>
		/// Gets or sets whether the ToolTip window is displayed above all non-topmost windows.
		/// </summary>
		public bool TopMost
		{
			get
			{
				return this.form != null && this.form.TopMost;
			}
			set
			{
				if (this.form != null)
					this.form.TopMost = value;
			}
		}

		/// <summary>
		/// Any change to content or margins drops the cached size and metrics. A tip already on
		/// screen is then re-measured and redrawn right away at its current bounds.
		/// </summary>
		private void OnPropertyChanged()
		{
			this.DirtyRequiredSize ();

			// Reset the tooltip metrics so they get recalculated.
			//
			this.toolTipMetrics = null;

			if (this.form != null && this.form.Visible)
			{
				this.ReAdjustForm (this.InternalAbsoluteBounds, this.adjustInfo);
				this.form.Invalidate();
				this.form.Update();
			}
		}

		/// <summary>
		/// Returns the StringFormat object that to be used for drawing the text
		/// </summary>
		internal StringFormat StringFormat
		{
			get
			{
				if (this.stringFormat == null)
				{
					// Trailing spaces are measured, so text ending in spaces widens the tip.
					this.stringFormat = new StringFormat ( StringFormatFlags.MeasureTrailingSpaces | StringFormatFlags.FitBlackBox);
					this.stringFormat.Alignment = StringAlignment.Near;
					this.stringFormat.LineAlignment = StringAlignment.Near;
					this.stringFormat.Trimming = StringTrimming.Word ;
				}
				return this.stringFormat;
			}
		}

		/// <summary>
		/// Sets the margin for ToolTip for text in the control rectangle.
		/// </summary>
		/// <param name="leftMargin">The margin to be used on the left side of the tooltip.</param>
		/// <param name="rightMargin">The margin to be used on the right side of the tooltip.</param>
		/// <param name="topMargin">The margin to be used on the top side of the tooltip.</param>
		/// <param name="bottomMargin">The margin to be used on the bottom side of the tooltip.</param>
		public void SetMargin (int leftMargin, int rightMargin, int topMargin, int bottomMargin)
		{
			// This is compared and assigned through DefaultableInteger conversions. Setting all
			// four values here marks them as no longer default, even when a value equals the
			// resolved default. Unlike the single-margin setters, this method does not reject
			// negatives.
			if (this.leftMargin != leftMargin ||
				this.rightMargin != rightMargin ||
				this.topMargin != topMargin ||
				this.bottomMargin != bottomMargin)
			{
				this.leftMargin = leftMargin;
				this.rightMargin = rightMargin;
				this.topMargin = topMargin;
				this.bottomMargin = bottomMargin;

				this.OnPropertyChanged();
			}
		}
		/// <summary>
		/// Gets/Sets the margin for ToolTip for text from left side of the control rectangle. 
		/// </summary>
		public int LeftMargin
		{
			get
			{
				return this.leftMargin;
			}
			set
			{
				// Negative margins are rejected. Zero is allowed and overrides the style default.
				if (value < 0)
					throw new System.ArgumentOutOfRangeException( SR.GetString("LE_ArgumentOutOfRangeException_93"), value, SR.GetString("LE_ArgumentOutOfRangeException_94") );

				if (this.leftMargin != value)
				{
					this.leftMargin = value;
					this.OnPropertyChanged();
				}
			}
		}
		/// <summary>
		/// Gets/Sets the margin for ToolTip for text from the right side of the control rectangle.
		/// </summary>
		public int RightMargin
		{
			get
			{
				return this.rightMargin;
			}
			set
			{
				if (value < 0)
					throw new System.ArgumentOutOfRangeException( SR.GetString("LE_ArgumentOutOfRangeException_95"), value, SR.GetString("LE_ArgumentOutOfRangeException_96") );

				if (this.rightMargin != value)
				{
					this.rightMargin = value;
					this.OnPropertyChanged();
				}
			}
		}
		/// <summary>
		/// Gets/Sets the margin for ToolTip for text from the top of the control rectangle.
		/// </summary>
		public int TopMargin
		{
			get
			{
				return this.topMargin;
			}
			set
			{
				if (value < 0)
					throw new System.ArgumentOutOfRangeException( SR.GetString("LE_ArgumentOutOfRangeException_97"), value, SR.GetString("LE_ArgumentOutOfRangeException_98") );

				if (this.topMargin != value)
				{
					this.topMargin = value;
					this.OnPropertyChanged();
				}
			}
		}
		/// <summary>
		/// Gets/Sets the margin for ToolTip for text from the bottom of the control rectangle.
		/// </summary>
		public int BottomMargin
		{
			get
			{
				return this.bottomMargin;
			}
			set
			{
				if (value < 0)
					throw new System.ArgumentOutOfRangeException( SR.GetString("LE_ArgumentOutOfRangeException_99"), value, SR.GetString("LE_ArgumentOutOfRangeException_100") );

				if (this.bottomMargin != value)
				{
					this.bottomMargin = value;
					this.OnPropertyChanged();
				}
			}
		}
		/// <summary>
		/// Gets/Sets the initial time/delay (in milliseconds) after which the tooltip will be shown.
		/// When set to 0. the tooltip will be shown immediately.
		/// </summary>
		public int InitialDelay
		{
			get
			{
				return this.initialDelay;
			}
			set
			{
				this.initialDelay = value;
			}
		}

		/// <summary>
		/// Gets or sets the border style of the ToolTip window.
		/// </summary>
		public ToolTipBorderStyle BorderStyle
		{
			get
			{
				return this.borderStyle;
			}
			set
			{
				this.borderStyle = value;
			}
		}

		/// <summary>
		/// Gets or sets the font of the ToolTip
		/// </summary>
		public Font Font
		{
			get
			{
				if (this.form != null)
					return this.form.Font;
				
				return System.Windows.Forms.Control.DefaultFont;
			}
			set
			{
				// Without a form the font cannot be stored, and the getter returns the default
				// control font.
				if (this.form == null)
					return;
				
				if (value != this.form.Font)
				{
					// The form gets its own copy of the font, so the caller keeps ownership of the
					// font it passed in. The copy this class made before is disposed once it is
					// replaced.
					this.form.Font = new Font (value, value.Style);

					if (!ReferenceEquals (this.toolTipFont, this.form.Font))
					{
						if (this.toolTipFont != null)
							this.toolTipFont.Dispose ();
						this.toolTipFont = this.form.Font;
					}
				}
			}
		}


		internal static void FitRectOnDesktop( ref Rectangle rect
											 , bool adjustX, bool adjustY, bool adjustWidth
											 , Rectangle exclusionRect, bool excludeX, bool excludeY, bool isBalloon
											 , ToolTipMetrics toolTipMetrics
											 )
		{
			ToolTip.LocationAdjustInfo adjustInfo = ToolTip.CreateAdjustInfo( 0, adjustX, adjustY, adjustWidth, exclusionRect, excludeX, excludeY, Point.Empty, SystemInformation.RightAlignedMenus, isBalloon );
			ToolTip.FitRectOnDesktop( ref rect, adjustInfo, toolTipMetrics );
		}

		/// <summary>
		/// Places the tooltip rectangle on one screen. The horizontal pass comes first, then the
		/// vertical pass, then width clipping, and last the balloon callout placement. Each pass
		/// reads the rectangle left by the one before it, so reordering them changes where the tip
		/// lands. TargetPoint and Location on toolTipMetrics are written here as side effects.
		/// </summary>
		private static void FitRectOnDesktop(ref Rectangle rect, ToolTip.LocationAdjustInfo adjustInfo, ToolTipMetrics toolTipMetrics)
		{			
			// The margin values indicate distance from the edge of the element.

			Rectangle exclusionRect = adjustInfo.exclusionRect;

			toolTipMetrics.TargetPoint = adjustInfo.originalTargetLocation;
			Rectangle targetRect = new Rectangle(toolTipMetrics.TargetPoint, Size.Empty);

			// A balloon with no exclusion rectangle still avoids its own target point. The point,
			// treated as an empty rectangle at the target, becomes the area to keep clear.
			if ( adjustInfo.isBalloon )
				exclusionRect = ( adjustInfo.exclusionRect.IsEmpty ? targetRect : adjustInfo.exclusionRect );
			
			Screen s;
			Rectangle workingArea;

			// A plain tip uses the screen under the rectangle. It gets that screen's working area
			// only when the rectangle already fits inside it, and the full screen bounds
			// otherwise. A balloon always uses the full bounds of the screen holding its target
			// point.
			if ( ! adjustInfo.isBalloon )
			{
				s = Utilities.ScreenFromRectangle(rect);
				if (s.WorkingArea.Contains(rect))
					workingArea = s.WorkingArea;
				else
					workingArea = s.Bounds;

			}
			else
			{
				s = Utilities.ScreenFromPoint( toolTipMetrics.TargetPoint );
				workingArea = s.Bounds;
			}

			if (adjustInfo.adjustX)
			{
				// Balloons skip horizontal exclusion. Only their vertical position is flipped
				// around the exclusion rectangle further down.
				if ( ! adjustInfo.isBalloon && adjustInfo.excludeX)
				{
					Rectangle intersection = Rectangle.Intersect(rect, exclusionRect);
					if (!intersection.IsEmpty)
					{
						// The tip is pushed to whichever side of the exclusion rectangle its left
						// edge already lies on. For example, with rect 50..150 and exclusion
						// 100..200, the offset is -(150-100) = -50, giving 0..100.
						if (rect.Left < exclusionRect.Left)
							rect.Offset(-(rect.Right - exclusionRect.Left), 0);
						else
							rect.Offset(exclusionRect.Right - rect.Left, 0);
					}
				}
			
				if (workingArea.Right < rect.Right)
				{
					rect.Offset(workingArea.Right - rect.Right, 0);

					if ( ! adjustInfo.isBalloon && adjustInfo.excludeX)
					{
						Rectangle intersection = Rectangle.Intersect(rect, exclusionRect);
						if (!intersection.IsEmpty)
						{
							if (rect.Left < exclusionRect.Left)
								rect.Offset(-(rect.Right - exclusionRect.Left), 0);
							else 
								rect.Offset(exclusionRect.Right - rect.Left, 0);
						
							// After the exclusion push, a tip that again passes the right edge is
							// placed fully left of the exclusion rectangle. That placement may
							// still run off the left edge.
							if (workingArea.Right < rect.Right)
								rect.Offset(-(rect.Right - exclusionRect.Left), 0);					
						}
					}
				}
				
				if (workingArea.Left > rect.Left)
				{
					rect.Offset(workingArea.Left - rect.Left, 0);

					if ( ! adjustInfo.isBalloon && adjustInfo.excludeX)
					{
						Rectangle intersection = Rectangle.Intersect(rect, exclusionRect);
						if (!intersection.IsEmpty)
						{
							if (rect.Left < exclusionRect.Left)
								rect.Offset(-(rect.Right - exclusionRect.Left), 0);
							else 
								rect.Offset(exclusionRect.Right - rect.Left, 0);
						
							// This is the mirror case: if pushing right of the exclusion rectangle
							// still leaves the tip past the left edge, the tip is placed on the
							// exclusion's right side.
							if (workingArea.Left > rect.Left)
								rect.Offset(exclusionRect.Right - rect.Left, 0);
						}
					}
				}
			}

			if (adjustInfo.adjustY)
			{
				if ( adjustInfo.isBalloon )
				{
					// Adjust the position of the balloon, making sure that the balloon's callout point does not underlap the exclusion rect.
					// 
					if ( ! Rectangle.Intersect(rect, exclusionRect).IsEmpty )
					{
						// An empty exclusion size means the target point itself is the exclusion.
						// A target above the exclusion bottom prefers placing the balloon above.
						// Example: exclusion 100..120, rect top 110 and height 50, target Y 105.
						// The offset is -(160-100) = -60, so the rect becomes 50..100.
						if ( exclusionRect.Size.IsEmpty || toolTipMetrics.TargetPoint.Y < exclusionRect.Bottom )
						{
							// flip the balloon above the exclusion rect.
							rect.Offset(0, -(rect.Bottom - exclusionRect.Top));

							// make sure the balloon is still on the screen.
							int topDisplacement = workingArea.Top - rect.Top;
							// Continuing the example, with the working area top at 60 the
							// displacement is 10. The balloon moves below to 120..170 and only
							// goes back above if it would overflow the bottom by more than 10.
							if ( 0 < topDisplacement )
							{
								rect.Offset(0, (exclusionRect.Bottom - rect.Top));

								// If the balloon would fall off the bottom of the screen
								// by more than it fell off the top, move it back above
								// the exclusion rect.
								int bottomDisplacement = rect.Bottom - workingArea.Bottom;
								if ( topDisplacement < bottomDisplacement )
									rect.Offset(0, -(rect.Bottom - exclusionRect.Top));
							}
						}
						else
						{
							// flip the balloon to the bottom of the exclusion rect.
							rect.Offset(0, (exclusionRect.Bottom - rect.Top));

							// make sure the balloon is still on the screen.
							int bottomDisplacement = rect.Bottom - workingArea.Bottom;
							// This is the mirror of the flip above. A balloon placed below that
							// overflows the bottom is tried above, and it stays above unless it
							// overflows the top by more.
							if ( 0 < bottomDisplacement )
							{
								rect.Offset(0, -(rect.Bottom - exclusionRect.Top));

								// If the balloon would fall off the top of the screen
								// by more than it fell off the bottom, move it back
								// below the exclusion rect.
								int topDisplacement = workingArea.Top - rect.Top;
								if ( bottomDisplacement < topDisplacement )
									rect.Offset(0, (exclusionRect.Bottom - rect.Top));
							}
						}

					}
					else
					{
						// make sure the balloon is on the screen
						int topDisplacement = workingArea.Top - rect.Top;
						// With no exclusion overlap, the balloon is first pushed down onto the
						// screen. It is pulled back up only when the bottom overflow exceeds the
						// top correction. When both edges overflow, the smaller overflow is the
						// one left.
						if ( 0 < topDisplacement )
							rect.Offset(0, topDisplacement );

						int bottomDisplacement = rect.Bottom - workingArea.Bottom;
						if ( 0 < bottomDisplacement && topDisplacement < bottomDisplacement )
							rect.Offset(0, -bottomDisplacement);
					}

				}
				else
				{
					// Plain tips use the same exclusion pattern as the horizontal pass: push to
					// the side of the exclusion the top edge lies on, then re-clamp to the screen.
					if (adjustInfo.excludeY)
					{
						Rectangle intersection = Rectangle.Intersect(rect, exclusionRect);
						if (!intersection.IsEmpty)
						{
							if (rect.Top < exclusionRect.Top)
								rect.Offset(0, -(rect.Bottom - exclusionRect.Top));
							else 
								rect.Offset(0, exclusionRect.Bottom - rect.Top);
						}
					}
				
					if (workingArea.Bottom < rect.Bottom)
					{
						rect.Offset(0, workingArea.Bottom - rect.Bottom);

						if (adjustInfo.excludeY)
						{
							Rectangle intersection = Rectangle.Intersect(rect, exclusionRect);
							if (!intersection.IsEmpty)
							{
								if (rect.Top < exclusionRect.Top)
									rect.Offset(0, -(rect.Bottom - exclusionRect.Top));
								else 
									rect.Offset(0, exclusionRect.Bottom - rect.Top);
						
								if (workingArea.Bottom < rect.Bottom)
									rect.Offset(0, -(rect.Bottom - exclusionRect.Top));					
							}
						}
					}
				
					if (workingArea.Top > rect.Top)
					{
						rect.Offset(0, workingArea.Top - rect.Top);

						if (adjustInfo.excludeY)
						{
							Rectangle intersection = Rectangle.Intersect(rect, exclusionRect);
							if (!intersection.IsEmpty)
							{
								if (rect.Top < exclusionRect.Top)
									rect.Offset(0, -(rect.Bottom - exclusionRect.Top));
								else 
									rect.Offset(0, exclusionRect.Bottom - rect.Top);
						
								if (workingArea.Top > rect.Top)
									rect.Offset(0, exclusionRect.Bottom - rect.Top);
							}
						}
					}
				}
			}
			
			// Width and height are clipped only on axes that were not allowed to move. A movable
			// axis has already been shifted onto the screen.
			if (adjustInfo.adjustWidth)
			{
				if (workingArea.Width < rect.Width)
					rect.Width = workingArea.Width;
				
				if (rect.Right > workingArea.Right && !adjustInfo.adjustX)
					rect.Width = workingArea.Right - rect.Left;

				if (rect.Bottom > workingArea.Bottom && !adjustInfo.adjustY)
					rect.Height = workingArea.Bottom - rect.Top;
			}

			if ( adjustInfo.isBalloon )
			{
				// The callout points up when the target lies on or above the balloon top and down
				// otherwise. The assertion expects the target never to fall inside the balloon's
				// vertical span after the passes above.
				toolTipMetrics.CalloutVAlignment = adjustInfo.originalTargetLocation.Y <= rect.Top ? ToolTipMetrics.CalloutVAlign.Top : ToolTipMetrics.CalloutVAlign.Bottom;

				Debug.Assert( toolTipMetrics.CalloutVAlignment == ToolTipMetrics.CalloutVAlign.Top || adjustInfo.originalTargetLocation.Y >= rect.Bottom );
				
				int minOffsetFromEdge = toolTipMetrics.MinimumCalloutDistanceFromEdge;

				int targetX = toolTipMetrics.TargetPoint.X;

				int displacement;
				// The balloon slides horizontally so its callout, kept minOffsetFromEdge inside
				// the near edge, lands on the target. Example: target X 300, rect X 250, minimum
				// 20. The displacement is 300-(250+20) = 30, so the rect moves to X 280.
				if ( ! adjustInfo.rightAligned )
					displacement = targetX - ( rect.X + minOffsetFromEdge );
				else
					displacement = targetX - ( rect.Right - minOffsetFromEdge );

				rect.Offset(displacement, 0);
				
				// check whether the balloon has been moved off the screen, and
				// adjust accordingly.
				if ( 0 < displacement )
				{
					int rightOverflow = workingArea.Right - rect.Right;
					
					if ( 0 > rightOverflow )
						rect.Offset(rightOverflow, 0);
				}
				else if ( 0 > displacement )
				{
					int leftOverflow = workingArea.Left - rect.Left;
					
					if ( 0 < leftOverflow )
						rect.Offset(leftOverflow, 0);
				}

				// The stored target is snapped onto the balloon edge the callout attaches to. The
				// callout is then drawn from that edge toward the original X.
				if ( ToolTipMetrics.CalloutVAlign.Top == toolTipMetrics.CalloutVAlignment )
					toolTipMetrics.TargetPoint = new Point(toolTipMetrics.TargetPoint.X, rect.Y );
				else
					toolTipMetrics.TargetPoint = new Point(toolTipMetrics.TargetPoint.X, rect.Bottom );

				toolTipMetrics.Location = rect.Location;
				
			}
		}

		internal void OnPaint(Graphics g, Rectangle rect)
		{
		}

		private string[] GetToolTipTextLines()
		{
			return GetTextLines(this.toolTipText);
		}

		internal int Border 
		{ 
			get 
			{ 
				// With the ToolTip, the border is the entire non-client area (not just the size of the border).
				//
				return 1;
			} 
		}

		internal void AdjustWidthForBorderAndMargin(ref Rectangle rect, int factor)
		{
			// The factor is +1 to add border and margins and -1 to remove them. Example, plain tip
			// with default margins: 100 + 2*1 + (1+1) = 104. A balloon with default margins gives
			// 100 + 2 + (10+10) = 122.
			rect.Width += factor * ( this.Border * 2 );
			
			// The margin values indicate distance from the edge of the element.
			//
			rect.Width += factor * ( RightMarginResolved + LeftMarginResolved );
		}

		internal void AdjustHeightForBorderAndMargin(ref Rectangle rect, int factor)
		{
			rect.Height += factor * ( this.Border * 2 );

			rect.Height += factor * ( BottomMarginResolved + TopMarginResolved );
		
		}

		internal void InflateForBorderAndMargin(ref Rectangle rect, int factor)
		{
			// Inflating grows each side by the border. The margins are then added unevenly per
			// side, so the content keeps its position relative to each margin.
			rect.Inflate(factor * this.Border, factor * this.Border);
			
			rect.Y -= factor * TopMarginResolved;
			rect.Height += factor * ( BottomMarginResolved + TopMarginResolved );

			rect.X -= factor * LeftMarginResolved;
			rect.Width += factor * ( RightMarginResolved + LeftMarginResolved );
		}

		/// <summary>
		/// Computes the tip's size from its text and title, then fits it on the desktop. The result
		/// is written back into rect.
		/// </summary>
		private void AdjustDimensions(ref Rectangle rect, System.Drawing.Graphics g, LocationAdjustInfo adjustInfo)
		{
			// A cached size is reused only when it is clean and at least as large as the request.
			// The early return happens only if fitting without width clipping left that cached
			// size unchanged; otherwise the full measure below runs.
			if (this.requiredSizeDirty == false && 
				rect.Size.Width <= this.lastCalculatedRequiredSize.Width &&
				rect.Size.Height <= this.lastCalculatedRequiredSize.Height)
			{
				rect.Size = this.lastCalculatedRequiredSize;
				
				LocationAdjustInfo testAdjust = adjustInfo;
				testAdjust.adjustWidth = false;
				FitRectOnDesktop (ref rect, testAdjust, this.ToolTipMetrics);

				if (this.lastCalculatedRequiredSize == rect.Size)				
					return;
			}			

			Rectangle origRect = rect;
	
			string [] textarr = this.GetToolTipTextLines();

			Rectangle textRect = rect;
			// An empty incoming rect is measured from zero. A non-empty one has its border and
			// margins removed first, so its height acts as a minimum for the content.
			if (!textRect.Size.IsEmpty)
				this.AdjustHeightForBorderAndMargin( ref textRect, -1);

			Size layoutSize = Size.Empty;
			if (textarr != null)
			{
				bool fontWasCreated = false;
				Font toolTipFont = null;

				try
				{
					toolTipFont = this.GetToolTipFont(false, out fontWasCreated);

					layoutSize = this.CalcStringSize( textarr, g, adjustInfo, toolTipFont);
				}
				finally
				{
					if (fontWasCreated)
						toolTipFont.Dispose();
				}
			}

			if (textRect.Width < layoutSize.Width)
				textRect.Width = layoutSize.Width;

			// A zero text height, as with empty text, keeps the incoming height rather than
			// shrinking to nothing.
			if ( layoutSize.Height > 0 && 
				layoutSize.Height > textRect.Height)
				textRect.Height = layoutSize.Height;

			// now calculate the required space for the title
			//
			Size titleSize = this.CalcTitleSize(g, adjustInfo);

			if ( textRect.Width < titleSize.Width )
				textRect.Width = titleSize.Width;

			if (titleSize.Height > 0)
				textRect.Height += titleSize.Height;

			// The gap under the title is added only when both a title and text take height.
			if (titleSize.Height > 0 && layoutSize.Height > 0)
				textRect.Height += ToolTip.paddingUnderTitle;

			// Add border and spacing value to get required space 
			// 
			this.AdjustHeightForBorderAndMargin( ref textRect, +1);			

			// The tip never ends shorter than the rectangle the caller asked for.
			if (textRect.Height < origRect.Height)
				textRect.Height = origRect.Height;

			rect = textRect;

			// Give the tooltip the chance to move up, down, left or right,
			// using its own dimensions as the anchor.
			//
			LocationAdjustInfo fitAdjust = adjustInfo;
			fitAdjust.adjustWidth = false;
			// For right alignment the tip grows leftward from the target. This happens only when a
			// target was given, because an empty target means no anchor.
			if ( adjustInfo.rightAligned && ! adjustInfo.originalTargetLocation.IsEmpty )
				rect.X -= rect.Width;

			FitRectOnDesktop (ref rect, fitAdjust, this.ToolTipMetrics);

			// The second fit works on the balloon plus callout size. X stays fixed there so the
			// callout placed by the first fit remains over its target.
			fitAdjust.adjustX = false;

			// Size the form to be as big as the balloon rect as well as the callout.
			//
			this.ToolTipMetrics.BalloonSize = rect.Size;
			rect.Size = this.ToolTipMetrics.TotalSize;
			FitRectOnDesktop (ref rect, fitAdjust, this.ToolTipMetrics);
		}

		private static LocationAdjustInfo CreateAdjustInfo(int maxWidth, bool adjustX, bool adjustY, bool adjustWidth, Rectangle exclusionRect, bool excludeX, bool excludeY, Point originalTargetLocation, bool rightAligned, bool isBalloon)
		{
			LocationAdjustInfo adjustInfo;

			adjustInfo.maxWidth = maxWidth;
			adjustInfo.adjustX = adjustX;
			adjustInfo.adjustY = adjustY;
			adjustInfo.adjustWidth = adjustWidth;
			adjustInfo.exclusionRect = exclusionRect;
			adjustInfo.excludeX = excludeX;
			adjustInfo.excludeY = excludeY;
			adjustInfo.originalTargetLocation = originalTargetLocation;
			adjustInfo.rightAligned = rightAligned;

			adjustInfo.isBalloon = isBalloon;

			return adjustInfo;
		}

		/// <summary>
		/// Calculates the required size for the ToolTip as per the text 
		/// </summary>
		/// <returns>The required size for the ToolTip</returns>
		public Size  CalcRequiredSize()
		{
			// The size is cached until a property change marks it dirty. It is measured with the
			// default placement and no target, so it does not reflect any exclusion or the last
			// shown position.
			if (this.requiredSizeDirty == false)
				return this.lastCalculatedRequiredSize;

			LocationAdjustInfo adjustInfo = this.CreateDefaultAdjustInfo();
			
			Rectangle rect = Rectangle.Empty;
			Graphics g = DrawUtility.GetCachedGraphics(this.form);

			AdjustDimensions(ref rect, g, adjustInfo);

			DrawUtility.ReleaseCachedGraphics(g);

			this.requiredSizeDirty = false;
			this.lastCalculatedRequiredSize = rect.Size;
			
			return rect.Size;
		}

		/// <summary>
		/// Measures with the given placement, then applies the result as the form bounds.
		/// </summary>
		private void ReAdjustForm(Rectangle rect, ToolTip.LocationAdjustInfo adjustInfo)
		{
			if (this.form == null)
				return;
			
			Graphics g = DrawUtility.GetCachedGraphics(this.form);

			// use the graphics to calculate the height required to display the string in the width specified
			this.AdjustDimensions(ref rect, g , adjustInfo );		

			DrawUtility.ReleaseCachedGraphics(g);		

			this.InternalAbsoluteBounds = rect;
		}
		#region Overloads of Show
		
		/// <summary>
		/// Shows the ToolTip at the current mouse cursor position
		/// </summary>
		public void Show()
		{
			// Aligns with the system's right-aligned menu setting.
			this.Show( SystemInformation.RightAlignedMenus );
		}

		/// <summary>
		/// Shows the ToolTip at the current mouse cursor position
		/// </summary>
		/// <param name="rightAlign">A boolean value determining whether the menu should be right aligned.</param>
		public void Show( bool rightAlign )
		{
			Point pt = Cursor.Position;

			// If it's a balloon then don't use the offset used for the regular tooltips.
			//
			if ( ! this.IsBalloon )
			{
				Point offset = NativeWindowMethods.ToolTipOffset;
				pt.Offset( offset.X, offset.Y );
			}
			else
				this.adjustInfo.isBalloon = true;

			this.Show( pt, rightAlign );
		}

		/// <summary>
		/// Shows a ToolTip for the control on the specified rectangle
		/// </summary>
		/// <param name="displayRect">Rectangle representing the size of the ToolTip to be displayed</param>
		/// <param name="calculateEmbeddableEditorSize">Whether to calculate the embeddable editor size</param>
		/// <param name="adjustX">Whether the Tooltip should automatically adjust its position, if any, when part of it gets cut off along the horizontal axis.</param>
		/// <param name="adjustY">Whether the Tooltip should automatically adjust its position, if any, when part of it gets cut off along the vertical axis.</param>
		/// <param name="exclusionRect">The bounding rectangle which should be avoided whe adjusting the position of the Tooltip horizontally.</param>
		/// <param name="excludeX">A flag deciding whether the adjustment made to the Tooltip horizontally should take care to not overlap with the exlusion rectangle.</param> 
		/// <param name="excludeY">A flag deciding whether the adjustment made to the Tooltip vertically should take care to not overlap with the exlusion rectangle.</param> 
		/// <param name="editor">The EmbeddableEditorBase instance to associate with the tooltip.</param>
		/// <param name="owner">The owner of the specified editor.</param>
		/// <param name="ownerContext">The context of the specified owner.</param>
		public void Show(Rectangle displayRect, bool calculateEmbeddableEditorSize, bool adjustX, bool adjustY, Rectangle exclusionRect, bool excludeX, bool excludeY, EmbeddableEditorBase editor, EmbeddableEditorOwnerBase owner, object ownerContext)
		{
			this.Show( displayRect
						, calculateEmbeddableEditorSize
						, adjustX, adjustY
						, exclusionRect
						, excludeX, excludeY
						, editor
						, owner, ownerContext
						, SystemInformation.RightAlignedMenus );
		}

		/// <summary>
		/// Shows a ToolTip for the control on the specified rectangle
		/// </summary>
		/// <param name="displayRect">Rectangle representing the size of the ToolTip to be displayed</param>
		/// <param name="calculateEmbeddableEditorSize">Whether to calculate the embeddable editor size</param>
		/// <param name="adjustX">Whether the Tooltip should automatically adjust its position, if any, when part of it gets cut off along the horizontal axis.</param>
		/// <param name="adjustY">Whether the Tooltip should automatically adjust its position, if any, when part of it gets cut off along the vertical axis.</param>
		/// <param name="exclusionRect">The bounding rectangle which should be avoided whe adjusting the position of the Tooltip horizontally.</param>
		/// <param name="excludeX">A flag deciding whether the adjustment made to the Tooltip horizontally should take care to not overlap with the exlusion rectangle.</param> 
		/// <param name="excludeY">A flag deciding whether the adjustment made to the Tooltip vertically should take care to not overlap with the exlusion rectangle.</param> 
		/// <param name="editor">The EmbeddableEditorBase instance to associate with the tooltip.</param>
		/// <param name="owner">The owner of the specified editor.</param>
		/// <param name="ownerContext">The context of the specified owner.</param>
		/// <param name="rightAlign">Whether to right align the tooltip display.</param>
		public void Show(Rectangle displayRect, bool calculateEmbeddableEditorSize, bool adjustX, bool adjustY, Rectangle exclusionRect, bool excludeX, bool excludeY, EmbeddableEditorBase editor, EmbeddableEditorOwnerBase owner, object ownerContext, bool rightAlign)
		{
			this.Show( displayRect
						, calculateEmbeddableEditorSize
						, adjustX, adjustY
						, exclusionRect
						, excludeX, excludeY
						, editor
						, owner, ownerContext
						, rightAlign
						, 0
                        );
		}

		/// <summary>
		/// Shows a ToolTip for the control on the specified rectangle
		/// </summary>
		/// <param name="displayRect">Rectangle representing the size of the ToolTip to be displayed</param>
		/// <param name="calculateEmbeddableEditorSize">Whether to calculate the embeddable editor size</param>
		/// <param name="adjustX">Whether the Tooltip should automatically adjust its position, if any, when part of it gets cut off along the horizontal axis.</param>
		/// <param name="adjustY">Whether the Tooltip should automatically adjust its position, if any, when part of it gets cut off along the vertical axis.</param>
		/// <param name="exclusionRect">The bounding rectangle which should be avoided whe adjusting the position of the Tooltip horizontally.</param>
		/// <param name="excludeX">A flag deciding whether the adjustment made to the Tooltip horizontally should take care to not overlap with the exlusion rectangle.</param> 
		/// <param name="excludeY">A flag deciding whether the adjustment made to the Tooltip vertically should take care to not overlap with the exlusion rectangle.</param>
		/// <param name="editor">The EmbeddableEditorBase instance to associate with the tooltip.</param>
		/// <param name="owner">The owner of the specified editor.</param>
		/// <param name="ownerContext">The context of the specified owner.</param>
		/// <param name="rightAlign">Whether to right align the tooltip display.</param>
		/// <param name="maxWidth">The maximum width of the ToolTip. When 0, the width of the screen's working area is used.</param>
		public void Show(Rectangle displayRect, bool calculateEmbeddableEditorSize, bool adjustX, bool adjustY, Rectangle exclusionRect, bool excludeX, bool excludeY, EmbeddableEditorBase editor, EmbeddableEditorOwnerBase owner, object ownerContext, bool rightAlign, int maxWidth)
		{
			// Both editor and owner are required even though the fallback path only reads a text
			// value through them.
			if ( null == editor )
				throw new ArgumentNullException( SR.GetString("LE_ArgumentNullException_165"), SR.GetString("LE_ArgumentNullException_166") );

			if ( null == owner )
				throw new ArgumentNullException( SR.GetString("LE_ArgumentNullException_67"), SR.GetString("LE_ArgumentNullException_167") );
            			
			// The fallback tooltip cannot host an editor, so the editor's value is shown as text
			// instead. A null text becomes empty.
			if (this.form == null)
			{
				object value = owner.GetValue(ownerContext);

				string text = editor.DataValueToText(value, owner, ownerContext);

				if (text == null)
					text = "";

				this.ToolTipText = text;

				this.DelayAndShow();
				return;
			}

			// Store the given displayRect.
			//
			Rectangle origDisplayRect = displayRect;
			
			#region Calculate Size Of Title

			Graphics g = DrawUtility.GetCachedGraphics(this.form);
			System.Drawing.Size titleSize = Size.Empty;
			try
			{
				titleSize = this.CalcTitleSize(g, this.adjustInfo);
			}
			finally
			{
				DrawUtility.ReleaseCachedGraphics(g);
			}

			#endregion // Calculate Size Of Title

			// An empty display rect has no size of its own, so the editor is asked for one. The
			// request is capped by maxWidth, or by the width of the working area when maxWidth is
			// 0. The rect only grows to fit and never shrinks.
			if ( calculateEmbeddableEditorSize || origDisplayRect.IsEmpty )
			{
				if ( 0 == maxWidth )
				{
					Screen s = Utilities.ScreenFromRectangle( origDisplayRect );
					maxWidth = s.WorkingArea.Width;
				}

				Size desiredEditorSize = editor.GetSize( owner, ownerContext, true, true, false, maxWidth, true );

				// Add the border on both sides as well as the margins.
				//
				desiredEditorSize.Width += 2 * this.Border;
				desiredEditorSize.Height += 2 * this.Border;

				desiredEditorSize.Width += LeftMarginResolved + RightMarginResolved;
				desiredEditorSize.Height += TopMarginResolved + BottomMarginResolved;

				if ( origDisplayRect.Width < desiredEditorSize.Width )
					origDisplayRect.Width = desiredEditorSize.Width;

				if ( origDisplayRect.Height < desiredEditorSize.Height )
					origDisplayRect.Height = desiredEditorSize.Height;

				// For right alignment, the rect is moved left by its final width so that its right
				// edge stays at the given X.
				if ( rightAlign )
					origDisplayRect.X -= origDisplayRect.Width;
			}

			// The title is stacked above the editor, so its height is added here. It is removed
			// again from the editor bounds below.
			origDisplayRect.Height += titleSize.Height;

			Rectangle rect = origDisplayRect;

			// Take into account the callout size if its a balloon.
			//
			this.ToolTipMetrics.BalloonSize = rect.Size;
			rect.Size = this.ToolTipMetrics.TotalSize;
			
			// The target is the original displayRect location, before any right-align shift. Width
			// clipping is always allowed here.
			LocationAdjustInfo adjustInfo = ToolTip.CreateAdjustInfo( maxWidth, adjustX, adjustY, true, exclusionRect, excludeX, excludeY, displayRect.Location, rightAlign, this.IsBalloon );
			FitRectOnDesktop (ref rect, adjustInfo, this.ToolTipMetrics );

			this.InternalAbsoluteBounds = rect;

			if (this.embeddableEditorRendererControl == null)
			{
				// The native renderer is attempted under an unmanaged-code assertion. If it
				// throws, the managed renderer is used. The renderer is created once and reused
				// for later calls.
				try
				{
					SecurityPermission reflectionPermission = new SecurityPermission(SecurityPermissionFlag.UnmanagedCode);
					reflectionPermission.Assert();
					this.embeddableEditorRendererControl = this.GetRendererControlEx();
				}
				catch
				{
				}

				if (this.embeddableEditorRendererControl == null)
					this.embeddableEditorRendererControl = new EmbeddableEditorRendererControl();
			}

			this.embeddableEditorRendererControl.Initialize( editor, owner, ownerContext );

            // The renderer is added only once. Adding it again would be a no-op, but the check
            // avoids relying on that.
            if (!this.form.Contains(this.embeddableEditorRendererControl))
                this.form.Controls.Add(this.embeddableEditorRendererControl);

			// ContentRect comes from metrics updated by the fit above. Using it before
			// FitRectOnDesktop would place the editor against stale balloon geometry.
			Rectangle editorRect = toolTipMetrics.ContentRect;
			editorRect.Y += titleSize.Height;
			editorRect.Height -= titleSize.Height;

			// set the bounds of the editor
			this.embeddableEditorRendererControl.SetBounds( editorRect.X, editorRect.Y, editorRect.Width, editorRect.Height );
			this.embeddableEditorRendererControl.Visible = true;

			this.InternalAbsoluteBounds = rect;

			this.DelayAndShow();
		}

		private EmbeddableEditorRendererControl GetRendererControlEx()
		{
			return new EmbeddableEditorRendererControlEx();
		}
		/// <summary>
		/// Shows a ToolTip for the control on the specified rectangle
		/// </summary>
		/// <param name="displayRect">Rectangle representing the size of the ToolTip to be displayed</param>
		/// <param name="maxWidth">Max width of the ToolTip.Such as MaxWidthToolTip property.</param>
		/// <param name="adjustX">Whether the Tooltip should automatically adjust its position, if any, when part of it gets cut off along the horizontal axis.</param>
		/// <param name="adjustY">Whether the Tooltip should automatically adjust its position, if any, when part of it gets cut off along the vertical axis.</param>
		/// <param name="exclusionRect">The bounding rectangle which should be avoided whe adjusting the position of the Tooltip horizontally.</param>
		/// <param name="adjustWidth">Whether the width of the displayRect should be automatically adjusted, if any, to make the whole ToolTip to be displayed..</param>
		/// <param name="excludeX">A flag deciding whether the adjustment made to the Tooltip horizontally should take care to not overlap with the exlusion rectangle.</param> 
		/// <param name="excludeY">A flag deciding whether the adjustment made to the Tooltip vertically should take care to not overlap with the exlusion rectangle.</param>
		public void Show(Rectangle displayRect, int maxWidth, bool adjustX, bool adjustY, bool adjustWidth, Rectangle exclusionRect, bool excludeX, bool excludeY )
		{
			// Use default values for originalTargetLocation and rightAligned.
			//
			this.Show( displayRect, maxWidth, adjustX, adjustY, adjustWidth, exclusionRect, excludeX, excludeY, Point.Empty, SystemInformation.RightAlignedMenus );
		}

		/// <summary>
		/// Shows a ToolTip for the control on the specified rectangle
		/// </summary>
		/// <param name="displayRect">Rectangle representing the size of the ToolTip to be displayed</param>
		/// <param name="maxWidth">Max width of the ToolTip.Such as MaxWidthToolTip property.</param>
		/// <param name="adjustX">Whether the Tooltip should automatically adjust its position, if any, when part of it gets cut off along the horizontal axis.</param>
		/// <param name="adjustY">Whether the Tooltip should automatically adjust its position, if any, when part of it gets cut off along the vertical axis.</param>
		/// <param name="exclusionRect">The bounding rectangle which should be avoided whe adjusting the position of the Tooltip horizontally.</param>
		/// <param name="adjustWidth">Whether the width of the displayRect should be automatically adjusted, if any, to make the whole ToolTip to be displayed..</param>
		/// <param name="excludeX">A flag deciding whether the adjustment made to the Tooltip horizontally should take care to not overlap with the exlusion rectangle.</param> 
		/// <param name="excludeY">A flag deciding whether the adjustment made to the Tooltip vertically should take care to not overlap with the exlusion rectangle.</param>
		/// <param name="targetPoint">A Point value used as the target of the tooltip. This is only used for balloon tips.</param>
		/// <param name="rightAlign">Whether to right align the point that it has been targeted on.</param>
		public void Show(Rectangle displayRect, int maxWidth, bool adjustX, bool adjustY, bool adjustWidth, Rectangle exclusionRect, bool excludeX, bool excludeY, Point targetPoint, bool rightAlign )
		{
			// Text display and the hosted editor are exclusive. The editor is taken off the form
			// before the text layout is measured.
			this.RemoveEmbeddableEditorRendererControl();
			
			this.adjustInfo = ToolTip.CreateAdjustInfo( maxWidth, adjustX, adjustY, adjustWidth, exclusionRect, excludeX, excludeY, targetPoint, rightAlign, this.IsBalloon );

			this.ReAdjustForm (displayRect, this.adjustInfo );		
			this.DelayAndShow();
		}

		/// <summary>
		/// Shows a ToolTip for the control on the specified point
		/// </summary>
		/// <param name="displayLocation">Point where the ToolTip should be displayed</param>
		/// <param name="maxWidth">Max width of the ToolTip.Such as MaxWidthToolTip property.</param>
		/// <param name="adjustX">Whether the Tooltip should automatically adjust its position, if any, when part of it gets cut off along the horizontal axis.</param>
		/// <param name="adjustY">Whether the Tooltip should automatically adjust its position, if any, when part of it gets cut off along the vertical axis.</param>
		/// <param name="exclusionRect">The bounding rectangle which should be avoided whe adjusting the position of the Tooltip horizontally.</param>
		/// <param name="adjustWidth">Whether the width of the displayRect should be automatically adjusted, if any, to make the whole ToolTip to be displayed..</param>
		/// <param name="excludeX">A flag deciding whether the adjustment made to the Tooltip horizontally should take care to not overlap with the exlusion rectangle.</param> 
		/// <param name="excludeY">A flag deciding whether the adjustment made to the Tooltip vertically should take care to not overlap with the exlusion rectangle.</param>
		public void Show(Point displayLocation, int maxWidth, bool adjustX, bool adjustY, bool adjustWidth, Rectangle exclusionRect, bool excludeX, bool excludeY )
		{
			// The point is both the zero-size rect to grow from and the balloon target.
			this.Show(new Rectangle(displayLocation, Size.Empty), maxWidth, adjustX, adjustY, adjustWidth, exclusionRect, excludeX, excludeY, displayLocation, SystemInformation.RightAlignedMenus );
		}

		#endregion //Overloads of Show

		#region InternalAbsoluteBounds

		private Rectangle InternalAbsoluteBounds
		{
			get
			{
				if (this.form == null)
					return Rectangle.Empty;
				
				return this.form.Bounds;
			}
			set
			{
				if (this.form != null)
					this.form.Bounds = value;
			}
		}
		#endregion //InternalAbsoluteBounds

		private void DelayAndShow()
		{
			Control owner = (this.form != null ? this.form.OwningControl : null);			

			// Nothing is shown while no form of this application is active, except at design time
			// on a sited owning control.
			if (Form.ActiveForm == null)
			{
				// If we are in design-time, then we do want to allow the tooltips.
				//
				if ( null == this.owningControl || null == this.owningControl.Site || ! this.owningControl.Site.DesignMode )
					return;
			}	
	
			if (this.InitialDelay == 0)
			{
				if (this.form == null)
				{
					this.ShowNoActivate();
				}
				else
				{
					// Showing the window can change its bounds. The measured bounds are put back
					// afterward.
					Rectangle rect = this.InternalAbsoluteBounds;
					this.ShowNoActivate();
					
					if (rect != this.InternalAbsoluteBounds)
						this.InternalAbsoluteBounds = rect;
				}	
				
				return;
			}
			
			// The delay timer is created once and restarted on each show, so a new show replaces a
			// pending one.
			if (this.initialDelayTimer == null)
			{
				this.initialDelayTimer = Utilities.CreateTimer();
				this.initialDelayTimer.Tick += new EventHandler(this.InitialDelayExpired);
			}
			if (this.initialDelayTimer.Enabled)
				this.initialDelayTimer.Enabled = false;
			
			this.initialDelayTimer.Interval = this.InitialDelay;
			this.initialDelayTimer.Enabled = true;
		}

		private void InitialDelayExpired(object source, EventArgs e)
		{
			// A tick may still be delivered after Hide or a restart disabled the timer. Such a
			// tick is ignored.
			if (!this.initialDelayTimer.Enabled)
				return;

			this.initialDelayTimer.Enabled = false;

			if( null != this.Control )
			{
				// The form may be disposed while the delay runs. Showing it then is skipped.
				if ( this.Control.IsDisposed )
					return;
			}
            
			this.ShowNoActivate();
		}

		internal void ShowNoActivate()
		{
			// The auto-hide countdown starts before the window appears. Time spent showing counts
			// toward AutoPopDelay.
			this.StartAutoPopTimer ();

			// Showing the window natively can fail when the program runs with
			// restricted permissions (e.g. hosted inside a browser). In that case
			// fall back to showing the form through the managed API.
			//
			try
			{
				{
					SecurityPermission reflectionPermission = new SecurityPermission( System.Security.Permissions.SecurityPermissionFlag.UnmanagedCode );
					reflectionPermission.Assert();

					NativeShowWindow ();
					OnToolTipDisplayed(EventArgs.Empty);
				}
			}
			catch (Exception )
			{
				// The unmanaged-code assertion is dropped before the managed fallback below runs.
				System.Security.CodeAccessPermission.RevertAssert();
				VerifyFormNotDisposed();

				// A disposed or disposing form cannot be shown, so the fallback stops here.
				if (this.form != null && (this.form.IsDisposed || this.form.Disposing)
                    )
				{
					return;
				}

				try
				{
					if (this.form != null)
					{		
						this.form.Visible = true;
						// Windows is not showing the tooltip when there is no parent 
						// So if the form did manage to show do one more focus call.
						// If not show the tooltip on the owning control.
						if (this.Owner != null)
						{
							try
							{
								UIPermission uiPermission = new UIPermission(UIPermissionWindow.AllWindows);
								uiPermission.Assert();

								((System.Windows.Forms.Control)this.Owner).Focus();

								System.Security.CodeAccessPermission.RevertAssert();
							}
							catch
							{
							}

						}

						else
						{
							try
							{
								UIPermission uiPermission = new UIPermission(UIPermissionWindow.AllWindows);
								uiPermission.Assert();
								// FindForm on the form itself, reached through the Control
								// property.
								Form f = Control.FindForm();
								if (f != null)
								{
									f.Focus();
								}
								System.Security.CodeAccessPermission.RevertAssert();
							}
							catch
							{
							}
						}
					}
					else
						ttp.SetToolTip(this.owningControl, this.ToolTipText);

				}
				catch (Exception)
				{
				}
			}
		}
		/// <summary>
		/// The window is raised topmost without activation, so the control under the mouse keeps
		/// focus. Size and position are untouched because the bounds were already set.
		/// </summary>
		private void NativeShowWindow ()
		{
			// -1 is HWND_TOPMOST; 0x653 is SWP_NOSIZE | SWP_NOMOVE | SWP_NOACTIVATE | SWP_SHOWWINDOW | SWP_NOOWNERZORDER | SWP_NOSENDCHANGING.
			NativeWindowMethods.SetWindowPos(this.form.Handle.ToInt32(), -1, 0, 0, 0, 0, 0x653);
			this.form.Visible = true;
		}
		/// <summary>
		/// Shows a ToolTip with the values as per current rectangle values
		/// </summary>
		public void Show(Rectangle displayRect)
		{
			this.RemoveEmbeddableEditorRendererControl();

			// The rect's width becomes maxWidth. The tip is not moved, clipped or kept off an
			// exclusion.
			this.adjustInfo = ToolTip.CreateAdjustInfo(displayRect.Width, false, false, false, new Rectangle(0,0,0,0), false, false, Point.Empty, SystemInformation.RightAlignedMenus, this.IsBalloon );
			this.ReAdjustForm (displayRect, this.adjustInfo);
			this.DelayAndShow();
		}

		/// <summary>
		/// Shows a ToolTip with the values as per current display position
		/// </summary>
		public void Show(Point displayLocation)
		{
			this.Show( displayLocation, SystemInformation.RightAlignedMenus );
		}

		/// <summary>
		/// Shows a ToolTip with the values as per current display position
		/// </summary>
		/// <param name="displayLocation">The target for the tooltip</param>
		/// <param name="rightAlign">Whether to right align the tooltip display.</param>
		public void Show(Point displayLocation, bool rightAlign)
		{
			// Only the target and alignment are replaced. Width limit, exclusion and adjust flags
			// carry over from the previous placement.
			this.RemoveEmbeddableEditorRendererControl();
			
			// Keep the target point, which balloons point towards, and the alignment.
			//
			this.adjustInfo.originalTargetLocation = displayLocation;
			this.adjustInfo.rightAligned = rightAlign;

			this.ReAdjustForm(new Rectangle(displayLocation, Size.Empty), this.adjustInfo);
			this.DelayAndShow();
		}

		private void RemoveEmbeddableEditorRendererControl()
		{
			if ( this.embeddableEditorRendererControl != null )
			{
				Debug.Assert( this.form != null );

				// The renderer is hidden and detached but kept alive, so a later editor show can
				// reuse it.
				this.embeddableEditorRendererControl.Visible = false;

				if ( this.form != null && this.form.Controls.Contains( this.embeddableEditorRendererControl ) )
					this.form.Controls.Remove( this.embeddableEditorRendererControl );
			}
		}

		/// <summary>
		/// Hides the ToolTip and stops any active timers.
		/// </summary>
		public void Hide()
		{
			if (this.form == null)
			{
				// The fallback tooltip has no timers, so removing its text is all that hiding
				// needs.
				ttp.RemoveAll();
				return;
			}
			
			this.form.Hide();
			this.RemoveEmbeddableEditorRendererControl();
			
			if (this.timer != null)
				this.timer.Enabled = false;

			if (this.initialDelayTimer != null)
				this.initialDelayTimer.Enabled = false;
		}

		/// <summary>
		/// Gets/Sets the time delay in milliseconnds for which the ToolTip will be visible. 
		/// Setting the AutoPopDelay property to 0 will keep the ToolTip visible forever.
		/// </summary>
		public int AutoPopDelay
		{
			get
			{
				return this.autoPopDelay;
			}
			set
			{
				this.autoPopDelay = value;
			}
		}
		private void StartAutoPopTimer ()
		{
			// An AutoPopDelay of 0 starts no timer, so the tip stays until hidden.
			if (this.AutoPopDelay == 0)
				return;

			if (this.timer == null)
			{
				this.timer = Utilities.CreateTimer();
				this.timer.Tick += new EventHandler(this.AutoPopTimeOut);
			}

			if (this.timer.Enabled)
				this.timer.Enabled = false;
			this.timer.Interval = this.AutoPopDelay;
			this.timer.Enabled = true;
		}
		private void AutoPopTimeOut (object source, EventArgs e)
		{
			// Disabled first so the timer fires only once per show.
			this.timer.Enabled = false;
			this.Hide ();
		}

		#region OnDispose

		/// <summary>
		/// Dispose this object.
		/// </summary>
		protected override void OnDispose()
		{
			// Timers are stopped and unhooked before disposal, so no tick reaches this object
			// after it is torn down.
			if (this.timer != null)
			{
				this.timer.Enabled = false;
				this.timer.Tick -= new EventHandler(this.AutoPopTimeOut);
				this.timer.Dispose ();
			}
			if (this.embeddableEditorRendererControl != null)
			{
				// The renderer is detached from the form before either is disposed.
				if (this.form != null && this.form.Controls.Contains(this.embeddableEditorRendererControl))
					this.form.Controls.Remove(this.embeddableEditorRendererControl);

	    		this.embeddableEditorRendererControl.Dispose();
				this.embeddableEditorRendererControl = null;
			}
			if (this.form != null)
			{
				this.form.Dispose();
			}
			if (ttp != null)
			{
				this.ttp.Dispose();
				this.ttp = null;
			}
			if (this.initialDelayTimer != null)
			{
				this.initialDelayTimer.Enabled = false;
				this.initialDelayTimer.Tick -= new EventHandler(this.InitialDelayExpired);
				this.initialDelayTimer.Dispose();
			}
			// Only the form's font copy made by the Font setter and the lazily built title font
			// are owned and disposed here. A font set by a caller stays with the caller.
			if (this.toolTipFont != null)
			{
				this.toolTipFont.Dispose();
			}
			if (this.titleFont != null)
			{
				this.titleFont.Dispose();
			}
			if (standardToolTipImagesTable != null)
			{
				// Copy the keys so the table can be modified while iterating.
				//
				ToolTipImage[] arr = new ToolTipImage[this.standardToolTipImagesTable.Keys.Count];
				this.standardToolTipImagesTable.Keys.CopyTo(arr, 0);

				foreach(ToolTipImage key in arr)
				{
					Image image = this.standardToolTipImagesTable[key] as Image;
					
					if (image != null)
						image.Dispose();

					this.standardToolTipImagesTable.Remove(key);
				}
			}
			if ( stringFormat != null )
			{
				stringFormat.Dispose();
				stringFormat = null;
			}
			if ( titleStringFormat != null )
			{
				titleStringFormat.Dispose();
				titleStringFormat = null;
			}
		}

		#endregion //OnDispose

		private void VerifyFormNotDisposed()
		{
		}

		/// <summary>
		/// Gets a boolean value indicating if the tooltip is visible or not.
		/// </summary>
		public bool IsVisible
		{
			get
			{
				return this.form != null && this.form.Visible;
			}
		}

		/// <summary>
		/// Gets or sets the icon that will be displayed in the Tooltip.
		/// </summary>
		public ToolTipImage ToolTipImage
		{
			get
			{
				return this.toolTipImage;
			}
			set
			{
				if (this.toolTipImage != value)
				{ 
					this.toolTipImage = value;
					this.OnPropertyChanged();
				}
			}
		}
		/// <summary>
		/// Gets or sets the title that will be displayed in the Tooltip.
		/// </summary>
		public string ToolTipTitle
		{
			get
			{
				return this.toolTipTitle;
			}
			set
			{
				if ( value != this.toolTipTitle )
				{
					if (value != null)
						this.toolTipTitle = value;
					else 
						this.toolTipTitle = string.Empty;
					this.OnPropertyChanged();
				}
			}
		}
		/// <summary>
		/// Gets or sets the image that will be displayed in the ToolTip when the ToolTipImage property is set to custom.
		/// </summary>
		public Image CustomToolTipImage
		{
			get
			{
				return this.customToolTipImage;
			}
			set
			{
				if (this.customToolTipImage != value)
				{
					this.customToolTipImage = value;

					// A new custom image changes the layout only when the custom image is the one
					// displayed.
					if (toolTipImage == ToolTipImage.Custom)
						this.OnPropertyChanged();
				}
			}
		}
		/// <summary>
		/// Returns the bold version of the ToolTip's Font to be used to draw the ToolTipTitle
		/// </summary>
		public Font TitleFont
		{
			get
			{
				if (this.titleFont != null)
					return this.titleFont;

				// The bold title font is built once from the current Font and then cached. A later
				// change to Font does not rebuild it. If no font can be created, the plain Font is
				// returned and nothing is cached.
				AppearanceData appData = new AppearanceData();
				appData.FontData.Bold = DefaultableBoolean.True;
				Font font = appData.CreateFont(this.Font);

				if (font == null)
					return this.Font;
				
				this.titleFont = font;
				return this.titleFont;
			}
			set
			{
				if (value != this.titleFont)
				{
					Font previousFont = this.titleFont;
					// The setter stores a copy, so the caller keeps ownership of the passed font.
					// The previous cached title font is disposed.
					this.titleFont = new Font (value, value.Style);

					if (!ReferenceEquals(this.titleFont, previousFont) && previousFont != null)
						previousFont.Dispose(); ;
				}
			}
		}

		/// <summary>
		///  Determines the overall display style of the ToolTip.
		/// </summary>
		public ToolTipDisplayStyle DisplayStyle
		{
			get
			{
				return this.displayStyle;
			}
			set
			{
				this.displayStyle = value;
			}
		}

		#endregion //public properties

		internal bool IsBalloon
		{
			get
			{
				return ToolTipDisplayStyle.BalloonTip == this.displayStyle;
			}
		}

		/// <summary>
		/// Returns the left margin resolved so that if not set, it returns the default.
		/// </summary>
		internal int LeftMarginResolved
		{
			get
			{
				// A margin that was never set falls back to a style default: 1 for a plain tip. A
				// balloon uses 10 on the left and right and 9 on the top and bottom.
				if ( (!this.leftMargin.IsDefault ) )
					return (int)this.leftMargin;

				return this.IsBalloon ? ToolTip.defaultToolTipMarginHorizontal : ToolTip.defaultToolTipMargin;
				
			}
		}

		/// <summary>
		/// Returns the right margin resolved so that if not set, it returns the default.
		/// </summary>
		internal int RightMarginResolved
		{
			get
			{
				if ( (!this.rightMargin.IsDefault))
					return (int)this.rightMargin;

				return this.IsBalloon ? ToolTip.defaultToolTipMarginHorizontal : ToolTip.defaultToolTipMargin;
				
			}
		}

		/// <summary>
		/// Returns the top margin resolved so that if not set, it returns the default.
		/// </summary>
		internal int TopMarginResolved
		{
			get
			{
				if ( (!this.topMargin.IsDefault ) )
					return (int)this.topMargin;

				return this.IsBalloon ? ToolTip.defaultToolTipMarginVertical : ToolTip.defaultToolTipMargin;
				
			}
		}

		/// <summary>
		/// Returns the bottom margin resolved so that if not set, it returns the default.
		/// </summary>
		internal int BottomMarginResolved
		{
			get
			{
				if ( (!this.bottomMargin.IsDefault ) )
					return (int)this.bottomMargin;

				return this.IsBalloon ? ToolTip.defaultToolTipMarginVertical : ToolTip.defaultToolTipMargin;
				
			}
		}

		/// <summary>
		/// Returns the image resolved according to the settings for the tooltip.
		/// </summary>
		internal System.Drawing.Image ToolTipImageResolved
		{
			get
			{
				string fileName;
				// Default and any value not listed fall through to the custom image. Only Error,
				// Warning and Info load an embedded resource.
				switch(this.toolTipImage)
				{
					case Infragistics.Win.ToolTipImage.None:
						return null;
					case Infragistics.Win.ToolTipImage.Error:
						fileName = "Error.png";
						break;
					case Infragistics.Win.ToolTipImage.Warning:
						fileName = "Warning.png";
						break;
					case Infragistics.Win.ToolTipImage.Info:
						fileName = "Info.png";
						break;
					case Infragistics.Win.ToolTipImage.Default:
					default:
						return this.CustomToolTipImage;
				}

				// Each standard image is loaded once from the assembly resources and cached by its
				// enum value. The cache is disposed with this object. If the resource is missing,
				// null is returned and nothing is cached.
				Image image = this.StandardToolTipImagesTable[(object)this.toolTipImage] as Image;
				if (image == null)
				{
					System.IO.Stream s = typeof(ToolTip).Module.Assembly.GetManifestResourceStream(typeof(UltraToolTipManager), fileName);
					
					if (s != null)
					{
						image = Image.FromStream(s);
						
						if (image != null)
							this.StandardToolTipImagesTable.Add((object)this.toolTipImage, image);
					}
				}

				return image;
			}
		}

		internal ToolTipMetrics ToolTipMetrics
		{
			get
			{
				// Metrics are built lazily and cleared on every property change, so the next use
				// rebuilds them from the current settings.
				if ( null == this.toolTipMetrics )
					this.toolTipMetrics = new ToolTipMetrics( this );

				return this.toolTipMetrics;
			}
		}
		
		private System.Collections.Hashtable StandardToolTipImagesTable
		{
			get
			{
				if (this.standardToolTipImagesTable == null)
					this.standardToolTipImagesTable = new Hashtable(3);

				return this.standardToolTipImagesTable;
			}
		}
		/// <summary>
		/// returns the StringFormat object for the titles of the tooltip.
		/// </summary>
		internal StringFormat TitleStringFormat
		{
			get
			{
				if (titleStringFormat == null)
				{
					titleStringFormat = new StringFormat( StringFormatFlags.MeasureTrailingSpaces | StringFormatFlags.FitBlackBox);
					titleStringFormat.Alignment = StringAlignment.Near;
					// The title is centered vertically against the image, while body text is
					// top-aligned.
					titleStringFormat.LineAlignment = StringAlignment.Center;
					titleStringFormat.Trimming = StringTrimming.Word ;
				}
				return titleStringFormat;
			}
		}
		internal ResolveToolTipAppearanceCallback AppearanceResolutionCallback 
		{
			get 
			{ 
				return appearanceResolutionCallback; 
			} 
			set 
			{ 
				appearanceResolutionCallback = value; 
			} 
		}
		internal ResolveToolTipAppearanceCallback ToolTipTitleAppearanceResolutionCallback 
		{
			get 
			{ 
				return toolTipTitleAppearanceResolutionCallback; 
			} 
			set 
			{ 
				toolTipTitleAppearanceResolutionCallback = value; 
			} 
		}

		/// <summary>
		/// wasFontCreated tells the caller it owns the returned font and must dispose it. When the
		/// appearance produces no font, the shared base font is returned and must not be disposed.
		/// </summary>
		internal System.Drawing.Font GetToolTipFont(bool isTitleFont, out bool wasFontCreated)
		{
			AppearanceData appData = new AppearanceData();
			AppearancePropFlags propFlags = AppearancePropFlags.FontData;

			if (isTitleFont)
				this.GetResolvedToolTipTitleAppearance(ref appData, ref propFlags);		
			else
				this.GetResolvedToolTipAppearance(ref appData, ref propFlags);	

			return this.GetToolTipFont(isTitleFont, ref appData, out wasFontCreated);
		}

		internal System.Drawing.Font GetToolTipFont(bool isTitleFont, ref AppearanceData appData, out bool wasFontCreated)
		{
			System.Drawing.Font baseFont = isTitleFont ? this.TitleFont : this.Font;

			Font font = appData.CreateFont( baseFont );
			
			wasFontCreated = font != null;

			if (!wasFontCreated)
				font = baseFont;

			return font;
		}
		/// <summary>
		/// Lines are split on line feeds only. Null text yields null, which callers treat as
		/// nothing to measure.
		/// </summary>
		private static string[] GetTextLines(string text)
		{
			if (text == null)
				return null;

			return text.Split(new char[]{'\n'});
		}
		private Size CalcStringSize( string[] stringArr, Graphics g, LocationAdjustInfo adjustInfo, Font font )
		{
			Rectangle rect = new Rectangle();

			// A single line is measured directly. For several lines the heights are summed and the
			// widest line sets the width. Example: lines of 40x13 and 70x13 give 70x26.
			if ( stringArr.Length == 1 )
			{
				CalcLineRect( ref rect, g, stringArr[0], adjustInfo , font);

			}
			else
			{
				rect.Height = 0;

				for ( int i = 0; i < ( stringArr.Length ) ; i ++ )
				{
					Rectangle tmpRect = rect;
					tmpRect.Height = 0;

					CalcLineRect( ref tmpRect, g, stringArr[i], adjustInfo, font );
					rect.X = tmpRect.X;
					rect.Y = tmpRect.Y;
					rect.Height += tmpRect.Height;

					if ( rect.Width < tmpRect.Width )
						rect.Width = tmpRect.Width;
				}
			}
			return rect.Size;
		}

		internal System.Drawing.Size CalcTitleSize(Graphics g, LocationAdjustInfo adjustInfo)
		{
			Size textSize = Size.Empty, imageSize = Size.Empty;
			// calculate the size of the title
			if (this.ToolTipTitle.Length > 0)
			{
				AppearanceData appData = new AppearanceData();
				AppearancePropFlags propFlags = AppearancePropFlags.FontData;
				this.GetResolvedToolTipTitleAppearance(ref appData, ref propFlags);

				string [] textarr = GetTextLines(this.ToolTipTitle);
				if (textarr != null)
				{
					bool fontWasCreated = false;
					Font titleFont = null;

					try
					{
						titleFont = GetToolTipFont(true, ref appData, out fontWasCreated);
						textSize = this.CalcStringSize( textarr, g, adjustInfo, titleFont);
					}
					finally
					{
						if (fontWasCreated)
							titleFont.Dispose();
					}
				}
			}
			else
			{
				// When there is no title, we should at least provide a little padding
				// for the left/right margins even if there is no image.
				//
				textSize.Width += 2 * this.Border + LeftMarginResolved + RightMarginResolved;
			}
			AppearanceData imageAppData = new AppearanceData();
			AppearancePropFlags imagePropFlags = AppearancePropFlags.Image;
			this.GetResolvedToolTipTitleAppearance(ref imageAppData, ref imagePropFlags);

			// An image supplied through the title appearance callback replaces CustomToolTipImage.
			// Because that setter may dirty the layout, measuring can change state.
			if (imageAppData.Image != null)
				this.CustomToolTipImage = imageAppData.GetImage(null);

			Image image = this.ToolTipImageResolved;

			if (image != null)
				imageSize = image.Size;
			
			int widthTitleAndImage = imageSize.Width;
            
			// If there is no image or no title, then don't add the padding between the title image and the
			// title text.
			// 
			widthTitleAndImage += imageSize.Width > 0 && textSize.Width > 0 ? ToolTip.paddingAfterTitleImage : 0;

			widthTitleAndImage += textSize.Width;

			// note we need to handle the image being bigger than the 
			// height of the title and vice versa
			int height = Math.Max(textSize.Height, imageSize.Height);

			Size titleSize = new Size (widthTitleAndImage, height);

			return titleSize;
		}

		internal void GetResolvedToolTipAppearance( ref AppearanceData appData )
		{
			AppearancePropFlags propFlags = AppearancePropFlags.AllRender;
			this.GetResolvedToolTipAppearance( ref appData, ref propFlags );
		}

		internal void GetResolvedToolTipAppearance( ref AppearanceData appData, ref AppearancePropFlags appearanceProps )
		{
			// The callback runs first. The built-in defaults fill only what it left unset, or set
			// to transparent.
			if (this.AppearanceResolutionCallback != null)
			{
				this.AppearanceResolutionCallback(ref appData, ref appearanceProps, this.OwningControl);
			}

			if ((appearanceProps & AppearancePropFlags.BackColor) == AppearancePropFlags.BackColor)
			{
				if (!appData.HasPropertyBeenSet(AppearancePropFlags.BackColor) || appData.BackColor == Color.Transparent)
				{
					appData.BackColor = SystemColors.Info;
					// Clearing the flag marks that property as resolved for the caller.
					appearanceProps &= ~AppearancePropFlags.BackColor;
				}
			}

			if ((appearanceProps & AppearancePropFlags.ForeColor) == AppearancePropFlags.ForeColor)
			{
				if (!appData.HasPropertyBeenSet(AppearancePropFlags.ForeColor) || appData.ForeColor == Color.Transparent)
				{
					appData.ForeColor = SystemColors.InfoText;
					appearanceProps &= ~AppearancePropFlags.ForeColor;
				}
			}

			if ((appearanceProps & AppearancePropFlags.BorderColor) == AppearancePropFlags.BorderColor)
			{
				if (!appData.HasPropertyBeenSet(AppearancePropFlags.BorderColor))
				{
					appData.BorderColor = SystemColors.WindowFrame;
					appearanceProps &= ~AppearancePropFlags.BorderColor;
				}
			}
		}

		// This is for selectively resolving the title appearance.
		//
		internal void GetResolvedToolTipTitleAppearance(ref AppearanceData appData)
		{
			AppearancePropFlags propFlags = AppearancePropFlags.AllRender;
			GetResolvedToolTipTitleAppearance(ref appData, ref propFlags);		
		}

		internal void GetResolvedToolTipTitleAppearance(ref AppearanceData appData, ref AppearancePropFlags appearanceProps)
		{
			// This is read before the callback, because the callback may clear the Image flag.
			bool isImageRequired = (appearanceProps & AppearancePropFlags.Image) == AppearancePropFlags.Image;

			if (this.ToolTipTitleAppearanceResolutionCallback != null)
			{
				this.ToolTipTitleAppearanceResolutionCallback(ref appData, ref appearanceProps, this.OwningControl);
			}

			if ((appearanceProps & AppearancePropFlags.BackColor) == AppearancePropFlags.BackColor)
			{
				if (!appData.HasPropertyBeenSet(AppearancePropFlags.BackColor) || appData.BackColor == Color.Transparent)
				{
					appData.BackColor = SystemColors.Info;
					appearanceProps &= ~AppearancePropFlags.BackColor;
				}
			}

			if ((appearanceProps & AppearancePropFlags.ForeColor) == AppearancePropFlags.ForeColor)
			{
				if (!appData.HasPropertyBeenSet(AppearancePropFlags.ForeColor) || appData.ForeColor == Color.Transparent)
				{
					appData.ForeColor = SystemColors.InfoText;
					appearanceProps &= ~AppearancePropFlags.ForeColor;
				}
			}

			if ((appearanceProps & AppearancePropFlags.FontBold) == AppearancePropFlags.FontBold)
			{
				if (!appData.HasPropertyBeenSet(AppearancePropFlags.FontBold))
				{
					appData.FontData.Bold = DefaultableBoolean.True;
					appearanceProps &= ~AppearancePropFlags.FontBold;
				}
			}

			if ((appearanceProps & AppearancePropFlags.ImageVAlign) == AppearancePropFlags.ImageVAlign)
			{
				if (!appData.HasPropertyBeenSet(AppearancePropFlags.ImageVAlign))
				{
					appData.ImageVAlign = VAlign.Middle;
					appearanceProps &= ~AppearancePropFlags.ImageVAlign;
				}
			}

			if ((appearanceProps & AppearancePropFlags.TextVAlign) == AppearancePropFlags.TextVAlign)
			{
				if (!appData.HasPropertyBeenSet(AppearancePropFlags.TextVAlign))
				{
					appData.TextVAlign = VAlign.Middle;
					appearanceProps &= ~AppearancePropFlags.TextVAlign;
				}
			}

			// Only resolve the image when it was asked for.
			//
			if (isImageRequired)
			{
				// Info, Warning, Error and None override any image from the callback. Default and
				// Custom keep whatever the callback supplied. Other values return early, skipping
				// nothing further, since the image is the last property handled.
				switch(this.ToolTipImage)
				{
					// user-defined image has a lower priority then the standard images.
					case Infragistics.Win.ToolTipImage.Default:
						break;
					case Infragistics.Win.ToolTipImage.Custom:
						break;
					default:
						return;
					case Infragistics.Win.ToolTipImage.Info:
					case Infragistics.Win.ToolTipImage.Warning:
					case Infragistics.Win.ToolTipImage.Error:
						appData.Image = ToolTipImageResolved;
						appearanceProps &= ~AppearancePropFlags.Image;
						return;
					case Infragistics.Win.ToolTipImage.None:
						appData.Image = null;
						appearanceProps &= ~AppearancePropFlags.Image;
						return;
				}
			}
		}

		/// <summary>
		/// Occurs when the tooltip has been displayed.
		/// </summary>
		internal event EventHandler ToolTipDisplayed;

		/// <summary>
		/// Raises the ToolTipDisplayed event.
		/// </summary>
		/// <param name="e">The event arguments.</param>
		protected virtual void OnToolTipDisplayed(EventArgs e)
		{
			// The event is raised with empty arguments whatever arguments are passed in.
			if (this.ToolTipDisplayed != null)
				this.ToolTipDisplayed(this, EventArgs.Empty);
		}

		/// <summary>
		/// A value type, so copies such as fitAdjust in AdjustDimensions can change flags without
		/// touching the stored placement.
		/// </summary>
		internal struct LocationAdjustInfo
		{
			internal bool adjustX;
			internal bool adjustY;
			internal bool adjustWidth;
			internal int maxWidth;
			internal bool excludeX;
			internal bool excludeY;
			internal Rectangle exclusionRect;
			internal Point originalTargetLocation;
			internal bool rightAligned;
			internal bool isBalloon;
		}
	}
}
