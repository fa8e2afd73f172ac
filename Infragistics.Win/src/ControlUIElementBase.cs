using System;
using System.ComponentModel;
using System.Windows.Forms;
using System.Drawing;
using System.Collections;
using System.Security.Permissions;
using Infragistics.Shared;

namespace Infragistics.Win
{
	/// <summary>
	/// Base class for control ui elements where the control is a standard .NET control and the 
	/// UIElement assumes most of its behaviors that would normally be handled by the control 
	/// itself, such as MouseEnter, MouseHover and MouseLeave handling in addition to drawing.
	/// In order to enable these standard behaviors on a control element that wraps a standard
	/// control you would derive from this class.
	/// </summary>
	public abstract partial class ControlUIElementBase : UIElement
	{

		#region Member Variables

		
		/// <summary>
		/// Interval, in milliseconds, that HideToolTip waits before the shared tooltip is torn down
		/// after the mouse leaves its element.
		/// </summary>
		private const int ToolTipHideDelay = 200;

		private Control								control;
		private IUltraControl						ultraControl;
		private ISelectionStrategy					strategyWithCapture;
		private UIElement							elementWithCapture;
		private UIElement							lastElementWithFocus;
		private UIElement							lastElementEntered;
		private System.Windows.Forms.Cursor			captureCursor;
		private bool								elementsChanged;
		private Point								mouseDownPt;

		/// <summary>
		/// Default Point (0,0) is used as the "not stored" sentinel; CurrentMousePosition falls
		/// back to the live cursor position while currentMousePosition still equals it.
		/// </summary>
		private static readonly Point				MousePositionNotStored;

		/// <summary>
		/// Static, so at most one control element in the process is recorded as holding mouse
		/// capture; VerifyCapture on any instance first asks this owner to validate itself.
		/// </summary>
		private static ControlUIElementBase			controlElementWithCapture;


		/// <summary>
		/// Tooltip state is static and shared by every control element, so only one tooltip is
		/// shown at a time across all controls.
		/// </summary>
		private static UIElement					lastToolTipElement;
		private static IUltraControl				lastToolTipUltraControl;
		private static Timer						toolTipHideTimer;
		private static ToolTip						toolTip;

		/// <summary>
		/// Held weakly so a stale hover target does not keep a discarded element tree alive.
		/// </summary>
		private WeakReference						lastElementThatWantedHover = null;
		private bool								clickPending = false;
		private bool								ignoreNextClick = false;
		private bool								eventsHooked = false;
		private bool								mouseHoverFired = false;
		private bool								mouseHoverReceived = false;
		private bool								mouseLeft = false;
		private bool								lastMouseDownInAdjustableArea = false;
		private Timer								hoverTimer = null;
		/// <summary>
		/// Tick count of the last mouse move or enter, recorded only until mouseHoverDelay has been
		/// measured; -1 means nothing recorded yet.
		/// </summary>
		private int									lastMouseMoveRecievedTime = -1;
		/// <summary>
		/// -1 until the first MouseHover event measures the system hover delay; StartHoverTimer
		/// uses 2000 ms while it is not positive.
		/// </summary>
		private int									mouseHoverDelay = -1;
		/// <summary>
		/// Tri-state cache of control.Enabled used only during Draw: 1 enabled, 0 disabled, -1 not
		/// cached so the control is queried.
		/// </summary>
		private int									cachedControlEnabled = -1;
		private IInkProvider						inkProvider = null;
		/// <summary>
		/// Compared with InkProviderManager.InkProviderListVersion; any mismatch makes
		/// GetInkProvider look the provider up again.
		/// </summary>
		private int									inkProviderListVersion = -1;
		/// <summary>
		/// Nesting counter; SyncMouseEntered does nothing while it is above zero.
		/// </summary>
		private int									syncMouseEnterSuspendedCount = 0;
		private Point								currentMousePosition = MousePositionNotStored;

		#endregion Member Variables

		#region Constructor/Destructor Code

		/// <summary>
		/// Creates an instance of this class (<see cref="ControlUIElementBase"/>)
		/// </summary>
		/// <param name="control">Specifies the control that will be hosted by this
		/// control element. Must not be null.</param>
		/// <param name="ultraControl">Specifies the ultra control that will be 
		/// returned by the UltraControl property of this class.</param>
		protected ControlUIElementBase( Control control, IUltraControl ultraControl )
			: 
			this( control, ultraControl, true )
		{

		}

		/// <summary>
		/// Creates an instance of this class (<see cref="ControlUIElementBase"/>)
		/// </summary>
		/// <param name="control">Specifies the control that will be hosted by this
		/// control element. Must not be null.</param>
		/// <param name="ultraControl">Specifies the ultra control that will be 
		/// returned by the UltraControl property of this class.</param>
		/// <param name="hookEvents">If true, hooks all events to the control instance.</param>
		protected ControlUIElementBase( Control control, IUltraControl ultraControl, bool hookEvents )
			: 
			base( null )
		{
			// The base element is built with no parent; all wiring to the control happens here,
			// and a null control or ultra control throws.
			this.Initialize( control, ultraControl, hookEvents ? ProcessEvent.All : ProcessEvent.None );
		}

		/// <summary>
		/// Creates an instance of this class (<see cref="ControlUIElementBase"/>)
		/// </summary>
		/// <param name="control">Specifies the control that will be hosted by this
		/// control element. Must not be null.</param>
		/// <param name="ultraControl">Specifies the ultra control that will be 
		/// returned by the UltraControl property of this class.</param>
		/// <param name="eventsToProcess">Flags indicating which events to process directly.</param>
		protected ControlUIElementBase( Control control, IUltraControl ultraControl, ProcessEvent eventsToProcess )
			: 
			base( null )
		{
			this.Initialize( control, ultraControl, eventsToProcess );
		}

		#endregion Constructor/Destructor Code

		#region Base Class Overrides

		#region AccessibilityInstance

		/// <summary>
		/// Returns the accessibility object for this control element if it has one.
		/// </summary>
		public override AccessibleObject AccessibilityInstance
		{
			get 
			{ 
				// A disposed control yields null rather than touching its accessibility object.
				return (this.control != null && !this.control.IsDisposed ) 
					? this.control.AccessibilityObject 
					: null; 
			}
		}

		#endregion AccessibilityInstance

		#region Control

        /// <summary>
        /// Returns the Control associated with this UIElement.
        /// </summary>
        public override System.Windows.Forms.Control Control
		{
			get 
			{ 
				return this.control; 
			}
		}

		#endregion Control

		#region Cursor

		/// <summary>
		/// Returns the cursor of this element. If none is set, the default cursor of the ultra control is returned.
		/// </summary>
		public override System.Windows.Forms.Cursor Cursor
		{
			get
			{
				System.Windows.Forms.Cursor cursor = base.Cursor;

				if ( cursor != null )
					return cursor;

				// Falls back to the ultra control's default, which Initialize guarantees is
				// non-null.
				return this.ultraControl.DefaultCursor;
			}
		}

		#endregion Cursor

		#region Draw

		/// <summary>
		/// Draw this object and its child objects in the specified Graphics area. 
		/// </summary>
		/// <param name="graphics">Graphics object used for drawing.</param>
		/// <param name="invalidRectangle">Rectangle to draw.</param>
		/// <param name="doubleBuffer">Specifies if double buffering should be used during drawing.</param>
		/// <param name="alphaBlendMode">Specifies the alpha blending mode in use for this drawing operation.</param>
		public override void Draw( Graphics graphics, Rectangle invalidRectangle, bool doubleBuffer, AlphaBlendMode alphaBlendMode )
		{
			this.Draw( graphics, invalidRectangle, doubleBuffer, alphaBlendMode, Size.Empty );
		}

		/// <summary>
		/// Draw this object and its child objects in the specified Graphics area. 
		/// </summary>
		/// <param name="graphics">Graphics object used for drawing.</param>
		/// <param name="invalidRectangle">Rectangle to draw.</param>
		/// <param name="doubleBuffer">Specifies if double buffering should be used during drawing.</param>
		/// <param name="alphaBlendMode">Specifies the alpha blending mode in use for this drawing operation.</param>
		/// <param name="elementSize">Specifies the size of the element to mimick when drawing this element. If this value is <b>Size.Empty</b> then the 
		/// actual size of this element, as determined by the Rect property, is used. This can be used to mimick a smaller element size for print rendering operations.</param>
		public void Draw( Graphics graphics, Rectangle invalidRectangle, bool doubleBuffer, AlphaBlendMode alphaBlendMode, Size elementSize )
		{
			// clientRectangle's origin should always be based upon 0,0
			if ( elementSize != Size.Empty )
				this.Rect = new Rectangle(new Point(0, 0), elementSize);
			else if ( null != this.control && control.ClientRectangle != this.rectValue )
				this.Rect = control.ClientRectangle;

			// The finally block always clears the Enabled cache, even if drawing throws, so later
			// reads outside painting query the control again.
			try
			{
				// Cache the control's enabled state in this instance variable.
				// It will be used in the Enabled property.
				//
				this.cachedControlEnabled = ( this.Control.Enabled ? 1 : 0 );

				// draw this element and its children
				base.Draw( graphics, invalidRectangle, doubleBuffer, alphaBlendMode );
								
				// Passing false skips child verification here but still lets a pending change
				// trigger capture checks and mouse-enter syncing.
				this.VerifyIfElementsChanged( false );
				
			}
			finally
			{
				// Resetting it to -1 here.
				//
				this.cachedControlEnabled = -1;
			}

            // When a mimicked element size was used, restore the rect
            // to the control's client area.
            //
            if (elementSize != Size.Empty &&
                null != this.control && 
                this.control.ClientRectangle != this.rectValue)
                this.Rect = this.control.ClientRectangle;
		}

		#endregion Draw

		#region Enabled

		/// <summary>
		/// Returns or sets a value that indicates whether this object and its child elements are enabled.
		/// </summary>
		/// <remarks>
		/// <para>This property reports the enabled state of the hosted control. Setting this 
		/// property sets the enabled state of the hosted control.</para>
		/// </remarks>
        public override bool Enabled
		{
			get 
			{ 
				// Without a control, the base element's own enabled state is reported.
				if ( null != this.control )
				{
					// When we are processing the paint notifications, method in the UIElement
					// that draws the element will call into the Enabled property a lot of times.
					// Calls to the Enabled property of the control causes it walk the control
					// tree because it needs to calc the 'enabled' state of the control based
					// on the entiry tree of controls that this control the child of.
					//
					if ( 1 == this.cachedControlEnabled )
						return true;
					else if ( 0 == this.cachedControlEnabled )
						return false;

					return control.Enabled;
				}

				return base.Enabled;
			}

			set 
			{ 
				// With no control the setter is a no-op; the base element's state is never
				// changed.
				if( null != this.control )
					this.control.Enabled = value; 
			}
		}

		#endregion Enabled
		
		#region GetContext
        
		/// <summary>
		/// Returns an object of the specified type that provides contextual information about the element.
		/// </summary>
		/// <param name="type">Type of the object that provides the context information.</param>
		/// <param name="checkParentElementContexts">True if the context should also be 
		/// obtained from the parent element.</param>
		/// <returns>An object that provides additional context about the element.</returns>
		/// <remarks>
		/// <para>The hosted control is checked first, then the base implementation and 
		/// finally the ultra control.</para>
		/// </remarks>
        public override object GetContext( Type type, bool checkParentElementContexts )
		{
			if ( null != this.control )
			{
				// A null type matches the hosted control unconditionally, so it is returned before
				// any base lookup.
				if ( null == type || UIElement.IsContextOfType( control, type ) )
					return control;
			}

			object context = base.GetContext( type, checkParentElementContexts );
			if ( null != context )
				return context;

			// The ultra control is only consulted after the control and the base implementation
			// both yield nothing.
			if ( null != this.ultraControl && UIElement.IsContextOfType( this.ultraControl, type ) )
				return this.ultraControl;

			return null;
		}

		#endregion GetContext

		#region InitAppearance

		/// <summary>
		/// Initialize appearance.
		/// </summary>
		/// <param name="appearance">Appearance object to initialize.</param>
		/// <param name="requestedProps">A combination of one or more <see cref="AppearancePropFlags"/>.</param>
		protected override void InitAppearance( ref AppearanceData appearance, ref AppearancePropFlags requestedProps )
		{
			// If not set then use the control's background color
			//
			if ( 0 != ( (long)requestedProps & (long)AppearancePropFlags.BackColor ) 
				&& !appearance.HasPropertyBeenSet(AppearancePropFlags.BackColor) )
			{
				// Clearing the flag tells later appearance resolution that BackColor is already
				// resolved.
				appearance.BackColor = this.Control.BackColor;
				requestedProps &= ~AppearancePropFlags.BackColor;
			}

			// If not set then use the control's foreground color
			//
			if ( 0 != ( (long)requestedProps & (long)AppearancePropFlags.ForeColor ) 
				&& !appearance.HasPropertyBeenSet(AppearancePropFlags.ForeColor) )
			{
				// Same as BackColor: the control's ForeColor fills only an unset value and the
				// request flag is consumed.
				appearance.ForeColor = this.Control.ForeColor;
				requestedProps &= ~AppearancePropFlags.ForeColor;
			}
		}

		#endregion InitAppearance

		#region InternalSetElementsChanged

		/// <summary>
		/// Internally called by this and derived classes to mark this element and has having changed state.
		/// </summary>
		protected override void InternalSetElementsChanged()
		{
			// Only a flag is set here; the actual re-verification and mouse sync are deferred to
			// VerifyIfElementsChanged.
			this.elementsChanged = true;
		}

		#endregion InternalSetElementsChanged

		#region IsAccessibleElement
		/// <summary>
		/// Returns true if this element is a valid accessible object 
		/// and can be queried for accessibility properties.
		/// </summary>
		public override bool IsAccessibleElement
		{
			get 
			{
				return true;			
			}
		}
		#endregion IsAccessibleElement

		#region OnCaptureAborted

		/// <summary>
		/// Overridden. Called when the mouse capture held by this element is aborted.
		/// <seealso cref="ControlUIElementBase.ElementWithMouseCapture"/>
		/// </summary>
		/// <remarks>
		/// <note type="note">Control element will insure that it gives up the capture before it calls this method.
		/// So inside this method MouseCaptured will return false.</note>
		/// </remarks>
        protected internal override void OnCaptureAborted()
		{
		}

		#endregion OnCaptureAborted

		#region OnDispose

		/// <summary>
		/// This method is called when this instance is being disposed.
		/// Overrride this member to cleanup pointers and handles. Be 
		/// sure to call the base class in your override.
		/// </summary>
		protected override void OnDispose()
		{
			// Unhook from the control
			//
			this.UnHookEvents();

			// Capture fields are cleared directly so no OnCaptureAborted or OnCancelMode callback
			// runs during disposal.
			elementWithCapture			= null;
			captureCursor				= null;
			strategyWithCapture			= null;

			// Release the process-wide capture owner only if it is this instance; another
			// element's capture is left alone.
			if ( controlElementWithCapture == this )
				controlElementWithCapture = null;

			if ( this.hoverTimer != null )
			{
				// The handler is detached before disposing so a queued tick cannot call back into
				// a disposed element.
				this.hoverTimer.Tick -= new System.EventHandler( this.OnHoverTimer_Tick );
				this.hoverTimer.Dispose( );
				this.hoverTimer = null;
			}

			// Base disposal runs last so the hover timer and event hooks are already gone when
			// children are disposed.
			base.OnDispose();
		}

		#endregion OnDispose

		#endregion Base Class Overrides

		#region Public Properties
		
			#region ControlElementWithMouseCapture

		/// <summary>
		/// Returns the control element that currently owns the mouse capture.
		/// </summary>
		public static ControlUIElementBase ControlElementWithMouseCapture
		{
			get 
			{
				return controlElementWithCapture; 
			}
		}

			#endregion ControlElementWithMouseCapture 

			#region ElementWithMouseCapture
		
		/// <summary>
		/// Returns the UIElement that currently owns the mouse capture. Returns null
		/// if no element currently owns the mouse capture.
		/// </summary>
		/// <remarks>
		/// <para>Indicates the element that currently owns the mouse capture. Normally 
		/// a control element will automatically take the mouse capture when the user 
		/// presses mouse button and keep it until the button is released. However in 
		/// some cases some of the element will explicitly take the capture even when 
		/// mouse buttons are no longer down. These mechanisms handle drag and drop 
		/// and resizing of UIelements. If an element owns the mouse capture then all 
		/// mouse messages will be sent to that element.<seealso cref="CaptureMouseForElement"/>
		/// </para>
		/// </remarks>
		public UIElement ElementWithMouseCapture
		{
			get
			{
				// Stale capture, for example after the control lost Windows capture, is cleared
				// before the value is returned.
				VerifyCapture();
				return elementWithCapture;
			}
		}

		#endregion ElementWithMouseCapture

			#region LastElementEntered

		/// <summary>
		/// Returns the last element that notified that the mouse cursor has entered 
		/// its boundaries.
		/// </summary>
		public UIElement LastElementEntered
		{
			get
			{
				return lastElementEntered;
			}
		}

			#endregion LastElementEntered

			#region PrintColorMode
		/// <summary>
		/// Identifies the desired appearance for the printed object.
		/// </summary>
		/// <remarks>
		/// <p class="body">This property only applies if the <see cref="IsPrint"/> property of this object is true.
		/// <see cref="ColorRenderMode"/> is requested with the intended use/appearance of the output.</p>
		/// <p class="body">Note that the default value for <b>PrintColorMode</b> is always <b>Color</b>.</p>
		/// </remarks>
		public virtual ColorRenderMode PrintColorMode
		{
			get { return ColorRenderMode.Color; }
		}
		#endregion PrintColorMode 
			
			#region UltraControl

		/// <summary>
		/// Returns the IUltraControl associated with this UIElement.
        /// </summary>
        public IUltraControl UltraControl
		{
			get 
			{ 
				return this.ultraControl; 
			}
		}

		#endregion UltraControl
		
		#endregion Public Properties

		#region Internal Properties

			#region LastElementWithFocus

		/// <summary>
		/// Gets and sets a UI element within the current control that has focus
		/// </summary>
		internal UIElement LastElementWithFocus 
		{ 
			get { return this.lastElementWithFocus; } 
			set { this.lastElementWithFocus = value; } 
		}

			#endregion LastElementWithFocus
			
		#endregion Internal Properties

		#region Protected Properties
		
			#region CurrentCursor
			
		/// <summary>
		/// Returns the cursor that should be used based on current location and other states
		/// of the UIselements. Note that the default behavior calls 
		/// <seealso cref="UIElement.ElementFromPoint">ElementFromPoint</seealso> method to 
		/// determine the current UIElement and then it returns the cursor returned by that 
		/// UIElement. This cursor is further processed by the CursorFilter of this control 
		/// element.
		/// </summary>
		public virtual System.Windows.Forms.Cursor CurrentCursor
		{
			get
			{
				// Children are not re-verified here (the first argument is true, the sync argument
				// false), avoiding mouse-enter side effects during a cursor query.
				this.VerifyIfElementsChanged( true, false );

				// During capture the cursor recorded at CaptureMouseForElement wins over whatever
				// element is under the mouse.
				if ( this.MouseCaptured && this.captureCursor != null )
					return this.captureCursor;
				

				Control ctrl = this.control;

				// An uncreated or disposed control has no meaningful client coordinates, so no
				// cursor is offered.
				if ( null == ctrl || !ctrl.Created || ctrl.IsDisposed )
					return null;

				Point pt = this.CurrentMousePosition;
				System.Windows.Forms.Cursor cursor = null;
				UIElement element = null;
				// Adjustable (resize) areas are checked first; only if they yield no cursor does
				// normal hit testing run.
				element = AdjustableElementFromPoint( pt, UIElementInputType.Cursor );

				IUIElementCursorFilter cursorFilter = this.ultraControl.CursorFilter;

				if ( null != element )
				{
					cursor = element.GetAdjustableCursor( pt );
					
					if ( null != cursorFilter )
					{
						// The filter may replace or null the cursor; a null result falls through
						// to the regular element lookup.
						cursorFilter.BeforeSetCursor( element, true, ref cursor );
					}

					if ( null != cursor )
						return cursor;
				}

				element = ElementFromPoint( pt, UIElementInputType.Cursor );

				if ( null != element )
				{
					cursor = element.Cursor;

					if ( null != cursorFilter )
					{
						// The false argument tells the filter this cursor came from the regular
						// element, not an adjustable area.
						cursorFilter.BeforeSetCursor( element, false, ref cursor );
					}
				}

				return cursor;
			}
		}

			#endregion CurrentCursor

			#region CurrentState

		/// <summary>
		/// Returns current state of the ui element.
		/// </summary>
		protected virtual long CurrentState 
		{
			get { return 0; }

		}

			#endregion CurrentState

			#region IsPrint

		/// <summary>
		/// Identifies if the object is being used to describe a printed representation.
		/// </summary>
		public virtual bool IsPrint
		{
			get { return false; }
		}

			#endregion IsPrint

			#region KeyActionMappings

		/// <summary>
		/// Returns map between key codes and key actions.
		/// </summary>
		protected virtual KeyActionMappingsBase KeyActionMappings 
		{
			get { return null; }
		}


			#endregion KeyActionMappings

		#endregion Protected Properties

		#region Protected Methods

		/// <summary>
		/// Called by 'ProcessFontChanged' to notify control element that control's font has changed.
		/// </summary>
		protected virtual void OnFontChanged( )
		{
			// Font changes affect layout, so child elements are rebuilt and invalidated.
			this.DirtyChildElements( true );
		}

		/// <summary>
		/// Gives derived classes chance to examine and cancle MouseDown messages. For example,
		/// control element that embeds an editor, can check fi the mouse is over the editor
		/// and cancel the MouseDown message. Otherwise the control element removes the editor
		/// on mouse down.
		/// </summary>
		/// <param name="msgInfo">Mouse information.</param>
		/// <returns>True to cancel mouse down.</returns>
		protected virtual bool OnPreMouseDown( ref MouseMessageInfo msgInfo )
		{
			return false;
		}
		
		#endregion Protected Methods

		#region Private/Internal Properties

			#region ContainsVisibleControls

		private bool ContainsVisibleControls
		{
			get
			{
				// Only a visible control with visible children counts; hidden child controls
				// cannot hold the mouse.
				if ( null != control && control.Visible && control.HasChildren )
				{
					foreach ( Control c in control.Controls )
					{
						if ( c.Visible )
							return true;
					}
				}

				return false;
			}
		}

			#endregion ContainsVisibleControls

			#region CurrentMousePosition

		/// <summary>
		/// Returns the current mouse position in control's (client) coordinates.
		/// </summary>
		private Point CurrentMousePosition
		{
			get
			{
                // A control without a handle cannot map screen points, so the sentinel is
                // returned.
                if (this.Control == null || this.Control.IsDisposed || this.Control.IsHandleCreated == false)
					return MousePositionNotStored;

				if ( MousePositionNotStored != this.currentMousePosition )
					return this.currentMousePosition;
                
				Point pt = Control.MousePosition;
				// Converts the screen cursor position into client coordinates of the hosted
				// control.
				return this.Control.PointToClient( pt );
			}
		}

			#endregion CurrentMousePosition 

			#region IsDesignMode

		private bool IsDesignMode
		{
			get
			{
				ISite site = this.control != null ? this.control.Site : null;
				// Design mode is only detected through a site; an unsited control is treated as
				// run time.
				return site != null && site.DesignMode;
			}
		}

			#endregion IsDesignMode 

			#region LastElementThatWantedHover

		private UIElement LastElementThatWantedHover 
		{
			get
			{ 
				// Returns null once the referenced element has been collected.
				if ( null != this.lastElementThatWantedHover 
					&& this.lastElementThatWantedHover.IsAlive )
					return this.lastElementThatWantedHover.Target as UIElement; 

				return null;
				
			}
			set
			{ 
				if ( null != value )
					this.lastElementThatWantedHover = new WeakReference( value );
				else
					this.lastElementThatWantedHover = null;
			}
		}		
		
			#endregion LastElementThatWantedHover

			#region LastMouseDownFiredOnElement

		private WeakReference lastMouseDownFiredOnElement = null;

		/// <summary>
		/// Weak reference so the element that got the last mouse down does not keep a discarded
		/// element alive; DoubleClick is routed to it.
		/// </summary>
		private UIElement LastMouseDownFiredOnElement 
		{
			get
			{ 
				if ( null != this.lastMouseDownFiredOnElement 
					&& this.lastMouseDownFiredOnElement.IsAlive )
					return this.lastMouseDownFiredOnElement.Target as UIElement; 

				return null;
				
			}
			set
			{ 
				if ( null != value )
					this.lastMouseDownFiredOnElement = new WeakReference( value );
				else
					this.lastMouseDownFiredOnElement = null;
			}
		}		
		
			#endregion LastMouseDownFiredOnElement

			#region MouseCaptured

		/// <summary>
		/// Capture is either an element or a selection strategy; this reads the fields without
		/// VerifyCapture, so it may report stale capture.
		/// </summary>
		private bool MouseCaptured { get { return null != elementWithCapture || null !=  strategyWithCapture; } }

			#endregion MouseCaptured

			#region StrategyWithCapture

		private ISelectionStrategy StrategyWithCapture 
		{
			get 
			{ 
				// Validates capture before returning so stale strategies are cleared first.
				VerifyCapture();
				return strategyWithCapture; 
			}
		}

			#endregion StrategyWithCapture


		#endregion Private/Internal Properties

		#region Public Methods
		
			#region CaptureMouseForElement

		/// <summary>
		/// Allows Control to capture mouse events. This is usefull when 'UIElement' needs that 
		/// in order to support functionality like drag resizing or something else.
		/// </summary>
		/// <param name="element">Element to capture the mouse events for.</param>
		/// <remarks>
		/// <para>Call this method to indicate that the specified element should own the mouse capture
		/// which means that all mouse messages (such as MouseMove and MouseUp) will be directed to 
		/// the specified element regardless of whether or not the cursor is over the element at the time
		/// of the message. This is mostly used for drag and resizing operations where the cursor needs 
		/// to keep tracking while it is over other elements and still have the active element receive 
		/// the state change notifications. To revert to normal processing you need to call 
		/// <see cref="TerminateCapture"/>.</para>
		/// </remarks>
		/// <seealso cref="ControlUIElementBase.ElementWithMouseCapture"/>
		public void CaptureMouseForElement( UIElement element )
		{
			if ( element == null )
				throw new ArgumentNullException( SR.GetString("LE_ArgumentNullException_16" ) );

			// Only elements belonging to this control element may take its capture.
			if ( element.ControlElement != this )
				throw new ArgumentException( SR.GetString("LE_ArgumentException_176") );

			VerifyCapture();

			// Capturing the same element again is a no-op, which avoids an abort callback on the
			// element itself.
			if ( controlElementWithCapture == this && elementWithCapture == element )
				return;

			// Any previous element or strategy capture here is aborted, so its OnCaptureAborted or
			// OnCancelMode runs before the new capture is taken.
			TerminateCapture();

			try
			{
				// Failure to set Windows capture is swallowed; the element is still recorded as
				// captured, and a later VerifyCapture will terminate it when control.Capture is
				// false.
				control.Capture = true;
			}
			catch ( System.Exception )
			{
			}

			elementWithCapture = element;
			controlElementWithCapture = this;
			// The cursor is snapshotted now and used by CurrentCursor for the whole capture.
			captureCursor = element.Cursor;
		}

			#endregion CaptureMouseForElement

			#region GetInkProvider

		/// <summary>
		/// Returns the InkProvider that is registered for this ControlUIElementBase.
		/// </summary>
		/// <returns>The instance of InkProvider that is bound to this instance of ControlUIElementBase.</returns>
		public IInkProvider GetInkProvider()
		{
			// Cached provider is reused until the manager's list version changes, which
			// ProcessParentChanged forces by setting int.MinValue.
			if ( this.inkProviderListVersion != InkProviderManager.InkProviderListVersion )
			{
				this.inkProvider = InkProviderManager.GetInkProvider(this.Control);
				this.inkProviderListVersion = InkProviderManager.InkProviderListVersion;
			}

			return this.inkProvider;
		}

			#endregion GetInkProvider

			#region TerminateCapture

		/// <summary>
		/// Terminates captured mode for this instance of control element.
		/// </summary>
		public void TerminateCapture()
		{
			// Without capture nothing is terminated and no mouse-enter sync happens.
			if ( !MouseCaptured ) return;
			TerminateCapture( true );
		}

			#endregion TerminateCapture
		#endregion Public Methods
		
		#region Protected Methods

			#region OnGotFocus

		/// <summary>
		/// Called when this object receives focus.
		/// </summary>
		/// <param name="sender">The object that fired the event.</param>
		/// <param name="e">The event data.</param>
		/// <remarks>
		/// <p class="body">The event is fired by the underlying <see cref="System.Windows.Forms.Control.GotFocus"/>.</p>
		/// </remarks>
		protected virtual void OnGotFocus( object sender, EventArgs e )
		{
			// Repaints the focused element so its focus cue reflects the new state.
			if ( this.lastElementWithFocus != null )
				this.lastElementWithFocus.Invalidate();
		}

			#endregion OnGotFocus

			#region OnInkProviderRegistrationChanged

		/// <summary>
		/// Called when the registration of the ink provider has changed for the control that is associated with this instance of ControlElement.
		/// </summary>
		/// <param name="inkProvider">The currently associated InkProvider.</param>
		/// <param name="inkProviderListVersion">The version of InkProvider internals passed in through inkProvider.</param>
		protected internal virtual void OnInkProviderRegistrationChanged(IInkProvider inkProvider, int inkProviderListVersion)
		{
			// Stores the pushed provider and version so GetInkProvider does not look it up again.
			this.inkProvider = inkProvider;
			this.inkProviderListVersion = inkProviderListVersion;
			this.DirtyChildElements(true);
		}
			#endregion OnInkProviderRegistrationChanged

			#region OnInkProviderStateChange

		/// <summary>
		/// Called when something changes with the state of the InkProvider.
		/// </summary>
		/// <param name="invalidate">Boolean value generally true, but false if the data being updated does not affect drawing.</param>
		protected internal virtual void OnInkProviderStateChange(bool invalidate)
		{
			this.DirtyChildElements(invalidate);
		}

			#endregion OnInkProviderStateChange
	
			#region OnLostFocus

		/// <summary>
		/// Called when this object loses focus.
		/// </summary>
		/// <param name="sender">The object that fired the event.</param>
		/// <param name="e">The event data.</param>
		/// <remarks>
		/// <p class="body">The event is fired by the underlying <see cref="System.Windows.Forms.Control.LostFocus"/>.</p>
		/// </remarks>
		protected virtual void OnLostFocus( object sender, EventArgs e )
		{
			if ( this.lastElementWithFocus != null )
				this.lastElementWithFocus.Invalidate();

			// Losing focus aborts any drag or resize in progress, notifying the captured element
			// or strategy.
			if ( this.MouseCaptured )
				this.TerminateCapture( true );
		}

			#endregion OnLostFocus

			#region PerformKeyAction

		/// <summary>
		/// Called when a special key has been pressed by the user.
		/// </summary>
		/// <param name="actionCode">One of the known action codes.</param>
		/// <param name="shiftKeyDown">True if shift key has been down.</param>
		/// <param name="ctlKeyDown">True is ctl key has been down.</param>
		/// <returns>Value of true in the return value will set the Handled property of a KeyDown method to true.</returns>
		protected virtual bool PerformKeyAction( Enum actionCode, bool shiftKeyDown, bool ctlKeyDown )
		{
			return false;
		}

			#endregion PerformKeyAction 

			#region ResumeSyncMouseEnter
			
		/// <summary>
		/// Resumes processing of all events in the ControlElement (see <see cref="SuspendSyncMouseEnter"/>).
		/// </summary>
		protected void ResumeSyncMouseEnter()
		{
			this.ResumeSyncMouseEnter( true );
		}

		private void ResumeSyncMouseEnter( bool syncOnResume )
		{
			// Extra resumes are ignored so the counter never goes negative.
			if ( this.syncMouseEnterSuspendedCount > 0 )
			{
				--this.syncMouseEnterSuspendedCount;

				// Only the outermost resume resynchronizes, so nested suspend/resume pairs cause
				// one sync.
				if ( 0 == this.syncMouseEnterSuspendedCount && syncOnResume )
					this.SyncMouseEntered( );
			}
		}

			#endregion ResumeSyncMouseEnter

			#region SuspendSyncMouseEnter

		/// <summary>
		/// Suspends all event processing in the control element. Should be used to avoid re-entrancy issues.
		/// </summary>
		protected void SuspendSyncMouseEnter()
		{
			// Each call must be balanced with ResumeSyncMouseEnter or mouse-enter tracking stays
			// off.
			++this.syncMouseEnterSuspendedCount;
		}

			#endregion SuspendSyncMouseEnter

			#region IsSyncMouseEnterSuspended

		/// <summary>
		/// Returns true if the synchronization of the mouse entered element is currently suspended.
		/// </summary>
		protected bool IsSyncMouseEnterSuspended
		{
			get { return this.syncMouseEnterSuspendedCount > 0; }
		}

			#endregion IsSyncMouseEnterSuspended

		#endregion Protected Methods

		#region Private Methods

			#region CheckMouseHoverStatus

		/// <summary>
		/// Hover tracking starts only after Windows has sent one MouseHover, since that event is
		/// what measures the hover delay.
		/// </summary>
		private void CheckMouseHoverStatus( UIElement element )
		{
			// Wait for MouseHover before processing anything.
			if (!this.mouseHoverReceived)
				return;

			if ( null == element )
			{
				this.StopHoverTimer();

				// clear the lastElementThatWantedHover
				//
				this.lastElementThatWantedHover = null;
						
				// set the mouseHoverFired flag to false since no element
				// responded to mouse hover
				//
				this.mouseHoverFired = false;
						
				return; 
			}
				
			// The element under the mouse may delegate hover to an ancestor or other element.
			UIElement elementWantingHover = element.ElementToReceiveMouseHover;
				
			if ( null == elementWantingHover )
			{
				this.StopHoverTimer();

				// clear the lastElementThatWantedHover
				//
				this.lastElementThatWantedHover = null;

				// set the mouseHoverFired flag to false since no element
				// responded to mouse hover
				//
				this.mouseHoverFired = false;

				return; 
			}

			// check if the last element that responded to hover is the same as
			// the current element that wants hover..
			//
			if ( this.LastElementThatWantedHover != elementWantingHover )
			{
				// set the mouseHoverFired to false since the current element
				// wants hover but has not fired onHover yet..
				//
				this.mouseHoverFired = false; 

				// save a reference to this element that wants hover so that
				// we don't keep creating new hover notifications whenever 
				// hover is received
				//
				this.LastElementThatWantedHover = elementWantingHover; 
										
				// start a timer so that after single mouse hover 
				// notification was received, we restart this timer with
                // no more mouse hover notifications and keep waiting and
				// once this timer times out then we are sure that we got
				// into hover mode
				//
				this.StartHoverTimer();
			}
			else
			{
				// Moving within the same hover target postpones the synthetic hover until the
				// mouse rests for the full delay again; the timer is only restarted if running.
				this.RestartHoverTimer();
			}
		}

			#endregion CheckMouseHoverStatus 

			#region ElementEntered

		// When element argument is non null, this will cause elements
		// in parent-child lineage to be compared (in both directions) with 
		// the elementLastEntered which will result in leave() calls 
		// to be made on elements which are no longer entered and new
		// entered() calls on those that are.
		//
		// Note that top element needn't necessarily be the same, because
		// element in the other control may not have the same containers.

		private void ElementEntered(UIElement element)
		{
			// Plain entering runs both leave and enter notifications.
			this.ElementEntered( element, false );
		}

		private bool inElementEntered = false;

		private void ElementEntered(UIElement element, bool triggerMouseLeavesOnly)
		{
			// Hover status is checked before the early return, so hover timing is updated even
			// when the entered element has not changed.
			this.CheckMouseHoverStatus( element );

			if ( element == lastElementEntered )
				return;

			// We have to prevent reentrency as that can lead to crashes. 
			//
			if ( this.inElementEntered )
				return;

			try
			{
				this.inElementEntered = true;

				// Find common ancestor element
				UIElement commonAncestor = UIElement.GetCommonAncestor( element, lastElementEntered );

				// Leave elements that are no longer under the mouse
				while ( lastElementEntered != null && lastElementEntered != commonAncestor )
				{
					lastElementEntered.OnMouseLeave();

					// Tooltips
					if ( lastElementEntered.ToolTipItem != null )
						MouseLeaveToolTipElement( UltraControl, lastElementEntered );

					// Fired after the element's own OnMouseLeave and tooltip handling.
					this.ultraControl.FireMouseLeaveElement( new UIElementEventArgs( lastElementEntered ) );
				
					// Re-checked because the leave handlers may have reset lastElementEntered
					// through reentrant code.
					if ( lastElementEntered != null )
						lastElementEntered = lastElementEntered.Parent;
				}

				// Leave-only mode stops after leaves, leaving lastElementEntered at the common
				// ancestor.
				if ( triggerMouseLeavesOnly )
					return;

				// Enter elements that are now under the mouse
				lastElementEntered = element;

				if ( element != null )
				{
					// Enter the elements
					Stack reverseOrder = new Stack();
					// Collected bottom-up, then popped so enter notifications run from the
					// outermost element inward; if commonAncestor is not an ancestor of element,
					// this loop stops only at null.
					while ( commonAncestor != element )
					{
						reverseOrder.Push( element );
						element = element.Parent;
					}

					while ( reverseOrder.Count > 0 )
					{
						element = (UIElement)reverseOrder.Pop();
                        
                        element.OnMouseEnter();

                        this.ultraControl.FireMouseEnterElement( new UIElementEventArgs( element ) );
					}

					// Tooltips
					UIElement toolTipElement = GetAncestorWithToolTipItem( element );
					if ( toolTipElement != null )
						MouseEnterToolTipElement( this.ultraControl, toolTipElement );
				}
			}
			finally
			{
				this.inElementEntered = false;
			}
		}

			#endregion ElementEntered

			#region Initialize

		private void Initialize( Control control, IUltraControl ultraControl, ProcessEvent eventsToProcess )
		{
			// Both arguments are required; the guard on control below is therefore always true.
			if ( ultraControl == null ) 
				throw new ArgumentNullException( SR.GetString("LE_ArgumentNullException_6"));

            if( control == null ) 
                throw new ArgumentNullException( SR.GetString("LE_ArgumentNullException_7")); 

			this.ultraControl = ultraControl;
			this.control = control;

			elementWithCapture			 = null;

			lastElementEntered			 = null;
			lastElementThatWantedHover	 = null;
			captureCursor				 = null;
			strategyWithCapture			 = null;
			elementsChanged				 = false;			
			ignoreNextClick				 = false;
			clickPending				 = false;			

			if ( null != this.control )
			{
				// Hook into the control's events
				//
				this.eventsHooked = true;

				if ( this.ShouldHookEvent( ProcessEvent.MouseDown, eventsToProcess ) )
					this.control.MouseDown += new System.Windows.Forms.MouseEventHandler( this.ProcessMouseDown );

				if ( this.ShouldHookEvent( ProcessEvent.MouseMove, eventsToProcess ) )
					this.control.MouseMove += new System.Windows.Forms.MouseEventHandler( this.ProcessMouseMove );
					
				if ( this.ShouldHookEvent( ProcessEvent.MouseUp, eventsToProcess ) )
					this.control.MouseUp += new System.Windows.Forms.MouseEventHandler( this.ProcessMouseUp );
					
				if ( this.ShouldHookEvent( ProcessEvent.MouseHover, eventsToProcess ) )
					this.control.MouseHover += new System.EventHandler( this.ProcessMouseHover );
					
				if ( this.ShouldHookEvent( ProcessEvent.MouseEnter, eventsToProcess ) )
					this.control.MouseEnter += new System.EventHandler( this.ProcessMouseEnter );
					
				if ( this.ShouldHookEvent( ProcessEvent.MouseLeave, eventsToProcess ) )
					this.control.MouseLeave += new System.EventHandler( this.ProcessMouseLeave );
					
				if ( this.ShouldHookEvent( ProcessEvent.Resize, eventsToProcess ) )
					this.control.Resize += new System.EventHandler( this.ProcessResize );
					
				
				// KeyDown is never hooked here; ProcessKeyDown is public and must be called by the
				// owning control.
				if ( this.ShouldHookEvent( ProcessEvent.GotFocus, eventsToProcess ) )
					this.control.GotFocus += new System.EventHandler( this.ProcessGotFocus );
					
				if ( this.ShouldHookEvent( ProcessEvent.LostFocus, eventsToProcess ) )
					this.control.LostFocus += new System.EventHandler( this.ProcessLostFocus );
				

				if ( this.ShouldHookEvent( ProcessEvent.Click, eventsToProcess ) )
					this.control.Click += new System.EventHandler( this.ProcessClick );
				
				if ( this.ShouldHookEvent( ProcessEvent.DoubleClick, eventsToProcess ) )
					this.control.DoubleClick += new System.EventHandler( this.ProcessDoubleClick );

				if ( this.ShouldHookEvent( ProcessEvent.FontChanged, eventsToProcess ) )
					this.control.FontChanged += new System.EventHandler( this.ProcessFontChanged );

				if ( this.ShouldHookEvent( ProcessEvent.VisibleChanged, eventsToProcess ) )
					this.control.VisibleChanged += new System.EventHandler( this.ProcessVisibleChanged );

				if ( this.ShouldHookEvent( ProcessEvent.Disposed, eventsToProcess ) )
					this.control.Disposed += new System.EventHandler( this.ProcessDisposed );

				if ( this.ShouldHookEvent( ProcessEvent.ParentChanged, eventsToProcess ) )
					this.control.ParentChanged += new System.EventHandler( this.ProcessParentChanged );
			}
		}

			#endregion Initialize 

			#region NotifyMouseHover

		private void NotifyMouseHover( UIElement element )
		{
			if ( null == element )
				return;

			// Searching an element that wants to receive mouse hover.
			//
			UIElement elementWantingHover = element.ElementToReceiveMouseHover;

			// save this element as the one that last wanted hover
			//
			this.LastElementThatWantedHover = elementWantingHover;

			// process mouse hover only if an element was found..
			//
			if ( null != elementWantingHover )
			{
				// Set the flag that the hover has been fired on a ui element.
				//
				this.mouseHoverFired = true;

				// Send hover notification to the element. This can be 
				// used for things such as tooltips.
				//
				elementWantingHover.OnMouseHover();

				// Tooltip display is driven by hover, after the element's own OnMouseHover.
				if ( elementWantingHover.ToolTipItem != null )
					ControlUIElementBase.MouseHoverToolTipElement( UltraControl, elementWantingHover );
			}
		}

			#endregion NotifyMouseHover

			#region OnHoverTimer_Tick

		private void OnHoverTimer_Tick( object sender, System.EventArgs e )
		{
			// Pending element changes are verified before hit testing so the hover target reflects
			// the current layout.
			this.VerifyIfElementsChanged( true );

			// lets stop the timer since we're using it only for starting 
			// a hover
			//
			this.StopHoverTimer();
		
			// if mouse hover was already fired then do nothing
			//
			if ( this.mouseHoverFired )
				return; 
				
			// The control can be disposed between the timer being started and ticking.
			if ( null == Control || Control.IsDisposed || Control.Disposing )
				return;


			Point cursorPt				= this.CurrentMousePosition;
			UIElement element			= this.ElementFromPoint( cursorPt, UIElementInputType.MouseHover );

			if ( null != element )
			{
				NotifyMouseHover( element );
			}

		}

			#endregion OnHoverTimer_Tick 

			#region ProcessClick

		/// <summary>
		/// Processes a click event.
		/// </summary>
		/// <param name="sender">Sender.</param>
		/// <param name="e">Click event arguments.</param>
        protected void ProcessClick(object sender, System.EventArgs e)
		{
			// A pending click is cleared up front so a stale deferred click cannot fire later.
			clickPending = false;

			// Control's Enabled property overrides whatever the control element hosted
			// to it says.
			// 
			if ( null == this.control || !this.control.Enabled )
			{
				// Reset the ignore next click flag to false since we ignored this mouse down
				//
				ignoreNextClick = false;
				// The ignore flag is reset even on the disabled path so it cannot suppress a later
				// click.
				return;
			}

			// While the mouse is captured, the click is deferred until the mouse up.
			//
			if ( this.MouseCaptured ) 
			{
				// ProcessMouseUpHelper fires the deferred click on the captured element after
				// releasing capture.
				clickPending = true;

				return;
			}

			// In some cases user will press the mouse down without moving the mouse afterwards 
			// ( New rows for example. Note that after inserting the first row the mouse is still
			// in the old place but is over the new row). In this case ME/ML is not called. That
			// is why send synchronization message.
			//
			this.SyncMouseEntered( UIElementInputType.MouseClick );

			// OnMouseUp may set ignoreNextClick so this control-level click is swallowed once.
			if ( null != lastElementEntered && !ignoreNextClick )
				lastElementEntered.OnClick( );
			
			// Added support for ignoring the next click initiated from the mouse down.
			//
			ignoreNextClick = false;
		}

			#endregion ProcessClick 

			#region ProcessDoubleClick

		/// <summary>
		/// Processes DoubleClick event.
		/// </summary>
		/// <param name="sender">Sender.</param>
		/// <param name="e">Event arguments.</param>
        protected void ProcessDoubleClick(object sender, System.EventArgs e)
		{
			// Control's Enabled property overrides whatever the control element hosted
			// to it says.
			// 
			if ( null == this.control || !this.control.Enabled )
				return;

			// Double clicks go to the element that received the mouse down, passing whether that
			// press was in an adjustable area.
			if ( null != this.LastMouseDownFiredOnElement )
			{
				this.LastMouseDownFiredOnElement.OnDoubleClick( this.lastMouseDownInAdjustableArea );
			}
			else
			{
				// In some cases user will press the mouse down without moving the mouse afterwards 
				// ( New rows for example. Note that after inserting the first row the mouse is still
				// in the old place but is over the new row). In this case ME/ML is not called. That
				// is why send synchronization message.
				//
				this.SyncMouseEntered( UIElementInputType.MouseDoubleClick );

				if ( null != lastElementEntered )
					lastElementEntered.OnDoubleClick( false );
			}
		}

			#endregion ProcessDoubleClick 

			#region ProcessFontChanged

		/// <summary>
		/// Handles Font changed message.
		/// </summary>
		/// <param name="sender">Sender.</param>
		/// <param name="e">Event arguments.</param>
        protected void ProcessFontChanged(object sender, System.EventArgs e)
		{
			this.OnFontChanged( );
		}

			#endregion ProcessFontChanged 

			#region ProcessGotFocus

		/// <summary>
		/// Handles the GotFocus message.
		/// </summary>
		/// <param name="sender">Sender.</param>
		/// <param name="e">Event arguments.</param>
		protected void ProcessGotFocus(object sender, System.EventArgs e)
		{
			this.OnGotFocus( sender, e );
		}

			#endregion ProcessGotFocus

			#region ProcessKeyDown

		/// <summary>
		/// Handles key down message. Function keys are dispatched on PerformKeyAction method.
		/// </summary>
		/// <param name="sender">Sender.</param>
		/// <param name="e">Event arguments.</param>
		[EditorBrowsable(EditorBrowsableState.Advanced)]
        public virtual void ProcessKeyDown(object sender, System.Windows.Forms.KeyEventArgs e)
		{ 
			// Escape cancels a strategy capture always, but an element capture only when it opts
			// in via CancelCaptureOnEscape; in both cases no key actions run.
			if ( Keys.Escape == e.KeyCode && this.MouseCaptured ) 
			{
				if ( null != strategyWithCapture 
					|| ( null != elementWithCapture && elementWithCapture.CancelCaptureOnEscape ) )
				{
					TerminateCapture( true ); 
					return;
				}
			}

			SpecialKeys specialKeys = 0;

			if ( e.Shift )
				specialKeys |= SpecialKeys.Shift;

			if ( e.Control )
				specialKeys |= SpecialKeys.Ctrl;
            
			if ( e.Alt )
				specialKeys |= SpecialKeys.Alt;

			KeyActionMappingBase[] keyActionMappings = this.GetKeyActionMappingsForKeyCode( e.KeyCode, specialKeys );

			if ( keyActionMappings != null && keyActionMappings.Length > 0 )
			{
				// Every matching mapping is executed; Handled becomes true if any action reports
				// handling, and later actions still run.
				for ( int i = 0; i < keyActionMappings.Length; ++i )
				{
					if ( PerformKeyAction( keyActionMappings[ i ].ActionCode, e.Shift, e.Control ) )
						e.Handled = true;
				}
			}
		}

				#region GetKeyActionMappingsForKeyCode

		internal KeyActionMappingBase[] GetKeyActionMappingsForKeyCode( Keys keyCode, SpecialKeys specialKeys )
		{
			KeyActionMappingsBase keyActionMappings = this.KeyActionMappings;

			if ( keyActionMappings == null )
				return null;

			// Mappings are filtered by the current state bits, which are 0 unless a derived class
			// overrides CurrentState.
			return keyActionMappings.GetActionMappings( keyCode, this.CurrentState, specialKeys );
		}
				#endregion GetKeyActionMappingsForKeyCode
		
			#endregion ProcessKeyDown

			#region ProcessLostFocus

		/// <summary>
		/// Handles the LostFocus message.
		/// </summary>
		/// <param name="sender">Sender.</param>
		/// <param name="e">Event arguments.</param>
		protected void ProcessLostFocus(object sender, System.EventArgs e)
		{
			OnLostFocus( sender, e );
		}

			#endregion ProcessLostFocus

			#region ProcessMouseEnter

		/// <summary>
		/// Process 'MouseEnter' event.
		/// </summary>
		/// <param name="sender">Event sender.</param>
		/// <param name="e">Arguments.</param>
		protected void ProcessMouseEnter(object sender, System.EventArgs e)
		{
			mouseLeft = false;

			// Enter time seeds the hover delay measurement until the first hover event is
			// received.
			if ( -1 == this.mouseHoverDelay )
				this.lastMouseMoveRecievedTime = System.Environment.TickCount;

			// Hover tracking waits for a fresh MouseHover after each entry.
			this.mouseHoverReceived = false;

			// If mouse is captured or control is not enabled then all events should go directly to 
			// the element that has captured it. 
			//
			if ( null == this.control || !this.control.Enabled )
				return;

			VerifyCapture();

			// During capture, enter/leave notifications are withheld so the captured element keeps
			// receiving the mouse.
			if ( !MouseCaptured )
				SyncMouseEntered( UIElementInputType.MouseEnterLeave );

		}

			#endregion ProcessMouseEnter 

			#region ProcessMouseHover

		/// <summary>
		/// Process 'MouseHover' event.
		/// </summary>
		/// <param name="sender">Event sender.</param>
		/// <param name="e">Arguments.</param>
		protected void ProcessMouseHover(object sender, System.EventArgs e)
		{
			this.VerifyIfElementsChanged( true );

			if ( -1	== this.mouseHoverDelay && this.lastMouseMoveRecievedTime >= 0 )
			{
				// Example: a move at tick 10000 and hover at 10400 gives a 400 ms delay; TickCount
				// wraparound can make the difference negative, hence the sign flip.
				int delay = System.Environment.TickCount - this.lastMouseMoveRecievedTime;
				if ( delay < 0 )
				{
					delay = -delay;
				}

				// Measured once; afterwards moves no longer record times and this value drives the
				// hover timer.
				this.mouseHoverDelay = delay;
			}

			this.mouseHoverReceived = true;

			// If mouse is captured or control is not enabled then all events should go directly to 
			// the element that has captured it. 
			//
			if ( null == this.control || !this.control.Enabled )
				return;

			VerifyCapture();

			// If mouse is captured then don't send hovers.
			if ( this.MouseCaptured ) return;

			if ( null == Control || Control.IsDisposed || Control.Disposing )
				return;


			Point cursorPt = this.CurrentMousePosition;

            // Cleared so NotifyMouseHover always fires on a real Windows hover, even for the same
            // element.
            this.lastElementThatWantedHover = null;
            this.mouseHoverFired = false;

            this.NotifyMouseHover( this.ElementFromPoint( cursorPt, UIElementInputType.MouseHover ) );
		}

			#endregion ProcessMouseHover 

			#region ProcessMouseLeave

		/// <summary>
		/// Process 'MouseLeave' event.
		/// </summary>
		/// <param name="sender">Event sender.</param>
		/// <param name="e">Arguments.</param>
		protected void ProcessMouseLeave(object sender, System.EventArgs e)
		{
			mouseLeft = true;

			// stop hover timer
			//
			this.StopHoverTimer();

			// initialize hover-received flag
			//
			this.mouseHoverReceived = false;

			// If mouse is captured or control is not enabled then all events should go directly to 
			// the element that has captured it. 
			//
			if ( null == this.control || !this.control.Enabled )
				return;

			VerifyCapture();

			// Leave-only sync: elements under the former position get leave calls but nothing new
			// is entered.
			if ( !MouseCaptured )
				SyncMouseEntered( true, UIElementInputType.MouseEnterLeave );
		}

			#endregion ProcessMouseLeave

			#region ProcessMouseMoveHelper

        private void ProcessMouseMoveHelper(object sender, MouseEventArgs e)
		{
			// Pending element changes are verified first so hit testing uses current child
			// elements.
			this.VerifyIfElementsChanged( true );

			// save the current time if the hover delay hasn't been determined yet
			//
			if ( -1	== this.mouseHoverDelay )
				this.lastMouseMoveRecievedTime = System.Environment.TickCount;

			// If mouse is captured or control is not enabled then all events should go directly to 
			// the element that has captured it. 
			//
			if ( null == this.control || !this.control.Enabled )
				return;

			VerifyCapture();

			// A captured element receives all moves; if it was disposed, capture is aborted and
			// normal hit testing continues.
			if ( null != elementWithCapture )
			{
				if ( elementWithCapture.Disposed )
				{
					this.TerminateCapture( true );
				}
				else
				{
					elementWithCapture.OnMouseMove( e );
					return;
				}
			}
                       
			UIElement element = this.ElementFromPoint( new Point( e.X, e.Y ), UIElementInputType.MouseMove );

			if ( strategyWithCapture != null )
			{
				// Ignore the small mouse movement right after mouse down.
				//
				if ( !this.mouseDownPt.IsEmpty )
				{
					int deltaX = this.mouseDownPt.X - e.X;
					int deltaY = this.mouseDownPt.Y - e.Y;

					deltaX = deltaX > 0 ? deltaX : deltaX * -1;
					deltaY = deltaY > 0 ? deltaY : deltaY * -1;

					// Moves under 2 pixels on both axes are dropped; for example a down at (10,10)
					// then move to (11,9) is ignored, but (12,10) reaches the strategy.
					if ( deltaX < 2 && deltaY < 2 )
						return;
				}

				MouseMessageInfo msgInfo = new MouseMessageInfo( e.Button, MouseMessageType.Move, 
					e.X, e.Y );

				Infragistics.Shared.ISelectableItem selectableItem = 
					( element != null ? element.SelectableItem : null );

				// The strategy receives the item under the mouse, or null when none, and the
				// normal enter/leave path is skipped.
				strategyWithCapture.OnMouseMessage( selectableItem, ref msgInfo );
				return;
			}

			// order is significant here as we need to call exit before the
			// invalidate since some elements will only register as being hot
			// if the mouse over call sets a flag..
			//

			// Exits any element that left the mouse. If element is null all elements 
			// will be left.
			//
			this.ElementEntered( element );

			// With no element, ElementEntered above has already left all entered elements.
			if ( null != element )
			{
				// send notification that mouse moved
				//
				element.OnMouseMove( e );

				// check if we are in hover mode
				//
				this.CheckMouseHoverStatus( element );
			}

		}

			#endregion ProcessMouseMoveHelper 

			#region ProcessMouseUpHelper

        private void ProcessMouseUpHelper( object sender, MouseEventArgs e )
		{
			UIElement fireClickOn = null;

			// Clears the stored mouse-down point so later strategy moves skip the 2-pixel
			// threshold until the next mouse down.
			this.mouseDownPt.X = 0;
			this.mouseDownPt.Y = 0;

			if ( null != elementWithCapture )
			{
				fireClickOn = elementWithCapture;

				// Capture is released without abort callbacks before OnMouseUp, so the element
				// sees itself as not captured.
				TerminateCapture( false );
				// A true return tells the following Click to be ignored.
				ignoreNextClick = fireClickOn.OnMouseUp( e );
			}
			else if ( strategyWithCapture != null )
			{
				ISelectionStrategy strategy = strategyWithCapture;

				// The strategy is cached locally since terminating capture clears the field, and
				// it must still receive the up message.
				TerminateCapture( false );
		
				MouseMessageInfo msgInfo = new MouseMessageInfo( e.Button, MouseMessageType.Up,  
					e.X, e.Y );

				ISelectableItem selectableItem = null;
				
				VerifyIfElementsChanged( true ); 

				UIElement element = ElementFromPoint( new Point( e.X, e.Y ), UIElementInputType.MouseDownUp );

				if ( null != element )
					selectableItem = element.SelectableItem;

				strategy.OnMouseMessage( selectableItem, ref msgInfo );
				return;
			}
			else
			{
				// In some cases user will press the mouse down without moving the mouse afterwards 
				// ( New rows for example. Note that after inserting the first row the mouse is still
				// in the old place but is over the new row). In this case ME/ML is not called. That
				// is why send synchronization message.
				//
				SyncMouseEntered( UIElementInputType.MouseDownUp );

				fireClickOn = this.lastElementEntered;

				if ( null != fireClickOn )
					ignoreNextClick = fireClickOn.OnMouseUp( e );
			}
            
			// A click that arrived during capture fires here on the element that handled the mouse
			// up, unless its OnMouseUp asked to ignore it.
			if ( clickPending && null != fireClickOn )
			{
				clickPending = false;

				if ( ignoreNextClick )
				{
					ignoreNextClick = false;
					return;
				}

				fireClickOn.OnClick();
			}
		}

			#endregion ProcessMouseUpHelper 

			#region ProcessParentChanged

		/// <summary>
		/// Processes Parent changed message.
		/// </summary>
		/// <param name="sender">Event sender.</param>
		/// <param name="e">Argument.</param>
        protected void ProcessParentChanged(object sender, System.EventArgs e)
		{
			// int.MinValue never equals a manager version, forcing GetInkProvider to look the
			// provider up again for the new parent.
			this.inkProviderListVersion = int.MinValue;
			if (this.control.IsHandleCreated == true)
				this.DirtyChildElements(true);
		}

			#endregion ProcessParentChanged 

			#region ProcessResize

		/// <summary>
		/// Process the resize message.
		/// </summary>
		/// <param name="sender">The sender object.</param>
		/// <param name="e">Event arguments.</param>
		protected void ProcessResize( object sender, System.EventArgs e )
		{
			// if control has not been created yet then ignore message
			//
			if ( !this.Control.Created )
				return;
				
			// The element always tracks the control's client area, so resizing rebuilds and
			// repaints it.
			this.Rect = control.ClientRectangle;
			
			this.Invalidate();
		}

			#endregion ProcessResize


			#region ProcessVisibleChanged

		/// <summary>
		/// Processes the VisibleChanged event of the control.
		/// </summary>
		/// <param name="sender">Sender object.</param>
		/// <param name="e">Event arguments.</param>
        protected void ProcessVisibleChanged(object sender, System.EventArgs e)
		{
			// Showing or hiding the control resyncs enter/leave; hidden controls resolve to no
			// element, leaving everything.
			this.SyncMouseEntered( );
		}

			#endregion ProcessVisibleChanged 

			#region RestartHoverTimer

		private void RestartHoverTimer()
		{
			// restart the timer
			//
			if ( null != this.hoverTimer && this.hoverTimer.Enabled )
				this.StartHoverTimer();
		}

			#endregion RestartHoverTimer

			#region StartHoverTimer

		private void StartHoverTimer()
		{
			// if the time was on then stop first
			//
			if ( null != this.hoverTimer && this.hoverTimer.Enabled )
				this.hoverTimer.Stop();

			// No timer is created for a disposed, disposing or handleless control, or for a
			// disposed element.
			if ( null == control || control.Disposing || control.IsDisposed || this.Disposed || !control.IsHandleCreated )
				return;

			if ( null == this.hoverTimer )
			{
				this.hoverTimer = Utilities.CreateTimer();
				this.hoverTimer.Enabled = false;
				this.hoverTimer.Tick += new System.EventHandler( this.OnHoverTimer_Tick );
			}

			// set this to the current amount of time the user needs to
			// mouse-hover over a control before the hover is 
			// considered to have been initiated..
			//
			if ( this.mouseHoverDelay > 0 )
				this.hoverTimer.Interval = this.mouseHoverDelay;
			else
				this.hoverTimer.Interval = 2000;
			
			// start the timer...
			//
			this.hoverTimer.Start();
		}

			#endregion StartHoverTimer

			#region StopHoverTimer

		private void StopHoverTimer()
		{
			// if the time was on then stop first
			//
			if ( null != this.hoverTimer && this.hoverTimer.Enabled )
				this.hoverTimer.Stop();
		}

			#endregion StopHoverTimer 

			#region SyncMouseEntered

		private void SyncMouseEntered()
		{
			this.SyncMouseEntered( false );
		}

		void SyncMouseEntered( bool triggerMouseLeavesOnly )
		{
			this.SyncMouseEntered( triggerMouseLeavesOnly, UIElementInputType.MouseEnterLeave );
		}

		private void SyncMouseEntered( UIElementInputType inputType )
		{
			this.SyncMouseEntered( false, inputType );
		}

		void SyncMouseEntered( bool triggerMouseLeavesOnly, UIElementInputType inputType )
		{
			// Avoid reentrency.
			//
			if ( this.IsSyncMouseEnterSuspended )
				return;

			if ( null != this.control && !this.control.IsDisposed  )
			{
				// Save current cursor position if control is not disposing
				// or is not invisible. Otherwise we want to pretend
				// that cursor position is out of control so that we
				// can receive messages about mouse being outside of the
				// control.
				//
				Point cursorPt;

				// A point at int.MinValue lies outside any client area, so every element is
				// treated as left.
				if ( this.control.Disposing  || !this.control.Visible )
				{
					cursorPt = new Point( int.MinValue, int.MinValue );
				}
				else
				{
					cursorPt	= this.CurrentMousePosition;
				}

				UIElement elemFromPoint;

				// invisible control don't have mouse messages.
				//
				if ( !this.control.Visible )
				{
					elemFromPoint = null;
				}
				else if ( this.mouseLeft && !this.IsDesignMode && !this.ContainsVisibleControls )
				{
					// remove elements only if there are no visible child controls
					// that might have capture.
					//
					elemFromPoint = null;
				}
				else if ( null != this.control.Region && !this.control.Region.IsVisible( cursorPt ) )
				{
					elemFromPoint = null;
				}
				else if ( null != this.lastElementEntered && this.lastElementEntered.PointInElement( cursorPt ) )
				{
					UIElement tmp = this.lastElementEntered.ElementFromPoint( cursorPt, inputType );

					if ( null != tmp )
						elemFromPoint = tmp;
					else
						elemFromPoint = this.ElementFromPoint( cursorPt, inputType );
				}
				else
				{
					elemFromPoint = this.ElementFromPoint( cursorPt, inputType );
				}

				// Pass null if control is disposing or is not visible as pretended
				// above. 
				//
				ElementEntered( elemFromPoint, triggerMouseLeavesOnly ); 
			}
		}

			#endregion SyncMouseEntered           

			#region TerminateCapture

		private void TerminateCapture( bool aborted )
		{
			this.TerminateCapture( aborted, true );
		}

		private void TerminateCapture( bool aborted, bool cancelControlCapture )
		{
			// The static owner is cleared even when this instance holds no capture of its own.
			if ( controlElementWithCapture == this )
				controlElementWithCapture = null;

			if ( null != elementWithCapture )
			{
				// Fields are cleared before callbacks so OnCaptureAborted sees no capture, as the
				// OnCaptureAborted remarks require.
				UIElement elementWithCaptureTemp = elementWithCapture;

				elementWithCapture			= null;
				captureCursor				= null;

				// With cancelControlCapture false, Windows capture on the control is left in place
				// for an element capture.
				if ( null != control && control.Capture && cancelControlCapture)
					control.Capture = false;

				if ( aborted ) elementWithCaptureTemp.OnCaptureAborted();
			}

			if ( null != strategyWithCapture )
			{
				ISelectionStrategy strategyWithCaptureTemp = strategyWithCapture;

				strategyWithCapture			= null;
				captureCursor				= null;

				// Strategy capture always releases Windows capture, regardless of
				// cancelControlCapture.
				if ( null != control && control.Capture )
					control.Capture = false;

				if ( aborted ) strategyWithCaptureTemp.OnCancelMode();
			}

			// After capture ends, enter/leave state is resynced with whatever is now under the
			// mouse.
			this.SyncMouseEntered( );

		}

			#endregion TerminateCapture

			#region VerifyCapture

		private void VerifyCapture()
		{
			// If there is a control element with capture that is different than
			// this control element, ask that control element to verify its capture
			// in case it has garbage
			//
			if ( null != controlElementWithCapture && controlElementWithCapture != this )
			{
				try
				{
					// Another control's failure while verifying only clears the static owner; this
					// instance continues its own check.
					controlElementWithCapture.VerifyCapture();
				}
				catch ( System.Exception )
				{
					// Apparently control element with capture is not valid because it
					// asked to terminate it's capture and it threw an exception. So
					// forget about the current control with capture.
					//
					controlElementWithCapture = null;
				}
			}

			// Verify the any one has the capture
			//
			if ( MouseCaptured )
			{
				// If this control doesn't have capture, terminate capture if we have it.
				//
				if ( null == control || !control.Capture )
					TerminateCapture( true );
			}
		}

			#endregion VerifyCapture

			#region UnHookEvents

		private void UnHookEvents()
		{
			if ( null != this.control && this.eventsHooked )
			{
				// Unhook the control events
				//
				this.eventsHooked = false;

				// Every handler is removed regardless of which subset was hooked.
				this.control.MouseDown 		-= new System.Windows.Forms.MouseEventHandler( this.ProcessMouseDown );
				this.control.MouseMove 		-= new System.Windows.Forms.MouseEventHandler( this.ProcessMouseMove );
				this.control.MouseUp 		-= new System.Windows.Forms.MouseEventHandler( this.ProcessMouseUp );
				this.control.MouseHover 	-= new System.EventHandler( this.ProcessMouseHover );
				this.control.MouseEnter 	-= new System.EventHandler( this.ProcessMouseEnter );
				this.control.MouseLeave 	-= new System.EventHandler( this.ProcessMouseLeave );
				this.control.Resize 		-= new System.EventHandler( this.ProcessResize );
				this.control.GotFocus 		-= new System.EventHandler( this.ProcessGotFocus );
				this.control.LostFocus 		-= new System.EventHandler( this.ProcessLostFocus );
				this.control.Click 			-= new System.EventHandler( this.ProcessClick );
				this.control.DoubleClick	-= new System.EventHandler( this.ProcessDoubleClick );
				this.control.FontChanged	-= new System.EventHandler( this.ProcessFontChanged );
				this.control.VisibleChanged -= new System.EventHandler( this.ProcessVisibleChanged );
				this.control.Disposed		-= new System.EventHandler( this.ProcessDisposed );
				this.control.ParentChanged 	-= new System.EventHandler( this.ProcessParentChanged );
			}
		}

		private void ProcessDisposed( object sender, EventArgs e )
		{
			// Only the tooltip belonging to this ultra control is torn down.
			if ( ControlUIElementBase.lastToolTipUltraControl == this.ultraControl )
				HideToolTipImmediately();

			// Exceptions while releasing capture and leaving elements on a disposed control are
			// swallowed so cleanup below still runs.
			try
			{
				this.TerminateCapture();
				this.SyncMouseEntered( true );
			}
			catch
			{
			}

			this.StopHoverTimer();
			// Unhooking last lets the handlers above finish first; this element itself is not
			// disposed here.
			this.UnHookEvents();
		}

			#endregion UnHookEvents 

		private void VerifyIfElementsChanged( bool verify )
		{
			this.VerifyIfElementsChanged( verify, true );
		}

		private void VerifyIfElementsChanged( bool verify, bool syncMouseEntered )
		{
			// The flag is cleared before work so reentrant calls during verification do not repeat
			// it.
			if ( this.elementsChanged )
			{
				this.elementsChanged = false;

				if ( verify )
					this.VerifyChildElements( true );

				// If mouse is no longer in this control then there is no need to sync mouse
				// messages.
				//
				if ( !this.mouseLeft )
				{
					// Verify capture will insure that there is no stale capture.
					//
					VerifyCapture();

					// While any control element holds capture, enter/leave sync is skipped so the
					// captured element keeps the mouse.
					if ( null == controlElementWithCapture )
					{
						if ( syncMouseEntered )
							this.SyncMouseEntered( );
					}
				}
			}
		}

		#endregion Private Methods

		#region Misc Code

		private bool ShouldHookEvent( ProcessEvent eventToHook, ProcessEvent eventFlags )
		{
			// True only when every bit of eventToHook is set in eventFlags.
			return eventToHook == ( eventToHook & eventFlags );
		}

		#region Nested type: ProcessEvent

		/// <summary>
		/// Flags identifying the control events processed by the control element.
		/// </summary>
		[Flags( )]
		protected enum ProcessEvent
		{
			None			= 0x0000,
			Click			= 0x0001,
			Disposed		= 0x0002,
			DoubleClick		= 0x0004,
			FontChanged		= 0x0008,
			GotFocus		= 0x0010,
			/// <summary>
			/// KeyDown is never consulted when hooking; key input arrives only through
			/// ProcessKeyDown.
			/// </summary>
			KeyDown			= 0x0020,
			LostFocus		= 0x0040,
			MouseDown		= 0x0080,
			MouseEnter		= 0x0100,
			MouseHover		= 0x0200,
			MouseLeave		= 0x0400,
			MouseMove		= 0x0800,
			MouseUp			= 0x1000,
			ParentChanged	= 0x2000,
			Resize			= 0x4000,
			VisibleChanged	= 0x8000,
			/// <summary>
			/// All is the union of the sixteen flags above.
			/// </summary>
			All				= 0xFFFF,
		}

		#endregion Nested type: ProcessEvent

		#region ToolTip and ToolTip hiding support

		private static UIElement GetAncestorWithToolTipItem( UIElement element )
		{
			// Walks up from element itself; returns null if no ancestor has a tooltip item.
			for ( ; element != null && element.ToolTipItem == null; element = element.Parent );

			return element;
		}

		private static Timer ToolTipHideTimer
		{
			get
			{
				// Created lazily and destroyed by DisposeToolTipTimer, so the static field may be
				// null between tooltips.
				if ( toolTipHideTimer == null )
				{
					toolTipHideTimer = Utilities.CreateTimer();
					toolTipHideTimer.Tick += new EventHandler( OnToolTipHideTimerTick );
				}
				return toolTipHideTimer;
			}
		}

		private static void OnToolTipHideTimerTick( object sender, EventArgs e )
		{
			HideToolTipImmediately();
		}

		private static void HideToolTipImmediately()
		{
			// Disposing both the timer and the tooltip resets all shared tooltip state to none.
			DisposeToolTipTimer();
			DisposeToolTip();
			lastToolTipElement = null;
			lastToolTipUltraControl = null;
		}

		private static void DisposeToolTip()
		{
			if ( toolTip != null )
			{
				toolTip.Hide();
				toolTip.Dispose();
				toolTip = null;
			}
		}

		private static void DisposeToolTipTimer()
		{
			if ( toolTipHideTimer != null )
			{
				toolTipHideTimer.Enabled = false;
				toolTipHideTimer.Dispose();
				toolTipHideTimer = null;
			}
		}

		private static void HideToolTip()
		{
			if ( toolTip != null )
				toolTip.Hide();

			// Hides now but disposes only after the delay, so moving onto another tooltip element
			// within it keeps the tooltip alive and reuses the control.
			ControlUIElementBase.ToolTipHideTimer.Interval = ControlUIElementBase.ToolTipHideDelay;
			ControlUIElementBase.ToolTipHideTimer.Enabled = true;
		}

		private static void HideToolTipDelayed( int autoPopDelay )
		{
			// Any pending hide is cancelled first; a delay of 0 or less leaves the tooltip shown
			// until something else hides it.
			ControlUIElementBase.ToolTipHideTimer.Enabled = false;
			if ( autoPopDelay > 0 )
			{
				ControlUIElementBase.ToolTipHideTimer.Interval = autoPopDelay;
				ControlUIElementBase.ToolTipHideTimer.Enabled = true;
			}
		}
				
		private static UIElement LastToolTipElement
		{
			get { return ControlUIElementBase.lastToolTipElement; }
		}

		private static void MouseEnterToolTipElement( IUltraControl ultraControl, UIElement element )
		{
			if ( element == null || element.ToolTipItem == null )
				// nothing to do
				return;

			// Entering an element only updates a tooltip that is shown or pending hide; new
			// tooltips start from hover, not enter.
			if ( null == ControlUIElementBase.toolTipHideTimer && ( null == ControlUIElementBase.toolTip || !ControlUIElementBase.toolTip.IsVisible )
				|| ControlUIElementBase.lastToolTipElement == element )
				// no tooltip is showing, or it is already showing for the element
				return;

			// Moving into a different control closes the other control's tooltip instead of
			// transferring it.
			if ( ControlUIElementBase.lastToolTipUltraControl != ultraControl )
			{
				HideToolTipImmediately();
				return;
			}


			Point cursorPt = Control.MousePosition;
			ToolTipInfo lastToolTipInfo = new ToolTipInfo( cursorPt );
			ToolTipInfo toolTipInfo = element.ToolTipItem.GetToolTipInfo( cursorPt, element, lastToolTipElement, lastToolTipInfo );

			// An element with nothing to show hands off to the nearest ancestor with a tooltip
			// item.
			if ( toolTipInfo.HasToolTip == false )
			{
				element = ControlUIElementBase.GetAncestorWithToolTipItem( element.Parent );
				if ( element != null )
					ControlUIElementBase.MouseEnterToolTipElement( ultraControl, element );

				return;
			}

			// The pending hide is dropped because the tooltip is about to be reused.
			ControlUIElementBase.DisposeToolTipTimer();

			ControlUIElementBase.ShowToolTip( ultraControl, element, toolTipInfo );
		}

		private static void MouseLeaveToolTipElement( IUltraControl ultraControl, UIElement element )
		{
			if ( element == ControlUIElementBase.LastToolTipElement )
				// tooltip is showing for the element which we are leaving - better hide tooltip
				ControlUIElementBase.HideToolTip( );
		}

		private static void MouseHoverToolTipElement( IUltraControl ultraControl, UIElement element )
		{
			if ( element == ControlUIElementBase.LastToolTipElement )
				// mouse is hovering over the element which owns the tooltip
				return;

			// No tooltip is shown over the element currently holding mouse capture, such as during
			// a drag.
			if ( ControlUIElementBase.ControlElementWithMouseCapture != null
				&& ControlUIElementBase.ControlElementWithMouseCapture.ElementWithMouseCapture == element )
				// element has mouse capture -- return
				return;

			Point cursorPt = Control.MousePosition;
			ToolTipInfo lastToolTipInfo = new ToolTipInfo( cursorPt );
			ToolTipInfo toolTipInfo = element.ToolTipItem.GetToolTipInfo( Control.MousePosition, element, lastToolTipElement, lastToolTipInfo );

			if ( toolTipInfo.HasToolTip == false )
			{
				element = ControlUIElementBase.GetAncestorWithToolTipItem( element.Parent );
				if ( element != null )
					ControlUIElementBase.MouseHoverToolTipElement( ultraControl, element );

				return;
			}

			ControlUIElementBase.ShowToolTip( ultraControl, element, toolTipInfo );
		}

		private static void ShowToolTip( IUltraControl ultraControl, UIElement element, ToolTipInfo toolTipInfo )
		{
			Control ctrl = element != null ? element.Control : null;
			ISite ctrlSite = ctrl != null ? ctrl.Site : null;
			// No tooltips at design time.
			if ( ctrlSite != null && ctrlSite.DesignMode )
				return;

			// The shared tooltip is owned by the first element's control and reused afterwards,
			// only hidden between shows.
			if ( ControlUIElementBase.toolTip == null )
				ControlUIElementBase.toolTip = new ToolTip( element.Control );
			else
				ControlUIElementBase.toolTip.Hide( );

			ControlUIElementBase.lastToolTipElement = element;
			ControlUIElementBase.lastToolTipUltraControl = ultraControl;

			ToolTip toolTip = ControlUIElementBase.toolTip;

			toolTip.ToolTipText = toolTipInfo.ToolTipText;
			toolTip.BackColor = toolTipInfo.BackColor.IsEmpty
				? SystemColors.Info : toolTipInfo.BackColor;
			toolTip.ForeColor = toolTipInfo.ForeColor.IsEmpty
				? SystemColors.InfoText : toolTipInfo.ForeColor;
			// Zero delays here leave auto-pop timing to HideToolTipDelayed instead of the tooltip
			// control.
			toolTip.InitialDelay = 0;
			toolTip.AutoPopDelay = 0;
			toolTip.BorderStyle = toolTipInfo.BorderStyle;
			if ( toolTipInfo.Font != null )
			{
				toolTip.Font = toolTipInfo.Font;
			}
			else
			{
				// The temporary font is disposed right after assignment, so this path relies on
				// the setter keeping its own copy.
				Font tempFont = new Font( "Tahoma", 8.0F );
				toolTip.Font = tempFont;
				tempFont.Dispose();
			}
			toolTip.DisplayStyle = toolTipInfo.DisplayStyle;
			toolTip.ToolTipImage = toolTipInfo.ToolTipImage;
			toolTip.CustomToolTipImage = toolTipInfo.CustomToolTipImage;
			if ( toolTipInfo.TitleFont != null )
			{
				toolTip.TitleFont = toolTipInfo.TitleFont;
			}
			else
			{
				Font tempFont = new Font( "Tahoma", 8.0F );
				toolTip.TitleFont = tempFont;
				tempFont.Dispose();
			}
			// Failure to find a form is ignored; the tooltip is then shown without an owner form.
			if ( toolTip.OwningControl != null )
				try { toolTip.Owner = toolTip.OwningControl.FindForm( ); }
				catch { }

			// Default and True both enable adjustment; only an explicit False disables it.
			bool adjustLeft = toolTipInfo.AdjustLeft != DefaultableBoolean.False;
			bool adjustTop = toolTipInfo.AdjustTop != DefaultableBoolean.False;
			bool adjustWidth = toolTipInfo.AdjustWidth != DefaultableBoolean.False;
			bool excludeX = toolTipInfo.ExcludeX != DefaultableBoolean.False;
			bool excludeY = toolTipInfo.ExcludeY != DefaultableBoolean.False;
			bool hasEditor = toolTipInfo.Editor != null;
			bool hasEditorOwner = toolTipInfo.EditorOwner != null;

			// The editor overload is only used when both an editor and its owner are supplied.
			if ( !hasEditor || !hasEditorOwner )
				toolTip.Show( new Rectangle( toolTipInfo.Location, toolTipInfo.Size ), toolTipInfo.MaxWidth,
					adjustLeft, adjustTop, adjustWidth, toolTipInfo.ExclusionRect, excludeX, excludeY,
					toolTipInfo.Size.IsEmpty || toolTipInfo.CalculateEmbeddableEditorSize != DefaultableBoolean.False
					? toolTipInfo.Location : Point.Empty, toolTipInfo.AlignRight );
			else
			{
				bool calcSize = toolTipInfo.CalculateEmbeddableEditorSize != DefaultableBoolean.False;

				toolTip.Show( new Rectangle( toolTipInfo.Location, toolTipInfo.Size ), calcSize,
					adjustLeft, adjustTop, toolTipInfo.ExclusionRect, excludeX, excludeY,
					toolTipInfo.Editor, toolTipInfo.EditorOwner, toolTipInfo.EditorOwnerContext, toolTipInfo.AlignRight );																			
			}											

			int autoPopDelay = toolTipInfo.AutoPopDelay;
			// -1 means use the tooltip's default auto-pop delay; 0 disables automatic hiding.
			if ( autoPopDelay == -1 )
				autoPopDelay = ToolTip.DEFAULT_AUTO_POP_DELAY;

			ControlUIElementBase.HideToolTipDelayed( autoPopDelay );
		}

		#endregion ToolTip and ToolTip hiding support

		#endregion Misc Code

	}
}
