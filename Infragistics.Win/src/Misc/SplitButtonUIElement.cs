#region Using directives

using System;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using System.Drawing;
using Infragistics.Shared;
using Infragistics.Win;
using System.Security.Permissions;




#endregion // Using directives

namespace Infragistics.Win.Misc
{
	/// <summary>
	/// UI element that represents the primary button portion of a split drop down button.
	/// </summary>
	public class SplitButtonUIElement : ButtonUIElementBase
	{
		#region Private Variables

		/// <summary>
		/// Width in pixels reserved for the drop-down arrow when the control has no separate arrow
		/// element.
		/// </summary>
		private const int DropDownButtonWidth = 13;

		private ImageAndTextUIElementEx imageAndTextElement		= null;


		// Accessibility object.
		//
		private AccessibleObject accessibleObject				= null;

		#endregion // Private Variables

		#region Constructor

		/// <summary>
		/// Constructor
		/// </summary>
		public SplitButtonUIElement( DropDownButtonControlUIElement parent ) : base( parent )
		{
		}

		#endregion // Constructor

		#region ButtonStyle
        
		/// <summary>
		/// The style of the button
		/// </summary>
		public override UIElementButtonStyle ButtonStyle 
		{ 
			get
			{
				return this.SplitButton.ButtonStyleResolved;
			}				
		}

		#endregion // ButtonStyle

		#region SplitButton

		private UltraDropDownButton SplitButton
		{
			get
			{
				return this.Control as UltraDropDownButton;
			}
		}

		#endregion // SplitButton

		#region ButtonDisplayState

		private UIElementButtonState ButtonDisplayState
		{
			get
			{
				DropDownButtonControlUIElement parentElem = this.ControlElement as DropDownButtonControlUIElement;

				if ( null == parentElem )
					return this.ButtonState;
				
				return parentElem.GetPrimaryButtonState( this.ButtonState ); 
			}
		}

		#endregion // ButtonDisplayState
		
		#region ImageAndTextElement

		/// <summary>
		/// Gets the <see cref="ImageAndTextUIElementEx"/> used to position and render the text and image of the button.
		/// </summary>
		public ImageAndTextUIElementEx ImageAndTextElement
		{
			get
			{
				if ( null == this.imageAndTextElement )
					this.imageAndTextElement = new ImageAndTextUIElementEx( this );

				return this.imageAndTextElement;
			}
		}

		#endregion // ImageAndTextElement

		#region DrawsFocusRect

		/// <summary>
		/// Determines if a focus rect should be drawn when the element has focus.
		/// </summary>
		protected override bool DrawsFocusRect
		{
			get
			{
				UltraDropDownButton button = this.SplitButton;

				if ( null != button )
					return button.Focused && button.ShowFocusRect;

				return base.DrawsFocusRect;
			}
		}

		#endregion // DrawsFocusRect

		#region DefaultBackColor

		/// <summary>
		/// Default background color to use if <see cref="AppearanceData.BackColor"/> is not specified.
		/// </summary>
		protected override Color DefaultBackColor
		{
			get
			{
				return this.SplitButton.BackColor;
			}
		}

		#endregion // DefaultBackColor

		#region DefaultForeColor

		/// <summary>
		/// Default foreground color to use if <see cref="AppearanceData.ForeColor"/> is not specified.
		/// </summary>
		protected override Color DefaultForeColor
		{
			get
			{
				return this.SplitButton.ForeColor;
			}
		}

		#endregion // DefaultForeColor

		#region DrawBorders

		/// <summary>
		/// Draws the borders of the button.
		/// </summary>
		/// <param name="drawParams">Parms for draw.</param>
		protected override void DrawBorders(ref UIElementDrawParams drawParams)
		{
			drawParams.DrawButtonBorders( this.ButtonStyle, this.ButtonDisplayState,
				this.BorderSides, this.Rect, drawParams.InvalidRect, this.IsDefaultButton );
		}

		#endregion // DrawBorders

		#region DrawTheme

		/// <summary>
		/// Draws the XP theme background.
		/// </summary>
		/// <param name="drawParams">Paramters for drawing the element.</param>
		/// <returns>True if the the theme background was drawn successfully.</returns>
		protected override bool DrawTheme( ref UIElementDrawParams drawParams )
		{
			// In XP the text part of the button doesn't get themed. 
			// 
			if ( this.SplitButton.HasSplitDropDownButton )
				return XPThemes.ToolBar.DrawToolbarButton( true, false, this.ButtonDisplayState, 
					ref drawParams, this.Rect, drawParams.InvalidRect );
			else if ( XPThemes.ToolBar.DrawToolbarButton( false, true, this.ButtonDisplayState, 
				ref drawParams, this.Rect, drawParams.InvalidRect ) )
			{
				this.DrawForeground( ref drawParams );
				return true;
			}

			return false;
		}

		#endregion // DrawTheme

		#region OnButtonStateChange

		/// <summary>
		/// Invoked when the state of the element is changed. This is typically called
		/// from mouse move and mouse up and down handling to update the state of the element.
		/// </summary>
		protected override void OnButtonStateChange( )
		{
			base.OnButtonStateChange( );

			DropDownButtonControlUIElement parentElem = this.ControlElement as DropDownButtonControlUIElement;

			if ( null != parentElem )
				parentElem.NotifyButtonStateChanged( this );
		}

		#endregion // OnButtonStateChange

		#region OnControlFocus

		/// <summary>
		/// Called when the control which contains the element acquires the input
		/// focus. Note that this method will never be called if the element
		/// does not have a valid control associated with it.
		/// 
		/// </summary>
		/// <param name="controlElement">The control element corresponding to the control for which this method is being
		/// called. controlElement.Control is the control which raised the event.</param>
		protected override void OnControlFocus(ref ControlUIElementBase controlElement)
		{
			// The base implementation is not called. The focus rect is drawn
			// by DrawFocus.
			//
		}

		#endregion // OnControlFocus

		#region OnMouseDown

		/// <summary>
		/// Called when left mouse was pressed while the mouse was captured by this element.
		/// </summary>
		/// <param name="e">Mouse event parameters</param>
		/// <param name="adjustableArea">Indicates whether the event has occured in the adjustable area of the embeddable element element.</param>
		/// <param name="captureMouseForElement">If an element is returned then the mouse will be captured for that element. This ref parameter is initialized to the 
		/// UIElement that is calling this method.</param>
		/// <returns>True if the mouse needs to be captured for an element returned in the ref parameter, false otherwise.</returns>
		protected override bool OnMouseDown( MouseEventArgs e, bool adjustableArea, ref UIElement captureMouseForElement )
		{
			bool retVal = base.OnMouseDown( e, adjustableArea, ref captureMouseForElement );

			// Without a separate arrow part, pressing anywhere on this element opens the
			// drop-down, the same as the arrow part does.
			if ( !this.SplitButton.HasSplitDropDownButton )
			{
				if( captureMouseForElement == this )
					captureMouseForElement = null;

				if ( this.CanClickButton 
					&& System.Windows.Forms.MouseButtons.Left == e.Button )
				{
					this.SplitButton.DropDown();

					this.ResetButtonState();
				}
			}            
			
			return retVal;
		}

		#endregion // OnMouseDown

		#region InitAppearance

		/// <summary>
		/// Resolves the appearane for the element. Typically used by derived classes to
		/// modify the resolved appearance.
		/// </summary>
		/// <param name="appearance">Appearance data</param>
		/// <param name="requestedProps">Flags indicating which property values need to be resolved.</param>
		protected override void InitAppearance(ref AppearanceData appearance, ref AppearancePropFlags requestedProps)
		{
			// Resolve the button's display state special.
			//
			UIElementButtonState stateOld = this.buttonStateValue;
			try
			{
				this.buttonStateValue = this.ButtonDisplayState;

				this.SplitButton.ResolveAppearance( this.ButtonState, ref appearance, ref requestedProps );
				
				base.InitAppearance( ref appearance, ref requestedProps );
			}
			finally
			{
				this.buttonStateValue = stateOld;
			}
		}

		#endregion // InitAppearance

		#region PositionChildElements

		/// <summary>
		/// Initializes the position of the child elements of this element.
		/// </summary>
		protected override void PositionChildElements()
		{
			this.ChildElements.Clear();

			// The text and image are drawn by an image and text ui element.
			//
			UltraDropDownButton button = this.SplitButton;

			if ( null == button )
				return;

			ImageAndTextUIElementEx imageAndTextElement = this.ImageAndTextElement;

			imageAndTextElement.Text = button.Text;
			imageAndTextElement.DrawsImageBackground = false;
			imageAndTextElement.DrawsBackColor = false;
			imageAndTextElement.HotkeyPrefix = button.HotkeyStyle;
			imageAndTextElement.UseTextPlacement = false;
			imageAndTextElement.WrapText = button.WrapText;
			imageAndTextElement.MultiLine = true;

			imageAndTextElement.ReserveShadowSpace = button.ReserveImageShadowSpace;
			UIElementButtonState displayState = this.ButtonDisplayState;
			// Shadowing applies only when shadow space is reserved and the low two state bits
			// equal 0x02; for example a state value of 6 gives 6 & 3 = 2, so the image is
			// shadowed.
			bool shadowImage = !imageAndTextElement.ReserveShadowSpace ? false : 
				0x02 == ( (int)displayState & 0x3 );
			imageAndTextElement.ShadowImage = shadowImage;

			imageAndTextElement.Padding = button.Padding;

			AppearanceData appearance = new AppearanceData( );
			AppearancePropFlags requestedProps = AppearancePropFlags.AllRender;
			// Appearance is resolved here because the image, alignments and color map below all
			// depend on it.
			this.InitAppearance( ref appearance, ref requestedProps );

			// Pass the appearance.Image to GetImageColorMapTable().
			//
			imageAndTextElement.ImageElement.ColorMaps = button.GetImageColorMapTable( appearance.Image );

			imageAndTextElement.ImageHAlign = appearance.ImageHAlign;
			imageAndTextElement.ImageVAlign = appearance.ImageVAlign;
			imageAndTextElement.TextHAlign = appearance.TextHAlign;
			imageAndTextElement.TextVAlign = appearance.TextVAlign;

			imageAndTextElement.Image = appearance.GetImage( button.ImageList );
			imageAndTextElement.ScaledImageSize = button.GetImageSize( ref appearance );
			imageAndTextElement.ScaleImage = ScaleImage.Always;

			Rectangle textElemRect = this.RectInsideButtonBorders;
			// Room is left for the focus rectangle, which DrawFocus draws one pixel inside the
			// borders.
			if ( button.AcceptsFocus && button.ShowFocusRect )
				textElemRect.Inflate( -2, -2 );

			// Adjust the width of the text ui element to leave out room for the
			// drop down arrow, if any.
			//
			if ( !button.HasSplitDropDownButton )
				textElemRect.Width -= DropDownButtonWidth;

			imageAndTextElement.Rect = textElemRect;

			this.ChildElements.Add( imageAndTextElement );
		}

		#endregion // PositionChildElements

		#region DrawFocus

		/// <summary>
		/// Draws the focus for this element. Considers image region.
		/// </summary>
		/// <param name="drawParams">Parameters for drawing the focus.</param>
		protected override void DrawFocus( ref UIElementDrawParams drawParams )
		{
			// With an image region the base focus drawing follows that region instead of a
			// rectangle.
			if ( null != this.ImageRegion && null != this.ImageRegion.Region )
			{
				base.DrawFocus( ref drawParams );
				return;
			}

			Rectangle rect = this.RectInsideButtonBorders;
			rect.Inflate( -1, -1 );

			drawParams.DrawFocusRectangle( rect );
		}

		#endregion // DrawFocus

		#region OnMouseUp

		/// <summary>
		/// Called when left mouse was down or dbl-clicked and released while the mouse was captured by this element.
		/// </summary>
		/// <param name="e">Mouse event parameters for mouse up event.</param>
		/// <returns>True to indicate that the mouse capture should be cleared, false otherwise.</returns>
		protected override bool OnMouseUp( MouseEventArgs e )
		{
			// These are read before the base call, which may change the mouse and enabled state.
			bool mouseDownAndOver = this.IsMouseDownAndOver;
			bool enabled = this.Enabled;
			bool retValue = base.OnMouseUp( e );

			if ( enabled )
			{
				// Click is raised only when released over the element after pressing on it, and
				// only for a split button; otherwise the press already opened the drop-down.
				if ( mouseDownAndOver && this.SplitButton.HasSplitDropDownButton )
				{
					this.SplitButton.InvokeClick( );
					return true;
				}
			}

			base.DirtyChildElements( );

			// A disabled button defers to the base result; an enabled one always asks for capture
			// to be cleared.
			return !enabled ? retValue : true;
		}

		#endregion // OnMouseUp

		#region Reset

		/// <summary>
		/// Used to reset the button state when the user clicks on the popup provider.
		/// </summary>
		public void Reset( )
		{
			this.ResetButtonState( );
		}

		#endregion // Reset
		
		#region DrawForeground

		/// <summary>
		/// Draws the contents of the element. 
		/// </summary>
		/// <param name="drawParams">Draw Parameters used for drawing</param>
		protected override void DrawForeground( ref UIElementDrawParams drawParams )
		{
			Rectangle arrowRect = this.RectInsideButtonBorders;
			UltraDropDownButton button = this.SplitButton;

			if ( null == button || button.HasSplitDropDownButton )
				return;

			// The arrow inset matches the focus-rect inset in PositionChildElements so it lines up
			// with the reserved 13 pixel strip.
			if ( null != button && button.AcceptsFocus )
				arrowRect.Inflate( -2, -2 );

			// The arrow occupies the rightmost 13 pixels; for an inner rect from X 2 to 100 it
			// spans 87 to 100.
			arrowRect.X = arrowRect.Right - DropDownButtonWidth;
			arrowRect.Width = DropDownButtonWidth;
			Size size = DrawCache.GetButtonImageOffset( ButtonDisplayState, 
				this.ButtonStyle, this.ButtonType );

			drawParams.DrawArrowIndicator( ScrollButton.Down, arrowRect, arrowRect.Size, size, false, false, false );
		}

		#endregion // DrawForeground

		#region IsAccessibleElement

		/// <summary>
		/// Determines if element should be included in focus navigation.
		/// </summary>
		public override bool IsAccessibleElement
		{
			get
			{
				return true;
			}
		}

		#endregion	// IsAccessibleElement

		#region AccessibilityInstance

		/// <summary>
		/// Overridden. Retrieves the accessibility information associated with the element.
		/// </summary>
		public override AccessibleObject AccessibilityInstance
		{
			get	
			{
				// Created once and cached; stays null while the control is not an
				// UltraDropDownButton.
				if ( null == this.accessibleObject )
				{
					UltraDropDownButton button = this.Control as UltraDropDownButton;
					if ( null != button )
						this.accessibleObject = button.CreateAccessibilityInstance( this );
				}

				return this.accessibleObject;
			}
		}

		#endregion // AccessibilityInstance

		#region SplitButtonUIElementAccessibleObject

		/// <summary>
		/// Wrapper for AccessibilityObject returned by SplitButtonUIElement.
		/// </summary>
		public class SplitButtonUIElementAccessibleObject : UIElementAccessibleObject
		{
			private SplitButtonUIElement	splitButtonUIElement = null;

			/// <summary>
			/// SplitButtonUIElementAccessibleObject constructor.
			/// </summary>
			/// <param name="splitButtonUIElement">The element this object represents.</param>
			public SplitButtonUIElementAccessibleObject( SplitButtonUIElement splitButtonUIElement )
				: base ( splitButtonUIElement, AccessibleRole.PushButton )
			{
				if ( null == splitButtonUIElement )
					throw new ArgumentNullException( "splitButtonUIElement" );

				this.splitButtonUIElement = splitButtonUIElement;
			}

			#region Name

			/// <summary>
			/// Gets or sets the accessible name of the object.
			/// </summary>
			public override string Name 
			{
				get
				{
					// An explicitly set accessible name wins; an empty one falls back to the
					// button text.
					string accessibleName = base.Name;
					if ( null != accessibleName && accessibleName.Length > 0 )
						return accessibleName;

					UltraDropDownButton button = this.splitButtonUIElement.Control as UltraDropDownButton;

					if ( null != button )
						return button.Text;

					return null;
				}
				set
				{
					base.Name = value;
				}
			}

			#endregion // Name

			#region Navigate

			/// <summary>
			/// Navigate to a new location from this object.
			/// </summary>
			/// <param name="navdir">The navigation direction.</param>
			/// <returns>The accessible object in the given direction.</returns>
			public override AccessibleObject Navigate( AccessibleNavigation navdir )
			{
				AccessibleNavigation newNavdir = navdir;

				switch ( navdir )
				{
					// Moving to the next object maps to the right neighbour, which is the arrow
					// part.
					case AccessibleNavigation.Next:
						newNavdir = AccessibleNavigation.Right;
						break;
				}

				return base.Navigate( newNavdir );
			}

			#endregion // Navigate

			#region State

			/// <summary>
			/// Gets the state of this object. Indicates whether the object can receive focus, 
			/// is disabled, pressed, and so forth.
			/// </summary>
			public override AccessibleStates State 
			{ 
				get 
				{												
					AccessibleStates accessibleStates = AccessibleStates.None;

					UltraDropDownButton button = this.splitButtonUIElement.Control as UltraDropDownButton;

					if ( null == button )
						return accessibleStates;

					// Unavailable takes precedence over invisible; empty bounds add Offscreen
					// regardless.
					if ( !button.Enabled )
						accessibleStates |= AccessibleStates.Unavailable;
					else if ( !button.Visible )
						accessibleStates |= AccessibleStates.Invisible;

					if ( this.Bounds.IsEmpty )
						accessibleStates |= AccessibleStates.Offscreen;

					return accessibleStates;
				}
			}
			#endregion // State
		}

		#endregion // SplitButtonUIElementAccessibleObject
	}
}
