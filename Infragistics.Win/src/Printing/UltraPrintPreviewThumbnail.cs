#region Infragistics Source Cleanup (Region)

#region Using directives

using System;
using System.ComponentModel;
using Infragistics.Shared;
using Infragistics.Shared.Serialization;
using Infragistics.Win.UltraWinScrollBar;
using Infragistics.Win.Misc;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win.Printing;
using DrawingImage = System.Drawing.Image;






#endregion // Using directives



namespace Infragistics.Win.Printing
{
	#region UltraPrintPreviewThumbnail

	/// <summary>
	/// The UltraPrintPreviewThumbnail control provides thumbnails of print preview pages as well as pagination for print preview pages.
	/// </summary>
	[LicenseProvider(typeof(Infragistics.Shared.UltraLicenseProvider))]
	[ToolboxBitmap(typeof(Infragistics.Win.Misc.ControlBase), "Printing.UltraPrintPreviewThumbnail.bmp")]
	[LocalizedDescription("LD_UltraPrintPreviewThumbnail")]
	[UltraLicense("UltraPrintPreviewThumbnail")]
	[DefaultProperty("PreviewControl")]
	public class UltraPrintPreviewThumbnail : UltraPrintPreviewControlBase, IUltraLicensedComponent
	{
		#region Private Vars

		private UltraLicense license = null;

		private const ViewBoxDisplayStyle ViewBoxDisplayStyleDefault = ViewBoxDisplayStyle.AllVisiblePreviewPages;

		private UltraPrintPreviewControl previewControl;

		private AppearanceHolder viewBoxAppearanceHolder;
		private ViewBoxDisplayStyle viewBoxDisplayStyle = ViewBoxDisplayStyle.AllVisiblePreviewPages;
		private ViewBoxDragMode viewBoxDragMode = ViewBoxDragMode.Default;
		private PreviewThumbnailKeyActionMappingsCollection keyActionMappings;			
		private AppearanceHolder currentPreviewPageNumberAppearanceHolder;
		private AppearanceHolder currentPreviewPageAppearanceHolder;

		#endregion // Private Vars

		#region Constructor

		/// <summary>
		/// Constructor.
		/// </summary>
		public UltraPrintPreviewThumbnail( )
		{
			this.license = Utilities.ValidateLicense( typeof( UltraPrintPreviewThumbnail ), this );

			// Whether the control can take focus follows the DefaultAcceptsFocus override, which
			// is false here, so the thumbnail is not selectable by default.
			this.SetStyle( ControlStyles.Selectable, this.DefaultAcceptsFocus );
		}

		#endregion // Constructor

		#region Properties

		#region PreviewControl

		/// <summary>
		/// Gets / sets the preview control whose pages to display in the thumbnail preview.
		/// </summary>
		[LocalizedDescription("LD_UltraPrintPreviewThumbnail_P_PreviewControl")]
		[LocalizedCategory("LC_Data")]
		[DefaultValue( (string)null )]
		public UltraPrintPreviewControl PreviewControl
		{
			get { return this.previewControl; }
			set
			{
				// Setting the same control again returns here, so event handlers are never
				// attached twice and the metrics are not reset for nothing.
				if ( this.previewControl == value )
					return;

				// Handlers are removed from the old control first, so it no longer keeps this
				// thumbnail alive or calls back into it after being replaced.
				if ( null != this.previewControl )
				{
					this.previewControl.Disposed -= new EventHandler( this.OnPreviewControlDisposed );
					this.previewControl.PreviewGenerated -= new EventHandler( this.OnPreviewGenerated );
					this.previewControl.PreviewInvalidated -= new EventHandler( this.OnPreviewInvalidated );
					this.previewControl.VisiblePreviewPagesChanged -= new EventHandler( this.OnVisiblePreviewPagesChanged );
					this.previewControl.Paint -= new PaintEventHandler( this.OnPreviewPaint );
					this.previewControl.CurrentPageChanged -= new EventHandler( this.OnPreviewCurrentPageChanged );
				}

				this.previewControl = value;

				if ( null != this.previewControl )
				{
					this.previewControl.Disposed += new EventHandler( this.OnPreviewControlDisposed );
					this.previewControl.PreviewGenerated += new EventHandler( this.OnPreviewGenerated );
					this.previewControl.PreviewInvalidated += new EventHandler( this.OnPreviewInvalidated );
					this.previewControl.VisiblePreviewPagesChanged += new EventHandler( this.OnVisiblePreviewPagesChanged );
					this.previewControl.Paint += new PaintEventHandler( this.OnPreviewPaint );
					this.previewControl.CurrentPageChanged += new EventHandler( this.OnPreviewCurrentPageChanged );
				}

				// While initializing, the metrics are not touched here; page layout is rebuilt
				// only once the control is fully set up.
				if ( !this.IsInitializing )
				{
					// Pages are always reset first, and only then regenerated if a new control was
					// given, so a null control leaves the thumbnail empty.
					this.Metrics.OnPreviewPagesReset( );

					if ( null != value )
						this.Metrics.OnPreviewPagesGenerated( );
				}

				// Change notification is raised even during initialization, so listeners see every
				// assignment.
				this.NotifyPropChange( UltraPrintPreviewControlPropertyIds.PreviewControl );
			}
		}


		#endregion // PreviewControl

		#region ViewBoxAppearance

		/// <summary>
		/// Provides access to the appearance properties of the view box.
		/// </summary>
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Visible )]
		[LocalizedDescription("LD_UltraPrintPreviewThumbnail_P_ViewBoxAppearance")]
		[LocalizedCategory("LC_Appearance")]
		public AppearanceBase ViewBoxAppearance
		{
			get
			{
				if ( null == this.viewBoxAppearanceHolder )
					this.CreateAppearanceHolder( ref this.viewBoxAppearanceHolder );

				return this.viewBoxAppearanceHolder.Appearance;
			}

			set
			{
				this.SetAppearanceHolder( ref this.viewBoxAppearanceHolder, value );
				this.NotifyPropChange( UltraPrintPreviewControlPropertyIds.ViewBoxAppearance );
			}
		}

		/// <summary>
		/// Determines whether this property's value should be serialized by the designer.
		/// </summary>
		/// <returns>Returns true if designer must serialize th property or else returns false.</returns>
		[EditorBrowsable( EditorBrowsableState.Advanced )]
		public bool ShouldSerializeViewBoxAppearance( )
		{
			return ( null != this.viewBoxAppearanceHolder && this.viewBoxAppearanceHolder.ShouldSerialize( ) );
		}	
	
		/// <summary>
		/// Resets the property to its default value.
		/// </summary>
		[EditorBrowsable( EditorBrowsableState.Advanced )]
		public void ResetViewBoxAppearance( )
		{
			if ( this.HasViewBoxAppearance )
			{
				this.InvalidateElements( );
				this.viewBoxAppearanceHolder.Reset( );
				this.NotifyPropChange( UltraPrintPreviewControlPropertyIds.ViewBoxAppearance );
			}
		}

		/// <summary>
		/// Returns true if the an appearance object has been created.
		/// </summary>
		/// <value>The value of this property will be true when an appearance object has been created.</value>
		/// <remarks>
		/// <p class="body">This property indicates whether or not the control has an appearance object. 
		/// The value of this property will be true when an appearance object has been created. 
		/// The default value of this property will be false until its corresponding appearance property is first accessed. 
		/// Calling the corresponding ShouldSerialize method will not result in the creation of the appearance object.</p>
		/// </remarks>
		[Browsable( false )]
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		public bool HasViewBoxAppearance
		{
			get
			{
				return ( null != this.viewBoxAppearanceHolder && this.viewBoxAppearanceHolder.HasAppearance );
			}
		}

		#endregion // ViewBoxAppearance

		#region CurrentState

		/// <summary>
		/// Current state of the thumbnail control based on its settings and preview control.
		/// </summary>
		[Browsable( false )]
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		public UltraPrintPreviewThumbnailStates CurrentState
		{
			get
			{
				UltraPrintPreviewThumbnailStates retVal = 0;

				if ( this.PageCount > 0 )
					retVal |= UltraPrintPreviewThumbnailStates.Pages;

				if ( this.HasPreviousPage )
					retVal |= UltraPrintPreviewThumbnailStates.HasPreviousPage;

				if ( this.HasNextPage )
					retVal |= UltraPrintPreviewThumbnailStates.HasNextPage;

				return retVal;
			}
		}

		#endregion // CurrentState
		
		#region KeyActionMappings

		/// <summary>
		/// Returns the collection of User Defined key action mappings.
		/// </summary>
		[Browsable( false )]
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		public PreviewThumbnailKeyActionMappingsCollection KeyActionMappings
		{
			get
			{
				if ( null == this.keyActionMappings )
					this.keyActionMappings = new PreviewThumbnailKeyActionMappingsCollection( );

				return this.keyActionMappings;
			}
		}

		#endregion // KeyActionMappings

		#region CurrentPreviewPageNumberAppearance
		
		/// <summary>
		/// Returns the current preview page number appearance override object.
		/// </summary>
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Visible )]		
		[LocalizedDescription("LD_UltraPrintPreviewThumbnail_P_CurrentPreviewPageNumberAppearance")]
		[LocalizedCategory("LC_Appearance")]
		public AppearanceBase CurrentPreviewPageNumberAppearance
		{
			get
			{
				if ( null == this.currentPreviewPageNumberAppearanceHolder )
					this.CreateAppearanceHolder( ref this.currentPreviewPageNumberAppearanceHolder );

				return this.currentPreviewPageNumberAppearanceHolder.Appearance;
			}

			set
			{
				this.SetAppearanceHolder( ref this.currentPreviewPageNumberAppearanceHolder, value );
				this.NotifyPropChange( UltraPrintPreviewControlPropertyIds.CurrentPreviewPageNumberAppearance );
			}
		}

		/// <summary>
		/// Returns / sets whether the <see cref="CurrentPreviewPageNumberAppearance"/> has been set on this instance.
		/// </summary>
		[Browsable( false )]
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		public bool HasCurrentPreviewPageNumberAppearance
		{
			get
			{
				return ( null != this.currentPreviewPageNumberAppearanceHolder && this.currentPreviewPageNumberAppearanceHolder.HasAppearance );
			}
		}

		/// <summary>
		/// Returns / sets whether the current preview page number appearance has been set on this instance.
		/// </summary>
		/// <returns>True if the appearance has been set (it is not using the default settings)</returns>
		[EditorBrowsable( EditorBrowsableState.Advanced )]
		public bool ShouldSerializeCurrentPreviewPageNumberAppearance( )
		{
			return ( null != this.currentPreviewPageNumberAppearanceHolder && this.currentPreviewPageNumberAppearanceHolder.ShouldSerialize( ) );
		}
		
		/// <summary>
		/// Resets the appearance to its default property values.
		/// </summary>
		[EditorBrowsable( EditorBrowsableState.Advanced )]
		public void ResetCurrentPreviewPageNumberAppearance( )
		{
			if ( this.HasCurrentPreviewPageNumberAppearance )
			{
				this.InvalidateElements( );
				this.currentPreviewPageNumberAppearanceHolder.Reset( );
				this.NotifyPropChange( UltraPrintPreviewControlPropertyIds.CurrentPreviewPageNumberAppearance );
			}
		}

		#endregion // CurrentPreviewPageNumberAppearance

		#region CurrentPreviewPageAppearance

		/// <summary>
		/// Returns the current preview page appearance override object.
		/// </summary>
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Visible )]				
		[LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LD_UltraPrintPreviewThumbnail_P_CurrentPreviewPageAppearance")]
		public AppearanceBase CurrentPreviewPageAppearance
		{
			get
			{
				if ( null == this.currentPreviewPageAppearanceHolder )
					this.CreateAppearanceHolder( ref this.currentPreviewPageAppearanceHolder );

				return this.currentPreviewPageAppearanceHolder.Appearance;
			}

			set
			{
				this.SetAppearanceHolder( ref this.currentPreviewPageAppearanceHolder, value );
				this.NotifyPropChange( UltraPrintPreviewControlPropertyIds.CurrentPreviewPageAppearance );
			}
		}

		/// <summary>
		/// Returns / sets whether the <see cref="CurrentPreviewPageAppearance"/> has been set on this instance.
		/// </summary>
		[Browsable( false )]
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		public bool HasCurrentPreviewPageAppearance
		{
			get
			{
				return ( null != this.currentPreviewPageAppearanceHolder && this.currentPreviewPageAppearanceHolder.HasAppearance );
			}
		}

		/// <summary>
		/// Returns / sets whether the current preview page appearance has been set on this instance.
		/// </summary>
		/// <returns>True if the appearance has been set (it is not using the default settings)</returns>
		[EditorBrowsable( EditorBrowsableState.Advanced )]
		public bool ShouldSerializeCurrentPreviewPageAppearance( )
		{
			return ( null != this.currentPreviewPageAppearanceHolder && this.currentPreviewPageAppearanceHolder.ShouldSerialize( ) );
		}	
	
		/// <summary>
		/// Resets the appearance to its default property values.
		/// </summary>
		[EditorBrowsable( EditorBrowsableState.Advanced )]
		public void ResetCurrentPreviewPageAppearance( )
		{
			if ( this.HasCurrentPreviewPageAppearance )
			{
				this.InvalidateElements( );
				this.currentPreviewPageAppearanceHolder.Reset( );
				this.NotifyPropChange( UltraPrintPreviewControlPropertyIds.CurrentPreviewPageAppearance );
			}
		}

		#endregion // CurrentPreviewPageAppearance

		#region ViewBoxDisplayStyle

		/// <summary>
		/// Indicates whether the view box will cover only the visible preview pages or the
		/// whole document.
		/// </summary>
		[LocalizedDescription("LD_UltraPrintPreviewThumbnail_P_ViewBoxDisplayStyle")]
		[LocalizedCategory("LC_Appearance")]
		[DefaultValue( Printing.ViewBoxDisplayStyle.AllVisiblePreviewPages )]
		public ViewBoxDisplayStyle ViewBoxDisplayStyle
		{
			get
			{
				return this.viewBoxDisplayStyle;
			}

			set
			{
				if ( value == this.viewBoxDisplayStyle )
					return;

				Utilities.VerifyIsValidEnum( typeof( ViewBoxDisplayStyle ), (int)value );

				this.viewBoxDisplayStyle = value;

				this.NotifyPropChange( UltraPrintPreviewControlPropertyIds.ViewBoxDisplayStyle );
			}
		}

		#endregion // ViewBoxDisplayStyle

		#region ViewBoxDragMode

		/// <summary>
		/// Indicates how the view box behaves when it's dragged by the user.
		/// </summary>
		[LocalizedDescription("LD_UltraPrintPreviewThumbnail_P_ViewBoxDragMode")]
		[LocalizedCategory("LC_Behavior")]
		[DefaultValue( Printing.ViewBoxDragMode.Default )]
		public ViewBoxDragMode ViewBoxDragMode
		{
			get
			{
				return this.viewBoxDragMode;
			}

			set
			{
				if ( value == this.viewBoxDragMode )
					return;

				Utilities.VerifyIsValidEnum( typeof( ViewBoxDragMode ), (int)value );

				this.viewBoxDragMode = value;

				this.NotifyPropChange( UltraPrintPreviewControlPropertyIds.ViewBoxDragMode );
			}
		}

		/// <summary>
		/// Returns <see cref="Printing.ViewBoxDragMode.Default"/> resolved to its defined meaning.
		/// </summary>
		[Browsable( false )]
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		public ViewBoxDragMode ViewBoxDragModeResolved
		{
			get
			{
				// An explicit mode is returned as is; only Default depends on the keyboard.
				if ( this.viewBoxDragMode != ViewBoxDragMode.Default )
					return this.viewBoxDragMode;

				// With Default, holding Ctrl while dragging keeps the view box inside the page;
				// without it the box moves freely. The key state is read on every access, so the
				// result can change in the middle of a drag.
				if ( 0 != ( Control.ModifierKeys & Keys.Control ) )
					return ViewBoxDragMode.RestrictWithinPage;
				else
					return ViewBoxDragMode.Free;
			}
		}

		#endregion // ViewBoxDragMode

		#endregion // Properties

		#region Methods

		#region PerformAction

		/// <summary>
		/// Performs the specified action.
		/// </summary>
		/// <param name="actionCode"></param>
		/// <returns></returns>
		public bool PerformAction( UltraPrintPreviewThumbnailAction actionCode )
		{
			// Actions not allowed for the current state (for example no next page) are refused
			// before anything moves, and false is returned.
			if ( ! this.KeyActionMappings.IsActionAllowed( actionCode, this.CurrentState ) )
				return false;

			// Scroll positions are saved so each scroll action can report true only when the
			// position really changed; at the top, ScrollUp returns false.
			int oldVertical  = this.Metrics.VerticalScrollInfo.Value;
			int oldHorizontal = this.Metrics.HorizontalScrollInfo.Value;

			switch ( actionCode )
			{
				case UltraPrintPreviewThumbnailAction.ScrollUp:
					this.Metrics.VerticalScrollInfo.PerformAction( ScrollBarAction.LineUp );
					return oldVertical != this.Metrics.VerticalScrollInfo.Value;

				case UltraPrintPreviewThumbnailAction.ScrollDown:
					this.Metrics.VerticalScrollInfo.PerformAction( ScrollBarAction.LineDown );
					return oldVertical != this.Metrics.VerticalScrollInfo.Value;

				case UltraPrintPreviewThumbnailAction.ScrollPageUp:
					this.Metrics.VerticalScrollInfo.PerformAction( ScrollBarAction.PageUp );
					return oldVertical != this.Metrics.VerticalScrollInfo.Value;

				case UltraPrintPreviewThumbnailAction.ScrollPageDown:
					this.Metrics.VerticalScrollInfo.PerformAction( ScrollBarAction.PageDown );
					return oldVertical != this.Metrics.VerticalScrollInfo.Value;

				case UltraPrintPreviewThumbnailAction.ScrollToTop:
					this.Metrics.VerticalScrollInfo.PerformAction( ScrollBarAction.First );
					return oldVertical != this.Metrics.VerticalScrollInfo.Value;

				case UltraPrintPreviewThumbnailAction.ScrollToBottom:
					this.Metrics.VerticalScrollInfo.PerformAction( ScrollBarAction.Last );
					return oldVertical != this.Metrics.VerticalScrollInfo.Value;

				case UltraPrintPreviewThumbnailAction.ScrollLeft:
					this.Metrics.HorizontalScrollInfo.PerformAction( ScrollBarAction.LineUp );
					return oldHorizontal != this.Metrics.HorizontalScrollInfo.Value;

				case UltraPrintPreviewThumbnailAction.ScrollRight:
					this.Metrics.HorizontalScrollInfo.PerformAction( ScrollBarAction.LineDown );
					return oldHorizontal != this.Metrics.HorizontalScrollInfo.Value;

				case UltraPrintPreviewThumbnailAction.ScrollPageLeft:
					this.Metrics.HorizontalScrollInfo.PerformAction( ScrollBarAction.PageUp );
					return oldHorizontal != this.Metrics.HorizontalScrollInfo.Value;

				case UltraPrintPreviewThumbnailAction.ScrollPageRight:
					this.Metrics.HorizontalScrollInfo.PerformAction( ScrollBarAction.PageDown );
					return oldHorizontal != this.Metrics.HorizontalScrollInfo.Value;

				case UltraPrintPreviewThumbnailAction.ScrollToLeft:
					this.Metrics.HorizontalScrollInfo.PerformAction( ScrollBarAction.First );
					return oldHorizontal != this.Metrics.HorizontalScrollInfo.Value;

				case UltraPrintPreviewThumbnailAction.ScrollToRight:
					this.Metrics.HorizontalScrollInfo.PerformAction( ScrollBarAction.Last );
					return oldHorizontal != this.Metrics.HorizontalScrollInfo.Value;

				// Page jumps report true even when the page was already current.
				case UltraPrintPreviewThumbnailAction.ScrollToFirstPage:					
					this.CurrentPage = 1;
					return true;

				case UltraPrintPreviewThumbnailAction.ScrollToLastPage:
					this.CurrentPage = this.PageCount;
					return true;

				case UltraPrintPreviewThumbnailAction.ScrollToPreviousPage:
					return this.Metrics.ScrollToPreviousPage( );

				case UltraPrintPreviewThumbnailAction.ScrollToNextPage:
					return this.Metrics.ScrollToNextPage( );

				case UltraPrintPreviewThumbnailAction.ZoomIn:
					// ZoomIn passes false and ZoomOut passes true; the flag is the opposite of the
					// action name, so keep this pairing if the helper changes.
					return this.ChangeZoomUsingIncrements( false );

				case UltraPrintPreviewThumbnailAction.ZoomOut:
					return this.ChangeZoomUsingIncrements( true );
			}

			// Actions without a case here do nothing and report false.
			return false;
		}

		#endregion // PerformAction

		#region Private/Internal Methods
			
		#region OnPreviewControlDisposed

		private void OnPreviewControlDisposed( object sender, EventArgs e )
		{
			// Clearing the property removes all handlers and resets the pages, so nothing refers
			// to the disposed control afterwards.
			this.PreviewControl = null;
		}

		#endregion // OnPreviewControlDisposed

		#region OnPreviewGenerated

		private void OnPreviewGenerated( object sender, EventArgs e )
		{
			this.Metrics.OnPreviewPagesGenerated( );
		}

		#endregion // OnPreviewGenerated

		#region OnPreviewInvalidated

		private void OnPreviewInvalidated( object sender, EventArgs e )
		{
			this.Metrics.OnPreviewPagesReset( );
		}

		#endregion // OnPreviewInvalidated

		#region OnPreviewPaint

		private void OnPreviewPaint( object sender, PaintEventArgs e )
		{
			// The thumbnail is repainted right away when the main preview paints, so the view box
			// follows scrolling in the preview. This is skipped without a handle, when hidden, or
			// while updates are held back.
			if ( this.IsHandleCreated && this.Visible && ! this.IsUpdating )
				this.Update( );
		}

		#endregion // OnPreviewPaint

		#region OnVisiblePreviewPagesChanged

		private void OnVisiblePreviewPagesChanged( object sender, EventArgs e )
		{
			// Changes raised while the metrics are being verified are ignored, because dirtying
			// the elements then could cause verification to start again.
			if ( this.Metrics.IsVerifyingMetrics )
				return;

			this.DirtyChildElements( true );
		}

		#endregion // OnVisiblePreviewPagesChanged

		#region AppearanceHolders

		private void CreateAppearanceHolder( ref AppearanceHolder appearanceHolder )
		{
			if ( null == appearanceHolder )
			{
				appearanceHolder = new AppearanceHolder( );

				// Each holder created here is hooked to the sub-object change handler;
				// DisposeAppearanceHolder removes that hook again.
				appearanceHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
			}
		}

		private void SetAppearanceHolder( ref AppearanceHolder appearanceHolder, AppearanceBase value )
		{
			// The appearance is assigned only when it differs or none exists yet, so setting the
			// same object again does not raise change events.
			if ( null == appearanceHolder || !appearanceHolder.HasAppearance || value != appearanceHolder.Appearance )
			{
				if ( null == appearanceHolder )
					this.CreateAppearanceHolder( ref appearanceHolder );

				appearanceHolder.Appearance = value;
			}
		}

		private void DisposeAppearanceHolder( ref AppearanceHolder appearanceHolder )
		{
			if ( null != appearanceHolder )
			{
				// The handler is removed before Reset, so the reset does not call back into this
				// control while it is being disposed.
				appearanceHolder.SubObjectPropChanged -= this.SubObjectPropChangeHandler;
				appearanceHolder.Reset( );
				appearanceHolder = null;
			}
		}

		#endregion // AppearanceHolders

		#region OnPreviewCurrentPageChanged

		private void OnPreviewCurrentPageChanged( object sender, System.EventArgs e )
		{
			this.EnsureCurrentPreviewPageIsInView( );
		}

		#endregion // OnPreviewCurrentPageChanged

		#region EnsureCurrentPreviewPageIsInView

		internal void EnsureCurrentPreviewPageIsInView( )
		{
			if ( null == this.PreviewControl )
				return;

			if ( 0 == this.PageCount )
				return;

			// While the user drags the view box, the view is not scrolled to the page, so it does
			// not jump under the mouse.
			if ( null != this.ControlUIElement &&
				this.ControlUIElement.ElementWithMouseCapture is PreviewPageViewBoxUIElement )
				return;
			
			// The preview page number is 1-based, but EnsurePageIsInView expects a 0-based index;
			// page 3 becomes index 2.
			int currentPreviewControlPage = this.PreviewControl.CurrentPage;
			
			this.Metrics.EnsurePageIsInView( currentPreviewControlPage - 1 );
		}

		#endregion // EnsureCurrentPreviewPageIsInView

		#region ResolveViewBoxAppearance

		/// <summary>
		/// The user's view box appearance wins; only properties left unset get the defaults, a
		/// transparent fill and a red border.
		/// </summary>
		internal void ResolveViewBoxAppearance( ref AppearanceData appearance, ref AppearancePropFlags requestedProps )
		{
			if ( this.HasViewBoxAppearance )
				this.ViewBoxAppearance.MergeData( ref appearance, ref requestedProps );

			if ( Utilities.ShouldSetAppearanceProperty( ref appearance, ref requestedProps, AppearancePropFlags.BackColor ) )
			{
				appearance.BackColor = Color.Transparent;
				requestedProps &= ~AppearancePropFlags.BackColor;
			}
			
			if ( Utilities.ShouldSetAppearanceProperty( ref appearance, ref requestedProps, AppearancePropFlags.BorderColor ) )
			{
				appearance.BorderColor = Color.Red;
				requestedProps &= ~AppearancePropFlags.BorderColor;
			}
		}

		#endregion // ResolveViewBoxAppearance

		#region ResolvePageAppearance

		internal override void ResolvePageAppearance( UltraPreviewPageInfo page, ref AppearanceData appearance, ref AppearancePropFlags requestedProps )
		{
			// Thumbnail current-page settings are merged before the preview current-page
			// appearance, so for a property set in both, the thumbnail setting wins; MergeData
			// fills only properties still requested.
			if ( null != page && page.PageNumber == this.CurrentPage && this.Settings.HasCurrentPageAppearance )
				this.Settings.CurrentPageAppearance.MergeData( ref appearance, ref requestedProps );

			if ( null != page && null != this.previewControl &&
				page.PageNumber == this.previewControl.CurrentPage && this.HasCurrentPreviewPageAppearance )
			{
				this.CurrentPreviewPageAppearance.MergeData( ref appearance, ref requestedProps );
			}

			base.ResolvePageAppearance( page, ref appearance, ref requestedProps );
		}

		#endregion // ResolvePageAppearance

		#region ResolvePageNumberAppearance

		internal override void ResolvePageNumberAppearance( int pageNumber, 
			ref AppearanceData appearance, ref AppearancePropFlags requestedProps )
		{
			// A page can be both the thumbnail's current page and the preview's current page; each
			// flag is worked out on its own.
			this.ResolvePageNumberAppearance( pageNumber == this.CurrentPage, 
				null != this.previewControl && pageNumber == this.previewControl.CurrentPage,
				ref appearance, ref requestedProps );
		}

		internal void ResolvePageNumberAppearance( bool currentThumbnailPage, bool currentPrintPreviewPage,
			ref AppearanceData appearance, ref AppearancePropFlags requestedProps )
		{
			if ( currentThumbnailPage && this.Settings.HasCurrentPageNumberAppearance )
				this.Settings.CurrentPageNumberAppearance.MergeData( ref appearance, ref requestedProps );

			// The preview's current page number falls back to the system highlight colors, and
			// this happens before the general page number appearance, so those colors win over it.
			if ( currentPrintPreviewPage )
			{
				if ( this.HasCurrentPreviewPageNumberAppearance )
					this.CurrentPreviewPageNumberAppearance.MergeData( ref appearance, ref requestedProps );

				if ( Utilities.ShouldSetAppearanceProperty( ref appearance, ref requestedProps, AppearancePropFlags.BackColor ) )
				{
					appearance.BackColor = SystemColors.Highlight;
					requestedProps &= ~AppearancePropFlags.BackColor;
				}

				if ( Utilities.ShouldSetAppearanceProperty( ref appearance, ref requestedProps, AppearancePropFlags.ForeColor ) )
				{
					appearance.ForeColor = SystemColors.HighlightText;
					requestedProps &= ~AppearancePropFlags.ForeColor;
				}
			}

			if ( this.Settings.HasPageNumberAppearance )
				this.Settings.PageNumberAppearance.MergeData( ref appearance, ref requestedProps );

			// Remaining unset properties get the base defaults last.
			this.ResolveDefaultPageNumberAppearance( ref appearance, ref requestedProps );
		}

		#endregion // ResolvePageNumberAppearance

		#endregion // Private/Internal Methods

		#endregion // Methods

		#region Base Class Overrides

		#region Dispose

		/// <summary>
		/// Releases the unmanaged resources used by the control and optionally releases the managed resources.
		/// </summary>
		/// <param name="disposing">True to release both managed and unmanaged resources; false to release only unmanaged resources.</param>
		protected override void Dispose( bool disposing )	
		{
			if ( disposing )
			{
				// Clearing PreviewControl first unhooks from the preview, so a preview that lives
				// longer does not call into this disposed control.
				this.PreviewControl = null;

				this.DisposeAppearanceHolder( ref this.viewBoxAppearanceHolder );
				this.DisposeAppearanceHolder( ref this.currentPreviewPageAppearanceHolder );
				this.DisposeAppearanceHolder( ref this.currentPreviewPageNumberAppearanceHolder );
			}

			base.Dispose( disposing );
		}

		#endregion // Dispose

		#region PageCount

		/// <summary>
		/// Returns the number of pages of this document.
		/// </summary>
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		[Browsable( false )]
		public override int PageCount
		{
			get
			{
				// Without a preview control the thumbnail has no pages, and CurrentState has no
				// Pages flag.
				if ( null == this.PreviewControl )
					return 0;

				return this.PreviewControl.PageCount;
			}
		}

		#endregion //PageCount

		#region GetPreviewPage

		/// <summary>
		/// Returns the specified preview page.
		/// </summary>
		/// <param name="pageIndex">Zero based index of the page.</param>
		protected internal override UltraPreviewPageInfo GetPreviewPage( int pageIndex )
		{
			if ( null == this.PreviewControl )
				return null;

			return this.PreviewControl.GetPreviewPage( pageIndex );
		}

		#endregion // GetPreviewPage

		#region MinimumZoom

		/// <summary>
		/// Returns the minimum zoom. 0.0 to 1.0.
		/// </summary>
		protected internal override double MinimumZoom
		{
			get
			{
				// The thumbnail's zoom range, 2% to 75%, matches the first and last entries of
				// DefaultZoomIncrements.
				return 0.02;
			}
		}

		#endregion // MinimumZoom

		#region MaximumZoom

		/// <summary>
		/// Returns maximum value that the <see cref="UltraPrintPreviewControlBase.Zoom"/> property
		/// can be set to.
		/// </summary>
		protected internal override double MaximumZoom
		{
			get
			{
				return 0.75;
			}
		}

		#endregion // MaximumZoom

		#region DefaultZoom

		/// <summary>
		/// Returns the default <see cref="UltraPrintPreviewBase.Zoom"/> property value.
		/// </summary>
		protected internal override double DefaultZoom
		{
			get
			{
				return 0.1;
			}
		}

		#endregion // DefaultZoom

		#region DefaultZoomMode

		/// <summary>
		/// Returns the default <see cref="UltraPrintPreviewBase.ZoomMode"/> property value.
		/// </summary>
		protected internal override ZoomMode DefaultZoomMode
		{
			get
			{
				return ZoomMode.AutoFlow;
			}
		}

		#endregion // DefaultZoomMode

		#region DefaultAcceptsFocus

		/// <summary>
		/// Returns the default <see cref="Control.TabStop"/> property value.
		/// </summary>
		protected internal override bool DefaultAcceptsFocus
		{
			get
			{
				return false;
			}
		}

		#endregion // DefaultAcceptsFocus

		#region DefaultPageNumberDisplayStyle

		/// <summary>
		/// Returns the default <see cref="UltraPrintPreviewBase.PageNumberDisplayStyle"/> property value.
		/// </summary>
		protected internal override PageNumberDisplayStyle DefaultPageNumberDisplayStyle 
		{ 
			get
			{
				return PageNumberDisplayStyle.LeftOfRow;
			}
		}

		#endregion // DefaultPageNumberDisplayStyle
		
		#region PageAreaMessage

		/// <summary>
		/// Returns the message to display in the <see cref="UltraPrintPreviewBase.PageArea"/>
		/// if the <see cref="UltraPrintPreviewBase.Metrics"/>.<see cref="UltraPrintPreviewMetrics.BoundRectangle"/>
		/// is empty and the <see cref="UltraPrintPreviewBase.PageAreaMessage"/> is not null.
		/// </summary>
		protected internal override string PageAreaMessage
		{
			get
			{
				// Only at design time, with no preview control set, is a hint shown asking for
				// one.
				if ( this.DesignMode && null == this.PreviewControl )
					return SR.GetString("PrintPreview_PreviewControl_NotSet");

				return base.PageAreaMessage;
			}
		}

		#endregion // PageAreaMessage

		#region OnSubObjectPropChanged

		/// <summary>
		/// Invoked when a sub object property has been set.
		/// </summary>
		/// <param name="propChangeInfo"></param>
		protected override void OnSubObjectPropChanged( PropChangeInfo propChangeInfo )
		{
			// Only changes from this control's own holders are handled here, with invalidation and
			// their own property id; anything else goes to the base class.
			if ( this.HasViewBoxAppearance &&
				this.viewBoxAppearanceHolder.RootAppearance == propChangeInfo.Source )
			{
				this.InvalidateElements( );
				this.NotifyPropChange( UltraPrintPreviewControlPropertyIds.ViewBoxAppearance, propChangeInfo );
				return;
			}
			
			if ( this.HasCurrentPreviewPageAppearance &&
				this.currentPreviewPageAppearanceHolder.RootAppearance == propChangeInfo.Source )
			{
				this.InvalidateElements( );
				this.NotifyPropChange( UltraPrintPreviewControlPropertyIds.CurrentPreviewPageAppearance, propChangeInfo );
				return;
			}
			
			if ( this.HasCurrentPreviewPageNumberAppearance &&
				this.currentPreviewPageNumberAppearanceHolder.RootAppearance == propChangeInfo.Source )
			{
				this.InvalidateElements( );
				this.NotifyPropChange( UltraPrintPreviewControlPropertyIds.CurrentPreviewPageNumberAppearance, propChangeInfo );
				return;
			}

			base.OnSubObjectPropChanged( propChangeInfo );
		}

		#endregion // OnSubObjectPropChanged

		#region IsInputKey
		
		/// <summary>
		/// Determines whether the specified key is a regular input key or a special key that requires preprocessing.
		/// </summary>
		/// <param name="keyData">One of the Keys values.</param>
		/// <returns>True if the specified key is a regular input key; otherwise, false.</returns>
		protected override bool IsInputKey( Keys keyData )
		{
			// Mapped keys are treated as input keys, so Windows Forms passes arrows and similar
			// keys to this control instead of using them for dialog navigation.
			if ( this.KeyActionMappings.IsKeyMapped( keyData, (long)this.CurrentState ) )
				return true;

			return base.IsInputKey (keyData);
		}

		#endregion // IsInputKey

		#region DefaultZoomIncrements

		/// <summary>
		/// Defines default zoom levels at which users are allowed to zoom into the document.
		/// </summary>
		protected internal override double[] DefaultZoomIncrements
		{
			get
			{
				// The steps must stay sorted ascending and within MinimumZoom and MaximumZoom;
				// 0.0833, 0.3333 and 0.6667 are the fractions 1/12, 1/3 and 2/3.
				return new double[] { 0.02, 0.04, 0.06, 0.0833, 0.12, 0.25, 0.3333, 0.5, 0.6667, 0.75 };
			}
		}

		#endregion // DefaultZoomIncrements

		#endregion // Base Class Overrides

		#region IUltraLicensedComponent

		/// <summary>
		/// Returns the owned license.
		/// </summary>
		UltraLicense IUltraLicensedComponent.License
		{
			get { return license; }
		}

		#endregion // IUltraLicensedComponent Implementation

		#region About
		
		/// <summary>
		/// Displays the 'About Box' for the component.
		/// </summary>        
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		[Editor(typeof(AboutDialogEditor), typeof(System.Drawing.Design.UITypeEditor))]		
		[ParenthesizePropertyName( true )]		
		[DesignOnly( true )]
		[EditorBrowsable( EditorBrowsableState.Never )]		
		[LocalizedDescription("LD_UltraPrintPreviewThumbnail_P_About")]
		[LocalizedCategory("LC_Design")]
		[MergableProperty( false )]
		public object About
		{
			// Always null; the property exists only so the designer can show the About box through
			// its editor.
			get { return null; }
		}

		#endregion //About
	}

	#endregion // UltraPrintPreviewThumbnail
} // Infragistics.Win.Printing
#endregion Infragistics Source Cleanup (Region)
