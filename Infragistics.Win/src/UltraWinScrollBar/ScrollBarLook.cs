using System;
using System.Drawing;
using System.Collections;
using System.ComponentModel;
using System.Windows.Forms;
using System.Runtime.Serialization;
using Infragistics.Shared;
using Infragistics.Shared.Serialization;

namespace Infragistics.Win.UltraWinScrollBar
{
	/// <summary>
	/// Class which exposes appearance properties for the parts of an <see cref="UltraScrollBar"/> control.
	/// </summary>
	[Serializable()]
	[TypeConverter(typeof(ScrollBarLookTypeConverter))]
	public partial class ScrollBarLook : SubObjectBase, ISerializable, IDeserializationCallback, ISupportPresets
	{
		const bool minMaxButtonsVisibleDefault						= false;
		const ScrollBarArrowStyle scrollBarArrowStyleDefault		= ScrollBarArrowStyle.OneAtEachEnd;

		private bool minMaxButtonsVisible							= ScrollBarLook.minMaxButtonsVisibleDefault;
		private ScrollBarArrowStyle scrollBarArrowStyle				= ScrollBarLook.scrollBarArrowStyleDefault;

		private AppearancesCollection appearances					= null;

		// Appearance holders
		//
		private AppearanceHolder appearanceHolder					= null;
		private AppearanceHolder buttonAppearanceHolder				= null;
		private AppearanceHolder thumbAppearanceHolder				= null;
		private AppearanceHolder trackAppearanceHolder				= null;
		private AppearanceHolder appearanceHorizontalHolder			= null;
		private AppearanceHolder appearanceVerticalHolder			= null;
		private AppearanceHolder buttonAppearanceHorizontalHolder	= null;
		private AppearanceHolder buttonAppearanceVerticalHolder		= null;
		private AppearanceHolder thumbAppearanceHorizontalHolder	= null;
		private AppearanceHolder thumbAppearanceVerticalHolder		= null;
		private AppearanceHolder trackAppearanceHorizontalHolder	= null;
		private AppearanceHolder trackAppearanceVerticalHolder		= null;


		private ResolveAppearanceCallback appearanceCallback				= null;
		private ResolveAppearanceCallback buttonAppearanceCallback			= null;
		private ResolveAppearanceCallback thumbAppearanceCallback			= null;
		private ResolveAppearanceCallback trackAppearanceCallback			= null;


	
		/// <summary>
		/// Constructor.
		/// </summary>
		public ScrollBarLook() : base()
		{
		}
		/// <summary>
		/// Constructor.
		/// </summary>
		public ScrollBarLook( AppearancesCollection appearances ) : base()
		{
			this.appearances = appearances;
		}

		#region Serialization Constructor

		/// <summary>
		/// Constructor used by deserialization engine for implementing the ISerializable interface.
		/// </summary>
		/// <param name="info">The SerializationInfo containing data for this <see cref="ScrollBarLook"/> instance.</param>
		/// <param name="context">The StreamingContext containing context information for deserialization.</param>
		protected ScrollBarLook(SerializationInfo info, StreamingContext context)
		{
			// Entries are matched by name, and unknown names are ignored. A missing entry leaves
			// the field at its initial value, so holders stay null and the primitives keep their
			// defaults.
			foreach( SerializationEntry entry in info )
			{
				switch ( entry.Name )
				{
					case "MinMaxButtonsVisible":
						// Goes through the property setter, so a change from the default is also
						// reported through NotifyPropChange.
						this.MinMaxButtonsVisible = (bool)Utils.DeserializeProperty( entry, typeof(bool), this.MinMaxButtonsVisible );
						break;
					case "ScrollBarArrowStyle":
						// Goes through the property setter, so an undefined enum value read from
						// the stream throws InvalidEnumArgumentException.
						this.ScrollBarArrowStyle = (ScrollBarArrowStyle)Utils.DeserializeProperty( entry, typeof(ScrollBarArrowStyle), this.ScrollBarArrowStyle );
						break;
					case "Appearance":
						// Holders are assigned straight to the fields without a
						// SubObjectPropChanged subscription. The subscription is added later in
						// OnDeserialization, once the object graph is complete.
						this.appearanceHolder = (AppearanceHolder)Utils.DeserializeProperty( entry, typeof(AppearanceHolder), this.appearanceHolder );
						break;
					case "AppearanceHorizontal":
						this.appearanceHorizontalHolder = (AppearanceHolder)Utils.DeserializeProperty( entry, typeof(AppearanceHolder), this.appearanceHorizontalHolder );
						break;
					case "AppearanceVertical":
						this.appearanceVerticalHolder = (AppearanceHolder)Utils.DeserializeProperty( entry, typeof(AppearanceHolder), this.appearanceVerticalHolder );
						break;
					case "ButtonAppearance":
						this.buttonAppearanceHolder = (AppearanceHolder)Utils.DeserializeProperty( entry, typeof(AppearanceHolder), this.buttonAppearanceHolder );
						break;
					case "ButtonAppearanceHorizontal":
						this.buttonAppearanceHorizontalHolder = (AppearanceHolder)Utils.DeserializeProperty( entry, typeof(AppearanceHolder), this.buttonAppearanceHorizontalHolder );
						break;
					case "ButtonAppearanceVertical":
						this.buttonAppearanceVerticalHolder = (AppearanceHolder)Utils.DeserializeProperty( entry, typeof(AppearanceHolder), this.buttonAppearanceVerticalHolder );
						break;
					case "ThumbAppearance":
						this.thumbAppearanceHolder = (AppearanceHolder)Utils.DeserializeProperty( entry, typeof(AppearanceHolder), this.thumbAppearanceHolder );
						break;
					case "ThumbAppearanceHorizontal":
						this.thumbAppearanceHorizontalHolder = (AppearanceHolder)Utils.DeserializeProperty( entry, typeof(AppearanceHolder), this.thumbAppearanceHorizontalHolder );
						break;
					case "ThumbAppearanceVertical":
						this.thumbAppearanceVerticalHolder = (AppearanceHolder)Utils.DeserializeProperty( entry, typeof(AppearanceHolder), this.thumbAppearanceVerticalHolder );
						break;
					case "TrackAppearance":
						this.trackAppearanceHolder = (AppearanceHolder)Utils.DeserializeProperty( entry, typeof(AppearanceHolder), this.trackAppearanceHolder );
						break;
					case "TrackAppearanceHorizontal":
						this.trackAppearanceHorizontalHolder = (AppearanceHolder)Utils.DeserializeProperty( entry, typeof(AppearanceHolder), this.trackAppearanceHorizontalHolder );
						break;
					case "TrackAppearanceVertical":
						this.trackAppearanceVerticalHolder = (AppearanceHolder)Utils.DeserializeProperty( entry, typeof(AppearanceHolder), this.trackAppearanceVerticalHolder );
						break;
					// The tag is restored through the base class's tag handling.
					case "Tag":
						this.DeserializeTag( entry );
						break;
				}
			}
		}

		/// <summary>
		/// Writes only non-default values, so a look with no settings produces only what
		/// SerializeTag and the derived GetObjectData add. Entry names must match the case labels
		/// in the deserialization constructor.
		/// </summary>
		void ISerializable.GetObjectData(SerializationInfo info, StreamingContext context)
		{
			// appearances

			//	Don't serialize the Appearance it is an empty instance
			//
			if ( this.ShouldSerializeAppearance() )
				Utils.SerializeProperty( info, "Appearance", this.appearanceHolder );

			//	Don't serialize the AppearanceHorizontal it is an empty instance
			//
			if ( this.ShouldSerializeAppearanceHorizontal() )
				Utils.SerializeProperty( info, "AppearanceHorizontal", this.appearanceHorizontalHolder );

			//	Don't serialize the AppearanceVertical it is an empty instance
			//
			if ( this.ShouldSerializeAppearanceVertical() )
				Utils.SerializeProperty( info, "AppearanceVertical", this.appearanceVerticalHolder );

			//	Don't serialize the ButtonAppearance it is an empty instance
			//
			if ( this.ShouldSerializeButtonAppearance() )
				Utils.SerializeProperty( info, "ButtonAppearance", this.buttonAppearanceHolder );

			//	Don't serialize the ButtonAppearanceHorizontal it is an empty instance
			//
			if ( this.ShouldSerializeButtonAppearanceHorizontal() )
				Utils.SerializeProperty( info, "ButtonAppearanceHorizontal", this.buttonAppearanceHorizontalHolder );

			//	Don't serialize the ButtonAppearanceVertical it is an empty instance
			//
			if ( this.ShouldSerializeButtonAppearanceVertical() )
				Utils.SerializeProperty( info, "ButtonAppearanceVertical", this.buttonAppearanceVerticalHolder );

			//	Don't serialize the TrackAppearance it is an empty instance
			//
			if ( this.ShouldSerializeTrackAppearance() )
				Utils.SerializeProperty( info, "TrackAppearance", this.trackAppearanceHolder );

			//	Don't serialize the TrackAppearanceHorizontal it is an empty instance
			//
			if ( this.ShouldSerializeTrackAppearanceHorizontal() )
				Utils.SerializeProperty( info, "TrackAppearanceHorizontal", this.trackAppearanceHorizontalHolder );

			//	Don't serialize the TrackAppearanceVertical it is an empty instance
			//
			if ( this.ShouldSerializeTrackAppearanceVertical() )
				Utils.SerializeProperty( info, "TrackAppearanceVertical", this.trackAppearanceVerticalHolder );

			//	Don't serialize the ThumbAppearance it is an empty instance
			//
			if ( this.ShouldSerializeThumbAppearance() )
				Utils.SerializeProperty( info, "ThumbAppearance", this.thumbAppearanceHolder );

			//	Don't serialize the ThumbAppearanceHorizontal it is an empty instance
			//
			if ( this.ShouldSerializeThumbAppearanceHorizontal() )
				Utils.SerializeProperty( info, "ThumbAppearanceHorizontal", this.thumbAppearanceHorizontalHolder );

			//	Don't serialize the ThumbAppearanceVertical it is an empty instance
			//
			if ( this.ShouldSerializeThumbAppearanceVertical() )
				Utils.SerializeProperty( info, "ThumbAppearanceVertical", this.thumbAppearanceVerticalHolder );


			// The arrow style is written only when it differs from OneAtEachEnd.
			if ( this.ShouldSerializeScrollBarArrowStyle() )
				Utils.SerializeProperty( info, "ScrollBarArrowStyle", this.scrollBarArrowStyle );

			// tag
			this.SerializeTag( info );


			// then the the primitives
			if ( this.ShouldSerializeMinMaxButtonsVisible() )
				Utils.SerializeProperty( info, "MinMaxButtonsVisible", this.minMaxButtonsVisible );
		
			// Calls the virtual hook last so derived classes can add their own entries.
			this.GetObjectData( info, context );
		}

		/// <summary>
		/// Runs after the whole graph has been deserialized. It hooks change notification on each
		/// holder that was restored, since the constructor only assigned the fields. Holders
		/// created later by the lazy getters subscribe themselves.
		/// </summary>
		void IDeserializationCallback.OnDeserialization(object sender)
		{
			if ( this.appearanceHolder != null )
				this.appearanceHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;

			if ( this.appearanceHorizontalHolder != null )
				this.appearanceHorizontalHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;

			if ( this.appearanceVerticalHolder != null )
				this.appearanceVerticalHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;

			if ( this.buttonAppearanceHolder != null )
				this.buttonAppearanceHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;

			if ( this.buttonAppearanceHorizontalHolder != null )
				this.buttonAppearanceHorizontalHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;

			if ( this.buttonAppearanceVerticalHolder != null )
				this.buttonAppearanceVerticalHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;

			if ( this.thumbAppearanceHolder != null )
				this.thumbAppearanceHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;

			if ( this.thumbAppearanceHorizontalHolder != null )
				this.thumbAppearanceHorizontalHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;

			if ( this.thumbAppearanceVerticalHolder != null )
				this.thumbAppearanceVerticalHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;

			if ( this.trackAppearanceHolder != null )
				this.trackAppearanceHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;

			if ( this.trackAppearanceHorizontalHolder != null )
				this.trackAppearanceHorizontalHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;

			if ( this.trackAppearanceVerticalHolder != null )
				this.trackAppearanceVerticalHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;

			// The virtual hook is called after the holders are wired, so derived code sees working
			// change notification.
			this.OnDeserialization( sender );
		}
		#endregion //Serialization Constructor
		
		#region Properties

        #region MinMaxButtonsVisible

        /// <summary>
        /// Specifies whether a minimum scroll value and maximum scroll value can be directly requested by clicking\draging (respectively) a button.  If this property is set to false, clicking a button will result in a minimum\maximum value of '(ControlMinValue + (button.Value - 1))'\'(ControlMaxValue - (buttonCount - button.Value))'
        /// </summary>
        /// <value>Following are a list of valid values: <b>true</b> and <b>false</b>.  The default value for this property is <b>false</b>.</value>
        /// <returns>The current minmax buttons visible value</returns>
        [LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LD_ScrollBarLook_P_MinMaxButtonsVisible")]
		public bool MinMaxButtonsVisible
		{
			get 
			{
				return this.minMaxButtonsVisible;
			}

			// Assigning the current value is a no-op and raises no notification.
			set 
			{
				if ( value == this.minMaxButtonsVisible )
					return;

				this.minMaxButtonsVisible = value;

				this.NotifyPropChange( ScrollBarPropertyIds.MinMaxButtonsVisible );
			}
		}

		/// <summary>
		/// Resets MinMaxButtonsVisible to its default value.
		/// </summary>
		[ EditorBrowsable(EditorBrowsableState.Advanced) ]
		public void ResetMinMaxButtonsVisible() 
		{
			this.MinMaxButtonsVisible = ScrollBarLook.minMaxButtonsVisibleDefault;
		}

        #endregion //MinMaxButtonsVisible
        
        #region ScrollBarArrowStyle
		/// <summary>
        /// ScrollBarArrowStyle determines the arrow style of a <b>standard</b> scrollbar.
		/// </summary>
        /// <value>Following are a list of valid values: <see cref="ScrollBarArrowStyle">ScrollBarArrowStyle enumeration</see>.  The default value for this property is <b>OneAtEachEnd</b>.</value>
		[LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LD_ScrollBarLook_P_ScrollBarArrowStyle")]
		public ScrollBarArrowStyle ScrollBarArrowStyle
		{
			get 
			{
				return this.scrollBarArrowStyle;
			}

			set 
			{
				// The equality check comes first, so assigning the current value never reaches
				// validation.
				if ( this.scrollBarArrowStyle == value )
					return;

				// Values outside the enumeration, such as a cast integer, are rejected before the
				// field changes.
				if ( !Enum.IsDefined( typeof( ScrollBarArrowStyle ), value ) )
					throw new System.ComponentModel.InvalidEnumArgumentException( "value", (int)value, typeof( ScrollBarArrowStyle ) );
				
				this.scrollBarArrowStyle = value;

				this.NotifyPropChange( ScrollBarPropertyIds.ScrollBarArrowStyle );
			}
		}

		/// <summary>
		/// Returns whether scrollBarArrowStyle property should be serialized.
		/// </summary>
		/// <returns>True if ScrollBarArrowStyle property value is not the default, false otherwise.</returns>
		[ EditorBrowsable(EditorBrowsableState.Never) ]
		public bool ShouldSerializeScrollBarArrowStyle() 
		{
			// Compares against OneAtEachEnd, the same value as scrollBarArrowStyleDefault. The two
			// must agree for the reset and serialization rules to match.
			return ( this.scrollBarArrowStyle != ScrollBarArrowStyle.OneAtEachEnd );
		}

		/// <summary>
		/// Resets ScrollBarArrowStyle to its default value.
		/// </summary>
		[ EditorBrowsable(EditorBrowsableState.Advanced) ]
		public void ResetScrollBarArrowStyle() 
		{
			// Goes through the setter, so a notification is raised only if the value actually
			// changes.
			this.ScrollBarArrowStyle = ScrollBarLook.scrollBarArrowStyleDefault;
		}
		#endregion // ScrollBarArrowStyle


		#region Appearance

		// NOTE: We need to expose an 'Appearance' property on this class which behaves exactly like the 
		// Appearance properties on the various objects in Infragistics.Win. The problem is that these objects have 
		// an AppearanceCollection that aid in resolving the appearance property. Since ScrollBarbLook objects
		// can potentially used outside the context of an Infragistics.Win objects (such as an UltraScrollBarLook),
		// we need to provide a way for this ScrollbarLook object to resolve appearances outside of the normal process.
		//
		// appearance
        #region Appearance

        /// <summary>
        /// Used to control the overall appearance associated with the UltraScrollBar's <b>standard</b> scrollbar.
        /// </summary>
        /// <value>An AppearanceBase instance to be assigned to the appearance</value>
		[LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LD_ScrollBarLook_P_Appearance")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		public AppearanceBase Appearance
		{
			// Reading the property creates an empty holder on first use. HasAppearance stays false
			// until an appearance is actually held, so reading alone does not make the value
			// serializable.
			get
			{ 
				if ( this.appearanceHolder == null )
				{
					// Every new holder is subscribed at creation. Without that, edits to its
					// appearance would not be forwarded through OnSubObjectPropChanged.
					this.appearanceHolder = new AppearanceHolder();
					this.appearanceHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
				}

				// Need to do this because we reset the reference to the AppearancesCollection during deserialization. Only
				// the appearance holders that were used before serialization will have a 'Collection' reference set. Just
				// because they are unable to de-serialize an appearance doesn't mean that we don't need to initialize this
				// reference
				this.appearanceHolder.Collection = this.appearances;

				// The holder's Collection is set just above, so an appearance held by the holder
				// can resolve against the current collection.
				return this.appearanceHolder.Appearance;
			}

			set
			{
				// Assigning the same appearance already held is ignored, so no notification is
				// raised. The first assignment always goes through, even when the holder is empty.
				if ( this.appearanceHolder != null && this.appearanceHolder.HasAppearance && value == this.appearanceHolder.Appearance )
					return;

				if ( this.appearanceHolder == null )
				{
					this.appearanceHolder = new AppearanceHolder();
					this.appearanceHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
				}

				// Need to do this because we reset the reference to the AppearancesCollection during deserialization. Only
				// the appearance holders that were used before serialization will have a 'Collection' reference set. Just
				// because they are unable to de-serialize an appearance doesn't mean that we don't need to initialize this
				// reference
				this.appearanceHolder.Collection = this.appearances;

				this.appearanceHolder.Appearance = value;

				// Notifies even when value is null. The holder decides what a null assignment
				// means.
				this.NotifyPropChange( ScrollBarPropertyIds.Appearance );
			}
		}

		/// <summary>
		/// Returns true is the appearance property is non-default.
		/// </summary>
		[ Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) ]
		public bool HasAppearance
		{
			get
			{ 
				return  ( null != this.appearanceHolder &&
					this.appearanceHolder.HasAppearance );				
			}
		}
		
		/// <summary>
		/// Returns whether Appearance property should be serialized.
		/// </summary>
		/// <returns>True if Appearance property value is not the default, false otherwise.</returns>
		[ EditorBrowsable(EditorBrowsableState.Never) ]
		public bool ShouldSerializeAppearance() 
		{
			// Both the holder having an appearance and the holder reporting something to serialize
			// are required. An appearance with no set properties is left out.
			return this.HasAppearance && this.appearanceHolder.ShouldSerialize();
		}

		/// <summary>
		/// Resets all appearance members to their default values.
		/// </summary>
		[ EditorBrowsable(EditorBrowsableState.Advanced) ]
		public void ResetAppearance() 
		{
			// Does nothing, and raises nothing, when no appearance is held. The holder is kept and
			// only reset.
			if( this.HasAppearance )
			{
				this.appearanceHolder.Reset();

				this.NotifyPropChange( ScrollBarPropertyIds.Appearance );
			}
		}
        #endregion //Appearance
        #region AppearanceHorizontal

        /// <summary>
        /// Used to control the overall appearance associated with the UltraScrollBar's <b>standard</b> scrollbar when oriented in the <b>horizontal</b> plane.
        /// </summary>
        /// <value>An AppearanceBase instance to be assigned to the AppearanceHorizontal property</value>
		[LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LD_ScrollBarLook_P_AppearanceHorizontal")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		public AppearanceBase AppearanceHorizontal
		{
			get
			{ 
				if ( this.appearanceHorizontalHolder == null )
				{
					this.appearanceHorizontalHolder = new AppearanceHolder();
					this.appearanceHorizontalHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
				}

				// Need to do this because we reset the reference to the AppearancesCollection during deserialization. Only
				// the appearance holders that were used before serialization will have a 'Collection' reference set. Just
				// because they are unable to de-serialize an appearance doesn't mean that we don't need to initialize this
				// reference
				this.appearanceHorizontalHolder.Collection = this.appearances;

				return this.appearanceHorizontalHolder.Appearance;
			}

			set
			{
				if ( this.appearanceHorizontalHolder != null && this.appearanceHorizontalHolder.HasAppearance && value == this.appearanceHorizontalHolder.Appearance )
					return;

				if ( this.appearanceHorizontalHolder == null )
				{
					this.appearanceHorizontalHolder = new AppearanceHolder();
					this.appearanceHorizontalHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
				}

				// Need to do this because we reset the reference to the AppearancesCollection during deserialization. Only
				// the appearance holders that were used before serialization will have a 'Collection' reference set. Just
				// because they are unable to de-serialize an appearance doesn't mean that we don't need to initialize this
				// reference
				this.appearanceHorizontalHolder.Collection = this.appearances;

				this.appearanceHorizontalHolder.Appearance = value;

				this.NotifyPropChange( ScrollBarPropertyIds.AppearanceHorizontal );
			}
		}

		/// <summary>
		/// Returns true is the appearanceHorizontal property is non-default.
		/// </summary>
		[ Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) ]
		public bool HasAppearanceHorizontal
		{
			get
			{ 
				return ( null != this.appearanceHorizontalHolder &&
					this.appearanceHorizontalHolder.HasAppearance );				
			}
		}
		
		/// <summary>
		/// Returns whether AppearanceHorizontal property should be serialized.
		/// </summary>
		/// <returns>True if AppearanceHorizontal property value is not the default, false otherwise.</returns>
		[ EditorBrowsable(EditorBrowsableState.Never) ]
		public bool ShouldSerializeAppearanceHorizontal() 
		{
			return this.HasAppearanceHorizontal && this.appearanceHorizontalHolder.ShouldSerialize();
		}

		/// <summary>
		/// Resets all appearanceHorizontal members to their default values.
		/// </summary>
		[ EditorBrowsable(EditorBrowsableState.Advanced) ]
		public void ResetAppearanceHorizontal() 
		{
			if( this.HasAppearanceHorizontal )
			{
				this.appearanceHorizontalHolder.Reset();

				this.NotifyPropChange( ScrollBarPropertyIds.AppearanceHorizontal );
			}
		}
        #endregion //AppearanceHorizontal
        #region AppearanceVertical

        /// <summary>
        /// Used to control the overall appearance associated with the Ultra ScrollBar's <b>standard</b> scrollbar when oriented in the <b>vertical</b> plane.
        /// </summary>
        /// <value>An AppearanceBase instance to be assigned to the AppearanceVertical property</value>
		[LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LD_ScrollBarLook_P_AppearanceVertical")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		public AppearanceBase AppearanceVertical
		{
			get
			{ 
				if ( this.appearanceVerticalHolder == null )
				{
					this.appearanceVerticalHolder = new AppearanceHolder();
					this.appearanceVerticalHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
				}

				// Need to do this because we reset the reference to the AppearancesCollection during deserialization. Only
				// the appearance holders that were used before serialization will have a 'Collection' reference set. Just
				// because they are unable to de-serialize an appearance doesn't mean that we don't need to initialize this
				// reference
				this.appearanceVerticalHolder.Collection = this.appearances;

				return this.appearanceVerticalHolder.Appearance;
			}

			set
			{
				if ( this.appearanceVerticalHolder != null && this.appearanceVerticalHolder.HasAppearance && value == this.appearanceVerticalHolder.Appearance )
					return;

				if ( this.appearanceVerticalHolder == null )
				{
					this.appearanceVerticalHolder = new AppearanceHolder();
					this.appearanceVerticalHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
				}

				// Need to do this because we reset the reference to the AppearancesCollection during deserialization. Only
				// the appearance holders that were used before serialization will have a 'Collection' reference set. Just
				// because they are unable to de-serialize an appearance doesn't mean that we don't need to initialize this
				// reference
				this.appearanceVerticalHolder.Collection = this.appearances;

				this.appearanceVerticalHolder.Appearance = value;

				this.NotifyPropChange( ScrollBarPropertyIds.AppearanceVertical );
			}
		}

		/// <summary>
		/// Returns true is the appearanceVertical property is non-default.
		/// </summary>
		[ Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) ]
		public bool HasAppearanceVertical
		{
			get
			{ 
				return ( null != this.appearanceVerticalHolder &&
					this.appearanceVerticalHolder.HasAppearance );				
			}
		}
		
		/// <summary>
		/// Returns whether AppearanceVertical property should be serialized.
		/// </summary>
		/// <returns>True if AppearanceVertical property value is not the default, false otherwise.</returns>
		[ EditorBrowsable(EditorBrowsableState.Never) ]
		public bool ShouldSerializeAppearanceVertical() 
		{
			return this.HasAppearanceVertical && this.appearanceVerticalHolder.ShouldSerialize();
		}

		/// <summary>
		/// Resets all appearanceVertical members to their default values.
		/// </summary>
		[ EditorBrowsable(EditorBrowsableState.Advanced) ]
		public void ResetAppearanceVertical() 
		{
			if( this.HasAppearanceVertical )
			{
				this.appearanceVerticalHolder.Reset();

				this.NotifyPropChange( ScrollBarPropertyIds.AppearanceVertical );
			}
		}
        #endregion //AppearanceVertical

        #region ButtonAppearance
        
        /// <summary>
        /// Used to control the overall appearance associated with the arrow buttons in the UltraScrollBar control's <b>standard</b> scrollbar.
        /// </summary>
        /// <value>An AppearanceBase instance to be assigned to the ButtonAppearance property</value>
		[LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LD_ScrollBarLook_P_ButtonAppearance")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		public AppearanceBase ButtonAppearance
		{
			get
			{ 
				if ( this.buttonAppearanceHolder == null )
				{
					this.buttonAppearanceHolder = new AppearanceHolder();
					this.buttonAppearanceHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
				}

				// Need to do this because we reset the reference to the AppearancesCollection during deserialization. Only
				// the appearance holders that were used before serialization will have a 'Collection' reference set. Just
				// because they are unable to de-serialize an appearance doesn't mean that we don't need to initialize this
				// reference
				this.buttonAppearanceHolder.Collection = this.appearances;

				return this.buttonAppearanceHolder.Appearance;
			}

			set
			{
				if ( this.buttonAppearanceHolder != null && this.buttonAppearanceHolder.HasAppearance && value == this.buttonAppearanceHolder.Appearance )
					return;

				if ( this.buttonAppearanceHolder == null )
				{
					this.buttonAppearanceHolder = new AppearanceHolder();
					this.buttonAppearanceHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
				}

				// Need to do this because we reset the reference to the AppearancesCollection during deserialization. Only
				// the appearance holders that were used before serialization will have a 'Collection' reference set. Just
				// because they are unable to de-serialize an appearance doesn't mean that we don't need to initialize this
				// reference
				this.buttonAppearanceHolder.Collection = this.appearances;

				this.buttonAppearanceHolder.Appearance = value;

				this.NotifyPropChange( ScrollBarPropertyIds.ButtonAppearance );
			}
		}

		/// <summary>
		/// Returns true is the buttonAppearance property is non-default.
		/// </summary>
		[ Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) ]
		public bool HasButtonAppearance
		{
			get
			{ 
				return ( null != this.buttonAppearanceHolder &&
					this.buttonAppearanceHolder.HasAppearance );				
			}
		}
		
		/// <summary>
		/// Returns whether ButtonAppearance property should be serialized.
		/// </summary>
		/// <returns>True if ButtonAppearance property value is not the default, false otherwise.</returns>
		[ EditorBrowsable(EditorBrowsableState.Never) ]
		public bool ShouldSerializeButtonAppearance() 
		{
			return this.HasButtonAppearance && this.buttonAppearanceHolder.ShouldSerialize();
		}

		/// <summary>
		/// Resets all buttonAppearance members to their default values.
		/// </summary>
		[ EditorBrowsable(EditorBrowsableState.Advanced) ]
		public void ResetButtonAppearance() 
		{
			if( this.HasButtonAppearance )
			{
				this.buttonAppearanceHolder.Reset();

				this.NotifyPropChange( ScrollBarPropertyIds.ButtonAppearance );
			}
		}
        #endregion //ButtonAppearance
        #region ButtonAppearanceHorizontal

        /// <summary>
        /// Used to control the overall appearance associated with the arrow buttons in UltraScrollBar's <b>standard</b> scrollbar when oriented in the <b>horizontal</b> plane.
        /// </summary>
        /// <value>An AppearanceBase instance to be assigned to the ButtonAppearanceHorizontal property</value>
		[LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LD_ScrollBarLook_P_ButtonAppearanceHorizontal")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		public AppearanceBase ButtonAppearanceHorizontal
		{
			get
			{ 
				if ( this.buttonAppearanceHorizontalHolder == null )
				{
					this.buttonAppearanceHorizontalHolder = new AppearanceHolder();
					this.buttonAppearanceHorizontalHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
				}

				// Need to do this because we reset the reference to the AppearancesCollection during deserialization. Only
				// the appearance holders that were used before serialization will have a 'Collection' reference set. Just
				// because they are unable to de-serialize an appearance doesn't mean that we don't need to initialize this
				// reference
				this.buttonAppearanceHorizontalHolder.Collection = this.appearances;

				return this.buttonAppearanceHorizontalHolder.Appearance;
			}

			set
			{
				if ( this.buttonAppearanceHorizontalHolder != null && this.buttonAppearanceHorizontalHolder.HasAppearance && value == this.buttonAppearanceHorizontalHolder.Appearance )
					return;

				if ( this.buttonAppearanceHorizontalHolder == null )
				{
					this.buttonAppearanceHorizontalHolder = new AppearanceHolder();
					this.buttonAppearanceHorizontalHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
				}

				// Need to do this because we reset the reference to the AppearancesCollection during deserialization. Only
				// the appearance holders that were used before serialization will have a 'Collection' reference set. Just
				// because they are unable to de-serialize an appearance doesn't mean that we don't need to initialize this
				// reference
				this.buttonAppearanceHorizontalHolder.Collection = this.appearances;

				this.buttonAppearanceHorizontalHolder.Appearance = value;

				this.NotifyPropChange( ScrollBarPropertyIds.ButtonAppearanceHorizontal );
			}
		}

		/// <summary>
		/// Returns true is the buttonAppearanceHorizontal property is non-default.
		/// </summary>
		[ Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) ]
		public bool HasButtonAppearanceHorizontal
		{
			get
			{ 
				return ( null != this.buttonAppearanceHorizontalHolder &&
					this.buttonAppearanceHorizontalHolder.HasAppearance );				
			}
		}
		
		/// <summary>
		/// Returns whether ButtonAppearanceHorizontal property should be serialized.
		/// </summary>
		/// <returns>True if ButtonAppearanceHorizontal property value is not the default, false otherwise.</returns>
		[ EditorBrowsable(EditorBrowsableState.Never) ]
		public bool ShouldSerializeButtonAppearanceHorizontal() 
		{
			return this.HasButtonAppearanceHorizontal && this.buttonAppearanceHorizontalHolder.ShouldSerialize();
		}

		/// <summary>
		/// Resets all buttonAppearanceHorizontal members to their default values.
		/// </summary>
		[ EditorBrowsable(EditorBrowsableState.Advanced) ]
		public void ResetButtonAppearanceHorizontal() 
		{
			if( this.HasButtonAppearanceHorizontal )
			{
				this.buttonAppearanceHorizontalHolder.Reset();

				this.NotifyPropChange( ScrollBarPropertyIds.ButtonAppearanceHorizontal );
			}
		}
        #endregion //ButtonAppearanceHorizontal
        #region ButtonAppearanceVertical

        /// <summary>
        /// Used to control the overall appearance associated with the arrow buttons in UltraScrollBar's <b>standard</b> scrollbar when oriented in the <b>vertical</b> plane.
        /// </summary>
        /// <value>An AppearanceBase instance to be assigned to the ButtonAppearanceVertical property</value>
		[LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LD_ScrollBarLook_P_ButtonAppearanceVertical")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		public AppearanceBase ButtonAppearanceVertical
		{
			get
			{ 
				if ( this.buttonAppearanceVerticalHolder == null )
				{
					this.buttonAppearanceVerticalHolder = new AppearanceHolder();
					this.buttonAppearanceVerticalHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
				}

				// Need to do this because we reset the reference to the AppearancesCollection during deserialization. Only
				// the appearance holders that were used before serialization will have a 'Collection' reference set. Just
				// because they are unable to de-serialize an appearance doesn't mean that we don't need to initialize this
				// reference
				this.buttonAppearanceVerticalHolder.Collection = this.appearances;

				return this.buttonAppearanceVerticalHolder.Appearance;
			}

			set
			{
				if ( this.buttonAppearanceVerticalHolder != null && this.buttonAppearanceVerticalHolder.HasAppearance && value == this.buttonAppearanceVerticalHolder.Appearance )
					return;

				if ( this.buttonAppearanceVerticalHolder == null )
				{
					this.buttonAppearanceVerticalHolder = new AppearanceHolder();
					this.buttonAppearanceVerticalHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
				}

				// Need to do this because we reset the reference to the AppearancesCollection during deserialization. Only
				// the appearance holders that were used before serialization will have a 'Collection' reference set. Just
				// because they are unable to de-serialize an appearance doesn't mean that we don't need to initialize this
				// reference
				this.buttonAppearanceVerticalHolder.Collection = this.appearances;

				this.buttonAppearanceVerticalHolder.Appearance = value;

				this.NotifyPropChange( ScrollBarPropertyIds.ButtonAppearanceVertical );
			}
		}

		/// <summary>
		/// Returns true is the buttonAppearanceVertical property is non-default.
		/// </summary>
		[ Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) ]
		public bool HasButtonAppearanceVertical
		{
			get
			{ 
				return ( null != this.buttonAppearanceVerticalHolder &&
					this.buttonAppearanceVerticalHolder.HasAppearance );				
			}
		}
		
		/// <summary>
		/// Returns whether ButtonAppearanceVertical property should be serialized.
		/// </summary>
		/// <returns>True if ButtonAppearanceVertical property value is not the default, false otherwise.</returns>
		[ EditorBrowsable(EditorBrowsableState.Never) ]
		public bool ShouldSerializeButtonAppearanceVertical() 
		{
			return this.HasButtonAppearanceVertical && this.buttonAppearanceVerticalHolder.ShouldSerialize();
		}

		/// <summary>
		/// Resets all buttonAppearanceVertical members to their default values.
		/// </summary>
		[ EditorBrowsable(EditorBrowsableState.Advanced) ]
		public void ResetButtonAppearanceVertical() 
		{
			if( this.HasButtonAppearanceVertical )
			{
				this.buttonAppearanceVerticalHolder.Reset();

				this.NotifyPropChange( ScrollBarPropertyIds.ButtonAppearanceVertical );
			}
		}
		#endregion // ButtonAppearance

		#region ThumbAppearance
        /// <summary>
        /// Used to control the overall appearance associated with the thumb in UltraScrollBar's <b>standard</b> scrollbar.
        /// </summary>
        /// <value>An AppearanceBase instance to be assigned to the ThumbAppearance property</value>
		[LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LD_ScrollBarLook_P_ThumbAppearance")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		public AppearanceBase ThumbAppearance
		{
			get
			{ 
				if ( this.thumbAppearanceHolder == null )
				{
					this.thumbAppearanceHolder = new AppearanceHolder();
					this.thumbAppearanceHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
				}

				// Need to do this because we reset the reference to the AppearancesCollection during deserialization. Only
				// the appearance holders that were used before serialization will have a 'Collection' reference set. Just
				// because they are unable to de-serialize an appearance doesn't mean that we don't need to initialize this
				// reference
				this.thumbAppearanceHolder.Collection = this.appearances;

				return this.thumbAppearanceHolder.Appearance;
			}

			set
			{
				if ( this.thumbAppearanceHolder != null && this.thumbAppearanceHolder.HasAppearance && value == this.thumbAppearanceHolder.Appearance )
					return;

				if ( this.thumbAppearanceHolder == null )
				{
					this.thumbAppearanceHolder = new AppearanceHolder();
					this.thumbAppearanceHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
				}

				// Need to do this because we reset the reference to the AppearancesCollection during deserialization. Only
				// the appearance holders that were used before serialization will have a 'Collection' reference set. Just
				// because they are unable to de-serialize an appearance doesn't mean that we don't need to initialize this
				// reference
				this.thumbAppearanceHolder.Collection = this.appearances;

				this.thumbAppearanceHolder.Appearance = value;

				this.NotifyPropChange( ScrollBarPropertyIds.ThumbAppearance );
			}
		}

		/// <summary>
		/// Returns true is the thumbAppearance property is non-default.
		/// </summary>
		[ Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) ]
		public bool HasThumbAppearance
		{
			get
			{ 
				return ( null != this.thumbAppearanceHolder &&
					this.thumbAppearanceHolder.HasAppearance );				
			}
		}
		
		/// <summary>
		/// Returns whether ThumbAppearance property should be serialized.
		/// </summary>
		/// <returns>True if ThumbAppearance property value is not the default, false otherwise.</returns>
		[ EditorBrowsable(EditorBrowsableState.Never) ]
		public bool ShouldSerializeThumbAppearance() 
		{
			return this.HasThumbAppearance && this.thumbAppearanceHolder.ShouldSerialize();
		}

		/// <summary>
		/// Resets all thumbAppearance members to their default values.
		/// </summary>
		[ EditorBrowsable(EditorBrowsableState.Advanced) ]
		public void ResetThumbAppearance() 
		{
			if( this.HasThumbAppearance )
			{
				this.thumbAppearanceHolder.Reset();

				this.NotifyPropChange( ScrollBarPropertyIds.ThumbAppearance );
			}
		}
        #endregion //ThumbAppearance
        #region ThumbAppearanceHorizontal

        /// <summary>
        /// Used to control the overall appearance associated with the thumb in UltraScrollBar's <b>standard</b> scrollbar when oriented in the <b>horizontal</b> plane.
        /// </summary>
        /// <value>An AppearanceBase instance to be assigned to the ThumbAppearanceHorizontal property</value>
		[LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LD_ScrollBarLook_P_ThumbAppearanceHorizontal")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		public AppearanceBase ThumbAppearanceHorizontal
		{
			get
			{ 
				if ( this.thumbAppearanceHorizontalHolder == null )
				{
					this.thumbAppearanceHorizontalHolder = new AppearanceHolder();
					this.thumbAppearanceHorizontalHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
				}

				// Need to do this because we reset the reference to the AppearancesCollection during deserialization. Only
				// the appearance holders that were used before serialization will have a 'Collection' reference set. Just
				// because they are unable to de-serialize an appearance doesn't mean that we don't need to initialize this
				// reference
				this.thumbAppearanceHorizontalHolder.Collection = this.appearances;

				return this.thumbAppearanceHorizontalHolder.Appearance;
			}

			set
			{
				if ( this.thumbAppearanceHorizontalHolder != null && this.thumbAppearanceHorizontalHolder.HasAppearance && value == this.thumbAppearanceHorizontalHolder.Appearance )
					return;

				if ( this.thumbAppearanceHorizontalHolder == null )
				{
					this.thumbAppearanceHorizontalHolder = new AppearanceHolder();
					this.thumbAppearanceHorizontalHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
				}

				// Need to do this because we reset the reference to the AppearancesCollection during deserialization. Only
				// the appearance holders that were used before serialization will have a 'Collection' reference set. Just
				// because they are unable to de-serialize an appearance doesn't mean that we don't need to initialize this
				// reference
				this.thumbAppearanceHorizontalHolder.Collection = this.appearances;

				this.thumbAppearanceHorizontalHolder.Appearance = value;

				this.NotifyPropChange( ScrollBarPropertyIds.ThumbAppearanceHorizontal );
			}
		}

		/// <summary>
		/// Returns true is the thumbAppearanceHorizontal property is non-default.
		/// </summary>
		[ Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) ]
		public bool HasThumbAppearanceHorizontal
		{
			get
			{ 
				return ( null != this.thumbAppearanceHorizontalHolder &&
					this.thumbAppearanceHorizontalHolder.HasAppearance );				
			}
		}
		
		/// <summary>
		/// Returns whether ThumbAppearanceHorizontal property should be serialized.
		/// </summary>
		/// <returns>True if ThumbAppearanceHorizontal property value is not the default, false otherwise.</returns>
		[ EditorBrowsable(EditorBrowsableState.Never) ]
		public bool ShouldSerializeThumbAppearanceHorizontal() 
		{
			return this.HasThumbAppearanceHorizontal && this.thumbAppearanceHorizontalHolder.ShouldSerialize();
		}

		/// <summary>
		/// Resets all thumbAppearanceHorizontal members to their default values.
		/// </summary>
		[ EditorBrowsable(EditorBrowsableState.Advanced) ]
		public void ResetThumbAppearanceHorizontal() 
		{
			if( this.HasThumbAppearanceHorizontal )
			{
				this.thumbAppearanceHorizontalHolder.Reset();

				this.NotifyPropChange( ScrollBarPropertyIds.ThumbAppearanceHorizontal );
			}
		}
        #endregion //ThumbAppearanceHorizontal
        #region ThumbAppearanceVertical

        /// <summary>
        /// Used to control the overall appearance associated with the thumb in UltraScrollBar's <b>standard</b> scrollbar when oriented in the <b>vertical</b> plane.
        /// </summary>
        /// <value>An AppearanceBase instance to be assigned to the ThumbAppearanceVertical property</value>
		[LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LD_ScrollBarLook_P_ThumbAppearanceVertical")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		public AppearanceBase ThumbAppearanceVertical
		{
			get
			{ 
				if ( this.thumbAppearanceVerticalHolder == null )
				{
					this.thumbAppearanceVerticalHolder = new AppearanceHolder();
					this.thumbAppearanceVerticalHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
				}

				// Need to do this because we reset the reference to the AppearancesCollection during deserialization. Only
				// the appearance holders that were used before serialization will have a 'Collection' reference set. Just
				// because they are unable to de-serialize an appearance doesn't mean that we don't need to initialize this
				// reference
				this.thumbAppearanceVerticalHolder.Collection = this.appearances;

				return this.thumbAppearanceVerticalHolder.Appearance;
			}

			set
			{
				if ( this.thumbAppearanceVerticalHolder != null && this.thumbAppearanceVerticalHolder.HasAppearance && value == this.thumbAppearanceVerticalHolder.Appearance )
					return;

				if ( this.thumbAppearanceVerticalHolder == null )
				{
					this.thumbAppearanceVerticalHolder = new AppearanceHolder();
					this.thumbAppearanceVerticalHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
				}

				// Need to do this because we reset the reference to the AppearancesCollection during deserialization. Only
				// the appearance holders that were used before serialization will have a 'Collection' reference set. Just
				// because they are unable to de-serialize an appearance doesn't mean that we don't need to initialize this
				// reference
				this.thumbAppearanceVerticalHolder.Collection = this.appearances;

				this.thumbAppearanceVerticalHolder.Appearance = value;

				this.NotifyPropChange( ScrollBarPropertyIds.ThumbAppearanceVertical );
			}
		}

		/// <summary>
		/// Returns true is the thumbAppearanceVertical property is non-default.
		/// </summary>
		[ Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) ]
		public bool HasThumbAppearanceVertical
		{
			get
			{ 
				return ( null != this.thumbAppearanceVerticalHolder &&
					this.thumbAppearanceVerticalHolder.HasAppearance );				
			}
		}
		
		/// <summary>
		/// Returns whether ThumbAppearanceVertical property should be serialized.
		/// </summary>
		/// <returns>True if ThumbAppearanceVertical property value is not the default, false otherwise.</returns>
		[ EditorBrowsable(EditorBrowsableState.Never) ]
		public bool ShouldSerializeThumbAppearanceVertical() 
		{
			return this.HasThumbAppearanceVertical && this.thumbAppearanceVerticalHolder.ShouldSerialize();
		}

		/// <summary>
		/// Resets all thumbAppearanceVertical members to their default values.
		/// </summary>
		[ EditorBrowsable(EditorBrowsableState.Advanced) ]
		public void ResetThumbAppearanceVertical() 
		{
			if( this.HasThumbAppearanceVertical )
			{
				this.thumbAppearanceVerticalHolder.Reset();

				this.NotifyPropChange( ScrollBarPropertyIds.ThumbAppearanceVertical );
			}
		}
		#endregion // ThumbAppearance

		#region TrackAppearance
        /// <summary>
        /// Used to control the overall appearance associated with the track in UltraScrollBar's <b>standard</b> scrollbar.
        /// </summary>
        /// <value>An AppearanceBase instance to be assigned to the TrackAppearance property</value>
		[LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LD_ScrollBarLook_P_TrackAppearance")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		public AppearanceBase TrackAppearance
		{
			get
			{ 
				if ( this.trackAppearanceHolder == null )
				{
					this.trackAppearanceHolder = new AppearanceHolder();
					this.trackAppearanceHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
				}

				// Need to do this because we reset the reference to the AppearancesCollection during deserialization. Only
				// the appearance holders that were used before serialization will have a 'Collection' reference set. Just
				// because they are unable to de-serialize an appearance doesn't mean that we don't need to initialize this
				// reference
				this.trackAppearanceHolder.Collection = this.appearances;

				return this.trackAppearanceHolder.Appearance;
			}

			set
			{
				if ( this.trackAppearanceHolder != null && this.trackAppearanceHolder.HasAppearance && value == this.trackAppearanceHolder.Appearance )
					return;

				if ( this.trackAppearanceHolder == null )
				{
					this.trackAppearanceHolder = new AppearanceHolder();
					this.trackAppearanceHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
				}

				// Need to do this because we reset the reference to the AppearancesCollection during deserialization. Only
				// the appearance holders that were used before serialization will have a 'Collection' reference set. Just
				// because they are unable to de-serialize an appearance doesn't mean that we don't need to initialize this
				// reference
				this.trackAppearanceHolder.Collection = this.appearances;

				this.trackAppearanceHolder.Appearance = value;

				this.NotifyPropChange( ScrollBarPropertyIds.TrackAppearance );
			}
		}

		/// <summary>
		/// Returns true is the trackAppearance property is non-default.
		/// </summary>
		[ Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) ]
		public bool HasTrackAppearance
		{
			get
			{ 
				return ( null != this.trackAppearanceHolder &&
					this.trackAppearanceHolder.HasAppearance );				
			}
		}
		
		/// <summary>
		/// Returns whether TrackAppearance property should be serialized.
		/// </summary>
		/// <returns>True if TrackAppearance property value is not the default, false otherwise.</returns>
		[ EditorBrowsable(EditorBrowsableState.Never) ]
		public bool ShouldSerializeTrackAppearance() 
		{
			return this.HasTrackAppearance && this.trackAppearanceHolder.ShouldSerialize();
		}

		/// <summary>
		/// Resets all trackAppearance members to their default values.
		/// </summary>
		[ EditorBrowsable(EditorBrowsableState.Advanced) ]
		public void ResetTrackAppearance() 
		{
			if( this.HasTrackAppearance )
			{
				this.trackAppearanceHolder.Reset();

				this.NotifyPropChange( ScrollBarPropertyIds.TrackAppearance );
			}
		}
        #endregion //TrackAppearance
        #region TrackAppearanceHorizontal

        /// <summary>
        /// Used to control the overall appearance associated with the track in UltraScrollBar's <b>standard</b> scrollbar when oriented in the <b>horizontal</b> plane.
        /// </summary>
        /// <value>An AppearanceBase instance to be assigned to the TrackAppearanceHorizontal property</value>
		[LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LD_ScrollBarLook_P_TrackAppearanceHorizontal")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		public AppearanceBase TrackAppearanceHorizontal
		{
			get
			{ 
				if ( this.trackAppearanceHorizontalHolder == null )
				{
					this.trackAppearanceHorizontalHolder = new AppearanceHolder();
					this.trackAppearanceHorizontalHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
				}

				// Need to do this because we reset the reference to the AppearancesCollection during deserialization. Only
				// the appearance holders that were used before serialization will have a 'Collection' reference set. Just
				// because they are unable to de-serialize an appearance doesn't mean that we don't need to initialize this
				// reference
				this.trackAppearanceHorizontalHolder.Collection = this.appearances;

				return this.trackAppearanceHorizontalHolder.Appearance;
			}

			set
			{
				if ( this.trackAppearanceHorizontalHolder != null && this.trackAppearanceHorizontalHolder.HasAppearance && value == this.trackAppearanceHorizontalHolder.Appearance )
					return;

				if ( this.trackAppearanceHorizontalHolder == null )
				{
					this.trackAppearanceHorizontalHolder = new AppearanceHolder();
					this.trackAppearanceHorizontalHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
				}

				// Need to do this because we reset the reference to the AppearancesCollection during deserialization. Only
				// the appearance holders that were used before serialization will have a 'Collection' reference set. Just
				// because they are unable to de-serialize an appearance doesn't mean that we don't need to initialize this
				// reference
				this.trackAppearanceHorizontalHolder.Collection = this.appearances;

				this.trackAppearanceHorizontalHolder.Appearance = value;

				this.NotifyPropChange( ScrollBarPropertyIds.TrackAppearanceHorizontal );
			}
		}

		/// <summary>
		/// Returns true is the trackAppearanceHorizontal property is non-default.
		/// </summary>
		[ Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) ]
		public bool HasTrackAppearanceHorizontal
		{
			get
			{ 
				return ( null != this.trackAppearanceHorizontalHolder &&
					this.trackAppearanceHorizontalHolder.HasAppearance );				
			}
		}
		
		/// <summary>
		/// Returns whether TrackAppearanceHorizontal property should be serialized.
		/// </summary>
		/// <returns>True if TrackAppearanceHorizontal property value is not the default, false otherwise.</returns>
		[ EditorBrowsable(EditorBrowsableState.Never) ]
		public bool ShouldSerializeTrackAppearanceHorizontal() 
		{
			return this.HasTrackAppearanceHorizontal && this.trackAppearanceHorizontalHolder.ShouldSerialize();
		}

		/// <summary>
		/// Resets all trackAppearanceHorizontal members to their default values.
		/// </summary>
		[ EditorBrowsable(EditorBrowsableState.Advanced) ]
		public void ResetTrackAppearanceHorizontal() 
		{
			if( this.HasTrackAppearanceHorizontal )
			{
				this.trackAppearanceHorizontalHolder.Reset();

				this.NotifyPropChange( ScrollBarPropertyIds.TrackAppearance );
			}
		}
        #endregion //TrackAppearanceHorizontal
        #region TrackAppearanceVertical
        /// <summary>
        /// Used to control the overall appearance associated with the track in UltraScrollBar's <b>standard</b> scrollbar when oriented in the <b>vertical</b> plane.
        /// </summary>
        /// <value>An AppearanceBase instance to be assigned to the TrackAppearanceVertical property</value>
		[LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LD_ScrollBarLook_P_TrackAppearanceVertical")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		public AppearanceBase TrackAppearanceVertical
		{
			get
			{ 
				if ( this.trackAppearanceVerticalHolder == null )
				{
					this.trackAppearanceVerticalHolder = new AppearanceHolder();
					this.trackAppearanceVerticalHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
				}

				// Need to do this because we reset the reference to the AppearancesCollection during deserialization. Only
				// the appearance holders that were used before serialization will have a 'Collection' reference set. Just
				// because they are unable to de-serialize an appearance doesn't mean that we don't need to initialize this
				// reference
				this.trackAppearanceVerticalHolder.Collection = this.appearances;

				return this.trackAppearanceVerticalHolder.Appearance;
			}

			set
			{
				if ( this.trackAppearanceVerticalHolder != null && this.trackAppearanceVerticalHolder.HasAppearance && value == this.trackAppearanceVerticalHolder.Appearance )
					return;

				if ( this.trackAppearanceVerticalHolder == null )
				{
					this.trackAppearanceVerticalHolder = new AppearanceHolder();
					this.trackAppearanceVerticalHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
				}

				// Need to do this because we reset the reference to the AppearancesCollection during deserialization. Only
				// the appearance holders that were used before serialization will have a 'Collection' reference set. Just
				// because they are unable to de-serialize an appearance doesn't mean that we don't need to initialize this
				// reference
				this.trackAppearanceVerticalHolder.Collection = this.appearances;

				this.trackAppearanceVerticalHolder.Appearance = value;

				this.NotifyPropChange( ScrollBarPropertyIds.TrackAppearanceVertical );
			}
		}

		/// <summary>
		/// Returns true is the trackAppearanceVertical property is non-default.
		/// </summary>
		[ Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) ]
		public bool HasTrackAppearanceVertical
		{
			get
			{ 
				return ( null != this.trackAppearanceVerticalHolder &&
					this.trackAppearanceVerticalHolder.HasAppearance );				
			}
		}
		
		/// <summary>
		/// Returns whether TrackAppearanceVertical property should be serialized.
		/// </summary>
		/// <returns>True if TrackAppearanceVertical property value is not the default, false otherwise.</returns>
		[ EditorBrowsable(EditorBrowsableState.Never) ]
		public bool ShouldSerializeTrackAppearanceVertical() 
		{
			return this.HasTrackAppearanceVertical && this.trackAppearanceVerticalHolder.ShouldSerialize();
		}

		/// <summary>
		/// Resets all trackAppearanceVertical members to their default values.
		/// </summary>
		[ EditorBrowsable(EditorBrowsableState.Advanced) ]
		public void ResetTrackAppearanceVertical() 
		{
			if( this.HasTrackAppearanceVertical )
			{
				this.trackAppearanceVerticalHolder.Reset();

				this.NotifyPropChange( ScrollBarPropertyIds.TrackAppearanceVertical );
			}
		}
		#endregion // TrackAppearance

		#endregion // Appearance

		#region ...Callbacks

		/// <summary>
		/// Gets or sets a delegate which, when set, resolves the overall appearance in place of the merging
		/// done by <see cref="ResolveAppearance(ref AppearanceData, ref AppearancePropFlags, Orientation)"/>.
		/// </summary>
		[ DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) ]
		[ Browsable(false) ]		
		public ResolveAppearanceCallback AppearanceCallback
		{
			// The callback is not serialized, reset or cloned. It exists only on this instance.
			get
			{
				return this.appearanceCallback;
			}
			set
			{
				this.appearanceCallback = value;
			}
		}

		/// <summary>
		/// Gets or sets a delegate which, when set, resolves the button appearance in place of the merging
		/// done by <see cref="ResolveButtonAppearance(ref AppearanceData, ref AppearancePropFlags, Orientation)"/>.
		/// </summary>
		[ DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) ]
		[ Browsable(false) ]		
		public ResolveAppearanceCallback ButtonAppearanceCallback
		{
			get
			{
				return this.buttonAppearanceCallback;
			}
			set
			{
				this.buttonAppearanceCallback = value;
			}
		}

		/// <summary>
		/// Gets or sets a delegate which, when set, resolves the thumb appearance in place of the merging
		/// done by <see cref="ResolveScrollThumbAppearance(ref AppearanceData, ref AppearancePropFlags, Orientation)"/>.
		/// </summary>
		[ DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) ]
		[ Browsable(false) ]		
		public ResolveAppearanceCallback ThumbAppearanceCallback
		{
			get
			{
				return this.thumbAppearanceCallback;
			}
			set
			{
				this.thumbAppearanceCallback = value;
			}
		}

		/// <summary>
		/// Gets or sets a delegate which, when set, resolves the track appearance in place of the merging
		/// done by <see cref="ResolveScrollTrackAppearance(ref AppearanceData, ref AppearancePropFlags, Orientation)"/>.
		/// </summary>
		[ DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) ]
		[ Browsable(false) ]		
		public ResolveAppearanceCallback TrackAppearanceCallback
		{
			get
			{
				return this.trackAppearanceCallback;
			}
			set
			{
				this.trackAppearanceCallback = value;
			}
		}

		#endregion // ...Callbacks

		#region 'Helper' methods
		/// <summary>
		/// Initializes appearances.
		/// </summary>
		[ EditorBrowsable(EditorBrowsableState.Advanced) ]
		public void InitializeAppearances( AppearancesCollection appearances ) 
		{
			// Stores the collection for holders created later by the lazy getters, and points the
			// existing holders at it now. Null holders are skipped, so calling this does not
			// create any holder.
			this.appearances = appearances;		

			if ( this.appearanceHolder != null )
				this.appearanceHolder.Collection = appearances;

			if ( this.appearanceHorizontalHolder != null )
				this.appearanceHorizontalHolder.Collection = appearances;

			if ( this.appearanceVerticalHolder != null )
				this.appearanceVerticalHolder.Collection = appearances;

			if ( this.buttonAppearanceHolder != null )
				this.buttonAppearanceHolder.Collection = appearances;

			if ( this.buttonAppearanceHorizontalHolder != null )
				this.buttonAppearanceHorizontalHolder.Collection = appearances;

			if ( this.buttonAppearanceVerticalHolder != null )
				this.buttonAppearanceVerticalHolder.Collection = appearances;

			if ( this.thumbAppearanceHolder != null )
				this.thumbAppearanceHolder.Collection = appearances;

			if ( this.thumbAppearanceHorizontalHolder != null )
				this.thumbAppearanceHorizontalHolder.Collection = appearances;

			if ( this.thumbAppearanceVerticalHolder != null )
				this.thumbAppearanceVerticalHolder.Collection = appearances;

			if ( this.trackAppearanceHolder != null )
				this.trackAppearanceHolder.Collection = appearances;

			if ( this.trackAppearanceHorizontalHolder != null )
				this.trackAppearanceHorizontalHolder.Collection = appearances;

			if ( this.trackAppearanceVerticalHolder != null )
				this.trackAppearanceVerticalHolder.Collection = appearances;
		}

		/// <summary>
		/// Resets all object members to their default values.
		/// </summary>
		public void Reset()
		{			
			// Each Reset method notifies only when it actually changed something, so a fresh look
			// raises nothing.
			this.ResetAppearance();
			this.ResetAppearanceHorizontal();
			this.ResetAppearanceVertical();
			this.ResetButtonAppearance();
			this.ResetButtonAppearanceHorizontal();
			this.ResetButtonAppearanceVertical();
			this.ResetThumbAppearance();
			this.ResetThumbAppearanceHorizontal();
			this.ResetThumbAppearanceVertical();
			this.ResetTrackAppearance();
			this.ResetTrackAppearanceHorizontal();
			this.ResetTrackAppearanceVertical();

			// The primitives go through their setters, so they too notify only on an actual
			// change.
			this.ResetMinMaxButtonsVisible();
			this.ResetScrollBarArrowStyle();

			// The tag is reset by the base class.
			this.ResetTag();
		}

		/// <summary>
		/// Determines if any property should be serialized.
		/// </summary>
		/// <returns>True if any non-default property is found.</returns>
		public bool ShouldSerialize() 
		{
			// Short-circuits on the first non-default value. The list must stay in step with
			// GetObjectData and Reset, or a value could be written but never reset, or reset but
			// never written.
			return (
				ShouldSerializeAppearance()					||
				ShouldSerializeAppearanceHorizontal()		||
				ShouldSerializeAppearanceVertical()			||
				ShouldSerializeButtonAppearance()			||
				ShouldSerializeButtonAppearanceHorizontal()	||
				ShouldSerializeButtonAppearanceVertical()	||
				ShouldSerializeThumbAppearance()			||
				ShouldSerializeThumbAppearanceHorizontal()	||
				ShouldSerializeThumbAppearanceVertical()	||
				ShouldSerializeTrackAppearance()			||
				ShouldSerializeTrackAppearanceHorizontal()	||
				ShouldSerializeTrackAppearanceVertical()	||
				ShouldSerializeMinMaxButtonsVisible()		||
				ShouldSerializeScrollBarArrowStyle()		||
				ShouldSerializeTag()
				);
		}

		#endregion //ShouldSerialize

        #region Dispose

        /// <summary>
        /// Disposes of the resources used by the object. For more information, see <see cref="SubObjectBase.Dispose() ">Infragistics.Shared.SubObjectBase.Dispose()</see>.
        /// </summary>
		protected override void OnDispose()
		{
			// Dispose of the appearance holders so that they unsubscribe from the AppearancesCollection
			// events, causing the object to be GC'd. Otherwise causing a HUGE memory leak if the user creates
			// a new ScrollBarLook on every paint.

			// SubObjectBase implements the standard dispose pattern so we need to call it last
			
			if ( this.HasAppearance )
			{
				// Unsubscribing before Reset keeps the reset from raising change notifications
				// from an object being disposed.
				this.appearanceHolder.SubObjectPropChanged -= this.SubObjectPropChangeHandler;
				this.appearanceHolder.Reset();
				// Dropping the reference lets a later getter create a fresh holder instead of
				// reusing the reset one.
				this.appearanceHolder = null;
			}
            
			// Only holders that hold an appearance are released. An empty holder created by a
			// getter keeps its subscription.
			if ( this.HasAppearanceHorizontal )
			{
				this.appearanceHorizontalHolder.SubObjectPropChanged -= this.SubObjectPropChangeHandler;
				this.appearanceHorizontalHolder.Reset();
				this.appearanceHorizontalHolder = null;
			}

			if ( this.HasAppearanceVertical )
			{
				this.appearanceVerticalHolder.SubObjectPropChanged -= this.SubObjectPropChangeHandler;
				this.appearanceVerticalHolder.Reset();
				this.appearanceVerticalHolder = null;
			}

			if ( this.HasButtonAppearance )
			{
				this.buttonAppearanceHolder.SubObjectPropChanged -= this.SubObjectPropChangeHandler;
				this.buttonAppearanceHolder.Reset();
				this.buttonAppearanceHolder = null;
			}

			if ( this.HasButtonAppearanceHorizontal )
			{
				this.buttonAppearanceHorizontalHolder.SubObjectPropChanged -= this.SubObjectPropChangeHandler;
				this.buttonAppearanceHorizontalHolder.Reset();
				this.buttonAppearanceHorizontalHolder = null;
			}

			if ( this.HasButtonAppearanceVertical )
			{
				this.buttonAppearanceVerticalHolder.SubObjectPropChanged -= this.SubObjectPropChangeHandler;
				this.buttonAppearanceVerticalHolder.Reset();
				this.buttonAppearanceVerticalHolder = null;
			}

			if ( this.HasThumbAppearance )
			{
				this.thumbAppearanceHolder.SubObjectPropChanged -= this.SubObjectPropChangeHandler;
				this.thumbAppearanceHolder.Reset();
				this.thumbAppearanceHolder = null;
			}

			if ( this.HasThumbAppearanceHorizontal )
			{
				this.thumbAppearanceHorizontalHolder.SubObjectPropChanged -= this.SubObjectPropChangeHandler;
				this.thumbAppearanceHorizontalHolder.Reset();
				this.thumbAppearanceHorizontalHolder = null;
			}
			
			if ( this.HasThumbAppearanceVertical )
			{
				this.thumbAppearanceVerticalHolder.SubObjectPropChanged -= this.SubObjectPropChangeHandler;
				this.thumbAppearanceVerticalHolder.Reset();
				this.thumbAppearanceVerticalHolder = null;
			}

			if ( this.HasTrackAppearance )
			{
				this.trackAppearanceHolder.SubObjectPropChanged -= this.SubObjectPropChangeHandler;
				this.trackAppearanceHolder.Reset();
				this.trackAppearanceHolder = null;
			}

			if ( this.HasTrackAppearanceHorizontal )
			{
				this.trackAppearanceHorizontalHolder.SubObjectPropChanged -= this.SubObjectPropChangeHandler;
				this.trackAppearanceHorizontalHolder.Reset();
				this.trackAppearanceHorizontalHolder = null;
			}
			
			if ( this.HasTrackAppearanceVertical )
			{
				this.trackAppearanceVerticalHolder.SubObjectPropChanged -= this.SubObjectPropChangeHandler;
				this.trackAppearanceVerticalHolder.Reset();
				this.trackAppearanceVerticalHolder = null;
			}

			// The base OnDispose runs last, after this class's holders have been released.
			base.OnDispose();
		}

		/// <summary>
        /// Called when a property of a sub-object provided by a derived class is modified.
        /// </summary>
		/// <param name="propChangeInfo">Information regarding the property change</param>
		protected override void OnSubObjectPropChanged(PropChangeInfo propChangeInfo)
		{
			// SubObjectsPropChanged
			//
			if ( ( this.HasAppearance ) && ( propChangeInfo.Source == this.appearanceHolder.RootAppearance ) )
			{
				// Forwards a nested appearance edit under the id of the property whose root
				// appearance raised it. The first matching holder wins, and the method returns so
				// only one notification goes out.
				this.NotifyPropChange( ScrollBarPropertyIds.Appearance, propChangeInfo );
				return;
			}

			if ( ( this.HasAppearanceHorizontal ) && ( propChangeInfo.Source == this.appearanceHorizontalHolder.RootAppearance ) )
			{
				this.NotifyPropChange( ScrollBarPropertyIds.AppearanceHorizontal, propChangeInfo );
				return;
			}

			if ( ( this.HasAppearanceVertical ) && ( propChangeInfo.Source == this.appearanceVerticalHolder.RootAppearance ) )
			{
				this.NotifyPropChange( ScrollBarPropertyIds.AppearanceVertical, propChangeInfo );
				return;
			}

			if ( ( this.HasButtonAppearance ) && ( propChangeInfo.Source == this.buttonAppearanceHolder.RootAppearance ) )
			{
				this.NotifyPropChange( ScrollBarPropertyIds.ButtonAppearance, propChangeInfo );
				return;
			}

			if ( ( this.HasButtonAppearanceHorizontal ) && ( propChangeInfo.Source == this.buttonAppearanceHorizontalHolder.RootAppearance ) )
			{
				this.NotifyPropChange( ScrollBarPropertyIds.ButtonAppearanceHorizontal, propChangeInfo );
				return;
			}

			if ( ( this.HasButtonAppearanceVertical ) && ( propChangeInfo.Source == this.buttonAppearanceVerticalHolder.RootAppearance ) )
			{
				this.NotifyPropChange( ScrollBarPropertyIds.ButtonAppearanceVertical, propChangeInfo );
				return;
			}

			if ( ( this.HasThumbAppearance ) && ( propChangeInfo.Source == this.thumbAppearanceHolder.RootAppearance ) )
			{
				this.NotifyPropChange( ScrollBarPropertyIds.ThumbAppearance, propChangeInfo );
				return;
			}

			if ( ( this.HasThumbAppearanceHorizontal ) && ( propChangeInfo.Source == this.thumbAppearanceHorizontalHolder.RootAppearance ) )
			{
				this.NotifyPropChange( ScrollBarPropertyIds.ThumbAppearanceHorizontal, propChangeInfo );
				return;
			}

			if ( ( this.HasThumbAppearanceVertical ) && ( propChangeInfo.Source == this.thumbAppearanceVerticalHolder.RootAppearance ) )
			{
				this.NotifyPropChange( ScrollBarPropertyIds.ThumbAppearanceVertical, propChangeInfo );
				return;
			}

			if ( ( this.HasTrackAppearance ) && ( propChangeInfo.Source == this.trackAppearanceHolder.RootAppearance ) )
			{
				this.NotifyPropChange( ScrollBarPropertyIds.TrackAppearance, propChangeInfo );
				return;
			}

			if ( ( this.HasTrackAppearanceHorizontal ) && ( propChangeInfo.Source == this.trackAppearanceHorizontalHolder.RootAppearance ) )
			{
				this.NotifyPropChange( ScrollBarPropertyIds.TrackAppearanceHorizontal, propChangeInfo );
				return;
			}

			// A change from TrackAppearanceVertical is reported with the TrackAppearance id.
			if ( ( this.HasTrackAppearanceVertical ) && ( propChangeInfo.Source == this.trackAppearanceVerticalHolder.RootAppearance ) )
			{
				// Raise TrackAppearance rather than TrackAppearanceVertical.
				//
				this.NotifyPropChange( ScrollBarPropertyIds.TrackAppearance, propChangeInfo );
				return;
			}
		}

		#endregion // Dispose

		#region Merge appearance methods

        /// <summary>
        /// Kept for existing callers. Without an orientation it resolves as Vertical.
        /// </summary>
        [Obsolete( "This method has been deprecated. An additional overload that accepts an UltraScrollbar 'Orientation' should be used instead." )]
        public void ResolveButtonAppearance( ref AppearanceData appearance, ref AppearancePropFlags requestedProps )
        {
            this.ResolveButtonAppearance( ref appearance, ref requestedProps, Orientation.Vertical );
        }

        /// <summary>
        /// Resolves the arrow-button appearance. Button sources are merged first,
        /// orientation-specific before general, then the overall appearance fills the rest.
        /// </summary>
        public void ResolveButtonAppearance( ref AppearanceData appearance, ref AppearancePropFlags requestedProps, Orientation orientation )
		{
			// A button callback replaces the whole merge, including the overall appearance and its
			// defaults.
			if ( null != this.ButtonAppearanceCallback )
			{
				this.ButtonAppearanceCallback( ref appearance, ref requestedProps );
				return;
			}

            if ( this.HasButtonAppearanceHorizontal && orientation == Orientation.Horizontal )
				this.ButtonAppearanceHorizontal.MergeData( ref appearance, ref requestedProps );

            if ( this.HasButtonAppearanceVertical && orientation == Orientation.Vertical )
				this.ButtonAppearanceVertical.MergeData( ref appearance, ref requestedProps );

			if ( this.HasButtonAppearance )
				this.ButtonAppearance.MergeData( ref appearance, ref requestedProps );

			this.ResolveAppearance( ref appearance, ref requestedProps, orientation );
		}

        /// <summary>
        /// Kept for existing callers. Without an orientation it resolves as Vertical.
        /// </summary>
        [Obsolete( "This method has been deprecated. An additional overload that accepts an UltraScrollbar 'Orientation' should be used instead." )]
        public void ResolveScrollThumbAppearance( ref AppearanceData appearance, ref AppearancePropFlags requestedProps )
        {
            this.ResolveScrollThumbAppearance( ref appearance, ref requestedProps, Orientation.Vertical );
        }

        /// <summary>
        /// Resolves the thumb appearance. Thumb sources come first, then the button sources, then
        /// the overall appearance, so a thumb with no settings of its own takes the button's look.
        /// </summary>
        public void ResolveScrollThumbAppearance( ref AppearanceData appearance, ref AppearancePropFlags requestedProps, Orientation orientation )
		{
			// A thumb callback replaces the whole chain, button and overall appearances included.
			if ( null != this.ThumbAppearanceCallback )
			{
				this.ThumbAppearanceCallback( ref appearance, ref requestedProps );
				return;
			}

            if ( this.HasThumbAppearanceHorizontal && orientation == Orientation.Horizontal )
				this.ThumbAppearanceHorizontal.MergeData( ref appearance, ref requestedProps );

            if ( this.HasThumbAppearanceVertical && orientation == Orientation.Vertical )
				this.ThumbAppearanceVertical.MergeData( ref appearance, ref requestedProps );

			if ( this.HasThumbAppearance )
				this.ThumbAppearance.MergeData( ref appearance, ref requestedProps );

			// Unlike ResolveButtonAppearance, the button callback here does not end the merge. The
			// button appearances and the overall appearance are still merged after it for whatever
			// remains requested.
			if ( null != this.ButtonAppearanceCallback )
				this.ButtonAppearanceCallback( ref appearance, ref requestedProps );
            
            if ( this.HasButtonAppearanceHorizontal && orientation == Orientation.Horizontal )
				this.ButtonAppearanceHorizontal.MergeData( ref appearance, ref requestedProps );
            
			if ( this.HasButtonAppearanceVertical && orientation == Orientation.Vertical )
				this.ButtonAppearanceVertical.MergeData( ref appearance, ref requestedProps );

			if ( this.HasButtonAppearance )
				this.ButtonAppearance.MergeData( ref appearance, ref requestedProps );

			this.ResolveAppearance( ref appearance, ref requestedProps, orientation);
		}

        /// <summary>
        /// Kept for existing callers. Without an orientation it resolves as Vertical.
        /// </summary>
        [Obsolete( "This method has been deprecated. An additional overload that accepts an UltraScrollbar 'Orientation' should be used instead." )]
        public void ResolveScrollTrackAppearance( ref AppearanceData appearance, ref AppearancePropFlags requestedProps )
        {
            this.ResolveScrollTrackAppearance( ref appearance, ref requestedProps, Orientation.Vertical );
        }

        /// <summary>
        /// Resolves the track appearance. Track sources are merged first, orientation-specific
        /// before general. An unresolved back colour is then derived from the bar's own look, and
        /// the rest comes from ResolveAppearance.
        /// </summary>
        public void ResolveScrollTrackAppearance( ref AppearanceData appearance, ref AppearancePropFlags requestedProps, Orientation orientation )
		{
			// A track callback skips both the derived back colour and the overall merge.
			if ( null != this.TrackAppearanceCallback )
			{
				this.TrackAppearanceCallback( ref appearance, ref requestedProps );
				return;
			}

            if ( this.HasTrackAppearanceHorizontal && orientation == Orientation.Horizontal )
				this.TrackAppearanceHorizontal.MergeData( ref appearance, ref requestedProps );

            if ( this.HasTrackAppearanceVertical && orientation == Orientation.Vertical )
				this.TrackAppearanceVertical.MergeData( ref appearance, ref requestedProps );

			if ( this.HasTrackAppearance )
				this.TrackAppearance.MergeData( ref appearance, ref requestedProps );

			// If no background color has been set then use the current look of the scrollbar control to 
			// generate the color
			//
			if ( 0 != (requestedProps & AppearancePropFlags.BackColor) &&
				 !appearance.HasPropertyBeenSet(AppearancePropFlags.BackColor) )
			{
                // Holds the overall back colour that the track colour is lightened from.
                Color baseColor;

                // An overall back colour from Appearance, AppearanceHorizontal or
                // AppearanceVertical takes priority over the system defaults.
                if ( ( this.HasAppearance && this.Appearance.HasPropertyBeenSet( AppearancePropFlags.BackColor ) ) ||
					 ( ( this.HasAppearanceHorizontal && this.AppearanceHorizontal.HasPropertyBeenSet(AppearancePropFlags.BackColor) ) ||
					   ( this.HasAppearanceVertical && this.AppearanceVertical.HasPropertyBeenSet(AppearancePropFlags.BackColor) ) ) )
                {
                    // Consider the orientation
                    // 
                    if ( this.AppearanceHorizontal.HasPropertyBeenSet( AppearancePropFlags.BackColor ) 
                        && orientation == Orientation.Horizontal )
                        baseColor = this.AppearanceHorizontal.BackColor;
                    else if ( this.AppearanceVertical.HasPropertyBeenSet( AppearancePropFlags.BackColor )
                        && orientation == Orientation.Vertical )
                        baseColor = this.AppearanceVertical.BackColor;
                    else
                        baseColor = this.Appearance.BackColor;

                    // a Control backcolor on the overall appearance is rendered as the SystemColors.ScrollBar color.
                    //
                    if ( this.Appearance.BackColor == SystemColors.Control )
                        appearance.BackColor = SystemColors.ScrollBar;
                    else
					    appearance.BackColor = DrawUtility.LightLight(baseColor);
				}
                
                // Render differently in themes
                //
                else if ( !XPThemes.IsThemeActive )
                {
						// Without visual styles, the unset track uses a ControlLightLight/Control
						// pair with a 50 percent hatch. BackColor2 and BackHatchStyle are filled
						// in only when requested and still unset.
						appearance.BackColor = SystemColors.ControlLightLight;

                    if ( 0 != ( requestedProps & AppearancePropFlags.BackColor2 )
						&&
						!appearance.HasPropertyBeenSet( AppearancePropFlags.BackColor2 ) )
                    {
						appearance.BackColor2 = SystemColors.Control;

						// Clearing the flag keeps the later ResolveAppearance call from
						// overwriting the Control back colour 2.
						requestedProps &= ~AppearancePropFlags.BackColor2;
                    }

                    if ( 0 != ( requestedProps & AppearancePropFlags.BackHatchStyle )
						&&
						!appearance.HasPropertyBeenSet( AppearancePropFlags.BackHatchStyle ) )
                    {
                        appearance.BackHatchStyle = BackHatchStyle.Percent50;

						// Clearing the flag keeps the later merge from overriding the hatch style.
						requestedProps &= ~AppearancePropFlags.BackHatchStyle;
                    }
                }
                else
                    appearance.BackColor = SystemColors.ControlLight;

				// BackColor is now resolved in every branch, so ResolveAppearance must not apply
				// its own Control default.
				requestedProps &= ~AppearancePropFlags.BackColor;
			}

			this.ResolveAppearance( ref appearance, ref requestedProps, orientation );
		}

        /// <summary>
        /// Kept for existing callers. Without an orientation it resolves as Vertical.
        /// </summary>
        [Obsolete( "This method has been deprecated. An additional overload that accepts an UltraScrollbar 'Orientation' should be used instead." )]
        public void ResolveAppearance( ref AppearanceData appearance, ref AppearancePropFlags requestedProps )
        {
            this.ResolveAppearance( ref appearance, ref requestedProps, Orientation.Vertical );
        }

        /// <summary>
        /// Resolves the overall bar appearance into the caller's data. A property is taken from the
        /// first source that supplies it: the orientation-specific appearance, then the general
        /// Appearance, then the system-colour defaults below. Each default is removed from
        /// requestedProps once applied.
        /// </summary>
        public void ResolveAppearance( ref AppearanceData appearance, ref AppearancePropFlags requestedProps, Orientation orientation )
		{
			// A callback replaces the whole merge, the system-colour defaults included. It then
			// owns every requested property.
			if ( null != this.AppearanceCallback )
			{
				this.AppearanceCallback( ref appearance, ref requestedProps );
				return;
			}

			// Only one of the horizontal and vertical appearances is merged, the one matching the
			// orientation. It goes before the general Appearance so its values take precedence
			// over it.
			if ( this.HasAppearanceHorizontal && orientation == Orientation.Horizontal)
				this.AppearanceHorizontal.MergeData( ref appearance, ref requestedProps );

			if ( this.HasAppearanceVertical && orientation == Orientation.Vertical )
				this.AppearanceVertical.MergeData( ref appearance, ref requestedProps );

			if ( this.HasAppearance )
				this.Appearance.MergeData( ref appearance, ref requestedProps );

			//	If a dark border color still hasn't been resolved 
			//	then use the backcolor if it has been resolved
			if ( appearance.HasPropertyBeenSet(AppearancePropFlags.BackColor) && 
				!appearance.HasPropertyBeenSet(AppearancePropFlags.BorderColor3DBase) &&
				0 != ( requestedProps & AppearancePropFlags.BorderColor3DBase ) )
			{
				appearance.BorderColor3DBase = appearance.BackColor;
				requestedProps &= ~AppearancePropFlags.BorderColor3DBase;
			}

			// The Control default is applied only while BackColor is requested, unset, and not
			// already Transparent in the data.
			if ( 0 != ( requestedProps & AppearancePropFlags.BackColor )
				&&
				!appearance.HasPropertyBeenSet( AppearancePropFlags.BackColor )
				&& 
				appearance.BackColor != Color.Transparent )
			{
				appearance.BackColor = SystemColors.Control;

				requestedProps &= ~AppearancePropFlags.BackColor;
			}

			// ForeColor falls back to ControlText when no source has set it.
			if ( 0 != ( requestedProps & AppearancePropFlags.ForeColor )
				&&
				!appearance.HasPropertyBeenSet( AppearancePropFlags.ForeColor ) )
			{
				appearance.ForeColor = SystemColors.ControlText;

				requestedProps &= ~AppearancePropFlags.ForeColor;
			}
		}
        #endregion // Merge appearance methods
        
        #region Clone

		/// <summary>
		/// Creates a copy of this object.
		/// </summary>
		public ScrollBarLook Clone( )
		{
			// The clone shares the same AppearancesCollection reference, not a copy of it.
			ScrollBarLook newObj = new ScrollBarLook( this.appearances );

			// copy the data members
			//
			if ( this.HasAppearance )
				newObj.Appearance = (AppearanceBase)this.Appearance.Clone();

			if ( this.HasAppearanceHorizontal )
				newObj.AppearanceHorizontal = (AppearanceBase)this.AppearanceHorizontal.Clone();

			if ( this.HasAppearanceVertical )
				newObj.AppearanceVertical = (AppearanceBase)this.AppearanceVertical.Clone();

			if ( this.HasButtonAppearance )
				newObj.ButtonAppearance = (AppearanceBase)this.ButtonAppearance.Clone();

			if ( this.HasButtonAppearanceHorizontal )
				newObj.ButtonAppearanceHorizontal = (AppearanceBase)this.ButtonAppearanceHorizontal.Clone();

			if ( this.HasButtonAppearanceVertical )
				newObj.ButtonAppearanceVertical = (AppearanceBase)this.ButtonAppearanceVertical.Clone();

			if ( this.HasThumbAppearance )
				newObj.ThumbAppearance = (AppearanceBase)this.ThumbAppearance.Clone();

			if ( this.HasThumbAppearanceHorizontal )
				newObj.ThumbAppearanceHorizontal = (AppearanceBase)this.ThumbAppearanceHorizontal.Clone();

			if ( this.HasThumbAppearanceVertical )
				newObj.ThumbAppearanceVertical = (AppearanceBase)this.ThumbAppearanceVertical.Clone();

			if ( this.HasTrackAppearance )
				newObj.TrackAppearance = (AppearanceBase)this.TrackAppearance.Clone();

			if ( this.HasTrackAppearanceHorizontal )
				newObj.TrackAppearanceHorizontal = (AppearanceBase)this.TrackAppearanceHorizontal.Clone();

			if ( this.HasTrackAppearanceVertical )
				newObj.TrackAppearanceVertical = (AppearanceBase)this.TrackAppearanceVertical.Clone();

			// Written to the field directly, so setting it raises no notification.
			newObj.minMaxButtonsVisible		= this.minMaxButtonsVisible;
			// Goes through the setter, so a non-default style raises a notification on the new
			// object.
			newObj.ScrollBarArrowStyle		= this.scrollBarArrowStyle;

			return newObj;
		} 

        #endregion //Clone

        #region Public Virtual Methods

        /// <summary>
		/// This methods is called when the ScrollBarLook is serialized.
		/// </summary>
		/// <param name="info">The SerializationInfo to populate with data</param>
		/// <param name="context">The StreamingContext context containing serialization context</param>
		protected virtual void GetObjectData(SerializationInfo info, StreamingContext context)
		{
		}

		/// <summary>
		/// This methods is called when the ScrollBarLook object is deserialized.
		/// </summary>
		/// <param name="sender">The owner of this instance of ScrollBarLook</param>
		protected virtual void OnDeserialization(object sender)
		{
		}
		#endregion //Public Virtual Methods
        
        #endregion // Public methods

        #region ISupportPresets Members

        /// <summary>
        /// Presets cover only the Appearance preset type. For any other preset type the list is
        /// empty, and an empty array is returned rather than null.
        /// </summary>
        string[] ISupportPresets.GetPresetProperties( PresetType presetType )
        {
            System.Collections.ArrayList list = new System.Collections.ArrayList();

            if ( ( presetType & PresetType.Appearance ) == PresetType.Appearance )
            {
                list.Add( "Appearance" );
                list.Add( "AppearanceHorizontal" );
                list.Add( "AppearanceVertical" );
                list.Add( "ButtonAppearance" );
                list.Add( "ButtonAppearanceHorizontal" );
                list.Add( "ButtonAppearanceVertical" );
                list.Add( "ThumbAppearance" );
                list.Add( "ThumbAppearanceHorizontal" );
                list.Add( "ThumbAppearanceVertical" );
                list.Add( "TrackAppearance" );
                list.Add( "TrackAppearanceHorizontal" );
                list.Add( "TrackAppearanceVertical" );
                // The two non-appearance properties are included, so an appearance preset also
                // sets the button and arrow layout.
                list.Add( "MinMaxButtonsVisible" );
                list.Add( "ScrollBarArrowStyle" );
            }

            return (string[])list.ToArray( typeof( string ) );
        }

        string ISupportPresets.GetPresetTargetTypeName()
        {
            // This literal is the type name reported for preset targeting. Renaming the class does
            // not change it.
            return "ScrollBarLook";
        }

        #endregion
    }
}
