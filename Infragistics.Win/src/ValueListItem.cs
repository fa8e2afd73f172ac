using System;
using System.ComponentModel;
using System.Drawing.Design;
using System.Runtime.Serialization;
using System.Reflection;
using System.Globalization;
using System.Security.Permissions;
using System.Runtime.Serialization.Formatters;
using System.ComponentModel.Design.Serialization;
using Infragistics.Win.Design;

using Infragistics.Shared;
using Infragistics.Shared.Serialization;

namespace Infragistics.Win
{
	/// <summary>
    /// Encapsulates a single item in a <b>ValueList</b>.
    /// </summary>
	[Serializable()]
	[TypeConverter(typeof(Infragistics.Win.ValueListItem.ValueListItemTypeConverter))]
	public class ValueListItem : SubObjectBase, ISerializable
	{
		#region Constructors

		internal ValueListItem ( ValueList valueList )
		{
			this.valueList = valueList;
		}


		/// <summary>
		/// Default constructor
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Never ) ]
		public ValueListItem()
		{
		}
		#endregion Constructors

		#region InitValueList
		internal void InitValueList( ValueList valueList )
		{
			this.valueList = valueList;

			// The holder is attached only when the item already has an appearance; otherwise the
			// Appearance getter creates it lazily.
			if ( this.HasAppearance && this.valueList.Appearances != null )
			{
				this.appearanceHolder.Collection = this.valueList.Appearances;
				this.appearanceHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
			}
		}

		#region InitAppearanceHolders

		internal void InitAppearanceHolders()
		{
			if ( null != this.valueList && null != this.appearanceHolder )
				this.appearanceHolder.Collection = this.valueList.Appearances;
		} 

		#endregion // InitAppearanceHolders
		#endregion InitValueList

		#region Public Properties
		/// <summary>
		/// The <see cref="ValueList"/> object that this item belongs to.
		/// </summary>
		[Browsable(false)]
		public ValueList ValueList 
		{
			get
			{
				return this.valueList;
			}
		}
		#endregion Public Properties

		#region InitializeFrom

		internal void InitializeFrom( ValueListItem source )
		{
			if ( source.HasAppearance )
				this.appearanceHolder = source.appearanceHolder.Clone();
            
			// The raw fields are copied rather than the bound getters, so a bound source copies
			// only stored values. The setters still raise change notifications.
			this.DataValue   = source.dataValue;
			this.DisplayText = source.displayText;
				
			if ( source.ShouldSerializeTag( ) )
				this.tagValue = source.Tag;
		}

		#endregion // InitializeFrom

		#region DisplayText

		/// <summary>
		/// Contains the string to be displayed in certain user interface elements for this instance of the <see cref="ValueListItem"/>.
		/// </summary>
        /// <remarks>
        /// If this a <see cref="BindableValueList"/> and if the this ValueListItem is bound to an object in that bindable value list, this
        /// property will return the value to display from that object. See <see cref="BindableValueList.DisplayMember"/>.
        /// </remarks>
		[LocalizedDescription("LD_ValueListItem_P_DisplayText")]
		[LocalizedCategory( "LC_Appearance" )]
		[ LocalizableAttribute(true)]
		public string DisplayText
		{
			get 
			{
                // For a bound list, the source object's DisplayMember value is returned and the
                // stored text is ignored.
                if(this.IsBound)
                {
                    BindableValueList bvl = this.ValueList as BindableValueList;

                    return bvl.GetBoundDisplayText(this);
                }

				return this.displayText; 
			}
			set
			{
				// The field is assigned before the notification fires, so listeners reading
				// DisplayText see the new value.
				if (this.displayText != value )
				{
					this.displayText = value;
					this.NotifyPropChange( ValueListPropIds.DisplayText );
				}
			}
		}
		#endregion DisplayText

		#region OnDeserialization

		/// <summary>
		/// Implements the ISerializable interface and is called during serialization to serialize the object.
		/// </summary>
		/// <param name="info">Serialization information.</param>
		/// <param name="context">Streaming context.</param>
		void ISerializable.GetObjectData (SerializationInfo info, StreamingContext context) 
		{
			// The bound-aware getters are used, so a bound item serializes its current values from
			// the source.
			if (this.ShouldSerializeAppearance())
                Utils.SerializeProperty(info, "AppearanceHolder", this.appearanceHolder );
			
            if (this.ShouldSerializeDataValue())
                Utils.SerializeObjectProperty(info, "DataValue", this.DataValue);
            
			if (this.ShouldSerializeDisplayText())
                Utils.SerializeProperty(info, "DisplayText", this.DisplayText);

            this.SerializeTag( info );

			this.GetObjectData(info, context);
		}

		/// <summary>
		/// Constructor. Implements the ISerializable interface, and is called during deserialization to deserialize the object.
		/// </summary>
		/// <param name="info">Serialization information.</param>
		/// <param name="context">Streaming context.</param>
		protected ValueListItem (SerializationInfo info, StreamingContext context ) 
		{
			// Items come back detached; InitValueList must attach them to a ValueList later.
			this.valueList = null;

			foreach (SerializationEntry entry in info)
			{
				string name = entry.Name;
				// Names are interned so the comparisons below can match field names from the
				// stream; a name that is not interned becomes null and matches nothing.
				name = String.IsInterned(name);

                if (name == "AppearanceHolder")
					this.appearanceHolder = (AppearanceHolder)Utils.DeserializeProperty(entry, typeof(AppearanceHolder), this.appearanceHolder );
				else if (name == "DataValue")
					this.DataValue = Utils.DeserializeObjectProperty(entry);
				else if (name == "DisplayText")
					this.DisplayText = (string)Utils.DeserializeProperty(entry, typeof(string), this.displayText);			
				else if (name == "Tag")
                    this.DeserializeTag( entry );
			}
		}		
		#endregion OnDeserialization

		#region DataValue

		/// <summary>
		/// The actual data represented by this instance of the <see cref="ValueListItem"/>.
		/// </summary>
        /// <remarks>
        /// If this a <see cref="BindableValueList"/> and if the this ValueListItem is bound to an object in that bindable value list, this
        /// property will return the value of that object. See <see cref="BindableValueList.ValueMember"/>.
        /// </remarks>
		[ LocalizedDescription("LD_ValueListItem_P_DataValue")]
		[ LocalizedCategory( "LC_Appearance" ) ]
		[Editor(typeof(PrimitiveTypeUITypeEditor),			typeof(UITypeEditor))]
		[TypeConverter (typeof(PrimitiveTypeConverter))]
		public object DataValue
		{
			get 
			{ 
                if(this.IsBound)
                {
                    BindableValueList bvl = this.ValueList as BindableValueList;

                    return bvl.GetBoundDataValue(this);
                }

				return this.dataValue; 
			}
			set
			{
				this.dataValue = value; 

				this.NotifyPropChange( ValueListPropIds.DataValue );
			}
		}														

		/// <summary>
		/// Indicates whether the <see cref="DataValue"/> should be serialized.
		/// </summary>
		protected bool ShouldSerializeDataValue()
		{
            // The stored value, not the bound one, decides serialization; types that fail this
            // check are left out.
            return Utils.IsSafelySerializable(this.dataValue);
		}

		/// <summary>
		/// Resets the property to its default value.
		/// </summary>
        /// <remarks>
        /// <p class="body">All value and picture data associated with the item is cleared. </p>
        /// </remarks>
		public void ResetDataValue()
		{
			this.dataValue = null; 
		}
		#endregion DataValue

		#region DisplayText Serialization

		/// <summary>
		/// Indicates whether to serialize the <see cref="DisplayText"/>.
		/// </summary>
		protected bool ShouldSerializeDisplayText()
		{
			return null != this.displayText;
		}

		/// <summary>
		/// Resets the property to its default value.
		/// </summary>
        /// <remarks>
        /// <p class="body">All value and picture data associated with the item is cleared. </p>
        /// </remarks>
		public void ResetDisplayText()
		{
			this.displayText = null; 
		}
		#endregion DisplayText Serialization

		#region DisplayString

		internal string DisplayString
		{
			get
			{
				string displayString = null;

				ValueListDisplayStyle displayStyle;
                
				if (this.ValueList != null)
					displayStyle = this.ValueList.DisplayStyle;
				else
					displayStyle = ValueListDisplayStyle.DisplayText;

				if (displayStyle == ValueListDisplayStyle.Default)
				{
					// With the default style, empty text falls back to the data value. For
					// example, text "" and value 5 display as "5".
					if (this.DisplayText == null || this.DisplayText.Length == 0)
						displayStyle = ValueListDisplayStyle.DataValue;
					else
						displayStyle = ValueListDisplayStyle.DisplayText;
				}
				if (displayStyle == ValueListDisplayStyle.DisplayText ||
					displayStyle == ValueListDisplayStyle.DisplayTextAndPicture)
					displayString = this.DisplayText;
				else if (displayStyle == ValueListDisplayStyle.DataValue ||
						displayStyle == ValueListDisplayStyle.DataValueAndPicture)
				{
					if (this.DataValue != null) 
					{
						if (this.ValueList != null) 
                            displayString = Utils.ConvertToString(this.DataValue, this.ValueList.FormatString, this.ValueList.FormatProvider);
						else
							displayString = (string)Utils.ConvertValue(this.DataValue, typeof(string), true);
					}
				}

				if (displayString == null)
					displayString = string.Empty;

				return displayString;
			}
		}

		#endregion DisplayString

		#region DisplayPicture

		internal bool DisplayPicture
		{
			get
			{
				// Assumes the item is attached to a list; it throws if ValueList is null.
				switch (this.ValueList.DisplayStyle)
				{
				case ValueListDisplayStyle.DataValueAndPicture:
				case ValueListDisplayStyle.DisplayTextAndPicture:
				case ValueListDisplayStyle.Picture:
					return true;
				}
			
				return false;

			}
		}

		#endregion DisplayPicture

		#region DoesTextMatch

		internal bool DoesTextMatch ( string testString, bool partial )
		{
			if ( testString == null )
				return false;

			string valueString = this.DisplayText;
			
			if ( valueString == null )
			{
				if ( this.ValueList != null )
					valueString = Utils.ConvertToString( this.DataValue, this.ValueList.FormatString, this.ValueList.FormatProvider );
				else
					valueString = (string)Utils.ConvertValue( this.DataValue, typeof( string ), true );
			}

			if ( !partial )
				return 0 == string.Compare( testString, valueString, true, CultureInfo.CurrentCulture );

			int testLength = testString.Length;
			int valueLength = valueString.Length;

			// An empty test string matches only an empty value.
			if ( testLength == 0 && valueLength != 0 )
				return false;

			if ( testLength == valueLength )
				return this.DoesTextMatch ( testString, false );

			if ( testLength >= valueLength )
				return false;

			// Prefix match, case-insensitive, with the installed UI culture, not the current
			// culture as in full matches. For example, "ab" matches "Abc".
			return  0 == string.Compare( valueString, 0, testString, 0, testString.Length, true, CultureInfo.InstalledUICulture );
		}
		#endregion DoesTextMatch

		#region DoesDataValueMatch		

		internal bool DoesDataValueMatch ( object dataValue )
		{
			// When no item has a null data value, a null or DBNull input cannot match, so the
			// comparisons are skipped.
			if ( null != this.ValueList && null != this.ValueList.ValueListItems && ! this.ValueList.ValueListItems.HasNullDataValues )
			{
				if ( null == dataValue || dataValue == DBNull.Value )
					return false;
			}

			object valueDataValue = this.DataValue;

			if ( dataValue == valueDataValue )
				return true;

			if ( ( null == dataValue ) != ( null == valueDataValue ) )
				return false;

			if ( ( dataValue is System.DBNull ) != ( valueDataValue is System.DBNull ) )
				return false;

			// Values of different types are compared as formatted strings. For example, the int 5
			// and the string "5" match when both format as "5".
			if ( valueDataValue.GetType( ) == dataValue.GetType( )  )
				return valueDataValue.Equals( dataValue );
			else
			{
				string s = null;
				string valueS = null;

				if ( null != this.ValueList )
				{
					s = Utils.ConvertToString( valueDataValue, this.ValueList.FormatString, this.ValueList.FormatProvider );
					valueS = Utils.ConvertToString( dataValue, this.ValueList.FormatString, this.ValueList.FormatProvider );
				}
				else
				{
					s = (string)Utils.ConvertValue( valueDataValue, typeof( string ), true );
					valueS = (string)Utils.ConvertValue( dataValue, typeof( string ), true );
				}

				return s.Equals( valueS );
			}
		}

		#endregion DoesDataValueMatch

		#region Appearance

		/// <summary>
		/// Returns or sets a <see cref="Infragistics.Win.AppearanceBase"/> that specifies the visual appearance of the item specified
		/// </summary>
        /// <remarks>
        /// <p class="body">Returns an <see cref="Appearance"/> object containing the display attributes assigned to the <b>ValueListItem</b>.</p>
        /// </remarks>
		[LocalizedDescription("LD_ValueListItem_P_Appearance")]
		[LocalizedCategory( "LC_Appearance" )]
		[ DesignerSerializationVisibility( DesignerSerializationVisibility.Visible )]
		public AppearanceBase Appearance 
		{
			get 
			{
				if (this.appearanceHolder == null )
				{
					if ( null != this.valueList && null != this.valueList.Appearances )
					{
						AppearancesCollection appearances = this.valueList.Appearances;
                        // Created without an owning collection; the assignment below attaches the
                        // list's collection.
                        this.appearanceHolder = new AppearanceHolder();
					}
					else
						this.appearanceHolder = new AppearanceHolder( );

                    this.appearanceHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
				}

				if ( this.valueList != null && this.valueList.Appearances != null )
				{
					//Update the resolver with the current set
					this.appearanceHolder.Collection = this.valueList.Appearances;
				}

				return this.appearanceHolder.Appearance;	
			}
			set 
			{
				// A new holder is created, and change notification raised, only when the
				// appearance actually differs.
				if ( null == this.appearanceHolder || 
					!this.appearanceHolder.HasAppearance || 
					this.appearanceHolder.Appearance != value )
				{
					if ( this.appearanceHolder == null )
					{
						this.appearanceHolder = new AppearanceHolder( );
                        this.appearanceHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
					}

					if ( null != this.valueList && null != this.valueList.Appearances )
					{
						this.appearanceHolder.Collection = this.valueList.Appearances;
					}

                    this.appearanceHolder.Appearance = value;

                    this.NotifyPropChange( ValueListPropIds.Appearance, null );
				}
			}
		}

		/// <summary>
		/// Indicates if this item has its own <see cref="Appearance"/>.
		/// </summary>
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public bool HasAppearance
		{
			get 
			{
				return this.appearanceHolder != null && this.appearanceHolder.HasAppearance;
			}
		}

		/// <summary>
		/// Indicates if the <see cref="Appearance"/> should be serialized.
		/// </summary>
		/// <returns>True if the appearance should be serialized.</returns>
		protected bool ShouldSerializeAppearance()
		{
			return this.HasAppearance && this.appearanceHolder.ShouldSerialize();
		}

		/// <summary>
		/// Resets the <see cref="Appearance"/> to the default.
		/// </summary>
		public void ResetAppearance()
		{
            if ( this.HasAppearance )
            {
                this.appearanceHolder.Reset();
                this.NotifyPropChange(ValueListPropIds.Appearance);
            }
		} 
		#endregion Appearance

		/// <summary>
		/// Indicates whether any property of the item needs to be serialized.
		/// </summary>
		protected internal bool ShouldSerialize()
		{
			return this.ShouldSerializeAppearance() 
				|| this.ShouldSerializeDataValue()
				|| this.ShouldSerializeDisplayText();
		}

		/// <summary>
		/// Resets any properties back to their default values.
		/// </summary>
		public void Reset()
		{
			this.ResetAppearance();
			this.ResetDataValue();
			this.ResetDisplayText();
		}
		
		#region OnSubObjectPropChanged
		/// <summary>
		/// Called when a property has changed on the subobject
		/// </summary>
		/// <param name="propChange">Information about the change.</param>
		protected override void OnSubObjectPropChanged(PropChangeInfo propChange)
		{
			// Recalc whether items are HasImage
			if (this.ValueList != null && (AppearancePropIds)propChange.PropId == AppearancePropIds.Image)
				this.ValueList.recalcItemHasImages = true;

			// Only changes to this item's own root appearance are forwarded to listeners.
			if (this.HasAppearance && this.appearanceHolder.RootAppearance == propChange.Source)
			{
                //Notify our listeners of the change
                this.NotifyPropChange( ValueListPropIds.Appearance, propChange);
                return;
			}
		}
		#endregion OnSubObjectPropChanged

		#region Dispose

		/// <summary>
		/// Called when the object is being diposed to perform additional cleanup.
		/// </summary>
		protected override void OnDispose()
		{
            // When disposed, unhook from the AppearanceHolder
            //
            if (this.appearanceHolder != null)
            {
                // Unhooked before the reset so the reset raises no notifications on this disposed
                // item.
                this.appearanceHolder.SubObjectPropChanged -= this.SubObjectPropChangeHandler;
				this.appearanceHolder.Reset();
                this.appearanceHolder = null;
            }

			base.OnDispose();
		}
		#endregion // Dispose		

		#region ToString
		/// <summary>
		/// Returns the text to be displayed by this item.
		/// </summary>
		/// <returns>The display string of the item.</returns>
		public override string ToString()
		{
			return this.DisplayString;
		}
		#endregion ToString

		#region OnSerialization

		/// <summary>
		/// Serialization method
		/// </summary>
		/// <param name="info">Serialization information.</param>
		/// <param name="context">Streaming context.</param>
		protected virtual void GetObjectData(SerializationInfo info, StreamingContext context)
		{
		}
		#endregion OnSerialization		

		#region IsBound

		private bool IsBound
		{
			get 
			{
				if ( null == this.ValueList )
					return false;

				return this.ValueList.IsBound;
			}
		}
		#endregion IsBound

		#region ListObject

		private object listObject = null;

		/// <summary>
		/// Gets the list object that this instance is bound to. The DisplayMember and the ValueMember properties (of the BindableValueList) are resolved on the ListObject.
		/// </summary>
        /// <seealso cref="Infragistics.Win.ValueList.IsBound"/>
        /// <seealso cref="Infragistics.Win.BindableValueList"/>
		public object ListObject
		{
			get { return this.listObject; }
		}

		internal void SetListObject( object listObj )
		{
			this.listObject = listObj;
		}
		#endregion ListObject

		#region Variables

		ValueList valueList = null;
		string displayText = null;
		object dataValue = null;

		AppearanceHolder appearanceHolder = null;

        #endregion Variables

		#region ValueListItemTypeConverter
		/// <summary>
		/// Type converter for the <see cref="ValueListItem"/>.
		/// </summary>
        /// <remarks>This is the type converter that is used for the <b>ValueListItem</b> when it is serialized in the Visual Studio Windows Forms Designer.</remarks>
		[
		SecurityPermission(SecurityAction.Demand, Flags=SecurityPermissionFlag.UnmanagedCode)
		]
		public sealed class ValueListItemTypeConverter : ExpandableObjectConverter
		{
			/// <summary>
			/// Returns whether this converter can convert an object of the given type to the type of this converter, using the specified context.
			/// </summary>
			/// <param name="context">Type context.</param>
			/// <param name="destinationType">Destination type.</param>
			/// <returns>True if able to convert the type, otherwise false.</returns>
			public override bool CanConvertTo(ITypeDescriptorContext context, Type destinationType)
			{
				if (destinationType == typeof(InstanceDescriptor)) 
				{
					return true;
				}
				return base.CanConvertTo(context, destinationType);
			}

			/// <summary>
			/// Converts the given value object to the specified type, using the specified context and culture information.
			/// </summary>
			/// <param name="context">Type context.</param>
			/// <param name="culture">Culture info.</param>
			/// <param name="value">Value to convert.</param>
			/// <param name="destinationType">Desination type.</param>
			/// <returns>Converted object.</returns>
			public override object ConvertTo(ITypeDescriptorContext context, CultureInfo culture, object value, System.Type destinationType)
			{
				if (destinationType == null) 
				{
					throw new ArgumentNullException(SR.GetString("LE_ArgumentNullException_173"));
				}
				if (destinationType == typeof(InstanceDescriptor) && value is ValueListItem) 
				{
					ValueListItem valueListItem = (ValueListItem)value;

					Type vliType = value.GetType();

					// Only a public parameterless constructor can be described; types without one
					// fall through to the base converter.
					ConstructorInfo ctor = vliType.GetConstructor( new Type[] { } );
					if ( ctor != null  )
					{
						return new InstanceDescriptor( ctor, 
							new object[] { },
							false );
					}
				}
				return base.ConvertTo(context, culture, value, destinationType);
			}
		}
		#endregion ValueListItemTypeConverter
    }
}
