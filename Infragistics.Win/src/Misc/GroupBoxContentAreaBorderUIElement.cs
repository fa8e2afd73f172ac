#region Using directives

using System;

using Infragistics.Win;
using Infragistics.Win.UltraWinTabs;
using Infragistics.Shared;

using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
#endregion // Using directives

namespace Infragistics.Win.Misc
{
	/// <summary>
	/// UIElement object for the borders of the content area.
	/// </summary>
	/// <remarks>
	/// <para class="body">This element is for rendering the borders of the area that contains the content inside a <see cref="UltraGroupBox"/>.</para>
	/// </remarks>
	public partial class GroupBoxContentAreaBorderUIElement : UIElement
	{
		#region Constructor

		/// <summary>
		/// Constructor.
		/// </summary>
		/// <param name="parent">Parent <see cref="GroupBoxContentAreaUIElement"/> object.</param>
		public GroupBoxContentAreaBorderUIElement(GroupBoxContentAreaUIElement parent)
			: base(parent)
		{
		}

		#endregion Constructor

		#region Base Class Overrides

		#region BorderSides

		/// <summary>
		/// Indicates, which of the element's sides should be displayed with a 3D border.
		/// </summary>
		public override Border3DSide BorderSides
		{
			get
			{
				// With no group box there is no style to consult, so all four sides are reported.
				if (GroupBox == null)
					return Border3DSide.All;

				GroupBoxBorderStyle resolvedBorderStyle = GroupBox.BorderStyleResolved;
				// Rectangular, rounded and None styles always report all sides; only the
				// header-only and parallel styles narrow the set.
				if (GroupBox.BordersAreRectangular ||
					resolvedBorderStyle == GroupBoxBorderStyle.Rounded ||
					resolvedBorderStyle == GroupBoxBorderStyle.None)
				{
					return Border3DSide.All;
				}
				else
				{
					// For a horizontal header the parallel borders run along the top and bottom;
					// for a vertical header they run along the left and right.
					if (GroupBox.HeaderIsHorizontal)
					{
						if (GroupBox.BordersAreParallel)
						{
							return Border3DSide.Top | Border3DSide.Bottom;
						}
						else if (GroupBox.BordersAreHeaderOnly)
						{
							return (GroupBox.HeaderIsOnTop)
								? Border3DSide.Top
								: Border3DSide.Bottom;
						}
					}
					else
					{
						if (GroupBox.BordersAreParallel)
						{
							return Border3DSide.Left | Border3DSide.Right;
						}
						else if (GroupBox.BordersAreHeaderOnly)
						{
							return (GroupBox.HeaderIsOnLeft)
								? Border3DSide.Left
								: Border3DSide.Right;
						}
					}
				}

				// Reached when the border style is neither parallel nor header-only.
				return Border3DSide.All;
			}
			set
			{
				// The getter never reads the stored value, so a value set here has no effect on
				// what BorderSides returns.
				base.BorderSides = value;
			}
		}

		#endregion // BorderSides

		#region Region

		/// <summary>
		/// Returns the transparent region for the object. This region is excluded from all drawing 
		/// operations performed on this element and its child elements.
		/// </summary>
		public override Region Region
		{
			get
			{
				UltraGroupBox grpBox = GroupBox;
				// A slit is cut only when the header sits across the border line; a header fully
				// inside or outside the border needs no cut-out.
				if (grpBox == null ||
					grpBox.HeaderIsInsideBorder ||
					grpBox.HeaderIsOutsideBorder)
				{
					return base.Region;
				}

				// Handle the case where the header is between the borders and we need to cut out a slit
				// for it.
				Region resultRegion = null;
				try
				{
					// The region is grown by 1 pixel on each side so that border lines drawn on
					// the edge of Rect stay inside it.
					resultRegion = new Region(Rectangle.Inflate(Rect, 1, 1));

					// With no header element there is nothing to cut out, so the grown rectangle
					// is returned unchanged.
					if (grpBox.UIElement == null || grpBox.UIElement.Header == null)
						return resultRegion;
					else if (grpBox.HeaderBorderStyleResolved != UIElementBorderStyle.None)
					{
						// A header with its own border is cut out as a whole rectangle, so the
						// content border never crosses it.
						resultRegion.Exclude(GroupBox.UIElement.Header.Rect);
					}
					else
					{
						// With no header border, only the regions of the header's children are
						// removed, so the border line still shows in the gaps between them.
						UIElementsCollection children = grpBox.UIElement.Header.ChildElements;
						foreach (UIElement child in children)
						{
							Region childRegion = child.Region;
							if (childRegion != null)
								resultRegion.Exclude(childRegion);
							else
								resultRegion.Exclude(child.Rect);
						}

						UltraExpandableGroupBox expandableGrpBox = grpBox as UltraExpandableGroupBox;
						if (expandableGrpBox != null &&
							expandableGrpBox.ExpansionIndicator != GroupBoxExpansionIndicator.None &&
							expandableGrpBox.HasCaptionText)
						{
							// The gap between the caption and the expansion indicator would
							// otherwise let the border line show through between them.
							ClipSpaceBetweenCaptionAndExpansionIndicator(expandableGrpBox, resultRegion);
						}
					}
					return resultRegion;
				}
				//Regions may cause exception. Block the exceptions.
				catch (System.Exception)
				{					
				}
				// Reached only when building the region throws; the element then falls back to its
				// unclipped base region.
				return base.Region;
			}
		}

		#endregion // Region

		#region ClipSpaceBetweenCaptionAndExpansionIndicator

		private void ClipSpaceBetweenCaptionAndExpansionIndicator(UltraExpandableGroupBox expandableGrpBox, Region region)
		{
			GroupBoxHeaderUIElement header = expandableGrpBox.UIElement.Header;
			if (header == null || header.ExpansionElem == null || header.CaptionElem == null)
				return;

			Rectangle expansionRect = header.ExpansionElem.Rect;
			Rectangle captionRect = header.CaptionElem.Rect;

			// Only clip when the caption and the expansion indicator are next to each other.
			bool areAdjacent;
			if (expandableGrpBox.HeaderIsHorizontal)
			{
				// For a horizontal header the elements count as adjacent when the gap between
				// them, on either side, is at most CaptionOffset pixels.
				areAdjacent = Math.Abs(expansionRect.Left - captionRect.Right) <= GroupBoxUtil.CaptionOffset ||
					Math.Abs(captionRect.Left - expansionRect.Right) <= GroupBoxUtil.CaptionOffset;
			}
			else
			{
				// For a vertical header the same test is applied along the Y axis.
				areAdjacent = Math.Abs(expansionRect.Top - captionRect.Bottom) <= GroupBoxUtil.CaptionOffset ||
					Math.Abs(captionRect.Top - expansionRect.Bottom) <= GroupBoxUtil.CaptionOffset;
			}

			if (!areAdjacent)
				return;

			// Exclude the rectangle spanning both elements.
			int left = Math.Min(expansionRect.Left, captionRect.Left);
			int top = Math.Min(expansionRect.Top, captionRect.Top);
			// Right and bottom are taken 1 pixel inside each rectangle's edge; for a caption
			// spanning X 10 to 40 the exclusion ends at 39.
			int right = Math.Max(expansionRect.Right - 1, captionRect.Right - 1);
			int bottom = Math.Max(expansionRect.Bottom - 1, captionRect.Bottom - 1);
			region.Exclude(Rectangle.FromLTRB(left, top, right, bottom));
		}

		#endregion // ClipSpaceBetweenCaptionAndExpansionIndicator
		
		#region Drawing

		#region DrawBackColor

		/// <summary>
		/// Called when the back color portion of the element's background should be drawn
		/// </summary>
		/// <param name="drawParams">A struct that <b>encapsulates all the information needed to draw an element</b>.</param>
		protected override void DrawBackColor(ref UIElementDrawParams drawParams) { }

		#endregion // DrawBackColor

		#region DrawImageBackground

		/// <summary>
		/// Called when the image portion of the element's background should be drawn
		/// </summary>
		/// <param name="drawParams">A struct that <b>encapsulates all the information needed to draw an element</b>.</param>
		protected override void DrawImageBackground(ref UIElementDrawParams drawParams) { }

		#endregion // DrawImageBackground

		#region DrawBorders
		/// <summary>
		/// Called when the border portion of the element should be drawn.
		/// </summary>
		/// <param name="drawParams">A struct that <b>encapsulates all the information needed to draw an element</b>.</param>
		protected override void DrawBorders(ref UIElementDrawParams drawParams)
		{
			// GroupBox is not null-checked here, so this element must only be drawn while it has a
			// group box.
			switch (GroupBox.BorderStyleResolved)
			{
				case GroupBoxBorderStyle.Rounded:
					// None, and any value not listed here, draws nothing.
					DrawRoundedBorders(ref drawParams);
					break;
				case GroupBoxBorderStyle.Header3D:
					DrawHeader3DBorders(ref drawParams);
					break;
				case GroupBoxBorderStyle.HeaderDoubleSolid:
					DrawHeaderDoubleSolidBorders(ref drawParams);
					break;
				case GroupBoxBorderStyle.HeaderSolid:
					DrawHeaderSolidBorders(ref drawParams);
					break;
				case GroupBoxBorderStyle.Parallel3D:
					DrawParallel3DBorders(ref drawParams);
					break;
				case GroupBoxBorderStyle.ParallelDoubleSolid:
					DrawParallelDoubleSolidBorders(ref drawParams);
					break;
				case GroupBoxBorderStyle.ParallelSolid:
					DrawParallelSolidBorders(ref drawParams);
					break;
				case GroupBoxBorderStyle.Rectangular3D:
					DrawRectangular3DBorders(ref drawParams);
					break;
				case GroupBoxBorderStyle.RectangularDoubleSolid:
					DrawRectangularDoubleSolidBorders(ref drawParams);
					break;
				case GroupBoxBorderStyle.RectangularInset:
					DrawRectangularInsetBorders(ref drawParams);
					break;
				case GroupBoxBorderStyle.RectangularRaised:
					DrawRectangularRaisedBorders(ref drawParams);
					break;
				case GroupBoxBorderStyle.RectangularSolid:
					DrawRectangularSolidBorders(ref drawParams);
					break;
				case GroupBoxBorderStyle.None:
					break;
				default:
					break;
			}
		}

		#region Pens

		#region GetDarkDarkPen
		/// <summary>
		/// A custom 3D base colour gets a derived cached pen; the default Control colour uses the
		/// matching system pen, so theme colours are followed.
		/// </summary>
		private Pen GetDarkDarkPen(ref UIElementDrawParams drawParams)
		{
			// Get a dark-dark pen.
			if (drawParams.AppearanceData.BorderColor3DBase != SystemColors.Control)
				return drawParams.GetPen(DrawCache.PenType.SolidBorderDarkDark, drawParams.AppearanceData.BorderColor3DBase);
			else
				return SystemPens.ControlDarkDark;
		}
		#endregion // GetDarkDarkPen

		#region GetDarkPen
		private Pen GetDarkPen(ref UIElementDrawParams drawParams)
		{
			// Get a dark pen.
			if (drawParams.AppearanceData.BorderColor3DBase != SystemColors.Control)
				return drawParams.GetPen(DrawCache.PenType.SolidBorderDark, drawParams.AppearanceData.BorderColor3DBase);
			else
				return SystemPens.ControlDark;
		}
		#endregion // GetDarkPen

		#region GetLightLightPen
		private Pen GetLightLightPen(ref UIElementDrawParams drawParams)
		{
			// Get a light-light pen.
			if (drawParams.AppearanceData.BorderColor3DBase != SystemColors.Control)
				return drawParams.GetPen(DrawCache.PenType.SolidBorderLightLight, drawParams.AppearanceData.BorderColor3DBase);
			else
				return SystemPens.ControlLightLight;
		}
		#endregion // GetLightLightPen

		#region GetLightPen
		private Pen GetLightPen(ref UIElementDrawParams drawParams)
		{
			// Get a light pen.
			if (drawParams.AppearanceData.BorderColor3DBase != SystemColors.Control)
				return drawParams.GetPen(DrawCache.PenType.SolidBorderLight, drawParams.AppearanceData.BorderColor3DBase);
			else
				return SystemPens.ControlLight;
		}
		#endregion // GetLightPen

		#endregion // Pens

		#region Helpers

		#region Draw3DLine

		private void Draw3DLine(ref UIElementDrawParams drawParams, Point ptStart, Point ptEnd, bool darkLineFirst)
		{
			// Get the offset to draw the 2nd line from the first line.
			bool isHorizontalLine = ptStart.Y == ptEnd.Y;
			// Horizontal lines get their second line 1 pixel below, vertical lines get it 1 pixel
			// to the right, giving a 2-pixel-wide 3D edge.
			int xOffset = (isHorizontalLine)
				? 0
				: 1;
			int yOffset = (isHorizontalLine)
				? 1
				: 0;

			// Get the 2 pens to use for the two lines to be drawn to create the 3D effect.
			Pen pen1 = GetDarkPen(ref drawParams);
			// The order of dark and light-light decides whether the edge looks sunken or raised;
			// darkLineFirst puts the dark line on the outer, top or left side.
			Pen pen2 = GetLightLightPen(ref drawParams);

			// Draw the dark pen line.
			drawParams.Graphics.DrawLine(
				(darkLineFirst) ? pen1 : pen2,
				ptStart, ptEnd);

			// Offset the points and draw the light pen line.
			ptStart.Offset(xOffset, yOffset);
			ptEnd.Offset(xOffset, yOffset);
			drawParams.Graphics.DrawLine(
				(darkLineFirst) ? pen2 : pen1,
				ptStart, ptEnd);
		}
		#endregion // Draw3DLine

		#region Draw3DBordersHelper

		private void Draw3DBordersHelper(ref UIElementDrawParams drawParams, Border3DSide borderSides, bool darkLineFirst)
		{
			// Get the start and end points for the border line.
			Point ptStart, ptEnd;
			// GetStartAndEndPointsFor3DBorderLine is declared in another part of this partial
			// class.
			GetStartAndEndPointsFor3DBorderLine(out ptStart, out ptEnd, borderSides);


			// Draw the 3D line.
			Draw3DLine(ref drawParams, ptStart, ptEnd, darkLineFirst);
		}
		#endregion // Draw3DBordersHelper

        #region DrawRectangularBorders

        #region DrawHeader3DBorders

        private void DrawHeader3DBorders(ref UIElementDrawParams drawParams)
        {
            // BorderSides may report more than one side; the chosen edge then comes from how the
            // helper maps combined flags.
            Draw3DBordersHelper(ref drawParams, this.BorderSides, true);
        }

        #endregion // DrawHeader3DBorders

        #region DrawParallel3DBorders

        private void DrawParallel3DBorders(ref UIElementDrawParams drawParams)
        {
            if (GroupBox.HeaderIsHorizontal)
            {
                Draw3DBordersHelper(ref drawParams, Border3DSide.Top, true);
                // The far side reverses the line order so that both parallel lines carry their
                // light line on the same edge as each other.
                Draw3DBordersHelper(ref drawParams, Border3DSide.Bottom, false);
            }
            else
            {
                Draw3DBordersHelper(ref drawParams, Border3DSide.Left, true);
                Draw3DBordersHelper(ref drawParams, Border3DSide.Right, false);
            }
        }

        #endregion // DrawParallel3DBorders

        #region DrawRectangular3DBorders

        private void DrawRectangular3DBorders(ref UIElementDrawParams drawParams)
        {
            // The rectangle is shrunk by 4 in size so that the light line, 1 pixel further out,
            // stays inside Rect; for Rect 0,0,100,50 the dark box runs from 1,1 to 97,47.
            Rectangle rect = new Rectangle(
                this.Rect.X + 1,
                this.Rect.Y + 1,
                this.Rect.Width - 4,
                this.Rect.Height - 4);

            // Calculate the points to be used in drawing the 3D rectangular
            // lines. We need to have a 1 pixel bevel with the section
            // inside the rectangle being of one color, and the section
            // outside of the border being another color.
            Point upperLeft = new Point(rect.Left, rect.Top);
            Point upperRight = new Point(rect.Right, rect.Top);
            Point lowerLeft = new Point(rect.Left, rect.Bottom);
            Point lowerRight = new Point(rect.Right, rect.Bottom);

            // Get the two pens to use.
            Pen darkPen = GetDarkPen(ref drawParams);
            Pen lightLightPen = GetLightLightPen(ref drawParams);

            // Draw the outer, dark lines first. 
            drawParams.Graphics.DrawLine(darkPen, upperLeft, upperRight);
            drawParams.Graphics.DrawLine(darkPen, lowerRight, upperRight);
            drawParams.Graphics.DrawLine(darkPen, lowerLeft, lowerRight);
            drawParams.Graphics.DrawLine(darkPen, upperLeft, lowerLeft);

            // Now the light lines. They should be indented 1 pixel on
            // each side.
            upperLeft.Offset(1, 1);
            upperRight.Offset(1, 0);
            lowerLeft.Offset(0, 1);
            lowerRight.Offset(1, 1);

            Point lightEndPoint = upperRight;
            // The light top line stops 2 pixels short, so it does not overwrite the dark right
            // edge at the corner.
            lightEndPoint.Offset(-2, 1);
            drawParams.Graphics.DrawLine(lightLightPen, upperLeft, lightEndPoint);
            drawParams.Graphics.DrawLine(lightLightPen, lowerRight, upperRight);
            drawParams.Graphics.DrawLine(lightLightPen, lowerLeft, lowerRight);

            Point diff = lowerLeft;
            // Likewise the light left line stops 2 pixels above the bottom, so the dark bottom
            // corner stays intact.
            diff.Offset(1, -2);
            drawParams.Graphics.DrawLine(lightLightPen, upperLeft, diff);
        }

        #endregion // DrawRectangular3DBorders

        #region GetStartAndEndPointsForInnerSolidLine

        /// <summary>
        /// The points are moved CornerOffset pixels inward from the outer line; when shorten is
        /// set, the ends are pulled in too, so the inner lines of a rectangle meet instead of
        /// crossing.
        /// </summary>
        private void GetStartAndEndPointsForInnerSolidLine(ref Point ptStart, ref Point ptEnd, Border3DSide borderSides, bool shorten)
        {
            // Use these offsets to shorten the line, if necessary.
            int startXOffset = 0;
            int startYOffset = 0;
            int endXOffset = 0;
            int endYOffset = 0;

            int cornerOffset = GroupBoxUtil.CornerOffset;

            switch (borderSides)
            {
                case Border3DSide.Top:
                    if (shorten)
                    {
                        startXOffset = cornerOffset;
                        endXOffset = -cornerOffset;
                    }
                    startYOffset = cornerOffset;
                    endYOffset = cornerOffset;
                    break;
                case Border3DSide.Bottom:
                    if (shorten)
                    {
                        startXOffset = cornerOffset;
                        endXOffset = -cornerOffset;
                    }
                    startYOffset = -cornerOffset;
                    endYOffset = -cornerOffset;
                    break;
                case Border3DSide.Left:
                    // For Left, and for Right below, the shortening is applied along Y instead of
                    // X.
                    startXOffset = cornerOffset;
                    endXOffset = cornerOffset;
                    if (shorten)
                    {
                        startYOffset = cornerOffset;
                        endYOffset = -cornerOffset;
                    }
                    break;
                case Border3DSide.Right:
                    startXOffset = -cornerOffset;
                    endXOffset = -cornerOffset;
                    if (shorten)
                    {
                        startYOffset = -cornerOffset;
                        // The Right side's ends move in the opposite direction from Left's, which
                        // assumes its outer line runs from bottom to top.
                        endYOffset = cornerOffset;
                    }
                    break;
                // All, or a combination of flags, leaves the points where they are, so the inner
                // line is drawn over the outer one.
                case Border3DSide.All:
                    // Nothing to do because ptStart and ptEnd are unchanged
                    return;
            }

            // Now offset the passed in points by the given offsets.
            ptStart.Offset(startXOffset, startYOffset);
            ptEnd.Offset(endXOffset, endYOffset);
        }
        #endregion // GetStartAndEndPointsForInnerSolidLine

        #region DrawDoubleSolidBordersHelper

        private void DrawDoubleSolidBordersHelper(ref UIElementDrawParams drawParams, Border3DSide borderSide, bool shortenInnerLine)
        {
            // Get the bounding rectangle for this line.
            Point ptStart, ptEnd;
            GetStartAndEndPointsForOuterSolidLine(out ptStart, out ptEnd, borderSide);

            // Draw the solid outer line.
            DrawSolidLine(ref drawParams, ptStart, ptEnd, borderSide);

            // Get the new rectangle for the inner border.
            GetStartAndEndPointsForInnerSolidLine(ref ptStart, ref ptEnd, borderSide, shortenInnerLine);

            // Draw the inner line.
            DrawSolidLine(ref drawParams, ptStart, ptEnd, borderSide);
        }
        #endregion // DrawDoubleSolidBordersHelper

        #region DrawHeaderDoubleSolidBorders

        private void DrawHeaderDoubleSolidBorders(ref UIElementDrawParams drawParams)
        {
            // When BorderSides reports more than one side, the inner points are left unchanged and
            // only a single line results.
            DrawDoubleSolidBordersHelper(ref drawParams, this.BorderSides, /*shortenInnerLine=*/false);
        }

        #endregion Region DrawHeaderDoubleSolidBorders

        #region DrawParallelDoubleSolidBorders

        private void DrawParallelDoubleSolidBorders(ref UIElementDrawParams drawParams)
        {
            if (GroupBox.HeaderIsHorizontal)
            {
                DrawDoubleSolidBordersHelper(ref drawParams, Border3DSide.Top, false);
                // Parallel inner lines are not shortened, because no perpendicular lines meet them
                // at the ends.
                DrawDoubleSolidBordersHelper(ref drawParams, Border3DSide.Bottom, false);
            }
            else
            {
                DrawDoubleSolidBordersHelper(ref drawParams, Border3DSide.Left, false);
                DrawDoubleSolidBordersHelper(ref drawParams, Border3DSide.Right, false);
            }
        }
        #endregion // DrawParallelDoubleSolidBorders

        #region DrawRectangularDoubleSolidBorders

        private void DrawRectangularDoubleSolidBorders(ref UIElementDrawParams drawParams)
        {
            Border3DSide[] borderSides = new Border3DSide[]
            {
                Border3DSide.Top, Border3DSide.Right, 
                Border3DSide.Bottom, Border3DSide.Left
            };

            foreach (Border3DSide borderSide in borderSides)
                DrawDoubleSolidBordersHelper(ref drawParams, borderSide, /*shortenInnerLine=*/true);
        }

        #endregion // DrawRectangularDoubleSolidBorders

        #region DrawRectangularInsetBorders

        private void DrawRectangularInsetBorders(ref UIElementDrawParams drawParams)
        {
            // Height is reduced by 3 but width by 4, so the bottom edge sits 1 pixel lower
            // relative to Rect than the right edge.
            Rectangle rectBorder = new Rectangle(
               this.Rect.X + 1,
               this.Rect.Y + 1,
               this.Rect.Width - 4,
               this.Rect.Height - 3);

            // The outer border will be of 2 width.
            // The first (top left) point of the outer border.
            Point pt1 = rectBorder.Location;

            // The second point of the outer border.
            Point pt2 = new Point(
                rectBorder.Right - 1,
                rectBorder.Top);

            // The third point of the outer border.
            Point pt3 = new Point(
                rectBorder.Right,
                rectBorder.Top);

            // The fourth point of the outer border.
            Point pt4 = new Point(
                rectBorder.Left + 1,
                rectBorder.Top + 1);

            // The fifth point of the outer border.
            Point pt5 = new Point(
                rectBorder.Right - 2,
                rectBorder.Top + 1);

            // The sixth point of the outer border.
            Point pt6 = new Point(
                rectBorder.Right - 1,
                rectBorder.Top + 1);

            // The seventh point of the outer border.
            Point pt7 = new Point(
                rectBorder.Left + 1,
                rectBorder.Bottom - 2);

            // The eighth point of the outer border.
            Point pt8 = new Point(
                rectBorder.Left,
                rectBorder.Bottom - 1);

            // The ninth point of the outer border.
            Point pt9 = new Point(
                rectBorder.Left + 1,
                rectBorder.Bottom - 1);

            // The tenth point of the outer border.
            Point pt10 = new Point(
                rectBorder.Right - 1,
                rectBorder.Bottom - 1);

            // The eleventh point of the outer border.
            Point pt11 = new Point(
                rectBorder.Left,
                rectBorder.Bottom);

            // The twelfth point of the outer border.
            Point pt12 = new Point(
                rectBorder.Right,
                rectBorder.Bottom);

            Pen lightLightPen = GetLightLightPen(ref drawParams);
            Pen lightPen = GetLightPen(ref drawParams);
            Pen darkPen = GetDarkPen(ref drawParams);
            Pen darkDarkPen = GetDarkDarkPen(ref drawParams);
            // For the inset look, dark pens go on the top and left (darkest inside) and light pens
            // on the bottom and right, so the area appears sunken.
            drawParams.Graphics.DrawLine(darkDarkPen, pt4, pt5);
            drawParams.Graphics.DrawLine(darkDarkPen, pt4, pt7);
            drawParams.Graphics.DrawLine(darkPen, pt1, pt2);
            drawParams.Graphics.DrawLine(darkPen, pt1, pt8);
            drawParams.Graphics.DrawLine(lightPen, pt9, pt10);
            drawParams.Graphics.DrawLine(lightPen, pt10, pt6);
            drawParams.Graphics.DrawLine(lightLightPen, pt11, pt12);
            drawParams.Graphics.DrawLine(lightLightPen, pt12, pt3);
        }

        #endregion // DrawRectangularInsetBorders

        #region DrawRectangularRaisedBorders

        private void DrawRectangularRaisedBorders(ref UIElementDrawParams drawParams)
        {
            Rectangle rectBorder = new Rectangle(
                this.Rect.X + 1,
                this.Rect.Y + 1,
                this.Rect.Width - 4,
                this.Rect.Height - 3);

            // The outer border will be of 2 width.
            // The first (top left) point of the outer border.
            Point pt1 = rectBorder.Location;

            // The second point of the outer border.
            Point pt2 = new Point(
                rectBorder.Right - 1,
                rectBorder.Top);

            // The third point of the outer border.
            Point pt3 = new Point(
                rectBorder.Right,
                rectBorder.Top);

            // The fourth point of the outer border.
            Point pt4 = new Point(
                rectBorder.Left + 1,
                rectBorder.Top + 1);

            // The fifth point of the outer border.
            Point pt5 = new Point(
                rectBorder.Right - 2,
                rectBorder.Top + 1);

            // The sixth point of the outer border.
            Point pt6 = new Point(
                rectBorder.Right - 1,
                rectBorder.Top + 1);

            // The seventh point of the outer border.
            Point pt7 = new Point(
                rectBorder.Left + 1,
                rectBorder.Bottom - 2);

            // The eighth point of the outer border.
            Point pt8 = new Point(
                rectBorder.Left,
                rectBorder.Bottom - 1);

            // The ninth point of the outer border.
            Point pt9 = new Point(
                rectBorder.Left + 1,
                rectBorder.Bottom - 1);

            // The tenth point of the outer border.
            Point pt10 = new Point(
                rectBorder.Right - 1,
                rectBorder.Bottom - 1);

            // The eleventh point of the outer border.
            Point pt11 = new Point(
                rectBorder.Left,
                rectBorder.Bottom);

            // The twelfth point of the outer border.
            Point pt12 = new Point(
                rectBorder.Right,
                rectBorder.Bottom);

            Pen lightLightPen = GetLightLightPen(ref drawParams);
            Pen lightPen = GetLightPen(ref drawParams);
            Pen darkPen = GetDarkPen(ref drawParams);
            Pen darkDarkPen = GetDarkDarkPen(ref drawParams);
            // The same points as the inset style with the pens swapped, so the area appears
            // raised.
            drawParams.Graphics.DrawLine(lightLightPen, pt4, pt5);
            drawParams.Graphics.DrawLine(lightLightPen, pt4, pt7);
            drawParams.Graphics.DrawLine(lightPen, pt1, pt2);
            drawParams.Graphics.DrawLine(lightPen, pt1, pt8);
            drawParams.Graphics.DrawLine(darkPen, pt9, pt10);
            drawParams.Graphics.DrawLine(darkPen, pt10, pt6);
            drawParams.Graphics.DrawLine(darkDarkPen, pt11, pt12);
            drawParams.Graphics.DrawLine(darkDarkPen, pt12, pt3);
        }

        #endregion // DrawRectangularRaisedBorders

        #region DrawRoundedBorders

        private void DrawRoundedBorders(ref UIElementDrawParams drawParams)
        {
            // First draw the top line.
            Point ptEnd;
            Point ptStart;
            GetStartAndEndPointsForOuterSolidLine(out ptStart, out ptEnd, Border3DSide.Top);
            // Each straight edge is cut 2 pixels short at both ends; short diagonal steps then
            // fill the corners, matching the triangles cut from the background region.
            ptStart.Offset(2, 0);   // Cut off the corners.
            ptEnd.Offset(-2, 0);    // Cut off the corners.
            DrawSolidLine(ref drawParams, ptStart, ptEnd, Border3DSide.Top);
            // A 1-pixel-long line drops from the end of the top edge to start the top-right corner
            // step.
            ptStart = ptEnd;
            ptStart.Offset(0, 1);   // Use another pixel outside the area to be drawn.
            DrawSolidLine(ref drawParams, ptStart, ptEnd, Border3DSide.Top);

            // Draw the top right horizontal line.
            ptStart.Offset(1, 1);
            ptEnd.Offset(1, 1);
            DrawSolidLine(ref drawParams, ptStart, ptEnd, Border3DSide.Right);

            // Draw the right sides' vertical lines.
            GetStartAndEndPointsForOuterSolidLine(out ptStart, out ptEnd, Border3DSide.Right);
            ptStart.Offset(0, -2);  // Cut off the corners.
            ptEnd.Offset(0, 2);     // Cut off the corners.
            DrawSolidLine(ref drawParams, ptStart, ptEnd, Border3DSide.Right);
            ptEnd = ptStart;
            ptEnd.Offset(-1, 0);    // Use another pixel outside the area to be drawn.
            ptStart.Offset(-1, 1);
            DrawSolidLine(ref drawParams, ptStart, ptEnd, Border3DSide.Right);

            // Draw bottom right horizontal line.
            ptStart.Offset(-1, 1);
            ptEnd.Offset(-1, 1);
            DrawSolidLine(ref drawParams, ptStart, ptEnd, Border3DSide.Bottom);

            // Draw the bottom sides' horizontal lines.
            GetStartAndEndPointsForOuterSolidLine(out ptStart, out ptEnd, Border3DSide.Bottom);
            ptStart.Offset(2, 0);   // Cut off the corners.
            ptEnd.Offset(-2, 0);    // Cut off the corners.
            DrawSolidLine(ref drawParams, ptStart, ptEnd, Border3DSide.Bottom);
            ptEnd = ptStart;
            ptEnd.Offset(0, -1);    // Use another pixel outside the area to be drawn.
            DrawSolidLine(ref drawParams, ptStart, ptEnd, Border3DSide.Bottom);

            // Draw bottom left horizontal line.
            ptStart.Offset(-1, -1);
            ptEnd.Offset(-1, -1);
            DrawSolidLine(ref drawParams, ptStart, ptEnd, Border3DSide.Left);

            // Draw the left sides' vertical lines.
            GetStartAndEndPointsForOuterSolidLine(out ptStart, out ptEnd, Border3DSide.Left);
            ptStart.Offset(0, 2);   // Cut off the corners.
            ptEnd.Offset(0, -2);    // Cut off the corners.
            DrawSolidLine(ref drawParams, ptStart, ptEnd, Border3DSide.Left);
            ptEnd = ptStart;
            ptEnd.Offset(1, -1);    // Use another pixel outside the area to be drawn.
            ptStart.Offset(1, 0);
            DrawSolidLine(ref drawParams, ptStart, ptEnd, Border3DSide.Left);

            // Draw the top left horizontal line.
            ptStart.Offset(1, -1);
            ptEnd.Offset(1, -1);
            DrawSolidLine(ref drawParams, ptStart, ptEnd, Border3DSide.Top);
        }
        #endregion // DrawRoundedBorders

        #endregion // DrawRectangularBorders

        #region DrawSolidBorders

        #region DrawHeaderSolidBorder

        private void DrawHeaderSolidBorders(ref UIElementDrawParams drawParams)
        {
            this.DrawSolidBordersHelper(ref drawParams, this.BorderSides);
        }

        #endregion // DrawHeaderSolidBorder

        #region DrawParallelSolidBorders

        private void DrawParallelSolidBorders(ref UIElementDrawParams drawParams)
        {
            if (GroupBox.HeaderIsHorizontal)
            {
                this.DrawSolidBordersHelper(ref drawParams, Border3DSide.Top);
                this.DrawSolidBordersHelper(ref drawParams, Border3DSide.Bottom);
            }
            else
            {
                this.DrawSolidBordersHelper(ref drawParams, Border3DSide.Left);
                this.DrawSolidBordersHelper(ref drawParams, Border3DSide.Right);
            }
        }
        #endregion // DrawParallelSolidBorders

        #region DrawRectangularSolidBorders

        private void DrawRectangularSolidBorders(ref UIElementDrawParams drawParams)
        {
            Border3DSide[] borderSides = new Border3DSide[]
            {
                Border3DSide.Top, Border3DSide.Right, 
                Border3DSide.Bottom, Border3DSide.Left
            };

            foreach (Border3DSide borderSide in borderSides)
                DrawSolidBordersHelper(ref drawParams, borderSide);
        }

        #endregion //  DrawRectangularSolidBorders

        #region DrawSolidBordersHelper

        private void DrawSolidBordersHelper(
            ref UIElementDrawParams drawParams,
            Border3DSide borderSide)
        {
            // Get the start and end points for the border line drawn.
            Point ptStart, ptEnd;
            GetStartAndEndPointsForOuterSolidLine(out ptStart, out ptEnd, borderSide);

            // Get the pen to use for the solid color. This should be one of the pens
            // that is specific to the current border style. This method will return
            // the pen using preference in a certain order, including checking for non-empty/transparent
            // borders colors explicitly specific to the element or group box.
            Pen pen = this.GetSolidPenToDrawStyledBorderWith(ref drawParams, borderSide);

            // Draw the line with the chosen pen.
            DrawSolidLine(ref drawParams, ptStart, ptEnd, borderSide, pen);
        }

        private void DrawSolidLine(
            ref UIElementDrawParams drawParams,
            Point ptStart,
            Point ptEnd,
            Border3DSide borderSide)
        {
            DrawSolidLine(ref drawParams, ptStart, ptEnd, borderSide, null);
        }

        private void DrawSolidLine(
            ref UIElementDrawParams drawParams,
            Point ptStart,
            Point ptEnd,
            Border3DSide borderSide,
            Pen pen)
        {
            // A null pen means the pen is chosen per side, so styled view styles can shade each
            // side differently.
            if (pen == null)
                pen = GetSolidPenToDrawStyledBorderWith(ref drawParams, borderSide);

            drawParams.Graphics.DrawLine(pen, ptStart, ptEnd);
        }
        #endregion // DrawSolidBordersHelper

        #region GetSolidPenToDrawStyledBorderWith
        /// <summary>
        /// Helper method which is used to get the correct solid pen to use to draw the border solid lines with.
        /// </summary>
        private Pen GetSolidPenToDrawStyledBorderWith(ref UIElementDrawParams drawParams, Border3DSide borderSide)
        {
            Pen pen = null;

            if (this.GroupBox != null)
            {
                // If the element's border color is empty or transparent then we might be 
                // looking to draw with different pens specific to certain view styles.
                //
                if (drawParams.AppearanceData.BorderColor.IsEmpty ||
                    drawParams.AppearanceData.BorderColor == Color.Transparent)
                {
                    // These view styles give the right and bottom a dark pen and the left and top
                    // a light pen, but only when no explicit border colour is set.
                    if (GroupBox.ViewStyle == GroupBoxViewStyle.Office2003 ||
                        GroupBox.ViewStyle == GroupBoxViewStyle.VisualStudio2005)
                    {
                        // Get the pen based on the Border3DSide that we are going to draw with
                        // that pen.
                        //
                        if (borderSide == Border3DSide.Right || borderSide == Border3DSide.Bottom)
                        {
                            pen = GroupBox.ViewStyle == GroupBoxViewStyle.Office2003
                                ? GroupBoxUtil.GetOffice2003DarkPen(ref drawParams)
                                : GroupBoxUtil.GetVisualStudio2005DarkPen(ref drawParams);
                        }
                        else if (borderSide == Border3DSide.Left || borderSide == Border3DSide.Top)
                        {
                            pen = GroupBox.ViewStyle == GroupBoxViewStyle.Office2003
                                ? GroupBoxUtil.GetOffice2003LightPen(ref drawParams)
                                : GroupBoxUtil.GetVisualStudio2005LightPen(ref drawParams);
                        }                        
                    }
                }
            }

            // If we don't have a pen yet, we want to use the one that's specific to the element or objects
            // in the element's heirarchy.
            //
            if (pen == null)
                pen = drawParams.GetPen(DrawCache.PenType.SolidBorder, drawParams.AppearanceData.BorderColor);

            // Default to system one if all else fails.
            if (pen == null)
                pen = SystemPens.WindowFrame;

            return pen;
        }
        #endregion //GetSolidPenToDrawStyledBorderWith

        #endregion // DrawSolidBorders
		#endregion // Helpers

		#endregion // DrawBorders
		#endregion // Drawing
		#region Resolve Appearance

		/// <summary>
		/// Called to set appearance data. Object sets only the properties specified in the passed in 
		/// property flags.
		/// </summary>
		/// <param name="appearance">AppearanceData object. This object's appearance properties will be set as well as the appearance property flags.</param>
		/// <param name="requestedProps">Value indicating what appearance properties are being requested. One or more flags may be set requesting different appearance properties.</param>
		protected override void InitAppearance(ref AppearanceData appearance, ref AppearancePropFlags requestedProps)
		{
			GroupBox.ResolveContentAreaAppearance(ref appearance, ref requestedProps);
		}

		#endregion // Resolve Appearance

		/// <summary>
		/// True if the element's child elements should be clipped based on their rect.
		/// </summary>
		protected override bool ClipSelf { get { return true; } }

		#endregion Base Class Overrides

		#region Props

		internal GroupBoxContentAreaUIElement ContentArea { get { return this.Parent as GroupBoxContentAreaUIElement; } }
		/// <summary>
		/// The cast is not checked for null here, unlike ContentArea, so this throws if the parent
		/// is not a GroupBoxContentAreaUIElement.
		/// </summary>
		internal UltraGroupBox GroupBox { get { return (this.Parent as GroupBoxContentAreaUIElement).GroupBox; } }

		#endregion // Props
	}
}
