#region Using directives

using Marshal = System.Runtime.InteropServices.Marshal;
using System;
using System.IO;
using System.Security;
using System.Security.Permissions;

using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Windows.Forms;

using Infragistics.Shared;
using Infragistics.Win.UltraWinScrollBar;
using Infragistics.Win.Misc;
using Microsoft.Win32;
#endregion //Using directives

namespace Infragistics.Win.Printing
{
    /// <summary>
    /// The base class for the <see cref="UltraPrintPreviewControl"/> and <see cref="PrintPreviewDocumentControl"/> controls,
    /// which is used to display an <see cref="PreviewDocument"/> in a control window.
    /// </summary>
    /// <remarks>
    /// <para class="body">
    /// The UltraPrintPreviewControlBase is the base class for the <see cref="UltraPrintPreviewControl"/> and <see cref="PrintPreviewDocumentControl"/> controls.
    /// It manages the UI of the preview pages at both design time and run time. It provides a context menu which allows the
    /// user to manipulate the preview's zoom and layout. Also, through the UltraPrintPreviewControlBase's properties and methods, 
    /// developers can
    /// achieve the same behavior programmatically. The format of the document is specified by the 
    /// <see cref="PreviewDocument"/> that is loaded into the control. Changes to the document have no effect on the control and vice versa.
    /// </para>
    /// </remarks>
    /// <seealso cref="UltraPrintPreviewControl"/>
    /// <seealso cref="PrintPreviewDocumentControl"/>
    /// <seealso cref="PreviewDocument"/>
    [DesignerAttribute(typeof(Infragistics.Win.UltraControlDesigner), typeof(System.ComponentModel.Design.IDesigner))]
    public abstract class UltraPrintPreviewControlBase : Infragistics.Win.UltraControlBase, ISupportInitialize
	{
		#region Constants

		/// <summary>
		/// A row count of 0 means continuous layout. IsFixedLayout treats any positive row count as
		/// fixed.
		/// </summary>
		internal const int RowCountContinuous = 0;
		private static readonly object EventVisiblePreviewPagesChanged = new object();
		private static readonly object EventCurrentZoomChanged = new object();
		private static readonly object EventCurrentPageChanged = new object();

		internal const bool DrawShadow = true;
		internal const int ShadowOffsetX = 2;
		internal const int ShadowOffsetY = 2;
		internal const int InterPageSpacingX = 6;
		internal const int InterPageSpacingY = 6;
		internal const int PageAreaPaddingBase = 2;
		/// <summary>
		/// The left and top padding are 2 pixels larger than the right and bottom padding. Vertical
		/// panning adds the top and bottom values, 6 in total.
		/// </summary>
		internal const int PageAreaPaddingLeft = PageAreaPaddingBase + 2;
		internal const int PageAreaPaddingRight = PageAreaPaddingBase;
		internal const int PageAreaPaddingTop = PageAreaPaddingBase + 2;
		internal const int PageAreaPaddingBottom = PageAreaPaddingBase;
		internal const UIElementBorderStyle PageBorderStyle = UIElementBorderStyle.Solid;
		internal const UIElementBorderStyle ZoomBorderStyle = UIElementBorderStyle.Solid;
		internal const int PostPageNumberSpaceX = 8;
		internal const int PostPageNumberSpaceY = 8;
		internal const int PrePageNumberSpaceY = 2;

		#endregion //Constants

		#region Member Variables

		private UltraPrintPreviewControlUIElement controlElement;
		private bool isInitializing;

		private PreviewMetrics metrics;
		private ToolTip toolTip;

		// cached settings and associated members
		private PreviewSettings settings;

		// stuff for controlling cursor changes in the preview area
		private Cursor[] cursors;
		private Stream[] cursorStreams;
		
		#endregion Member Variables

		#region Constructor

		/// <summary>
		/// Initializes a new <see cref="UltraPrintPreviewControlBase"/>
		/// </summary>
		protected UltraPrintPreviewControlBase()
		{
			this.SetStyle( ControlStyles.ResizeRedraw | ControlStyles.SupportsTransparentBackColor, true );
			this.ResetForeColor();
			this.ResetBackColor();
			// Subscribing to system events is wrapped in a permission assert. Any failure is
			// ignored, so the control still works without resizing on window preference changes.
			try
			{
				UIPermission permission = new UIPermission( UIPermissionWindow.AllWindows );

				permission.Assert();

				this.HookUserPreferenceChanged				(true);
			}
#pragma warning disable 1058
			catch
			{
			}
#pragma warning restore 1058
			
		}

		#endregion //Constructor

		#region Public Properties

		#region Implementation on the base class

		/// <summary>
		/// Called by the developer environment to determine whether the property should be serialized.
		/// </summary>
		/// <returns>A boolean value indicating whether the property should be serialized.</returns>
		protected virtual bool ShouldSerializeForeColor()
		{
			return !ForeColor.Equals(SystemColors.ControlLightLight);
		}

		/// <summary>
		/// Called by the developer environment to reset the property to its default value.
		/// </summary>
		[EditorBrowsable( EditorBrowsableState.Advanced)]
		public override void ResetForeColor()
		{
			this.ForeColor = SystemColors.ControlLightLight;
		}

		/// <summary>
		/// Called by the developer environment to determine whether the property should be serialized.
		/// </summary>
		/// <returns>A boolean value indicating whether the property should be serialized.</returns>
		protected virtual bool ShouldSerializeBackColor()
		{
			return !this.BackColor.Equals(SystemColors.ControlDark);
		}

		/// <summary>
		/// Called by the developer environment to reset the property to its default value.
		/// </summary>
		[EditorBrowsable( EditorBrowsableState.Advanced)]
		public override void ResetBackColor()
		{
			this.BackColor = SystemColors.ControlDark;
		}

		// The following information has reference .Net for Control.CreateAccessibilityInstance()
		// This method is protected and only accessible by derived classes.
		// The Control class uses this method to create an implementation of the AccessibleObject class for the control.
        // AccessibleObject objects represent a hierarchy of objects that comprise the user interface of an application. 
        // Each control that derives from the Control class is an AccessibleObject object. 
		/// <summary>
		/// Creates a new instance of the accessibility object for this UltraPrintPreviewControl.
		/// </summary>
		protected override AccessibleObject CreateAccessibilityInstance()
		{
            return new PrintPreviewAccessibleObject(this);
		}

		#endregion

		#region Events and associated methods

		internal void OnVisiblePreviewPagesChanged( EventArgs e )
		{
			EventHandler eventDelegate = (EventHandler)this.Events[EventVisiblePreviewPagesChanged];
			if ( eventDelegate != null )
				eventDelegate(this, e);
		}

		internal event EventHandler VisiblePreviewPagesChanged
		{
			add { this.Events.AddHandler(EventVisiblePreviewPagesChanged, value); }
			remove { this.Events.RemoveHandler(EventVisiblePreviewPagesChanged, value); }
		}

		/// <summary>
		/// Occurs when the CurrentZoom property has changed
		/// </summary>
		/// <remarks>
		/// <para class="body">The current zoom is one of the following:
		/// <ul>
		/// <li><see cref="UltraPrintPreviewControlSettings.Zoom"/> property of the <see cref="UltraPrintPreviewControlSettings">UltraPrintPreviewControlSettings</see> object when the <see cref="UltraPrintPreviewControlSettings.ZoomMode"/> is set to <b>Standard</b>.</li>
		/// <li><see cref="PrintPreviewDocumentControlSettings.Zoom"/> property of the <see cref="PrintPreviewDocumentControlSettings">PrintPreviewDocumentControlSettings</see> object when the <see cref="UltraPrintPreviewControlSettings.ZoomMode"/> is set to <b>Standard</b>.</li>
		/// <li>Zoom value when the <see cref="UltraPrintPreviewControlSettings.ZoomMode"/> is set to <b>WholePage</b>.</li>
		/// <li>Zoom value when the <see cref="UltraPrintPreviewControlSettings.ZoomMode"/> is set to <b>AutoFlow</b>.</li>
		/// <li>Zoom value when the vertical increment between rows is greater than the height of the page in pixels.</li>
		/// <li>Zoom value when the horizontal increment between columns is greater than the width of the page in pixels.</li>
		/// </ul>
		/// </para>
		/// </remarks>
		/// <seealso cref="UltraPrintPreviewControlSettings.Zoom"/>
		/// <seealso cref="UltraPrintPreviewControlSettings.ZoomIncrement"/>
		/// <seealso cref="UltraPrintPreviewControlSettings.ZoomMode"/>
		/// <seealso cref="UltraPrintPreviewControlSettings.Rows"/>
		/// <seealso cref="UltraPrintPreviewControlSettings.Columns"/>
		[LocalizedDescription("LD_UltraPrintPreviewControlBase_E_CurrentZoomChanged")]
		[LocalizedCategory("LC_Appearance")]
		public event EventHandler CurrentZoomChanged
		{
			add { this.Events.AddHandler(EventCurrentZoomChanged, value); }
			remove { this.Events.RemoveHandler(EventCurrentZoomChanged, value); }
		}

		/// <summary>
		/// Called when the zoom changes, invokes any event handler associated with the <see cref="CurrentZoomChanged"/> event.
		/// </summary>
		/// <remarks>
		/// <para class="body">Invokes any event handler associated with the CurrentZoomChanged event using the specified EventArgs.
		/// </para>
		/// </remarks>
		/// <param name="e">An EventArgs that contains the event data.</param>
		protected internal virtual void OnCurrentZoomChanged(EventArgs e)
		{
			if (e == null)
			{
				throw new ArgumentNullException("e", SR.GetString("LE_InvalidObjectInstance", typeof(System.EventArgs).Name) );
			}

			EventHandler eventDelegate = (EventHandler)this.Events[EventCurrentZoomChanged];

			if (eventDelegate != null)
				eventDelegate(this, e);
		}

		/// <summary>
		/// Occurs when the current page number has changed
		/// </summary>
		/// <seealso cref="CurrentPage"/>
		[LocalizedDescription("LD_UltraPrintPreviewControlBase_E_CurrentPageChanged")]
		[LocalizedCategory("LC_Appearance")]
		public event EventHandler CurrentPageChanged
		{
			add { this.Events.AddHandler(EventCurrentPageChanged, value); }
			remove { this.Events.RemoveHandler(EventCurrentPageChanged, value); }
		}

		/// <summary>
		/// Called when the current page number changes, invokes any event handler associated with the <see cref="CurrentPageChanged"/> event.
		/// </summary>
		/// <remarks>
		/// <para class="body">Invokes any event handler associated with the CurrentPageChanged event using the specified EventArgs.
		/// </para>
		/// </remarks>
		/// <param name="e">An EventArgs that contains the event data.</param>
		protected internal virtual void OnCurrentPageChanged(EventArgs e)
		{
			if (e == null)
			{
				throw new ArgumentNullException("e", SR.GetString("LE_InvalidObjectInstance", typeof(System.EventArgs).Name) );
			}

			EventHandler eventDelegate = (EventHandler)this.Events[EventCurrentPageChanged];

			if (eventDelegate != null)
				eventDelegate(this, e);
		}
		#endregion //Events and associated methods

		#region Base Class Overrides

		/// <summary>
		/// This property is not relevant to this feature.
		/// </summary>
		/// <seealso cref="UltraControlBase.ImeMode"/>
		[EditorBrowsable( EditorBrowsableState.Never )]
        [Browsable( false )]
		public new System.Windows.Forms.ImeMode ImeMode
		{
			get { return base.ImeMode; }
			set { base.ImeMode = value; }
		}

		/// <summary>
		/// Returns or sets the image to display in the background of the control.
		/// </summary>
		/// <seealso cref="UltraControlBase.ImeMode"/>
		[EditorBrowsable( EditorBrowsableState.Never )]
        [Browsable( false )]
		public override System.Drawing.Image BackgroundImage
		{
			get { return base.BackgroundImage; }
			set { base.BackgroundImage = value; }
		}

		/// <summary>
		/// This property is not relevant to this feature.  See <see cref="UltraControlBase.Text"/> for more information.
		/// </summary>
		[EditorBrowsable( EditorBrowsableState.Never )]
        [Browsable( false )]
		public override string Text
		{
			get { return base.Text; }
			set { base.Text = value; }
		}

		/// <summary> 
		/// This event is not relevant to this feature.  See <see cref="UltraControlBase.Text"/> for more information.
		/// </summary>
		[EditorBrowsable( EditorBrowsableState.Never )]
        [Browsable( false )]
		public new event System.EventHandler TextChanged
		{
			add				{ base.TextChanged += value; }
			remove			{ base.TextChanged -= value; }
		}

		/// <summary>
		/// This event is not relevant to this feature.
		/// </summary>
		/// <seealso cref="UltraControlBase.ImeMode"/>
		[EditorBrowsable( EditorBrowsableState.Never )]
        [Browsable( false )]
		public new event EventHandler BackgroundImageChanged
		{
			add { base.BackgroundImageChanged += value; }
			remove { base.BackgroundImageChanged -= value; }
		}

		/// <summary>
		/// This event is not relevant to this feature.
		/// </summary>
		/// <seealso cref="UltraControlBase.ImeMode"/>
		[EditorBrowsable( EditorBrowsableState.Never )]
        [Browsable( false )]
		public new event EventHandler ImeModeChanged
		{
			add { base.ImeModeChanged += value; }
			remove { base.ImeModeChanged -= value; }
		}

		/// <summary>
		/// Determines the default <see cref="System.Windows.Forms.ImeMode"/> for a control.
		/// </summary>
		/// <value>The default <see cref="System.Windows.Forms.ImeMode"/> for a control.</value>
		protected override System.Windows.Forms.ImeMode DefaultImeMode
		{
			get
			{
				return System.Windows.Forms.ImeMode.Disable;
			}
		}

		#endregion //Base Class Overrides

		/// <summary>
		/// Settings that determine the control's appearance, behavior, features, etc.
		/// </summary>
		/// <remarks>
		/// <para class="body">The Settings property provides access to the <see cref="PreviewSettings"/>
		/// class instance which contains all of this UltraPrintPreviewControlBase's settings. Settings exposed by the
		/// control include appearance of various elements, zoom, layout and scrolling.</para>
		/// </remarks>
		[LocalizedDescription("LD_UltraPrintPreviewControlBase_P_Settings")]
		[LocalizedCategory("LC_Behavior")]
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Content )]
		public PreviewSettings Settings
		{
			get
			{
				// Settings are created on first access and subscribed once, so property changes
				// reach the control. ShouldSerializeSettings does not create them.
				if ( null == this.settings )
				{
					this.settings = new Infragistics.Win.Printing.PreviewSettings( this );

					// subscribe to the subobject prop change notifications
					//
					this.settings.SubObjectPropChanged	+= this.SubObjectPropChangeHandler;
				}
				return this.settings;
			}
		}

		#region ShouldSerialize

		/// <summary>
		/// Called by the developer environment to determine whether the property uses the default value.
		/// </summary>
		/// <returns>True if the property contains non-default values.  False if the property indicates the default value.</returns>
		[EditorBrowsable( EditorBrowsableState.Advanced )]
		public bool ShouldSerializeSettings()
		{
			return ( null != this.settings ) && this.settings.ShouldSerialize();
		}
		
		#endregion ShouldSerialize 

		#region ResetSettings
		/// <summary>
		/// Called by the developer environment to reset the property to its default value.
		/// </summary>
		[EditorBrowsable( EditorBrowsableState.Advanced )]
		public void ResetSettings()
		{
			if ( null != this.settings )
			{
				this.settings.Reset();

				// notify that the settings have changed
				//
                this.NotifyPropChange(UltraPrintPreviewControlPropertyIds.Settings);
			}
		}
		#endregion ResetSettings

		/// <summary>
		/// Indicates the visible zoom value based on the Zoom and ZoomMode properties.
		/// </summary>
        [Browsable(false)]
        [DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		public double CurrentZoom
		{
			get
			{
				// only return the actual zoom if there are pages 
				if ( this.PageCount == 0 )
					return this.Settings.Zoom;
				
				return this.Metrics.CurrentZoom;
			}
		}

		/// <summary>
		/// Returns or sets the value of the current page.
		/// </summary>
        [Browsable(false)]
        [DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		public int CurrentPage
		{
			get
			{
				// only return the page value if there are pages 
				if ( this.PageCount == 0 )
					return -1;

				return this.Metrics.GetCurrentPage() + 1;
			}
			set
			{
				// Converts the one-based page number to the zero-based index that the metrics
				// expect.
				this.Metrics.SetCurrentPage( value - 1, true );
			}
		}

		/// <summary>
		/// Indicates whether there is a previous page before the current page associated with the control.
		/// </summary>
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
        [Browsable( false )]
		public bool HasPreviousPage
		{
			get
			{
				return this.Metrics.HasPreviousPage;
			}
		}

		/// <summary>
		/// Indicates whether there is a next page after the current page associated with the control.
		/// </summary>
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
        [Browsable( false )]
		public bool HasNextPage
		{
			get
			{
				return this.Metrics.HasNextPage;
			}
		}

		/// <summary>
		/// Returns true if the current value of the CurrentZoom property could be increased.
		/// </summary>
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
        [Browsable( false )]
		public bool CanZoomIn
		{
			get
			{
				if ( this.PageCount == 0 )
					return false;

				double dummy;
				return this.CanZoom( false, out dummy );
			}
		}

		/// <summary>
		/// Returns true if the current value of the CurrentZoom property could be decreased.
		/// </summary>
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
        [Browsable( false )]
		public bool CanZoomOut
		{
			get
			{
				if ( this.PageCount == 0 )
					return false;

				double dummy;
				return this.CanZoom( true, out dummy );
			}
		}

		#region PageCount

		/// <summary>
		/// Returns the number of preview pages.
		/// </summary>
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
        [Browsable( false )]
		public abstract int PageCount { get; }
		#endregion //PageCount

		#endregion Public Properties

		#region Abstract Defaults

		/// <summary>
		/// Returns the minimum zoom supported by the control.
		/// </summary>
		protected internal abstract double MinimumZoom { get; }

		/// <summary>
		/// Returns the maximum zoom supported by the control.
		/// </summary>
		protected internal abstract double MaximumZoom { get; }

		/// <summary>
		/// Returns the default zoom of the control.
		/// </summary>
		protected internal abstract double DefaultZoom { get; }

		/// <summary>
		/// Returns the default zoom mode of the control.
		/// </summary>
		protected internal abstract ZoomMode DefaultZoomMode { get; }

		/// <summary>
		/// Returns whether the control accepts focus by default.
		/// </summary>
		protected internal abstract bool DefaultAcceptsFocus { get; }

		/// <summary>
		/// Returns the default page number display style of the control.
		/// </summary>
		protected internal abstract PageNumberDisplayStyle DefaultPageNumberDisplayStyle { get; }

		/// <summary>
		/// Returns the default zoom increments used when zooming in or out.
		/// </summary>
		protected internal abstract double[] DefaultZoomIncrements { get; }

		#endregion //Abstract Defaults

		#region Internal Properties

		internal bool IsInitializing
		{
			get
			{
				return this.isInitializing;
			}
		}

		internal Size PageBorderSize
		{
			get
			{
				return new Size(2, 2);
			}
		}

		internal int VerticalScrollBarWidth
		{
			get
			{
				return SystemInformation.VerticalScrollBarWidth;
			}
		}

		internal int HorizontalScrollBarHeight
		{
			get
			{
				return SystemInformation.HorizontalScrollBarHeight;
			}
		}


		#region IsVerticalScrollBarVisible

		internal bool IsVerticalScrollBarVisible
		{
			get
			{
				switch ( this.Settings.ShowVerticalScrollBar )
				{
					case UltraWinScrollBar.ScrollBarDisplayStyle.Always:
						return true;
					case UltraWinScrollBar.ScrollBarDisplayStyle.Never:
						return false;
					case UltraWinScrollBar.ScrollBarDisplayStyle.WhenNeeded:
					default:
						return this.Metrics.IsVerticalScrollBarRequired;
				}
			}
		}
		#endregion //IsVerticalScrollBarVisible	
    
		#region IsHorizontalScrollBarVisible

		internal bool IsHorizontalScrollBarVisible
		{
			get
			{
				switch ( this.Settings.ShowHorizontalScrollBar )
				{
					case UltraWinScrollBar.ScrollBarDisplayStyle.Always:
						return true;
					case UltraWinScrollBar.ScrollBarDisplayStyle.Never:
						return false;
					case UltraWinScrollBar.ScrollBarDisplayStyle.WhenNeeded:
					default:
						return this.Metrics.IsHorizontalScrollBarRequired;
				}
			}
		}
		#endregion //IsHorizontalScrollBarVisible

		#region BorderStyleResolved

		/// <summary>
		/// The border style using for <see cref="UltraPrintPreviewControlBase" /> control.
		/// </summary>
		/// <remarks>
		/// <para class="body">This property returns a UIElementBorderStyle value that indicates the control's resolved border style. If <see cref="PreviewSettings.BorderStyle"/> property is set to Default then the border style is set to <b>Inset</b>. This property is useful when calculating client area size of the control.
		/// </para>
		/// </remarks>
        [Browsable( false )]
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		public UIElementBorderStyle BorderStyleResolved
		{
			get
			{
				if ( this.Settings.BorderStyle != UIElementBorderStyle.Default )
					return this.Settings.BorderStyle;

				return UIElementBorderStyle.Inset;
			}
		}
		#endregion //BorderStyleResolved

		#region ScrollModeResolved

		/// <summary>
		/// Returns the resolved scroll mode of the control.
		/// </summary>
        [Browsable( false )]
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		public Infragistics.Win.UltraWinScrollBar.ScrollMode ScrollModeResolved
		{
			get
			{
				if ( this.Settings.ScrollMode != UltraWinScrollBar.ScrollMode.Default )
					return this.Settings.ScrollMode;

				// If fixed rows is being used then default to item by item scroll mode.
				//
				if ( IsFixedLayout )
					return UltraWinScrollBar.ScrollMode.ScrollItemsByItem;

				return UltraWinScrollBar.ScrollMode.ScrollToBottom;
			}
		}

		/// <summary>
		/// Returns the resolved scroll tip style of the control.
		/// </summary>
        [Browsable( false )]
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		public Infragistics.Win.UltraWinScrollBar.ScrollTipStyle ScrollTipStyleResolved
		{
			get
			{
				if ( this.Settings.ScrollTipStyle != UltraWinScrollBar.ScrollTipStyle.Default )
					return this.Settings.ScrollTipStyle;

				if ( this.ScrollModeResolved == UltraWinScrollBar.ScrollMode.ScrollItemsByItem )
					return UltraWinScrollBar.ScrollTipStyle.ShowPageNumberDuringVerticalScroll;

				return UltraWinScrollBar.ScrollTipStyle.ShowPagePositionPercentageDuringVerticalScroll;
			}
		}


		/// <summary>
		/// Returns the resolved mouse panning of the control.
		/// </summary>
        [Browsable( false )]
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		public MousePanning MousePanningResolved
		{
			get
			{
				// The Horizontal default applies only while the mouse panning setting is Default.
				if ( this.Settings.MousePanning == MousePanning.Default 
					&& ScrollModeResolved == UltraWinScrollBar.ScrollMode.ScrollItemsByItem )
					return Printing.MousePanning.Horizontal;

				return this.Settings.MousePanning;
			}
		}
		#endregion //ScrollModeResolved

		#region ToolTip

		private ToolTip ToolTip
		{
			get
			{
				if ( this.toolTip == null )
				{
					this.toolTip = new ToolTip(this);

					// An AutoPopDelay of 0 is set when the tooltip is created.
					this.toolTip.AutoPopDelay = 0;
				}

				return this.toolTip;
			}
		}
		#endregion //ToolTip

		#region Metrics
		// The prupose of extracting these properties into a separate class is to make the
		// control a little more testable and also to keep track of control metrics in one
		// place.
		//
		internal PreviewMetrics Metrics
		{
			get
			{
				if ( this.metrics == null )
					this.metrics = new PreviewMetrics(this);
			
				return this.metrics;
			}
		}
		#endregion //Metrics

		#region IsDesignMode
		internal bool IsDesignMode
		{
			get
			{
				return this.DesignMode;
			}
		}
		#endregion //IsDesignMode

		internal int ColumnsResolved
		{
			get
			{
				// A column count of zero means automatic, which resolves to one column. AutoFlow
				// always uses one column.
				bool autoColumns = this.Settings.Columns == 0;

				switch ( this.Settings.ZoomMode )
				{
					case ZoomMode.AutoFlow:
						return 1;
					case ZoomMode.WholePage:
						return autoColumns ? 1 : this.Settings.Columns;
					case ZoomMode.Standard:
					default:
						return autoColumns ? 1 : this.Settings.Columns;
				}
			}
		}

		/// <summary>
		/// Returns true if this control supports horizontal panning. When this returns true, 
		/// mouse wheel could be used to pan left/right. This is not a dynamic property. It 
		/// looks at the settings and scroll bars and determines whether horizontal panning
		/// is supported by this print preview control. It disregards the original cursor position 
		/// for determinining this.
		/// </summary>
		internal bool SupportsHorizontalMousePanning
		{
			get
			{
				if ( this.IsDisposed || this.Disposing )
					return false;

				if ( MousePanningResolved == Infragistics.Win.Printing.MousePanning.Vertical 
					|| MousePanningResolved == Infragistics.Win.Printing.MousePanning.None )
					return false;

				return this.Metrics.HorizontalScrollInfo.EnabledResolved;
			}
		}

		/// <summary>
		/// Returns true if this control supports vertical panning. When this returns true,
		/// mouse wheel could be used to pan up/down. This is not a dynamic property. It 
		/// looks at the settings and scroll bars and determines whether vertical panning
		/// is supported by this print preview control. It disregards the original cursor position 
		/// for determinining this.
		/// </summary>
		internal bool SupportsVerticalMousePanning
		{
			get
			{
				if ( this.IsDisposed || this.Disposing )
					return false;

				if ( MousePanningResolved == Infragistics.Win.Printing.MousePanning.Horizontal 
					|| MousePanningResolved == Infragistics.Win.Printing.MousePanning.None )
					return false;

				// With fixed rows, vertical panning is off when the visible rows plus the top and
				// bottom padding already fit within the client height.
				if ( this.IsFixedLayout && PageCount > 0 )
				{
					Size clientSize = Metrics.ActualClientSize;
					Size visibleSize = Metrics.VisibleRowAreaSize;
					int externalHeight = PageAreaPaddingTop + PageAreaPaddingBottom;

					// The padding adds 4 + 2 = 6 pixels to the visible row height in this
					// comparison.
					if ( clientSize.Height > visibleSize.Height + externalHeight )
						return false;
				}

				return this.Metrics.VerticalScrollInfo.EnabledResolved;
			}
		}
		#endregion //Internal Properties

		#region Protected Properties

		/// <summary>
		/// This is a private property to know whether the control is in fixed layout (rows property).
		/// </summary>
		private bool IsFixedLayout
		{
			get
			{
				return this.Settings.Rows > 0;
			}
		}

		#region ControlUIElement
		/// <summary>
		/// The ControlElement object associated with the control.
		/// </summary>
		protected override ControlUIElementBase ControlUIElement
		{
			get
			{
				// The element is not recreated during or after disposal, so callers must handle a
				// null result.
				if ( null == this.controlElement && !this.IsDisposed && !this.Disposing )
				{
					this.controlElement = new UltraPrintPreviewControlUIElement( this );
				}

				return this.controlElement;
			}
		}
		#endregion ControlUIElement

		#region MinimumZoomResolved

		/// <summary>
		/// Returns the larger of the MinimumZoom setting and 0.02.
		/// </summary>
		protected double MinimumZoomResolved
		{
			get
			{
				// The minimum is clamped to at least 0.02 and never above the maximum, so bounds
				// given the wrong way round still produce a valid range.
				return Math.Max( 0.02, Math.Min( this.MinimumZoom, this.MaximumZoom ) );
			}
		}
		#endregion //MinimumZoomResolved
    
		#region MaximumZoomResolved

		/// <summary>
		/// Returns the lesser of the MaximumZoom setting and 100.
		/// </summary>
		protected double MaximumZoomResolved
		{
			get
			{
				// The maximum is clamped to at most 100 and never below the minimum. Together with
				// the resolved minimum, every zoom stays within 0.02 to 100.
				return Math.Min( 100d, Math.Max(this.MinimumZoom, this.MaximumZoom ) );
			}
		}
		#endregion //MaximumZoomResolved

		/// <summary>
		/// Returns the message to be displayed when the document has no pages
		/// </summary>
		protected internal virtual string PageAreaMessage
		{
			get
			{
                return null;
			}
		}
		#endregion //Protected Properties 

		#region Protected Methods
		
		#region SubObjectPropChangeHandler

		private Infragistics.Shared.SubObjectPropChangeEventHandler			subObjectPropChangeHandler = null;

		/// <summary>
		/// Returns a <see cref="SubObjectPropChangeEventHandler"/> delegate that invokes the OnSubObjectPropChanged method.
		/// </summary>
		///  <value> 
		/// Returns a SubObjectPropChangeEventHandler delegate that invokes the OnSubObjectPropChanged method.
		/// </value>
		protected Infragistics.Shared.SubObjectPropChangeEventHandler	SubObjectPropChangeHandler
		{
			get
			{
				if ( null == this.subObjectPropChangeHandler )
					this.subObjectPropChangeHandler = new Infragistics.Shared.SubObjectPropChangeEventHandler(this.OnSubObjectPropChanged);

				return this.subObjectPropChangeHandler;
			}
		}

		/// <summary>
		/// Called when a notification is received that a sub-object's property has changed.
		/// </summary>
		/// <param name="propChangeInfo">
		/// The <see cref="PropChangeInfo"/> object that contains information about the change.
		/// </param>
		/// <remarks>
		/// <p class="body">This method is called when a property on a component that this control is subscribed to has changed.</p>
		/// </remarks>
		protected virtual void OnSubObjectPropChanged( Infragistics.Shared.PropChangeInfo propChangeInfo )
		{
			if ( this.Settings == propChangeInfo.Source )
			{
				this.NotifyPropChange( UltraPrintPreviewControlPropertyIds.Settings, propChangeInfo );

				return;
			}
		}
		#endregion SubObjectPropChangeHandler

		#region Misc Minor Methods

		/// <summary>
		/// Called just before the control is initialized.
		/// </summary>
		/// <seealso cref="OnEndInit" />
		protected virtual void OnBeginInit()
		{
		}

		/// <summary>
		/// Called just after the control is initialized.
		/// </summary>
		/// <seealso cref="OnBeginInit" />
		protected virtual void OnEndInit()
		{
		}

		#endregion Misc Minor Methods

		#region ISupportInitialize

		void ISupportInitialize.BeginInit()
		{
			this.isInitializing = true;
			this.OnBeginInit();
		}

		void ISupportInitialize.EndInit()
		{
			this.isInitializing = false;
			this.OnEndInit();
		}

		#endregion //ISupportInitialize

		#region OnPreviewPagesGenerated
		/// <summary>
		/// Notifies the control that the preview pages of the current <see cref="PreviewDocument"/> have changed
		/// </summary>
		protected void OnPreviewPagesGenerated()
		{
			this.Metrics.OnPreviewPagesGenerated( );
		}
		#endregion OnPreviewPagesGenerated
		#region CreatePageAccessibilityInstance
		/// <summary>
		/// Creates a new instance of the accessibility object for this <see cref="UltraPrintPreviewControlBase"/> Page.
		/// </summary>
		protected internal virtual AccessibleObject CreatePageAccessibilityInstance( int pageNumber )
		{
            return (new PreviewPageAccessibleObject(pageNumber, this)).AccessibleObject;		
        }
		#endregion //CreatePageAccessibilityInstance
		#region GetPreviewPage
		// The derived control needs to implement this method and return a new instance of the UltraPreviewPageInfo object
		// based on the page number that is suppled.
		//
		/// <summary>
		/// Returns an <see cref="UltraPreviewPageInfo"/> object that provides information about the preview page
		/// at the specified zero-based page index
		/// </summary>
		/// <param name="pageIndex">Zero based index of the page for which to retrieve information</param>
		/// <returns>An <see cref="UltraPreviewPageInfo"/> object containing information about the preview page
		///  at the specified zero-based page index</returns>
		protected internal abstract UltraPreviewPageInfo GetPreviewPage( int pageIndex );
		#endregion //GetPreviewPage

		#endregion //Protected Methods

		#region Internal Methods

		#region EnsureZoomIsInRange

		internal double EnsureZoomIsInRange( double potentialZoom )
		{
			// make sure it's not beyond the maximum/minimum zoom percent
			//
			return Math.Min( Math.Max( this.MinimumZoomResolved, potentialZoom ), this.MaximumZoomResolved );
		}
		#endregion EnsureZoomIsInRange

		#region ShowScrollTip

		internal void ShowScrollTip( int previewPageNumber )
		{
			if ( this.ScrollTipStyleResolved != UltraWinScrollBar.ScrollTipStyle.ShowPageNumberDuringVerticalScroll )
				return;

			// Despite its name, this is true when a tooltip already exists. Only the call that
			// creates the tooltip computes its placement and shows it. Later calls only replace
			// the text of the tip that is already showing.
			bool firstTime = null != this.toolTip;

			this.ToolTip.ToolTipText = this.GetScrollTip( this.GetPreviewPage( previewPageNumber ).PageNumber );

			if ( !firstTime )
			{
				#region compute the freeze point

				UIElement scrollBarElement = null;

				foreach ( UIElement element in ((UIElement)this.ControlUIElement).ChildElements )
				{
					UltraWinScrollBar.ScrollBarUIElement sbe = element as UltraWinScrollBar.ScrollBarUIElement;
					if ( sbe != null && Orientation.Vertical == sbe.Orientation )
					{ 
						scrollBarElement = sbe; 
						break;
					}
				}

				#region No scroll bar, just pop the tip

				// no scrolling bar, just pop the tip somewhere
				//
				if ( null == scrollBarElement )
				{
					// Without a vertical scroll bar there is nothing to avoid, so the tip appears
					// at the mouse and no size is measured.
					this.ToolTip.Show( Control.MousePosition, false );
					return;
				}

				#endregion No scroll bar, just pop the tip

				string saveText = this.ToolTip.ToolTipText;
				// compute the standard size from the max value
				//
				this.ToolTip.ToolTipText = this.GetScrollTip( this.PageCount * 10 );
				this.ToolTip.SetMargin(3,3,3,3);

				// get size we're going to need
				//
				Size neededSize = this.ToolTip.CalcRequiredSize();

				// restore the current value
				//
				this.ToolTip.ToolTipText = saveText;

				// build rect for where the mouse currently is
				//
				Rectangle tipRect = new Rectangle( Control.MousePosition, neededSize );

				// get the rect of the scrollbar
				//
				Rectangle scrollBarRect = this.RectangleToScreen(scrollBarElement.Rect );

				// check for intersection
				//
				if ( tipRect.IntersectsWith( scrollBarRect ) )
					// adjust to the left a little
					//
					tipRect.X -= ( tipRect.Right - scrollBarRect.Left ) + 10;

				#endregion compute the freeze point

				// just pop the tip at the frozen point, and be sure not to obscure the scrollbar
				//
				this.ToolTip.Show( tipRect, 0, true, false, false, scrollBarRect, true, false );
			}
		}
		
		private string GetScrollTip( int pageNumber )
		{
            return SR.GetString("PrintPreview_Page_Number_ScrollTip", pageNumber, this.PageCount);
		}
		#endregion ShowScrollTip

		#region HideScrollTip

		internal void HideScrollTip()
		{
			// Hiding disposes the tooltip, so the next ShowScrollTip creates a new one and
			// computes its position again.
			this.DisposeToolTip();
		}

		#endregion HideScrollTip

		#region DisposeToolTip
		private void DisposeToolTip()
		{
			if ( this.toolTip == null)
				return;

			this.toolTip.Hide();
			this.toolTip.Dispose();
			this.toolTip = null;
		}
		#endregion //DisposeToolTip
    
		#region HookUserPreferenceChanged
		private void HookUserPreferenceChanged(bool hook)
		{
			if (hook)
			{
				SystemEvents.UserPreferenceChanged += new UserPreferenceChangedEventHandler(this.OnUserPreferenceChanged);
			}
			else
			{
				SystemEvents.UserPreferenceChanged -= new UserPreferenceChangedEventHandler(this.OnUserPreferenceChanged);
			}
		}
		#endregion //HookUserPreferenceChanged

		#region OnUserPreferenceChanged
		private void OnUserPreferenceChanged( object sender, UserPreferenceChangedEventArgs e ) 
		{
			// Only window-category preference changes, such as scroll bar sizes, affect the
			// layout. The metrics are checked for null so that this handler does not create them.
			if ( e.Category == UserPreferenceCategory.Window && this.metrics != null )
			{
				this.metrics.OnClientAreaChanged();				
			}
		}
		#endregion //OnUserPreferenceChanged

		#region ValidateZoomRange (Conditional)

		[ Conditional("DEBUG") ]
		private void ValidateZoomRange( double[] zoomRange )
		{
			if (zoomRange == null || zoomRange.Length == 0)
				return;
			
			double lastZoom = double.MinValue;
			for (int currentZoom = 0; currentZoom < zoomRange.Length; ++currentZoom)
			{
			}
		}
		#endregion //ValidateZoomRange (Conditional)

		#region ResolvePageAppearance
		internal virtual void ResolvePageAppearance(UltraPreviewPageInfo page, ref AppearanceData appearance, ref AppearancePropFlags requestedProps )
		{
			
			// The current-page appearance is merged before the general page appearance, so it
			// takes precedence for the properties it sets.
			if ( null != page && page.PageNumber == this.CurrentPage)
				this.Settings.CurrentPageAppearance.MergeData( ref appearance, ref requestedProps );
			
			
			if ( this.Settings.HasPageAppearance )
				this.Settings.PageAppearance.MergeData( ref appearance, ref requestedProps );

			// Only set these if not already taken in.
			//
			if (Infragistics.Win.Misc.Utilities.ShouldSetAppearanceProperty(ref appearance, ref requestedProps, AppearancePropFlags.BackColor ))
			{
				appearance.BackColor = Color.White;
				requestedProps &= ~AppearancePropFlags.BackColor;
			}

			if (Infragistics.Win.Misc.Utilities.ShouldSetAppearanceProperty(ref appearance, ref requestedProps, AppearancePropFlags.BorderColor ))
			{
				appearance.BorderColor = Color.Black;
				requestedProps &= ~AppearancePropFlags.BorderColor;
			}
		
		}
		#endregion ResolvePageAppearance

		#region ResolvePageAreaAppearance
		internal virtual void ResolvePageAreaAppearance(ref AppearanceData appearance, ref AppearancePropFlags requestedProps )
		{
			if ( this.Settings.HasAppearance )
				this.Settings.Appearance.MergeData( ref appearance, ref requestedProps );
		}
		#endregion ResolvePageAreaAppearance

		#region ResolvePageNumberAppearance
		internal virtual void ResolvePageNumberAppearance(int pageNumber, ref AppearanceData appearance, ref AppearancePropFlags requestedProps )
		{
			this.ResolvePageNumberAppearance( pageNumber == this.CurrentPage, ref appearance, ref requestedProps );
		}

		internal void ResolvePageNumberAppearance(bool isCurrentPage, ref AppearanceData appearance, ref AppearancePropFlags requestedProps )
		{
			// As with pages, the current-page number appearance takes precedence, and built-in
			// defaults fill in whatever remains.
			if ( isCurrentPage && this.Settings.HasCurrentPageNumberAppearance )
				this.Settings.CurrentPageNumberAppearance.MergeData( ref appearance, ref requestedProps );

			if ( this.Settings.HasPageNumberAppearance )
				this.Settings.PageNumberAppearance.MergeData( ref appearance, ref requestedProps );

			// Default the non specified Props
			this.ResolveDefaultPageNumberAppearance ( ref appearance, ref requestedProps );
		}


		internal virtual void ResolveDefaultPageNumberAppearance( ref AppearanceData appearance, ref AppearancePropFlags requestedProps )
		{
			if (Infragistics.Win.Misc.Utilities.ShouldSetAppearanceProperty(ref appearance, ref requestedProps, AppearancePropFlags.BackColor )) 
			{
				appearance.BackColor = Color.White;
				requestedProps &= ~AppearancePropFlags.BackColor;
			}

			if (Infragistics.Win.Misc.Utilities.ShouldSetAppearanceProperty(ref appearance, ref requestedProps, AppearancePropFlags.BorderColor )) 
			{
				appearance.BorderColor = Color.Black;
				requestedProps &= ~AppearancePropFlags.BorderColor;
			}

			if (Infragistics.Win.Misc.Utilities.ShouldSetAppearanceProperty(ref appearance, ref requestedProps, AppearancePropFlags.ForeColor )) 
			{
				appearance.ForeColor = Color.Black;
				requestedProps &= ~AppearancePropFlags.ForeColor;
			}

			if( Infragistics.Win.Misc.Utilities.ShouldSetAppearanceProperty( ref appearance, ref requestedProps, AppearancePropFlags.TextHAlign ))
			{
				appearance.TextHAlign = HAlign.Center;
				requestedProps &= ~AppearancePropFlags.TextHAlign;
			}

			if( Infragistics.Win.Misc.Utilities.ShouldSetAppearanceProperty( ref appearance, ref requestedProps, AppearancePropFlags.TextVAlign ))
			{
				appearance.TextVAlign = VAlign.Middle;
				requestedProps &= ~AppearancePropFlags.TextVAlign;
			}
		}
		#endregion //ResolvePageNumberAppearance

		#region DirtyChildElements

		/// <summary>
		/// Dirty the child elements.
		/// </summary>
		/// <param name="invalidate">
		/// Invalidate the control.
		/// </param>
		internal void DirtyChildElements( bool invalidate )
		{
			if ( null != this.ControlUIElement )
				this.ControlUIElement.DirtyChildElements( invalidate && !this.IsUpdating && this.IsHandleCreated );			
		}
		#endregion DirtyChildElements

		#region InvalidateElements

		internal void InvalidateElements ( )
		{
			if ( !this.IsUpdating && this.IsHandleCreated )
			{
				this.Invalidate( );
			}
		}
		#endregion //InvalidateElements

		#region TerminateCapture

		// This is so our CaptureMouseProvider gets the proper time to let go of the mouse
		// 
		internal void TerminateCapture( )
		{
			if ( this.IsHandleCreated && null != this.ControlUIElement )
				this.ControlUIElement.TerminateCapture( );
		}
		#endregion TerminateCapture
    
		#region ProcessHorizontalMousePan

		internal void ProcessHorizontalMousePan( int delta )
		{
			UltraWinScrollBar.ScrollBarInfo hsi = Metrics.HorizontalScrollInfo;
						
			// A third of the wheel delta becomes the scroll offset. For a standard notch of 120,
			// that moves the scroll value by 40.
			int newValue = hsi.Value + delta / 3;
			newValue = Math.Max( hsi.Minimum, Math.Min( hsi.MaximumDragValue, newValue ) );	 
			
			Metrics.ScrollHorizontal( newValue, false );
		}
		#endregion //ProcessHorizontalMousePan

		#region ProcessVerticalMousePan

		internal void ProcessVerticalMousePan( int delta )
		{
			UltraWinScrollBar.ScrollBarInfo vsi = Metrics.VerticalScrollInfo;
						
			int newValue = vsi.Value + delta / 3;
			// The value is first kept inside the visible fixed-row range, then inside the scroll
			// bar's own range. The scroll bar limits are applied last, so they take precedence.
			newValue = Math.Min( Metrics.VisibleFixedRowScrollBottom, Math.Max( Metrics.VisibleFixedRowScrollTop, newValue ) );	 
			newValue = Math.Max( vsi.Minimum, Math.Min( vsi.MaximumDragValue, newValue ) );	 
						
			Metrics.ScrollVertical( newValue, false );
		}
		#endregion //ProcessVerticalMousePan

		#region GetCursor
		internal Cursor GetCursor( CursorType cursorType )
		{
			int index = (int)cursorType;

			// if the array is null (first time) then build it
			//
			if ( null == this.cursors )
			{
				// setup the array
				// 
				int cursorCount = Enum.GetValues(typeof(CursorType)).Length;
				
				this.cursors		= new Cursor[cursorCount];
				this.cursorStreams = new Stream[cursorCount];
			}
            

			// if the cursor at the index is null, try to load it from the resource
			//
			if (null == this.cursors[index])
			{
				string cursorResourceName = null;

				switch ( cursorType)
				{
					case CursorType.DynamicZoom:
					{
						cursorResourceName = @"Infragistics.Win.Misc.Printing.Cursors.DynamicZoom.cur";
						break;
					}

					case CursorType.HandOpen:
					{
						cursorResourceName = @"Infragistics.Win.Misc.Printing.Cursors.HandOpen.cur";
						break;
					}

					case CursorType.HandClosed:
					{
						cursorResourceName = @"Infragistics.Win.Misc.Printing.Cursors.HandClosed.cur";
						break;
					}

					case CursorType.SnapShot:
					{
						cursorResourceName = @"Infragistics.Win.Misc.Printing.Cursors.SnapShot.cur";
						break;
					}
					case CursorType.ZoomIn:
					{
						cursorResourceName = @"Infragistics.Win.Misc.Printing.Cursors.ZoomIn.cur";
						break;
					}
					case CursorType.ZoomOut:
					{
						cursorResourceName = @"Infragistics.Win.Misc.Printing.Cursors.ZoomOut.cur";
						break;
					}
					case CursorType.ZoomNotAllowed:
					{
						cursorResourceName = @"Infragistics.Win.Misc.Printing.Cursors.NoZoom.cur";
						break;
					}
				}
				// get the stream of the cursor

				Stream cursorStream = typeof(UltraPrintPreviewControlBase).Module.Assembly.GetManifestResourceStream( cursorResourceName );
				// if the stream is null, there's not much we can do so get out of here
				//
				if ( null == cursorStream )
					return null;

				// create a new cursor
				//					
				this.cursors[index] = new Cursor( cursorStream );

				// save the cursor
				//
				this.cursorStreams[index]  = cursorStream;
			}

			// return the cursor
			return this.cursors[index];
		}		
		#endregion //GetCursor

		#region CanZoom

		internal bool CanZoom( bool zoomOut, out double newZoom )
		{
			// The out value starts at the visible zoom, so every early false return reports the
			// zoom as unchanged.
			newZoom = this.Metrics.VisibleZoom;

			// make a local copy of the array
			//
			double[] zoomArray = this.DefaultZoomIncrements;

			// A returned array is sorted in place, so the lookup below can assume
			// ascending order. Because the returned array is sorted in place, a derived class that
			// returns a shared field has that field reordered.
			if ( null != zoomArray )
				Array.Sort( (Array)zoomArray );

			// make sure the zoom increments are set
			//
			if ( null == zoomArray )
				return false;

			// if there are pages, then zoom based on the current zoom
			//
			double currentZoom = this.Metrics.VisibleZoom;

			// initialize the find variable
			int index = 0;

			// see if we are below the first increment
			//
			if ( currentZoom < zoomArray[0] )
			{
				if ( true == zoomOut )
					return false;

				newZoom = zoomArray[0];
			}
				// see if we are above the last increment
				//
			else if ( currentZoom > zoomArray[zoomArray.Length-1] )
			{
				if ( false == zoomOut )
					return false;

				newZoom = zoomArray[zoomArray.Length-1];
			}
			else 
			{
				// Linear scan for the first increment not below the current zoom; it cannot run
				// past the end because the branch above already handled a zoom larger than the
				// last entry.
				for (; zoomArray[index] < currentZoom; ++index);
				
				// When the zoom lies between two increments, zooming in goes to the larger one and
				// zooming out to the smaller one. For increments {0.5, 1, 2} and zoom 0.75, the
				// scan stops at index 1, so zoom in gives 1 and zoom out gives 0.5.
				if ( currentZoom != zoomArray[index] )
					index = zoomOut ? index - 1 : index;            
				else
				{
					// just bail if we can't go anywhere
					if ( zoomOut && index == 0 )
						return false;
					if ( !zoomOut && index == zoomArray.Length -1 )
						return false;
					// Otherwise go to the next/previous value
					//
					index = zoomOut ? index - 1 : index + 1;
				}
				newZoom = zoomArray[index];            
			}
			// False when the target equals the visible zoom, so callers treat that as no possible
			// step.
			return ( newZoom != currentZoom );
		}

		#endregion CanZoom

		#region ChangeZoomUsingIncrements

		internal bool ChangeZoomUsingIncrements( bool zoomOut )
		{
			double newZoom;			
			if ( false == this.CanZoom( zoomOut, out newZoom ) )
				return false;

			double currentZoom = this.Metrics.VisibleZoom;
			if ( currentZoom != newZoom ) 
			{
				// The page offset is captured before the zoom changes, so the same spot on the
				// page can be scrolled back into view at the new zoom. Swapping these two calls
				// would capture the offset at the new zoom.
				PageOffsetInfo pageOffsetInfo = this.Metrics.CreatePageOffsetInfo( );
          
				this.Metrics.SetZoom( newZoom ); 
          
				this.Metrics.ScrollUsingPageOffsetInfo( pageOffsetInfo );

				return true;
			}
        
			return false;
		}

		#endregion ChangeZoomUsingIncrements
		#endregion Internal Methods

		#region Overrides

		#region OnPropertyChanged

		/// <summary>
		/// Notifies the UltraControl that a property has changed.
		/// </summary>
		/// <param name="e">The PropertyChangedEventArgs that contains event data.</param>
		protected override void OnPropertyChanged( PropertyChangedEventArgs e )
		{
			// The metrics are updated before the base class raises the notification, so handlers
			// see the new layout.
			this.Metrics.OnPropertyChanged( e.ChangeInfo );
	
			Infragistics.Shared.PropChangeInfo trigger = e.ChangeInfo.FindTrigger( null );

			if ( trigger.PropId is UltraPrintPreviewControlPropertyIds )
			{
				UltraPrintPreviewControlPropertyIds id = (UltraPrintPreviewControlPropertyIds)trigger.PropId;
				switch ( id )
				{
					case UltraPrintPreviewControlPropertyIds.AcceptsFocus:
					case UltraPrintPreviewControlPropertyIds.Settings:
						// Changing the Settings object as a whole can also change AcceptsFocus, so
						// both IDs refresh the Selectable style.
						this.SetStyle( ControlStyles.Selectable, this.Settings.AcceptsFocus );
						break;
				}
			}

			base.OnPropertyChanged( e );
		}
		#endregion //OnPropertyChanged

		#region OnResize
		/// <summary>
		/// Called when the control is resized.
		/// </summary>
		/// <param name="e">An EventArgs that contains event data.</param>
		protected override void OnResize(EventArgs e)
		{
			// If we are not initializing, then notify the preview mertics of the change.
			//
			// ----------------------------------------------------------------------------
			if ( ! this.IsInitializing )
				this.Metrics.OnClientAreaChanged( );
			// ----------------------------------------------------------------------------

			base.OnResize( e );
		}
		#endregion //OnResize 		

		#region OnFontChanged

		/// <summary>
		/// Called when the <see cref="Font"/> property changes.
		/// </summary>
		/// <param name="e">An <see cref="EventArgs"/> that contains the event data.</param>
		/// <remarks>
		/// <p class="body">The OnFontChanged method notifies the preview metrics of the change and then
		/// raises the <b>FontChanged</b> event.</p>
		/// </remarks>
		/// <seealso cref="Font" />
		protected override void OnFontChanged(EventArgs e)
		{
			this.Metrics.OnFontChanged( );

			base.OnFontChanged( e );
		}

		#endregion //OnFontChanged

		#region Dispose
		/// <summary>
		/// Disposes of the resources used by the object.
		/// </summary>
		/// <param name="disposing">
		/// Indicates that we are in the process of explicitly disposing the control, not
		/// through the CLR garbage collector. Typically, only other objects that this control
		/// holds references to should be disposed if this parameter is true.
		/// </param>
		protected override void Dispose(bool disposing)
		{
			if ( disposing )
			{
                // clean up any tooltip
				//
				DisposeToolTip();

				// Need to dehook from the settings of the control when the control is
				// diposed of.
				// 
				if ( null != this.settings )
				{
					this.settings.SubObjectPropChanged -= this.SubObjectPropChangeHandler;
					this.settings.Dispose( );
					this.settings = null;
				}

				// If we are disposing of the control, release our reference to
				// the metrics.
				//
				// ----------------------------------------------------------------------------
				if ( null != this.metrics )
				{
					this.metrics.Dispose( );
					this.metrics = null;
				}
				// ----------------------------------------------------------------------------

				// clean up any cursor
				//
				if ( null != this.cursors )
				{
					for (int i=0; i < this.cursors.Length; ++i)
					{
						if ( null != this.cursors[i] )
							this.cursors[i].Dispose();
					}

					this.cursors = null;
				}

				// clean up any cursor streams
				//
				if ( null != this.cursorStreams )
				{
					for (int i=0; i < this.cursorStreams.Length; ++i)
					{
						if ( null != this.cursorStreams[i] )
							this.cursorStreams[i].Close();
					}

					this.cursorStreams = null;
				}
				// The unhook is done under the same assert as the hook, and failures are again
				// ignored. It runs after the other resources have been released.
				try
				{
					UIPermission permission = new UIPermission( UIPermissionWindow.AllWindows );

					permission.Assert();

					HookUserPreferenceChanged					(false);
				}
#pragma warning disable 1058
				catch
				{
				}
#pragma warning restore 1058

			}
            
			base.Dispose( disposing );
		}
		#endregion //Dispose
        
		#region OnMouseWheel

		/// <summary>
		/// Called when the state of the Control's mouse wheel changes.
		/// </summary>
		/// <param name="e">A <see cref="MouseEventArgs"/> that contains the event data.</param>
		protected override void OnMouseWheel(MouseEventArgs e)
		{
			base.OnMouseWheel( e );

			// The base class handles the wheel first, then the metrics use it to scroll or pan.
			this.Metrics.ProcessMouseWheelMessage( e );
		}
		#endregion //OnMouseWheel

		#region DefaultSize

		/// <summary>
		/// Returns the default size of the UltraPrintPreviewControlBase. Overriden to make the default size larger
		/// ( 100, 100 ) than the base class's.
		/// </summary>
		protected override System.Drawing.Size DefaultSize
		{
			get
			{
				return new Size( 100, 100 );
			}
		}
		#endregion DefaultSize
		#endregion //Overrides

		#region Nested Classes

		#region PrintPreviewAccessibleObject

		/// <summary>
		/// This represents an instance of <see cref="UltraPrintPreviewControlBase"/>'s accessiblilty object.
		/// </summary>
		protected class PrintPreviewAccessibleObject : UltraControlBase.UltraControlAccessibleObject
		{
			private UltraPrintPreviewControlBase control;

			/// <summary>
			/// Initializes an instance of the PrintPreviewAccessibleObject class.
			/// </summary>
			/// <param name="control">The control whose accessibility object this represents.</param>
			public PrintPreviewAccessibleObject( UltraPrintPreviewControlBase control )
				: base(control)
			{
				this.control = control;
			}

			/// <summary>
			/// Retrieves the child object at the specified index.
			/// </summary>
			/// <param name="index">The zero-based index of the child to retrieve.</param>
			/// <returns>An AccessibleObject that represents the child AccessibleObject.</returns>
			public override AccessibleObject GetChild(int index)
			{
				// Child order is pages first, then the base class's children, then the horizontal
				// scroll bar, then the vertical scroll bar. GetChildCount must count the same
				// items.
				if ( index < 0 || index >= this.GetChildCount() )
				{
					return null;
				}

				// first check pages
				if ( index < this.control.PageCount )
				{
                    return this.control.Metrics.GetPageAccessibleObject(index);
				}
				// Each section subtracts its own count, so the index becomes relative to the next
				// section.
				index = index - this.control.PageCount;

				// then check our base class's children
				//
				if ( index < base.GetChildCount() )
				{
					return base.GetChild( index );
				}
				index = index - base.GetChildCount();

				if ( this.control.IsHorizontalScrollBarVisible )
				{
					if ( index == 0 )
					{
						// get at the scrollbars
                        UltraPrintPreviewControlUIElement ele = this.control.ControlUIElement as UltraPrintPreviewControlUIElement;
						if ( null == ele )
							return null;

						return ((UIElement)ele.HorizontalScrollBar).AccessibilityInstance;						
					}
					index--;

				}
				if ( this.control.IsVerticalScrollBarVisible )
				{
					if ( index == 0 )
					{
						// get at the scrollbars
                        UltraPrintPreviewControlUIElement ele = this.control.ControlUIElement as UltraPrintPreviewControlUIElement;
						if ( null == ele )
							return null;

						return ((UIElement)ele.VerticalScrollBar).AccessibilityInstance;						
					}
					index--;
				}

				return null;
			}

			/// <summary>
			/// Gets the number of children belonging to an accessible object.
			/// </summary>
			/// <returns>The number of children belonging to an accessible object.</returns>
			public override int GetChildCount()
			{
				int result = this.control.PageCount;

				if ( this.control.IsHorizontalScrollBarVisible )
				{
					result++;
				}
				if ( this.control.IsVerticalScrollBarVisible )
				{
					result++;
				}

				result += base.GetChildCount();
				return result;
			}

			/// <summary>
			/// Retrieves the object that is at a specified location on the screen.
			/// </summary>
			/// <param name="x">The screen x-coordinate to test.</param>
			/// <param name="y">The screen y-coordinate to test.</param>
			/// <returns>An AccessibleObject that represents the child AccessibleObject at the specified location.</returns>
			public override AccessibleObject HitTest(int x, int y)
			{
				AccessibleObject result = base.HitTest( x, y );
				// Children found by the base class take precedence. Only a hit on the control
				// itself falls through to the page elements.
				if ( result != this )
					return result;

                UIElement controlElement = this.control.ControlUIElement;

				if ( controlElement == null )
					return null;

				return controlElement.HitTest( x, y );
			}

			/// <summary>
			/// Gets the role of this accessible object.
			/// </summary>
			public override AccessibleRole Role
			{
				get
				{
					if ( this.control.AccessibleRole != System.Windows.Forms.AccessibleRole.Default )
						return base.Role;

					return AccessibleRole.Pane;
				}
			}
		}
		#endregion //PrintPreviewAccessibleObject

		#region PreviewPageAccessibleObject

		/// <summary>
		/// This represents an instance of the child accessiblilty object of <see cref="UltraPrintPreviewControlBase"/> containing a printing preview page object.
		/// </summary>
		protected class PreviewPageAccessibleObject : AccessibleObjectWrapper
		{                        
			private UltraPrintPreviewControlBase control;
			private int					pageIndex;

			/// <summary>
			/// Initializes an instance of the PreviewPageAccessibleObject class.
			/// </summary>
			/// <param name="pageIndex">Index of the page.</param>
			/// <param name="control">Reference to <see cref="UltraPrintPreviewControlBase"/> object.</param>
			public PreviewPageAccessibleObject( int pageIndex, UltraPrintPreviewControlBase control)
			{
				this.pageIndex = pageIndex;
				this.control = control;
			}

			/// <summary>
			/// A <see cref="Control"/> that can be used for <see cref="Control.Invoke"/> or <see cref="Control.BeginInvoke"/> calls.
			/// </summary>
			protected override Control GetMarshallingControl()
			{
				return this.control;
			}

			/// <summary>
			/// Returns the appropriate <see cref="PreviewPageUIElement"/> for this accessible object.
			/// </summary>
			private PreviewPageUIElement Element
			{
				get
				{
					// if the page is not in view then return null
					//
					if ( this.pageIndex < this.control.Metrics.FirstPossiblePageInView 
						|| this.pageIndex > this.control.Metrics.LastPossiblePageInView )
						return null;

					// otherwise find it in the preview area
                    UltraPreviewPageInfo page = this.control.GetPreviewPage(this.pageIndex);
                    return this.control.ControlUIElement.GetDescendant(typeof(PreviewPageUIElement), page) as PreviewPageUIElement;
				}
			}

			/// <summary>
			/// Gets the location of the object and its dimensions.
			/// </summary>
			public override Rectangle Bounds
			{
				get
				{
					if (!this.control.IsHandleCreated)
						return Rectangle.Empty;

					UIElement element = this.Element;

					if (element == null)
						return Rectangle.Empty;

					return this.control.RectangleToScreen(element.Rect);
				}
			}

			/// <summary>
			/// Gets the default action for this accessible object.
			/// </summary>
			public override string DefaultAction
			{
				get
				{
					return SR.GetString("DefaultAction_PreviewPage");
				}
			}

			/// <summary>
			/// Gets a string that describes the visual appearance of the specified object. Not all objects have a description.
			/// </summary>
			public override string Description
			{
				get
				{
					return SR.GetString("AccessibleDesc_PreviewPage", this.pageIndex + 1);
				}
			}

			/// <summary>
			/// Gets or sets the name of the accessible object.
			/// </summary>
			public override string Name
			{
				get
				{
					return (base.Name == null) ? 
						SR.GetString("AccessibleName_PreviewPage", this.pageIndex + 1) :
						base.Name;
				}
				set
				{
					base.Name = value;
				}
			}

			/// <summary>
			/// Gets a reference to the accessible parent object.
			/// </summary>
			public override AccessibleObject Parent
			{
				get
				{
					return this.control.AccessibilityObject;
				}
			}

			/// <summary>
			/// Gets the role of this accessible object.
			/// </summary>
			public override AccessibleRole Role
			{
				get
				{
					return AccessibleRole.Graphic;
				}
			}

			/// <summary>
			/// Gets the state of this accessible object.
			/// </summary>
			public override AccessibleStates State
			{
				get
				{
					AccessibleStates accessibleState = 0;

					UIElement element = this.Element;
					if (element == null)
						accessibleState |= AccessibleStates.Offscreen;

					return accessibleState;
				}
			}

			/// <summary>
			/// Performs the default action associated with this accessible object.
			/// </summary>
			public override void DoDefaultAction()
			{
				// Unlike the CurrentPage setter, this passes false for the second argument.
				this.control.Metrics.SetCurrentPage( this.pageIndex, false );
			}
			
			/// <summary>
			/// Retrieves the number of children belonging to an accessible object.
			/// </summary>
			/// <returns></returns>
			public override int GetChildCount()
			{
				return 0;
			}
			
			/// <summary>
			/// Retrieves the object that is at a specified location on the screen.
			/// </summary>
			/// <param name="x">The screen x-coordinate to test.</param>
			/// <param name="y">The screen y-coordinate to test.</param>
			public override AccessibleObject HitTest(int x, int y)
			{
				UIElement element = this.Element;
				if (element != null)
					return element.HitTest( x, y );
				return null;
			}

			/// <summary>
			/// Navigates to another accessible object.
			/// </summary>
			/// <param name="navdir">One of the <see cref="AccessibleNavigation"/> values.</param>
			/// <returns></returns>
			public override AccessibleObject Navigate(AccessibleNavigation navdir)
			{
				return this.control.Metrics.Navigate( this.pageIndex, navdir );
			}
		}
		#endregion //PreviewPageAccessibleObject
		#endregion //Nested Classes
	}
}
