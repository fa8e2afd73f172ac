/*
 * Holds the settings and entries of one group in a listbar control. Scalar settings live in a
 * lazily created StateBag under string keys, and each getter returns a fixed default when its key
 * is absent. The style objects and the header appearance are separate fields that join view state
 * through the explicit IStateManager members. SaveViewState packs twelve slots in a fixed order
 * that LoadViewState reads back by position, so the two must change together. Members that reach
 * the owning control through ownerGroups need the group to be attached first, and the
 * ICustomTypeDescriptor members hide some properties at design time.
 */
using System;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.ComponentModel;
using Infragistics.WebUI.Shared;
using Style = Infragistics.WebUI.Shared.Style;


namespace Infragistics.WebUI.UltraWebListbar
{
	/// <summary>
	/// Represents a collection of UltraWebListbarItem.
	/// </summary>
	public class Group : Infragistics.WebUI.Shared.KeyedObjectBase, System.Web.UI.IStateManager, System.Web.UI.INamingContainer, System.ComponentModel.ICustomTypeDescriptor
	{
		/// <summary>
		/// Collection that holds this group; it stays null until the group is added to one.
		/// Control, Index, ID and VisibleIndex all reach the owning control or the group's position
		/// through it.
		/// </summary>
		internal Groups ownerGroups = null;
		/// <summary>
		/// Created in the constructor with this group as its owner; Reset clears it but keeps the
		/// same instance.
		/// </summary>
		internal Items items = null;
		internal Style groupStyle = new Style();
		/// <summary>
		/// Returned by UserControl only after the control has ensured its child controls.
		/// </summary>
		internal System.Web.UI.UserControl userControl = null;

		/// <summary>
		/// Every style starts as a new empty Style, so the Has* checks report it absent, and
		/// SaveViewState skips it, until a setting or a CssClass is given.
		/// </summary>
		private Style defaultItemStyle	= new Style();
		private Style defaultItemSelectedStyle = new Style();
		private Style defaultItemHoverStyle	= new Style();
		private Style buttonStyle = new Style();
		private Style buttonHoverStyle	= new Style();
		private Style buttonSelectedStyle	= new Style();

		/// <summary>
		/// Dropped by the UserControlUrl setter when the template container is removed from the
		/// control.
		/// </summary>
		private ITemplate template = null;
		/// <summary>
		/// Created on first read of HeaderAppearance; HasHeaderAppearance reads this field directly
		/// so that checking does not create it.
		/// </summary>
		private HeaderAppearance headerAppearance;

		/// <summary>
		/// -1 means no visible index has been set; the VisibleIndex setter updates it, and
		/// SaveViewState writes slot 9 only when it is above -1.
		/// </summary>
		internal int visibleIndex = -1;
		/// <summary>
		/// Set by TrackViewState; the ViewState getter reads it so that a bag created later also
		/// starts tracking at once.
		/// </summary>
		private bool isTrackingViewState;
		private StateBag _viewState;
		
		/// <summary>
		/// StateBag key under which AccessKey is stored.
		/// </summary>
		private const string AccessKeyID = "A";

		
		/// <summary>
		/// Container that FindControl searches; the UserControlUrl setter removes it from the
		/// control's child controls when the URL is set.
		/// </summary>
		internal TemplateGroup templateGroup = null;


		/// <summary>
		/// Flag used in order to create only one child control
		/// </summary>
		internal bool needCreateChildControl = false;

		/// <summary>
		/// None until the Expanded setter records a change: On when the group is expanded, Off when
		/// it is collapsed.
		/// </summary>
		internal PostChange postChangeGroupState = PostChange.None;

		/// <summary>
		/// Empty constructor
		/// </summary>
		public Group()
		{
			// Items needs the owning group, so it is built before any other setting.
			this.items = new Items(this);
			// "Left" is stored in the StateBag here, so a new group reports "Left" even though the
			// TextAlign getter falls back to "".
			this.TextAlign = "Left";
			this.Text = Infragistics.WebUI.Shared.SR.GetString("GroupTextDefault");
		}

		/// <summary>
		/// Creates new Group object with specified Text
		/// </summary>
		/// <param name="text">New group text</param>
		public Group(string text) : this()
		{
			this.Text = text;
		}

		/// <summary>
		/// Creates a new Group object with specified Text and Key
		/// </summary>
		/// <param name="text">New group text</param>
		/// <param name="key">Key of the group</param>
		public Group(string text, string key) : this(text)
		{
			this.Key = key;
		}

		/// <summary>
		/// Creates a new Group object with specified Text and Style
		/// </summary>
		/// <param name="text">New group text</param>
		/// <param name="style">Button style</param>
		public Group(string text, Style style) : this(text)
		{
			// With a null style all three button styles stay the empty Styles created by the field
			// initializers.
			if (style != null)
			{
				// ButtonStyle takes the passed instance itself, so later edits to that object show
				// up in ButtonStyle; hover and selected are filled through CopyFrom into their own
				// objects.
				this.ButtonStyle = style;
				this.ButtonHoverStyle.CopyFrom(style);
				this.ButtonSelectedStyle.CopyFrom(style);
			}
		}

		/// <summary>
		/// Read-only; it needs an attached group, because Control is null when ownerGroups is null.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[LocalizedCategory("LC_Data"),
		DefaultValue((string)null),
		LocalizedDescription("LD_Group_P_UserControl")]
		public UserControl UserControl
		{
			get 
			{ 
				// Child controls are ensured first so that the field is read only after the
				// control's child-control step has run.
				this.Control.EnsureChildControls();
				return this.userControl;
			}
		}


		/// <summary>
		/// Gets or sets the tool tip text
		/// </summary>
		[
		LocalizedDescription("LD_Group_P_ToolTip"),
		DefaultValue(""),
		LocalizedCategory("LC_Appearance"),
		NotifyParentProperty(true)
		]
		public string ToolTip
		{
			get
			{
				// When the key is absent the getter returns "" rather than null; the same pattern
				// recurs in the string properties below.
				object tooltip = ViewState["tooltip"];
				if (tooltip != null)
					return (string)tooltip;

				return "";
			}
			set
			{
				ViewState["tooltip"] = value;
			}
		}

		[
		LocalizedDescription("LD_Group_P_Enabled"),
		DefaultValue(true),
		LocalizedCategory("LC_Behavior"),
		NotifyParentProperty(true)
		]
		public bool Enabled
		{
			get
			{
				object enabled = ViewState["enabled"];
				// An unset value counts as enabled.
				return (enabled == null ? true : (bool)enabled);
			}
			set
			{
				ViewState["enabled"] = value;
			}
		}



		/// <summary>
		/// The url of the user control that will be 
		/// contained by the group.
		/// </summary>
		[
		LocalizedDescription("LD_Group_P_UserControlUrl"),
		DefaultValue(null),
		LocalizedCategory("LC_Data"),
		NotifyParentProperty(true)
		]
		public string UserControlUrl
		{
			get
			{
				object userControl = ViewState["UserControl"];
				if (userControl != null)
					return (string)userControl;

				return null;
			}
			set
			{
				// Compared before storing, so setting the same URL twice leaves the flag false
				// after the second call.
				this.needCreateChildControl = (string)ViewState["UserControl"] != value;
				ViewState["UserControl"] = value;
				// Only when the template container is currently a child of the control is it
				// removed, the template dropped and the control asked to ensure its child
				// controls; otherwise only the URL and the flag change.
				if (this.templateGroup != null &&
					this.Control != null &&
					this.Control.Controls != null &&
					this.Control.Controls.Count > 0 && 
					this.Control.Controls.Contains(this.templateGroup))
				{
					this.Control.Controls.Remove(this.templateGroup);
					template = null;
					this.Control.EnsureChildControls();
				}
			}
		}

		/// <summary>
		/// Specifies whether the Group will appear expanded by default
		/// </summary>
		[
		LocalizedDescription("LD_Group_P_Expanded"),
		DefaultValue(true),
		NotifyParentProperty(true),
		HideFromType(ViewType.Listbar),
		LocalizedCategory("LC_Appearance")
		]
		public bool Expanded
		{
			get
			{
				object expanded	= ViewState["Expanded"];
				return (expanded == null ? true : (bool)expanded);
			}
			set
			{
				// The change is recorded only when the control validates post changes and the
				// value really differs. For example, collapsing an expanded group sets the
				// control's flag to On and this group's flag to Off.
				if (this.Control != null && this.Control.postChangeValidate == PostChange.On && this.Expanded != value)
				{
					this.Control.postChangeGroupState = PostChange.On;
					this.postChangeGroupState = value ? PostChange.On : PostChange.Off;
				}
					
				// The value is stored even when no change was recorded.
				ViewState["Expanded"] = value;
			}
		}
		
		/// <summary>
		/// Gets or sets the navigation URL
		/// </summary>
		
		[
		LocalizedDescription("LD_Group_P_TargetUrl"),
		DefaultValue(""),
		LocalizedCategory("LC_Behavior")
		]
		public string TargetUrl
		{
			get
			{
				object targetUrl = ViewState["targetUrl"];
				if (targetUrl != null)
					return (string)targetUrl;

				return "";
			}
			set
			{
				ViewState["targetUrl"] = value;
			}
		}

		/// <summary>
		/// Gets or sets the target frame for navigation
		/// </summary>
		
		[
		LocalizedDescription("LD_Group_P_TargetFrame"),
		DefaultValue(""),
		LocalizedCategory("LC_Behavior")
		]
		public string TargetFrame
		{
			get
			{
				object targetFrame = ViewState["targetFrame"];
				if (targetFrame != null)
					return (string)targetFrame;

				return "";
			}
			set
			{
				ViewState["targetFrame"] = value;
			}
		}

		/// <summary>
		/// Kept in the StateBag like the other settings, and also written to slot 10 by
		/// SaveViewState.
		/// </summary>
		[LocalizedCategory("LC_Data"),
		LocalizedDescription("LD_Group_P_Key"),
		DefaultValue(""),
		NotifyParentProperty(true)]
		public override string Key
		{
			get
			{
				object key = ViewState["Key"];
				if (key != null)
					return (string)key;

				return "";
			}
			set
			{
				ViewState["Key"] = value;
			}
		}

		[LocalizedDescription("LD_Group_P_Text"),
		LocalizedCategory("LC_Appearance")]
		public string Text
		{
			get
			{
				object text = ViewState["text"];
				if (text != null)
					return (string)text;

				return "";
			}
			set
			{
				ViewState["text"] = value;
			}
		}

		[LocalizedDescription("LD_Group_P_ItemSelectionStyle"),
			LocalizedCategory("LC_Behavior"),
			DefaultValue(Infragistics.WebUI.UltraWebListbar.ItemSelectionStyle.NotSet)]
		public ItemSelectionStyle ItemSelectionStyle
		{
			get
			{
				// NotSet means the group has no value of its own; ResolveItemSelectionStyle then
				// uses the control's setting.
				object style = ViewState["itemSelectionStyle"];
				if (style != null)
					return (ItemSelectionStyle)style;

				return ItemSelectionStyle.NotSet;
			}
			set
			{
				ViewState["itemSelectionStyle"] = value;
			}
		}


		[LocalizedDescription("LD_Group_P_ItemIconStyle"),
			LocalizedCategory("LC_Behavior"),
			DefaultValue(ItemIconStyle.NotSet)]
		public ItemIconStyle ItemIconStyle
		{
			get
			{
				// NotSet defers to the control's value through ResolveItemIconStyle.
				object style = ViewState["itemIconStyle"];
				if (style != null)
					return (ItemIconStyle)style;

				return ItemIconStyle.NotSet;
			}
			set
			{
				ViewState["itemIconStyle"] = value;
			}
		}

		/// <summary>
		/// Multipurpose Tag for user data
		/// </summary>
		[
		    LocalizedCategory("LC_Data"),
			LocalizedDescription("LD_Group_P_Tag"),
			DefaultValue((String)null),
			TypeConverter(typeof(Infragistics.WebUI.Design.TagConverter))
		]
		public object Tag
		{
			// Stored as given, with no default; the value must be one the StateBag can persist.
			get { return ViewState["tag"]; }
			set { ViewState["tag"] = value; }
		}

		[LocalizedDescription("LD_Group_P_TextAlign"),
		LocalizedCategory("LC_Appearance"),
		DefaultValue(""),
		Editor(typeof(Infragistics.WebUI.UltraWebListbar.TextAlignEditor), typeof(System.Drawing.Design.UITypeEditor))
		]
		public string TextAlign
		{
			get
			{
				// Falls back to "" while the constructor stores "Left".
				object textAlign = ViewState["textAlign"];
				if (textAlign != null)
					return (string)textAlign;
				return "";
			}
			set
			{
				ViewState["textAlign"] = value;
			}
		}
		

		[
		LocalizedDescription("LD_Group_P_ImageTextAlign"),
		LocalizedCategory("LC_Appearance"),
		DefaultValue(typeof(ImageTextAlign), "NotSet")
		]
		public ImageTextAlign ImageTextAlign
		{
			get
			{
				object imageTextAlign = ViewState["imageTextAlign"];
				if (imageTextAlign != null)
					return (ImageTextAlign) imageTextAlign;

				return ImageTextAlign.NotSet;
			}
			set
			{
				ViewState["imageTextAlign"] = value;
			}
		}

		[
		LocalizedDescription("LD_Group_P_ItemAlign"),
		LocalizedCategory("LC_Appearance"),
		DefaultValue("Center"),
		Editor(typeof(Infragistics.WebUI.UltraWebListbar.TextAlignEditor), typeof(System.Drawing.Design.UITypeEditor))
		]
		public string ItemAlign
		{
			get
			{
				object align = ViewState["align"];
				if (align != null)
					return (string)align;

				// The fallback matches the declared DefaultValue of "Center".
				return "Center";
			}
			set
			{
				ViewState["align"] = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
		Browsable(false),
		LocalizedDescription("LD_Group_P_ID")]
		public string ID
		{
			get
			{
				// Built as "Group_" followed by what ownerGroups.index returns for this group; it
				// needs the group to be in a collection.
				return "Group_" + this.ownerGroups.index(this);
			}
		}

		
		[
		LocalizedCategory("LC_Behavior"),
		LocalizedDescription("LD_Group_AccessKey"),
		DefaultValue(""),
		NotifyParentProperty(true)
		]
		public string AccessKey 
		{
			get
			{
				// A missing or non-string entry reads as an empty string.
				object o = this.ViewState[AccessKeyID];
				if (!(o is String))
					return String.Empty;
				else
					return (String)o;
			}
			set
			{
				// Null and empty values are accepted and stored, and anything longer than one
				// character throws ArgumentException before the state changes.
				if (value != null && value.Length > 1)
					throw new System.ArgumentException("Value should contain no more than 1 letter.");

				ViewState[AccessKeyID] = value;
			}
		}

		/// <summary>
		/// Gets the index of the object within the collection.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
		public int Index 
		{
			get
			{
				// A detached group reports -1.
				if (ownerGroups != null)
					return ownerGroups.IndexOf(this);
				return -1;
			}
		}


		[
		LocalizedDescription("LD_Group_P_VisibleIndex"),
		DefaultValue(-1),
		NotifyParentProperty(true),
		HideFromType(ViewType.Listbar),
		LocalizedCategory("LC_Advanced")
		]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public int VisibleIndex 
		{
			// The control's visibleIndicies list maps each group position to a visible index. If
			// the slot for this group holds a value, that value is returned. Otherwise, when
			// another group already claims this position as its visible index, the first position
			// from 0 up that no group claims is taken instead. For example, group 1 with the list
			// [1, null] finds 1 taken and 0 free, so it gets 0.
			get
			{
				int groupIndex = this.ownerGroups.IndexOf(this);

				if (this.Control.visibleIndicies != null)
				{
					if (this.Control.visibleIndicies.Count > groupIndex && this.Control.visibleIndicies[groupIndex] != null || ownerGroups == null)
					{
						return (int)this.Control.visibleIndicies[groupIndex];
					}
					else if (this.Control.visibleIndicies.Contains(groupIndex))
					{
						for (int i = 0; i < this.ownerGroups.Count; i++)
							if (!this.Control.visibleIndicies.Contains(i))
							{
								groupIndex = i;
								break;
							}
					}
				}

				// The resolved value is stored through the setter so that the next read takes the
				// first branch; this means the getter changes the control's list.
				VisibleIndex = groupIndex;
				return groupIndex;
			}
			set 
			{
				// The list is created on first use and shared by all groups of the control.
				if (this.Control.visibleIndicies == null)
					this.Control.visibleIndicies = new System.Collections.ArrayList();

				// Keeps each visible index unique: a slot that already holds the value is cleared
				// to null. For example, [0, 1] with group 0 set to 1 becomes [null, null] and then
				// [1, null].
				int valueIndex = this.Control.visibleIndicies.IndexOf(value);

				if (valueIndex > -1)
					this.Control.visibleIndicies[valueIndex] = null;						
				
				// Pads the list with nulls until this group's position exists, so the indexed
				// assignment below stays in range.
				if (this.Index >= this.Control.visibleIndicies.Count)
				{
					while (this.Control.visibleIndicies.Count <= this.Index)
						this.Control.visibleIndicies.Add(null);
				}

				this.Control.visibleIndicies[this.ownerGroups.IndexOf(this)] = value;
				
				// Mirrored in the field, because SaveViewState reads the field rather than the
				// control's list.
				this.visibleIndex = value;
			}
		}

		[Browsable(false),
		PersistenceMode(PersistenceMode.InnerProperty),
		TemplateContainer(typeof(TemplateGroup))]
		public System.Web.UI.ITemplate Template
		{
			get{ return this.template; }
			set{ this.template = value; }
		}

		[PersistenceMode(PersistenceMode.InnerProperty),
		TypeConverter(typeof(System.ComponentModel.ExpandableObjectConverter)),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
		LocalizedDescription("LD_Group_P_HeaderAppearance"),
		NotifyParentProperty(true), HideFromType(ViewType.Listbar), LocalizedCategory("LC_Appearance")]
		public HeaderAppearance HeaderAppearance
		{
			// Created on demand, so reading this property makes HasHeaderAppearance depend on the
			// new object's IsEmpty.
			get
			{
				if (this.headerAppearance == null)
				{
					this.headerAppearance = new HeaderAppearance();
				}
				return this.headerAppearance;
			}
			set
			{
				this.headerAppearance = value;
			}
		}

		[PersistenceMode(PersistenceMode.InnerProperty),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
		Editor( "Infragistics.WebUI.Design.StyleEditor, Infragistics.WebUI.Design.v5.3, Version=5.3.20053.1057, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb",typeof(System.Drawing.Design.UITypeEditor)),
		NotifyParentProperty(true),
		LocalizedDescription("LD_Group_P_ButtonStyle"),
		HideFromType(ViewType.ExplorerBar),
		TypeConverter(typeof(System.ComponentModel.ExpandableObjectConverter)), LocalizedCategory("LC_Appearance")]
		public Infragistics.WebUI.Shared.Style ButtonStyle
		{
			get { return buttonStyle; }
			set { buttonStyle = value; }
		}

		[
		LocalizedDescription("LD_Group_P_ButtonSelectedStyle"),
		PersistenceMode(PersistenceMode.InnerProperty),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
		Editor("Infragistics.WebUI.Design.StyleEditor, Infragistics.WebUI.Design.v5.3, Version=5.3.20053.1057, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb",typeof(System.Drawing.Design.UITypeEditor)),
		NotifyParentProperty(true),
		TypeConverter(typeof(System.ComponentModel.ExpandableObjectConverter)),
		HideFromType(ViewType.ExplorerBar), LocalizedCategory("LC_Appearance")]
		public Infragistics.WebUI.Shared.Style ButtonSelectedStyle
		{
			get { return buttonSelectedStyle; }
			set { buttonSelectedStyle = value; }
		}

		[
		LocalizedDescription("LD_Group_P_ButtonHoverStyle"),
		PersistenceMode(PersistenceMode.InnerProperty),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
		NotifyParentProperty(true),
		Editor("Infragistics.WebUI.Design.StyleEditor, Infragistics.WebUI.Design.v5.3, Version=5.3.20053.1057, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb",typeof(System.Drawing.Design.UITypeEditor)),
		TypeConverter(typeof(System.ComponentModel.ExpandableObjectConverter)),
		HideFromType(ViewType.ExplorerBar), LocalizedCategory("LC_Appearance")]
		public Infragistics.WebUI.Shared.Style ButtonHoverStyle
		{
			get { return buttonHoverStyle; }
			set { buttonHoverStyle = value; }
		}

		[
		LocalizedDescription("LD_Group_P_DefaultItemStyle"),
		PersistenceMode(PersistenceMode.InnerProperty),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
		Editor("Infragistics.WebUI.Design.StyleEditor, Infragistics.WebUI.Design.v5.3, Version=5.3.20053.1057, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb",typeof(System.Drawing.Design.UITypeEditor)),
		NotifyParentProperty(true),
		TypeConverter(typeof(System.ComponentModel.ExpandableObjectConverter)), LocalizedCategory("LC_Item Defaults")]
		public Infragistics.WebUI.Shared.Style DefaultItemStyle
		{
			get{ return this.defaultItemStyle; }
			set{ this.defaultItemStyle = value;}
		}

		[
		LocalizedDescription("LD_Group_P_DefaultItemSelectedStyle"),
		PersistenceMode(PersistenceMode.InnerProperty),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
		Editor("Infragistics.WebUI.Design.StyleEditor, Infragistics.WebUI.Design.v5.3, Version=5.3.20053.1057, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb",typeof(System.Drawing.Design.UITypeEditor)),
		NotifyParentProperty(true),
		TypeConverter(typeof(System.ComponentModel.ExpandableObjectConverter)), LocalizedCategory("LC_Item Defaults")]
		public Infragistics.WebUI.Shared.Style DefaultItemSelectedStyle
		{
			get { return this.defaultItemSelectedStyle; }
			set { this.defaultItemSelectedStyle = value; }
		}

		[
		LocalizedDescription("LD_Group_P_DefaultItemHoverStyle"),
		PersistenceMode(PersistenceMode.InnerProperty),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
		Editor("Infragistics.WebUI.Design.StyleEditor, Infragistics.WebUI.Design.v5.3, Version=5.3.20053.1057, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb",typeof(System.Drawing.Design.UITypeEditor)),
		NotifyParentProperty(true),
		TypeConverter(typeof(System.ComponentModel.ExpandableObjectConverter)), LocalizedCategory("LC_Item Defaults")]
		public Infragistics.WebUI.Shared.Style DefaultItemHoverStyle
		{
			get { return this.defaultItemHoverStyle; }
			set { this.defaultItemHoverStyle = value; }
		}

		[
		LocalizedDescription("LD_Group_P_GroupStyle"),
		PersistenceMode(PersistenceMode.InnerProperty),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
		Editor("Infragistics.WebUI.Design.StyleEditor, Infragistics.WebUI.Design.v5.3, Version=5.3.20053.1057, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb",typeof(System.Drawing.Design.UITypeEditor)),
		NotifyParentProperty(true),
		TypeConverter(typeof(System.ComponentModel.ExpandableObjectConverter)), LocalizedCategory("LC_Appearance")]
		public Infragistics.WebUI.Shared.Style GroupStyle
		{
			get { return this.groupStyle; }
			set { this.groupStyle = value; }
		}


		
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public UltraWebListbar Control
		{
			get 
			{
				// Null for a detached group; callers that dereference Control need the group
				// attached.
				if (this.ownerGroups == null)
					return null;

				return ((Groups)this.ownerGroups).Control;
			}
		}
		
		[PersistenceMode(PersistenceMode.InnerProperty),
		Editor("Infragistics.WebUI.UltraWebListbar.Design.GroupsEditor, Infragistics.WebUI.UltraWebListbar.v5.3.Design, Version=5.3.20053.1057, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb",typeof(System.Drawing.Design.UITypeEditor)),
		LocalizedCategory("LC_Data"),
		LocalizedDescription("LD_Group_P_Items")]
		public Items Items
		{
			get
			{
				return this.items;
			}
		}


		/// <summary>
		/// Determines whether the Group has default item style.
		/// </summary>
		/// <returns>true if the Group has default item style.</returns>
		internal bool HasDefaultItemStyle()
		{
			// A style counts as present when it is non-null and either has settings or a non-empty
			// CssClass; SaveViewState and SetDirty act only on styles for which this holds.
			return this.DefaultItemStyle != null && (!this.DefaultItemStyle.IsEmpty() || HasCssClass(this.DefaultItemStyle));
		}

		/// <summary>
		/// Determines whether the Group has default item hover style.
		/// </summary>
		/// <returns>true if the Group has default item hover style.</returns>
		internal bool HasDefaultItemHoverStyle()
		{
			return this.DefaultItemHoverStyle != null && (!this.DefaultItemHoverStyle.IsEmpty() || HasCssClass(this.DefaultItemHoverStyle));
		}

		/// <summary>
		/// Determines whether the Group has default item selected style.
		/// </summary>
		/// <returns>true if the Group has default item selected style.</returns>
		internal bool HasDefaultItemSelectedStyle()
		{
			return this.DefaultItemSelectedStyle != null && (!this.DefaultItemSelectedStyle.IsEmpty() || HasCssClass(this.DefaultItemSelectedStyle));
		}

		/// <summary>
		/// Determines whether the Group has button style.
		/// </summary>
		/// <returns>true if the Group has button style.</returns>
		internal bool HasButtonStyle()
		{
			return this.ButtonStyle != null && (!this.ButtonStyle.IsEmpty() || HasCssClass(this.ButtonStyle));
		}

		/// <summary>
		/// Determines whether the Group has button hover style.
		/// </summary>
		/// <returns>true if the Group has button hover style.</returns>
		internal bool HasButtonHoverStyle()
		{
			return this.ButtonHoverStyle != null && (!this.ButtonHoverStyle.IsEmpty() || HasCssClass(this.ButtonHoverStyle));
		}

		/// <summary>
		/// Determines whether the Group has button selected style.
		/// </summary>
		/// <returns>true if the Group has button selected style.</returns>
		internal bool HasButtonSelectedStyle()
		{
			return this.ButtonSelectedStyle != null && (!this.ButtonSelectedStyle.IsEmpty() || HasCssClass(this.ButtonSelectedStyle));
		}
		

		/// <summary>
		/// Determines whether the Group has group style.
		/// </summary>
		/// <returns>true if the Group has group style.</returns>
		internal bool HasGroupStyle()
		{
			return this.GroupStyle != null && (!this.GroupStyle.IsEmpty() || HasCssClass(this.GroupStyle));
		}


		internal bool HasHeaderAppearance()
		{
			// Reads the field, not the property, so checking never creates an appearance.
			return this.headerAppearance != null && !this.headerAppearance.IsEmpty;
		}

		private bool HasCssClass(Style style)
		{
			// A CssClass alone is enough for the Has* checks to report a style as present.
			return style.CssClass != null && style.CssClass.Length > 0;
		}

		internal ItemIconStyle ResolveItemIconStyle()
		{
			// NotSet defers to the owning control, so this needs the group to be attached.
			if (this.ItemIconStyle == Infragistics.WebUI.UltraWebListbar.ItemIconStyle.NotSet)
				return this.Control.ItemIconStyle;

			return this.ItemIconStyle;
		}

		internal ItemSelectionStyle ResolveItemSelectionStyle()
		{
			if (this.ItemSelectionStyle == Infragistics.WebUI.UltraWebListbar.ItemSelectionStyle.NotSet)
				return this.Control.ItemSelectionStyle;

			return this.ItemSelectionStyle;
		}

		/// <summary>
		/// Specifies which control should be searched for a specific control recursively
		/// </summary>
		/// <param name="id">ID of the Child Control</param>
		/// <returns>Child Control</returns>
		public Control FindControl(string id) 
		{ 
			// Children are ensured before the search, and the search covers only the template
			// container; with no container, or one without children, the result is null.
			this.Control.EnsureChildControls();

			Control control = null;
			if (this.templateGroup != null && this.templateGroup.HasControls())
				control = this.templateGroup.FindControl(id);
			return control; 
		}

		/// <summary>
		/// The text to display in this Group.
		/// </summary>
		/// <returns>
		/// "Group - \"[this.Text]\""
		/// </returns>
		public override string ToString()
		{
			// For example, a group whose Text is Mail yields: Group - "Mail".
			return "Group" + " - \"" + this.Text + "\"";
		}

		/// <summary>
		/// This method is called to reset the state of the Group to default settings.
		/// </summary>
		public void Reset()
		{
			// Dropping the bag makes every StateBag-backed property read its default again, with
			// Text reading ""; the style objects, the header appearance and the visible index
			// field are left as they are.
			this._viewState = null;
			this.Items.Clear();
		}

		protected bool IsTrackingViewState
		{
			get
			{
				return this.isTrackingViewState;
			}

			set
			{
				this.isTrackingViewState = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
		Browsable(false)]
		protected StateBag ViewState
		{
			get
			{
				if (this._viewState == null)
				{
					// The argument false makes keys case-sensitive, so "text" and "Key" are
					// matched exactly as written.
					this._viewState = new StateBag(false);
					// If tracking has already begun, the new bag tracks at once, so later
					// assignments are marked dirty and saved.
					if (this.IsTrackingViewState)
						((IStateManager)this._viewState).TrackViewState();
				}
				return this._viewState;
			}
		}
		
		internal void  SetDirty()
		{
			// Every existing key is marked dirty so that the whole bag is saved, including values
			// set before tracking began; styles are marked only when they have content, and every
			// item is marked too.
			if (this._viewState != null)
			{
				System.Collections.ICollection keys = this._viewState.Keys;
				foreach (string key in keys)
				{
					this._viewState.SetItemDirty(key, true);
				}
			}
			if (this.HasButtonHoverStyle())
				this.ButtonHoverStyle.SetDirty();

			if (this.HasButtonSelectedStyle())
				this.ButtonSelectedStyle.SetDirty();

			if (this.HasButtonStyle())
				this.ButtonStyle.SetDirty();

			if (this.HasDefaultItemHoverStyle())
				this.DefaultItemHoverStyle.SetDirty();

			if (this.HasDefaultItemSelectedStyle())
				this.DefaultItemSelectedStyle.SetDirty();

			if (this.HasDefaultItemStyle())
				this.DefaultItemStyle.SetDirty();

			if (this.HasGroupStyle())
				this.GroupStyle.SetDirty();

			if (this.HasHeaderAppearance())
				this.HeaderAppearance.SetDirty();

			if (this.items != null && this.items.Count > 0)
				foreach (Item item in this.items)
					item.SetDirty();
		}

		#region IStateManager Members
		bool System.Web.UI.IStateManager.IsTrackingViewState
		{
			get
			{
				return this.IsTrackingViewState;
			}
		}

		void System.Web.UI.IStateManager.LoadViewState (object savedState)
		{
			object[] values;
			if (savedState == null)
				return;

			// Exactly twelve slots are expected, matching SaveViewState; a null slot is skipped,
			// so that object keeps its current state.
			values = (object[])savedState;
			// Increment this count value when adding anything
			// in SaveViewState
			 
			if(values.Length != 12)
				throw new ArgumentException("Invalid ViewState");


			if (values[0] != null)
				((IStateManager)this.ViewState).LoadViewState(values[0]);
			if (values[1] != null)
				((IStateManager)this.ButtonHoverStyle).LoadViewState(values[1]);
			if (values[2] != null)
				((IStateManager)this.ButtonSelectedStyle).LoadViewState(values[2]);
			if (values[3] != null)
				((IStateManager)this.ButtonStyle).LoadViewState(values[3]);
			if (values[4] != null)
				((IStateManager)this.DefaultItemHoverStyle).LoadViewState(values[4]);
			if (values[5] != null)
				((IStateManager)this.DefaultItemSelectedStyle).LoadViewState(values[5]);
			if (values[6] != null)
				((IStateManager)this.DefaultItemStyle).LoadViewState(values[6]);
			if (values[7] != null)
				((IStateManager)this.GroupStyle).LoadViewState(values[7]);
			if (values[8] != null)
				((IStateManager)this.Items).LoadViewState(values[8]);
			// Slot 9 goes through the VisibleIndex setter, so it also rewrites the control's
			// visibleIndicies and needs the group attached.
			if(values[9] != null)
				this.VisibleIndex = (int)values[9];
			if(values[10] != null)
				this.Key = (string)values[10];
			// Goes through the HeaderAppearance property, which creates the appearance if needed.
			if (values[11] != null)
				((IStateManager)this.HeaderAppearance).LoadViewState(values[11]);

		}

		object System.Web.UI.IStateManager.SaveViewState()
		{
			// Increment count value when adding anything

			object[] values = new object[12];
			// The slot positions here must match the ones LoadViewState reads; the bag is saved
			// only if it was ever created.
			if (this._viewState != null)
				values[0] = ((IStateManager)this._viewState).SaveViewState();

			if (this.HasButtonHoverStyle())
				values[1] = ((IStateManager)this.ButtonHoverStyle).SaveViewState();

			if (this.HasButtonSelectedStyle())
				values[2] = ((IStateManager)this.ButtonSelectedStyle).SaveViewState();

			if (this.HasButtonStyle())
				values[3] = ((IStateManager)this.ButtonStyle).SaveViewState();

			if (this.HasDefaultItemHoverStyle())
				values[4] = ((IStateManager)this.DefaultItemHoverStyle).SaveViewState();

			if (this.HasDefaultItemSelectedStyle())
				values[5] = ((IStateManager)this.DefaultItemSelectedStyle).SaveViewState();

			if (this.HasDefaultItemStyle())
				values[6] = ((IStateManager)this.DefaultItemStyle).SaveViewState();

			if (this.HasGroupStyle())
				values[7] = ((IStateManager)this.GroupStyle).SaveViewState();
			
			if (this.Items != null)
				values[8] = ((IStateManager)this.Items).SaveViewState();
			
			// The visible index is saved only when it has been set, so -1 leaves slot 9 null.
			if(this.visibleIndex > -1)
				values[9] = this.visibleIndex;

			// Key is always written, even when it is "", so LoadViewState restores it even without
			// slot 0.
			values[10] = this.Key;

			if (this.HasHeaderAppearance())
				values[11] = ((IStateManager)this.HeaderAppearance).SaveViewState();
				
			return values;
		}

		void System.Web.UI.IStateManager.TrackViewState()
		{
			// The flag is set first, so a bag created later by the ViewState getter also starts
			// tracking.
			this.IsTrackingViewState = true;
			if (this._viewState != null)
				((IStateManager)this._viewState).TrackViewState();

			// The field checks are non-null tests only; tracking also covers empty styles, unlike
			// saving.
			if (this.buttonHoverStyle != null)
				((IStateManager)this.ButtonHoverStyle).TrackViewState();

			if (this.buttonSelectedStyle != null)
				((IStateManager)this.ButtonSelectedStyle).TrackViewState();

			if (this.buttonStyle != null)
				((IStateManager)this.ButtonStyle).TrackViewState();

			if (this.defaultItemHoverStyle != null)
				((IStateManager)this.DefaultItemHoverStyle).TrackViewState();

			if (this.defaultItemSelectedStyle != null)
				((IStateManager)this.DefaultItemSelectedStyle).TrackViewState();

			if (this.defaultItemStyle != null)
				((IStateManager)this.DefaultItemStyle).TrackViewState();

			if (this.groupStyle != null)
				((IStateManager)this.GroupStyle).TrackViewState();

			if (this.Items != null)
				((IStateManager)this.Items).TrackViewState();

			// The header appearance is tracked only if it has been created, so reading the
			// property here would create it.
			if (this.headerAppearance != null)
				((IStateManager)this.HeaderAppearance).TrackViewState();
		}
		#endregion


		internal void setReferences()
		{
			// Points the items collection back at this group, then lets the collection update its
			// own references.
			this.Items.ownerGroup = this;
			this.Items.setReferences();

			

		}





		#region ICustomTypeDescriptor Members

		System.ComponentModel.AttributeCollection System.ComponentModel.ICustomTypeDescriptor.GetAttributes()
		{
			// Passing true skips this custom descriptor and returns the default metadata, which
			// avoids calling back into this implementation.
			return TypeDescriptor.GetAttributes(this, true);
		}

		string System.ComponentModel.ICustomTypeDescriptor.GetClassName()
		{
			return TypeDescriptor.GetClassName(this, true);
		}

		string System.ComponentModel.ICustomTypeDescriptor.GetComponentName()
		{
			return TypeDescriptor.GetComponentName(this, true);
		}

		System.ComponentModel.TypeConverter System.ComponentModel.ICustomTypeDescriptor.GetConverter()
		{
			return TypeDescriptor.GetConverter(this, true);
		}

		System.ComponentModel.EventDescriptor System.ComponentModel.ICustomTypeDescriptor.GetDefaultEvent()
		{
			return TypeDescriptor.GetDefaultEvent(this, true);
		}

		System.ComponentModel.PropertyDescriptor System.ComponentModel.ICustomTypeDescriptor.GetDefaultProperty()
		{
			return TypeDescriptor.GetDefaultProperty(this, true);
		}

		object System.ComponentModel.ICustomTypeDescriptor.GetEditor(Type type)
		{
			return TypeDescriptor.GetEditor(this, typeof(System.Drawing.Design.UITypeEditor), true);
		}

		System.ComponentModel.EventDescriptorCollection System.ComponentModel.ICustomTypeDescriptor.GetEvents()
		{
			return TypeDescriptor.GetEvents(this, true);
		}

		System.ComponentModel.EventDescriptorCollection System.ComponentModel.ICustomTypeDescriptor.GetEvents(Attribute[] attribs)
		{
			return TypeDescriptor.GetEvents(this, attribs,  true);
		}

		System.ComponentModel.PropertyDescriptorCollection System.ComponentModel.ICustomTypeDescriptor.GetProperties()
		{
			// A property marked HideFromType is dropped only when the control is sited in design
			// mode and the attribute's view type equals the control's ViewType; otherwise every
			// property is kept. For example, Expanded is marked Listbar, so it is hidden at design
			// time in a Listbar view and shown in other views.
			System.ComponentModel.PropertyDescriptorCollection propDescs = new System.ComponentModel.PropertyDescriptorCollection(null);

			// We want to remove certain properties from the Properties kollection based on Value the user has specified
			// for this group in the grid, listbar or panerbar.
 
			foreach(System.ComponentModel.PropertyDescriptor propDesc in TypeDescriptor.GetProperties(this, true))
			{
				if (propDesc.Attributes != null)
				{
					Attribute attr = propDesc.Attributes[typeof(Infragistics.WebUI.UltraWebListbar.HideFromTypeAttribute)];
                    if (attr != null && this.Control != null && this.Control.Site != null && this.Control.Site.DesignMode)
					{
						if (((HideFromTypeAttribute)attr).hiddenFrom != this.Control.ViewType)
							propDescs.Add(propDesc);
					}
					else
						propDescs.Add(propDesc);
				}
				else
					propDescs.Add(propDesc);
			}

			return propDescs;
		}

		System.ComponentModel.PropertyDescriptorCollection System.ComponentModel.ICustomTypeDescriptor.GetProperties(Attribute[] attribs)
		{
			// Uses the same filter as the parameterless overload, after first narrowing the
			// properties by the given attributes.
			System.ComponentModel.PropertyDescriptorCollection propDescs = new System.ComponentModel.PropertyDescriptorCollection(null);

			// We want to remove certain properties from the Properties kollection based on Value the user has specified
			// for this group in the grid, listbar or panerbar.
 
			foreach(System.ComponentModel.PropertyDescriptor propDesc in TypeDescriptor.GetProperties(this, attribs, true))
			{
				if (propDesc.Attributes != null)
				{
					Attribute attr = propDesc.Attributes[typeof(Infragistics.WebUI.UltraWebListbar.HideFromTypeAttribute)];
                    if (attr != null && this.Control != null && this.Control.Site != null && this.Control.Site.DesignMode)
					{
						if (((HideFromTypeAttribute)attr).hiddenFrom != this.Control.ViewType)
							propDescs.Add(propDesc);
					}
					else
						propDescs.Add(propDesc);
				}
				else
					propDescs.Add(propDesc);
			}

			return propDescs;		}

		object System.ComponentModel.ICustomTypeDescriptor.GetPropertyOwner(System.ComponentModel.PropertyDescriptor pd)
		{
			// Property descriptors act directly on this group.
			return this;
		}
		

		#endregion
	}
}
