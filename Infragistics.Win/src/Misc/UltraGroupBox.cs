#region Using directives

using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using System.Security.Permissions;
using Infragistics.Shared;
using Infragistics.Win;

#endregion // Using directives

namespace Infragistics.Win.Misc
{
	#region UltraGroupBox Class

	/// <summary>
	/// UltraGroupBox is a flexible control used to group controls.
	/// </summary>
	[ToolboxBitmap(typeof(UltraGroupBox), "GroupBox.UltraGroupBox.bmp")]
	[UltraLicense("UltraGroupBox")]
	[LicenseProvider( typeof(UltraLicenseProvider) )]
	[Designer(typeof(Infragistics.Win.Misc.Design.UltraGroupBoxDesigner))]
    [LocalizedDescription("LD_UltraGroupBox")]
	[DefaultProperty("ViewStyle")]
	public class UltraGroupBox : UltraControlBase, IUltraLicensedComponent, System.ComponentModel.ISupportInitialize
	{
		#region Private Vars

		/// <summary>
		/// Backing store for Appearance. It stays null until Appearance is read or set, so
		/// HasAppearance can answer without creating it.
		/// </summary>
		private AppearanceHolder				appearanceHolder						= null;
		private GroupBoxCaptionAlignment		captionAlignment						= GroupBoxCaptionAlignment.Near;
		/// <summary>
		/// Backing store for ContentAreaAppearance, created on first access in the same way as the
		/// control appearance and wired to the same handler.
		/// </summary>
		private AppearanceHolder				contentAreaAppearanceHolder				= null;
		private GroupBoxBorderStyle				contentAreaBorderStyle					= GroupBoxBorderStyle.Default;
		/// <summary>
		/// Null until ContentPadding is first read; the getter then creates zero margins and
		/// attaches the shared handler.
		/// </summary>
		private Margins							contentPadding							= null;
		/// <summary>
		/// Cache of the root UI element. ControlUIElement rebuilds it whenever it is null or has
		/// been disposed.
		/// </summary>
		private UltraGroupBoxUIElement			controlElement							= null;
		private AppearanceHolder				headerAppearanceHolder					= null;
		private UIElementBorderStyle			headerBorderStyle						= UIElementBorderStyle.Default;
		/// <summary>
		/// Raw header position. Default is turned into a concrete position only by
		/// HeaderPositionResolved.
		/// </summary>
		private GroupBoxHeaderPosition			headerPosition							= GroupBoxHeaderPosition.Default;
		/// <summary>
		/// True between BeginInit and EndInit. While it is set, the property setters skip element
		/// refreshes and layout, and RefreshControlSize returns immediately.
		/// </summary>
		private	bool							isInitializing							= false;
		/// <summary>
		/// License obtained in the constructor. It is exposed through
		/// IUltraLicensedComponent.License and disposed in Dispose.
		/// </summary>
		internal	UltraLicense				license									= null;
		private bool							useMnemonic								= true;
		/// <summary>
		/// A single delegate, created on first use, that is attached to every appearance holder and
		/// to the content padding, and removed from them in Dispose.
		/// </summary>
		private SubObjectPropChangeEventHandler	subObjectPropChangeHandler				= null;
		private GroupBoxVerticalTextOrientation	verticalTextOrientation					= GroupBoxVerticalTextOrientation.Default;
		/// <summary>
		/// Starts at XP, which matches the DefaultValue attribute on ViewStyle. It feeds the
		/// resolved border style, header position and header border style.
		/// </summary>
		private GroupBoxViewStyle				viewStyle								= GroupBoxViewStyle.XP;
		private bool							wrapText								= true;
		/// <summary>
		/// True only while RefreshControlSize toggles Expanded. Derived classes read it through
		/// SuppressExpansionEvents.
		/// </summary>
		private bool							suppressExpansionEvents					= false;
		
		#endregion

		#region Constructor

		/// <summary>
		/// Initializes a new <see cref="UltraGroupBox"/>
		/// </summary>
		public UltraGroupBox()
		{
			// The license check runs first. Its result is kept for the
			// IUltraLicensedComponent.License property and for disposal.
			license = Utilities.ValidateLicense(this.GetType(), this);

			// The control paints everything itself in WM_PAINT with double buffering, so
			// background erasing is skipped and the element tree draws the border, header and
			// content area.
			this.SetStyle(ControlStyles.AllPaintingInWmPaint, true);
			this.SetStyle(ControlStyles.UserPaint, true);
			this.SetStyle(ControlStyles.DoubleBuffer, true);
			// A transparent BackColor is allowed. ResizeRedraw repaints the whole control on every
			// size change, because the header and border rectangles depend on the control's size.
			this.SetStyle(ControlStyles.SupportsTransparentBackColor, true);
			this.SetStyle(ControlStyles.ResizeRedraw, true);
			// The group box never takes focus itself: TabStop is off and the control is not
			// selectable, so focus goes to its children, as it does in ProcessMnemonic.
			this.TabStop = false;
			this.SetStyle(ControlStyles.Selectable, false);
		}

		#endregion Constructor

		#region Public Properties

		#region Appearance

		/// <summary>
		/// Returns or sets a collection of display attributes for the control.
		/// </summary>
		[LocalizedDescription("LD_UltraGroupBox_P_Appearance")]
		[LocalizedCategory("LC_Appearance")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public AppearanceBase Appearance
		{
			get
			{
				// Reading the property creates the holder on demand and wires it to the shared
				// sub-object handler. Edits made through the returned object therefore reach
				// OnSubObjectPropChanged.
				if (this.appearanceHolder == null)
				{
					this.appearanceHolder = GroupBoxUtil.CreateAppearanceHolder(this.SubObjectPropChangeHandler);
				}

				return this.appearanceHolder.Appearance;
			}
			set
			{
				// GroupBoxUtil.ShouldUseNewAppearance decides whether the incoming value replaces
				// the current one. Only then is a holder created, the value stored and a change
				// notified.
				if (GroupBoxUtil.ShouldUseNewAppearance(this.appearanceHolder, value))
				{
					if (this.appearanceHolder == null)
					{
						this.appearanceHolder = GroupBoxUtil.CreateAppearanceHolder(this.SubObjectPropChangeHandler);
					}

					this.appearanceHolder.Appearance = value;
					this.NotifyPropChange(GroupBoxPropertyIds.Appearance);
				}
			}
		}

		/// <summary>
		/// Indicates whether the <see cref="Appearance"/> property is set to its default value.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public bool HasAppearance
		{
			get
			{
				// Checks the holder without going through Appearance, which would create one. A
				// null holder means nothing was ever assigned.
				return this.appearanceHolder != null && this.appearanceHolder.HasAppearance;
			}
		}

		/// <summary>
		/// Used by the forms designer to determine whether to persist the Appearance property.
		/// </summary>
		/// <returns>True if Appearance should be persisted</returns>
		protected bool ShouldSerializeAppearance()
		{
			// HasAppearance is evaluated first, so appearanceHolder is known to be non-null when
			// ShouldSerialize is called on it.
			return this.HasAppearance && this.appearanceHolder.ShouldSerialize();
		}

		/// <summary>
		/// Resets the <see cref="Appearance"/> to its default value.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		public void ResetAppearance()
		{
			if (this.HasAppearance)
			{
				// After the holder is cleared, the element tree is dirtied so the next paint
				// resolves the appearance again. RefreshPanel then lets a derived control update
				// its panel.
				this.appearanceHolder.Reset();

				if (this.UIElement != null)
					this.UIElement.DirtyChildElements(true);

				this.RefreshPanel();

				this.NotifyPropChange(GroupBoxPropertyIds.Appearance);
			}
		}

		#endregion Appearance

		#region BackgroundImage [Overridden - Obsoleted]

		/// <summary>
		/// This property is not supported by <see cref="UltraGroupBox"/> and always returns null.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		[Browsable(false)]
		public override System.Drawing.Image BackgroundImage
		{
			get
			{
				// The getter always returns null and the setter discards the value, so no
				// background image is ever taken from this property.
				return null;
			}

			set
			{
				// Do nothing
			}
		}

		#endregion BackgroundImage [Overridden - Obsoleted]

		#region BorderStyle

		/// <summary>
		/// Gets/sets the border style of the content area.
		/// </summary>
		[DefaultValue(GroupBoxBorderStyle.Default)]
		[RefreshProperties(RefreshProperties.Repaint)]
		[LocalizedDescription("LD_UltraGroupBox_P_BorderStyle")]
		[LocalizedCategory("LC_Appearance")]
		public GroupBoxBorderStyle BorderStyle
		{
			get
			{
				return this.contentAreaBorderStyle;
			}
			set
			{
				// The value is validated as a GroupBoxBorderStyle member before anything is
				// stored.
				GroupBoxUtil.ValidateEnumValue(typeof(GroupBoxBorderStyle), value);

				if (this.contentAreaBorderStyle != value)
				{
					this.contentAreaBorderStyle = value;
	
					// During initialization only the field and the notification change. EndInit
					// performs the deferred refresh.
					if (!this.isInitializing)
					{
						// A collapsed expandable group box refreshes its size through
						// RefreshControlSize. An expanded one, and every plain group box (for
						// which IsExpanded is always true), rebuilds its element tree in place
						// instead.
						if (!this.IsExpanded)
						{
							this.RefreshControlSize();
						}
						else
						{
						this.ControlUIElement.DirtyChildElements(true);
						this.ControlUIElement.VerifyChildElements(true);
						}
						
						// The layout pass lets child controls reflow into DisplayRectangle, whose
						// margins depend on the border width.
						this.PerformLayout();
					}

					// The change is notified even during initialization.
					this.NotifyPropChange(GroupBoxPropertyIds.BorderStyle);
				}
			}
		}

		/// <summary>
		/// Returns the resolved border style of the content area.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public virtual GroupBoxBorderStyle BorderStyleResolved
		{
			get
			{
				// An explicit style always wins, and only Default is mapped from ViewStyle. For
				// example, Default under Office2003 resolves to RectangularSolid, and under XP to
				// Rounded. A ViewStyle not listed in the switch leaves the result at Default, for
				// which BorderWidth returns 0.
				GroupBoxBorderStyle value = this.BorderStyle;

				if (value != GroupBoxBorderStyle.Default)
					return value;

				switch (this.ViewStyle)
				{
					case GroupBoxViewStyle.Office2000:
						value = GroupBoxBorderStyle.Rectangular3D;
						break;
					case GroupBoxViewStyle.Office2003:
					case GroupBoxViewStyle.VisualStudio2005:
						value = GroupBoxBorderStyle.RectangularSolid;
						break;
					case GroupBoxViewStyle.XP:
						value = GroupBoxBorderStyle.Rounded;
						break;
				}

				return value;
			}
		}

		#endregion BorderStyle

		#region CaptionAlignment

		/// <summary>
		/// Gets/sets the horizontal alignment of the text in the caption.
		/// </summary>
		[LocalizedCategory("LC_Appearance")]
		[RefreshProperties(RefreshProperties.Repaint)]
		[LocalizedDescription("LD_UltraGroupBox_P_CaptionAlignment")]
		[DefaultValue(GroupBoxCaptionAlignment.Near)]
		public GroupBoxCaptionAlignment CaptionAlignment
		{
			get
			{
				return this.captionAlignment;
			}
			set
			{
				GroupBoxUtil.ValidateEnumValue(typeof(GroupBoxCaptionAlignment), value);

				if (this.captionAlignment != value)
				{
					this.captionAlignment = value;

					// Only the elements are dirtied for this property; no layout pass or size
					// refresh is triggered.
					if (!this.isInitializing)
					{
						this.ControlUIElement.DirtyChildElements(true);
					}

					this.NotifyPropChange(GroupBoxPropertyIds.CaptionAlignment);
				}
			}
		}

		#endregion CaptionAlignment

		#region ContentAreaAppearance

		/// <summary>
		/// Returns or sets appearance settings for the content area.
		/// </summary>
		[LocalizedDescription("LD_UltraGroupBox_P_ContentAreaAppearance")]
		[LocalizedCategory("LC_Appearance")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public AppearanceBase ContentAreaAppearance
		{
			get
			{
				// Created on demand and wired to the shared handler. ResolveContentAreaAppearance
				// merges this appearance before any view-style defaults are applied.
				if (this.contentAreaAppearanceHolder == null)
				{
					this.contentAreaAppearanceHolder = GroupBoxUtil.CreateAppearanceHolder(this.SubObjectPropChangeHandler);
				}

				return this.contentAreaAppearanceHolder.Appearance;
			}
			set
			{
				if (GroupBoxUtil.ShouldUseNewAppearance(this.contentAreaAppearanceHolder, value))
				{
					if (this.contentAreaAppearanceHolder == null)
					{
						this.contentAreaAppearanceHolder = GroupBoxUtil.CreateAppearanceHolder(this.SubObjectPropChangeHandler);
					}

					this.contentAreaAppearanceHolder.Appearance = value;
					// As with the other appearances, the notification is sent only when the holder
					// actually accepted a new value.
					this.NotifyPropChange(GroupBoxPropertyIds.ContentAreaAppearance);
				}
			}
		}

		/// <summary>
		/// Indicates whether the <see cref="ContentAreaAppearance"/> property is set to its default value.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public bool HasContentAreaAppearance
		{
			get
			{
				return this.contentAreaAppearanceHolder != null && this.contentAreaAppearanceHolder.HasAppearance;
			}
		}

		/// <summary>
		/// Used by the forms designer to determine whether to persist the ContentAreaAppearance property.
		/// </summary>
		/// <returns>True if ContentAreaAppearance should be persisted</returns>
		protected bool ShouldSerializeContentAreaAppearance()
		{
			return this.HasContentAreaAppearance && this.contentAreaAppearanceHolder.ShouldSerialize();
		}

		/// <summary>
		/// Resets the <see cref="ContentAreaAppearance"/> to its default value.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		public void ResetContentAreaAppearance()
		{
			if (this.HasContentAreaAppearance)
			{
				this.contentAreaAppearanceHolder.Reset();

				if (this.UIElement != null)
					this.UIElement.DirtyChildElements(true);

				this.RefreshPanel();

				this.NotifyPropChange(GroupBoxPropertyIds.ContentAreaAppearance);
			}
		}

		#endregion ContentAreaAppearance
		
		#region ContentPadding

		/// <summary>
		/// Returns or sets the content padding.
		/// </summary>
		[LocalizedDescription("LD_UltraGroupBox_P_ContentPadding")]
		[LocalizedCategory("LC_Appearance")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public Margins ContentPadding
		{
			get
			{
				// The padding starts at zero on all four sides and is hooked to the shared
				// handler. A change to any side reaches OnSubObjectPropChanged, which calls
				// PerformLayout when the padding is the source.
				if (this.contentPadding == null)
				{
					this.contentPadding = new Margins(0, 0, 0, 0, false);
					this.contentPadding.SubObjectPropChanged += this.SubObjectPropChangeHandler;
				}

				return this.contentPadding;
			}
		}

		/// <summary>
		/// Used by the forms designer to determine whether to persist the <see cref="ContentPadding"/> property.
		/// </summary>
		/// <returns>True if ContentPadding should be persisted</returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeContentPadding()
		{
			// Reading ContentPadding creates the zero margins if none exist yet, so
			// ShouldSerialize is never called on null.
			return this.ContentPadding.ShouldSerialize();
		}

		/// <summary>
		/// Resets the <see cref="ContentPadding"/> to its default value.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		public virtual void ResetContentPadding()
		{
			// The padding is reset in place rather than replaced, so the handler attached in the
			// getter stays connected.
			if (this.ContentPadding != null)
			{
				this.ContentPadding.Reset();

				if (this.UIElement != null)
					this.UIElement.DirtyChildElements(true);
			}
		}

		#endregion ContentPadding

		#region DisplayRectangle [Overridden]

		/// <summary>
		/// Returns the area available for child controls.
		/// </summary>
		/// <value>A <see cref="Rectangle"/></value>
		/// <remarks><para>This property returns the area available for child controls.</para></remarks>
		/// <seealso cref="Control.DisplayRectangle"/>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public override System.Drawing.Rectangle DisplayRectangle
		{
            get
            {
                // Before a root element exists, the whole client area is offered to child
                // controls.
                if (this.UIElement == null)
                    return this.ClientRectangle;

                // The element rectangles must be current before they are read, because the content
                // background and header rectangles are the starting points for the calculation
                // below.
                this.UIElement.VerifyChildElements();
				
				// The calculation starts from the content area's background rectangle. Border
				// margins, header clearance and ContentPadding are then removed from it, in that
				// order.
				Rectangle displayRectangle = this.UIElement.ContentArea.BackgroundElem.Rect;
				
				bool headerIsTop		= this.HeaderIsOnTop;
				bool headerIsBottom		= this.HeaderIsOnBottom;
				bool headerIsLeft		= this.HeaderIsOnLeft;
				// Stacked means the header is not on the top, bottom or left, which leaves a
				// header on the right.
				bool headerIsStacked	= !headerIsTop && !headerIsBottom && !headerIsLeft;
				bool headerIsOnBorder	= this.HeaderIsOnBorder;
				bool headerIsOutside	= this.HeaderIsOutsideBorder;
				// HOrient is true for a header on the left or right, and VOrient for a header on
				// the top or bottom. The defer rules below choose edges by these two flags.
				bool headerIsHOrient	= headerIsLeft ? true : headerIsStacked;
				bool headerIsVOrient	= !headerIsHOrient;
			
				int	 borderWidth		= this.BorderWidth;
				
				// Calculate the deffered width on each of the edges.
				//
				int deferWest		= 0;
				int deferNorth		= 0;
				int deferEast		= 0;
				int deferSouth		= 0;
				
				// Header-only borders reserve the border width on a single edge chosen by header
				// position: east for a top header, north for a right one, south for a bottom one
				// and west for a left one.
				if (this.BordersAreHeaderOnly)
				{
					if (headerIsTop)
						deferEast = borderWidth;
					else if (headerIsStacked)
						deferNorth = borderWidth;
					else if (headerIsBottom)
						deferSouth = borderWidth;
					else	// header is left
						deferWest = borderWidth;
				}
				else if (this.BordersAreParallel)
				{
					// Parallel borders take width from two edges: east and south when the header
					// is on the top or bottom, north and west when it is on the left or right.
					if(headerIsVOrient)
					{
						deferEast = borderWidth;
						deferSouth = borderWidth;
					}
					else	// header is Horizontal
					{
						deferNorth = borderWidth;
						deferWest = borderWidth;
					}
				}
				else if ( this.BordersAreRectangular || this.BorderStyleResolved == GroupBoxBorderStyle.Rounded )
				{
					// Rectangular and rounded borders take width from all four edges.
					// Rectangular3D first adds one extra pixel at the bottom, which the 3D
					// adjustment below removes again, leaving 2 on every edge.
					deferEast = borderWidth; 
					deferSouth = borderWidth;
					if (this.BorderStyleResolved == GroupBoxBorderStyle.Rectangular3D)
						deferSouth++;
					deferNorth = borderWidth;
					deferWest = borderWidth;
				}

				// The defer values are passed to Margins in west, east, north, south order.
				Margins displayRectangleMargins = new Margins(deferWest, deferEast, deferNorth, deferSouth, false);
				// For the 3D styles the bottom margin is reduced by one when it is positive.
				// Example: Parallel3D with a top header defers 2 east and 2 south, and south
				// becomes 1. Header3D with a top header defers only east, so nothing changes.
				if (this.BorderStyleResolved == GroupBoxBorderStyle.Header3D
					|| this.BorderStyleResolved == GroupBoxBorderStyle.Parallel3D
					|| this.BorderStyleResolved == GroupBoxBorderStyle.Rectangular3D)
				{
					if (displayRectangleMargins.Bottom > 0)
						displayRectangleMargins.Bottom -= 1;
				}

				// Inset and raised rectangles discard the computed margins and keep only one pixel
				// at the top.
				if (this.BorderStyleResolved == GroupBoxBorderStyle.RectangularInset
					|| this.BorderStyleResolved == GroupBoxBorderStyle.RectangularRaised)
				{
					displayRectangleMargins = new Margins(0, 0, 1, 0, false);
				}

				// Applying the border margins to the background rectangle gives the area inside
				// the border.
				displayRectangle = displayRectangleMargins.AdjustRect(displayRectangle, false);
				
				// Adjust the display rectangle to minimize the difference between it
				// and the caption in the default case of HeaderInsideBorder.
				// 
				if (!headerIsOutside)
				{
					// For a header on or inside the border, the content must also start beyond the
					// header. Example: with a top header whose rectangle ends at y = 20 and a
					// display rectangle at y = 2 with height 100, the result starts at 20 with
					// height 82.
					Point location = displayRectangle.Location;
					Size size = displayRectangle.Size;
					Rectangle headerRect = this.UIElement.Header.Rect;
					if (headerIsVOrient)
					{
						if (headerIsTop)
						{
							location.Y = headerRect.Bottom;
							size.Height -= headerRect.Bottom - displayRectangle.Top;
						}
						else
						{
							// A bottom header keeps the top edge and cuts the height back to the
							// header's top edge.
							size.Height -= displayRectangle.Bottom - headerRect.Top;
						}
					}
					else if (headerIsLeft)
					{
						// A left header moves the left edge to the header's right edge and shrinks
						// the width by the same amount.
						location.X = headerRect.Right;
						size.Width -= headerRect.Right - displayRectangle.Left;
					}
					else
					{
						// A right header keeps the left edge and trims the width back to the
						// header's left edge.
						size.Width -= displayRectangle.Right - headerRect.Left; ;
					}
					displayRectangle = new Rectangle(location, size);
				}

                // ContentPadding is applied last, inside the border and the header clearance. With
                // the default zero padding nothing changes.
                displayRectangle = this.ContentPadding.AdjustRect(displayRectangle, false);

				return displayRectangle;
            }
		}

		#endregion DisplayRectangle [Overridden]

		#region FlatMode [Overridden - Obsoleted]

		/// <summary>
		/// For this property to be supported by <see cref="UltraGroupBox"/> <see cref="UltraGroupBox.SupportThemes"/> should be set to 'False'.
		/// <seealso cref="UltraGroupBox.SupportThemes"/>
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		[Browsable(false)]
		public bool FlatMode
		{
			get
			{
				// Passes straight through to the base FlatMode. The attributes only hide it from
				// the property grid and from IntelliSense.
				return base.FlatMode;
			}
			set
			{
				base.FlatMode = value;
			}
		}

		#endregion FlatMode [Overridden - Obsoleted]

		#region HeaderAppearance

		/// <summary>
		/// Returns or sets appearance settings for the header area.
		/// </summary>
		[LocalizedDescription("LD_UltraGroupBox_P_HeaderAppearance")]
		[LocalizedCategory("LC_Appearance")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public AppearanceBase HeaderAppearance
		{
			get
			{
				// Created on demand like the other appearances. ResolveHeaderAppearance merges it
				// before the view-style defaults and the alignment defaults.
				if (this.headerAppearanceHolder == null)
				{
					this.headerAppearanceHolder = GroupBoxUtil.CreateAppearanceHolder(this.SubObjectPropChangeHandler);
				}

				return this.headerAppearanceHolder.Appearance;
			}
			set
			{
				if (GroupBoxUtil.ShouldUseNewAppearance(this.headerAppearanceHolder, value))
				{
					if (this.headerAppearanceHolder == null)
					{
						this.headerAppearanceHolder = GroupBoxUtil.CreateAppearanceHolder(this.SubObjectPropChangeHandler);
					}

					this.headerAppearanceHolder.Appearance = value;
					this.NotifyPropChange(GroupBoxPropertyIds.HeaderAppearance);
				}
			}
		}

		/// <summary>
		/// Indicates whether the <see cref="HeaderAppearance"/> property is set to its default value.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public bool HasHeaderAppearance
		{
			get
			{
				// Like HasAppearance, this avoids creating the holder just to ask whether one is
				// set.
				return this.headerAppearanceHolder != null && this.headerAppearanceHolder.HasAppearance;
			}
		}

		/// <summary>
		/// Used by the forms designer to determine whether to persist the HeaderAppearance property.
		/// </summary>
		/// <returns>True if HeaderAppearance should be persisted</returns>
		protected bool ShouldSerializeHeaderAppearance()
		{
			return this.HasHeaderAppearance && this.headerAppearanceHolder.ShouldSerialize();
		}

		/// <summary>
		/// Resets the <see cref="HeaderAppearance"/> to its default value.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		public void ResetHeaderAppearance()
		{
			if (this.HasHeaderAppearance)
			{
				this.headerAppearanceHolder.Reset();

				if (this.UIElement != null)
					this.UIElement.DirtyChildElements(true);

				this.NotifyPropChange(GroupBoxPropertyIds.HeaderAppearance);
			}
		}


		#endregion HeaderAppearance

		#region HeaderBorderStyle

		/// <summary>
		/// Gets/sets the border style of the header.
		/// </summary>
		[RefreshProperties(RefreshProperties.Repaint)]
		[DefaultValue(UIElementBorderStyle.Default)]
		[LocalizedDescription("LD_UltraGroupBox_P_HeaderBorderStyle")]
		[LocalizedCategory("LC_Appearance")]
		public UIElementBorderStyle HeaderBorderStyle
		{
			get
			{
				return this.headerBorderStyle;
			}
			set
			{
				GroupBoxUtil.ValidateEnumValue(typeof(UIElementBorderStyle), value);

				if (this.headerBorderStyle != value)
				{
					this.headerBorderStyle = value;

					if (!this.isInitializing)
					{
						this.ControlUIElement.DirtyChildElements(true);
					}
					this.NotifyPropChange(GroupBoxPropertyIds.HeaderBorderStyle);
				}
			}
		}

		/// <summary>
		/// Returns the resolved border style of the header.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public UIElementBorderStyle HeaderBorderStyleResolved
		{
			get
			{
				UIElementBorderStyle value = this.HeaderBorderStyle;
					
				GroupBoxViewStyle viewStyle = this.ViewStyle;

				// Office2003 and VisualStudio2005 always draw a solid header border, even when
				// HeaderBorderStyle was set explicitly. For the other view styles an explicit
				// value wins.
				if (viewStyle == GroupBoxViewStyle.VisualStudio2005 ||
					viewStyle == GroupBoxViewStyle.Office2003)
				{
					return UIElementBorderStyle.Solid;
				}

				if (value != UIElementBorderStyle.Default)
					return value;

				// Default under XP or Office2000 resolves to no header border; any other view
				// style keeps Default.
				switch (viewStyle)
				{
					case GroupBoxViewStyle.XP:	
					case GroupBoxViewStyle.Office2000:
						value = UIElementBorderStyle.None;
						break;
				}

				return value;
			}
		}

		#endregion HeaderBorderStyle

		#region HeaderPosition

		/// <summary>
		/// Gets/sets the position of the header when the control is 
		/// expanded.
		/// </summary>
		[RefreshProperties(RefreshProperties.Repaint)]
		[LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LD_UltraGroupBox_P_HeaderPosition")]
		[DefaultValue(GroupBoxHeaderPosition.Default)]
		public GroupBoxHeaderPosition HeaderPosition
		{
			get
			{
				return this.headerPosition;
			}
			set
			{
				GroupBoxUtil.ValidateEnumValue(typeof(GroupBoxHeaderPosition), value);

				if (this.headerPosition != value)
				{
					this.headerPosition = value;

					if (!this.isInitializing)
					{
						// The same split as in BorderStyle: a collapsed expandable box refreshes
						// its size, and otherwise the element tree is rebuilt immediately.
						if (!this.IsExpanded)
						{
							this.RefreshControlSize();
						}
						else
						{
						this.ControlUIElement.DirtyChildElements(true);
						this.ControlUIElement.VerifyChildElements(true);
						}
					}

					// The notification is raised before the layout pass, so listeners see the new
					// position before child controls are moved.
					this.NotifyPropChange(GroupBoxPropertyIds.HeaderPosition);
					
					if (!this.isInitializing)
					{
						this.PerformLayout();
					}
				}
			}
		}

		/// <summary>
		/// Returns the resolved position of the header when the control is 
		/// expanded.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public virtual GroupBoxHeaderPosition HeaderPositionResolved
		{
			get
			{
				GroupBoxHeaderPosition value = this.HeaderPosition;

				// Default resolves to TopOnBorder for each of the four named view styles. Any
				// other ViewStyle leaves it at Default, and then none of the HeaderIsOnTop,
				// Bottom, Left or Right checks match.
				if (value != GroupBoxHeaderPosition.Default)
					return value;

				switch (this.ViewStyle)
				{
					case GroupBoxViewStyle.XP:
					case GroupBoxViewStyle.Office2000:
					case GroupBoxViewStyle.Office2003:
					case GroupBoxViewStyle.VisualStudio2005:
						value = GroupBoxHeaderPosition.TopOnBorder;
						break;
				}

				return value;
			}
		}

		#endregion HeaderPosition

		#region SupportThemes [Overridden - Obsoleted]

		/// <summary>
		/// This property is ignored and always returns false.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		[Browsable(false)]
		public bool SupportThemes
		{
			get
			{
				// Always reports false and discards writes, so no theme setting is stored on this
				// control.
				return false;
			}
			set
			{
				// nothing
			}

		}

		#endregion SupportThemes [Overriden - Obsolete]
		
		#region TabStop [Overridden]

		/// <summary>
		/// This property is ignored.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		[Browsable(false)]
		[DefaultValue(false)]
		public bool TabStop
		{
			get
			{
				// Passes through to the base control. The constructor sets it to false, which the
				// DefaultValue attribute mirrors.
				return base.TabStop;
			}
			set
			{
				base.TabStop = value;
			}
		}

		#endregion TabStop [Overridden]

		#region Text [Overrridden]

		/// <summary>
		/// Returns or sets the caption text.
		/// </summary>
		public override string Text
		{
			get
			{
				return base.Text;
			}
			set
			{
				// Comparing with the current Text skips the refresh and the notification when the
				// same string is assigned again.
				if (value != this.Text)
				{
					base.Text = value;
					if (!this.isInitializing && UIElement != null)
					{
						// The element tree is dirtied and verified immediately, so the header
						// reflects the new caption before any later layout reads its rectangle.
						this.UIElement.DirtyChildElements(true);
						this.UIElement.VerifyChildElements(true);
						if (this is UltraExpandableGroupBox)
							// This is necessary so that the client rect can 
							// be recalculated
							//
							this.PerformLayout();
					}
					this.NotifyPropChange(GroupBoxPropertyIds.Text);
				}
			}
		}

		#endregion Text [Overrridden]
		
		#region UIElement

		/// <summary>
		/// Returns the root UIElement.
		/// </summary>
		/// <value>A <see cref="UltraGroupBoxUIElement"/></value>
		/// <remarks><para>This property returns a reference to the root element - <see cref="UltraGroupBoxUIElement"/>. </para></remarks>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public UltraGroupBoxUIElement UIElement
		{
			get
			{
				// Casts the root returned by ControlUIElement, so reading this creates the root
				// element when none exists. The cast gives null only if a derived class supplies a
				// root of another type.
				return this.ControlUIElement as UltraGroupBoxUIElement;
			}
		}

		#endregion UIElement

		#region UseMnemonic

		/// <summary>
		/// Gets/sets whether keyboard shortcuts can be used to give focus
		/// to a child control that follows a '&amp;X' combination in its
		/// caption.
		/// </summary>
        [LocalizedDescription("LD_UltraGroupBox_P_UseMnemonic")]
		[LocalizedCategory("LC_Behavior")]
		[DefaultValue(true)]
		public bool UseMnemonic
		{
			get
			{
				return this.useMnemonic;
			}
			set
			{
				if (this.useMnemonic != value)
				{
					this.useMnemonic = value;

					if (!this.isInitializing)
					{
						this.ControlUIElement.DirtyChildElements(true);
					}
					this.NotifyPropChange(GroupBoxPropertyIds.UseMnemonic);
				}
			}
		}

		#endregion UseMnemonic

		#region VerticalTextOrientation

		/// <summary>
		/// Gets/sets the orientation of the caption text when the header is vertical.
		/// </summary>
		[LocalizedCategory("LC_Appearance")]
		[RefreshProperties(RefreshProperties.Repaint)]
		[LocalizedDescription("LD_UltraGroupBox_P_VerticalTextOrientation")]
		[DefaultValue(GroupBoxVerticalTextOrientation.Default)]
		public GroupBoxVerticalTextOrientation VerticalTextOrientation
		{
			get
			{
				return this.verticalTextOrientation;
			}
			set
			{
				GroupBoxUtil.ValidateEnumValue(typeof(GroupBoxVerticalTextOrientation), value);

				if (this.verticalTextOrientation != value)
				{
					this.verticalTextOrientation = value;

					if (!this.isInitializing)
					{
						this.ControlUIElement.DirtyChildElements(true);
					}

					this.NotifyPropChange(GroupBoxPropertyIds.VerticalTextOrientation);
				}
			}
		}

		#endregion VerticalTextOrientation

		#region ViewStyle

		/// <summary>
		/// Gets/sets the overall look of the control.
		/// </summary>
		[RefreshProperties(RefreshProperties.Repaint)]
		[DefaultValue(GroupBoxViewStyle.XP)]
		[LocalizedDescription("LD_UltraGroupBox_P_ViewStyle")]
		[LocalizedCategory("LC_Appearance")]
		public virtual GroupBoxViewStyle ViewStyle
		{
			get
			{
				return this.viewStyle;
			}
			set
			{
				GroupBoxUtil.ValidateEnumValue(typeof(GroupBoxViewStyle), value);

				if (this.viewStyle != value)
				{
					this.viewStyle = value;

					if (!this.isInitializing)
					{
						// ViewStyle feeds the resolved border style, header position and header
						// border style. An expandable box therefore refreshes its size through
						// RefreshControlSize, while a plain one rebuilds its elements and lays out
						// its children again.
						if (this is UltraExpandableGroupBox)
						{
							this.RefreshControlSize();
						}
						else
						{
							this.ControlUIElement.DirtyChildElements(true);
							this.ControlUIElement.VerifyChildElements(true);
							this.PerformLayout();
						}
					}

					this.NotifyPropChange(GroupBoxPropertyIds.ViewStyle);
				}
			}
		}

		#endregion ViewStyle

		#region WrapText

		/// <summary>
		/// Indicates whether the caption text wraps at the end of the display 
		/// area instead of truncating.
		/// </summary>
		[LocalizedDescription("LD_UltraGroupBox_P_WrapText")]
		[LocalizedCategory("LC_Behavior")]
		[DefaultValue(true)]
		public bool WrapText
		{
			get
			{
				return this.wrapText;
			}
			set
			{
				if (this.wrapText != value)
				{
					this.wrapText = value;
	
					if (!this.isInitializing)
					{
						this.ControlUIElement.DirtyChildElements(true);
					}

					this.NotifyPropChange(GroupBoxPropertyIds.WrapText);
				}
			}
		}

		#endregion WrapText

		#endregion Public Properties

		#region Protected and Internal Properties

		#region ControlUIElement [Overridden]

		/// <summary>
		/// Gets the root user interface element.
		/// </summary>
		protected override ControlUIElementBase ControlUIElement
		{
			get
			{
				// A disposed root is replaced rather than returned, so callers always receive a
				// live element tree bound to this control.
				if (this.controlElement == null || this.controlElement.Disposed)
					this.controlElement = new UltraGroupBoxUIElement(this);

				return this.controlElement;
			}
		}

		#endregion ControlUIElement [Overridden]

		#region DefaultSize [Overridden]

		/// <summary>
        /// Gets an overridable value indicating the default size of the control.
		/// </summary>
		/// <remarks>
		/// <p class="body">
		/// This property gets an overridable value indicating the default size of the control.
		/// </p>
		/// </remarks>
		protected override System.Drawing.Size DefaultSize
		{
			get
			{
				// A newly created control is 200 by 110 pixels unless its size is set.
				return new Size(200, 110);
			}
		}

		#endregion DefaultSize [Overridden]

		#region HasExpansionIndicator

		/// <summary>
		/// Indicates whether this item has an expansion indicator or not.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected internal virtual bool HasExpansionIndicator
		{
			get
			{
				// A plain group box reports no expansion indicator; derived classes can override
				// this.
				return false;
			}
		}

		#endregion HasExpansionIndicator
			
		#region Protected Properties

		#region SubObjectPropChangeHandler

		/// <summary>
		/// The event handler for notifications from one of its sub-objects.
		/// </summary>
		protected SubObjectPropChangeEventHandler SubObjectPropChangeHandler
		{
			get
			{
				// The delegate is created once and reused, so the instance added to each
				// sub-object is the same one removed in Dispose.
				if (this.subObjectPropChangeHandler == null)
					this.subObjectPropChangeHandler = new SubObjectPropChangeEventHandler(this.OnSubObjectPropChanged);

				return this.subObjectPropChangeHandler;
			}
		}

		#endregion SubObjectPropChangeHandler

		#region SuppressExpansionEvents
		/// <summary>
		/// A value which indicated whether the Expanding and Collapsing
		/// events are suppressed, which is true when the Expanded property is
		/// changed in RefreshControlSize
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool SuppressExpansionEvents
		{
			get
			{
				return this.suppressExpansionEvents;
			}
		}
		#endregion SuppressExpansionEvents

		#endregion Protected Properties

		#region Internal Properties

		#region BordersAreHeaderOnly

		internal bool BordersAreHeaderOnly
		{
			get
			{
				GroupBoxBorderStyle borderStyle = this.BorderStyleResolved;
				
				// The three header-only styles. DisplayRectangle uses this to reserve border width
				// on a single edge.
				return  borderStyle == GroupBoxBorderStyle.Header3D			||
						borderStyle == GroupBoxBorderStyle.HeaderDoubleSolid||
						borderStyle == GroupBoxBorderStyle.HeaderSolid;
			}
		}

		#endregion BordersAreHeaderOnly

		#region BordersAreParallel

		internal bool BordersAreParallel
		{
			get
			{
				GroupBoxBorderStyle borderStyle = this.BorderStyleResolved;

				// The three parallel styles, which DisplayRectangle treats as bordering two edges.
				return  borderStyle == GroupBoxBorderStyle.Parallel3D			||
						borderStyle == GroupBoxBorderStyle.ParallelDoubleSolid	||
						borderStyle == GroupBoxBorderStyle.ParallelSolid;
			}
		}

		#endregion BordersAreParallel

		#region BordersAreRectangular

		internal bool BordersAreRectangular
		{
			get
			{
				GroupBoxBorderStyle borderStyle = this.BorderStyleResolved;

				// The five rectangular styles. Rounded is not in this set, so DisplayRectangle
				// tests for it separately when it treats rounded borders like rectangular ones.
				return  borderStyle == GroupBoxBorderStyle.Rectangular3D		||
						borderStyle == GroupBoxBorderStyle.RectangularDoubleSolid	||
						borderStyle == GroupBoxBorderStyle.RectangularInset			||
						borderStyle == GroupBoxBorderStyle.RectangularRaised		||
						borderStyle == GroupBoxBorderStyle.RectangularSolid;
			}
		}

		#endregion BordersAreRectangular

		#region BordersAreRoundedWhenExpanded

		internal bool BordersAreRoundedWhenExpanded
		{
			get
			{
				// Reads the raw BorderStyle, not BorderStyleResolved. It is true for an explicit
				// Rounded, or for Default under the XP view style, which is exactly when
				// BorderStyleResolved gives Rounded.
				return	this.BorderStyle == GroupBoxBorderStyle.Rounded ||
						((GroupBoxBorderStyle.Default == this.BorderStyle) && (GroupBoxViewStyle.XP == this.ViewStyle));
			}
		}

		#endregion BordersAreRoundedWhenExpanded

		#region BorderWidth

		internal int BorderWidth
		{
			get
			{
				int borderWidth = 0;

				// Widths in pixels by family: None 0; the Solid styles 1; the 3D, Rounded, Inset
				// and Raised styles 2; the DoubleSolid styles 3. A style not listed, such as an
				// unresolved Default, also gives 0.
				switch (this.BorderStyleResolved)
				{
					case GroupBoxBorderStyle.None:
						borderWidth = 0;
						break;
					case GroupBoxBorderStyle.HeaderSolid:
					case GroupBoxBorderStyle.ParallelSolid:
					case GroupBoxBorderStyle.RectangularSolid:
						borderWidth = 1;
						break;
					case GroupBoxBorderStyle.Header3D:
					case GroupBoxBorderStyle.Parallel3D:
					case GroupBoxBorderStyle.Rounded:
					case GroupBoxBorderStyle.Rectangular3D:
					case GroupBoxBorderStyle.RectangularInset:
					case GroupBoxBorderStyle.RectangularRaised:
						borderWidth = 2;
						break;
					case GroupBoxBorderStyle.HeaderDoubleSolid:
					case GroupBoxBorderStyle.ParallelDoubleSolid:
					case GroupBoxBorderStyle.RectangularDoubleSolid:
						borderWidth = 3;
						break;
				}

				return borderWidth;
			}
		}

		#endregion BorderWidth

		#region ExpansionIndicatorOffsetFromBorder

		internal int ExpansionIndicatorOffsetFromBorder
		{
			get
			{
				// A rounded border puts the expansion indicator right at the border; every other
				// border leaves a 2-pixel gap.
				return BordersAreRoundedWhenExpanded ? 0 : 2;
			}
		}

		#endregion ExpansionIndicatorOffsetFromBorder

		#region ExpansionIndicatorOffsetFromCaption

		internal int ExpansionIndicatorOffsetFromCaption
		{
			get
			{
				return 2;
			}
		}

		#endregion ExpansionIndicatorOffsetFromCaption

		#region ExpansionIndicatorSize

		internal Size ExpansionIndicatorSize
		{
			get
			{
				// Indicator size in pixels per view style: 17 by 17 for Office2000 and Default, 18
				// by 18 for Office2003, and 13 by 16 for XP, VisualStudio2005 or any other value.
				if (this.ViewStyle == GroupBoxViewStyle.Office2000 ||
					this.ViewStyle == GroupBoxViewStyle.Default)
				{
					return new Size(17, 17);
				} 
				else if (this.ViewStyle == GroupBoxViewStyle.Office2003)
				{
					return new Size(18, 18);
				} 
				else 
				{
					return new Size(13, 16);
				}
			}
		}

		#endregion ExpansionIndicatorSize

		#region HasCaptionText

		internal bool HasCaptionText
		{
			get
			{
				// A null, empty or whitespace-only Text counts as no caption, because the text is
				// trimmed before its length is checked.
				if (this.Text == null)
					return false;
				
				return this.Text.Trim().Length > 0;
			}
		}

		#endregion HasCaptionText

		#region HeaderImageVAlignResolved

		internal VAlign HeaderImageVAlignResolved
		{
			get
			{
				// Vertical image placement in the header. A top or bottom header centres the
				// image. A left header puts it at the bottom unless the text runs TopToBottom. A
				// right header puts it at the bottom only when the text runs BottomToTop.
				// Otherwise it stays at the top.
				if (this.HeaderIsHorizontal)
					return VAlign.Middle;

				VAlign vAlign = VAlign.Top;

				if (this.HeaderIsOnLeft &&
					this.VerticalTextOrientation != GroupBoxVerticalTextOrientation.TopToBottom)
					vAlign = VAlign.Bottom;

				if (this.HeaderIsOnRight &&
					this.verticalTextOrientation == GroupBoxVerticalTextOrientation.BottomToTop)
					vAlign = VAlign.Bottom;

				return vAlign;
			}
		}

		#endregion HeaderImageVAlignResolved

		#region HeaderInsideBorderOffset

		internal int HeaderInsideBorderOffset
		{
			get
			{
				// The gap between border and header when the header sits inside the border,
				// checked in this order. No border gives 0. Rounded gives 0 under Office2003 or
				// VisualStudio2005 and 3 otherwise. RectangularSolid under those two styles gives
				// 1. Any other border gives 2 for a top or bottom header and 3 for a side header.
				bool isOffice2003 = this.ViewStyle == GroupBoxViewStyle.Office2003 ||
									this.ViewStyle == GroupBoxViewStyle.VisualStudio2005;

				if (this.BorderStyleResolved == GroupBoxBorderStyle.None)
				{
					return 0;
				}
				if (this.BorderStyleResolved == GroupBoxBorderStyle.Rounded)
				{
					if (isOffice2003)
						return 0;

					return 3;
				}
				if (isOffice2003 && this.BorderStyleResolved == GroupBoxBorderStyle.RectangularSolid)
				{
					return 1;
				}
				if (!this.HeaderIsVertical)
				{
					return 2;
				}

				return 3;
			}
		}

		#endregion HeaderInsideBorderOffset
		
		#region HeaderIsHorizontal

		internal bool HeaderIsHorizontal
		{
			get
			{
				// Horizontal means top or bottom. A right header, or an unresolved Default
				// position, counts as vertical through HeaderIsVertical.
				return (this.HeaderIsOnBottom || this.HeaderIsOnTop);
			}
		}

		#endregion HeaderIsHorizontal

		#region HeaderIsInsideBorder

		internal bool HeaderIsInsideBorder
		{
			get
			{
				GroupBoxHeaderPosition headerPosition = this.HeaderPositionResolved;
				
				// Each of these position tests reads HeaderPositionResolved, so a Default
				// HeaderPosition is judged by the position its view style gives it.
				return	headerPosition == GroupBoxHeaderPosition.BottomInsideBorder	||
						headerPosition == GroupBoxHeaderPosition.LeftInsideBorder		||
						headerPosition == GroupBoxHeaderPosition.RightInsideBorder		||
						headerPosition == GroupBoxHeaderPosition.TopInsideBorder;
			}
		}

		#endregion HeaderIsInsideBorder

		#region HeaderIsOnBorder

		internal bool HeaderIsOnBorder
		{
			get
			{
				GroupBoxHeaderPosition headerPosition = this.HeaderPositionResolved;
				
				return	headerPosition == GroupBoxHeaderPosition.BottomOnBorder	||
						headerPosition == GroupBoxHeaderPosition.LeftOnBorder	||
						headerPosition == GroupBoxHeaderPosition.RightOnBorder	||
						headerPosition == GroupBoxHeaderPosition.TopOnBorder;
			}
		}

		#endregion HeaderIsOnBorder

		#region HeaderIsOnBottom

		internal bool HeaderIsOnBottom
		{
			get
			{
				GroupBoxHeaderPosition headerPosition = this.HeaderPositionResolved;
				
				return	headerPosition == GroupBoxHeaderPosition.BottomInsideBorder	||
						headerPosition == GroupBoxHeaderPosition.BottomOnBorder		||
						headerPosition == GroupBoxHeaderPosition.BottomOutsideBorder;
			}
		}

		#endregion HeaderIsOnBottom

		#region HeaderIsOnLeft

		internal bool HeaderIsOnLeft
		{
			get
			{
				GroupBoxHeaderPosition headerPosition = this.HeaderPositionResolved;
				
				return	headerPosition == GroupBoxHeaderPosition.LeftInsideBorder	||
						headerPosition == GroupBoxHeaderPosition.LeftOnBorder		||
						headerPosition == GroupBoxHeaderPosition.LeftOutsideBorder;
			}
		}

		#endregion HeaderIsOnLeft

		#region HeaderIsOnRight

		internal bool HeaderIsOnRight
		{
			get
			{
				GroupBoxHeaderPosition headerPosition = this.HeaderPositionResolved;
				
				return	headerPosition == GroupBoxHeaderPosition.RightInsideBorder	||
						headerPosition == GroupBoxHeaderPosition.RightOnBorder		||
						headerPosition == GroupBoxHeaderPosition.RightOutsideBorder;
			}
		}

		#endregion HeaderIsOnRight

		#region HeaderIsOnTop

		internal bool HeaderIsOnTop
		{
			get
			{
				GroupBoxHeaderPosition headerPosition = this.HeaderPositionResolved;
				
				return	headerPosition == GroupBoxHeaderPosition.TopInsideBorder	||
						headerPosition == GroupBoxHeaderPosition.TopOnBorder		||
						headerPosition == GroupBoxHeaderPosition.TopOutsideBorder;
			}
		}

		#endregion HeaderIsOnTop

		#region HeaderIsOutsideBorder

		internal bool HeaderIsOutsideBorder
		{
			get
			{
				GroupBoxHeaderPosition headerPosition = this.HeaderPositionResolved;
				
				// DisplayRectangle uses this test to skip its header-clearance step for the
				// outside positions.
				return	headerPosition == GroupBoxHeaderPosition.BottomOutsideBorder	||
						headerPosition == GroupBoxHeaderPosition.LeftOutsideBorder		||
						headerPosition == GroupBoxHeaderPosition.RightOutsideBorder		||
						headerPosition == GroupBoxHeaderPosition.TopOutsideBorder;
			}
		}

		#endregion HeaderIsOutsideBorder

		#region HeaderIsVertical

		internal bool HeaderIsVertical
		{
			get
			{
				return !this.HeaderIsHorizontal;
			}
		}

		#endregion HeaderIsVertical

		#region HeaderOutsideBorderOffset

		internal int HeaderOutsideBorderOffset
		{
			get
			{
				return 2;
			}
		}

		#endregion HeaderOutsideBorderOffset

		#region HeaderSpansEntireContentArea

		internal bool HeaderSpansEntireContentArea
		{
			get
			{
				// The header spans the full content width unless the border is rounded, and it
				// always spans under Office2003 and VisualStudio2005. Example: XP with a Default
				// border is rounded, so the result is false; Office2003 with an explicit Rounded
				// border is still true.
				return 	(!this.BordersAreRoundedWhenExpanded || 
						 this.ViewStyle == GroupBoxViewStyle.Office2003 ||
						 this.ViewStyle == GroupBoxViewStyle.VisualStudio2005);
			}
		}

		#endregion HeaderSpansEntireContentArea

		#region InsideHeaderCaptionPadding

		internal int InsideHeaderCaptionPadding
		{
			get
			{
				// Padding between the header edge and its caption. Rounded borders give 2,
				// Office2003 and VisualStudio2005 headers give 0, headers inside the border give
				// 0, and anything else gives GroupBoxUtil.CaptionOffset. The rounded test comes
				// first, so Office2003 with a Rounded border gets 2.
				if (this.BordersAreRoundedWhenExpanded)
					return 2;

				if (this.HeaderSpansEntireContentArea)
				{
					if (this.ViewStyle == GroupBoxViewStyle.Office2003 ||
						this.ViewStyle == GroupBoxViewStyle.VisualStudio2005)
						return 0;
				}

				if (this.HeaderIsInsideBorder)
					return 0;

				return GroupBoxUtil.CaptionOffset;
			}
		}

		#endregion InsideHeaderCaptionPadding

		#region IsExpanded

		internal bool IsExpanded
		{
			get
			{
				// Any group box that is not an UltraExpandableGroupBox counts as always expanded,
				// so the collapsed branches in the setters apply only to the expandable subclass.
				if (!(this is UltraExpandableGroupBox))
					return true;

				return (this as UltraExpandableGroupBox).Expanded;
			}
		}

		#endregion IsExpanded

		#region IsDesignMode

		internal bool IsDesignMode
		{
			get
			{
				return this.DesignMode;
			}
		}

		#endregion IsDesignMode

		#region IsInitializing

		internal bool IsInitializing
		{
			get
			{
				return this.isInitializing;
			}
			// The setter is internal, so code in this assembly, and not only the
			// ISupportInitialize methods, can switch the deferred-refresh mode.
			set
			{
				this.isInitializing = value;
			}
		}

		#endregion IsInitializing

		#region OutsideHeaderSpacing

		internal int OutsideHeaderSpacing
		{
			get
			{
				// An outside header gets CaptionOffset of extra spacing only when it does not span
				// the content area, which means a rounded border outside Office2003 and
				// VisualStudio2005. Otherwise the spacing is 0.
				if (!this.HeaderSpansEntireContentArea)
					return GroupBoxUtil.CaptionOffset;
				else
					return 0;
			}
		}

		#endregion OutsideHeaderSpacing

		#region ResolveOffice2003ContentAreaAppearance

		/// <summary>
		/// Each block fills one property only if it is still requested and has not already been set
		/// by a merged appearance, then clears its flag so later steps leave it alone. Office2003
		/// gives a white back color, an empty border color and a Control-coloured 3D base.
		/// </summary>
		internal void ResolveOffice2003ContentAreaAppearance(ref AppearanceData appearance, ref AppearancePropFlags requestedProps)
		{
			if (0 != ((int)requestedProps & (int)AppearancePropFlags.BackColor) &&
				!appearance.HasPropertyBeenSet(AppearancePropFlags.BackColor))
			{
				appearance.BackColor = Color.White;
				requestedProps &= ~AppearancePropFlags.BackColor;
			}

			if (0 != ((int)requestedProps & (int)AppearancePropFlags.BorderColor) &&
				!appearance.HasPropertyBeenSet(AppearancePropFlags.BorderColor))
			{
				appearance.BorderColor = Color.Empty;
				requestedProps &= ~AppearancePropFlags.BorderColor;
			}

			if ((requestedProps & AppearancePropFlags.BorderColor3DBase) != 0 &&
				!appearance.HasPropertyBeenSet(AppearancePropFlags.BorderColor3DBase))
			{
				appearance.BorderColor3DBase = SystemColors.Control;
				requestedProps &= ~AppearancePropFlags.BorderColor3DBase;
			}
		}

		#endregion ResolveOffice2003ContentAreaAppearance

		#region ResolveOffice2000ContentAreaAppearance

		/// <summary>
		/// Office2000 fills only the border color, with ControlDark, and the 3D base, with Control.
		/// The back colors stay requested for whatever resolves them next.
		/// </summary>
		internal void ResolveOffice2000ContentAreaAppearance(ref AppearanceData appearance, ref AppearancePropFlags requestedProps)
		{
			if (0 != ((int)requestedProps & (int)AppearancePropFlags.BorderColor) &&
				!appearance.HasPropertyBeenSet(AppearancePropFlags.BorderColor))
			{
				appearance.BorderColor = SystemColors.ControlDark;
				requestedProps &= ~AppearancePropFlags.BorderColor;
			}
			
			if ((requestedProps & AppearancePropFlags.BorderColor3DBase) != 0 &&
				!appearance.HasPropertyBeenSet(AppearancePropFlags.BorderColor3DBase))
			{
				appearance.BorderColor3DBase = SystemColors.Control;
				requestedProps &= ~AppearancePropFlags.BorderColor3DBase;
			}
		}

		#endregion ResolveOffice2000ContentAreaAppearance

        #region ResolveVisualStudio2005ContentAreaAppearance

		/// <summary>
		/// VisualStudio2005 paints the content area with a forward-diagonal gradient from the
		/// toolbar dark color to the toolbar light color. Each part is filled only if it is still
		/// unset.
		/// </summary>
		internal void ResolveVisualStudio2005ContentAreaAppearance(ref AppearanceData appearance, ref AppearancePropFlags requestedProps)
		{
			if (0 != ((int)requestedProps & (int)AppearancePropFlags.BackColor) &&
				!appearance.HasPropertyBeenSet(AppearancePropFlags.BackColor))
			{
				appearance.BackColor = VisualStudio2005ColorTable.Colors.ToolbarGradientDark;
				requestedProps &= ~AppearancePropFlags.BackColor;
			}

			if (0 != ((int)requestedProps & (int)AppearancePropFlags.BackColor2) &&
				!appearance.HasPropertyBeenSet(AppearancePropFlags.BackColor2))
			{
				appearance.BackColor2 = VisualStudio2005ColorTable.Colors.ToolbarGradientLight;
				requestedProps &= ~AppearancePropFlags.BackColor2;
			}

			if (0 != ((int)requestedProps & (int)AppearancePropFlags.BackGradientStyle) &&
				!appearance.HasPropertyBeenSet(AppearancePropFlags.BackGradientStyle))
			{
				appearance.BackGradientStyle = GradientStyle.ForwardDiagonal;
				requestedProps &= ~AppearancePropFlags.BackGradientStyle;
			}

			if ((requestedProps & AppearancePropFlags.BorderColor3DBase) != 0 &&
				!appearance.HasPropertyBeenSet(AppearancePropFlags.BorderColor3DBase))
			{
				appearance.BorderColor3DBase = SystemColors.Control;
				requestedProps &= ~AppearancePropFlags.BorderColor3DBase;
			}
		}

		#endregion ResolveVisualStudio2005ContentAreaAppearance

        #region ResolveXPContentAreaAppearance

		/// <summary>
		/// The border color comes from the XP theme and falls back to ControlDark when the theme
		/// gives an empty color. The 3D base defaults to Control.
		/// </summary>
		internal void ResolveXPContentAreaAppearance(ref AppearanceData appearance, ref AppearancePropFlags requestedProps)
		{
			if (0 != ((int)requestedProps & (int)AppearancePropFlags.BorderColor) &&
				!appearance.HasPropertyBeenSet(AppearancePropFlags.BorderColor))
			{
				Color borderColor = XPThemes.Button.GroupBoxBorderColor;
					
				if (borderColor.IsEmpty)
					borderColor = SystemColors.ControlDark;

				appearance.BorderColor = borderColor;
				requestedProps &= ~AppearancePropFlags.BorderColor;
			}

			if ((requestedProps & AppearancePropFlags.BorderColor3DBase) != 0 &&
				!appearance.HasPropertyBeenSet(AppearancePropFlags.BorderColor3DBase))
			{
				appearance.BorderColor3DBase = SystemColors.Control;
				requestedProps &= ~AppearancePropFlags.BorderColor3DBase;
			}
		}

		#endregion ResolveXPContentAreaAppearance
	
		#endregion Internal Properties

		#endregion Protected and Internal Properties

		#region Private Properties and Methods

		#region About

		/// <summary>
		/// Returns about object.
		/// </summary>
		[DesignOnly(true)]
		[ParenthesizePropertyName(true)]
		[Editor(typeof(AboutDialogEditor), typeof(System.Drawing.Design.UITypeEditor))]
		[LocalizedDescription("LD_UltraGroupBox_P_About")]
		[LocalizedCategory("LC_Design")]
		[EditorBrowsable(EditorBrowsableState.Never)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[MergableProperty(false)]
		public object About
		{
			get
			{
				// Always returns null; the property exists so the designer can show its About
				// editor.
				return null;
			}
		}

		#endregion About

		#region ResolveAppearance

		internal void ResolveAppearance(ref AppearanceData appearance, ref AppearancePropFlags requestedProps)
		{
			// The control appearance is merged without any view-style defaults afterwards, so
			// anything it leaves unset stays requested for the caller.
			this.Appearance.MergeData(ref appearance, ref requestedProps);
		}

		#endregion ResolveAppearance

		#region ResolveContentAreaAppearance

		internal void ResolveContentAreaAppearance(ref AppearanceData appearance, ref AppearancePropFlags requestedProps)
		{
			// The user's ContentAreaAppearance is merged first, so its values are already marked
			// as set and the view-style resolver below fills only what remains.
			this.ContentAreaAppearance.MergeData(ref appearance, ref requestedProps);

			switch (this.ViewStyle)
			{
				case GroupBoxViewStyle.Office2003:
					this.ResolveOffice2003ContentAreaAppearance(ref appearance, ref requestedProps);
					break;
				case GroupBoxViewStyle.Office2000:
					this.ResolveOffice2000ContentAreaAppearance(ref appearance, ref requestedProps);
					break;
				case GroupBoxViewStyle.VisualStudio2005:
					this.ResolveVisualStudio2005ContentAreaAppearance(ref appearance, ref requestedProps);
					break;
				case GroupBoxViewStyle.XP:
					this.ResolveXPContentAreaAppearance(ref appearance, ref requestedProps);
					break;
			}
		}

		#endregion ResolveContentAreaAppearance

		#region ResolveHeaderAppearance

		internal virtual void ResolveHeaderAppearance(ref AppearanceData appearance, ref AppearancePropFlags requestedProps)
		{
			// Order matters: the explicit HeaderAppearance comes first, then the view-style
			// defaults, then the generic defaults below. Each stage fills only the properties that
			// the earlier stages left unset.
			this.HeaderAppearance.MergeData(ref appearance, ref requestedProps);

			switch (this.ViewStyle)
			{
				case GroupBoxViewStyle.Office2003:
					this.ResolveOffice2003HeaderAppearance(ref appearance, ref requestedProps);
					break;
				case GroupBoxViewStyle.Office2000:
					this.ResolveOffice2000HeaderAppearance(ref appearance, ref requestedProps);
					break;
				case GroupBoxViewStyle.VisualStudio2005:
					this.ResolveVisualStudio2005HeaderAppearance(ref appearance, ref requestedProps);
					break;
				case GroupBoxViewStyle.XP:
					this.ResolveXPHeaderAppearance(ref appearance, ref requestedProps);
					break;
			}

			// Default the header back color to transparent.
			if ((requestedProps & AppearancePropFlags.BackColor) != 0)
			{
				// Under Office2003 and VisualStudio2005 the back color is already filled above
				// whenever it was requested, so this transparent default takes effect for the
				// other view styles.
				if (!appearance.HasPropertyBeenSet(AppearancePropFlags.BackColor))
				{
					appearance.BackColor = Color.Transparent;
					requestedProps &= ~AppearancePropFlags.BackColor;
				}
			}

			if ((requestedProps & AppearancePropFlags.ImageHAlign) != 0)
			{
				if (!appearance.HasPropertyBeenSet(AppearancePropFlags.ImageHAlign))
				{
					HAlign imageHAlign;

					// A horizontal header places the image by CaptionAlignment: Near maps to Left,
					// Center to Center, and anything else to Right. A vertical header centres the
					// image.
					if (this.HeaderIsHorizontal)
					{
						if (this.CaptionAlignment == GroupBoxCaptionAlignment.Near)
						{
							imageHAlign = HAlign.Left;
						}
						else if (this.CaptionAlignment == GroupBoxCaptionAlignment.Center)
						{
							imageHAlign = HAlign.Center;
						}
						else
						{
							imageHAlign = HAlign.Right;
						}
					}
					else
					{
						imageHAlign = HAlign.Center;
					}

					appearance.ImageHAlign = imageHAlign;
					requestedProps &= ~AppearancePropFlags.ImageHAlign;
				}
			}

			if ((requestedProps & AppearancePropFlags.ImageVAlign) != 0)
			{
				if (!appearance.HasPropertyBeenSet(AppearancePropFlags.ImageVAlign))
				{
					// Vertical image placement is taken from HeaderImageVAlignResolved.
					appearance.ImageVAlign = this.HeaderImageVAlignResolved;
					requestedProps &= ~AppearancePropFlags.ImageVAlign;
				}
			}

			if ((requestedProps & AppearancePropFlags.TextHAlign) != 0)
			{
				if (!appearance.HasPropertyBeenSet(AppearancePropFlags.TextHAlign))
				{
					HAlign hAlign;

					// Caption alignment is honoured only for a horizontal header whose font passes
					// ShouldHonorHeaderTextHAlign; otherwise the text is centred. Example: with a
					// control font under 12 points, a bold 10-point caption on a top header with
					// Near alignment is centred, while the same caption at 12 points goes to the
					// left.
					if (this.HeaderIsHorizontal &&
						this.ShouldHonorHeaderTextHAlign(ref appearance))
					{
						if (this.CaptionAlignment == GroupBoxCaptionAlignment.Near)
						{
							hAlign = HAlign.Left;
						}
						else if (this.CaptionAlignment == GroupBoxCaptionAlignment.Center)
						{
							hAlign = HAlign.Center;
						}
						else
						{
							hAlign = HAlign.Right;
						}
					} 
					else 
					{
						hAlign = HAlign.Center;
					}

					appearance.TextHAlign = hAlign;
					requestedProps &= ~AppearancePropFlags.TextHAlign;
				}
			}

			if ((requestedProps & AppearancePropFlags.TextVAlign) != 0)
			{
				if (!appearance.HasPropertyBeenSet(AppearancePropFlags.TextVAlign))
				{
					VAlign vAlign;

					// For a side header, Near and Far map to Top or Bottom by reading direction.
					// Example: a left header with Near and Default orientation gets Bottom, since
					// only TopToBottom gives Top. A right header with Near and Default gets Top,
					// since only BottomToTop gives Bottom. Center always gives Middle, and so does
					// a horizontal header.
					if (this.HeaderIsVertical)
					{
						if (this.HeaderIsOnLeft)
						{
							if (this.CaptionAlignment == GroupBoxCaptionAlignment.Near)
							{
								if (this.VerticalTextOrientation == GroupBoxVerticalTextOrientation.TopToBottom)
								{
									vAlign = VAlign.Top;
								} 
								else 
								{
									vAlign = VAlign.Bottom;
								}
							}
							else if (this.CaptionAlignment == GroupBoxCaptionAlignment.Center)
							{
								vAlign = VAlign.Middle;
							}
							else
							{
								if (this.VerticalTextOrientation == GroupBoxVerticalTextOrientation.TopToBottom)
								{
									vAlign = VAlign.Bottom;
								}
								else
								{
									vAlign = VAlign.Top;
								}
							}
						}
						else
						{
							if (this.CaptionAlignment == GroupBoxCaptionAlignment.Near)
							{
								if (this.VerticalTextOrientation == GroupBoxVerticalTextOrientation.BottomToTop)
								{
									vAlign = VAlign.Bottom;
								} 
								else 
								{
									vAlign = VAlign.Top;
								}
							}
							else if (this.CaptionAlignment == GroupBoxCaptionAlignment.Center)
							{
								vAlign = VAlign.Middle;
							}
							else
							{
								if (this.VerticalTextOrientation == GroupBoxVerticalTextOrientation.BottomToTop)
								{
									vAlign = VAlign.Top;
								}
								else
								{
									vAlign = VAlign.Bottom;
								}
							}
						}
					} 
					else 
					{
						vAlign = VAlign.Middle;
					}

					appearance.TextVAlign = vAlign;
					requestedProps &= ~AppearancePropFlags.TextVAlign;
				}
			}
		}

		/// <summary>
		/// A vertical header always honours the alignment. For a horizontal header, a bold font
		/// (from the appearance or from the control) is honoured only when either source is at
		/// least 12 points; a non-bold font is always honoured.
		/// </summary>
		internal bool ShouldHonorHeaderTextHAlign(ref AppearanceData appData)
		{
			if (this.HeaderIsVertical)
				return true;

			bool appearanceUsesBoldFont = (appData.FontData.Bold == DefaultableBoolean.True) || this.Font.Bold;
			bool appearanceUsesLargeFont = (appData.FontData.SizeInPoints >= 12) || this.Font.Size >= 12;

			if (appearanceUsesBoldFont)
				return appearanceUsesLargeFont;

			return true;
		}

		#endregion ResolveHeaderAppearance

		#region ResolveOffice2003HeaderAppearance

		/// <summary>
		/// Office2003 headers get a gradient between the light and dark label-item colors of
		/// Office2003ColorTable, with a ControlText foreground.
		/// </summary>
		private void ResolveOffice2003HeaderAppearance(ref AppearanceData appearance, ref AppearancePropFlags requestedProps)
		{
			if (0 != ((int)requestedProps & (int)AppearancePropFlags.BackColor) &&
				!appearance.HasPropertyBeenSet(AppearancePropFlags.BackColor))
			{
				appearance.BackColor = Office2003ColorTable.Colors.OutlookNavPaneLabelItemGradientLight;
				requestedProps &= ~AppearancePropFlags.BackColor;
			}

			if (0 != ((int)requestedProps & (int)AppearancePropFlags.BackColor2) &&
				!appearance.HasPropertyBeenSet(AppearancePropFlags.BackColor2))
			{
				appearance.BackColor2 = Office2003ColorTable.Colors.OutlookNavPaneLabelItemGradientDark;
				requestedProps &= ~AppearancePropFlags.BackColor2;
			}

			if (0 != ((int)requestedProps & (int)AppearancePropFlags.BackGradientStyle) &&
				!appearance.HasPropertyBeenSet(AppearancePropFlags.BackGradientStyle))
			{
				// The gradient runs vertically across a top or bottom header and horizontally
				// across a side header.
				appearance.BackGradientStyle = this.HeaderIsHorizontal ? GradientStyle.Vertical : GradientStyle.Horizontal;
				requestedProps &= ~AppearancePropFlags.BackGradientStyle;
			}

			if (0 != ((int)requestedProps & (int)AppearancePropFlags.ForeColor) &&
				!appearance.HasPropertyBeenSet(AppearancePropFlags.ForeColor))
			{
				appearance.ForeColor = SystemColors.ControlText;
				requestedProps &= ~AppearancePropFlags.ForeColor;
			}
		}

		#endregion ResolveOffice2003HeaderAppearance

		#region ResolveOffice2000HeaderAppearance

		/// <summary>
		/// Office2000 headers get only a ControlDark border color and a ControlText foreground. The
		/// back color is left to the transparent default in ResolveHeaderAppearance.
		/// </summary>
		private void ResolveOffice2000HeaderAppearance(ref AppearanceData appearance, ref AppearancePropFlags requestedProps)
		{

			if ((requestedProps & AppearancePropFlags.BorderColor) != 0 &&
				!appearance.HasPropertyBeenSet(AppearancePropFlags.BorderColor))
			{
				appearance.BorderColor = SystemColors.ControlDark;
				requestedProps &= ~AppearancePropFlags.BorderColor;
			}

			if ((requestedProps & AppearancePropFlags.ForeColor) != 0 &&
				!appearance.HasPropertyBeenSet(AppearancePropFlags.ForeColor))
			{
				appearance.ForeColor = SystemColors.ControlText;
				requestedProps &= ~AppearancePropFlags.ForeColor;
			}
		}

		#endregion ResolveOffice2000HeaderAppearance

        #region ResolveVisualStudio2005HeaderAppearance

		/// <summary>
		/// VisualStudio2005 headers run from the toolbar light color to the dark one, the reverse
		/// of the content-area gradient. A GrayText disabled foreground is also supplied.
		/// </summary>
		private void ResolveVisualStudio2005HeaderAppearance(ref AppearanceData appearance, ref AppearancePropFlags requestedProps)
		{
			if (0 != ((int)requestedProps & (int)AppearancePropFlags.BackColor) &&
				!appearance.HasPropertyBeenSet(AppearancePropFlags.BackColor))
			{
                appearance.BackColor = VisualStudio2005ColorTable.Colors.ToolbarGradientLight;
				requestedProps &= ~AppearancePropFlags.BackColor;
			}

			if (0 != ((int)requestedProps & (int)AppearancePropFlags.BackColor2) &&
				!appearance.HasPropertyBeenSet(AppearancePropFlags.BackColor2))
			{
				appearance.BackColor2 = VisualStudio2005ColorTable.Colors.ToolbarGradientDark;
				requestedProps &= ~AppearancePropFlags.BackColor2;
			}

			if (0 != ((int)requestedProps & (int)AppearancePropFlags.BackGradientStyle) &&
				!appearance.HasPropertyBeenSet(AppearancePropFlags.BackGradientStyle))
			{
				if (this.HeaderIsHorizontal)
					appearance.BackGradientStyle = GradientStyle.Vertical;
				else
					appearance.BackGradientStyle = GradientStyle.Horizontal;

				requestedProps &= ~AppearancePropFlags.BackGradientStyle;
			}

			if (0 != ((int)requestedProps & (int)AppearancePropFlags.ForeColor) &&
				!appearance.HasPropertyBeenSet(AppearancePropFlags.ForeColor))
			{
				appearance.ForeColor = SystemColors.ControlText;
				requestedProps &= ~AppearancePropFlags.ForeColor;
			}

            if (0 != ((int)requestedProps & (int)AppearancePropFlags.ForeColorDisabled) &&
                !appearance.HasPropertyBeenSet(AppearancePropFlags.ForeColorDisabled))
            {
                appearance.ForeColorDisabled = SystemColors.GrayText;
                requestedProps &= ~AppearancePropFlags.ForeColorDisabled;
            }
		}

		#endregion ResolveVisualStudio2005HeaderAppearance

        #region ResolveXPHeaderAppearance

		/// <summary>
		/// XP header border and text colors come from the XP theme, with ControlDark and
		/// ControlText used when the theme returns an empty color.
		/// </summary>
		private void ResolveXPHeaderAppearance(ref AppearanceData appearance, ref AppearancePropFlags requestedProps)
		{
			if ((requestedProps & AppearancePropFlags.BorderColor) != 0 &&
				!appearance.HasPropertyBeenSet(AppearancePropFlags.BorderColor))
			{
				Color borderColor = XPThemes.Button.GroupBoxBorderColor;
					
				if (borderColor.IsEmpty)
					borderColor = SystemColors.ControlDark;

				appearance.BorderColor = borderColor;
				requestedProps &= ~AppearancePropFlags.BorderColor;
			}

			if ((requestedProps & AppearancePropFlags.ForeColor) != 0 &&
				!appearance.HasPropertyBeenSet(AppearancePropFlags.ForeColor))
			{
				Color foreColor = XPThemes.Button.GroupBoxTextColor;
					
				if (foreColor.IsEmpty)
					foreColor = SystemColors.ControlText;

				appearance.ForeColor = foreColor;
				requestedProps &= ~AppearancePropFlags.ForeColor;
			}
		}

		#endregion ResolveXPHeaderAppearance

		#region RefreshControlSize

		/// <summary>
		/// Refreshes the control size.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		protected void RefreshControlSize()
		{
			// Skipped during initialization. EndInit clears isInitializing before calling this, so
			// the deferred refresh still runs once.
			if (this.isInitializing)
				return;

			// Only the expandable subclass is affected; for a plain group box nothing happens
			// after the cast.
			UltraExpandableGroupBox parentGroupBox = this as UltraExpandableGroupBox;
			if (parentGroupBox != null)
			{
				// Don't allow expansion events to fire
				//
				this.suppressExpansionEvents = true; 
				// Flip flop of the Expanded property refreshes the ControlSize
				//
				parentGroupBox.Expanded = !parentGroupBox.Expanded;
				// The second toggle restores the original Expanded value, so the state ends where
				// it started.
				parentGroupBox.Expanded = !parentGroupBox.Expanded;
				// The flag is cleared only after both toggles, so SuppressExpansionEvents reads
				// true throughout both.
				this.suppressExpansionEvents = false;
			}
		}

		#endregion RefreshControlSize

		#region RefreshPanel

		/// <summary>
		/// Refreshes the parent.
		/// </summary>
		protected virtual void RefreshPanel()
		{
		}

		#endregion RefreshPanel

		#region CreateAccessibilityInstance

		/// <summary>
		/// Returns the structure of the object for use in accessibility
		/// scenarios.
		/// </summary>
		/// <returns>An AccessibleObject that defines the structure of this inherited object.</returns>
		/// <remarks>
		/// We are overriding this to return an AccessibleObject that reports
		/// the grouping role unless an explicit accessible role is set.
		/// </remarks>
		protected override AccessibleObject CreateAccessibilityInstance()
		{
			return new GroupBoxAccessibleObject(this);
		}

		/// <summary>
		/// This class allows the GroupBox object to report the grouping role
		/// and its caption through accessibility APIs.
		/// </summary>
		protected class GroupBoxAccessibleObject : UltraControlAccessibleObject
		{
			private UltraGroupBox groupBox;

			/// <summary>
			/// Constructor
			/// </summary>
			/// <param name="groupBox"></param>
			public GroupBoxAccessibleObject(UltraGroupBox groupBox) : base(groupBox)
			{
				this.groupBox = groupBox;
			}

			/// <summary>
			/// Propertyt overriden to expose the correct role through 
			/// accessibility APIs.
			/// </summary>
			public override AccessibleRole Role
			{
				get
				{
					// An explicit AccessibleRole on the control is reported through the base
					// object; only the Default role is replaced with Grouping.
					if (this.groupBox.AccessibleRole != AccessibleRole.Default)
					{
						return base.Role;
					}
					else
					{
						return AccessibleRole.Grouping;
					}
				}
			}
			
			/// <summary>
			/// Returns the accessible name of the group box which can either be 
			/// the AccessibleName property or the text associated with the 
			/// group box.
			/// </summary>
			public override string Name
			{
				get
				{
					// A null AccessibleName falls back to the caption Text. An empty but non-null
					// name is returned as it is.
					if (this.groupBox.AccessibleName != null) 
						return this.groupBox.AccessibleName;
					else 
						return this.groupBox.Text;
				}
			}

		}

		#endregion CreateAccessibilityInstance
		#endregion Private Properties and Methods
		#region ISupportInitialize Implementation

		void System.ComponentModel.ISupportInitialize.BeginInit()
		{
			// The flag is set before OnBeginInit, so derived overrides already run in deferred
			// mode.
			this.IsInitializing = true;
			this.OnBeginInit();
		}

		void System.ComponentModel.ISupportInitialize.EndInit()
		{
			// Layout deferred during initialization is done here, after IsInitializing is
			// cleared. RefreshControlSize would return early if the flag were still set.
			this.IsInitializing = false;
			if (UIElement != null)
			{
				// The elements are dirtied, and RefreshControlSize then resizes an expandable box;
				// a plain box only has its elements dirtied. OnEndInit runs last, after this
				// deferred refresh.
				this.UIElement.DirtyChildElements();
				this.RefreshControlSize();
			}			
			this.OnEndInit();
		}

		/// <summary>
		/// Raises BeginInit to allow derived controls to add more functionality
		/// </summary>
		protected virtual void OnBeginInit() { }

		/// <summary>
		/// Raises EndInit to allow derived controls to add more functionality
		/// </summary>
		protected virtual void OnEndInit() { }
		#endregion ISupportInitialize Implementation
		
		#region Base Class Overrides

		#region Dispose [Overridden]

		/// <summary>
		/// Called when the control is being disposed.
		/// </summary>
		/// <param name="disposing"><b>True</b> if the control's Dispose method is directly called, <b>false</b> if the method is called by the finalizer.</param>
		protected override void Dispose(bool disposing)
		{
			// Overridden to clean up some members
			//
			if (disposing)
			{
				// Each holder is detached from the shared handler before it is dropped, so it no
				// longer keeps a delegate into this control.
				if (this.appearanceHolder != null)
				{
					this.appearanceHolder.SubObjectPropChanged -= this.SubObjectPropChangeHandler;
					this.appearanceHolder = null;
				}

				if (this.contentAreaAppearanceHolder != null)
				{
					this.contentAreaAppearanceHolder.SubObjectPropChanged -= this.SubObjectPropChangeHandler;
					this.contentAreaAppearanceHolder = null;
				}

				// Padding that is already disposed is skipped; otherwise the handler is removed
				// and the reference cleared.
				if (this.contentPadding != null &&
					!this.contentPadding.Disposed)
				{
					this.contentPadding.SubObjectPropChanged -= this.SubObjectPropChangeHandler;
					this.contentPadding = null;
				}

				// The root element is disposed only if it is still live, then cleared, so
				// ControlUIElement would build a new one if asked again.
				if (this.controlElement != null &&
					!this.controlElement.Disposed)
				{
					this.controlElement.Dispose();
					this.controlElement = null;
				}

				if (this.headerAppearanceHolder != null)
				{
					this.headerAppearanceHolder.SubObjectPropChanged -= this.SubObjectPropChangeHandler;
					this.headerAppearanceHolder = null;
				}

                // The license obtained in the constructor is disposed here, so the License
                // property returns null afterwards.
                if (this.license != null)
                {
                    this.license.Dispose();
                    this.license = null;
                }
			}

			// Base disposal runs last, whether or not disposing is true.
			base.Dispose(disposing);
		}

		#endregion Dispose [Overridden]

		#region OnEnabledChanged [Overridden]

		/// <summary>
		/// Raises the EnabledChanged event.
		/// </summary>
		/// <param name="e">An EventArgs that contains event data.</param>
		protected override void OnEnabledChanged(EventArgs e)
		{
			base.OnEnabledChanged(e);

			// Skipped for a disposed control or one whose handle is not yet created. The UIElement
			// check is reached only after both tests pass, so no element tree is built early.
			if (!this.IsDisposed &&
				this.Created &&
				this.UIElement != null)
			{
				// Force layout to remap the UIElements and ControlElements.
				//
				this.UIElement.DirtyChildElements(true);
				this.UIElement.VerifyChildElements(true);
			}
		}

		#endregion OnEnabledChanged [Overridden]

		#region OnFontChanged [Overridden]

		/// <summary>
		/// Raises the FontChanged event.
		/// </summary>
		/// <param name="e">An EventArgs containing event data.</param>
		protected override void OnFontChanged(EventArgs e)
		{
			if (this.UIElement != null)
			{
				// The elements are dirtied with false here, unlike the true used by most setters,
				// before the layout pass and before the base raises FontChanged.
				this.UIElement.DirtyChildElements(false);
			}

			// This is necessary so that the client rect can be recalculated
			//
			this.PerformLayout();

			base.OnFontChanged(e);
		}

		#endregion OnFontChanged [Overridden]

		#region OnLayout [Overridden]

		/// <summary>
		/// Raises the Layout event.
		/// </summary>
		/// <param name="levent">A <b>LayoutEventArgs</b> containing event data.</param>
		protected override void OnLayout(LayoutEventArgs levent)
		{
			if (this.UIElement != null)
			{
				// At design time the element tree is dirtied with true and at run time with false,
				// before the base layout positions child controls.
				this.UIElement.DirtyChildElements(this.DesignMode);
			}

			base.OnLayout(levent);
		}
	
		#endregion OnLayout [Overridden]

		#region OnSubObjectPropChanged [Virtual]

		/// <summary>
		/// Method called if a SubObject has changed.
		/// </summary>
		/// <param name="propChangeInfo">Information about what SubObject has changed.</param>
		protected virtual void OnSubObjectPropChanged(PropChangeInfo propChangeInfo)
		{
			// During initialization no element or layout work is done, but the change is still
			// forwarded below.
			if (!this.IsInitializing)
			{
				// Resize the element since this could of been from the appearance information
				// It will only recalc if the Resize or WidthResize is set to appropriate
				// value.
				//
				this.UIElement.DirtyChildElements(true);

				// A padding change moves DisplayRectangle, so child controls are laid out again.
				if (propChangeInfo.Source == this.ContentPadding)
				{
					this.PerformLayout();
				}

				// Any appearance change calls RefreshPanel, so a derived control can update its
				// panel.
				if (propChangeInfo.Source is AppearanceBase)
				{
					this.RefreshPanel();
				}
			}
			// The sub-object's property id and trigger are passed on, so listeners on the control
			// also hear about nested changes.
			this.NotifyPropChange(propChangeInfo.PropId, propChangeInfo.Trigger);
		}

		#endregion OnSubObjectPropChanged [Virtual]

		#region ProcessMnemonic [Overridden]

		/// <summary>
		/// Processes a mnemonic character.
		/// </summary>
		/// <param name="charCode">The character to process.</param>
		/// <returns><b>True</b> if the character was processed as a mnemonic by the control; otherwise, <b>false</b>.</returns>
		protected override bool ProcessMnemonic(char charCode)
		{
			// A disabled or hidden group box, or one with UseMnemonic off, ignores the key so it
			// can reach other controls.
			if (!this.UseMnemonic || !this.Enabled || !this.Visible)
				return false;

			// IsMnemonic looks for the character after an ampersand in the caption; a match moves
			// focus into the group box.
			if (IsMnemonic(charCode, this.Text))
			{
				#region Handle UI Exceptions

				// We need to asset this permission because we want to override the 
				// default behaver of the GroupBox which does not allow  calls 
				// to SelectNextControl if the NativeWindow does not contain the 
				// Focused control (not focus).
				//
				UIPermission permission = new UIPermission( UIPermissionWindow.AllWindows );
				
				try
				{
					permission.Assert();
					// Starting from the group box itself, this searches forward through its nested
					// children without requiring TabStop and without wrapping, so focus lands on
					// the first selectable child.
					SelectNextControl(this, true, false, true, false);
				}
				catch(System.Security.SecurityException)
				{
					// Do Nothing... This means that we were unable to assert the UI 
					// Permission.
				}
				#endregion Handle UI Exceptions

				// The mnemonic counts as handled even when the permission could not be asserted
				// and focus did not move.
				return true;
			}

			return false; 
		}

		#endregion ProcessMnemonic [Overridden]

		#endregion Base Class Overrides
		#region IUltraLicensedComponent Members
		/// <summary>
		/// Exposes the license obtained in the constructor; it is null after Dispose.
		/// </summary>
		Infragistics.Shared.UltraLicense IUltraLicensedComponent.License { get { return this.license; } }
		#endregion
	}

	#endregion UltraGroupBox Class

} // namespace Infragistics.Win.Misc
