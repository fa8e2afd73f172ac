using Infragistics.Shared;
using Infragistics.Win.Printing;
using Infragistics.Win.Misc;
using Infragistics.Win;
using System;
using System.ComponentModel;
using Infragistics.Win.UltraWinScrollBar;

namespace Infragistics.Win.Printing
{
	/// <summary>
	/// Preview settings specifies standard appearance properties for preview.
	/// </summary>
	[TypeConverter( typeof(ExpandableObjectConverter) )]
	public class PreviewSettings : SubObjectBase
	{
		#region Base class overrides

		#region OnDispose

		/// <summary>
		/// Called when the object is being disposed.
		/// </summary>
		protected override void OnDispose()
		{
			// Each holder is unhooked and reset through DisposeAppearanceHolder, and its field is
			// set to null. A getter used after this point builds a new, empty holder.
			this.DisposeAppearanceHolder( ref this.appearanceHolder );
			this.DisposeAppearanceHolder( ref this.pageAppearanceHolder );
			this.DisposeAppearanceHolder( ref this.pageNumberAppearanceHolder );
			this.DisposeAppearanceHolder( ref this.currentPageAppearanceHolder );
			this.DisposeAppearanceHolder( ref this.currentPageNumberAppearanceHolder );

			if ( null != this.scrollBarLook )
			{
				// The handler is removed before Dispose, so any change the scroll bar look raises
				// while disposing is not routed back into this object.
				this.scrollBarLook.SubObjectPropChanged -= base.SubObjectPropChangeHandler;
				this.scrollBarLook.Dispose( );
				this.scrollBarLook = null;
			}

			// The base is called last, after every owned sub-object has been released.
			base.OnDispose( );
		}

		#endregion OnDispose

		#region OnSubObjectPropChanged

		/// <summary>
		/// Called when the SubObject is Changed.
		/// </summary>
		/// <param name="propChangeInfo">The PropChangeInfo.</param>
		protected override void OnSubObjectPropChanged( PropChangeInfo propChangeInfo )
		{
			// This works out which owned sub-object raised the change and forwards it under that
			// sub-object's property id. The Has checks come first so that a holder which was never
			// created, or has no appearance, is never dereferenced.
			if ( this.HasAppearance && this.appearanceHolder.RootAppearance == propChangeInfo.Source )
			{
				// The elements are invalidated before listeners are notified, so a repaint started
				// by a listener uses the new appearance.
				this.control.InvalidateElements( );
				base.NotifyPropChange( UltraPrintPreviewControlPropertyIds.Appearance, propChangeInfo );
			}			
			else if ( this.HasPageAppearance && this.pageAppearanceHolder.RootAppearance == propChangeInfo.Source )
			{
				this.control.InvalidateElements( );
				base.NotifyPropChange( UltraPrintPreviewControlPropertyIds.PageAppearance, propChangeInfo );
			}			
			else if ( this.HasPageNumberAppearance && this.pageNumberAppearanceHolder.RootAppearance == propChangeInfo.Source )
			{
				this.control.InvalidateElements( );
				base.NotifyPropChange( UltraPrintPreviewControlPropertyIds.PageNumberAppearance, propChangeInfo );
			}
			else if ( this.HasCurrentPageAppearance && this.currentPageAppearanceHolder.RootAppearance == propChangeInfo.Source )
			{
				this.control.InvalidateElements( );
				base.NotifyPropChange( UltraPrintPreviewControlPropertyIds.CurrentPageAppearance, propChangeInfo );
			}			
			else if ( this.HasCurrentPageNumberAppearance && this.currentPageNumberAppearanceHolder.RootAppearance == propChangeInfo.Source )
			{
				this.control.InvalidateElements( );
				base.NotifyPropChange( UltraPrintPreviewControlPropertyIds.CurrentPageNumberAppearance, propChangeInfo );
			}
			else if ( this.scrollBarLook == propChangeInfo.Source )
			{
				// Scroll bar look changes are forwarded without invalidating the elements here.
				base.NotifyPropChange( UltraPrintPreviewControlPropertyIds.ScrollBarLook, propChangeInfo );
			}
			else
			{
				// Sources that are none of the owned sub-objects are passed to the base class
				// unchanged.
				base.OnSubObjectPropChanged( propChangeInfo );
			}
		}

		#endregion OnSubObjectPropChanged

		#endregion Base class overrides

		#region Constants

		/// <summary>
		/// A value of 0 means every column or row is shown. These constants are shared by
		/// DefaultValue, ShouldSerialize and Reset, so they must stay in step with each other.
		/// </summary>
		private const int ColumnCountDefault = 0;
		private const int RowCountDefault = 0;
		private const MousePanning MousePanningDefault = MousePanning.None;

		#endregion Constants

		#region Constructor

		/// <summary>
		/// The zoom, zoom mode, focus and page number style defaults are taken from the control.
		/// The matching ShouldSerialize and Reset methods compare against the same control values,
		/// so a freshly built object persists none of them.
		/// </summary>
		internal PreviewSettings( UltraPrintPreviewControlBase previewControl )
		{
			control = previewControl;
			zoom = previewControl.DefaultZoom;
			zoomMode = previewControl.DefaultZoomMode;
			acceptsFocus = previewControl.DefaultAcceptsFocus;
			pageNumberDisplayStyle = previewControl.DefaultPageNumberDisplayStyle;
		}

		#endregion Constructor

		#region Properties

		#region ZoomMode 

		/// <summary>
		/// Returns or sets the ZoomMode for the UltraPrintPreviewControl.
		/// </summary>
		[LocalizedDescription("LD_PreviewSettings_P_ZoomMode")]
		[LocalizedCategory("LC_Behavior")]
		public ZoomMode ZoomMode 
		{
			get
			{
				return this.zoomMode;
			}
			set
			{
				if ( this.zoomMode == value )
					return;

				// Validation runs only after the equality check, so setting the current value
				// again, even an undefined one, neither throws nor notifies.
				Utilities.VerifyIsValidEnum( typeof(ZoomMode), (int)value );

				this.zoomMode = value;

				this.NotifyPropChange( UltraPrintPreviewControlPropertyIds.ZoomMode );
			}
		}

		/// <summary>
		/// Returns true if the property's value has changed from it's default value.
		/// </summary>
		protected virtual bool ShouldSerializeZoomMode()
		{
			return ( this.zoomMode != this.control.DefaultZoomMode );
		}

		/// <summary>
		/// Resets the ZoomMode property to its default value on the UltraPrintPreviewControl.
		/// </summary>
		public virtual void ResetZoomMode()
		{
			// The field is assigned directly and no change notification is raised, unlike
			// ResetZoom and ResetAcceptsFocus, which go through their setters.
			this.zoomMode = this.control.DefaultZoomMode;
		}

		#endregion

		#region Zoom 

		/// <summary>
		/// Returns or sets the Zoom for the UltraPrintPreviewControl.
		/// </summary>
		[LocalizedDescription("LD_PreviewSettings_P_Zoom")]
		[LocalizedCategory("LC_Appearance")]
		public double Zoom 
		{
			get
			{
				// The getter clamps the stored zoom on every read, so the value returned follows
				// the control's current zoom range. A value that was in range when it was set can
				// come back different later.
				return this.control.EnsureZoomIsInRange( this.zoom );
			}
			set
			{
				// The equality test uses the raw stored value, before any clamping. Setting the
				// same out-of-range value again returns here without clamping or notifying.
				if ( this.zoom == value )
					return;

				this.zoom = value;

				// The value is clamped before it is stored, so the field holds an in-range zoom
				// whenever a control is present. The notification below then reports the clamped
				// value, not the value the caller passed.
				if ( null != this.control )
					this.zoom = this.control.EnsureZoomIsInRange( this.zoom );

				this.NotifyPropChange( UltraPrintPreviewControlPropertyIds.Zoom );
			}
		}

		/// <summary>
		/// Returns true if the zoom's value has changed from it's default value.
		/// </summary>
		protected virtual bool ShouldSerializeZoom()
		{
			// This compares the clamped getter value, not the raw field. A zoom clamped down to
			// the default is therefore not persisted.
			return ( this.Zoom != this.control.DefaultZoom );
		}

		/// <summary>
		/// Resets the Zoom property to its default value on the UltraPrintPreviewControl.
		/// </summary>
		public virtual void ResetZoom()
		{
			// This goes through the Zoom setter, so the default is clamped as well, and a change
			// notification is raised only if the stored zoom actually changes.
			this.Zoom = this.control.DefaultZoom;
		}

		#endregion

		#region Columns 

		/// <summary>
		/// Returns or sets the number of columns to display in the UltraPrintPreviewControl.
		/// </summary>
		/// <remarks>A value of 0 means all columns are displayed.</remarks>
		[LocalizedDescription("LD_PreviewSettings_P_Columns")]
		[LocalizedCategory("LC_Layout")]
		[DefaultValue( ColumnCountDefault )]
		public int Columns
		{
			get
			{
				return this.columns;
			}

			set
			{
				if (this.columns == value )
					return;

				// Negative counts are rejected. Zero is allowed and means all columns are
				// displayed.
				if ( value < 0 )
					throw new ArgumentOutOfRangeException( "value", value, string.Format( "The '{0}' property must be at least '{1}'.", "Columns" , 0 ) );

				this.columns = value;

				this.NotifyPropChange( UltraPrintPreviewControlPropertyIds.Columns );
			}
		}

		#endregion

		#region Rows 

		/// <summary>
		/// Returns or sets the number of rows to display in the UltraPrintPreviewControl.
		/// </summary>
		/// <remarks>A value of 0 means all rows are displayed.</remarks>
		[LocalizedCategory("LC_Layout")]
		[LocalizedDescription("LD_PreviewSettings_P_Rows")]
		[DefaultValue( RowCountDefault )]
		public int Rows
		{
			get
			{
				return this.rows;
			}

			set
			{
				if ( this.rows == value )
					return;

				// Negative counts are rejected. Zero is allowed and means all rows are displayed.
				if ( value < 0 )
					throw new ArgumentOutOfRangeException( "value", value, string.Format( "The '{0}' property must be at least '{1}'.", "Rows" , 0 ) );

				this.rows = value;

				this.NotifyPropChange( UltraPrintPreviewControlPropertyIds.Rows );
			}
		}

		#endregion

		#region PageNumberDisplayStyle 

		/// <summary>
		/// Returns or sets the PageNumberDisplayStyle of the print preview.
		/// </summary>
		[LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LD_PreviewSettings_P_PageNumberDisplayStyle")]
		public PageNumberDisplayStyle PageNumberDisplayStyle
		{
			get
			{
				return this.pageNumberDisplayStyle;
			}
			set
			{
				if ( this.pageNumberDisplayStyle == value )
					return;

				Utilities.VerifyIsValidEnum( typeof(PageNumberDisplayStyle), (int)value );

				this.pageNumberDisplayStyle = value;

				this.NotifyPropChange( UltraPrintPreviewControlPropertyIds.PageNumberDisplayStyle );
			}
		}

		/// <summary>
		/// Returns true if the PageNumberDisplayStyle's value has changed from it's default value.
		/// </summary>
		protected virtual bool ShouldSerializePageNumberDisplayStyle()
		{
			return (this.PageNumberDisplayStyle != this.control.DefaultPageNumberDisplayStyle );
		}

		/// <summary>
		/// Resets the PageNumberDisplayStyle property to its default value.
		/// </summary>
		public virtual void ResetPageNumberDisplayStyle()
		{
			// This goes through the setter, so validation runs and a notification is raised only
			// on an actual change.
			this.PageNumberDisplayStyle = control.DefaultPageNumberDisplayStyle;
		}

		#endregion

		#region BorderStyle

		/// <summary>
		/// Returns or sets the border style for the UltraPrintPreviewControl.
		/// </summary>
		[LocalizedDescription("LD_PreviewSettings_P_BorderStyle")]
		[LocalizedCategory("LC_Appearance")]
		[DefaultValue( UIElementBorderStyle.Default )]
		public UIElementBorderStyle BorderStyle
		{
			get
			{ 
				return this.borderStyle;
			}

			set
			{
				if ( value == this.borderStyle ) 
					return;

				Utilities.VerifyIsValidEnum( typeof(UIElementBorderStyle), (int)value );

				this.borderStyle = value;

				this.NotifyPropChange( UltraPrintPreviewControlPropertyIds.BorderStyle );
			}
		}

		#endregion BorderStyle

		#region ScrollBarLook

		/// <summary>
		///  Gets the ScrollBarLook object.
		/// </summary>
		[LocalizedDescription("LD_PreviewSettings_P_ScrollBarLook")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public Infragistics.Win.UltraWinScrollBar.ScrollBarLook ScrollBarLook
		{
			get
			{
				// The look is created lazily, and created again if the current one was disposed.
				// The handler is attached only when a new instance is made, so it is never
				// subscribed twice to the same look.
				if ( null == this.scrollBarLook || this.scrollBarLook.Disposed )
				{
					this.scrollBarLook = new PreviewScrollBarLook();

					this.scrollBarLook.SubObjectPropChanged += base.SubObjectPropChangeHandler;
				}

				return this.scrollBarLook;
			}
		}

		/// <summary>
		/// Returns true if the ScrollBarLook has non-default settings.
		/// </summary>
		protected bool ShouldSerializeScrollBarLook()
		{
			// A look that was never created counts as default, so reading the property just to
			// test it is not needed and does not create one.
			return null != this.scrollBarLook && this.scrollBarLook.ShouldSerialize( );
		}

		/// <summary>
		/// Resets the ScrollBarLook object to its default values.
		/// </summary>
		[EditorBrowsable( EditorBrowsableState.Advanced )]
		public void ResetScrollBarLook( )
		{
			// Reset does nothing if the look was never created, which avoids allocating one only
			// to reset it.
			if ( null != this.scrollBarLook )
				this.scrollBarLook.Reset( );
		}

		#endregion ScrollBarLook

		#region ShowHorizontalScrollBar 

		/// <summary>
		/// Returns or sets whether the UltraPrintPreviewControl displays the horizontal scroll bar.
		/// </summary>
		[LocalizedDescription("LD_PreviewSettings_P_ShowHorizontalScrollBar")]
		[LocalizedCategory("LC_Appearance")]
		[DefaultValue( UltraWinScrollBar.ScrollBarDisplayStyle.Never )]
		public Infragistics.Win.UltraWinScrollBar.ScrollBarDisplayStyle ShowHorizontalScrollBar
		{
			get
			{
				return this.showHorizontalScrollBar;
			}

			set
			{
				if ( this.showHorizontalScrollBar == value )
					return;

				Utilities.VerifyIsValidEnum( typeof(Infragistics.Win.UltraWinScrollBar.ScrollBarDisplayStyle), (int)value );

				this.showHorizontalScrollBar = value;

				this.NotifyPropChange( UltraPrintPreviewControlPropertyIds.ShowHorizontalScrollBar );
			}
		}

		#endregion

		#region ShowVerticalScrollBar

		/// <summary>
		/// Returns or sets whether the UltraPrintPreviewControl displays the vertical scroll bar.
		/// </summary>
		[LocalizedDescription("LD_PreviewSettings_P_ShowVerticalScrollBar")]
		[DefaultValue( UltraWinScrollBar.ScrollBarDisplayStyle.Never )]
		[LocalizedCategory("LC_Appearance")]
		public Infragistics.Win.UltraWinScrollBar.ScrollBarDisplayStyle ShowVerticalScrollBar
		{
			get
			{
				return this.showVerticalScrollBar;
			}

			set
			{
				if ( this.showVerticalScrollBar == value )
					return;
				
				Utilities.VerifyIsValidEnum( typeof(Infragistics.Win.UltraWinScrollBar.ScrollBarDisplayStyle), (int)value );
				
				this.showVerticalScrollBar = value;
				
				this.NotifyPropChange( UltraPrintPreviewControlPropertyIds.ShowVerticalScrollBar );
			}
		}

		#endregion ShowVerticalScrollBar

		#region Appearance 

		/// <summary>
		/// Returns or sets the appearance for the UltraPrintPreviewControl's background.
		/// </summary>
		[LocalizedDescription("LD_PreviewSettings_P_Appearance")]
		[LocalizedCategory("LC_Appearance")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		public AppearanceBase Appearance 
		{
			get 
			{ 
				// The holder is created on first read, so reading Appearance always returns a
				// non-null object, even when no appearance has been set.
				if ( null == this.appearanceHolder )
					this.CreateAppearanceHolder( ref this.appearanceHolder );

				return this.appearanceHolder.Appearance;
			}
			set
			{ 
				// Null may be passed here. What the holder does with null is left to
				// AppearanceHolder.
				this.SetAppearanceHolder( ref this.appearanceHolder, value );
				this.NotifyPropChange( UltraPrintPreviewControlPropertyIds.Appearance );
			}
		}

		/// <summary>
		/// Returns true if the Appearance property is set.
		/// </summary>
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		[Browsable( false )]
		public bool HasAppearance
		{
			get
			{ 
				return null != this.appearanceHolder && this.appearanceHolder.HasAppearance;
			}
		}

		/// <summary>
		/// Returns true if the Appearance property should be persisted.
		/// </summary>
		protected bool ShouldSerializeAppearance()
		{ 
			return null != this.appearanceHolder && this.appearanceHolder.ShouldSerialize( );
		}

		/// <summary>
		/// Resets the Appearance property to default value
		/// </summary>
		public void ResetAppearance() 
		{ 
			// Reset runs only when an appearance is actually set. Otherwise no invalidation or
			// notification happens.
			if ( this.HasAppearance )
			{
				// The elements are invalidated before the holder is reset and listeners are
				// notified. The same order is used in every Reset*Appearance method.
				this.control.InvalidateElements( );
				this.appearanceHolder.Reset( );
				this.NotifyPropChange( UltraPrintPreviewControlPropertyIds.Appearance );
			}
		}

		#endregion Appearance

		#region PageAppearance 

		/// <summary>
		/// Returns or sets the appearance for the pages in the UltraPrintPreviewControl.
		/// </summary>
		[LocalizedDescription("LD_PreviewSettings_P_PageAppearance")]
		[LocalizedCategory("LC_Appearance")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		public AppearanceBase PageAppearance 
		{
			get 
			{ 
				if ( null == this.pageAppearanceHolder )
					this.CreateAppearanceHolder( ref this.pageAppearanceHolder );

				return this.pageAppearanceHolder.Appearance;
			}
			set
			{ 
				this.SetAppearanceHolder( ref this.pageAppearanceHolder, value );
				this.NotifyPropChange( UltraPrintPreviewControlPropertyIds.PageAppearance );
			}
		}

		/// <summary>
		/// Returns true if the PageAppearance property is set.
		/// </summary>
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		[Browsable( false )]
		public bool HasPageAppearance
		{
			get
			{ 
				return null != this.pageAppearanceHolder && this.pageAppearanceHolder.HasAppearance;
			}
		}

		/// <summary>
		/// Returns true if the PageAppearance property should be persisted.
		/// </summary>
		protected bool ShouldSerializePageAppearance()
		{ 
			return null != this.pageAppearanceHolder && this.pageAppearanceHolder.ShouldSerialize( );
		}

		/// <summary>
		/// Resets the PageAppearance property to default value
		/// </summary>
		public void ResetPageAppearance() 
		{ 
			if ( this.HasPageAppearance )
			{
				this.control.InvalidateElements( );
				this.pageAppearanceHolder.Reset( );
				this.NotifyPropChange( UltraPrintPreviewControlPropertyIds.PageAppearance );
			}
		}

		#endregion PageAppearance

		#region PageNumberAppearance 

		/// <summary>
		/// Returns or sets the appearance for the page numbers in the UltraPrintPreviewControl.
		/// </summary>
		[LocalizedDescription("LD_PreviewSettings_P_PageNumberAppearance")]
		[LocalizedCategory("LC_Appearance")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		public AppearanceBase PageNumberAppearance 
		{
			get 
			{ 
				if ( null == this.pageNumberAppearanceHolder )
					this.CreateAppearanceHolder( ref this.pageNumberAppearanceHolder );

				return this.pageNumberAppearanceHolder.Appearance;
			}
			set
			{ 
				this.SetAppearanceHolder( ref this.pageNumberAppearanceHolder, value );
				this.NotifyPropChange( UltraPrintPreviewControlPropertyIds.PageNumberAppearance );
			}
		}

		/// <summary>
		/// Returns true if the PageNumberAppearance property is set.
		/// </summary>
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		[Browsable( false )]
		public bool HasPageNumberAppearance
		{
			get
			{ 
				return null != this.pageNumberAppearanceHolder && this.pageNumberAppearanceHolder.HasAppearance;
			}
		}

		/// <summary>
		/// Returns true if the PageNumberAppearance property should be persisted.
		/// </summary>
		protected bool ShouldSerializePageNumberAppearance()
		{ 
			return null != this.pageNumberAppearanceHolder && this.pageNumberAppearanceHolder.ShouldSerialize( );
		}

		/// <summary>
		/// Resets the PageNumberAppearance property to default value
		/// </summary>
		public void ResetPageNumberAppearance() 
		{ 
			if ( this.HasPageNumberAppearance )
			{
				this.control.InvalidateElements( );
				this.pageNumberAppearanceHolder.Reset( );
				this.NotifyPropChange( UltraPrintPreviewControlPropertyIds.PageNumberAppearance );
			}
		}

		#endregion PageNumberAppearance

		#region CurrentPageAppearance 

		/// <summary>
		/// Returns or sets the appearance for the current page in the preview dialog.
		/// </summary>
		[LocalizedDescription("LD_PreviewSettings_P_CurrentPageAppearance")]
		[LocalizedCategory("LC_Appearance")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		public AppearanceBase CurrentPageAppearance 
		{
			get 
			{ 
				if ( null == this.currentPageAppearanceHolder )
					this.CreateAppearanceHolder( ref this.currentPageAppearanceHolder );

				return this.currentPageAppearanceHolder.Appearance;
			}
			set
			{ 
				this.SetAppearanceHolder( ref this.currentPageAppearanceHolder, value );
				this.NotifyPropChange( UltraPrintPreviewControlPropertyIds.CurrentPageAppearance );
			}
		}

		/// <summary>
		/// Returns true if the CurrentPageAppearance property is set.
		/// </summary>
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		[Browsable( false )]
		public bool HasCurrentPageAppearance
		{
			get
			{ 
				return null != this.currentPageAppearanceHolder && this.currentPageAppearanceHolder.HasAppearance;
			}
		}

		/// <summary>
		/// Returns true if the CurrentPageAppearance property should be persisted.
		/// </summary>
		protected bool ShouldSerializeCurrentPageAppearance()
		{ 
			return null != this.currentPageAppearanceHolder && this.currentPageAppearanceHolder.ShouldSerialize( );
		}

		/// <summary>
		/// Resets the CurrentPageAppearance property to default value
		/// </summary>
		public void ResetCurrentPageAppearance() 
		{ 
			if ( this.HasCurrentPageAppearance )
			{
				this.control.InvalidateElements( );
				this.currentPageAppearanceHolder.Reset( );
				this.NotifyPropChange( UltraPrintPreviewControlPropertyIds.CurrentPageAppearance );
			}
		}

		#endregion CurrentPageAppearance

		#region CurrentPageNumberAppearance 

		/// <summary>
		/// Returns or sets the appearance for the current page number displayed in the chrome area of the UltraPrintPreviewControl.
		/// </summary>
		[LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LD_PreviewSettings_P_CurrentPageNumberAppearance")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		public AppearanceBase CurrentPageNumberAppearance 
		{
			get 
			{ 
				if ( null == this.currentPageNumberAppearanceHolder )
					this.CreateAppearanceHolder( ref this.currentPageNumberAppearanceHolder );

				return this.currentPageNumberAppearanceHolder.Appearance;
			}
			set
			{ 
				this.SetAppearanceHolder( ref this.currentPageNumberAppearanceHolder, value );
				this.NotifyPropChange( UltraPrintPreviewControlPropertyIds.CurrentPageNumberAppearance );
			}
		}

		/// <summary>
		/// Returns true if the CurrentPageNumberAppearance property is set.
		/// </summary>
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		[Browsable( false )]
		public bool HasCurrentPageNumberAppearance
		{
			get
			{ 
				return null != this.currentPageNumberAppearanceHolder && this.currentPageNumberAppearanceHolder.HasAppearance;
			}
		}

		/// <summary>
		/// Returns true if the CurrentPageNumberAppearance property should be persisted.
		/// </summary>
		protected bool ShouldSerializeCurrentPageNumberAppearance()
		{ 
			return null != this.currentPageNumberAppearanceHolder && this.currentPageNumberAppearanceHolder.ShouldSerialize( );
		}

		/// <summary>
		/// Resets the CurrentPageNumberAppearance property to default value
		/// </summary>
		public void ResetCurrentPageNumberAppearance() 
		{ 
			if ( this.HasCurrentPageNumberAppearance )
			{
				this.control.InvalidateElements( );
				this.currentPageNumberAppearanceHolder.Reset( );
				this.NotifyPropChange( UltraPrintPreviewControlPropertyIds.CurrentPageNumberAppearance );
			}
		}

		#endregion CurrentPageNumberAppearance

		#region AcceptsFocus

		/// <summary>
		/// Returns or sets a value indicates whether a <see cref="UltraPrintPreviewControl"/> can receive focus.
		/// </summary>
		[LocalizedDescription("LD_PreviewSettings_P_AcceptsFocus")]
		[LocalizedCategory("LC_Behavior")]
		public bool AcceptsFocus
		{
			get
			{
				return this.acceptsFocus;
			}

			set
			{
				if ( this.acceptsFocus == value )
					return;

				this.acceptsFocus = value;

				this.NotifyPropChange( UltraPrintPreviewControlPropertyIds.AcceptsFocus );
			}
		}

		/// <summary>
		/// Returns true if the AcceptsFocus property's value has changed from it's default value.
		/// </summary>
		protected virtual bool ShouldSerializeAcceptsFocus()
		{
			return ( this.AcceptsFocus != this.control.DefaultAcceptsFocus );
		}

		/// <summary>
		/// Resets the AcceptsFocus property to its default value.
		/// </summary>
		public virtual void ResetAcceptsFocus()
		{
			this.AcceptsFocus = this.control.DefaultAcceptsFocus;
		}

		#endregion

		#region ScrollMode

		/// <summary>
		/// Returns or sets how the control will handle scroll actions.
		/// </summary>
		[LocalizedDescription("LD_PreviewSettings_P_ScrollMode")]
		[LocalizedCategory("LC_Behavior")]
		[DefaultValue( UltraWinScrollBar.ScrollMode.Continuous )]
		public Infragistics.Win.UltraWinScrollBar.ScrollMode ScrollMode
		{
			get
			{
				return this.scrollMode;
			}

			set
			{
				if ( value == this.scrollMode )
					return;

				Utilities.VerifyIsValidEnum( typeof( Infragistics.Win.UltraWinScrollBar.ScrollMode), (int)value );

				this.scrollMode = value;				

				this.NotifyPropChange( UltraPrintPreviewControlPropertyIds.ScrollMode );
			}
		}

		#endregion ScrollMode

		#region ScrollTipStyle

		/// <summary>
		/// Returns or sets how the control's scrolltip will be displayed.
		/// </summary>
		[LocalizedDescription("LD_PreviewSettings_P_ScrollTipStyle")]
		[LocalizedCategory("LC_Behavior")]
		[DefaultValue( UltraWinScrollBar.ScrollTipStyle.Default )]
		public Infragistics.Win.UltraWinScrollBar.ScrollTipStyle ScrollTipStyle
		{
			get
			{
				return this.scrollTipStyle;
			}

			set
			{
				if ( value == this.scrollTipStyle )
					return;

				Utilities.VerifyIsValidEnum( typeof( Infragistics.Win.UltraWinScrollBar.ScrollTipStyle), (int)value );

				this.scrollTipStyle = value;

				this.NotifyPropChange( UltraPrintPreviewControlPropertyIds.ScrollTipStyle );
			}
		}

		#endregion ScrollTipStyle

		#region MousePanning

		/// <summary>
		/// Returns or sets whether the MousePanning is active.
		/// </summary>
		[LocalizedCategory("LC_Behavior")]
		[DefaultValue( Printing.MousePanning.None )]
		[LocalizedDescription("LD_PreviewSettings_P_MousePanning")]
		public MousePanning MousePanning
		{
			get
			{
				return this.mousePanning;
			}

			set
			{
				if ( value == this.mousePanning )
					return;

				Utilities.VerifyIsValidEnum( typeof( MousePanning), (int)value );

				this.mousePanning = value;

				this.NotifyPropChange( UltraPrintPreviewControlPropertyIds.MousePanning );
			}
		}

		#endregion MousePanning 

		#endregion Properties

		#region Methods

		/// <summary>
		/// The designer persists this object only if at least one member differs from its default.
		/// Any new property must be added to this list, or a non-default value of it alone will not
		/// be saved.
		/// </summary>
		internal bool ShouldSerialize()
		{
			// The plain fields are compared with the same constants that their DefaultValue
			// attributes and Reset use. Members whose defaults come from the control are checked
			// through their ShouldSerialize methods.
			return borderStyle != UIElementBorderStyle.Default ||
				columns != ColumnCountDefault ||
				rows != RowCountDefault ||
				this.mousePanning != MousePanningDefault ||
				showVerticalScrollBar != ScrollBarDisplayStyle.Never ||
				showHorizontalScrollBar != Infragistics.Win.UltraWinScrollBar.ScrollBarDisplayStyle.Never ||
				scrollMode != ScrollMode.Continuous ||
				scrollTipStyle != ScrollTipStyle.Default ||
				ShouldSerializePageNumberDisplayStyle() ||
				ShouldSerializeZoomMode() ||
				ShouldSerializeAcceptsFocus() ||
				ShouldSerializeTag() ||
				ShouldSerializeZoom() ||
				ShouldSerializeAppearance() ||
				ShouldSerializePageAppearance() ||
				ShouldSerializePageNumberAppearance() ||
				ShouldSerializeCurrentPageAppearance() ||
				ShouldSerializeCurrentPageNumberAppearance() ||
				ShouldSerializeScrollBarLook();
		}

		/// <summary>
		/// The appearance, look, tag and control-defaulted members are reset through their Reset
		/// methods. The remaining fields are assigned directly, so no per-property change
		/// notification is raised for them.
		/// </summary>
		internal void Reset()
		{
			this.ResetAppearance();
			this.ResetPageAppearance();
			this.ResetPageNumberAppearance();
			this.ResetScrollBarLook();
			this.ResetTag( );
			this.ResetZoom();
			this.ResetZoomMode();
			this.ResetAcceptsFocus();
			this.ResetPageNumberDisplayStyle();
			this.ResetCurrentPageAppearance();
			this.ResetCurrentPageNumberAppearance();

			// These values must match the field initializers and the DefaultValue attributes, so
			// that ShouldSerialize returns false right after Reset.
			this.borderStyle = UIElementBorderStyle.Default;
			this.columns = ColumnCountDefault;
			this.rows = RowCountDefault;
			this.mousePanning = MousePanningDefault;

			this.showVerticalScrollBar = Infragistics.Win.UltraWinScrollBar.ScrollBarDisplayStyle.Never;
			this.showHorizontalScrollBar = Infragistics.Win.UltraWinScrollBar.ScrollBarDisplayStyle.Never;
			this.scrollMode = ScrollMode.Continuous;
			this.scrollTipStyle = ScrollTipStyle.Default;
		}

		/// <summary>
		/// This creates the holder only if the ref field is null, and wires its change events to
		/// the base handler. That wiring lets OnSubObjectPropChanged map later appearance changes
		/// to a property id.
		/// </summary>
		private void CreateAppearanceHolder( ref AppearanceHolder holder )
		{
			if ( null == holder )
			{
				holder = new AppearanceHolder( );
				holder.SubObjectPropChanged += base.SubObjectPropChangeHandler;
			}
		}

		private void SetAppearanceHolder( ref AppearanceHolder holder, AppearanceBase value )
		{
			// The holder is assigned when it does not exist, when it has no appearance yet, or
			// when a different appearance object is passed. Assigning the same object again is
			// skipped. The callers notify in every case.
			if ( null == holder || !holder.HasAppearance || value != holder.Appearance )
			{
				// The holder is created through CreateAppearanceHolder so that the change handler
				// is always attached to it.
				if ( null == holder )
					this.CreateAppearanceHolder( ref holder );

				holder.Appearance = value;
			}
		}

		/// <summary>
		/// The handler is removed before Reset, so the reset does not send a change notification
		/// back through this object.
		/// </summary>
		private void DisposeAppearanceHolder( ref AppearanceHolder holder )
		{
			if ( null != holder )
			{
				holder.SubObjectPropChanged -= base.SubObjectPropChangeHandler;
				holder.Reset( );
				holder = null;
			}
		}

        /// <summary>
        /// Returns a string representation for this instance
        /// </summary>
        /// <returns>String representation for this instance</returns>
        public override string ToString()
        {
            // An empty string keeps the property grid from showing the type name beside the
            // expandable object.
            return string.Empty;
        }
        #endregion Methods

        #region Private Vars

        private AppearanceHolder appearanceHolder;
		private AppearanceHolder pageAppearanceHolder;
		private AppearanceHolder pageNumberAppearanceHolder;
		private AppearanceHolder currentPageAppearanceHolder;
		private AppearanceHolder currentPageNumberAppearanceHolder;

		private UIElementBorderStyle borderStyle = UIElementBorderStyle.Default;
		private int columns = ColumnCountDefault;
		private int rows = RowCountDefault;
		private PageNumberDisplayStyle pageNumberDisplayStyle;
		private Infragistics.Win.UltraWinScrollBar.ScrollBarLook scrollBarLook;
		private MousePanning mousePanning = MousePanning.None;

		private UltraWinScrollBar.ScrollBarDisplayStyle showVerticalScrollBar = UltraWinScrollBar.ScrollBarDisplayStyle.Never;
		private UltraWinScrollBar.ScrollBarDisplayStyle showHorizontalScrollBar = UltraWinScrollBar.ScrollBarDisplayStyle.Never;
        private UltraWinScrollBar.ScrollMode scrollMode = UltraWinScrollBar.ScrollMode.Continuous;
        private UltraWinScrollBar.ScrollTipStyle scrollTipStyle = UltraWinScrollBar.ScrollTipStyle.Default;

		private ZoomMode zoomMode;
		private double zoom;
		private bool acceptsFocus;
        private UltraPrintPreviewControlBase control;
		#endregion
		#region Private Class

        /// <summary>
        /// Class that provides category information on its properties.
        /// </summary>
		[TypeConverter( typeof(ExpandableObjectConverter) )]
		private class PreviewScrollBarLook : ScrollBarLook
		{
            /// <summary>
            /// Returns a string representation for this instance
            /// </summary>
            /// <returns>String representation for this instance</returns>
            public override string ToString()
            {
                // This has the same purpose for the nested look: its expandable entry shows no
                // text.
                return string.Empty;
            }
        }

		#endregion Private Class
	}
}
