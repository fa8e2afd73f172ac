using System;
using System.Drawing;
using System.Windows.Forms;

using Infragistics.Shared;
using Infragistics.Win.UltraWinScrollBar;
using Infragistics.Win;

namespace Infragistics.Win.UltraWinTabs
{
	/// <summary>
	/// An element used to display/provide functionality similar to a spin button control.
	/// </summary>
	public class TabScrollButtonUIElement : SpinButtonUIElement
	{
		/// <summary>
		/// Initializes a new <b>TabScrollButtonUIElement</b>.
		/// </summary>
		/// <param name="orientation">Spin button orientation</param>
		/// <param name="parent">The parent <see cref="UIElement"/> to this element.</param>
		public TabScrollButtonUIElement( Orientation orientation, UIElement parent ) : this( orientation, parent, 100, 400 )
		{
		}

		private ScrollBarUIElement	scrollBarElement = null;

		private AccessibleObject	accessibleObject = null;

		/// <summary>
		/// Initializes a new <b>TabScrollButtonUIElement</b>.
		/// </summary>
		/// <param name="orientation">Spin button orientation</param>
		/// <param name="parent">The parent <see cref="UIElement"/> to this element.</param>
		/// <param name="autoRepeatDelay">Sets the time interval between which the element will automatically repeat the 'click' while the mouse is pressed over the button.</param>
		/// <param name="initialDelay">Sets the time interval before which the element will automatically begin repeating the 'click'</param>
		public TabScrollButtonUIElement( Orientation orientation, UIElement parent, int autoRepeatDelay, int initialDelay ) : 
			base( orientation, parent, autoRepeatDelay, initialDelay )
		{

		}

		/// <summary>
		/// The sub object associated with this element.
		/// </summary>
		public TabManager TabManager { get { return this.GetContext( typeof(TabManager), true ) as TabManager; } }

		/// <summary>
		/// Gets a <see cref="UIElementButtonStyle"/> enumeration that specifies the style of button that the spin buttons uses in button mode.
		/// </summary>
		protected internal override UIElementButtonStyle ButtonStyle
		{
			get
			{
				TabManager tabMgr = this.TabManager;

				if ( null != tabMgr )
					return tabMgr.ScrollButtonStyleResolved;

				// Without a TabManager, the spin button's own default style is used.
				return base.ButtonStyle;
			}
		}

		/// <summary>
		/// Overridden. Returns the contained element (ScrollBarUIElement) child element.
		/// </summary>
		protected override UIElement ContainedElement
		{
			get
			{
				// The thumb track is shown only when the resolved button types include the Thumb
				// flag. Returning null leaves the base element to lay out the arrow buttons alone.
				if ( ScrollButtonTypes.Thumb != ( this.TabManager.ScrollButtonTypesResolved & ScrollButtonTypes.Thumb ) )
					return null;

				return this.ScrollBarElement;
			}
		}

		private ScrollBarUIElement ScrollBarElement
		{
			get
			{
				// Created once and reused afterwards; it stays null while there is no TabManager.
				if ( null == this.scrollBarElement && null != this.TabManager )
					this.scrollBarElement = new ScrollBarUIElement( this, this.TabManager.ScrollBarInfo );
				
				// The thumb's button style is copied onto ScrollBarInfo on every access, not only
				// at creation, so a changed ScrollThumbButtonStyle reaches the thumb on the next
				// layout.
				this.TabManager.ScrollBarInfo.ButtonStyle = this.TabManager.ScrollThumbButtonStyle;

				return this.scrollBarElement;
			}
		}

		/// <summary>
		/// Overridden. Called when the spin button is clicked.
		/// </summary>
		protected override void SpinButtonClick( ScrollButton direction, SpinButtonTypes spinButtonType )
		{
			TabManager tabMgr = this.TabManager;
			// A missing or disposed manager turns the click into a no-op instead of scrolling tabs
			// that no longer exist.
			if ( null == tabMgr || tabMgr.Disposed )
				return;

			tabMgr.Spin( direction, spinButtonType );
		}

		/// <summary>
		/// Overridden. Called to determine if the spin button should be enabled.
		/// </summary>
		/// <param name="direction">Indicates whether we are spinning up or down</param>
		/// <param name="spinButtonType">Indicates whether we are spinning the left, right, or thumb button</param>
		protected override bool CanSpin( ScrollButton direction, SpinButtonTypes spinButtonType )
		{
			TabManager tabMgr = this.TabManager;
			// With no usable manager, the buttons report that they cannot spin, so they are shown
			// disabled.
			if ( null == tabMgr || tabMgr.Disposed )
				return false;

			return tabMgr.CanSpin( direction, spinButtonType );
		}

		internal void Reset( Orientation orientation )
		{
				// Only the orientation changes here; the cached scroll bar and accessibility
				// objects are kept.
				this.Orientation = orientation;
		}

		/// <summary>
		/// Overridden. Initializes the specified the appearance structure.
		/// </summary>
		/// <param name="requestedProps">Flags indicating what properties are being requested.</param>
		/// <param name="appearance">Structure being initialized</param>
		protected override void InitAppearance( ref AppearanceData appearance, ref AppearancePropFlags requestedProps )
		{
			TabManager tabMgr = this.TabManager;
			if ( null != tabMgr )
				tabMgr.ResolveScrollButtonAppearance( ref appearance, ref requestedProps );

			// There is some default padding that some of the app-styled elements (such as button style of the
			// scroll tabs of tab group and group-by area control) apply. So always set the BackColor to
			// Transparent if it wasn't set. Do this after the code for ResolveScrollButtonAppearance that
			// resolves the default look styles was called.
			// 
			if ( 0 != ( AppearancePropFlags.BackColor & requestedProps ) && ! appearance.HasPropertyBeenSet( AppearancePropFlags.BackColor ) )
			{
				appearance.BackColor = Color.Transparent;
				// Removing BackColor from the requested flags marks it as resolved, so later
				// stages of appearance resolution will not supply a different back color.
				requestedProps &= ~AppearancePropFlags.BackColor;
			}
		}

		/// <summary>
		/// Overridden. Draws the parts of the button element drawn by the XP theme.
		/// </summary>
		protected internal override bool DrawThemedSpinButton( ref UIElementDrawParams drawParams )
		{
			SpinScrollButtonUIElement buttonElement = drawParams.Element as SpinScrollButtonUIElement;

			if ( null != buttonElement )
			{
				// Left and Right buttons belong to a horizontal strip; every other direction is
				// treated as vertical.
				Orientation orientation = ( ScrollButton.Left == buttonElement.Direction || ScrollButton.Right == buttonElement.Direction ) ?
					Orientation.Horizontal : Orientation.Vertical;

				// If the theme cannot draw the button background, return false so the caller falls
				// back to non-themed drawing. The arrow is then not drawn here either.
				if ( !XPThemes.ScrollBar.DrawScrollThumb(  orientation, ref drawParams, buttonElement.Rect, drawParams.InvalidRect, buttonElement.ButtonState, false ) )
					return false;

				TabManager tabMgr = this.TabManager;
				// Passing true selects the themed drawing path. The image offset is empty because
				// this path applies no pressed-state shift.
				tabMgr.DrawScrollButton( ref drawParams, buttonElement.Rect, buttonElement.SpinButtonType, buttonElement.Direction, true, Point.Empty );

				return true;
			}

			return base.DrawThemedSpinButton( ref drawParams );
		}

		/// <summary>
		/// Overridden. Draws the foreground of the spin button.
		/// </summary>
		protected internal override bool DrawSpinButtonForeground( ref UIElementDrawParams drawParams )
		{
			SpinScrollButtonUIElement buttonElement = drawParams.Element as SpinScrollButtonUIElement;

			if ( null != buttonElement )
			{
					// The arrow image is shifted by an offset that depends on the button state and
					// style. This lets a pressed button show its image displaced.
					Size size = DrawCache.GetButtonImageOffset( buttonElement.ButtonState, this.ButtonStyle, buttonElement.ButtonType );
					Point imageOffset = new Point( size.Width, size.Height );

					TabManager tabMgr = this.TabManager;
					tabMgr.DrawScrollButton( ref drawParams, buttonElement.Rect, buttonElement.SpinButtonType, 
						buttonElement.Direction, false, imageOffset );

					return true;
			}

			// Returning false signals that nothing was drawn for elements that are not scroll
			// buttons.
			return false;
		}

		/// <summary>
		/// Overridden. Used to position any child elements that this element may have.
		/// </summary>
		protected override void PositionChildElements()
		{
			base.PositionChildElements();

			// Set the tooltip provider on the scroll buttons.
			// 
			foreach ( UIElement element2 in this.ChildElements )
			{
				// This runs after the base has positioned the children, so the scroll buttons
				// present at that point receive the tab manager's tooltip provider.
				if ( element2 is SpinScrollButtonUIElement )
					element2.ToolTipItem = this.TabManager.ToolTipProvider;
			}
		}

		/// <summary>
		/// Overridden. Returns the extent of the element that contains all the buttons.
		/// </summary>
		/// <param name="buttonCount">Buttons count.</param>
		/// <param name="totalExtent">Total extent of available space.</param>
		/// <returns>Element of the contained element</returns>
		protected override int GetContainedElementExtent( int buttonCount, int totalExtent )
		{
			// The space reserved for the thumb track comes from the TabManager, and is 0 when
			// there is none.
			return null != this.TabManager ? this.TabManager.ScrollTrackExtentResolved : 0;
		}

		#region Accessibility Related

		/// <summary>
		/// Creates an accessibility object for this UIElement.
		/// </summary>
		protected virtual AccessibleObject CreateAccessibilityInstance()
		{
			// Spin button is the default role; a scroll bar role is used when the resolved check
			// on the Thumb flag matches.
			AccessibleRole ar = AccessibleRole.SpinButton;

			if ( ScrollButtonTypes.Thumb == ( this.TabManager.ScrollButtonTypesResolved & ScrollButtonTypes.Thumb ) )
			{
				ar = AccessibleRole.ScrollBar;
			}

			return new UIElementAccessibleObject
				( this, ar, "TabScrollButton Area" ).AccessibleObject;
		}

		/// <summary>
		/// Returns an object which provides Active Accessibility services for the ScrollTrack.
		/// </summary>
		public override AccessibleObject AccessibilityInstance
		{
			get
			{
				// Created on first request and cached, so accessibility clients always get the
				// same instance for this element.
				if ( null == this.accessibleObject )
					this.accessibleObject = this.CreateAccessibilityInstance( );

				return this.accessibleObject;
			}
		}

		/// <summary>
		/// Returns true since this element is exposed to accessibility clients.
		/// </summary>
		public override bool IsAccessibleElement
		{
			get
			{
				return true;
			}
		}

		#endregion // Accessibility Related
	}
}
