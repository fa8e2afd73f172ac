using System;

namespace Infragistics.Win.Pager
{
    /// <summary>
    /// Element that represents the content area of a pager
    /// </summary>
    public class PagerContentAreaUIElement : UIElement
    {


        /// <summary>
        /// Initializes a new <see cref="PagerContentAreaUIElement"/>
        /// </summary>
        public PagerContentAreaUIElement(PagerUIElement pagerElement)
            :
            base(pagerElement)
        {
        }

        private PagerInfo Pager
        {
            get
            {
                // The cast assumes a PagerUIElement ancestor exists; if none is found,
                // dereferencing the result throws rather than returning null.
                PagerUIElement element = (PagerUIElement)GetAncestor(typeof(PagerUIElement));
                return element.PagerInfo;
            }
        }

        /// <summary>
        /// Returns the border style of the element. Setting the border style is not supported
        /// because the border style is resolved from the pager.
        /// </summary>
        public override UIElementBorderStyle BorderStyle
        {
            get
            {
                PagerInfo info = Pager;
                // With no pager info the element falls back to no border, so RectInsideBorders
                // equals the full rect.
                return info != null ? info.ContentAreaBorderStyleResolved : UIElementBorderStyle.None;
            }
            set
            {
                // Throws because the style always comes from the pager; a stored value would be
                // ignored by the getter.
                throw new NotSupportedException();
            }
        }

        /// <summary>
        /// Determines whether overlapping content should be clipped
        /// </summary>
        protected override bool ClipSelf
        {
            get
            {
                PagerInfo info = Pager;
                // Clips only when a control is set but no content control is hosted, presumably
                // because the area draws that control's content itself.
                return info != null
                    && info.ContentControl == null
                    && info.Control != null;
            }
        }

        /// <summary>
        /// Draws the foreground
        /// </summary>
        protected override void DrawForeground(ref UIElementDrawParams drawParams)
        {
            PagerInfo info = Pager;
            if (info == null)
            {
                return;
            }

            // All foreground drawing is delegated to the pager info; nothing is drawn when it is
            // missing.
            info.DrawContentArea(ref drawParams);
        }

        /// <summary>
        /// Resolves the elements appearance
        /// </summary>
        protected override void InitAppearance(ref AppearanceData appearance, ref AppearancePropFlags requestedProps)
        {
            PagerInfo info = Pager;
            if (info != null)
            {
                // The pager's content area settings are resolved first, so the base call only
                // fills properties still requested.
                info.ResolveContentAreaAppearance(ref appearance, ref requestedProps);
            }

            base.InitAppearance(ref appearance, ref requestedProps);
        }

        /// <summary>
        /// Positions the child elements. Sets the bounds of the contained content control to the <see cref="UIElement.RectInsideBorders"/>
        /// of the content area element.
        /// </summary>
        protected override void PositionChildElements()
        {
            PagerInfo info = Pager;
            if (info == null)
            {
                return;
            }

            if (info.ContentControl == null)
            {
                return;
            }

            // Uses the rect inside borders so the hosted control never covers the resolved border;
            // a border style change alters this rect on the next layout.
            info.ContentControl.Bounds = this.RectInsideBorders;
        }
    }
}
