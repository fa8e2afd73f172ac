#region Using directives

using System;
using System.Collections;
using System.Drawing;
using System.Globalization;
using System.Reflection;
using System.Windows.Forms;
using System.Data;
using System.Runtime.Serialization;
using System.Runtime.Serialization.Formatters.Binary;
using System.Runtime.InteropServices;
using System.ComponentModel;
using System.ComponentModel.Design.Serialization;
using System.Runtime.Remoting;
using System.Security;
using System.Security.Permissions;

using Infragistics.Win;
using Infragistics.Shared;
using Infragistics.Shared.Serialization;
#endregion

namespace Infragistics.Win
{
	/// <summary>
	/// <p class="body">The ValueList class represents a value list whose items may be displayed in the grid cells' built-in dropdown lists, an <see cref="Infragistics.Win.UltraGrid"/>'s embedded non-bound dropdown, an <see cref="Infragistics.Win.UltraCombo"/> or an <see cref="Infragistics.Win.UltraDropDown"/>.</p>
	/// <seealso cref="Infragistics.Win.ValueListItem"/>
	/// <seealso cref="Infragistics.Win.ValueListsCollection"/>
	/// <seealso cref="Infragistics.Win.ValueListItemsCollection"/>
	/// </summary>
	[Serializable]
	[TypeConverter( typeof( ValueList.ValueListTypeConverter ) )]
	public class ValueList : KeyedSubObjectBase, ISerializable, IValueList, IDeserializationCallback
	{
		#region private members

		private const ScaleImage ScaleItemImageDefault		= ScaleImage.OnlyWhenNeeded;

		private static readonly int defaultDropDownListWidth = -1;
		private static readonly DropDownListAlignment defaultDropDownListAlignment = DropDownListAlignment.Right;
		private static readonly int defaultMaxDropDownItems = 8;

		private static Hashtable deserializationHash = null;

		private ValueListSortStyle sortStyle;
		private ValueListDisplayStyle displayStyle;		
		private ValueListItemsCollection valueListItems;
		private AppearanceHolder appearanceHolder = null;
		private int contentsVersion = 0;		

		private IValueListOwner owner = null;
		private ValueListDropDown dropDown = null;
		private AppearancesCollection appearances = null;
		internal int longestItemWidth = 0;
		private int internalID = 0;

		private int dropdownListWidth = defaultDropDownListWidth;

		private DropDownListAlignment dropdownListAlignment = defaultDropDownListAlignment;

		private int maxDropDownItems = defaultMaxDropDownItems;

		private int dropdownListMinWidth = 0;

		private IMRUListProvider mruListProvider = null;
		private DrawMode drawMode = DrawMode.OwnerDrawVariable;
		private string formatString = null;
		private IFormatProvider formatProvider = null;

		private bool itemHasImages = false;
		internal bool forceLoadCombo = true;
		internal bool recalcItemHasImages = false;
		internal bool isClearingSelectedItem = false;

		// Cache the base font of the dropdown and the custom font created from the appearance.
		//
		private System.Drawing.Font baseFont = null;
		private System.Drawing.Font customFont = null;

		// Remember the last owner control and its handle.
		//
		private Control lastOwner = null;
		private IntPtr lastOwnerHandle = IntPtr.Zero;

		private ScaleImage scaleItemImage = ScaleItemImageDefault;

		#endregion //private members

		/// <summary>
		/// Event is generated when an item in the valuelist needs to be drawn
		/// </summary>
		public event DrawValueListItemEventHandler DrawValueListItem;

		/// <summary>
		/// Event is generated when the valuelist's content changes
		/// </summary>
		public event ValueListChangedEventHandler ListChanged;

		/// <summary>
		/// Event is generated when an item's height is needed
		/// </summary>
		public event MeasureValueListItemEventHandler MeasureValueListItem;

		internal event EventHandler InitializeValueListItems;

		#region ValueListTypeConverter

		/// <summary>
		/// TypeConverter for ValueList. Used to serialize ValueLists in VS.NET designer environment.
		/// </summary>
		public sealed class ValueListTypeConverter : ExpandableObjectConverter 
		{
			/// <summary>
			/// Called by the run time to determine if the value can be converted to specified type.
			/// </summary>
			/// <param name="context"><see cref="ITypeDescriptorContext"/></param>
			/// <param name="destinationType">Destination Type</param>
			/// <returns>true or false based on whether the value can be converted to the specified type or not.</returns>
			public override bool CanConvertTo(ITypeDescriptorContext context, Type destinationType) 
			{
				if( destinationType == typeof( System.ComponentModel.Design.Serialization.InstanceDescriptor ) )
					return true;

				return base.CanConvertTo( context, destinationType );
			}

			/// <summary>
			/// Converts the given value object to the ValueList type using the arguments.
			/// </summary>
			/// <param name="context"><see cref="ITypeDescriptorContext"/></param>
			/// <param name="culture"><see cref="CultureInfo"/></param>
			/// <param name="value">value object</param>
			/// <param name="destinationType">Destination Type</param>
			/// <returns>Converted value</returns>
			public override object ConvertTo(ITypeDescriptorContext context, CultureInfo culture, object value, Type destinationType) 
			{
				if ( null == destinationType )
					throw new ArgumentNullException( SR.GetString("LE_ArgumentNullException_173") );

				if( destinationType == typeof( System.ComponentModel.Design.Serialization.InstanceDescriptor ) 
					&& value is ValueList )
				{
					ValueList valueList = (ValueList)value;
					Type type = value.GetType( );
					// The designer output calls the ValueList(int) constructor with the internal
					// ID. When no such constructor is found, the base conversion is used instead.
					ConstructorInfo constructorInfo = type.GetConstructor( new Type [ ] { typeof( int ) } );
					if ( null != constructorInfo )
						return new InstanceDescriptor( constructorInfo, new object [] { valueList.internalID }, false );
				}

				return base.ConvertTo( context, culture, value, destinationType );
			}
        
		}

		#endregion //ValueListTypeConverter

		#region ValueListBindableAttribute

		/// <summary>
		/// Attribute to mark a property bindable as ValueList
		/// </summary>
		[ AttributeUsage ( AttributeTargets.Class ) ]
		public class ValueListBindableAttribute : Attribute
		{
			/// <summary>
			/// Constructor. You can set the Bindable property passing in an argument.
			/// </summary>
			/// <param name="bindable">True to make ValueList bindable</param>
			public ValueListBindableAttribute( bool bindable )
			{
				this.bindable = bindable;
			}

			private bool bindable;

			/// <summary>
			/// Indicate whether the ValueList property is bindable
			/// </summary>
			public bool Bindable
			{
				get{ return this.bindable ; }
			}
		}

		#endregion //ValueListBindableAttribute

		#region Constructors

		internal ValueList( AppearancesCollection appearances, string key ) : base(key)
		{
			this.appearances   = appearances;
			this.Reset();
		}

		/// <summary>
		/// Constructor
		/// </summary>
		[ BrowsableAttribute(false),
		  EditorBrowsableAttribute( EditorBrowsableState.Never) ]
		public ValueList() : base()
		{
			this.Reset();
			this.appearances = null;
		}

		/// <summary>
		/// Constructor.
		/// </summary>
		/// <param name="id">ID of the ValueList</param>
		[ EditorBrowsableAttribute( EditorBrowsableState.Never),
		  BrowsableAttribute(false) ]
		public ValueList( int id ) : base()
		{
			this.Reset();
			this.internalID = id;
			this.appearances = null;
		}

		#endregion //Constructors

		#region Deserialization Routines

		/// <summary>
		/// Deserialization constructor
		/// </summary>
		/// <param name="info"></param>
		/// <param name="context"></param>
		protected ValueList( SerializationInfo info, StreamingContext context )
		{
			// The name-to-entry table is built once and shared by all instances. Unknown names in
			// the stream are ignored, which keeps streams with extra entries readable.
			if (ValueList.deserializationHash == null)
			{
				Hashtable table = new Hashtable(22, 0.5f);

				table.Add("Appearance", DeserializationEntries.Appearance);
				table.Add("DisplayStyle", DeserializationEntries.DisplayStyle);
				table.Add("Key", DeserializationEntries.Key);
				table.Add("Tag", DeserializationEntries.Tag);
				table.Add("SortStyle", DeserializationEntries.SortStyle);
				table.Add("Items", DeserializationEntries.Items);
				table.Add("Id", DeserializationEntries.Id);
				table.Add("DropDownListAlignment", DeserializationEntries.DropDownListAlignment);
				table.Add("DropDownListWidth", DeserializationEntries.DropDownListWidth);
				table.Add("MaxDropDownItems", DeserializationEntries.MaxDropDownItems);
				table.Add("DropDownListMinWidth", DeserializationEntries.DropDownListMinWidth);

				ValueList.deserializationHash = table;
			}
            
			// initialize property values
			//
			this.appearanceHolder = null;
            
			this.contentsVersion = 0;
            
			this.owner = null;
			this.dropDown = null;
			this.appearances = null;
			this.internalID = 0;

			this.dropdownListWidth = defaultDropDownListWidth;

			this.dropdownListAlignment = defaultDropDownListAlignment;

			this.maxDropDownItems = defaultMaxDropDownItems;

			this.dropdownListMinWidth = 0;

			this.mruListProvider = null;
			this.drawMode = DrawMode.OwnerDrawVariable;
			this.formatString = null;
			this.formatProvider = null;

			this.itemHasImages = false;
			this.forceLoadCombo = true;
			this.recalcItemHasImages = false;
			this.isClearingSelectedItem = false;
			
			this.baseFont = null;
			this.customFont = null;

			this.lastOwner = null;
			this.lastOwnerHandle = IntPtr.Zero;

			this.scaleItemImage = ScaleItemImageDefault;

			// initialize the internal members based on the ValueList state
			//
			this.Reset();
			this.appearances = null;

			// now deserialize the members that are supposed to be serialized
			//
			SerializationInfoEnumerator enumerator = info.GetEnumerator();

			while (enumerator.MoveNext())
			{
				SerializationEntry entry = enumerator.Current;
				string name = entry.Name;

				if (name != null)
				{
					object entryType = ValueList.deserializationHash[name];

					if (entryType != null)
					{
						switch((DeserializationEntries)entryType)
						{
							case DeserializationEntries.Appearance:
								// Event hookups for the appearance holder and the items are left
								// to OnDeserialization, because the deserialized objects are not
								// yet complete here.
								this.appearanceHolder = (AppearanceHolder)Utils.DeserializeProperty(entry, typeof(AppearanceHolder), this.appearanceHolder);
								break;
							case DeserializationEntries.DisplayStyle:
								this.displayStyle = (ValueListDisplayStyle)Utils.DeserializeProperty(entry, typeof(ValueListDisplayStyle), this.displayStyle);
								break;
							case DeserializationEntries.Key:
								this.Key = (string)Utils.DeserializeProperty( entry, typeof( string ), this.Key );
								break;
							case DeserializationEntries.Tag:
								this.DeserializeTag( entry );
								break;
							case DeserializationEntries.SortStyle:
								this.sortStyle = (ValueListSortStyle)Utils.DeserializeProperty(entry, typeof(ValueListSortStyle), this.sortStyle);
								break;
							case DeserializationEntries.Items:
								this.valueListItems = (ValueListItemsCollection)Utils.DeserializeProperty(entry, typeof(ValueListItemsCollection), this.valueListItems);
								break;
							case DeserializationEntries.Id:
								this.internalID = (int)Utils.DeserializeProperty(entry, typeof(int), this.internalID);
								break;
							case DeserializationEntries.DropDownListAlignment:
								this.dropdownListAlignment = (DropDownListAlignment)Utils.DeserializeProperty(entry, typeof(DropDownListAlignment), this.dropdownListAlignment);
								break;
							case DeserializationEntries.DropDownListWidth:
								this.dropdownListWidth = (int)Utils.DeserializeProperty(entry, typeof(int), this.dropdownListWidth);
								break;
							case DeserializationEntries.MaxDropDownItems:
								this.maxDropDownItems = (int)Utils.DeserializeProperty(entry, typeof(int), this.maxDropDownItems);
								break;
							case DeserializationEntries.DropDownListMinWidth:
								this.dropdownListMinWidth = (int)Utils.DeserializeProperty(entry, typeof(int), this.dropdownListMinWidth);
								break;
						}
					}
				}
			}
		}

		#endregion //Deserialization Routines

		#region ToString

		/// <summary>
		/// Returns the key of the valuelist or, if it has none, a description of it.
		/// </summary>
		public override string ToString()
		{
			if ( this.Key != null && this.Key.Length > 0 )
				return this.Key;
			
			if ( null != this.PrimaryCollection )
				return SR.GetString("LE_ArgumentNullException_128") + this.PrimaryCollection.IndexOf( this ).ToString();

			return this.GetType().Name;
		}

		#endregion // ToString

		#region OnSubObjectPropChanged

		/// <summary>
		/// Called when a sub object notifies its parent that one or more properties have been changed.
		/// </summary>
		/// <param name="propChange">Object which describes the change</param>
		protected override void OnSubObjectPropChanged( PropChangeInfo propChange )
		{
			// Update the dropdown's font when the FontData of the appearance changes.
			//
			if ( null != this.dropDown && propChange.PropId is AppearancePropIds && 
				(AppearancePropIds)propChange.PropId == AppearancePropIds.FontData )
			{
				Appearance app = propChange.Source as Appearance;
				if ( null != app )
				{
					AppearanceData appData = app.Data;
					this.SetDropDownFont( ref appData );
				}
			}

			// check to see if it came from the rootappearance object
			//
			if ( this.HasAppearance && this.appearanceHolder.RootAppearance == propChange.Source )
			{
				// if so, wrap the prop change into our prop change notification
				//
				this.NotifyPropChange( ValueListPropIds.Appearance, propChange );

				this.BumpContentsVersion();
			}
			else if ( null != this.valueListItems && this.valueListItems == propChange.Source )
			{
                // The contents version changes only for structural or value changes. Other item
                // property changes are passed to listeners without marking the dropdown stale.
                if ((propChange.PropId is ValueListPropIds) &&
					( (ValueListPropIds)propChange.PropId == ValueListPropIds.Add    ||
					  (ValueListPropIds)propChange.PropId == ValueListPropIds.Clear  ||
					  (ValueListPropIds)propChange.PropId == ValueListPropIds.Remove ||
					  (ValueListPropIds)propChange.PropId == ValueListPropIds.Value ) )
					this.BumpContentsVersion();

				// wrap the prop change into our prop change notification
				//
				this.NotifyPropChange( ValueListPropIds.ValueListItems, propChange );
			}
		}

		#endregion // OnSubObjectPropChanged

		#region ISerializable.GetObjectData

		void ISerializable.GetObjectData(SerializationInfo info, StreamingContext context)
		{
			if (this.ShouldSerializeAppearance())
				Utils.SerializeProperty(info, "Appearance", this.appearanceHolder);
            
			if (this.ShouldSerializeDisplayStyle())
				Utils.SerializeProperty(info, "DisplayStyle", this.DisplayStyle);
           
			if (this.ShouldSerializeKey())
				Utils.SerializeProperty(info, "Key", this.Key);

			if (this.ShouldSerializeSortStyle())
				Utils.SerializeProperty(info, "SortStyle", this.SortStyle);
            
			this.SerializeTag( info );

			if (this.ShouldSerializeValueListItems())
				Utils.SerializeProperty(info, "Items", this.ValueListItems);            
            
			// The Id is always written, even when zero, because the designer's InstanceDescriptor
			// and collection lookups both rely on it.
			Utils.SerializeProperty(info, "Id", this.internalID);

			if ( this.ShouldSerializeDropDownListAlignment() )
				Utils.SerializeProperty( info, "DropDownListAlignment", this.DropDownListAlignment );

			if ( this.ShouldSerializeDropDownListWidth( ) )
				Utils.SerializeProperty( info, "DropDownListWidth", this.DropDownListWidth );

			if ( this.ShouldSerializeMaxDropDownItems( ) )
				Utils.SerializeProperty( info, "MaxDropDownItems", this.MaxDropDownItems );

			if ( this.ShouldSerializeDropDownListMinWidth( ) )
				Utils.SerializeProperty( info, "DropDownListMinWidth", this.DropDownListMinWidth );

			// Derived classes add their own entries after the base entries through this virtual
			// method.
			this.GetObjectData( info, context );
		}

		#endregion //ISerializable.GetObjectData

		#region IDeserializationCallback.OnDeserialization

		void IDeserializationCallback.OnDeserialization(object sender)
		{
			// synchronize the valuelist items
			//
			if (this.valueListItems != null)
				this.valueListItems.SubObjectPropChanged += this.SubObjectPropChangeHandler;

			// since we skipped this step in the deserialization constructor, 
			// we need to synchronize the appearance holders too, if any
			//
			if (this.appearanceHolder != null)
			{
				this.appearanceHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
			}

			this.OnDeserialization(sender);
		}

		#endregion //IDeserializationCallback.OnDeserialization
        
        #region InitializeFrom

		/// <summary>
		/// Copies properties to another instance.
		/// </summary>
		/// <param name="source">The source object from which to copy the properties.</param>
		internal void InitializeFrom(ValueList source)
		{			
			this.SortStyle = source.sortStyle;
			this.DisplayStyle = source.displayStyle;
			this.Key = source.Key;

			if ( this.ValueListItems != null && source.ValueListItems != null )
				this.valueListItems.InitializeFrom(source.valueListItems);

			// The tag is copied only when the source would serialize it. Appearance holders are
			// cloned so that the two lists do not share one holder.
			if ( source.ShouldSerializeTag() )
				this.tagValue = source.Tag;
			
			if ( source.HasAppearance )
				this.appearanceHolder = source.appearanceHolder.Clone();

			this.internalID = source.internalID;

			this.dropdownListAlignment = source.dropdownListAlignment;

			this.dropdownListWidth = source.dropdownListWidth;

			this.maxDropDownItems = source.maxDropDownItems;
		}

		#endregion // InitializeFrom

		#region GetValueListItems

		internal ValueListItemsCollection GetValueListItems( bool allocateIfNecessary )
		{
			// Listeners on InitializeValueListItems run only once, when the collection is first
			// created. Bound lists are verified on every access.
			if ( allocateIfNecessary && null == this.valueListItems )
			{
				this.valueListItems = new ValueListItemsCollection( this );

				if ( null != this.valueListItems )
					this.valueListItems.SubObjectPropChanged += this.SubObjectPropChangeHandler;

				if ( null != this.InitializeValueListItems )
					this.InitializeValueListItems( this, EventArgs.Empty );
			}

			if ( null != this.valueListItems && this.IsBound )
				this.VerifyItems();

			return this.valueListItems;
		}

		#endregion // GetValueListItems

        #region APPEARANCE HIERARCHY-RELATED MEMBERS

        #region SortStyle

		/// <summary>
		/// Gets / Sets the sort style
		/// </summary>
		[ LocalizedCategory("LC_Behavior"),
		  LocalizedDescription("LD_ValueList_P_SortStyle")]
		public virtual ValueListSortStyle SortStyle
		{
			get
			{
				return this.sortStyle;
			}
			set
			{
				if (this.sortStyle != value)
				{
					this.sortStyle = value;

					// The items are marked for re-sorting here, and the sort itself happens on the
					// next EnsureSortOrder call.
					if ( null != this.valueListItems )
						this.valueListItems.DirtySortFlag( );

					this.BumpContentsVersion();

					// The selection is cleared because row positions change after a re-sort, so
					// the old index would point at a different item.
					if ( null != this.DropDown && this.DropDown.SelectedIndex > -1 )
						this.DropDown.SelectedIndex = -1;

					this.NotifyPropChange( ValueListPropIds.SortStyle);
				}
			}
		}

		#endregion
        
        #region BumpContentsVersion
        /// <summary>
        /// Increments the contents version of the valuelist.
        /// </summary>
		[ EditorBrowsableAttribute( EditorBrowsableState.Advanced) ]
        public void BumpContentsVersion()
        {
            this.contentsVersion ++;
        }
        #endregion
        
        #region ContentsVersion
        internal int ContentsVersion
        {
            get
            {
                return this.contentsVersion;
            }
        }
        #endregion
        
        #region DisplayStyle

		/// <summary>
		/// Gets or sets the DisplayStyle
		/// </summary>
		[ LocalizedCategory("LC_Behavior"),
		  LocalizedDescription("LD_ValueList_P_DisplayStyle")]
		public virtual ValueListDisplayStyle DisplayStyle
		{
			get
			{
				return this.displayStyle;
			}
			set
			{
				// This range check assumes Default and Picture are the lowest and highest
				// ValueListDisplayStyle members.
				if ( value < ValueListDisplayStyle.Default || 
					value > ValueListDisplayStyle.Picture )
				{
					throw new InvalidEnumArgumentException( );
				}

				if (this.displayStyle != value)
				{
					this.displayStyle = value;

					this.BumpContentsVersion();

					this.NotifyPropChange( ValueListPropIds.DisplayStyle );
				}
			}
		}
		#endregion

        #region ScaleItemImage

		/// <summary>
		/// Specifies if the image needs to be scaled to fit it within the row. Default value is <b>OnlyWhenNeeded.</b> Set it to <b>Always</b> to always scale the image to default size of 13x11 pixels (when cell's text is one line). When set to <b>OnlyWhenNeeded</b> the image is scaled only if it is larger than 13x11 pixels in which case it is scaled down to 13x11 pixels dimensions.
		/// </summary>
		public ScaleImage ScaleItemImage
		{
			get
			{
				return this.scaleItemImage;
			}
			set
			{
				if ( this.scaleItemImage != value )
				{
					// The enum is validated only when the value changes. Assigning the current
					// value again never throws.
					if ( false == System.Enum.IsDefined( typeof( ScaleImage ), value ) )
						throw new System.ComponentModel.InvalidEnumArgumentException( "ScaleItemImage", (int)value, typeof( ScaleImage ) );

					this.scaleItemImage = value;
				}
			}
		}
	
		/// <summary>
		/// Returns true if the property is different than its default value.
		/// </summary>
		protected bool ShouldSerializeScaleItemImage( )
		{
			return ScaleItemImageDefault != this.scaleItemImage;
		}

		/// <summary>
		/// Resets the property to the default value
		/// </summary>
		[ EditorBrowsableAttribute( EditorBrowsableState.Advanced) ]
		public void ResetScaleItemImage( )
		{
			this.scaleItemImage = ScaleItemImageDefault;
		}

		#endregion
        
        #region Appearance System

		/// <summary>
		/// Appearance associated with this valuelist.
		/// </summary>
		[ LocalizedCategory("LC_Appearance"),
		  LocalizedDescription("LD_ValueList_P_Appearance"),
		  DesignerSerializationVisibility( DesignerSerializationVisibility.Content) ]
		public AppearanceBase Appearance
		{
			get
			{
				if ( null == this.appearanceHolder )
				{
					this.appearanceHolder = new AppearanceHolder( );
					this.appearanceHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
				}

				if ( null != this.appearances )
					this.appearanceHolder.Collection = this.appearances;

				return this.appearanceHolder.Appearance;
			}

			set
			{
				if ( null == this.appearanceHolder || 
					false == this.appearanceHolder.HasAppearance || 
					this.appearanceHolder.Appearance != value )
				{
					if ( null == this.appearanceHolder )
					{
						this.appearanceHolder = new AppearanceHolder( );
						this.appearanceHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
					}

					if ( null != this.appearances )
						this.appearanceHolder.Collection = this.appearances;

					this.appearanceHolder.Appearance = value;

					this.NotifyPropChange( ValueListPropIds.Appearance, null );
				}
			}
		}

		#endregion
        
		
		internal bool IsSorted
		{
			get
			{
				return ( ValueListSortStyle.None != this.sortStyle );
			}
		}

		
		/// <summary>
		/// Returns the AppearancesCollection
		/// </summary>
		[ EditorBrowsableAttribute( EditorBrowsableState.Advanced),
		  DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
		  Browsable(false) ]
		public AppearancesCollection Appearances
		{
			get
			{
				return this.appearances;
			}
		}

        #endregion //APPEARANCE HIERARCHY-RELATED MEMBERS

		/// <summary>
		/// Invoked by our dropdown to get the combobox to load items
		/// </summary>
		internal void LoadCombo( ValueListDropDown dropDown )
		{
			if ( null == dropDown || dropDown.IsDisposed )
				return;

			if ( this.IsBound )
				this.VerifyItems( );

			// nothing to do if the dropdown is already in sync with our contents
			//
			if ( dropDown.ContentsVersion == this.ContentsVersion && dropDown.ContentSupplier == this && ! this.forceLoadCombo )
				return;

			this.forceLoadCombo = false;

			this.longestItemWidth = 0;
			Graphics graphics = DrawUtility.GetCachedGraphics( dropDown );
			
			AppearanceData appData = new AppearanceData( );
			AppearancePropFlags appearanceFlags;
			if ( this.HasAppearance )
			{
				appearanceFlags = AppearancePropFlags.FontName |
					AppearancePropFlags.Image |
					AppearancePropFlags.FontBold |
					AppearancePropFlags.FontItalic |
					AppearancePropFlags.FontUnderline |
					AppearancePropFlags.FontStrikeout |
					AppearancePropFlags.FontSize;	
				this.Appearance.MergeData( ref appData, ref appearanceFlags );
			}

			// remember the last selected value list item
			//
			ValueListItem lastSelectedValueItem = dropDown.SelectedItem as ValueListItem;

			dropDown.ResetContents();
			
			// add most recently used items first
			//
			if ( null != this.MRUListProvider && this.MRUListProvider.SupportsMRUList )
			{
				int mruItemWidth = 0;

				foreach ( object dataValue in this.MRUListProvider.MRUList ) 
				{
					int tmpIndex = 0;
					ValueListItem item = this.ValueListItems.GetItemFromDataValue( ref tmpIndex, dataValue );

					if ( null != item )
						dropDown.AddOwnerDrawItem( item, graphics, this.owner != null ? this.owner.SizeOfImages : System.Drawing.Size.Empty, ref appData, ref mruItemWidth );

					if ( this.longestItemWidth < mruItemWidth )
						this.longestItemWidth = mruItemWidth;
				}
			}
			
			// make sure the items are allocated and sorted before counting them
			//
			this.GetValueListItems( true );

			this.EnsureSortOrder( );			

			int itemCount = this.ValueListItems.Count;

			// optimization - only compute the actual width of every n-th item
			//
			int computeActualWidthEveryNthIteration = itemCount <= 200 ? 1 : itemCount / 200;

			Size iconSize = this.owner != null ? this.owner.SizeOfImages : System.Drawing.Size.Empty; 

			// add each item
			//
			for (int i = 0; i < this.ValueListItems.Count; i++) 
			{
				int itemWidth = 0;

				bool computeActualWidth = ( 0 == ( i % computeActualWidthEveryNthIteration ) );

				// add the item to the combo
				//
				dropDown.AddOwnerDrawItem( this.ValueListItems[i], graphics, iconSize, ref appData, ref itemWidth, computeActualWidth );

				// remember the width of the longest one
				//
				if ( this.longestItemWidth < itemWidth )
					this.longestItemWidth = itemWidth;
			}

			DrawUtility.ReleaseCachedGraphics( graphics );

			// we re-synced ourselves to the dropdown's contents
			//
			dropDown.ContentsVersion = this.contentsVersion;
			dropDown.ContentSupplier = this;

			// If there was a selected ValueListItem and it has not been removed from the
			// list, then select it again.
			//
			if (lastSelectedValueItem != null && dropDown.Items.Contains(lastSelectedValueItem))
			{
				// we need to set this flag so the grid doesn't try to 
				// realign itself with the dropdown list as we update
				// it here
				//
				try
				{
					// The flag is cleared in finally, so an exception while reselecting cannot
					// leave change notifications switched off.
					dropDown.suppressOnSelectedItemChanged = true;

					dropDown.SelectedItem = lastSelectedValueItem;
				}
				finally
				{
					dropDown.suppressOnSelectedItemChanged = false;
				}
			}
		}

        #region EnsureSortOrder

		private void EnsureSortOrder( )
		{
			if ( null != this.valueListItems )
				this.valueListItems.SortItems( );
		}

		#endregion // EnsureSortOrder
        
        #region SEARCH HELPERS

        #region FindByTextPartial
		internal ValueListItem FindByTextPartial( string displayTextPrefix, ref int lastValueListIndex, int beginAtIndex )
		{
			ValueListItemsCollection valueListItems = this.GetValueListItems( true );

			this.EnsureSortOrder( );

			return valueListItems.GetItemFromDisplayText( ref lastValueListIndex, displayTextPrefix, beginAtIndex, true );            
		}
		#endregion // FindByTextPartial
        
        #region FindByTextExact
		internal ValueListItem FindByTextExact( string displayText, ref int beginAtIndex )
		{
			ValueListItemsCollection valueListItems = this.GetValueListItems( true );

			this.EnsureSortOrder( );

			int lastValueListIndex = -1;
			return valueListItems.GetItemFromDisplayText( ref lastValueListIndex, displayText, beginAtIndex, false );            
		}
		#endregion // FindByTextExact
        #region FindByDisplayText
		internal ValueListItem FindByDisplayText( string displayText )
		{
			int temp = (-1);
			return this.FindByDisplayText( ref temp, displayText);
		}
		#endregion // FindByDisplayText

        #region FindByDataValue
		internal ValueListItem FindByDataValue( ref int lastValueListIndex, object dataValue )
		{
			ValueListItemsCollection valueListItems = this.GetValueListItems( true );

			this.EnsureSortOrder( );
            
			return valueListItems.GetItemFromDataValue( ref lastValueListIndex, dataValue );
		}
		#endregion // FindByDataValue

        #region FindByDisplayText
		internal ValueListItem FindByDisplayText( ref int lastValueListIndex, string displayText )
		{
			ValueListItemsCollection valueListItems = this.GetValueListItems( true );

			this.EnsureSortOrder( );

			// The lookup follows the display style. Data-value styles match the text against data
			// values, text styles match display text, and Default matches display text only.
			// Picture returns null.
			if ( ValueListDisplayStyle.DataValue == this.DisplayStyle || 
				ValueListDisplayStyle.DataValueAndPicture == this.DisplayStyle )
			{
				return valueListItems.GetItemFromDataValue( ref lastValueListIndex, displayText );
			}
			else if ( ValueListDisplayStyle.DisplayText == this.DisplayStyle ||
				ValueListDisplayStyle.DisplayTextAndPicture == this.DisplayStyle )
			{
				return valueListItems.GetItemFromDisplayText( ref lastValueListIndex, displayText, -1, false );
			}
			else if ( ValueListDisplayStyle.Default == this.DisplayStyle )
			{
				return valueListItems.GetItemFromDisplayTextOnly( ref lastValueListIndex, displayText );
			}
			
			return null;
		}
		#endregion // FindByDisplayText

        #region FindFirstPicture
		internal ValueListItem FindFirstPicture( )
		{
			ValueListItemsCollection valueListItems = this.GetValueListItems( true );
            
			return valueListItems.FindFirstPicture( );
		}
		#endregion // FindFirstPicture

		// Helper method
		internal ValueListItem FindByTextExact( string criteria, int beginAtIndex )
		{
			// This only gets called by the dropdown which does the verification
			// so this.FindByTextExact will also verify
			//
			int startIndex = beginAtIndex;
			return this.FindByTextExact( criteria, ref startIndex );
		}       
        #endregion // SEARCH HELPERS 

        #region InitAppearanceHolders
		internal void InitAppearanceHolders( )
		{
			if ( null != this.appearances )
			{
				if ( null != this.appearanceHolder )
				{
					this.appearanceHolder.Collection = this.appearances;
				}

				if ( null != this.valueListItems )
				{
					this.valueListItems.InitAppearanceHolders( );					
				}
			}

		}
		#endregion // InitAppearanceHolders

        #region HasAppearance

		/// <summary>
		/// Returns true if the ValueList object has been associated with an Appearance object
		/// </summary>
		[Browsable(false)]
		public bool HasAppearance
		{
			get
			{
				return ( null != this.appearanceHolder && this.appearanceHolder.HasAppearance );
			}
		}
		#endregion // HasAppearance
   
        #region ShouldSerializeAppearance
		/// <summary>
		/// Indicates whether the object has been associated with an Appearance object.
		/// </summary>
		/// <returns>A Boolean indicating whether the appearance should be serialized</returns>
		[ EditorBrowsableAttribute( EditorBrowsableState.Advanced) ]
		protected bool ShouldSerializeAppearance()
		{
			return this.HasAppearance && this.appearanceHolder.ShouldSerialize();
		}
		#endregion
        
        #region ResetAppearance

		/// <summary>
		/// Removes the Appearance object from the control.
		/// </summary>
		[ EditorBrowsableAttribute( EditorBrowsableState.Advanced) ]
		public void ResetAppearance()
		{
			if (this.HasAppearance)
			{
				this.appearanceHolder.Reset();
                
				this.NotifyPropChange( ValueListPropIds.Appearance );
			}

		}
		#endregion
      
		#region ShouldSerialize
		/// <summary>
		/// Indicates whether the valuelist should be serialized. Always returns true.
		/// </summary>
		protected internal bool ShouldSerialize()
		{
			return true;
		}
		#endregion

		// helper property
		internal bool DisplayPicture
		{
			get
			{
				return ValueListDisplayStyle.Default == this.DisplayStyle
					|| ValueListDisplayStyle.DataValueAndPicture == this.DisplayStyle
					|| ValueListDisplayStyle.DisplayTextAndPicture == this.DisplayStyle
					|| ValueListDisplayStyle.Picture == this.DisplayStyle;
			}
		}

		#region OnDispose

		/// <summary>
		/// releases resources
		/// </summary>
		protected override void OnDispose()
		{
			// we need to to this before we call base.Dispose so that we can stop listening to changes
			//
			if ( null != this.appearanceHolder )
			{
				this.appearanceHolder.SubObjectPropChanged -= this.SubObjectPropChangeHandler;

				this.appearanceHolder.Reset();
				this.appearanceHolder = null;
			}

			// release valuelistitems
			this.ValueListItems.Dispose( );

			// release dropdown
			if ( null != this.dropDown )
				this.dropDown.Dispose( );

			// Dispose any cached font.
			//
			if ( null != this.customFont )
			{
				this.customFont.Dispose( );
				this.customFont = null;
			}

			base.OnDispose();
		}

		#endregion //OnDispose

		#region Reset
		
		/// <summary>
		/// Resets the DisplayStyle to its default value.
		/// </summary>
		[ EditorBrowsableAttribute( EditorBrowsableState.Advanced) ]
		public void ResetDisplayStyle()
		{
			this.DisplayStyle = ValueListDisplayStyle.Default;
		}

		/// <summary>
		/// Resets the SortStyle to its default value.
		/// </summary>
		[ EditorBrowsableAttribute( EditorBrowsableState.Advanced) ]
		public void ResetSortStyle()
		{
			// This sets the field directly, so unlike the SortStyle setter it does not bump the
			// version, mark the sort dirty or send a notification.
			this.sortStyle = ValueListSortStyle.None;
		}

		/// <summary>
		/// Returns true if the DisplayStyle property is different than its default value.
		/// </summary>
		protected bool ShouldSerializeDisplayStyle()
		{
			return ValueListDisplayStyle.Default != this.displayStyle;
		}

		/// <summary>
		/// Returns true if the SortStyle property is different than its default value.
		/// </summary>
		protected bool ShouldSerializeSortStyle()
		{
			return ValueListSortStyle.None != this.sortStyle;
		}
	
		internal void ResetContentsVersion( )
		{
			this.contentsVersion = 0;
		}

		/// <summary>
		/// Resets all properties to their default value.
		/// </summary>
		[ EditorBrowsableAttribute( EditorBrowsableState.Advanced) ]
		public void Reset()
		{			
			this.ResetAppearance();
			this.ResetContentsVersion();
			this.ResetDisplayStyle();
			this.ResetSortStyle();
			this.ResetValueListItems();

			this.ResetDropDownListAlignment( );

			this.ResetDropDownListWidth( );

			this.ResetMaxDropDownItems( );

			this.ResetDrawMode( );
			this.ResetFormatString( );
			this.ResetFormatProvider( );
			this.ResetDropDownListMinWidth( );

			this.ResetScaleItemImage( );
		}

		#endregion // Reset

		#region InitAppearances

		/// <summary>
		/// Initializes the collection of appearance objects.
		/// </summary>
		/// <param name="appearances">AppearancesCollection which contains the appearances to be used by this value list.</param>
		[ EditorBrowsableAttribute( EditorBrowsableState.Advanced) ]
		public void InitAppearances( AppearancesCollection appearances )
		{
			this.appearances   = appearances;

			if ( this.HasAppearance && null != this.appearances )
				this.appearanceHolder.Collection = this.appearances;

			if ( null != this.valueListItems )
				this.valueListItems.InitValueList( this );
		}

		#endregion // InitAppearances

		#region IValueList Implementation

		#region CloseUp 

		void IValueList.CloseUp()
		{
			// close ourselves up if we're currently dropped down
			//
			if ( null != this.dropDown && this.dropDown.DroppedDown )
			{
				this.dropDown.DroppedDown = false;

				if ( null != this.owner )
					this.owner.OnCloseUp( );
			}
		}

		#endregion // CloseUp

		#region DropDown

		internal ValueListDropDown DropDown
		{
			get
			{
				if ( null == this.dropDown &&				
					null != this.owner )
				{
					this.dropDown = new ValueListDropDown( this );

					// The dropdown's starting font is kept as the base for every custom font and
					// as the fallback when no font is set.
					if ( null != this.dropDown )
						this.baseFont = this.dropDown.Font;

					// Use the font resolved by the owner.
					//
					if ( null != this.Owner )
					{
						AppearanceData appData = new AppearanceData( );
						AppearancePropFlags propsToResolve = AppearancePropFlags.FontData;
						this.Owner.ResolveValueListAppearance( ref appData, propsToResolve );
						this.SetDropDownFont( ref appData );
					}
					
					this.LoadCombo( this.dropDown );
				}

				return this.dropDown;
			}
		}


		internal bool IsDropDownComboFocused
		{
			get
			{
				return null != this.dropDown && 
					! this.dropDown.IsDisposed && 
					this.dropDown.Focused;
			}
		}

		// Does the list have to be sorted by value
		//
		bool IValueList.SortByValue 
		{
			get
			{
				// if setup to sort the list by the value return true;
				//
				if ( ValueListSortStyle.AscendingByValue == this.SortStyle || 
					ValueListSortStyle.DescendingByValue == this.SortStyle )
				{
					return true;
				}
				
				if ( ValueListDisplayStyle.DataValue == this.DisplayStyle || 
					ValueListDisplayStyle.DataValueAndPicture == this.DisplayStyle || 
					ValueListDisplayStyle.Picture == this.DisplayStyle )
				{
					return true;
				}

				return false;
			}
		}


		#endregion // DropDown

		#region Activate

		// One of the methods used by the UltraGrid attach the valuelist to be able to show the dropdown
		//
		void IValueList.Activate( IValueListOwner owner )
		{
			// The owner is stored here only when none was set. A different owner is assigned at
			// the end, after any open dropdown has been closed.
			if ( null == this.owner )
				this.owner = owner;

			if ( null != owner )
			{
				bool recreateDropdown = false;

				// If the owner of the valuelist has changed, then we have to clear the dropdown so that
				// it gets recreated with the proper owner.
				// 
				if ( null != this.dropDown )
				{
					Control ctl = owner.Control;

					// The dropdown is recreated when the owner control changes, when it loses its
					// handle after one was recorded, or when its handle has been recreated. A
					// dropdown parented to a stale handle would otherwise be kept.
					if ( ctl != this.lastOwner )
						recreateDropdown = true;
					else if ( null == ctl || ! ctl.IsHandleCreated )
						recreateDropdown = IntPtr.Zero != this.lastOwnerHandle;
					else if ( ctl.Handle != this.lastOwnerHandle )
						recreateDropdown = true;
				}

				if ( null != this.dropDown && recreateDropdown )
				{
					this.dropDown.Dispose( );
					this.dropDown = null;
				}

				if ( null != this.dropDown || null != owner.Control )
				{
					// Remember the last owner and the last owner handle so that a change
					// of the owner can be detected.
					// 
					this.lastOwner = owner.Control;
					this.lastOwnerHandle = ( null == owner.Control ) ? IntPtr.Zero : owner.Control.Handle;
						
					// parent the dropdown so that it's on top of the control
					this.DropDown.Parent = owner.Control;
				}
			}

			// load the combo if valuelist isn't empty of items
			//
			if ( null != this.dropDown || null != this.valueListItems )
			{
				// This reloads a dropdown that has items available but shows none, for example
				// right after it was recreated above.
				if ( this.ValueListItems.Count > 0 && this.DropDown.Items.Count == 0 )
				{
					this.forceLoadCombo = true;
					this.LoadCombo( this.DropDown );
				}
			}
			
			// if they're equal, we don't need to change things around
			//
			if ( this.owner == owner )
				return;

			// if the owner is being changed, we need to make sure we've closed up first
			//
			if ( null != this.owner && ((IValueList)this).IsDroppedDown )
				((IValueList)this).CloseUp();

			this.owner = owner;

		}
		#endregion Activate

		#region Owner

		/// <summary>
		/// Returns the owner of the valuelist
		/// <para><b>NOTE:</b> The owner of the cell if set through the grid's internal code. Using this property externally can result in unexpected behavior. </para>
		/// </summary>
		[ EditorBrowsableAttribute( EditorBrowsableState.Advanced) ]		
		public IValueListOwner Owner
		{
			get
			{
				return this.owner;
			}
		}

		#endregion // Owner

		#region ScrollPageUpPageDown

		void IValueList.ScrollPageUpPageDown( bool pageUp )
		{
			// pass the correct amount to scroll parameter
			//
			if ( null != this.DropDown && this.DropDown.Items.Count == 0 )
				this.LoadCombo( this.DropDown );

			int scrollAmount = this.DropDown.MaxDropDownItems;

			if ( this.ValueListItems.Count > 0 )
			{
				if ( pageUp )
				{
					// calculate the new selected index 
					//
					int selectedIndex = this.DropDown.SelectedIndex - scrollAmount ;

					// Paging is clamped to the first and last rows. Example: with 8 visible items,
					// page up from row 3 goes to row 0.
					if ( selectedIndex < 0 )
						this.DropDown.SelectedIndex = 0;
					else 
						this.DropDown.SelectedIndex = selectedIndex;
				}
				else
				{
					// calculate the new selected index 
					// 
					int selectedIndex = this.DropDown.SelectedIndex + scrollAmount ;

					// we need to make sure that the selectedIndex is smaller than the list
					//
					if ( selectedIndex > this.DropDown.Items.Count - 1 )
						this.DropDown.SelectedIndex = this.DropDown.Items.Count - 1;
					else 
						this.DropDown.SelectedIndex = selectedIndex;
				}
			}
		}

		#endregion // ScrollPageUpPageDown

		#region DeActivate

		void IValueList.DeActivate( IValueListOwner owner )
		{
			if ( Object.ReferenceEquals( this.owner, owner ) )
			{
				// Only the current owner can deactivate the list. A call from any other owner does
				// nothing.
				if ( ((IValueList)this).IsDroppedDown )
					((IValueList)this).CloseUp();

				this.owner = null;

				// Remove the dropdown from the control's control collection. Otherwise,
				// it's invalidate will result in control to be repainted on parenting.
				//                
				if ( null != this.dropDown && this.CanUnparentDropdown )
				{
					// BeginInvoke ensures that the unparenting (and the events that occur
					// as a part of it) gets serialized through the UI thread.
					//
					if ( this.dropDown.IsHandleCreated && ! this.dropDown.Disposing )
						this.dropDown.BeginInvoke( new MethodInvoker( this.UnparentDropdown ) );
					else if ( null != this.lastOwner && this.lastOwner.IsHandleCreated && ! this.dropDown.Disposing )
						this.lastOwner.BeginInvoke( new MethodInvoker( this.UnparentDropdown ) );
					else
						this.dropDown.Parent = null;
				}
			}
		}

		private void UnparentDropdown( )
		{
			// Make sure that owner is still null and that the dropdown isn't disposed and
			// that it still has handle created.
			//
			// Also only remove it from the parent if it's already on top of the control. What
			// this fixes is this case below: (which makes a very good sense)
			// - Cell gets into edit more.
			// - Click mouse down on another cell. Click mouse down cancels edit mode and moves
			//   the cell into edit mode by calling BeginEdit. Because we are now activating the
			//   valuelist after deactiving it (in the ActiavteEditor method of the editor), this
			//   is really redundant so we can stop doing this. However, the control still sends
			//   us a paint message which results in Paint getting called on the grid again.
			//   (NOTE: we are getting around this by stopping valuelist deactivation in the grid
			//   if BeginEdit gets called to move cell into edit mode because at this stage we are
			//   not guarunteed to get control and have our focus hooking mechanism to work. So
			//   it's best to just stop valuelist deactivation if BeginEdit gets called to move
			//   the cell into edit mode.) However, above case detailed in this comment is
			//   occurring if both lines are not implemented.
			// 
			if ( null != this.dropDown && this.owner == null && ! this.dropDown.IsDisposed && ! this.dropDown.Disposing && this.CanUnparentDropdown )
			{
				// We should probably have some tracking for whether the dropdown had focus
				// so we can restore it but since we do this only when deactivating the 
				// dropdown is should be that the focus was already with the dropdown's parent.
				// i.e. we're tearing down the dropdown so focus may go to infinity.
				try
				{
					IContainerControl cc = this.dropDown.GetContainerControl();

					// Focus moves to the parent before the dropdown is removed, so the container
					// does not keep a removed control as its active control.
					if (cc.ActiveControl == this.dropDown)
						cc.ActiveControl = this.dropDown.Parent;
				}
				catch (SecurityException)
				{
					// Ignore the security exception that can occur when restoring control focus.
					//
				}

				this.dropDown.Parent = null;
			}
		}

		#endregion // DeActivate

		#region DropDown (IValueList)

		bool IValueList.DropDown( System.Drawing.Rectangle cellAreaInScreenCoords, 
			int index, string text )
		{
			// This call toggles the dropdown: it opens a closed list and closes an open one, and
			// it always returns true.
			bool dropDownNow = !this.DropDown.DroppedDown;

			if ( dropDownNow )
			{	
				this.DropDown.MaxDropDownItems = this.MaxDropDownItems;

				// Use the draw mode specified on the valuelist.
				//
				this.DropDown.DrawMode = this.DrawMode;
				
				this.LoadCombo( this.DropDown );

				// Set the origin and the extent of the list from the cell's rectangle.
				//
				Rectangle origin = this.owner.Control.RectangleToClient( cellAreaInScreenCoords );
				this.DropDown.SetListOriginAndExtent( origin );

				// Setting the focus may demand a security permission that is not available in
				// partial trust scenarios, so ignore any failure here.
				// 
				try
				{
					UIPermission perm = null;

					// The assert is made only when the dropdown type shares this assembly's public
					// key. Any failure while focusing is swallowed, and the dropdown still opens.
					if ( DisposableObject.HasSamePublicKey( this.DropDown.GetType() ) )
					{
						perm = new UIPermission( UIPermissionWindow.AllWindows );
						perm.Assert();
					}

					this.DropDown.Focus();

					if ( null != perm )
						CodeAccessPermission.RevertAssert();
				}
				catch
				{
				}

				this.DropDown.Text = text;
			}

			this.DropDown.DroppedDown = dropDownNow;

			return true;
		}

		#endregion // DropDown (IValueList)

		#region GetText

		// Return the text for a given data value & index
		//
		string IValueList.GetText( object dataValue, ref int index )
		{
			ValueListItem valueListItem = this.FindByDataValue( ref index, dataValue );

			if ( null == valueListItem )
				return null;

			return valueListItem.DisplayString;
		}

		#endregion // GetText

		#region IValueList.ItemCount

		int IValueList.ItemCount
		{
			get
			{
				// If there is only MRU and no regulat value list items,
				// then this drops down with just MRU item(s).
				//
				int list = this.ValueListItems.Count;

				// MRU entries are counted even when the provider does not support an MRU list.
				// They can also duplicate regular items, so this count can be larger than the
				// number of dropdown rows.
				if ( this.MRUListProvider != null )
					list += this.MRUListProvider.MRUList.Count;
                    
				return list;
			}
		}

		#endregion // IValueList.ItemCount

		#region GetText

        // Return the text for a given index
        //
		string IValueList.GetText( int index )
		{
			if ( index >= 0 && index < this.ValueListItems.Count )
				return this.ValueListItems[index].DisplayString;
			else
				return String.Empty;
		}

		#endregion // GetText

		#region GetValue

		object IValueList.GetValue( string text, ref int index )
		{
			object valueListItem = this.FindByDisplayText( ref index, text  );

			if ( null == valueListItem )
				return valueListItem;

			else if ( valueListItem is ValueListItem )
			{
				return ((ValueListItem)valueListItem).DataValue;
				
			}
			else 
                return valueListItem;

		}

		#endregion // GetValue

		#region GetValue

		object IValueList.GetValue( string text, ref int index, int beginAtIndex, bool partial )
		{
			object valueListItem = null;

			if ( ! partial )
				valueListItem = this.FindByDisplayText( ref index, text  );
			else
			{
				valueListItem = this.FindByTextPartial( text, ref index, beginAtIndex );
			}

			if ( null == valueListItem )
				return valueListItem;

			else if ( valueListItem is ValueListItem )
			{
				return ((ValueListItem)valueListItem).DataValue;
				
			}
			else 
				return valueListItem;

		}


		#endregion // GetValue

		#region GetValue

		object IValueList.GetValue( int index )
		{
			if ( index < 0 )
				return null;

			// The DropDown getter creates the dropdown whenever an owner is set, so this branch
			// runs only when there is no owner. In that case the index is applied directly to the
			// items.
			if ( null == this.DropDown )
			{ 
				// return if there are no items
				//
				if ( 0 == this.ValueListItems.Count )
					return null;

				ValueListItem valueListItem = this.ValueListItems[index];

				if ( null == valueListItem )
					return null;

				return this.ValueListItems[index].DataValue;
			}
			else 
            {
				object itemData = null;
						  
				try
				{
					// Any failure in the dropdown's lookup is reported as an out-of-range
					// argument.
					itemData = this.DropDown.GetItemData(index);
				}
				catch
				{
					throw new ArgumentOutOfRangeException( SR.GetString("LE_ArgumentOutOfRangeException_119") );
				}

				return itemData;
			}
		}

		#endregion // GetValue

		#region ResolveItemAppearance

		void IValueList.ResolveItemAppearance( int itemIndex, 
			ref AppearanceData appData, 
			ref AppearancePropFlags flags )
		{
			if ( itemIndex < 0 || itemIndex >= this.ValueListItems.Count )
				return;

			ValueListItem valueListItem = this.ValueListItems[itemIndex];
        
			// merge the currentitem's appearance with what we already have
			//
			if ( valueListItem.HasAppearance )
				valueListItem.Appearance.MergeData( ref appData, ref flags );            
		}

		#endregion // ResolveItemAppearance
        
		#region IsDroppedDown

		bool IValueList.IsDroppedDown
		{
			get
			{
				return null != this.dropDown && this.DropDown.DroppedDown;
			}
		}

		#endregion // IsDroppedDown

        #region IValueList.SelectedItemIndex

		int IValueList.SelectedItemIndex
		{
			get
			{
				return this.SelectedIndex;
			}

			set
			{
				this.SelectedIndex = value;
			}

		}

		#endregion // IValueList.SelectedItemIndex

		#region IValueList.ShouldDisplayText

		bool IValueList.ShouldDisplayText
		{
			get
			{
				return ( ValueListDisplayStyle.Picture != this.DisplayStyle );

			}
		}
		#endregion  IValueList.ShouldDisplayText

		#region IValueList.ShouldDisplayImage

		bool IValueList.ShouldDisplayImage
		{
			get
			{
				return ( 
					ValueListDisplayStyle.DataValueAndPicture == this.DisplayStyle || 
					ValueListDisplayStyle.DisplayTextAndPicture == this.DisplayStyle ||
					ValueListDisplayStyle.Picture == this.DisplayStyle ||
					ValueListDisplayStyle.Default == this.DisplayStyle ) ;
			}
		}
		#endregion  IValueList.ShouldDisplayImage

		#region IValueList.MoveText

		void IValueList.MoveNextItemPreviousItem( bool previous )
		{
			if ( null!= this.DropDown && this.DropDown.Items.Count == 0 )
				this.LoadCombo( this.dropDown );

			if ( null == this.DropDown || this.dropDown.Items.Count == 0 )
				return;

			if ( this.DropDown.SelectedIndex == -1 )
				this.DropDown.SelectedIndex = 0;
			
			else
			{
				if ( previous )
				{
					if ( this.DropDown.SelectedIndex > 0 )
						this.DropDown.SelectedIndex--;
				}
				else
				{
					if ( this.DropDown.SelectedIndex < ( this.dropDown.Items.Count - 1 ) )
						this.DropDown.SelectedIndex++;
				}
			}
		}
		#endregion 

		#region IValueList.FirstItemLastItem

		void IValueList.MoveFirstItemLastItem( bool last )
		{
			// in case the combo doesn't have any items
			//
			if ( null != this.DropDown && this.DropDown.Items.Count== 0 )
				this.LoadCombo( this.dropDown );

			if ( this.DropDown.Items.Count == 0 )
			{
				return;
			}

			// last item
			//
			if ( last )
			{
				// select the last selected item
				//
				this.DropDown.SelectedIndex = this.DropDown.Items.Count - 1;
			}
			else
			{
				// select the first selected item
				//
				this.DropDown.SelectedIndex = 0;
			}
		}
		#endregion 

		#endregion // IValueList Implementation

		#region NON-PUBLIC MEMBERS

		#region Collection
		internal ValueListsCollection Collection
		{
			get
			{
				return this.PrimaryCollection as ValueListsCollection;
			}

			set
			{
				this.PrimaryCollection = value;

				// once we've been placed in a collection, we'll need
				// an ID to use for hashtable lookups
				//
				if ( null != value && 0 == this.internalID )
				{
					// Get an ID that is unique within the collection, even after
					// value lists have been removed and added.
					//
					this.internalID = value.GetUniqueID();
				}
			}
		}
		#endregion // Collection

		#region InternalID
		[EditorBrowsable(EditorBrowsableState.Never)]
		[Browsable(false)]
		public int InternalID
		{
			get
			{
				return this.internalID;
			}
		}
		#endregion // InternalID

		#region CanUnparentDropdown

		// This property is used to solve the UWG2063 issue. In the WinForms class, the Form
		// class overrides CreateControlsInstance function to return a new
		// ControlCollectionWithAutoZOrder. Because of it, when the Parent property of a
		// control is set to null and if the ControlCollectionWithAutoZOrder is already
		// disposing our parent control, an exception is thrown. We can't stop the dropdown
		// from getting unparented in that case because we need to be able to unparent it
		// because otherwise the dropdown's invalidate can cause the dropping down valuelist
		// to be repainted. To get around this issue, we check the containment hierarchy to
		// make sure that non of the controls are disposing or don't have handle created in
		// which case we can safely around the issue.
		//
		internal bool CanUnparentDropdown 
		{
			get
			{
				if ( null == this.dropDown )
					return false;

				try
				{
					UIPermission perm = new UIPermission( UIPermissionWindow.AllWindows );
					perm.Assert();

					Control ctl = this.dropDown.Parent;

					if ( null == ctl )
						return false;

					// Unparenting is allowed only when the dropdown has a parent and no control up
					// the chain is disposing or already disposed.
					while ( null != ctl )
					{
						if ( ctl.Disposing || ctl.IsDisposed )
							return false;
					
						ctl = ctl.Parent;
					}

					return true;
				}
				catch ( SecurityException )
				{
					return false;
				}
			}
		}

		#endregion // CanUnparentDropdown

		#region MaxDropDownItems

		/// <summary>
		/// Returns the maximum number of items that should be displayed in the dropdown when the valuelist is dropped down.
		/// </summary>
		[ LocalizedDescription("LD_ValueListBindableAttribute_P_MaxDropDownItems") ]
		public int MaxDropDownItems
		{
			get
			{
				return this.maxDropDownItems;
			}
			set
			{
				if ( this.maxDropDownItems != value )
				{
					this.maxDropDownItems = value;
				}
			}
		}

		/// <summary>
		/// Returns true if the MaxDropDownItems property is different than its default value.
		/// </summary>
		[ EditorBrowsableAttribute( EditorBrowsableState.Advanced) ]
		protected bool ShouldSerializeMaxDropDownItems( )
		{
			return ! ( this.maxDropDownItems == defaultMaxDropDownItems );
		}

		/// <summary>
		/// Resets the MaxDropDownItems to its default value.
		/// </summary>
		[ EditorBrowsableAttribute( EditorBrowsableState.Advanced) ]
		public void ResetMaxDropDownItems( )
		{
			this.maxDropDownItems = defaultMaxDropDownItems;
		}

		#endregion // MaxDropDownItems

		#region DropDownListWidth

		/// <summary>
		/// Returns the valuelist's dropdownlist's width.
		/// </summary>
		[ LocalizedDescription("LD_ValueListBindableAttribute_P_DropDownListWidth") ]
		public int DropDownListWidth
		{
			get
			{
				return this.dropdownListWidth;
			}
			set
			{
				if ( this.dropdownListWidth != value )
				{
					this.dropdownListWidth = value;
				}
			}
		}

		/// <summary>
		/// Resets the DropDownListWidth to its default value.
		/// </summary>
		[ EditorBrowsableAttribute( EditorBrowsableState.Advanced) ]
		public void ResetDropDownListWidth( )
		{
			this.dropdownListWidth = defaultDropDownListWidth;
		}

		/// <summary>
		/// Returns true if the property is different than its default value.
		/// </summary>
		[ EditorBrowsableAttribute( EditorBrowsableState.Advanced) ]
		protected bool ShouldSerializeDropDownListWidth( )
		{
			return ! ( this.dropdownListWidth == defaultDropDownListWidth );
		}

		#endregion // DropDownListWidth

		#region DropDownListMinWidth

		/// <summary>
		/// Returns the minimum width of the valuelist's dropdown list.
		/// </summary>
		[ LocalizedDescription("LD_ValueListBindableAttribute_P_DropDownListMinWidth") ]
		public int DropDownListMinWidth
		{
			get
			{
				return this.dropdownListMinWidth;
			}
			set
			{
				if ( this.dropdownListMinWidth != value )
				{
					// Negative values are not accepted by the dropdown, so set the
					// property to 0 instead.
					//
					if ( value < 0 )
						value = 0;

					this.dropdownListMinWidth = value;
				}
			}
		}

		/// <summary>
		/// Resets the property to its default value.
		/// </summary>
		[ EditorBrowsableAttribute( EditorBrowsableState.Advanced) ]
		public void ResetDropDownListMinWidth( )
		{
			this.dropdownListMinWidth = 0;
		}

		/// <summary>
		/// Returns true if the property is different than its default value.
		/// </summary>
		[ EditorBrowsableAttribute( EditorBrowsableState.Advanced) ]
		protected bool ShouldSerializeDropDownListMinWidth( )
		{
			return ! ( this.dropdownListMinWidth == 0 );
		}

		#endregion // DropDownListMinWidth
		
		#region DropDownListAlignment

		/// <summary>
		/// Gets / sets the dropdown list's horitzontal alignment in the valuelist dropdown.
		/// </summary>
		[ LocalizedDescription("LD_ValueListBindableAttribute_P_DropDownListAlignment") ]
		public DropDownListAlignment DropDownListAlignment
		{
			get
			{
				return this.dropdownListAlignment;
			}
			set
			{
				if ( this.dropdownListAlignment != value )
				{
					this.dropdownListAlignment = value;
				}
			}
		}

		/// <summary>
		/// Returns true if the property is different than its default value.
		/// </summary>
		[ EditorBrowsableAttribute( EditorBrowsableState.Advanced) ]
		protected bool ShouldSerializeDropDownListAlignment( )
		{
			return ! ( this.dropdownListAlignment == defaultDropDownListAlignment );
		}

		/// <summary>
		/// Resets the DropDownListAlignment to its default value.
		/// </summary>
		[ EditorBrowsableAttribute( EditorBrowsableState.Advanced) ]
		public void ResetDropDownListAlignment( )
		{
			this.dropdownListAlignment = defaultDropDownListAlignment;
		}

		#endregion // DropDownListAlignment

		#region SelectedItem

		/// <summary>
		/// Gets or sets the currently selected item in the valuelist.
		/// </summary>
		[ Browsable( false ),
		  LocalizedDescription("LD_ValueListBindableAttribute_P_SelectedItem"),
		  DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) ]
		public Object SelectedItem
		{
			get
			{
				if ( null != this.DropDown )
					return this.DropDown.SelectedItem;

				return null;
			}

			set
			{
				if ( null != this.DropDown )
					this.DropDown.SelectedItem = value;
			}
		}

		#endregion  // SelectedItem

		#region SelectedIndex

		/// <summary>
		/// Gets or sets the index of the ValueListItem for the valuelist. 
		/// </summary>
		[ Browsable( false ),
		  LocalizedDescription("LD_ValueListBindableAttribute_P_SelectedIndex"),
		  DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) ]
		public int SelectedIndex
		{
			get
			{
				if ( null == this.DropDown )
					return -1;

				// With MRU entries the dropdown rows are offset from the item indices, so the
				// selected item is mapped back through IndexOf. It returns -1 when nothing is
				// selected or the selection is not a ValueListItem.
				if ( this.HasMRUItems )
				{
					ValueListItem item = this.DropDown.SelectedItem as ValueListItem;
					if ( item != null )
						return this.ValueListItems.IndexOf( item );
				}
				
				else 
				{
					return this.DropDown.SelectedIndex;
				}

				return -1;
			}
			set
			{
				if ( this.Disposed )
					return;

				if ( null == this.DropDown )
					return;

				this.LoadCombo( this.DropDown );
				
				// no MRU list
				//
				if ( ! this.HasMRUItems )
				{
					if ( value < this.DropDown.Items.Count )
					{
						if ( -1 == value )
							this.isClearingSelectedItem = true;
						
						this.DropDown.SelectedIndex = value;
					}

					return;
				}
				
				// has an MRU list
				//
				if ( -1 == value )
				{
					this.isClearingSelectedItem = true;
					this.DropDown.SelectedIndex = -1;
					return;
				}

				// set the selected indexto the shifted index
				//
				int selectedIndex = value + this.GetLastMRUItemIndex( ) + 1 ;

				if ( selectedIndex < this.DropDown.Items.Count )
					this.DropDown.SelectedIndex = selectedIndex;

			}
		}

		#endregion  // SelectedIndex

		#region DrawMode

		/// <summary>
		/// Gets/sets the draw mode
		/// </summary>
		[ DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
		  LocalizedDescription("LD_ValueListBindableAttribute_P_DrawMode"),
		  Browsable( false ) ]
		public DrawMode DrawMode
		{
			get
			{
				return this.drawMode;
			}
			set
			{
				if ( this.drawMode != value )
				{
					// DrawMode.Normal is refused because the dropdown draws its items itself.
					if ( DrawMode.Normal == value )
						throw new ArgumentException( SR.GetString( "LE_ArgumentException_173" ) );

					this.drawMode = value;
				}
			}
		}

		/// <summary>
		/// Resets the property to the default value
		/// </summary>
		[ EditorBrowsableAttribute( EditorBrowsableState.Advanced) ]
		public void ResetDrawMode( )
		{
			this.drawMode = DrawMode.OwnerDrawVariable;
		}

		#endregion // DrawMode

		#region FormatString

		/// <summary>
		/// Gets/sets the format string used to display item text
		/// </summary>
		[ Browsable( false ),
		  DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) ]
		public string FormatString
		{
			get
			{
				return this.formatString;
			}
			set
			{
				if ( value != this.formatString )
				{
					this.formatString = value;
				}
			}
		}

		/// <summary>
		/// Resets the property to the default value
		/// </summary>
		[ EditorBrowsableAttribute( EditorBrowsableState.Advanced) ]
		public void ResetFormatString( )
		{
			this.formatString = null;
		}

		#endregion // FormatString

		#region FormatProvider

		/// <summary>
		/// Gets /sets the IFormatProvider object used in constructing the string representation of an item.
		/// </summary>
		[ Browsable( false ),
		  DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) ]
		public IFormatProvider FormatProvider
		{
			get
			{
				return this.formatProvider;
			}
			set
			{
				if ( value != this.formatProvider )
				{
					this.formatProvider = value;
				}
			}
		}

		/// <summary>
		/// Resets the property to the default value
		/// </summary>
		[ EditorBrowsableAttribute( EditorBrowsableState.Advanced) ]
		public void ResetFormatProvider( )
		{
			this.formatProvider = null;
		}

		#endregion // FormatProvider

		#region MRUListProvider

		/// <summary>
		/// Gets/sets the provider of the most recently used items
		/// </summary>
		[ Browsable( false ),
		  DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) ]
		public IMRUListProvider MRUListProvider
		{
			get
			{
				return this.mruListProvider;
			}
			set
			{
				this.mruListProvider = value;
			}
		}

		#endregion // MRUListProvider

		#region ValueListItems
		/// <summary>
		/// Returns a collection of ValueListItem objects that represent the items that might appear in the Combo object's list portion.
		/// </summary>
		[ DesignerSerializationVisibility(DesignerSerializationVisibility.Content) ]
		public ValueListItemsCollection ValueListItems
		{
			get
			{
                return this.GetValueListItems( true );
			}
		}

		#endregion

		#region ShouldSerializeValueListItems

		/// <summary>
		/// Returns true if the valuelist items should be serialized.
		/// </summary>
		[ EditorBrowsableAttribute( EditorBrowsableState.Advanced) ]
		protected bool ShouldSerializeValueListItems()
		{
			// if its bound dont bother
			//
			if ( this.IsBound )
				return false;

			return null != this.valueListItems && this.valueListItems.Count > 0;
		}

		#endregion // ShouldSerializeValueListItems
 
		#region ResetValueListItems

		/// <summary>
		/// Resets the Items to their default values
		/// </summary>
		[ EditorBrowsableAttribute( EditorBrowsableState.Advanced) ]
		public void ResetValueListItems()
		{
			if ( null != this.valueListItems )
				this.valueListItems.Clear();

		}

		#endregion

		#region IsBound

		/// <summary>
		/// Indicates whether the contents of the combo is bound to an external data source.
		/// </summary>
		[ DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
		  Browsable( false ) ]
		public virtual bool IsBound
		{
			get
			{
				return false;
			}
		}
		#endregion // IsBound

		#region FindString

		/// <summary>
		/// Finds the first item in the collection that starts with the given text.
		/// </summary>
		/// <param name="s">The text to search for</param>
		/// <returns>The index of the first item that starts with the given text, or -1 if no items are found</returns>
		public int FindString( string s )
		{
			return this.FindString( s, -1 );
		}

		/// <summary>
		/// Finds the first item in the collection that starts with the given text, beginning at the given starting index.
		/// </summary>
		/// <param name="s">The text to search for</param>
		/// <param name="startIndex">The index of the item where we begin searching</param>
		/// <returns>The index of the first item that starts with the given text, or -1 if no items are found</returns>
		public int FindString( string s, int startIndex )
		{
			int index = -1;

			if ( null != this.DropDown )
			{
				this.DropDown.VerifyItemsCollection();

				// The ListBox control doesn't handle a start index at the end of the list.
				//
				if ( startIndex > -1 && startIndex >= this.ValueListItems.Count - 1 )
					return -1;

				return this.DropDown.FindString( s, startIndex );
			}

			index = this.InternalFindString( s, startIndex, false );

			return index;
		}

		/// <summary>
		/// Finds the value list item with the specified data value.
		/// </summary>
		/// <param name="dataValue">Data value whose corresponding ValueListItem is to be returned.</param>
		/// <returns>ValueListItem of the value list item with the specified data value.</returns>
		public ValueListItem FindByDataValue( object dataValue )
		{
			int tempIndex = -1;
			return this.FindByDataValue( ref tempIndex, dataValue );
		}

		/// <summary>
		/// Finds a list item exactly matching the specified string.
		/// </summary>
		/// <param name="s">The text to search for, which is not case sensitive.</param>
		/// <returns>The index of the first item matching the specified text, or -1 if no items are found.</returns>
		public int FindStringExact( string s )
		{
			return this.FindStringExact( s, -1 );
		}

		/// <summary>
		/// Finds a list item exactly matching the specified string.
		/// </summary>
		/// <param name="s">The text to search for, which is not case sensitive.</param>
		/// <param name="startIndex">The index of the item where we begin searching.</param>
		/// <returns>The index of the first item matching the specified text, or -1 if no items are found.</returns>
		public int FindStringExact( string s, int startIndex )
		{
			int index = -1;

			if ( null != this.DropDown )
			{
				this.DropDown.VerifyItemsCollection();

				// The ListBox control doesn't handle a start index at the end of the list.
				//
				if ( startIndex > -1 && startIndex >= this.ValueListItems.Count - 1 )
					return -1;

				return this.DropDown.FindStringExact( s, startIndex );
			}

			index = this.InternalFindString( s, startIndex, true );

			return index;
		}

		#endregion // FindString

		#region GetItemHeight

		/// <summary>
		/// Returns the height of an item in the ValueList dropdown.
		/// </summary>
		/// <param name="index">The index of the item whose height is to be returned.</param>
		/// <returns>The height of an item in the ValueList dropdown.</returns>
		public int GetItemHeight( int index )
		{
			return this.DropDown.GetItemHeight( index );
		}

		/// <summary>
		/// Returns the display text of the object specified using the formatting rules specified in
		/// the FormatString and FormatProvider properties.
		/// </summary>
		/// <param name="item">The object from which to get the string representation.</param>
		/// <returns>The string representation of the object.</returns>
		public string GetItemText( object item )
		{
			return this.DropDown.GetItemText( item );
		}

		#endregion // GetItemHeight

		#region ReSyncContents

		/// <summary>
		/// Resyncs the widths items, in case the dropdown grid's dimensions have changed.
		/// </summary>
		public void ReSyncContents( )
		{
			if ( null != this.dropDown )
				this.LoadCombo( this.DropDown );
			else
				this.ValueListItems.SortItems( );
		}

		#endregion // ReSyncContents

		#region ProcessOnMouseWheel

		/// <summary>
		/// Method that processes the mousewheelmessage. Useful when consuming dropdowns as standalone already expanded
		/// combos so that the wheel can be simulated.
		/// </summary>
		/// <param name="args"></param>
		[EditorBrowsable( EditorBrowsableState.Never )]
		public void ProcessOnMouseWheel( MouseEventArgs args )
		{
			// make sure there is a dropdown combo
			// 
			if ( null == this.dropDown )
				return;

			// tell the combo to process the mouse wheel message
			// 
			this.DropDown.SendMouseWheelMessage ( args ) ;
		}

		#endregion

		#region VerifyItems

		/// <summary>
		/// Verifies the items in the value list.
		/// </summary>
		protected virtual void VerifyItems()
		{
		}
		
		#endregion // VerifyItems
	
		#region IsLastMRUItem
		internal bool IsLastMRUItem(int index)
		{
			return (this.HasMRUItems && index == this.MRUListProvider.MRUList.Count-1);
		}
		#endregion
		
		#region IsFirstNonMRUItem
		internal bool IsFirstNonMRUItem(int index)
		{
			return (this.HasMRUItems && index == this.MRUListProvider.MRUList.Count);
		}
		#endregion
		
		#region HasMRUItems

		internal bool HasMRUItems
		{
			get
			{
				return this.MRUListProvider != null && this.MRUListProvider.SupportsMRUList && this.MRUListProvider.MRUList.Count > 0;
			}
		}

		#endregion // HasMRUItems
	
		#region IsMRUItem

		internal bool IsMRUItem(int index)
		{
			return this.HasMRUItems && index > -1 && index < this.MRUListProvider.MRUList.Count;
		}

		#endregion // IsMRUItem
	
		#region GetLastMRUItemIndex

		// Helper method
		internal int GetLastMRUItemIndex()
		{
			// if the valuelist is of zero item return -1
			//
			if ( this.ValueListItems.Count == 0 )
				return -1;

			if( !this.HasMRUItems )
				return 0;

			return this.MRUListProvider.MRUList.Count-1;
		}

		#endregion // GetLastMRUItemIndex

		#region GetValueListItemIndexFromText

		internal int GetValueListItemIndexFromText( string text )
		{
			// go up to but not include the MRU List
			//
			for ( int i = 0; i < this.ValueListItems.Count; i++ )
			{
				if ( this.ValueListItems[i].DisplayString.Equals( text ) )
					return i;
			}

			return -1;
		}
	
		#endregion // GetValueListItemIndexFromText

		#region EventHandlers

		internal void FireDrawValueListItem( DrawValueListItemEventArgs args )
		{
			if ( null != this.DrawValueListItem )
				this.DrawValueListItem( this, args );
		}

		internal void FireListChanged( ValueListChangedEventArgs args )
		{
			if ( null != this.ListChanged )
				this.ListChanged( this, args );
		}

		internal void OnListChanged( ValueListChangedEventArgs args )
		{
			// The version bump marks the dropdown stale, so the next LoadCombo rebuilds it before
			// listeners run.
			this.BumpContentsVersion();

			this.FireListChanged( args );
		}

		internal void FireMeasureValueListItem( MeasureValueListItemEventArgs args )
		{
			if ( null != this.MeasureValueListItem )
				this.MeasureValueListItem( this, args );
		}

		#endregion // EventHandlers

		#region ForceLoadCombo

		// This gets called by the combo when its get reloaded
		//
		internal void ForceLoadCombo()
		{
			// force a load combo in the list
			//
			this.forceLoadCombo  = true;
		}
		#endregion ForceLoadCombo

		#region ItemHasImages

		internal bool ItemHasImages
		{
			get
			{
				// The image scan runs only when it has been flagged as stale, and it stops at the
				// first item that has an image.
				if ( this.recalcItemHasImages )
				{
					this.recalcItemHasImages = false;
					this.itemHasImages  = false;

					for ( int i = 0; i < this.ValueListItems.Count; i++ )
					{
						if ( null != this.ValueListItems[i].Appearance.Image )
						{
							this.itemHasImages = true; 
							break;
						}
					}
				}

				// this will return whether there are attached images only, we cannot assume if, 
				// one value list item has an image then all value list items need an image place holder added
				// since grids hosting value lists for instance add a checkbox and limit the individual value list
				// item images to 13 x 11 image size
				// 
				return this.itemHasImages;
			}
		}

		#endregion // ItemHasImages
        
		#region SetDropDownFont

		internal void SetDropDownFont( ref AppearanceData appData )
		{
			// The old custom font is disposed only after the dropdown has been switched to the new
			// font, so the dropdown never holds a disposed font. When the new font equals the
			// cached one, the new font is disposed and nothing changes.
			Font oldCustomFont = this.customFont;

			Font f = appData.FontData.CreateFont( this.baseFont );
			if ( null != this.customFont && this.customFont.Equals( f ) )
			{
				if ( null != f )
					f.Dispose( );

				return;
			}

			this.customFont = f;

			if ( null != this.customFont )
				this.DropDown.Font = this.customFont;
			else
				this.DropDown.Font = this.baseFont;

			if ( null != oldCustomFont )
				oldCustomFont.Dispose( );
		}

		#endregion // SetDropDownFont

		#region InternalFindString
        
		private int InternalFindString( string s, int startIndex, bool exact )
		{
			// return if there are no items in the collection
			//
			if ( this.ValueListItems.Count == 0 )
				return -1;

			// start at one after the startIndex
			//
			int i = (startIndex + 1);

			// return -1 if the start index is greater than or equal to the collection
			//
			if ( i >= this.ValueListItems.Count )
				return -1;

			ValueListItem vli = null;
			string criteria = null;

			// search for the item starting with i
			//
			for ( ; i < this.ValueListItems.Count; i++ )
			{
				vli = this.ValueListItems[i];
				criteria = vli.DisplayString;

				// look for a match ignoring case, on the whole text when exact and on the prefix otherwise
				//
				if ( exact ? String.Compare( s, criteria, true, System.Globalization.CultureInfo.CurrentCulture ) == 0
					: ( null != s && null != criteria && String.Compare( criteria, 0, s, 0, s.Length, true, System.Globalization.CultureInfo.CurrentCulture ) == 0 ) )
					return i;
			}

			return -1; // no item was found
		}

		#endregion //InternalFindString

		#region Serialization/Deserialization Related
		#region GetObjectData

		/// <summary>
		/// Populates a System.Runtime.Serialization.SerializationInfo with the data needed to serialize the target object.
		/// </summary>		
		/// <param name="info">System.Runtime.Serialization.SerializationInfo to populate with data.</param>
		/// <param name="context">System.Runtime.Serialization.StreamingContext object that contains the source and destination of the serialized data streamm associated with the System.Runtime.Serialization.SerializationInfo.</param>
		protected virtual void GetObjectData(SerializationInfo info, StreamingContext context)
		{
			// there are currently no derived properties.
			//
		}

		#endregion // GetObjectData
     
		#region OnDeserialization

		/// <summary>
		/// Called after all objects in a serialization chain have been deserialized. As each object is
		/// deserialized, it is added to a list managed by the ObjectManager class. During object graph resolution,
		/// dependencies are recognized and objects are resolved in order of their dependencies. After the object has been
		/// resolved, the ObjectManager calls this method on all listeners.
		/// </summary>
		/// <param name="sender">The object that initiated the callback.</param>
		protected virtual void OnDeserialization(object sender)
		{
			// there are currently no derived properties.
			//
		}


		#endregion // OnDeserialization

		#endregion // Serialization/Deserialization Related

		#region Private Enum Declarations

		#region DeserializationEntries 

		/// <summary>
		/// Private enum describing the serialized members.
		/// </summary>   
		private enum DeserializationEntries
		{	 
			Appearance = 0,

			DisplayStyle = 1,

			Key = 2,

			Tag = 3,

			SortStyle = 4,

			Items = 5,

			Id = 6,

			DropDownListAlignment = 7,

			DropDownListWidth = 8,

			MaxDropDownItems = 9,

			DropDownListMinWidth = 10
		}

		#endregion // DeserializationEntries 

		#endregion Private Enum Declarations

		#endregion // NON-PUBLIC MEMBERS
	}
}
