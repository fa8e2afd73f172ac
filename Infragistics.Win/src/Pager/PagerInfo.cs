using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Shared;
using System.Runtime.CompilerServices;

namespace Infragistics.Win.Pager
{
	#region PagerInfo

	/// <summary>
	/// An object used to control how the control looks at runtime with respect to scrolling.
	/// </summary>
	[TypeConverter(typeof(ExpandableObjectConverter))]
	public class PagerInfo : SubObjectBase
	{
        #region Member Variables

	    private const bool AutoScrollDefault = true;
	    private const Orientation OrientationDefault = Orientation.Vertical;
	    private const int ButtonExtentDefault = -1;
	    private const int ScrollIncrementDefault = -1;
	    private const int PositionDefault = 0;
	    private const PagerDisplayStyle DisplayStyleDefault = PagerDisplayStyle.Office2003;
	    private const int MinimumButtonExtent = 10;
 
        private AppearanceHolder scrollButtonAppearanceHolder;
        private AppearanceHolder hotTrackScrollButtonAppearanceHolder;
        private AppearanceHolder contentAreaAppearanceHolder;

		private bool autoScroll = AutoScrollDefault;
		private Control control = null;
		private UltraPagerContentControl contentControl = null;
		private Orientation orientation = OrientationDefault;
	    private int buttonExtent = ButtonExtentDefault;
		private UIElementBorderStyle contentAreaBorderStyle = UIElementBorderStyle.Default;
		private UIElementBorderStyle borderStyle = UIElementBorderStyle.Default;
		private UIElementButtonStyle buttonStyle = UIElementButtonStyle.Default;
		private int scrollIncrement = ScrollIncrementDefault;
		private int position = PositionDefault;
		private PagerDisplayStyle displayStyle = DisplayStyleDefault;
        private PagerUIElement activeElement = null;
		
	    private ResolveAppearanceCallback scrollButtonResolveCallback = null;
	    private ResolveAppearanceCallback hotTrackScrollButtonResolveCallback = null;

	    ///// <summary>
        ///// The hash code for the user control that we last resized.
        ///// </summary>
        private int lastResizeHashCode = 0;
        ///// <summary>
        ///// The available space specified in the previous call to BeforePositionPagerElements.
        ///// </summary>
        private System.Drawing.Size lastResizeAvailableSize = System.Drawing.Size.Empty;
        ///// <summary>
        ///// The Size calculated by the last call to BeforePositionPagerElements.
        ///// </summary>
        private System.Drawing.Size lastResizeCalculatedSize = System.Drawing.Size.Empty;

		#endregion // Member Variables

		#region Constructor

		/// <summary>
		/// Creates a new instance of the PagerInfo object.
		/// </summary>
		public PagerInfo() : base()
		{
		}

		#endregion // Constructor

        #region ScrollButtonAppearance

        /// <summary>
        /// Returns or sets the object that controls the default appearance for the scroll buttons.
        /// </summary>
        [LocalizedCategory(SR.LC_Appearance)]
        [LocalizedDescription(SR.LD_PagerInfo_P_ScrollButtonAppearance)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public AppearanceBase ScrollButtonAppearance
        {
            get
            {
                if (this.scrollButtonAppearanceHolder == null)
                {
                    this.CreateAppearanceHolder(ref this.scrollButtonAppearanceHolder);
                }
                return this.scrollButtonAppearanceHolder.Appearance;
            }
            set
            {
                this.SetAppearanceHolder(ref this.scrollButtonAppearanceHolder, value);
                this.NotifyPropChange(PagerInfoPropertyIds.ScrollButtonAppearance);
            }
        }        
		
        /// <summary>
        /// Returns true if a scroll button appearance has been assigned.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public bool HasScrollButtonAppearance
        {
            get
            {
                return (this.scrollButtonAppearanceHolder != null) && this.scrollButtonAppearanceHolder.HasAppearance;
            }
        }

        /// <summary>
        /// Determines whether the <see cref="ScrollButtonAppearance"/> property should be serialized
        /// </summary>
        /// <returns>True if the <see cref="ScrollButtonAppearance"/> property should be serialized</returns>
        protected bool ShouldSerializeScrollButtonAppearance()
        {
            return this.scrollButtonAppearanceHolder != null && this.scrollButtonAppearanceHolder.ShouldSerialize();
        }

		/// <summary>
		/// Resets AppearanceProperty.
		/// </summary>
		public void ResetScrollButtonAppearance()
		{
			if ( this.HasScrollButtonAppearance )
			{				
				this.scrollButtonAppearanceHolder.Reset();
				this.NotifyPropChange( PagerInfoPropertyIds.ScrollButtonAppearance );
			}
        }
        #endregion //ScrollButtonAppearance	

        #region HotTrackScrollButtonAppearance

        /// <summary>
        /// Returns or sets the object that controls the appearance for the scroll buttons when they are 'hotTracked'.
        /// </summary>
        [LocalizedDescription(SR.LD_PagerInfo_P_HotTrackScrollButtonAppearance)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        [LocalizedCategory(SR.LC_Appearance)]
        public AppearanceBase HotTrackScrollButtonAppearance
        {
            get
            {
                if (this.hotTrackScrollButtonAppearanceHolder == null)
                {
                    this.CreateAppearanceHolder(ref this.hotTrackScrollButtonAppearanceHolder);
                }
                return this.hotTrackScrollButtonAppearanceHolder.Appearance;
            }
            set
            {
                this.SetAppearanceHolder(ref this.hotTrackScrollButtonAppearanceHolder, value);
                this.NotifyPropChange(PagerInfoPropertyIds.HotTrackScrollButtonAppearance);
            }
        }        
		
        /// <summary>
        /// Returns true if a hottracked scroll button appearance has been assigned.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public bool HasHotTrackScrollButtonAppearance
        {
            get
            {
                return (this.hotTrackScrollButtonAppearanceHolder != null) && this.hotTrackScrollButtonAppearanceHolder.HasAppearance;
            }
        }

        /// <summary>
        /// Determines whether the <see cref="HotTrackScrollButtonAppearance"/> property should be serialized
        /// </summary>
        /// <returns>True if the <see cref="HotTrackScrollButtonAppearance"/> property should be serialized</returns>
        protected bool ShouldSerializeHotTrackScrollButtonAppearance()
        {
            return this.hotTrackScrollButtonAppearanceHolder != null && this.hotTrackScrollButtonAppearanceHolder.ShouldSerialize();
        }

		/// <summary>
		/// Resets AppearanceProperty.
		/// </summary>
		public void ResetHotTrackScrollButtonAppearance()
		{
			if ( this.HasHotTrackScrollButtonAppearance )
			{				
				this.hotTrackScrollButtonAppearanceHolder.Reset();
				this.NotifyPropChange( PagerInfoPropertyIds.HotTrackScrollButtonAppearance );
			}
        }
        #endregion //HotTrackScrollButtonAppearance	

        #region ContentAreaAppearance

        /// <summary>
        /// Returns or sets the object that controls the appearance for the content area of the pager.
        /// </summary>
        [LocalizedDescription(SR.LD_PagerInfo_P_ContentAreaAppearance)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        [LocalizedCategory(SR.LC_Appearance)]
        public AppearanceBase ContentAreaAppearance
        {
            get
            {
                if (this.contentAreaAppearanceHolder == null)
                {
                    this.CreateAppearanceHolder(ref this.contentAreaAppearanceHolder);
                }
                return this.contentAreaAppearanceHolder.Appearance;
            }
            set
            {
                this.SetAppearanceHolder(ref this.contentAreaAppearanceHolder, value);
                this.NotifyPropChange(PagerInfoPropertyIds.ContentAreaAppearance);
            }
        }        

        /// <summary>
        /// Returns true if a content area appearance has been assigned.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public bool HasContentAreaAppearance
        {
            get
            {
                return (this.contentAreaAppearanceHolder != null) && this.contentAreaAppearanceHolder.HasAppearance;
            }
        }

        /// <summary>
        /// Determines whether the <see cref="ContentAreaAppearance"/> property should be serialized
        /// </summary>
        /// <returns>True if the <see cref="ContentAreaAppearance"/> property should be serialized</returns>
        protected bool ShouldSerializeContentAreaAppearance()
        {
            return this.contentAreaAppearanceHolder != null && this.contentAreaAppearanceHolder.ShouldSerialize();
        }

		/// <summary>
		/// Resets AppearanceProperty.
		/// </summary>
		public void ResetContentAreaAppearance()
		{
			if ( this.HasContentAreaAppearance )
			{				
				this.contentAreaAppearanceHolder.Reset();
				this.NotifyPropChange( PagerInfoPropertyIds.ContentAreaAppearance );
			}
        }
        #endregion //ContentAreaAppearance	

		#region AutoScroll

		/// <summary>
		/// Specifies whether the pager area should automatically scroll the displayed content when the scroll buttons are clicked. If false, it is the responsibility of the PagerUIElementProvider to handle the Scrolling event and do the actual scrolling itself. Default value is true.
		/// </summary>
		[LocalizedCategory(SR.LC_Behavior)]
		[LocalizedDescription(SR.LD_PagerInfo_P_AutoScroll)]
		[DefaultValue(AutoScrollDefault)]
		public bool AutoScroll
		{
			get
			{
				return this.autoScroll;
			}
			set
			{
				if ( value == this.autoScroll )
					return;

				this.autoScroll = value;

				this.NotifyPropChange( PagerInfoPropertyIds.AutoScroll );
			}
		}

		#endregion // AutoScroll

        #region Control

		/// <summary>
		/// The Control that is to be scrolled
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public Control Control
		{
			get
			{
				return this.control;
			}
		}

		#endregion // Control

		#region Orientation

		/// <summary>
		/// The direction the pager area will scroll in.  This combined with an AutoSize value of AutoSize.NoAutoSize will change how this element is displayed.  The default value of this property is Orientation.Vertical.
		/// </summary>
        [LocalizedCategory(SR.LC_Behavior)]
        [LocalizedDescription(SR.LD_PagerInfo_P_Orientation)]
        [DefaultValue(OrientationDefault)]
		public Orientation Orientation
		{
			get
			{
				return this.orientation;
			}
			set
			{
				if ( value == this.orientation )
					return;

				// Verify that the enum value is valid.
				//
				PagerInfo.VerifyIsValidEnum( typeof ( Orientation ), (int)value );

                //Set
                this.orientation = value;

                //If the content area is currently displayed, keep the orientation on the
                //content area and position is sync'd
                if (this.ContentControl != null)
                    this.ContentControl.Orientation = value;
				
                this.NotifyPropChange( PagerInfoPropertyIds.Orientation );
			}
		}

		#endregion // Orientation

		#region ButtonExtent

		/// <summary>
		/// The extent of the buttons at the end of the scroll area that are used to scroll the content.  This is how large the scroll buttons are.
		/// </summary>
        [LocalizedCategory(SR.LC_Behavior)]
        [LocalizedDescription(SR.LD_PagerInfo_P_ButtonExtent)]
        [DefaultValue(ButtonExtentDefault)]
		public int ButtonExtent
		{
			get
			{
				return this.buttonExtent;
			}
			set
			{
				if ( value == this.buttonExtent )
					return;
				
				this.buttonExtent = value;

				this.NotifyPropChange( PagerInfoPropertyIds.ButtonExtent );
			}
		}

        /// <summary>
        /// Returns the value of the ButtonExtent after considering the min button extent of 10
        /// </summary>
        internal int ButtonExtentResolved
        {
            get
            {
                // Values below 10, including the default of -1, resolve to 10.
                if (this.buttonExtent < MinimumButtonExtent)
                    return MinimumButtonExtent;

                return this.buttonExtent;
            }
        }

        /// <summary>
		/// The button style for the scroll buttons.
		/// </summary>
        [LocalizedCategory(SR.LC_Behavior)]
        [LocalizedDescription(SR.LD_PagerInfo_P_ButtonStyle)]
        [DefaultValue(UIElementButtonStyle.Default)]
		public UIElementButtonStyle ButtonStyle
		{
			get
			{
				return this.buttonStyle;
			}
			set
			{
				if ( value == this.buttonStyle )
					return;

                // Verify that the enum value is valid.
                PagerInfo.VerifyIsValidEnum(typeof(UIElementButtonStyle), (int)value);
				
                this.buttonStyle = value;

				this.NotifyPropChange( PagerInfoPropertyIds.ButtonStyle );
			}
		}

        /// <summary>
        /// The resolved value of ButtonStyle
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public UIElementButtonStyle ButtonStyleResolved
        {
            get
            {
                // An explicit style is adjusted for the active element. When left at Default,
                // OfficeXP gives FlatBorderless and every other display style gives Flat.
                if (this.buttonStyle != UIElementButtonStyle.Default)
                    return DrawUtility.AdjustedButtonStyle(this.buttonStyle, this.ActiveElement);

                if (this.displayStyle == PagerDisplayStyle.OfficeXP)
                    return UIElementButtonStyle.FlatBorderless;

                return UIElementButtonStyle.Flat;
            }
        }

		/// <summary>
		/// The border style for the scroll buttons.
		/// </summary>
        [LocalizedCategory(SR.LC_Behavior)]
        [LocalizedDescription(SR.LD_PagerInfo_P_BorderStyle)]
        [DefaultValue(UIElementBorderStyle.Default)]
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

                // Verify that the enum value is valid.
                PagerInfo.VerifyIsValidEnum(typeof(UIElementBorderStyle), (int)value);
				
                this.borderStyle = value;

				this.NotifyPropChange( PagerInfoPropertyIds.BorderStyle );
			}
		}

		/// <summary>
		/// The determined border style for the scroll buttons after the default is resolved
		/// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
		public UIElementBorderStyle BorderStyleResolved
		{
			get
			{
                if (this.borderStyle != UIElementBorderStyle.Default)
                    return DrawUtility.AdjustBorderStyle(this.borderStyle, this.ActiveElement);

                return UIElementBorderStyle.None;
			}
		}

		/// <summary>
		/// The border style for the content area.
		/// </summary>
        [LocalizedCategory(SR.LC_Behavior)]
        [LocalizedDescription(SR.LD_PagerInfo_P_ContentAreaBorderStyle)]
        [DefaultValue(UIElementBorderStyle.Default)]
		public UIElementBorderStyle ContentAreaBorderStyle
		{
			get
			{
				return this.contentAreaBorderStyle;
			}
			set
			{
				if ( value == this.contentAreaBorderStyle )
					return;

                // Verify that the enum value is valid.
                PagerInfo.VerifyIsValidEnum(typeof(UIElementBorderStyle), (int)value);
				
                this.contentAreaBorderStyle = value;

				this.NotifyPropChange( PagerInfoPropertyIds.ContentAreaBorderStyle );
			}
		}

		/// <summary>
		/// The border style for the content area with the default resolved
		/// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
		public UIElementBorderStyle ContentAreaBorderStyleResolved
		{
			get
			{
                if (this.contentAreaBorderStyle != UIElementBorderStyle.Default)
                    return DrawUtility.AdjustBorderStyle(this.contentAreaBorderStyle, this.ActiveElement);

                return UIElementBorderStyle.None;
            }
		}      

        #endregion // ContentAreaBorderStyle

		#region ScrollIncrement

		/// <summary>
		/// The amount the pager area will scroll in the direction of the pager area when the scroll clicked.  The default pager area value indicates that the ScrollIncrement value will be the same as the ButtonExtent of this element.
		/// </summary>
        [LocalizedCategory(SR.LC_Behavior)]
		[LocalizedDescription(SR.LD_PagerInfo_P_ScrollIncrement)]
        [DefaultValue(ScrollIncrementDefault)]
		public int ScrollIncrement
		{
			get
			{
				return this.scrollIncrement;
			}
			set
			{
				if ( value == this.scrollIncrement )
					return;
				
				this.scrollIncrement = value;

				this.NotifyPropChange( PagerInfoPropertyIds.ScrollIncrement );
			}
		}

		/// <summary>
		/// The amount the pager area will scroll in the direction of the pager area when the scroll clicked after the default value is calculated.
		/// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
		public int ScrollIncrementResolved
		{
			get
			{
				// The default of -1 means the increment equals the resolved button extent, which
				// is 10 or more.
				if ( this.ScrollIncrement == -1 )
					return this.ButtonExtentResolved;

				return this.ScrollIncrement;
			}
		}

		#endregion // ScrollIncrement

        #region Position

        /// <summary>
        /// The amount the pager isArea will scroll in the direction of the pager isArea. Note that the maxiumum value corresponds to the beginning of the last page, thus guaranteeing that a full page is allways displayed.
        /// </summary>
        [LocalizedCategory(SR.LC_Behavior)]
        [LocalizedDescription(SR.LD_PagerInfo_P_Position)]
        [DefaultValue(PositionDefault)]
        public int Position
        {
            get
            {
                return this.position;
            }
            set
            {
                this.SetPosition(value, true);
            }
        }

        #endregion // Position

        #region ContentControl

        /// <summary>
        /// The content control which may be used to represent the content area of an UltraPager.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public UltraPagerContentControl ContentControl
        {
            get
            {
                return this.contentControl;
            }
            // Unhooking comes before replacing the field, so the handlers come off the old control
            // and not the new one. The new control then receives this object's orientation and
            // position, and the scrolled control is cached from it.
            set
            {
                this.UnhookContentControl();

                this.contentControl = value;
                this.control = null;

                this.HookContentControl();

                if (this.ContentControl != null)
                {
                    this.ContentControl.Orientation = this.Orientation;
                    this.ContentControl.Position = this.Position;
                    this.control = this.ContentControl.ControlToScroll;
                }
            }
        }

        /// <summary>
        /// The maximum scroll position of the UltraPagerContentControl, if any.
        /// </summary>
        internal int MaximumScrollPosition
        {
            // With no content control there is no upper bound, so int.MaxValue is returned.
            get
            {
                //If we are not showing an UltraPagerContentControl
                if (this.ContentControl == null)
                    return int.MaxValue;
                
                return this.ContentControl.MaxScrollPosition;
            }
        }

        #endregion // ContentControl

        #region DisplayStyle

        /// <summary>
        /// Returns null for OfficeXP. The colour properties below then fall back to system and XP
        /// colours.
        /// </summary>
        private MicrosoftColorTable ColorTable
        {
            get
            {
                if (this.IsVisualStudio2005)
                    return VisualStudio2005ColorTable.Colors;

                if (this.IsOffice2003)
                    return Office2003ColorTable.Colors;

                return null;
            }
        }

        private bool IsVisualStudio2005
        {
            get
            {
                return this.displayStyle == PagerDisplayStyle.VisualStudio2005;
            }
        }

        private bool IsOffice2003
        {
            get
            {
                return this.displayStyle == PagerDisplayStyle.Office2003;
            }
        }

        private bool IsOfficeXP
        {
            get
            {
                return this.displayStyle == PagerDisplayStyle.OfficeXP;
            }
        }

        private Color TaskPaneScrollButtonColor
        {
            get
            {
                if (this.ColorTable != null)
                    return this.ColorTable.TaskPaneScrollButton;

                return SystemColors.Control;
            }
        }

        private Color TaskPaneScrollButtonBorderColor
        {
            get
            {
                if (this.ColorTable != null)
                    return this.ColorTable.TaskPaneScrollButtonBorder;

                return SystemColors.ControlDark;
            }
        }

        private Color HotTrackTaskPaneScrollButtonColor
        {
            get
            {
                if (this.ColorTable != null)
                    return this.ColorTable.HighlightTaskPaneScrollButton;

                // OfficeXP has no separate hot-track colour, so it reuses the normal button
                // colour.
                if (this.DisplayStyle == PagerDisplayStyle.OfficeXP)
                    return this.TaskPaneScrollButtonColor;

                return XPItemColor.HighlightMouseOver;
            }
        }

        private Color HotTrackTaskPaneScrollButtonBorderColor
        {
            get
            {
                if (this.ColorTable != null)
                    return this.ColorTable.HighlightTaskPaneScrollButtonBorder;

                if (DisplayStyle == PagerDisplayStyle.OfficeXP)
                    return this.TaskPaneScrollButtonBorderColor;

                return XPItemColor.HighlightBorder;
            }
        }

        /// <summary>
        /// The display style for the pager
        /// </summary>
        [LocalizedDescription(SR.LD_PagerInfo_P_DisplayStyle)]
        [LocalizedCategory(SR.LC_Appearance)]
        [DefaultValue(DisplayStyleDefault)]
        public PagerDisplayStyle DisplayStyle
        {
            get
            {
                return this.displayStyle;
            }
            set
            {
                if (value == this.displayStyle)
                    return;

                // Verify that the enum value is valid.
                PagerInfo.VerifyIsValidEnum(typeof(PagerDisplayStyle), (int)value);

                this.displayStyle = value;

                this.NotifyPropChange(PagerInfoPropertyIds.DisplayStyle);
            }
        }
#endregion // DisplayStyle

        #region ActiveElement

        internal PagerUIElement ActiveElement
        {
            get
            {
                return this.activeElement; 
            }
            set
            {
                this.activeElement = value;
            }
        }

        #endregion //ActiveElement
        # region ScrollButtonResolveCallback

        /// <summary>
        /// Returns or sets the callback used to resolve properties at runtime.
        /// </summary>
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public ResolveAppearanceCallback ScrollButtonResolveCallback
        {
            get
            {
                return this.scrollButtonResolveCallback;
            }
            set
            {
                this.scrollButtonResolveCallback = value;
            }
        }

        #endregion // ScrollButtonResolveCallback

        # region HotTrackScrollButtonResolveCallback

        /// <summary>
        /// Returns or sets the callback used to resolve properties at runtime.
        /// </summary>
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public ResolveAppearanceCallback HotTrackScrollButtonResolveCallback
        {
            get
            {
                return this.hotTrackScrollButtonResolveCallback;
            }
            set
            {
                this.hotTrackScrollButtonResolveCallback = value;
            }
        }

        #endregion // HotTrackScrollButtonResolveCallback

        #region Private Methods

        private void UnhookContentControl()
        {
            if (this.contentControl == null)
                return;

            this.contentControl.PositionChanged -= new EventHandler(this.OnContentControlPositionChanged);
            this.contentControl.ControlToScrollChanged -= new EventHandler(this.OnContentControlContainedControlChanged);
            this.contentControl.MaxScrollPositionChanged -= new EventHandler(this.OnContentControlMaxScrollPositionChanged);
        }

        private void HookContentControl()
        {
            if (this.contentControl == null)
                return;

            this.contentControl.PositionChanged += new EventHandler(this.OnContentControlPositionChanged);
            this.contentControl.ControlToScrollChanged += new EventHandler(this.OnContentControlContainedControlChanged);
            this.contentControl.MaxScrollPositionChanged += new EventHandler(this.OnContentControlMaxScrollPositionChanged);
        }

        /// <summary>
        /// Explicit content area appearance settings are merged first. Text that is still unset is
        /// then centred both ways, and the handled flags are cleared.
        /// </summary>
        internal void ResolveContentAreaAppearance(ref AppearanceData appearance, ref AppearancePropFlags requestedProps)
        {
            if (this.HasContentAreaAppearance)
            {
                this.ContentAreaAppearance.MergeData(ref appearance, ref requestedProps);
            }

            if (ShouldSetAppearanceProperty(ref appearance, ref requestedProps, AppearancePropFlags.TextHAlign))
            {
                appearance.TextHAlign = HAlign.Center;
                requestedProps &= ~AppearancePropFlags.TextHAlign;
            }

            if (ShouldSetAppearanceProperty(ref appearance, ref requestedProps, AppearancePropFlags.TextVAlign))
            {
                appearance.TextVAlign = VAlign.Middle;
                requestedProps &= ~AppearancePropFlags.TextVAlign;
            }
        }

        /// <summary>
        /// Resolution order, first value wins: hot-track callback, hot-track appearance, hot-track
        /// colour defaults (hot-tracked state only), then the normal callback, the normal
        /// appearance and the normal colour defaults. The hot-track steps come first so that they
        /// take priority over the normal settings.
        /// </summary>
        internal void ResolveScrollButtonAppearance(UIElementButtonState state, ref AppearanceData appearance, ref AppearancePropFlags requestedProps)
        {
            if ((state & UIElementButtonState.HotTracked) != 0)
            {
                if (this.hotTrackScrollButtonResolveCallback != null)
                {
                    this.hotTrackScrollButtonResolveCallback(ref appearance, ref requestedProps);
                }

                if (this.HasHotTrackScrollButtonAppearance)
                {
                    this.HotTrackScrollButtonAppearance.MergeData(ref appearance, ref requestedProps);
                }

                if (ShouldSetAppearanceProperty(ref appearance, ref requestedProps, AppearancePropFlags.BackColor))
                {
                    appearance.BackColor = HotTrackTaskPaneScrollButtonColor;
                    requestedProps &= ~AppearancePropFlags.BackColor;
                }

                if (ShouldSetAppearanceProperty(ref appearance, ref requestedProps, AppearancePropFlags.BorderColor))
                {
                    appearance.BorderColor = HotTrackTaskPaneScrollButtonBorderColor;
                    requestedProps &= ~AppearancePropFlags.BorderColor;
                }
            }

            if (this.scrollButtonResolveCallback != null)
            {
                this.scrollButtonResolveCallback(ref appearance, ref requestedProps);
            }

            if (this.HasScrollButtonAppearance)
            {
                this.ScrollButtonAppearance.MergeData(ref appearance, ref requestedProps);
            }

            if (ShouldSetAppearanceProperty(ref appearance, ref requestedProps, AppearancePropFlags.BackColor))
            {
                appearance.BackColor = TaskPaneScrollButtonColor;
                requestedProps &= ~AppearancePropFlags.BackColor;
            }

            if (ShouldSetAppearanceProperty(ref appearance, ref requestedProps, AppearancePropFlags.BorderColor))
            {
                appearance.BorderColor = TaskPaneScrollButtonBorderColor;
                requestedProps &= ~AppearancePropFlags.BorderColor;
            }

            // When alpha is still unresolved, themed drawing is set to use the appearance's alpha
            // level.
            if (ShouldSetAppearanceProperty(ref appearance, ref requestedProps, AppearancePropFlags.AlphaLevel))
            {
                appearance.ThemedElementAlpha = Alpha.UseAlphaLevel;
                requestedProps &= ~AppearancePropFlags.AlphaLevel;
            }
        }

        #region AppearanceHolder methods

        private void CreateAppearanceHolder(ref AppearanceHolder appearanceHolder)
        {
            if (appearanceHolder == null)
            {
                appearanceHolder = new AppearanceHolder();
                appearanceHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
            }
        }

        /// <summary>
        /// The holder is created on demand. The appearance is reassigned only when it actually
        /// differs, which avoids needless change churn.
        /// </summary>
        private void SetAppearanceHolder(ref AppearanceHolder appearanceHolder, AppearanceBase value)
        {
            if (appearanceHolder == null ||
                !appearanceHolder.HasAppearance ||
                value != appearanceHolder.Appearance)
            {
                if (appearanceHolder == null)
                    this.CreateAppearanceHolder(ref appearanceHolder);
                appearanceHolder.Appearance = value;
            }
        }

        /// <summary>
        /// The handler is detached before Reset, so the reset does not bubble a change notification
        /// into this object while it is being disposed.
        /// </summary>
        private void DisposeAppearanceHolder(ref AppearanceHolder appearanceHolder)
        {
            if (appearanceHolder != null)
            {
                appearanceHolder.SubObjectPropChanged -= this.SubObjectPropChangeHandler;
                appearanceHolder.Reset();
                appearanceHolder = null;
            }
        }

        #endregion //AppearanceHolder methods

        protected override void OnDispose()
        {
            this.DisposeAppearanceHolder(ref this.contentAreaAppearanceHolder);
            this.DisposeAppearanceHolder(ref this.hotTrackScrollButtonAppearanceHolder);
            this.DisposeAppearanceHolder(ref this.scrollButtonAppearanceHolder);

            base.OnDispose();
        }

        /// <summary>
        /// A change inside one of the three appearances is reported under that appearance's own
        /// property id. Other sources go to the base class.
        /// </summary>
        protected override void OnSubObjectPropChanged(PropChangeInfo propChangeInfo)
        {
            if (this.HasContentAreaAppearance && this.contentAreaAppearanceHolder.RootAppearance == propChangeInfo.Source)
                this.NotifyPropChange(PagerInfoPropertyIds.ContentAreaAppearance, propChangeInfo);
            else
    		if ( this.HasScrollButtonAppearance && this.scrollButtonAppearanceHolder.RootAppearance == propChangeInfo.Source )
				this.NotifyPropChange( PagerInfoPropertyIds.ScrollButtonAppearance, propChangeInfo );
			else
    		if ( this.HasHotTrackScrollButtonAppearance && this.hotTrackScrollButtonAppearanceHolder.RootAppearance == propChangeInfo.Source )
				this.NotifyPropChange( PagerInfoPropertyIds.HotTrackScrollButtonAppearance, propChangeInfo );
			else				
				base.OnSubObjectPropChanged( propChangeInfo );
		}

		/// <summary>
		/// Determines whether the <see cref="PagerInfo"/> instance appears to be in its default state and therefore should not be 
		/// serialized. If this method returns <b>true</b> then the specified instance was not modified by the user and it's
		/// settings can be recreated by new instance without needing to be persisted. This method is called by Infragistics'
		/// Shared.ObjectPersistence component if a given object's serialization
		/// visibility is set to DesignerSerializationVisibility.Visible. The easiest way to set a property to Visible is
		/// to add an attribute <b>[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]</b> above the
		/// property declaration. Note that this method is not checked in Win Forms designers because when a property has
		/// a <b>ShouldSerialize</b> method, the designer will not persist the property.
		/// </summary>
		/// <returns>A value indicating whether the object needs to be serialized</returns>
        public bool ShouldSerialize()
        {
            // Returns true when any appearance or tag needs saving, or any simple property differs
            // from its default.
            return (this.ShouldSerializeContentAreaAppearance() ||
                this.ShouldSerializeHotTrackScrollButtonAppearance() ||
                this.ShouldSerializeScrollButtonAppearance() ||
                this.ShouldSerializeTag() ||

                !this.autoScroll ||
                this.borderStyle != Infragistics.Win.UIElementBorderStyle.Default ||
                this.buttonExtent != (int)ButtonExtentDefault ||
                this.buttonStyle != UIElementButtonStyle.Default ||
                this.contentAreaBorderStyle != UIElementBorderStyle.Default ||
                this.displayStyle != DisplayStyleDefault ||
                this.orientation != OrientationDefault ||
                this.position != PositionDefault ||
                this.scrollIncrement != (int)ScrollIncrementDefault);
        }

		/// <summary>
        /// Resets the <see cref="PagerInfo"/> to its default state. This method is called to reset every property
        /// on the instance back to it's original state. Generally this means the properties will appear to have
        /// values of Default, True, False, 0 and Empty but it is up to the implementation to define those defaults.
		/// </summary>
		public void Reset()
		{
            // The setters are used instead of assigning the fields. Each reset therefore goes
            // through validation, notification and content-control syncing.
            this.ResetContentAreaAppearance();
            this.ResetHotTrackScrollButtonAppearance();
            this.ResetScrollButtonAppearance();
            this.ResetTag();

            this.AutoScroll = PagerInfo.AutoScrollDefault;
            this.BorderStyle = UIElementBorderStyle.Default;
            this.ButtonExtent = (int)PagerInfo.ButtonExtentDefault;
            this.ButtonStyle = UIElementButtonStyle.Default;
            this.ContentAreaBorderStyle = UIElementBorderStyle.Default;
            this.DisplayStyle = PagerInfo.DisplayStyleDefault;
            this.Orientation = PagerInfo.OrientationDefault;
            // Going through Position routes this through SetPosition, so the reset to 0 notifies
            // and syncs the content control.
            this.Position = PagerInfo.PositionDefault;
            this.ScrollIncrement = (int)PagerInfo.ScrollIncrementDefault;
		}

		#region VerifyIsValidEnum

		/// <summary>
		/// Throws InvalidEnumArgumentException for values that are not named members. Flags
		/// combinations count as undefined.
		/// </summary>
		private static void VerifyIsValidEnum( Type enumType, int value )
		{
			if ( Enum.IsDefined( enumType, value ) == false )
				throw new InvalidEnumArgumentException( "value", value, enumType );
		}

		#endregion // VerifyIsValidEnum

        #region SetPosition

        /// <summary>
        /// Clamps newPosition into the range 0 to the content control's maximum, then stores it.
        /// Notify is false when this is called during layout, so that positioning does not trigger
        /// a redraw loop. A notification is raised only if the stored value actually changed.
        /// </summary>
        private void SetPosition(int newPosition, bool notify)
        {
            //Do nothing if the values are the same
            if (this.position == newPosition)
                return;

            int oldPosition = this.position;

            //Without a control, the scroll doesn't save the value in our cache
            if (this.Control == null)
            {
                //However, we still have to save it
                this.position = newPosition;

                return;
            }

            //Get the maximum scroll position from the UltraPagerContentControl
            if (this.ContentControl!= null)
            {
                int maxScrollPosition = this.ContentControl.GetMaxScrollPosition(this.Control);

                //Don't allow the newPosition to exceed this value
                newPosition = Math.Min(maxScrollPosition, newPosition);
            }

            //Don't allow the newPosition to go negative
            newPosition = Math.Max(0, newPosition);

            //Save the new position
            this.position = newPosition;

            //UltraPagerContentControl is responsible for showing the ContainedControl 
            //at the correct 'Position'.  If Control != null then there is an 
            //UltraPagerContentControl as well
            //If we are showing the UltraPagerContentControl
            if (this.ContentControl != null)
            {
                //Ensure that the contentControl.Position == PagerInfo.Position
                this.ContentControl.Position = newPosition;

                //Get the position because the control may have moved it
                this.position = this.ContentControl.Position;
            }

            //Notify the control of the change so that it is dirty, force it to be redrawn, and fire the
            // PagerInfoChanged event
            if ( notify && oldPosition != this.Position )
				this.NotifyPropChange( PagerInfoPropertyIds.Position );
		}

        #endregion // SetPosition 

        #region IsScrollButtonVisible

        /// <summary>
        /// Decides whether the leading (leftTop) or trailing scroll button shows. The leading
        /// button shows whenever Position is above 0. The trailing button shows only while content
        /// remains past the visible area. With no scrolled control, neither button shows.
        /// </summary>
        internal bool IsScrollButtonVisible(bool leftTop, Size sizeAvailable, bool isFlatMode)
        {
            if (this.Control == null)
                return false;

            if (leftTop)
                return this.Position > 0;

            int totalDisplaySize;
            if (this.Orientation == Orientation.Vertical)
                totalDisplaySize = this.Control.Height;
            else
                totalDisplaySize = this.Control.Width;

            UIElementBorderStyle borderStyle = DrawUtility.AdjustBorderStyle(this.ContentAreaBorderStyleResolved, isFlatMode);
            UIElementBorderWidths borderWidths = DrawUtility.CalculateBorderWidths(borderStyle, Border3DSide.All, null);

            // The content-area border eats into the space for the scrolled control. Both axes are
            // reduced here, because sizeAvailable is a copy and the caller's Size is untouched.
            sizeAvailable.Width -= (borderWidths.Left + borderWidths.Right);
            sizeAvailable.Height -= (borderWidths.Top + borderWidths.Bottom);

            //Account for the leftTop button to reduce the size
            if (this.IsScrollButtonVisible(true, sizeAvailable, isFlatMode))
            {
                if (this.Orientation == Orientation.Vertical) sizeAvailable.Height -= this.ButtonExtentResolved;
                else sizeAvailable.Width -= this.ButtonExtentResolved;
            }

            int availableDisplaySize;
            if (this.Orientation == Orientation.Vertical)
                availableDisplaySize = sizeAvailable.Height;
            else
                availableDisplaySize = sizeAvailable.Width;

            //If all the controls and space can fit
            if (availableDisplaySize >= (totalDisplaySize - this.Position))
            {
                //Don't display any button
                return false;
            }

            //If the downButton button wouldn't provide enough scrolling to make the control fit into the area
            if ((this.Position > 0) &&
                (((totalDisplaySize - (availableDisplaySize + this.Position)) <= this.ButtonExtentResolved)))
                return false;

            return true;
        }

        #endregion // IsScrollButtonVisible

        #region Event handlers

        /// <summary>
        /// Called when the content control moves itself, for example when focus moves inside it.
        /// The new position is copied back into Position, which clamps it and can raise a change
        /// notification.
        /// </summary>
        private void OnContentControlPositionChanged(object sender, EventArgs e)
        {
            int position = this.ContentControl.Position;

            //UltraPagerContentControl will move to the top and left of the contained control
            //and not allow arror key movement into the scrollbuttons.
            //We want to modify this behavior in the case of a negative position differential
            //less than or equal to the width of the scroll buttons.
            //Thus, when position is being updated, we're going to check for the existance 
            //of the scroll buttons and try to preserve it's location.
            if (position < this.Position)
            {
                if (position <= this.ButtonExtentResolved)
                    position = 0;
            }
            
            //Set the new position
            this.Position = position;
        }

        private void OnContentControlContainedControlChanged(object sender, EventArgs e)
        {
            //Reset our cached Control
            this.control = this.ContentControl.ControlToScroll;

            //If the control is null
            if (this.control == null)
            {
                //Reset the current position
                this.SetPosition(0, true);
            }

            //Raise the change event and set things dirty
            this.OnPositionInfoChanged(EventArgs.Empty);
        }

        private void OnContentControlMaxScrollPositionChanged(object sender, EventArgs e)
        {
            this.OnPositionInfoChanged(EventArgs.Empty);
        }

        /// <summary>
        /// Works out the target position for a scroll button click, then raises Scrolling, which
        /// can cancel the move. Position is set and Scrolled is raised only if the target differs
        /// from the current position.
        /// </summary>
        internal void ProcessScrollButtonClick(PagerScrollButtonUIElement scrollButton)
        {
            if (scrollButton == null)
                return;

            int newPosition = this.Position;
            bool moveBack = false; //Whether we are moving back or forward
            switch (scrollButton.ScrollButtonType)
            {
                case ScrollButton.Up:
                case ScrollButton.Left:
                    newPosition -= this.ScrollIncrementResolved;
                    break;
                case ScrollButton.Down:
                case ScrollButton.Right:
                    // The moveBack flag is true for forward (Down/Right) moves. It is used only to
                    // skip the snap-to-zero rule below.
                    moveBack = true;
                    // The first forward step from near the start jumps past the area the leading
                    // button will cover. Example: extent 20, increment 20, Position 0 gives a new
                    // position of 40, not 20.
                    if (this.Position < this.ButtonExtentResolved)
                        newPosition = this.ButtonExtentResolved + this.ScrollIncrementResolved;
                    else
                        newPosition += this.ScrollIncrementResolved;
                    break;
            }
            
            int firstScrollPosition = this.ButtonExtentResolved;

            //If moving up, and we would make the difference at zero
            // or have a gap less than the scroll button extent
            if ((!moveBack) && (newPosition <= firstScrollPosition))
            {
                //Move all the way to 0
                newPosition = 0;
            }

            if (newPosition != this.Position)
            {
                CancelEventArgs cancelArgs = new CancelEventArgs();
                this.OnScrolling( cancelArgs );
                if (cancelArgs.Cancel)
                    return;

                this.Position = newPosition;
                this.OnScrolled(EventArgs.Empty);
            }
        }

        #endregion // Event handlers

        #region ShouldSetAppearnceProperty

        /// <summary>
        /// A property is filled in only when no earlier source has set it and the caller asked for
        /// it. Callers then clear the flag, so later sources skip it.
        /// </summary>
        internal static bool ShouldSetAppearanceProperty(ref AppearanceData appearance, 
            ref AppearancePropFlags requestedProps,
            AppearancePropFlags appearanceProperty)
        {
            if (appearance.HasPropertyBeenSet(appearanceProperty))
                return false;

            return (requestedProps & appearanceProperty) == appearanceProperty;
        }

        #endregion // ShouldSetAppearnceProperty

        #region Event Management

        #region PositionInfoChanged

        internal event EventHandler PositionInfoChanged; 

		internal void OnPositionInfoChanged( EventArgs e )
		{
            //If the scroll area is visible, then dirty the scroll area RECT as well
            if (this.activeElement != null &&
                this.activeElement.Parent != null)
                this.DirtyElements(true, true, true);
			
			if ( this.PositionInfoChanged != null )
				this.PositionInfoChanged( this, e );
		}

        /// <summary>
        /// The parent flag picks the active element's parent instead of the element itself. Nothing
        /// happens when there is no active element.
        /// </summary>
        private void DirtyElements(bool parent, bool invalidate, bool verify)
        {
            if (this.activeElement == null)
                return;

            UIElement uiElement = parent ? this.activeElement.Parent : this.activeElement;

            if (uiElement != null)
            {
                uiElement.DirtyChildElements(invalidate);

                if (verify)
                    uiElement.VerifyChildElements();
            }
        }

        #endregion // PositionInfoChanged

        #region NotifyPagerPropChange

        /// <summary>
        /// Position changes only mark child elements dirty without invalidating, which is cheaper
        /// for a scroll. An orientation change resizes the content control to the element's inner
        /// rect. Visual property changes also repaint the content control, but only once its handle
        /// exists, because Invalidate would otherwise have nothing to paint.
        /// </summary>
        protected override void OnObjectPropChanged(PropChangeInfo propChangeInfo)
        {
            if (propChangeInfo.PropId is PagerInfoPropertyIds)
            {
                switch ((PagerInfoPropertyIds)propChangeInfo.PropId)
                {
                    case PagerInfoPropertyIds.Position:
                        this.DirtyElements(false, false, false);
                        break;
                    case PagerInfoPropertyIds.Orientation:
                        {
                            if (this.ContentControl != null && ActiveElement != null)
                            {
                                this.ContentControl.Bounds = ActiveElement.RectInsideBorders;
                                this.DirtyElements(false, true, false);
                            }
                            break;
                        }
                    case PagerInfoPropertyIds.ScrollButtonAppearance:
                    case PagerInfoPropertyIds.HotTrackScrollButtonAppearance:
                    case PagerInfoPropertyIds.ContentAreaAppearance:
                    case PagerInfoPropertyIds.ButtonExtent:
                    case PagerInfoPropertyIds.BorderStyle:
                    case PagerInfoPropertyIds.ContentAreaBorderStyle:
                    case PagerInfoPropertyIds.ButtonStyle:
                    case PagerInfoPropertyIds.DisplayStyle:
                        {
                            this.DirtyElements(false, true, false);
                            if (this.ContentControl != null && this.ContentControl.IsHandleCreated)
                                this.ContentControl.Invalidate();
                            break;
                        }
            }
            }
            //Call base method.
            base.OnObjectPropChanged(propChangeInfo);
        }

        #endregion // NotifyPagerPropChange

        #region Scrolling

        internal event CancelEventHandler Scrolling;

		internal void OnScrolling( CancelEventArgs e )
		{
			if ( this.Scrolling != null )
				this.Scrolling( this, e );
		}

		#endregion // Scrolling

        #region Scrolled

        internal event EventHandler Scrolled;

        internal void OnScrolled(EventArgs e)
        {
            if (this.Scrolled != null)
                this.Scrolled( this, e );
        }

        #endregion // Scrolled

        #region PagerControlResize

        internal event PagerControlResizeEventHandler PagerControlResize;

		private void OnPagerControlResize( PagerControlResizeEventArgs e )
		{
			if ( this.PagerControlResize != null )
				this.PagerControlResize( this, e );
		}

		#endregion // PagerControlResize

		#region PaintContentArea

		internal event PaintEventHandler PaintContentArea = null;

		private void OnPaintContentArea(PaintEventArgs e)
		{
			if ( this.PaintContentArea != null )
				this.PaintContentArea( this, e );
		}

		#endregion // PaintContentArea

		#endregion // Event Management

		#endregion // Private Methods

		#region Internal Methods

        #region BeforePositionPagerElements

        /// <summary>
        /// Runs before layout. It sizes the scrolled control so its cross-axis dimension matches
        /// the pager element, then lets PagerControlResize handlers override the size. Calls for
        /// any element other than ActiveElement are ignored.
        /// </summary>
        internal void BeforePositionPagerElements( PagerUIElement pagerElement )
        {
	        //Guard against getting notifications for some other UIElement
	        if ( pagerElement != this.ActiveElement )
		        return;

	        //If the ContainedControl is not set, then this method does nothing
	        if ( this.Control == null ) 
		        return;

	        //Get the available size
	        Size sizeAvailable = pagerElement.Rect.Size;

	        //Get the size of the ContainedControl
	        Size sizeControl = this.Control.Size;
	        if ( this.Orientation == Orientation.Vertical )
	        {
		        //Set the width of the ContainedControl to be the available width
		        sizeControl.Width = sizeAvailable.Width;
	        }
	        else
	        {
		        //Set the height of the ContainedControl to be the available height
		        sizeControl.Height = sizeAvailable.Height;
	        }

            // The cross-axis size changes when the pager element is resized. Comparing it against
            // the last calculated size forces a fresh pass even when the available size matches
            // the cached one.
            bool controlSizeAffectsScrollButtons = this.Orientation == Orientation.Vertical ? 
                sizeControl.Width != this.lastResizeCalculatedSize.Width : 
                sizeControl.Height != this.lastResizeCalculatedSize.Height; 

	        //If this is the same as the last request, then do nothing
	        if ( (sizeAvailable == this.lastResizeAvailableSize) &&
                 !controlSizeAffectsScrollButtons &&
		         (this.lastResizeHashCode == this.Control.GetHashCode()) )
		        return;

	        //Save off the sizes for next time
	        this.lastResizeAvailableSize = sizeAvailable;
	        // The pre-event size is cached, not e.NewControlSize. The next comparison is therefore
	        // made against what this method computed, not what handlers chose.
	        this.lastResizeCalculatedSize = sizeControl;
	        this.lastResizeHashCode = this.Control.GetHashCode();

            //Allow the sizing of the ContainedControl to be customized
	        PagerControlResizeEventArgs e = new PagerControlResizeEventArgs( this.Orientation, sizeAvailable, sizeControl, this.Control );
	        this.OnPagerControlResize( e );

	        //Now reset the size of the ContainedControl
            this.Control.Size = e.NewControlSize;

            //If the size of the contained control is shrunk to be smaller than the available space, don't allow scrolling
            if (this.Orientation == Orientation.Horizontal &&
                this.Control.Width <= sizeAvailable.Width)
            {
                this.SetPosition(0, false);
                return;
            }
            
            if (this.Orientation == Orientation.Vertical &&
                this.Control.Height <= sizeAvailable.Height)
            {
                this.SetPosition(0, false);
            }
        }

        #endregion // BeforePositionPagerElements

        #region DrawContentArea

        /// <summary>
        /// A content control paints its own content area. The PaintContentArea event is raised only
        /// when there is no content control.
        /// </summary>
        internal void DrawContentArea(ref UIElementDrawParams drawParams)
        {
            if (this.ContentControl != null)
                return;

            this.OnPaintContentArea( new PaintEventArgs( drawParams.Graphics, drawParams.InvalidRect ) );
        }

        #endregion // DrawContentArea

		#endregion // Internal Methods
    }
	#endregion // PagerInfo
}
