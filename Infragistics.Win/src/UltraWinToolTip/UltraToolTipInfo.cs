using System;
using System.ComponentModel;
using System.ComponentModel.Design.Serialization;
using System.Drawing.Design;
using Infragistics.Shared;
using Infragistics.Win.Design;

namespace Infragistics.Win.UltraWinToolTip
{
    /// <summary>
    /// Class which defines the tooltip for a UIElement.
    /// </summary>
    [TypeConverter(typeof(UltraToolTipInfoConverter))]
    public class UltraToolTipInfo : SubObjectBase
    {
        #region Private Members

        private UltraToolTipManager ultraToolTipManager = null;
        private AppearanceHolder appearanceHolder = null;
        private AppearanceHolder toolTipTitleAppearanceHolder = null;
        private string toolTipText = string.Empty;
        private ToolTipImage toolTipImage = ToolTipImage.Default;
        private string toolTipTitle = null;
        private DefaultableBoolean enabled = DefaultableBoolean.Default;
        #endregion

        #region Constructor
        /// <summary>
        /// Constructor for serialization purposes.
        /// </summary>
        public UltraToolTipInfo() : base()
        {
        }

        /// <summary>
        /// Constructor for serialization purposes.
        /// </summary>
        public UltraToolTipInfo(string toolTipText, ToolTipImage toolTipImage, string toolTipTitle, DefaultableBoolean enabled) : this()
        {
            // The four arguments match the order the type converter emits in its
            // InstanceDescriptor, so generated designer code round-trips through this constructor.
            // A null text is stored as given here, unlike the ToolTipText setter, so
            // ShouldSerializeToolTipText would throw on such an instance.
            this.toolTipText = toolTipText;
            this.toolTipImage = toolTipImage;
            this.toolTipTitle = toolTipTitle;
            this.enabled = enabled;
        }
        #endregion

        #region Appearance
		/// <summary>
		/// Returns or sets the appearance object that determines the formatting properties used to display tooltip.
		/// </summary>
		/// <remarks>
		/// <p class="body">The <b>Appearance</b> property is used to specify the attributes such as bakcolor, forecolor, image, border style, image position, image hAlign, image vAlign, image background scaling, image background alpha for the tooltip when it is displayed. If a custom appearance is not set for the tooltip then the default system tooltip appearance is used.</p>
		/// </remarks>
		[LocalizedCategory("LC_Appearance"), LocalizedDescription("LD_UltraToolTip_P_Appearance")]
		public AppearanceBase Appearance
		{
			get
			{
				// The holder is created lazily on first read so that an untouched tooltip carries
				// no appearance; merely reading the property creates the holder, but HasAppearance
				// stays false until an appearance is actually assigned.
				if (appearanceHolder == null)
				{
					appearanceHolder = new AppearanceHolder();
					// Hooking the holder's change event is what lets edits inside the appearance
					// bubble up through OnSubObjectPropChanged; a holder created without this hook
					// would change silently.
					appearanceHolder.SubObjectPropChanged += new PropChangeEventHandler(SubObjectPropChangeHandler);
				}
				return appearanceHolder.Appearance;
			}

			set
			{
				// The assignment is skipped only when a holder already holds this same appearance,
				// which avoids a redundant change notification; the first assignment always goes
				// through even if it equals the default.
				if (appearanceHolder == null ||
					appearanceHolder.HasAppearance == false ||
					!(value == appearanceHolder.Appearance))
				{
					if (appearanceHolder == null)
					{
						appearanceHolder = new AppearanceHolder();
						appearanceHolder.SubObjectPropChanged += new PropChangeEventHandler(SubObjectPropChangeHandler);
					}

					appearanceHolder.Appearance =  value;

					this.NotifyPropChange(ToolTipPropertyIds.Appearance);
				}
			}
		}

		internal bool HasAppearance
		{
			get
			{
				return appearanceHolder != null && appearanceHolder.HasAppearance;
			}
		}

		/// <summary>
		/// Indicates whether the <see cref="Appearance"/> should be persisted.
		/// </summary>
		/// <returns>True if the appearance should be persisted.</returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public bool ShouldSerializeAppearance()
		{
			// Both checks are needed: a holder can exist with no appearance, and an assigned
			// appearance can still hold nothing worth writing to generated code.
			return HasAppearance && appearanceHolder.ShouldSerialize();
		}

		/// <summary>
		/// Resets the <see cref="Appearance"/> to its default (unset) value.
		/// </summary>
		/// <seealso cref="Appearance"/>
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		public void ResetAppearance()
		{
			// Resetting is a no-op when nothing was assigned, so no change notification is raised
			// for an already default appearance.
			if (this.HasAppearance)
			{
				this.appearanceHolder.Reset();
				this.NotifyPropChange(ToolTipPropertyIds.Appearance);
			}
		}

        #endregion //Appearance

        #region Enabled

        /// <summary>
        /// Returns or sets whether the tooltip is Enabled or not.
        /// </summary>
        [LocalizedDescription("LD_UltraToolTip_P_Enabled")]
        [LocalizedCategory("LC_Behavior")]
        public DefaultableBoolean Enabled
        {
            get
            {
                return this.enabled;
            }

            set
            {
                // Notification fires only on a real change, so setting the same value twice raises
                // one event at most.
                if (this.enabled != value)
                {
                    this.enabled = value;
                    this.NotifyPropChange(ToolTipPropertyIds.Enabled);
                }
            }
        }

        /// <summary>
        /// Returns true if the 'Enabled' property should be serialized. False, otherwise.
        /// </summary>
        /// <returns>True if the 'Enabled' property should be serialized. False, otherwise.</returns>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public bool ShouldSerializeEnabled()
        {
            // Default is the unset state; only an explicit True or False is written out.
            return this.enabled != DefaultableBoolean.Default;
        }

        /// <summary>
        /// Resets the 'Enabled' property to its default value.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public void ResetEnabled()
        {
            this.Enabled = DefaultableBoolean.Default;
        }

        #endregion //Enabled

        #region ToolTipTitleAppearance
        /// <summary>
		/// Returns or sets the appearance object that determines the formatting properties used to display the title of the tooltip.
		/// </summary>
		/// <remarks>
		/// <p class="body">The <b>ToolTipTitleAppearance</b> property is used to specify the attributes such as backcolor, forecolor, fontdata etc. for the title portion of the tooltip.</p>
		/// </remarks>
		[LocalizedDescription("LD_UltraToolTip_P_ToolTipTitleAppearance")]
		[LocalizedCategory("LC_Appearance")]
		public AppearanceBase ToolTipTitleAppearance
		{
			get
			{
				// Same lazy-creation and event-hook rules as the Appearance getter, kept
				// separately so the title can be styled independently of the body.
				if (this.toolTipTitleAppearanceHolder == null)
				{
					this.toolTipTitleAppearanceHolder = new AppearanceHolder();
					this.toolTipTitleAppearanceHolder.SubObjectPropChanged += new PropChangeEventHandler(this.SubObjectPropChangeHandler);
				}
				return this.toolTipTitleAppearanceHolder.Appearance;
			}

			set
			{
				// Mirrors the Appearance setter: an identical appearance already held is not
				// reassigned and raises no notification.
				if ( this.toolTipTitleAppearanceHolder == null ||
						this.toolTipTitleAppearanceHolder.HasAppearance == false ||
						!(value == this.toolTipTitleAppearanceHolder.Appearance))
				{
					if (this.toolTipTitleAppearanceHolder == null)
					{
						this.toolTipTitleAppearanceHolder = new AppearanceHolder();
						this.toolTipTitleAppearanceHolder.SubObjectPropChanged += new PropChangeEventHandler(this.SubObjectPropChangeHandler);
					}

					this.toolTipTitleAppearanceHolder.Appearance =  value;

					this.NotifyPropChange(ToolTipPropertyIds.ToolTipTitleAppearance);
				}
			}
		}

		internal bool HasToolTipTitleAppearance
		{
			get
			{
				return this.toolTipTitleAppearanceHolder != null && this.toolTipTitleAppearanceHolder.HasAppearance;
			}
		}

		/// <summary>
		/// Indicates whether the <see cref="ToolTipTitleAppearance"/> should be persisted.
		/// </summary>
		/// <returns>True if the appearance should be persisted.</returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public bool ShouldSerializeToolTipTitleAppearance()
		{
			// Requires both an assigned appearance and a holder that reports something to persist.
			return this.HasToolTipTitleAppearance && this.toolTipTitleAppearanceHolder.ShouldSerialize();
		}

		/// <summary>
		/// Resets the <see cref="ToolTipTitleAppearance"/> to its default (unset) value.
		/// </summary>
		/// <seealso cref="ToolTipTitleAppearance"/>
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		public void ResetToolTipTitleAppearance()
		{
			if (this.HasToolTipTitleAppearance)
			{
				this.toolTipTitleAppearanceHolder.Reset();
				this.NotifyPropChange(ToolTipPropertyIds.ToolTipTitleAppearance);
			}
		}

		#endregion //ToolTipTitleAppearance

		#region ToolTipImage

		/// <summary>
		/// Returns or sets a value which indicates if to search the images collection of tooltip manager and display the image associated with the tooltip as the tooltip image.
		/// </summary>
		/// <remarks>
		/// <p class="body">If <b>ToolTipImage</b> property is set to <b>ToolTipImage.Custom</b> then the UltraToolTipManager looks in the associated ToolTipImages collection and chooses an image to display on the tooltip. To specify the image to display you should add images to the ToolTipImages collection of the UltraToolTipManager and setup this element to display the specific image(or logo) for the tooltip. This is particulary useful for applications employing templated multi-document interface where help is provided for each document. In such scenario you might want to display different images processing using image picture tools such as Infragistics ImageList to see 'Processing in Progress' So, to setup the ToolTipImage you should first specify an imageindex associated with an image that you want to display as the ToolTipImage and then under this property specify the ToolTipImage.Custom value so that the manager knows to show such an image.</p>
		/// </remarks>
		[LocalizedCategory("LC_Appearance"), LocalizedDescription("LD_UltraToolTip_P_ToolTipImage")]
		public ToolTipImage ToolTipImage
		{
			get
			{
				return this.toolTipImage;
			}

			set
			{
				if (toolTipImage != value)
				{
					toolTipImage = value;

					this.NotifyPropChange(ToolTipPropertyIds.ToolTipImage);
				}
			}
		}

		/// <summary>
		/// Indicates whether the <see cref="ToolTipImage"/> should be persisted.
		/// </summary>
		/// <returns>True if the <see cref="ToolTipImage"/> should be persisted.</returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public bool ShouldSerializeToolTipImage()
		{
			// Default means no image; any other value is persisted.
			return this.toolTipImage != ToolTipImage.Default;
		}

		/// <summary>
		/// Resets the <see cref="ToolTipImage"/> to its default (unset) value.
		/// </summary>
		/// <seealso cref="ToolTipImage"/>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetToolTipImage()
		{
			this.ToolTipImage = ToolTipImage.Default;
		}

		#endregion //ToolTipImage

		#region ToolTipTitle

		/// <summary>
		/// Returns or sets the tooltip title.
		/// </summary>
		/// <remarks>
		/// <p class="body">The <b>ToolTipTitle</b> property is used to specify the tooltip title that will appear at the top of the tooltip.</p>
		/// </remarks>
		[LocalizedCategory("LC_Appearance"), LocalizedDescription("LD_UltraToolTip_P_ToolTipTitle")]
        [Editor(typeof(MultiLineTextEditor),typeof(UITypeEditor))]
        public string ToolTipTitle
		{
			get
			{
				return this.toolTipTitle;
			}

			set
			{
				// Null is allowed for the title and is its unset state, unlike the text, which is
				// never null after the setter.
				if (this.toolTipTitle != value)
				{
					this.toolTipTitle = value;

					this.NotifyPropChange(ToolTipPropertyIds.ToolTipTitle);
				}
			}
		}

		/// <summary>
		/// Indicates whether the <see cref="ToolTipTitle"/> should be persisted.
		/// </summary>
		/// <returns>True if the <see cref="ToolTipTitle"/> should be persisted.</returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public bool ShouldSerializeToolTipTitle()
		{
			// An empty title is still persisted because only null counts as unset; for example ""
			// is written out while null is not.
			return this.toolTipTitle != null;
		}

		/// <summary>
		/// Resets the <see cref="ToolTipTitle"/> to its default (unset) value.
		/// </summary>
		/// <seealso cref="ToolTipTitle"/>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetToolTipTitle()
		{
			this.ToolTipTitle = null;
		}

		#endregion //ToolTipTitle

		#region ToolTipText

		/// <summary>
		/// Returns or sets the tooltip body text.
		/// </summary>
		/// <remarks>
		/// <p class="body">The <b>ToolTipText</b> property is used to specify the tooltip text.</p>
		/// </remarks>
		[LocalizedCategory("LC_Appearance"), LocalizedDescription("LD_UltraToolTip_P_ToolTipText")]
        [Editor(typeof(MultiLineTextEditor), typeof(UITypeEditor))]
        public string ToolTipText
		{
			get
			{
				return this.toolTipText;
			}

			set
			{
				if (this.toolTipText != value)
				{
                    // Null is turned into an empty string so ShouldSerializeToolTipText and
                    // ToString can read Length without a null check; the comparison above runs
                    // before this, so assigning null while the text is already empty still stores
                    // the empty string.
                    if (value == null)
                        value = string.Empty;
					this.toolTipText = value;

					this.NotifyPropChange(ToolTipPropertyIds.ToolTipText);
				}
			}
		}

		/// <summary>
		/// Indicates whether the <see cref="ToolTipText"/> should be persisted.
		/// </summary>
		/// <returns>True if the <see cref="ToolTipText"/> should be persisted.</returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public bool ShouldSerializeToolTipText()
		{
			// Empty text is treated as unset, so only non-empty text reaches generated code.
			return this.toolTipText.Length > 0;
		}

		/// <summary>
		/// Resets the <see cref="ToolTipText"/> to its default (unset) value.
		/// </summary>
		/// <seealso cref="ToolTipText"/>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetToolTipText()
		{
			// Goes through the property so a real change raises the ToolTipText notification.
			this.ToolTipText = string.Empty;
		}

        #endregion //ToolTipText

        #region UltraToolTip
        internal UltraToolTipManager UltraToolTip
		{
			get { return ultraToolTipManager; }
			set { ultraToolTipManager = value; }
		}
		#endregion //UltraToolTip

		#region OnSubObjectPropChanged
		/// <summary>
		/// This method is invoked as one of the super's methods as a result of calling it's own method. 
		/// We are overriding this method mainly to bubble the notifications to the control when the necessary contained objects are modified.
		/// </summary>
		/// <param name="propChange">Information about the change that happened</param>
		protected override void OnSubObjectPropChanged(PropChangeInfo propChange)
		{
			// A sub-object change is mapped back to the property whose root appearance raised it,
			// so listeners get the specific property id along with the original change details.
			if ( this.HasAppearance && propChange.Source == this.appearanceHolder.RootAppearance )
				this.NotifyPropChange( ToolTipPropertyIds.Appearance, propChange );

			if ( this.HasToolTipTitleAppearance && propChange.Source == this.toolTipTitleAppearanceHolder.RootAppearance )
				this.NotifyPropChange( ToolTipPropertyIds.ToolTipTitleAppearance, propChange );
		}
		#endregion //OnSubObjectPropChanged

		#region Utility Functions (Public)

		/// <summary>
		/// Indicates whether this object should be persisted.
		/// </summary>
		/// <returns>True if this instance should be persisted.</returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public bool ShouldSerialize()
		{
			// The object is persisted if any single property differs from its default, including
			// the Tag inherited from the base class.
			return 
				this.ShouldSerializeAppearance() ||
                this.ShouldSerializeToolTipImage() ||
                this.ShouldSerializeToolTipTitle() ||
                this.ShouldSerializeToolTipTitleAppearance() || 
                this.ShouldSerializeToolTipText() ||
                this.ShouldSerializeEnabled() ||
                this.ShouldSerializeTag(); 
		}

		/// <summary>
		/// Restores the property values to their default.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		internal void Reset()
		{
			// Each reset goes through the public reset methods so that every property that
			// actually changes raises its own notification.
			this.ResetAppearance();
            this.ResetToolTipImage();
            this.ResetToolTipTitle();
            this.ResetToolTipTitleAppearance();
            this.ResetToolTipText();
            this.ResetEnabled();
            this.ResetTag();
		}

		/// <summary>
		/// Returns a string representation of this instance.
		/// </summary>
		/// <returns>The return value is the 'ToolTipText' property if the text has been set.</returns>
		public override string ToString()
		{
			// An empty or unset text yields an empty string rather than a label with nothing after
			// it.
			if (this.ShouldSerializeToolTipText() == false)
				return string.Empty;

			return string.Format( "ToolTipText: {0}", this.toolTipText );
		}
        #endregion // Utility Functions (Public)

        #region UltraToolTipInfoConverter

        /// <summary>
        /// The type converter used by VS designers to serialize a UltraToolTipInfo
        /// </summary>
        public sealed class UltraToolTipInfoConverter : ExpandableObjectConverter
        {
            /// <summary>
            /// Returns whether this converter can convert the object to the specified type.
            /// </summary>
            /// <param name="context">A TypeDescriptorContext that provides a format context. </param>
            /// <param name="destinationType">A Type that represents the type you want to convert to. </param>
            /// <returns>True if this converter can perform the conversion; otherwise, false.</returns>
            public override bool CanConvertTo(ITypeDescriptorContext context, Type destinationType)
            {
                // Claiming InstanceDescriptor support is what lets the designer emit a constructor
                // call for this object instead of only expanding its properties.
                if (destinationType == typeof(InstanceDescriptor))
                {
                    return true;
                }
                else
                {
                    return base.CanConvertTo(context, destinationType);
                }
            }

            /// <summary>
            /// Converts the given value object to the specified type, using the specified context and culture information. 
            /// </summary>
            /// <param name="context">An ITypeDescriptorContext that provides a format context.</param>
            /// <param name="culture">A CultureInfo object. If null is passed, the current culture is assumed.</param>
            /// <param name="value">the Object to convert. </param>
            /// <param name="destinationType">The Type to convert the value parameter to. </param>
            /// <returns>An Object that represents the converted value.</returns>
            public override object ConvertTo(ITypeDescriptorContext context, System.Globalization.CultureInfo culture, object value, Type destinationType)
            {
                if (destinationType == typeof(InstanceDescriptor) && value is UltraToolTipInfo)
                {
                    UltraToolTipInfo ultraInfo = (UltraToolTipInfo)value;

                    Type[] paramTypes = new Type[] { typeof(string), typeof(ToolTipImage), typeof(string), typeof(DefaultableBoolean) };
                    // Only text, image, title and Enabled go into the constructor call;
                    // appearances and Tag are left to the designer's own property serialization.
                    // The value order must match paramTypes and the four-argument constructor.
                    object[] paramValues = new object[] { ultraInfo.ToolTipText, ultraInfo.ToolTipImage, ultraInfo.ToolTipTitle, ultraInfo.Enabled };

                    // Looking the constructor up on the runtime type means a derived type must
                    // also expose a matching four-argument public constructor.
                    System.Reflection.ConstructorInfo ctor = value.GetType().GetConstructor(paramTypes);
                    // The final false marks the descriptor as incomplete, so the designer goes on
                    // to serialize the remaining properties after the constructor call.
                    InstanceDescriptor id = new InstanceDescriptor(ctor, paramValues, false);
                    if (id != null)
                    {
                        return id;
                    }
                }

                // Any other destination type, or a value that is not an UltraToolTipInfo, falls
                // back to the base converter.
                return base.ConvertTo(context, culture, value, destinationType);
            }
        }
        #endregion //UltraToolTipInfoConverter
    }
}
