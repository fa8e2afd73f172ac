#region Using directives

using System;
using System.Windows.Forms;
using System.Drawing;
using Infragistics.Shared;
using Infragistics.Win;
using System.Security.Permissions;




#endregion // Using directives

namespace Infragistics.Win.Misc
{
	/// <summary>
	/// UI element that represents the drop down arrow portion of a split drop down button.
	/// </summary>
	public class SplitButtonDropDownUIElement : ButtonUIElementBase
	{
		#region Private Variables

		private Border3DSide sides		= Border3DSide.All;

		// Accessibility object.
		//
		private AccessibleObject accessibleObject = null;

		#endregion // Private Variables

		#region Constructor

		/// <summary>
		/// Constructor
		/// </summary>
		public SplitButtonDropDownUIElement( DropDownButtonControlUIElement parent ) : base( parent )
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
				// The parent element may report a different display state than this element's own
				// state; without a DropDownButtonControlUIElement parent the element's own state
				// is used unchanged.
				DropDownButtonControlUIElement parentElem = this.ControlElement as DropDownButtonControlUIElement;

				if ( null == parentElem )
					return this.ButtonState;

				return parentElem.GetDropDownButtonState( this.ButtonState ); 
			}
		}

		#endregion // ButtonDisplayState

		#region BorderSides

		/// <summary>
		/// BorderSides
		/// </summary>
		public override Border3DSide BorderSides
		{
			get
			{
				return this.sides;
			}

			set
			{
				this.sides = value;
			}
		}

		#endregion // BorderSides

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
			// The two flags differ from the primary part, which passes true, false when split, so
			// each half draws its own side of the toolbar button theme.
			return XPThemes.ToolBar.DrawToolbarButton( true, true, this.ButtonDisplayState, ref drawParams, this.Rect, drawParams.InvalidRect );
		}

		#endregion // DrawTheme

		#region DrawForeground

		/// <summary>
		/// Draws the contents of the element. 
		/// </summary>
		/// <param name="drawParams">Draw Parameters used for drawing</param>
		protected override void DrawForeground( ref UIElementDrawParams drawParams )
		{
			// The arrow is shifted by the same offset a pressed or styled button uses for its
			// image, so it moves with the button face.
			Size size = DrawCache.GetButtonImageOffset( this.ButtonDisplayState, 
				this.ButtonStyle, this.ButtonType );

			drawParams.DrawArrowIndicator( ScrollButton.Down, this.Rect, this.Rect.Size, size, false, false, false );
		}

		#endregion // DrawForeground

		#region OnButtonStateChange

		/// <summary>
		/// Invoked when the state of the element is changed. This is typically called
		/// from mouse move and mouse up and down handling to update the state of the element.
		/// </summary>
		protected override void OnButtonStateChange( )
		{
			base.OnButtonStateChange( );

			// The parent is told of every state change so it can keep both halves of the split
			// button drawn in step.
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
			// around the primary button instead.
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
			// Capture is released so the mouse is not held by the arrow while the drop-down is
			// shown; the base result is still returned to the caller.
			if ( captureMouseForElement == this )
				captureMouseForElement = null;

			// Only a left click opens the drop-down, and only while the button can be clicked.
			if ( this.CanClickButton 
				&& System.Windows.Forms.MouseButtons.Left == e.Button )
			{
				this.SplitButton.DropDown();

				// The pressed state is cleared right after the drop-down opens, since no mouse up
				// will reach this element to clear it.
				this.ResetButtonState();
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
			// Resolve the buttons display state special.
			//
			UIElementButtonState stateOld = this.buttonStateValue;
			try
			{
				// The display state is swapped in only for the base resolution; ResolveAppearance
				// still gets the element's real state. The finally block restores the field even
				// if resolution throws, so the swap never leaks into hit testing or later drawing.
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
				// Created lazily and cached; stays null, and is retried on the next call, while
				// the control is not an UltraDropDownButton.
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

		#region SplitButtonDropDownUIElementAccessibleObject

		/// <summary>
		/// Wrapper for AccessibilityObject returned by SplitButtonDropDownUIElement.
		/// </summary>
		public class SplitButtonDropDownUIElementAccessibleObject : UIElementAccessibleObject
		{
			private SplitButtonDropDownUIElement	splitButtonDropDownUIElement = null;

			/// <summary>
			/// SplitButtonDropDownUIElementAccessibleObject constructor.
			/// </summary>
			/// <param name="splitButtonDropDownUIElement">The element this object represents.</param>
			public SplitButtonDropDownUIElementAccessibleObject( SplitButtonDropDownUIElement splitButtonDropDownUIElement )
				: base ( splitButtonDropDownUIElement, AccessibleRole.PushButton, "Drop down" )
			{
				if ( null == splitButtonDropDownUIElement )
					throw new ArgumentNullException( "splitButtonDropDownUIElement" );

				this.splitButtonDropDownUIElement = splitButtonDropDownUIElement;
			}

			#region Navigate

			/// <summary>
			/// Navigate to a new location from this object.
			/// </summary>
			public override AccessibleObject Navigate( AccessibleNavigation navdir )
			{
				AccessibleNavigation newNavdir = navdir;

				switch ( navdir )
				{
					// Moving to the previous object maps to the left neighbour, which is the
					// primary button part.
					case AccessibleNavigation.Previous:
						newNavdir = AccessibleNavigation.Left;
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

					UltraDropDownButton button = this.splitButtonDropDownUIElement.Control as UltraDropDownButton;
					
					if ( null == button )
						return accessibleStates;

					// Unavailable takes precedence, so a disabled button is never also reported
					// invisible.
					if ( !button.Enabled )
						accessibleStates |= AccessibleStates.Unavailable;
					else if ( !button.Visible )
						accessibleStates |= AccessibleStates.Invisible;

					// An element with no bounds is reported offscreen whatever its enabled or
					// visible state.
					if ( this.Bounds.IsEmpty )
						accessibleStates |= AccessibleStates.Offscreen;

					return accessibleStates;
				}
			}

			#endregion // State
		}

		#endregion // SplitButtonDropDownUIElementAccessibleObject
	}
}
