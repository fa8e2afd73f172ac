namespace Infragistics.WebUI.UltraWebToolbar
{
    using System;
    using System.IO;
    using System.Text;
    using System.Reflection;
    using System.Collections;
    using System.Drawing.Design;
    using System.Security.Permissions;
    using System.ComponentModel;
    using System.ComponentModel.Design;    
    using System.Web;
    using System.Web.UI;
    using System.Web.UI.HtmlControls;
    using System.Web.UI.WebControls;
    
    using Infragistics.WebUI;
    using Infragistics.WebUI.Shared;
    using Infragistics.Shared;
    using Infragistics.WebUI.UltraWebToolbar.Design;


	#region TagConverter Internal Type Converter


	/// <summary>
	/// Converts tags into string. Tags must be serializable as string.
	/// </summary>
	[EditorBrowsable(EditorBrowsableState.Never)]
	public class TagConverter : TypeConverter
	{
		/// <summary>
		/// Overriden. Returns true if sourceType is string
		/// </summary>
		/// <param name="context"></param>
		/// <param name="sourceType"></param>
		/// <returns></returns>
		public override bool CanConvertFrom(ITypeDescriptorContext context, System.Type sourceType)
		{
			if (sourceType == typeof(string))
				return true;
			return base.CanConvertFrom(context, sourceType);
		}

		/// <summary>
		/// Overriden. Converts value to string
		/// </summary>
		/// <param name="context"></param>
		/// <param name="culture"></param>
		/// <param name="value"></param>
		/// <returns></returns>
		public override object ConvertFrom(ITypeDescriptorContext context, System.Globalization.CultureInfo culture, object value)
		{
			// Strings pass through unchanged; other source values go to the base converter.
			if (value != null && value is string)
				return value;
			return base.ConvertFrom(context, culture, value);
		}

		/// <summary>
		/// Converts tag to string. Tag must be serializable as string in this case.
		/// </summary>
		/// <param name="context"></param>
		/// <param name="culture"></param>
		/// <param name="value"></param>
		/// <param name="destinationType"></param>
		/// <returns></returns>
		public override object ConvertTo(ITypeDescriptorContext context, System.Globalization.CultureInfo culture, object value, Type destinationType)
		{
			if (destinationType == typeof(string) )
			{
				// A null tag converts to an empty string.
				if (value != null)
					return value.ToString();
				else return "";
			}
			// Lets the designer persist the tag as a string built from a char array of the tag's
			// ToString text. A non-string tag is therefore written out as its text.
			if (destinationType == typeof(System.ComponentModel.Design.Serialization.InstanceDescriptor) )
			{
				ConstructorInfo ctor = typeof(string).GetConstructor(new Type[]{typeof(char[])});
				string setValue = value.ToString();
				return new System.ComponentModel.Design.Serialization.InstanceDescriptor(ctor,new object[]{setValue.ToCharArray()});
			}
			return base.ConvertTo(context, culture, value, destinationType);
		}

		/// <summary>
		/// Overriden.
		/// </summary>
		/// <param name="context"></param>
		/// <param name="destinationType"></param>
		/// <returns></returns>
		public override bool CanConvertTo(ITypeDescriptorContext context, Type destinationType)
		{
			// Advertised so the designer will ask for an InstanceDescriptor when serializing a
			// tag.
			if (destinationType == typeof(System.ComponentModel.Design.Serialization.InstanceDescriptor) )
				return true;
			return base.CanConvertTo(context, destinationType);
		}
	}

#endregion

	#region Base Classes

	/// <summary>
	/// Base class for all objects that can be placed on the toolbar
	/// </summary>
	[Serializable]
	public abstract class TBObject : KeyedObjectBase, ICloneable
	{

		/// <summary>
		/// Short keys into the state bag; TabIndex and AccessKey in TBFocusable use the first two.
		/// </summary>
		internal const string TabIndexID = "A";
		internal const string AccessKeyID = "B";
		internal const string SelectedID = "C";

		/// <summary>
		/// Constant meaning a toolbar object is unattached.
		/// </summary>
		internal const int TXN_UNATTACHED = 0;

		/// <summary>
		/// Either the toolbar or a TBButtonGroup; ID and ToolBar cast it to one of these two.
		/// </summary>
		internal object parent;

		internal PostChange postChangeState = PostChange.None;

		private object tag;
		private int parentTxn;
		private Guid proofID;

		/// <summary>
		/// Stateful Dictionary holds item properties
		/// </summary>
		protected IStatefulDictionary stateObj;

		/// <summary>
		/// Internal flag to determine whether to merge the default styleclass
		/// with the parent object's should-be-applied-to-it styling
		/// </summary>
		internal bool dontMergeDefaultClsName;

		private InitLifecycle il;
		private bool _ilSetFlag;

		/// <summary>
		/// Constructor
		/// </summary>
		public TBObject() : base() 
		{
			// New items start unattached and with no proof id. The id is assigned once when the
			// item is added.
			this.parentTxn = TXN_UNATTACHED;
			this.proofID = Guid.Empty;
			this.stateObj = StatefulDictionary.Create();
		}

		/// <devdoc>
		/// Gets or sets the key of the object
		/// </devdoc>
		[LocalizedCategory("LC_Data")]
		[DefaultValue((string)null)]
		[NotifyParentProperty(true)]
		[LocalizedDescription("LD_UltraWebToolbar_P_Key")]
		public override string Key 
		{ 
			get 
			{
				// The key lives in the state bag, so it survives across requests like other
				// tracked values.
				object v = ViewState["Key"];
				if (v != null) return (string)v;
				return null;
			} 
			set
			{
				ViewState["Key"] = value;
			}
		}


		/// <summary>
		/// Overriden by derived classes to provide the default CssClass when rendering.
		/// This property is independent from the one with the same name defined in
		/// System.Web.UI.Control class because Toolbar objects do not render into their
		/// own native markup.
		/// </summary>
		/// <returns></returns>
		protected internal virtual string GetDefStyleClsName()
		{
			return string.Empty;
		}

		/// <summary>
		/// Overriden by derived classes to provide the Selected CssClass when rendering.
		/// This property is independent from the one with the same name defined in
		/// System.Web.UI.Control class because Toolbar objects do not render into their
		/// own native markup.
		/// </summary>
		/// <returns></returns>
		protected internal virtual string GetSelStyleClsName()
		{
			return string.Empty;
		}

		/// <summary>
		/// Overriden by derived classes to provide the Hover CssClass when rendering.
		/// This property is independent from the one with the same name defined in
		/// System.Web.UI.Control class because Toolbar objects do not render into their
		/// own native markup.
		/// </summary>
		/// <returns></returns>
		protected internal virtual string GetHovStyleClsName()
		{
			return string.Empty;
		}

		private string FilterAppStylingCssClasses( string unfilteredCls )
		{
			// Only names followed by a space are stripped, so "igtb_Button MyBtn" becomes "MyBtn"
			// but a trailing "igtb_Button" stays. The remaining text becomes the selector written
			// after the dot in WriteStyles.
			return unfilteredCls.Replace( "igtb_Button ", "" ).Replace( "igtb_Separator ", "" ).Replace( "igtb_TextBox ", "" ).Replace( "igtb_Label ", "" ).Replace( "igtb_ButtonGroup ", "" );
		}


		/// <summary>
		/// This method writes style definitions for the object and its children.
		/// </summary>
		/// <remarks>
		/// This method is mostly used by the toolbar fo writing cascade style sheet classes
		/// for child objects.
		/// </remarks>
		/// <param name="renderer"></param>
		/// <param name="newline"></param>
		/// <returns></returns>
		protected internal virtual string WriteStyles( ToolBarRendererBase renderer, string newline )
		{
			StringBuilder builder = new StringBuilder();
			
			// A group writes its buttons' classes before its own.
			if ( this is TBButtonGroup )
			{
				for ( int i = 0; i < ((TBButtonGroup)this).Buttons.Count; i++ )
				{
					builder.Append( ((TBButtonGroup)this).Buttons[i].WriteStyles( renderer, newline ) );
				}
			}

			// Each block is emitted only when the item reports the style and the written text is
			// non-empty. The order is default, hover, selected, so for equal selectors a later
			// block overrides an earlier one.
			if ( this.HasDefaultStyle )
			{
				string writtenStyle = this.WriteDefaultStyle( renderer, newline );
				if ( writtenStyle != null && writtenStyle.Length > 0 )
				{
					string clsname = this.GetDefStyleClsName();
					clsname = this.FilterAppStylingCssClasses( clsname );
						
					builder.Append( "." + clsname + "\n" );
					builder.Append( "{\n" );
					builder.Append( writtenStyle );
					builder.Append( "}\n" );
				}
			}

			if ( this.HasHoverStyle )
			{
				string writtenStyle = this.WriteHoverStyle( renderer, newline );
				if ( writtenStyle != null && writtenStyle.Length > 0 )
				{
					string clsname = this.GetHovStyleClsName();
					clsname = this.FilterAppStylingCssClasses( clsname );
						
					builder.Append( "." + clsname + "\n" );
					builder.Append( "{\n" );
					builder.Append( writtenStyle );
					builder.Append( "}\n" );
				}
			}

			if ( this.HasSelectedStyle )
			{
				string writtenStyle = this.WriteSelectedStyle( renderer, newline );
				if ( writtenStyle != null && writtenStyle.Length > 0 )
				{
					string clsname = this.GetSelStyleClsName();
					clsname = this.FilterAppStylingCssClasses( clsname );
						
					builder.Append( "." + clsname + "\n" );
					builder.Append( "{\n" );
					builder.Append( writtenStyle );
					builder.Append( "}\n" );
				}
			}
			
			return builder.ToString();
		}

		/// <summary>
		/// Overriden by derived clsses, writes default style, to be used in their realization
		/// of WriteStyles method.
		/// </summary>
		/// <param name="renderer"></param>
		/// <param name="newline"></param>
		/// <returns></returns>
		protected internal abstract string WriteDefaultStyle( ToolBarRendererBase renderer, string newline );
		/// <summary>
		/// Overriden by derived clsses, writes selected style, to be used in their realization
		/// of WriteStyles method.
		/// </summary>
		/// <param name="renderer"></param>
		/// <param name="newline"></param>
		/// <returns></returns>
		protected internal abstract string WriteSelectedStyle( ToolBarRendererBase renderer, string newline );
		/// <summary>
		/// Overriden by derived clsses, writes hover style, to be used in their realization
		/// of WriteStyles method.
		/// </summary>
		/// <param name="renderer"></param>
		/// <param name="newline"></param>
		/// <returns></returns>
		protected internal abstract string WriteHoverStyle( ToolBarRendererBase renderer, string newline );

		/// <summary>
		/// Returns true if derived class utilizes selected style.
		/// </summary>
		protected internal virtual bool HasSelectedStyle
		{
			get
			{
				return false;
			}
		}

		/// <summary>
		/// Returns true if derived class utilizes hover style.
		/// </summary>
		protected internal virtual bool HasHoverStyle
		{
			get
			{
				return false;
			}
		}

		/// <summary>
		/// Returns true if derived class utilizes default style.
		/// </summary>
		protected internal virtual bool HasDefaultStyle
		{
			get
			{
				return false;
			}
		}

		/// <summary>
		/// Returns true if derived class utilizes default image.
		/// </summary>
		protected internal virtual bool HasDefaultImage
		{
			get
			{
				return false;
			}
		}

		/// <summary>
		/// Returns true if derived class utilizes selected image.
		/// </summary>
		protected internal virtual bool HasSelectedImage
		{
			get
			{
				return false;
			}
		}

		/// <summary>
		/// Returns true if derived class utilizes hover image.
		/// </summary>
		protected internal virtual bool HasHoverImage
		{
			get
			{
				return false;
			}
		}

		/// <summary>
		/// Returns image used for hover state of the item
		/// </summary>
		/// <returns></returns>
		protected internal virtual string GetHoverImage()
		{
			return "";
		}

		/// <summary>
		/// Returns default image of the item
		/// </summary>
		/// <returns></returns>
		protected internal virtual string GetDefaultImage()
		{
			return "";
		}

		/// <summary>
		/// Returns image used for selected state of the item
		/// </summary>
		/// <returns></returns>
		protected internal virtual string GetSelectedImage()
		{
			return "";
		}
				
		/// <summary>
		/// Creates clone of an item allowing detach/reattach item using drag&amp;drop
		/// </summary>
		/// <returns></returns>
		public object Clone()
		{
			TBObject newObj = null;
			if ( this is ITBarButton )
			{
				TBarButton newButton = null;
				try
				{
					// An unattached item has a null ToolBar, so this call throws
					// NullReferenceException and a plain TBarButton is used instead of a
					// factory-made one.
					ITBarButton createdItem = ( (IButtonFactory)this.ToolBar ).Create();
					newButton = createdItem.Button;
				}
				catch ( NullReferenceException )
				{
					newButton = new TBarButton();
				}
				newObj = newButton;
			}
			else if ( this is TBButtonGroup )
			{
				newObj = new TBButtonGroup();
			}
			else if ( this is TBLabel )
			{
				newObj = new TBLabel();
			}
			else if ( this is TBSeparator )
			{
				newObj = new TBSeparator();
			}
			else if ( this is TBTextBox )
			{
				newObj = new TBTextBox();
			}

			// Only Key and Tag are carried over; the rest of the state bag is not copied. A Tag
			// that isn't ICloneable is shared by reference with the clone.
			newObj.Key = this.Key;
			if ( this.Tag is ICloneable )
				newObj.Tag = ((ICloneable)this.Tag).Clone();
			else
				newObj.Tag = this.Tag;

			return newObj;
		}

		#region Internal Properties

		/// <summary>
		/// ID property - it's the same as !DATABOUND_INDEX! marker you put into HTML markup
		/// when ExplicitMarkup is set to true.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public string ID
		{
			get
			{
				UltraWebToolbar toolBar;
				// Builds "Group_{group index}_{button index}", e.g. the third button of the
				// toolbar's second item gives "Group_1_2". Anything inside a group must be a
				// TBarButton, or the cast throws.
				if ( this.Parent is TBButtonGroup )
				{
					TBButtonGroup group;
					group = (TBButtonGroup)this.Parent;
					toolBar = (UltraWebToolbar)group.Parent;
					return "Group_" + toolBar.Items.Index(group) + 
						"_" + group.Buttons.Index((TBarButton)this);
				}
				// Outside a group the parent must be the toolbar itself, giving "Item_{index}",
				// e.g. "Item_0" for the first item.
				toolBar = (UltraWebToolbar)this.Parent;
				return "Item_" + toolBar.Items.Index(this);
			}
		}

		/// <summary>
		/// This property returns the item in the toolbar that contains this item.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public object Parent
		{
			get
			{
				return this.parent;
			}
		}

		/// <summary>
		/// Returns reference to the UltraWebToolbar object this item belongs to; 
		/// only meaningful for the items directly placed in the toolbar, independent
		/// from whether these intems are action buttons, labels etc.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]		
		public UltraWebToolbar ToolBar
		{
			get
			{
				UltraWebToolbar toolbar;
				if ( this.Parent is TBButtonGroup )
				{
					TBButtonGroup group;
					group = (TBButtonGroup)this.Parent;
					toolbar = (UltraWebToolbar)group.Parent;
					return toolbar;
				}
				toolbar = (UltraWebToolbar)this.Parent;
				return toolbar;
			}
		}
		#endregion

		/// <summary>
		/// Gets or sets the tag property. Tag can be any object you like, including
		/// strings as a dictionary, or any serializable object with its' properties,
		/// as well.
		/// If tag object is an instance of serializable object, it is of paramount
		/// importance to include hashcode and equals methods for it to work properly.
		/// </summary>
		[TypeConverter(typeof(TagConverter))]
		[LocalizedDescription("LD_UltraWebToolbar_P_Tag")]
		[LocalizedCategory("LC_Data")]
		public object Tag
		{
			get
			{
				// A non-null object held in the field hides any string or int stored in view
				// state.
				if ( tag != null )
					return tag;
				return ViewState[ "Tag" ];
			}
			set
			{
				// Strings and ints go to the state bag and persist across requests. Any other
				// value, including null, only replaces the in-memory field, and null leaves the
				// stored string or int in place.
				if ( value is string || value is int )
				{
					ViewState[ "Tag" ] = value;
					return;
				}

				tag = value;
			}
		}

		#region State members and properties

		/// <summary>
		/// Force stateful property bag to track changes if if the property bag is not
		/// tracking. Note the property does not disable tracking.
		/// </summary>
		protected bool IsTrackingViewState
		{
			get
			{
				return this.stateObj.IsTracking;
			}
			set
			{
				// Tracking is never started during PreInit, and assigning false never stops it.
				if ( value && this.LifeStage != InitLifecycle.PreInit ) 
				{
					this.stateObj.Track();
				}
			}
		}

		/// <summary>
		/// Returns initialization life cycle stage of the item
		/// </summary>
		internal InitLifecycle LifeStage
		{
			get
			{
				return this.il;
			}
		}

		/// <summary>
		/// Allows testing of the transaction count the item belongs to.
		/// </summary>
		internal int ParentTxn
		{
			get
			{
				return this.parentTxn;
			}
			set
			{
				this.parentTxn = value;
			}
		}

		/// <summary>
		/// Provides information whether certain scalar types can be safely converted
		/// to session goo speeding up performance of persistance operations
		/// on such objects.
		/// </summary>
		internal Guid ProofID
		{
			get
			{
				return this.proofID;
			}
			set
			{
				// The first assignment after construction is always accepted. A second one means
				// the same instance is being added again. That throws at run time and is allowed
				// only while the toolbar is sited in design mode.
				if ( proofID == Guid.Empty ) 
					proofID = value;
				else
				{
					if ( this.ToolBar == null || this.ToolBar.Site == null ||
						!this.ToolBar.Site.DesignMode )
					{
						throw new InvalidOperationException( 
							"Attempt to add a duplicate object reference to the collection was refused." +
							"  Object reference is already a member of this collection; clone the object" +
							" instead if this was intended." );
					}

					//	 The check above allow duplicates in design time and throws an exception in run time.
					this.proofID = value;
				}
			}
		}

		/// <summary>
		/// Sets stage of initialization of the control the item belongs to.
		/// </summary>
		/// <param name="stage"></param>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected internal virtual void InitializeLifetime( int stage )
		{
			// Tracking starts at every stage. At PreInit the bag is additionally flushed after
			// tracking has begun.
			this.il = (InitLifecycle)stage;
			this.stateObj.Track();
			if ( this.il == InitLifecycle.PreInit )
				this.stateObj.Flush();
		}

		/// <summary>
		/// Property bag holding persisted states.
		/// </summary>
		[System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
		[System.ComponentModel.Browsable(false)]
		protected IDictionary ViewState
		{
			get
			{
				return this.stateObj;
			}
		}

		internal void SetDirty()
		{
			// Only keys present now are marked dirty; keys added later are not affected.
			ICollection keys = this.stateObj.Keys;
			foreach ( string key in keys )
			{
				this.stateObj.SetItemDirty( key, true );
			}
		}

		/// <devdoc>
		/// Track changes to the viewstate.
		/// </devdoc>
		/// <internalonly/>
		/// <remarks>
		/// This method has been added to support the expected behavior of VS NET design-time
		/// editors: If you manipulate the View state (Save or Load state) the collection
		/// is supposed to track teach changes. The fix allows toolbar instances to keep collections
		/// synchronized.
		/// </remarks>
		public void TrackViewState()
		{
			IsTrackingViewState = true;
		}

		/// <devdoc>
		/// Save any state that has been modified since the TrackViewState method has been
		/// invoked.
		/// </devdoc>
		/// <internalonly/>
		protected object SaveViewState()
		{
			try
			{  
				// An empty bag saves as null. If the bag is not tracking, nothing is saved either.
				return this.stateObj.Count == 0 ? null : ( (IStateManager) this.stateObj.GetStateBag() ).SaveViewState();
			}
			catch ( StateNotTrackingException )
			{
				return null;
			}
		}

		/// <devdoc>
		/// Loads the previously saved state.
		/// </devdoc>
		/// <internalonly/>
		protected void LoadViewState(object savedState)
		{
			// With nothing saved, the current state is kept and the group selection is left
			// untouched.
			if ( savedState == null ) return;

			// load state object state
			object oldSelected = ViewState[SelectedID];
            
			// Invoke had to be started when object is not tracking
			if ( !this.stateObj.IsTracking ) this.stateObj.Track();
			( (IStateManager) this.stateObj.GetStateBag()).LoadViewState(savedState);

			// The group's selection is kept in step with the loaded flag. True makes this button
			// the selected one. False sets the group's SelectedButton to null, whichever button it
			// held. Non-bool values are ignored.
			if ( (this is TBarButton) && (this.parent is TBButtonGroup) ) 
			{
				object newValue = ViewState[SelectedID];
				if ( newValue is bool && !newValue.Equals(oldSelected) )
				{
					((TBButtonGroup)this.parent).SelectedButton = 
						((bool)newValue) ? ((TBarButton)this) : null;
				}
			}
		}

		#endregion



	}

	
	/// <summary>
	/// Base class for items on toolbar that contain clickable elements (focusable)
	/// </summary>
	[Serializable]
	public abstract class TBFocusable : TBObject
	{

		/// <summary>
		/// Gets or sets TabIndex property of the toolbar item. 
		/// </summary>
		[NotifyParentProperty(true)]
		[DefaultValue(-2)]
		[LocalizedCategory("LC_Behavior")]
		[LocalizedDescription("LD_UltraWebToolbar_P_TabIndex")]
		public int TabIndex 
		{ 
			get 
			{
				// -2 means no tab index was set on the item. TabIndex0 then falls back to the
				// toolbar's.
				object v = ViewState[ TBObject.TabIndexID ];
				if ( v is int )
					return (int)v;
				return -2; 
			} 
			set
			{
				ViewState[ TBObject.TabIndexID ] = value;
			} 
		}
		
		/// <summary>
		/// Gets or sets the AccessKey for the item.
		/// </summary>
		[Localizable( true )]
		[LocalizedDescription("LD_TBFocusable_AccessKey")]
		[DefaultValue("")]
		[NotifyParentProperty(true)]
		[LocalizedCategory("LC_Behavior")]
		public string AccessKey 
		{ 
			get 
			{
				object v = ViewState[ TBObject.AccessKeyID ];
				if ( !(v is string) )
					return string.Empty;
				return (string)v; 
			} 
			set
			{
				// At most one character. Null and empty are accepted, and both read back as an
				// empty string.
				if ( value != null && value.Length > 1 )
					throw new ArgumentException( "Value should contain no more than 1 letter." );
				ViewState[ TBObject.AccessKeyID ] = value;
			} 
		}

		/// <summary>
		/// Gets tabindex of the item
		/// </summary>
		internal int TabIndex0
		{
			get
			{
				int tabIndex = TabIndex;
				// With no toolbar, an unset item reports -2.
				if ( tabIndex == -2 && ToolBar != null )
					return ToolBar.TabIndex;
				return tabIndex;
			}
		}

		/// <summary>
		/// Constructor
		/// </summary>
		protected TBFocusable()
		{}
	}

	#endregion
	
}
