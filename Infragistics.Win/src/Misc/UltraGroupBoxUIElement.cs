using System;
using System.Collections.Generic;
using System.Text;
using System.Drawing;
using Infragistics.Win;
using System.Diagnostics.CodeAnalysis;

namespace Infragistics.Win.Misc
{
    /// <summary>
    /// UI element of an <see cref="UltraGroupBox"/> control.
    /// </summary>
    public class UltraGroupBoxUIElement : ControlUIElementBase
    {
        #region Private/Internal Members

        private GroupBoxHeaderUIElement groupBoxHeaderUIElement = null;
        private GroupBoxContentAreaUIElement groupBoxContentAreaUIElement = null;
        private Size captionSize = Size.Empty;

        #endregion // Private Members

        #region Constructor

        /// <summary>
        /// Initializes a new UltraGroupBoxUIElement instance.
        /// </summary>
        /// <param name="groupBoxControl">The associated groupbox control.</param>
        public UltraGroupBoxUIElement(UltraControlBase groupBoxControl)
            : base(groupBoxControl, groupBoxControl)
        {
        }

        #endregion // Constructor

        #region Base Class Overrides

        #region GroupBox

        /// <summary>
        /// Gets the associated groupboxcontrol.
        /// </summary>
        public UltraGroupBox GroupBox
        {
            get { return this.Control as UltraGroupBox; }
        }

        #endregion // GroupBox

        #region InitAppearance

        /// <summary>
        /// Initializes the appearance object.
        /// </summary>
        /// <param name="appearance">Resolved appearance object.</param>
        /// <param name="requestedProps">Resolved appearance properties.</param>
        protected override void InitAppearance(ref AppearanceData appearance, ref AppearancePropFlags requestedProps)
        {
            if (this.GroupBox != null)
                this.GroupBox.ResolveAppearance(ref appearance, ref requestedProps);

            base.InitAppearance(ref appearance, ref requestedProps);
        }

        #endregion // InitAppearance

        #region PositionChildElements

        /// <summary>
        /// Positions child elements.
        /// </summary>
        protected override void PositionChildElements()
        {
            // Children are rebuilt on every layout pass; the header and content area objects
            // themselves are cached and reused.
            this.ChildElements.Clear();

            UltraGroupBox groupBox = this.GroupBox;
            GroupBoxHeaderUIElement header = this.Header;
            GroupBoxContentAreaUIElement contentArea = this.ContentArea;

            if (groupBox == null || header == null || contentArea == null)
                return;

            // Order matters: the content area starts at the full client rectangle, the header is
            // sized from it, the content area is then shrunk for the header, and finally the
            // header is placed against the shrunk content area.
            ConfigureContentArea(groupBox, contentArea);
            DetermineHeaderSize(groupBox, contentArea, header);
            AdjustContentAreaSizeAndLocation(groupBox, contentArea, header);
            AdjustHeaderLocation(groupBox, contentArea, header);

            // The header is added last so it is drawn over the content area border where the two
            // overlap.
            this.ChildElements.Add(contentArea);
            this.ChildElements.Add(header);
        }

        #endregion // PositionChildElements

        #endregion // Base Class Overrides

        #region Internal Methods

        #region CaptionSize

        /// <summary>
        /// Property - caption size (width and height).
        /// </summary>
        internal Size CaptionSize
        {
            get
            {
                return this.captionSize;
            }
        }

        #endregion // CaptionSize

        #region ContentArea

        /// <summary>
        /// Child content area element.
        /// </summary>
        internal GroupBoxContentAreaUIElement ContentArea
        {
            get
            {
                // Created lazily and cached, so the same element instance survives across layout
                // passes.
                if (null == this.groupBoxContentAreaUIElement)
                    this.groupBoxContentAreaUIElement = new GroupBoxContentAreaUIElement(this);

                return this.groupBoxContentAreaUIElement;
            }
        }

        #endregion // ContentArea

        #region Header

        /// <summary>
        /// Child header element.
        /// </summary>
        internal GroupBoxHeaderUIElement Header
        {
            get
            {
                if (null == this.groupBoxHeaderUIElement)
                    this.groupBoxHeaderUIElement = new GroupBoxHeaderUIElement(this);

                return this.groupBoxHeaderUIElement;
            }
        }

        #endregion // Header

        #endregion // Internal Methods

        #region Private Methods

        #region AdjustContentAreaSizeAndLocation

        private void AdjustContentAreaSizeAndLocation(UltraGroupBox groupBox, GroupBoxContentAreaUIElement contentArea, GroupBoxHeaderUIElement header)
        {
            // A header inside the border takes no space outside it, so the content area keeps the
            // full client rectangle.
            if (groupBox.HeaderIsInsideBorder)
                return;

            // Determine the size of the deflation.
            //
            Size deflateSize = CalculateDeflationSizeForContentArea(groupBox, header.Rect.Size);

            // Determine the actual necessary size of the content.
            //
            Rectangle contentAreaRect = contentArea.Rect;
            contentAreaRect.Width -= deflateSize.Width;
            contentAreaRect.Height -= deflateSize.Height;

            // Make certain that the groupbox is big enough to provide the specified
            // look and feel properties.
            //
            int minimumBorderSize = groupBox.BorderWidth + 1;

            // The height couldn't simply be too small, so chomp back at the specified
            // side until the a size is hit where the specified look and feel properties
            // can be achieved.
            //
            if (contentAreaRect.Height < minimumBorderSize)
            {
                // Reduces the deflation by the shortfall so the later offset moves the content by
                // less. For example height 0 with minimum 2 cuts the deflation by 2.
                deflateSize.Height -= (minimumBorderSize - contentAreaRect.Height);
                contentAreaRect.Height = minimumBorderSize;
            }
            else if (contentAreaRect.Width < minimumBorderSize)
            {
                deflateSize.Width -= (minimumBorderSize - contentAreaRect.Width);
                contentAreaRect.Width = minimumBorderSize;
            }

            // A top or left header pushes the content away from it; for a bottom or right header
            // the shrink alone leaves the room at the far edge.
            if (groupBox.HeaderIsOnTop || groupBox.HeaderIsOnLeft)
                contentAreaRect.Offset(deflateSize.Width, deflateSize.Height);

            // Perform the adjusting.
            //
            contentArea.Rect = contentAreaRect;
        }
        #endregion // AdjustContentAreaSizeAndLocation

        #region AdjustHeaderLocation

        private void AdjustHeaderLocation(UltraGroupBox groupBox, GroupBoxContentAreaUIElement contentArea, GroupBoxHeaderUIElement header)
        {
            if (groupBox.HeaderIsHorizontal)
                AdjustHorizontalHeaderLocation(groupBox, contentArea, header);
            else
                AdjustVerticalHeaderLocation(groupBox, contentArea, header);

            if (groupBox.HeaderIsInsideBorder)
                AdjustHeaderLocationWhenInsideBorder(groupBox, contentArea, header);
        }

        #endregion // AdjustHeaderLocation

        #region AdjustHeaderLocationWhenInsideBorder

        private void AdjustHeaderLocationWhenInsideBorder(UltraGroupBox groupBox, GroupBoxContentAreaUIElement contentArea, GroupBoxHeaderUIElement header)
        {
            // Get the current location and size values.
            //
            Rectangle headerRect = header.Rect;

            //If the rounded border style is used give up any futher calculation as we don't need it. We
            //will use the rounded header element to cover the groupbox border in the header area. BR08280
            if (groupBox.ViewStyle == GroupBoxViewStyle.Office2003 ||
				groupBox.ViewStyle == GroupBoxViewStyle.VisualStudio2005 )
            {
                
                // In these view styles a rounded border is covered by the rounded header element
                // itself, so no inset is applied.
                if (groupBox.BorderStyleResolved == GroupBoxBorderStyle.Rounded)
                {
                    return;
                }
            }

            // Adjust for the border being the same size as the header.
            //
            if (groupBox.BordersAreRectangular)
            {
                // Narrows the header by the border width on each end so it stays inside a
                // rectangular border.
                if (groupBox.HeaderIsHorizontal)
                    headerRect.Inflate(-groupBox.BorderWidth, 0);
                else
                    headerRect.Inflate(0, -groupBox.BorderWidth);
            }

            // Adjust for the cut out offset.
            //
            if (groupBox.HeaderIsHorizontal)
            {
                // Moves the header inward past the border plus the configured offset, toward the
                // content for top and left, back toward it for bottom and right.
                if (groupBox.HeaderIsOnTop)
                    headerRect.Offset(0, groupBox.BorderWidth + groupBox.HeaderInsideBorderOffset);
                else
                    headerRect.Offset(0, -groupBox.BorderWidth - groupBox.HeaderInsideBorderOffset);
            }
            else
            {
                if (groupBox.HeaderIsOnLeft)
                    headerRect.Offset(groupBox.BorderWidth + groupBox.HeaderInsideBorderOffset, 0);
                else
                    headerRect.Offset(-groupBox.BorderWidth - groupBox.HeaderInsideBorderOffset, 0);
            }

            // After the specifed adjustments have been made, perform the offsetting.
            //
            header.Rect = headerRect;
        }

        #endregion // AdjustHeaderLocationWhenInsideBorder

        #region AdjustHorizontalHeaderLocation

        private void AdjustHorizontalHeaderLocation(UltraGroupBox groupBox, GroupBoxContentAreaUIElement contentArea, GroupBoxHeaderUIElement header)
        {
            // Horizontal Caption Offset.
            //
            if (!groupBox.HeaderSpansEntireContentArea)
                header.Offset(GroupBoxUtil.CaptionOffset, 0);
            else
                header.Offset(1, 0);

            // Vertical Caption Offset.
            //
            if (groupBox.HeaderIsOnBottom)
            {
                // Aligns the header's bottom with the client bottom, whatever its current top.
                int bottom = groupBox.ClientRectangle.Bottom - header.Rect.Height;

                int offsetAmount = bottom - header.Rect.Top;
                header.Offset(0, offsetAmount);
            }
        }

        #endregion // AdjustHorizontalHeaderLocation

        #region AdjustVerticalHeaderLocation

        private void AdjustVerticalHeaderLocation(UltraGroupBox groupBox, GroupBoxContentAreaUIElement contentArea, GroupBoxHeaderUIElement header)
        {
            // Vertical Caption Offset.
            //
            if (!groupBox.HeaderSpansEntireContentArea)
                header.Offset(0, GroupBoxUtil.CaptionOffset);
            else
                header.Offset(0, 1);

            // Horizontal Caption Offset.
            //
            if (groupBox.HeaderIsOnRight)
            {
                // Aligns the header's right edge with the client right edge.
                int right = groupBox.ClientRectangle.Right - header.Rect.Width;

                int offsetAmount = right - header.Rect.Left;
                header.Offset(offsetAmount, 0);

                // Back up the rectangle.
                //
                header.Rect = new Rectangle(header.Rect.X, header.Rect.Y, header.Rect.Width, header.Rect.Height);
            }
        }

        #endregion // AdjustVerticalHeaderLocation

        #region CalculateDeflationSizeForContentArea

        private Size CalculateDeflationSizeForContentArea(UltraGroupBox groupBox, Size headerSize)
        {
            // Only the axis across the header is deflated; the other stays zero.
            Size deflateSize = Size.Empty;

            if (groupBox.HeaderIsHorizontal)
            {
                // A header on the border straddles it, so only half its height is taken from the
                // content. For example a 20-pixel header deflates by 10.
                if (groupBox.HeaderIsOnBorder)
                    deflateSize.Height = headerSize.Height / 2;
                else
                    deflateSize.Height = headerSize.Height + groupBox.HeaderOutsideBorderOffset;
            }
            else
            {
                if (groupBox.HeaderIsOnBorder)
                    deflateSize.Width = headerSize.Width / 2;
                else
                    deflateSize.Width = headerSize.Width + groupBox.HeaderOutsideBorderOffset;
            }

            return deflateSize;
        }

        #endregion // CalculateDeflationSizeForContentArea

        #region ConfigureContentArea

        /// <summary>
        /// The content area always starts at the full client rectangle so repeated layouts do not
        /// accumulate earlier adjustments.
        /// </summary>
        private void ConfigureContentArea(UltraGroupBox groupBox, GroupBoxContentAreaUIElement contentArea)
        {
            // Start with the entire ClientRectangle of the control, and then adjust
            // from there in subsequent methods in order to avoid "jittering" when
            // positioning these elements.
            //
            contentArea.Rect = groupBox.ClientRectangle;
        }

        #endregion // ConfigureContentArea

        #region DetermineHeaderSize

        private void DetermineHeaderSize(UltraGroupBox groupBox, GroupBoxContentAreaUIElement contentArea, GroupBoxHeaderUIElement header)
        {
            // Setting the image
            //
            AppearanceData appData = new AppearanceData();
            AppearancePropFlags requestedProps = AppearancePropFlags.AllRenderAndCursor;
            // Header appearance is resolved first, so its settings win and the group box
            // appearance fills only what is left.
            groupBox.ResolveHeaderAppearance(ref appData, ref requestedProps);
            groupBox.ResolveAppearance(ref appData, ref requestedProps);

            Size imageSize = Size.Empty;
            Image headerImage = appData.Image as Image;
            if (headerImage != null)
                imageSize = headerImage.Size;

            // Determine if the size of the header will be horizontal or vertical.
            //
            if (groupBox.HeaderIsHorizontal)
                DetermineHorizontalHeaderSize(groupBox, contentArea, header, imageSize, ref appData);
            else
                DetermineVerticalHeaderSize(groupBox, contentArea, header, imageSize, ref appData);
        }
        #endregion // DetermineHeaderSize

        #region DetermineHorizontalHeaderSize

        private void DetermineHorizontalHeaderSize(UltraGroupBox groupBox, GroupBoxContentAreaUIElement contentArea, GroupBoxHeaderUIElement header, Size imageSize, ref AppearanceData appData)
        {
            // We start with the same size as the groupbox's content area, then we
            // remove the appropriate amount based on property settings.
            //
            Size preliminarySize = contentArea.RectInsideBorders.Size;

            bool hasExpansionIndicator = groupBox.HasExpansionIndicator;

            // Width left for the caption is the content width minus everything else in the header
            // row: indicator and its offsets, outside spacing on both sides, borders when inside,
            // the image, the spanning borders, padding on both sides and the header border widths.
            if (hasExpansionIndicator)
                preliminarySize.Width = preliminarySize.Width - (groupBox.ExpansionIndicatorOffsetFromBorder + groupBox.ExpansionIndicatorOffsetFromCaption + groupBox.ExpansionIndicatorSize.Width);

            preliminarySize.Width -= groupBox.OutsideHeaderSpacing * 2;

            if (groupBox.HeaderIsInsideBorder)
                preliminarySize.Width -= groupBox.BorderWidth * 2;

            preliminarySize.Width -= imageSize.Width;

            // In addition to that, we need to add (or subtract) the
            // borders between the header and the contentArea.
            //
            if (groupBox.HeaderSpansEntireContentArea)
                preliminarySize.Width -= 2;

            preliminarySize.Width -= (groupBox.InsideHeaderCaptionPadding * 2);

            // Now compensate for the size of the borders.
            //
            UIElementBorderWidths borderWidths = DrawUtility.CalculateBorderWidths(groupBox.HeaderBorderStyleResolved);

            preliminarySize.Width -= borderWidths.Left + borderWidths.Right;

            Size captionSize = this.GetSizeOfCaption(groupBox, ref appData, preliminarySize, false);

            Rectangle proposedSize = new Rectangle(new Point(0, 0), contentArea.RectInsideBorders.Size);
            // Height fits the taller of image and caption, raised for the indicator, plus 2 for
            // the spanning borders and the header's own top and bottom border widths.
            proposedSize.Height = Math.Max(imageSize.Height, captionSize.Height);

            if (hasExpansionIndicator)
                proposedSize.Height = Math.Max(proposedSize.Height, groupBox.ExpansionIndicatorSize.Height);

            // The header width is the content width less outside spacing on both sides; a header
            // that does not span the content area is narrowed to its caption plus what was taken
            // from the preliminary width for image, indicator, padding and borders.
            proposedSize.Width -= groupBox.OutsideHeaderSpacing * 2;

            if (groupBox.HeaderSpansEntireContentArea)
                proposedSize.Width -= 2;
            else
                proposedSize.Width = Math.Min(proposedSize.Width, proposedSize.Width - preliminarySize.Width + captionSize.Width);

            proposedSize.Height += 2;

            UIElementBorderWidths widths = header.GetBorderWidths(header.BorderStyle, header.BorderSides);
            proposedSize.Height += widths.Top + widths.Bottom;

            // Assigning the size to the Headers.
            //
            header.Rect = proposedSize;
        }
        #endregion // DetermineHorizontalHeaderSize

        #region DetermineVerticalHeaderSize

        private void DetermineVerticalHeaderSize(UltraGroupBox groupBox, GroupBoxContentAreaUIElement contentArea, GroupBoxHeaderUIElement header, Size imageSize, ref AppearanceData appData)
        {
            // We start with the same size as the groupbox's content area, then we
            // remove the appropriate amount based on property settings.
            //
            Size preliminarySize = contentArea.RectInsideBorders.Size;
            bool hasExpansionIndicator = groupBox.HasExpansionIndicator;

            // Vertical counterpart of the horizontal sizing: the caption is measured against
            // remaining height, and the header's width is what fits image, caption and indicator.
            if (hasExpansionIndicator)
                preliminarySize.Height = preliminarySize.Height - (groupBox.ExpansionIndicatorOffsetFromBorder + groupBox.ExpansionIndicatorOffsetFromCaption + groupBox.ExpansionIndicatorSize.Height);
            preliminarySize.Height -= groupBox.OutsideHeaderSpacing * 2;

            if (groupBox.HeaderIsInsideBorder)
                preliminarySize.Height -= groupBox.BorderWidth * 2;
 
            preliminarySize.Height -= imageSize.Height;

            // In addition to that, we need to add (or subtract) the
            // borders between the header and the contentArea.
            //
            if (groupBox.HeaderSpansEntireContentArea)
                preliminarySize.Height -= 2;

            preliminarySize.Height -= (groupBox.InsideHeaderCaptionPadding * 2);

            // Now compensate for the size of the borders.
            //
            UIElementBorderWidths borderWidths = DrawUtility.CalculateBorderWidths(groupBox.HeaderBorderStyleResolved);

            preliminarySize.Height -= borderWidths.Top + borderWidths.Bottom;

            Size captionSize = this.GetSizeOfCaption(groupBox, ref appData, preliminarySize, true);

            Rectangle proposedSize = new Rectangle(new Point(0, 0), contentArea.RectInsideBorders.Size);

            proposedSize.Width = Math.Max(imageSize.Width, captionSize.Width);

            if (groupBox.HasExpansionIndicator)
                proposedSize.Width = Math.Max(proposedSize.Width, groupBox.ExpansionIndicatorSize.Width);

            proposedSize.Height -= groupBox.OutsideHeaderSpacing * 2;

            if (groupBox.HeaderSpansEntireContentArea)
                proposedSize.Height -= 2;
            else
                proposedSize.Height = Math.Min(proposedSize.Height, proposedSize.Height - preliminarySize.Height + captionSize.Height);

            proposedSize.Width += 2;

            UIElementBorderWidths widths = header.GetBorderWidths(header.BorderStyle, header.BorderSides);
            proposedSize.Width += widths.Left + widths.Right;

            // Assigning the size to the Headers.
            //
            header.Rect = proposedSize;
        }
        #endregion // DetermineVerticalHeaderSize

        #region GetSizeOfCaption

        private Size GetSizeOfCaption(UltraGroupBox groupBox, ref AppearanceData appData,
            Size availableSpace, bool textIsVertical)
        {
            using (Graphics graphics = groupBox.CreateGraphics())
            {
                Font font = null;

                try
                {
                    // A font created from appearance data is owned here and disposed in finally;
                    // the control's own font is never disposed.
                    font = appData.HasFontData ? appData.CreateFont(groupBox.Font) : groupBox.Font;

                    if (font == null)
                        font = groupBox.Font;

                    StringFormat format = new StringFormat();
                    if (false == groupBox.WrapText)
                        format.FormatFlags |= StringFormatFlags.NoWrap;

                    if (textIsVertical)
                        format.FormatFlags |= StringFormatFlags.DirectionVertical;

                    // Only do mnemonic interpretation if enabled, by default we do.
                    //
                    string text = groupBox.UseMnemonic ? this.CaptionTextWithAmpersandsRemoved : groupBox.Text;

                    // Wrapping measures against the available space, so a long caption grows in
                    // height; without wrapping it is measured on one unbounded line.
                    if (groupBox.WrapText)
                        captionSize = (Size.Ceiling(DrawUtility.MeasureString(graphics, text, font, availableSpace, format)));
                    else
                        captionSize = (Size.Ceiling(DrawUtility.MeasureString(graphics, text, font, Point.Empty, format)));
                }
                finally
                {
                    if (font != groupBox.Font)
                        font.Dispose();
                }
            }

            // The measured size is also kept in the captionSize field that CaptionSize returns.
            return captionSize;
        }

        #endregion // GetSizeOfCaption

        #region CaptionTextWithAmpersandsRemoved

        /// <summary>
        /// Removes mnemonic ampersands scanning from the end. An ampersand directly before a
        /// removed one is kept as literal, so a doubled "&amp;&amp;" measures as one "&amp;"; any
        /// other ampersand is removed.
        /// </summary>
        private string CaptionTextWithAmpersandsRemoved
        {
            get
            {
                System.Text.StringBuilder text = new System.Text.StringBuilder(this.GroupBox.Text);

                // First &, found from the end of the string is allowed to remain.
                bool removeChar = true;

                bool soonToBeToggled = false;

                for (int i = text.Length - 1; i >= 0; i--)
                {
                    if (text.Length == 0)
                        break;

                    if (text[i] == '&')
                    {
                        if (removeChar)
                            text.Remove(i, 1);
                        else
                            soonToBeToggled = true;

                        removeChar = soonToBeToggled;

                        if (soonToBeToggled == true)
                            soonToBeToggled = false;
                    }
                    else
                        removeChar = true;
                }

                return text.ToString();
            }
        }

        #endregion // CaptionTextWithAmpersandsRemoved

        #endregion // Private Methods
    }
}
