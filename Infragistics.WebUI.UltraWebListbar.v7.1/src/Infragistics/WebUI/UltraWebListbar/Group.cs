using System;
using System.Collections;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.HtmlControls;
using System.ComponentModel;
using Infragistics.WebUI.Shared;

namespace Infragistics.WebUI.UltraWebListbar
{
	/// <summary>
	/// Represents a group in an UltraWebListbar/UltraWebExplorerBar.	
	/// </summary>
	public class Group: KeyedObjectBase, IStateManager, INamingContainer, ICustomTypeDescriptor
	{

		private const string AccessKeyID = "A";  //HTML_ATTRIBUTE
		/// <summary>
		/// Creates a default instance of Group.
		/// </summary>
		public Group()
		{
			// Items are created before Text and TextAlign are set, so Items is never null after
			// construction.
			items = new Items(this);
			TextAlign = "Left";
			Text = SR.GetString("GroupTextDefault");
		}

		/// <summary>
		/// Creates an instance of a Group with the specified text.
		/// </summary>
		/// <param name="text">String holding the text of the group.</param>
		public Group(string text) : this()
		{
			Text = text;
		}

		/// <summary>
		/// Creates an instance of a Group with the specified Text and Key.
		/// </summary>
		/// <param name="text">String holding the text of the group.</param>
		/// <param name="key">String holding the key of the group.</param>
		public Group(string text, string key) : this(text)
		{
			Key = key;
		}

		/// <summary>
		/// Creates an instance of a Group with the given text and style.
		/// </summary>
		/// <param name="text">String holding the text of the group.</param>
		/// <param name="style">Style holding the style for the group.</param>
		public Group(string text, Style style) : this(text)
		{
			// The button style is shared by reference. The hover and selected styles get copies of
			// its values, so later changes to one do not show in the other two.
			if (style != null)
			{
				ButtonStyle = style;
				ButtonHoverStyle.CopyFrom(style);
				ButtonSelectedStyle.CopyFrom(style);
			}
		}

        /// <summary>
        /// Gets the UserControl that was added to the given group
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [LocalizedCategory("LC_Data")]
        [DefaultValue(null)]
        [LocalizedDescription("LD_Group_P_UserControl")]
        public System.Web.UI.UserControl UserControl
        {
            get
            {
                // The user control is only created during child control creation, so this makes
                // sure that has run before the field is read.
                Control.EnsureChildControls();
                return userControl;
            }
        }

		/// <summary>
		/// The tooltip text shown for this group.
		/// </summary>
		[LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LD_Group_P_ToolTip")]
		[NotifyParentProperty(true)]
		[DefaultValue("")]
		public string ToolTip
		{
			get
			{
				object saveValue = ViewState["tooltip"];

				if( saveValue != null )
				{
					return (string)saveValue;
				}

				return "";
			}
			set
			{
				ViewState["tooltip"] = value;
				
				
			}
		}

		/// <summary>
		/// Specifies whether this group is enabled.
		/// </summary>
		[LocalizedCategory("LC_Behavior")]
		[LocalizedDescription("LD_Group_P_Enabled")]
		[NotifyParentProperty(true)]
		[DefaultValue(true)]
		public bool Enabled
		{
			get
			{
				object val = ViewState["enabled"];
				
				// Unset reads as true. Only a stored false disables the group.
				return (val==null || (bool)val);
			}
			set
			{
				ViewState["enabled"] = value;
			}
		}

        /// <summary>
        /// The URL of the user control that is loaded into this group.
        /// </summary>
        [NotifyParentProperty(true)]
        [LocalizedCategory("LC_Data")]
        [LocalizedDescription("LD_Group_P_UserControlUrl")]
        [DefaultValue(null)]
        public string UserControlUrl
        {
            get
            {
                object val = ViewState["UserControl"];
                if (val != null)
                {
                    return (string)val;
                }
                else
                {
                    return null;
                }
            }
            // Setting the same URL again does nothing, so the child controls are not rebuilt.
            set
            {
                // If the new value is the same as the old value, do nothing
                needCreateChildControl = (string) ViewState["UserControl"] != value;
                if (!needCreateChildControl)
                {
                    return;
                }

                // Going from unset to null or empty changes the stored value but does not ask for
                // a new child control, because there was none to replace.
                if ((value == null || value.Length == 0) &&
                    ViewState["UserControl"] == null)
                {
                    needCreateChildControl = false;
                }

                ViewState["UserControl"] = value;                       

                // If the old template container is already in the control tree, it is taken out
                // and the template is dropped. EnsureChildControls then builds the group again
                // with the new URL.
                if (templateGroup != null && Control != null && Control.Controls != null && Control.Controls.Count > 0 &&
                    Control.Controls.Contains(templateGroup))
                {
                    // This will force a template rebuilt on postback
                    Control.Controls.Remove(templateGroup);
                    template = null;

                    // Ensure controls have been created
                    Control.EnsureChildControls();
                }
            }
        }

		/// <summary>
		/// Specifies whether this <code>Group</code> starts out as Expanded
		/// or not.
		/// </summary>
		[LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LD_Group_P_Expanded")]
        [HideFromType(ViewType.Listbar)]
		[NotifyParentProperty(true)]
		[DefaultValue(true)]
		public bool Expanded
		{
			get
			{
				object val = ViewState["Expanded"];
				return (val == null || (bool)val);
			}
			set
			{
                // The change is only flagged while the control is tracking post changes, and only
                // when the value really changes. The group records which way it went, so that the
                // control can report it.
                if (Control != null && 
                    Control.postChangeValidate == PostChange.On && 
                    Expanded != value)
                {                    
                    Control.postChangeGroupState = PostChange.On;                                        
                    postChangeGroupState = value ? PostChange.Set_Expanded : PostChange.Set_Collapsed;
                }

				ViewState["Expanded"] = value;
			}
		}

		/// <summary>
		/// Specifies the URL that will be accessed whenever this <code>Group</code>
		/// is selected.
		/// </summary>
		[LocalizedCategory("LC_Behavior")]
		[LocalizedDescription("LD_Group_P_TargetUrl")]
		[DefaultValue("")]
		public string TargetUrl
		{
			get 
			{
				object val = ViewState["targetUrl"];
				if (val != null)
				{
					return (string)val;
				}
				return "";
			}
			set 
			{
				ViewState["targetUrl"] = value;
			}
		}

		/// <summary>
		/// The name of the target frame that will be loaded with <code>Item.TargetUrl</code>
		/// when this <code>Group</code> is selected.
		/// </summary>
		[LocalizedCategory("LC_Behavior")]
		[LocalizedDescription("LD_Group_P_TargetFrame")]
		[DefaultValue("")]
		public string TargetFrame
		{
			get 
			{
				object val = ViewState["targetFrame"];
				if (val != null)
				{
					return (string)val;
				}
				return "";
			}
			set 
			{
				ViewState["targetFrame"] = value;
			}
		}

		/// <summary>
		/// The key for this group.  Key assignment is required if <code>Groups.CaseSensitiveKeys</code>
		/// is set to false. When plugging a usercontrol into a Listbar/ExpolorerBar group, the key assigned
		/// to the group corresponds to identifying the group in which the usercontrol will be added during
		/// run-time. A group name can have spaces, but should not begin with a numeric character.
		/// </summary>
		[LocalizedCategory("LC_Data")]
		[LocalizedDescription("LD_Group_P_Key")]
		[NotifyParentProperty(true)]
		[DefaultValue("")]
		public override string Key
		{
			get
			{
				object val = ViewState["Key"];
				if( val != null )
				{
					return (string)val;
				}

				return "";
			}
			set 
			{
				ViewState["Key"] = value;
			}
		}

		/// <summary>
		/// The text of this group.
		/// </summary>
		[LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LD_Group_P_Text")]
		public string Text
		{
			get
			{
				object val = ViewState["text"];
				if (val != null)
				{
					return (string)val;
				}
				return "";
			}
			set
			{
				ViewState["text"] = value;
			}
		}

		/// <summary>
		/// The selection style that this group will use to highlight the selected item within this group.
		/// </summary>
		[LocalizedCategory("LC_Behavior")]
		[LocalizedDescription("LD_Group_P_ItemSelectionStyle")]
		[DefaultValue(ItemSelectionStyle.NotSet)]		
		public ItemSelectionStyle ItemSelectionStyle
		{
			get
			{
				object val = ViewState["itemSelectionStyle"];
				if( val != null )
				{
					return (ItemSelectionStyle)val;
				}

				return ItemSelectionStyle.NotSet;
			}
			set 
			{
				ViewState["itemSelectionStyle"] = value;
			}
		}

		/// <summary>
		/// The possible icon styles that this group's items can have
		/// </summary>
		[LocalizedCategory("LC_Behavior")]
		[LocalizedDescription("LD_Group_P_ItemIconStyle")]		
		[DefaultValue(ItemIconStyle.NotSet)]
		public ItemIconStyle ItemIconStyle
		{
			get
			{
				object temp = ViewState["itemIconStyle"];
				if(temp != null)
				{
					return (ItemIconStyle)temp;
				}	
				
				return ItemIconStyle.NotSet;
			}
			set 
			{ 
				ViewState["itemIconStyle"] = value; 
			}
		}

        /// <summary>
        /// Set and Gets the Tag value to store user data and share it between the components.
        /// </summary>
        [DefaultValue(null)]
        [LocalizedCategory("LC_Data")]
        [LocalizedDescription("LD_Group_P_Tag")]
        [TypeConverter(typeof(Infragistics.WebUI.Design.TagConverter))]
        public object Tag
        {
            get
            {
                return ViewState["tag"];
            }
            set
            {
                ViewState["tag"]=value;
            }
        }


		/// <summary>
		/// Specifies how the text of the group is aligned within the group. 
		/// </summary>
		[LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LD_Group_P_TextAlign")]
		[DefaultValue("")]
		[Editor(typeof(TextAlignEditor), typeof(System.Drawing.Design.UITypeEditor))]
		public string TextAlign
		{
			get
			{
				object val = ViewState["textAlign"];
				if(val != null)
				{
					return (string)val;
				}
				else
				{
					return "";
				}
			}
			set
			{
				ViewState["textAlign"] = value;
			}
		}	

		/// <summary>
		/// Specifies how the text alignment of the group header in relation to the image.
		/// This requires that you have given a image for the group header and it equals to ImageHeader
		/// </summary>
		[LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LD_Group_P_ImageTextAlign")]
		[DefaultValue(ImageTextAlign.NotSet)]
		public ImageTextAlign ImageTextAlign
		{
			get
			{
				object temp = ViewState["imageTextAlign"];
				if (temp != null)
				{
					return (ImageTextAlign)temp;
				}
				return ImageTextAlign.NotSet;
			}
			set { ViewState["imageTextAlign"] = value; }
		}

		/// <summary>
		/// Specifies how the group items will be aligned within this group.
		/// </summary>
		[LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LD_Group_P_ItemAlign")]
		[DefaultValue("Center")]
		[Editor(typeof(TextAlignEditor), typeof(System.Drawing.Design.UITypeEditor))]
		public string ItemAlign
		{
			get
			{
				object val = ViewState["align"];
				if( val != null )
				{
					return (string)val;
				}

				return "Center";
			}
			set 
			{
				ViewState["align"] = value;
			}
		}	
			
		/// <summary>
		/// Gets the identifier of this group, built from its position in the groups collection.
		/// </summary>
		[LocalizedDescription("LD_Group_P_ID")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
		public string ID 
		{
			get
			{
				// The ID comes from the group's current position, so it changes when groups are
				// inserted or removed before this one.
				return "Group_" + ownerGroups.index(this);
			}
		}



		/// <summary>
		/// Gets / sets the accesskey that will set the focus to the group.
		/// </summary>
		[LocalizedCategory("LC_Behavior")]
		[LocalizedDescription("LD_Group_AccessKey")]
		[NotifyParentProperty(true)]
		[DefaultValue("")]
		public string AccessKey
		{
			get
			{
				object obj = ViewState[AccessKeyID];

				// Anything that is not a string, including null, reads as empty.
				if (!(obj is string))
				{
					return String.Empty;					
				}
				return (string)obj;
			}
			set
			{
				// Null and one-character keys are stored. Anything longer throws, because an
				// access key is a single character.
				if(value != null && value.Length > 1)
				{
					throw new ArgumentException(SR.GetString("LE_AccessKeyLength"));
				}
				else
				{
					ViewState[AccessKeyID] = value;
				}
			}
		}

        /// <summary>
        /// Gets a the LabelStyle object that stores the custom labels for the group control.
        /// </summary>
        [NotifyParentProperty(true)]
        [LocalizedCategory("LC_Behavior")]
        [LocalizedDescription("LD_Group_P_Labels")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        [TypeConverter(typeof(ExpandableObjectConverter))]
        [PersistenceMode(PersistenceMode.InnerProperty)]
        [DefaultValue("")]
        public GroupLabels Labels
        {
            get
            {
                if (_labels == null)
                {
                    // Labels get the tracking state current at the moment they are created. If
                    // they are made before TrackViewState, they are not switched over later from
                    // here.
                    _labels = new GroupLabels(isTrackingViewState);
                }
                return _labels;
            }
        }

		/// <summary>
		/// Returns the position of this Group relative to the other Groups in the GroupsCollection.
		/// </summary>		
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public int Index
		{
			get
			{
				// Returns -1 while the group is not in a collection.
				if (ownerGroups != null)
					return ownerGroups.IndexOf(this);
				else
					return -1;
			}
		}

		
		/// <summary>
		/// The position in which this Group will be displayed.
		/// <P>
		/// Groups are out of order only when the VisibleIndex
		/// property is used to specify a different index. This
		/// property is 0-based.
		/// </P>
		/// </summary>		
		[NotifyParentProperty(true)]
		[LocalizedCategory("LC_Advanced")]
		[LocalizedDescription("LD_Group_P_VisibleIndex")]
		[DefaultValue(-1)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [HideFromType(ViewType.Listbar)]
		public int VisibleIndex 
		{
			// Gets the display slot of this group. If the control has no slot recorded at this
			// group's position, the position itself is used. If another group already holds that
			// number, the first number no group holds is used instead. The result is then written
			// back through the setter, so even a read changes visibleIndicies.
			get
			{
				int Current = ownerGroups.IndexOf(this);

				if( Control.visibleIndicies != null )
				{
					// Example: visibleIndicies = [1] and this group is at position 1. The list is
					// too short, so no slot is found. Since 1 is taken, the loop picks 0 and this
					// group is recorded as showing at 0.
					if( ( Control.visibleIndicies.Count > Current && Control.visibleIndicies[ Current ] != null ) ||
						ownerGroups == null )
					{
						return (int)Control.visibleIndicies[Current];
					}
					else if( Control.visibleIndicies.Contains(Current) )
					{
						// If every number from 0 to Count-1 is taken, Current keeps the group's
						// own position.
						for( int i = 0; i < ownerGroups.Count; i++ )
						{
							if( !Control.visibleIndicies.Contains(i) )
							{
								Current = i;
								break;
							}
						}
					}
				}
				
				VisibleIndex = Current;
				return Current;
			}
			// Stores the display slot in the control-wide list, indexed by this group's position.
			// Another group holding the same value has its slot cleared to null, so two groups
			// never share a display number.
			set 
			{
				if( Control.visibleIndicies == null )
				{
					Control.visibleIndicies = new System.Collections.ArrayList();
				}

				int indx = Control.visibleIndicies.IndexOf( value );
				if (indx > -1)
				{
					Control.visibleIndicies[indx] = null;
				}

				// Pads with nulls so the list reaches this group's position. Example: Count 1,
				// Index 3 gives [x, null, null, null] before the store.
				if( Index >= Control.visibleIndicies.Count )
				{
					while( Control.visibleIndicies.Count <= Index )
					{
						Control.visibleIndicies.Add( null );
					}
				}
				Control.visibleIndicies[ownerGroups.IndexOf(this)] = value;
				// This field is what SaveViewState writes; visibleIndicies itself is not saved by
				// this Group.
				visibleIndex = value;
			}
		}

        /// <summary>
        /// Template for when using using a custom ListBox layout.
        /// </summary>
        [TemplateContainer(typeof(TemplateGroup))]
        [PersistenceMode(PersistenceMode.InnerProperty)]
        [Browsable(false)]
        public ITemplate Template
        {
            get
            {
                return template;
            }
            // When the control sets the template itself it sets templateSetInternally first. The
            // flag is cleared here and no rebuild is started. A template set from outside rebuilds
            // the child controls.
            set
            {
                template = value;
                if (Control != null && !templateSetInternally)
                {
                    needCreateChildControl = true;
                    Control.EnsureChildControls();
                }
                else
                {
                    templateSetInternally = false;
                }
            }
        }

		/// <summary>
		/// Style to be associated with the header of this Group.
		/// </summary>
		[LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LD_Group_P_HeaderAppearance")]
		[TypeConverter(typeof(ExpandableObjectConverter))]
		[PersistenceMode(PersistenceMode.InnerProperty)]
		[HideFromType(ViewType.Listbar)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[NotifyParentProperty(true)]
		public HeaderAppearance HeaderAppearance
		{
			get
			{
				if (headerAppearance == null)
				{
					headerAppearance = new HeaderAppearance();
				}
				return headerAppearance;
			}
			set
			{
				headerAppearance = value;
			}
		}
		
		/// <summary>
		/// Style to be associated with the button of this Group.
		/// </summary>
		[LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LD_Group_P_ButtonStyle")]
		[TypeConverter(typeof(ExpandableObjectConverter))]
		[Editor("Infragistics.WebUI.Design.StyleEditor, Infragistics.WebUI.Design.v7.1, Version=7.1.20071.1055, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(System.Drawing.Design.UITypeEditor))]
		[PersistenceMode(PersistenceMode.InnerProperty)]
		[HideFromType(ViewType.ExplorerBar)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[NotifyParentProperty(true)]
		public Style ButtonStyle
		{
			get
			{
				return buttonStyle;
			}
			set
			{
				buttonStyle = value;
			}
		}

		/// <summary>
		/// Style to be associated with the selected state of this Group.
		/// </summary>
		[LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LD_Group_P_ButtonSelectedStyle")]
		[TypeConverter(typeof(ExpandableObjectConverter))]
		[Editor("Infragistics.WebUI.Design.StyleEditor, Infragistics.WebUI.Design.v7.1, Version=7.1.20071.1055, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(System.Drawing.Design.UITypeEditor))]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[PersistenceMode(PersistenceMode.InnerProperty)]
		[HideFromType(ViewType.ExplorerBar)]
		[NotifyParentProperty(true)]
		public Style ButtonSelectedStyle
		{
			get
			{
				return buttonSelectedStyle;
			}
			set
			{
				buttonSelectedStyle = value;
			}
		}

		/// <summary>
		/// Style to be associated with the hover state of this Group.
		/// </summary>
		[LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LD_Group_P_ButtonHoverStyle")]
		[TypeConverter(typeof(ExpandableObjectConverter))]
		[Editor("Infragistics.WebUI.Design.StyleEditor, Infragistics.WebUI.Design.v7.1, Version=7.1.20071.1055, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(System.Drawing.Design.UITypeEditor))]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[PersistenceMode(PersistenceMode.InnerProperty)]
		[HideFromType(ViewType.ExplorerBar)]
		[NotifyParentProperty(true)]
		public Style ButtonHoverStyle
		{
			get
			{
				return buttonHoverStyle;
			}
			set
			{
				buttonHoverStyle = value;
			}
		}

		/// <summary>
		/// Style to be associated with the default state of the items within this group.
		/// </summary>
		[LocalizedCategory("LC_Item Defaults")]
		[LocalizedDescription("LD_Group_P_DefaultItemStyle")]
		[TypeConverter(typeof(ExpandableObjectConverter))]
		[Editor("Infragistics.WebUI.Design.StyleEditor, Infragistics.WebUI.Design.v7.1, Version=7.1.20071.1055, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(System.Drawing.Design.UITypeEditor))]
		[PersistenceMode(PersistenceMode.InnerProperty)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[NotifyParentProperty(true)]
		public Style DefaultItemStyle
		{
			get
			{
				return defaultItemStyle;
			}
			set
			{
				defaultItemStyle = value;
			}
		}

		/// <summary>
		/// Style to be associated with the selected state of the items within this group.
		/// </summary>
		[LocalizedCategory("LC_Item Defaults")]
		[LocalizedDescription("LD_Group_P_DefaultItemSelectedStyle")]
		[TypeConverter(typeof(ExpandableObjectConverter))]
		[Editor("Infragistics.WebUI.Design.StyleEditor, Infragistics.WebUI.Design.v7.1, Version=7.1.20071.1055, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(System.Drawing.Design.UITypeEditor))]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[PersistenceMode(PersistenceMode.InnerProperty)]
		[NotifyParentProperty(true)]
		public Style DefaultItemSelectedStyle
		{
			get
			{
				return defaultItemSelectedStyle;
			}
			set
			{
				defaultItemSelectedStyle = value;
			}
		}

		/// <summary>
		/// Style to be associated with the hover state of the items within this group.
		/// </summary>
		[LocalizedCategory("LC_Item Defaults")]
		[LocalizedDescription("LD_Group_P_DefaultItemHoverStyle")]
		[TypeConverter(typeof(ExpandableObjectConverter))]
		[Editor("Infragistics.WebUI.Design.StyleEditor, Infragistics.WebUI.Design.v7.1, Version=7.1.20071.1055, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(System.Drawing.Design.UITypeEditor))]
		[PersistenceMode(PersistenceMode.InnerProperty)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[NotifyParentProperty(true)]
		public Style DefaultItemHoverStyle
		{
			get
			{
				return defaultItemHoverStyle;
			}
			set
			{
				defaultItemHoverStyle = value;
			}
		}

		/// <summary>
		/// Style to be associated with this Group.
		/// </summary>
		[LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LD_Group_P_GroupStyle")]
		[TypeConverter(typeof(ExpandableObjectConverter))]
		[Editor("Infragistics.WebUI.Design.StyleEditor, Infragistics.WebUI.Design.v7.1, Version=7.1.20071.1055, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(System.Drawing.Design.UITypeEditor))]
		[PersistenceMode(PersistenceMode.InnerProperty)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[NotifyParentProperty(true)]
		public Style GroupStyle
		{
			get
			{
				return groupStyle;
			}
			set
			{
				groupStyle = value;
			}
		}

		/// <summary>
		/// Returns the selected control hosting this group.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
		public UltraWebListbar Control
		{
			get
			{
				if (ownerGroups != null)
					return ownerGroups.Control;
				else
					return null;
			}
		}
		
		/// <summary>
		/// Contains a strongly typed Collection of Item objects.
		/// </summary>		
		[LocalizedCategory("LC_Data")]
		[LocalizedDescription("LD_Group_P_Items")]
		[Editor("Infragistics.WebUI.UltraWebListbar.Design.GroupsEditor, Infragistics.WebUI.UltraWebListbar.v7.1.Design, Version=7.1.20071.1055, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(System.Drawing.Design.UITypeEditor))]
		[PersistenceMode(PersistenceMode.InnerProperty)]
		public Items Items
		{
			get
			{
				return items;
			}
		} 

		internal bool HasDefaultItemStyle()
		{
			if (DefaultItemStyle != null)
				return (!DefaultItemStyle.IsEmpty() || HasCssClass(DefaultItemStyle));
			else
				return false;
		}

		internal bool HasDefaultItemHoverStyle()
		{
			if (DefaultItemHoverStyle != null)
				return (!DefaultItemHoverStyle.IsEmpty() || HasCssClass(DefaultItemHoverStyle));
			else
				return false;
		}

		internal bool HasDefaultItemSelectedStyle()
		{
			if (DefaultItemSelectedStyle != null)
				return (!DefaultItemSelectedStyle.IsEmpty() || HasCssClass(DefaultItemSelectedStyle));
			else
				return false;
		}

		internal bool HasButtonStyle()
		{
			if (ButtonStyle != null)
				return (!ButtonStyle.IsEmpty() || HasCssClass(ButtonStyle));
			else
				return false;
		}

		internal bool HasButtonHoverStyle()
		{
			if (ButtonHoverStyle != null)
				return (!ButtonHoverStyle.IsEmpty() || HasCssClass(ButtonHoverStyle));
			else
				return false;
		}

		internal bool HasButtonSelectedStyle()
		{
			if (ButtonSelectedStyle != null)
				return (!ButtonSelectedStyle.IsEmpty() || HasCssClass(ButtonSelectedStyle));
			else
				return false;
		}

		internal bool HasGroupStyle()
		{
			if (GroupStyle != null)
				return (!GroupStyle.IsEmpty() || HasCssClass(GroupStyle));
			else
				return false;
		}

		internal bool HasHeaderAppearance()
		{
			return !(headerAppearance == null || headerAppearance.IsEmpty);
		}

		/// <summary>
		/// A style with only a CssClass set still counts as present, even though IsEmpty reports
		/// true.
		/// </summary>
		private bool HasCssClass(Style style)
		{
			return style.CssClass != null && style.CssClass.Length > 0;
		}		
		
		/// <summary>
		/// NotSet defers to the owning control's setting, so Control must not be null when this
		/// runs.
		/// </summary>
		internal ItemIconStyle ResolveItemIconStyle()
		{
			if (ItemIconStyle == ItemIconStyle.NotSet)
			{
				return Control.ItemIconStyle2;
			}
			else
			{
				return ItemIconStyle;
			}

		}

		internal ItemSelectionStyle ResolveItemSelectionStyle()
		{			
			if (ItemSelectionStyle == ItemSelectionStyle.NotSet)
			{
				return Control.ItemSelectionStyle2;
			}
			else
			{
				return ItemSelectionStyle;
			}		
		}


		/// <summary>
		/// Searches the current naming container for a control with the given ID.
		/// </summary>
		public Control FindControl(string id)
		{
			// Child controls are created first, so controls from the template can be found.
			// Returns null when there is no template container or it is empty.
			Control.EnsureChildControls();
			Control foundCtrl = null;

			if (templateGroup != null && templateGroup.HasControls())
			{
				foundCtrl = templateGroup.FindControl(id);
			}
			return foundCtrl;
		}

		/// <summary>
		/// Represents the object as a string
		/// </summary>
		/// <returns>string</returns>
		public override string ToString()
		{
			return ("Group - \"" + Text + "\"");
		}


		/// <summary>
		/// Resets all of the state on this <code>Group</code>, including its subitems.
		/// </summary>
		public void Reset()
		{
			// Dropping the bag returns every bag-backed property to its default. Styles, header
			// and labels are kept.
			_viewState = null;
			Items.Clear();
		}


		protected bool IsTrackingViewState
		{
			get 
			{
				return isTrackingViewState;
			}
			set 
			{
				isTrackingViewState = value;
			}
		}

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		protected StateBag ViewState
		{
			// The bag is made on first use. If tracking has already started, the new bag is set to
			// track as well, so values set from then on are saved.
			get
			{
				if (_viewState == null)
				{
					_viewState = new StateBag(false);
					if ( IsTrackingViewState )
						((IStateManager)_viewState).TrackViewState();
				}
				return _viewState;
			}
		}



		/// <summary>
		/// Marks every stored value and every style that has content as dirty. This makes them all
		/// go into the next saved state, even if they were set before tracking began.
		/// </summary>
		internal void SetDirty()
		{
			if (_viewState != null)
			{
				IEnumerator EnumeratorVar = _viewState.Keys.GetEnumerator();
				while(EnumeratorVar.MoveNext())
				{
					_viewState.SetItemDirty((string)EnumeratorVar.Current,true);
				}
			}

			if( HasButtonHoverStyle() )
			{
				ButtonHoverStyle.SetDirty();
			}

			if( HasButtonSelectedStyle() )
			{
				ButtonSelectedStyle.SetDirty();
			}
			
			if( HasButtonStyle() )
			{
				ButtonStyle.SetDirty();
			}

			if( HasDefaultItemHoverStyle() )
			{
				DefaultItemHoverStyle.SetDirty();
			}


			if( HasDefaultItemSelectedStyle() )
			{
				DefaultItemSelectedStyle.SetDirty();
			}
			

			if( HasDefaultItemStyle() )
			{
				DefaultItemStyle.SetDirty();
			}
			

			if( HasGroupStyle() )
			{
				GroupStyle.SetDirty();
			}

			if (HasHeaderAppearance())
			{
				HeaderAppearance.SetDirty();
			}

			// Items are marked too, so their state is saved along with the group.
			if (items != null && items.Count > 0)
			{
				foreach(Item item in items)
				{
					item.SetDirty();
				}
			}


		}

		



		#region Implementation of IStateManager

		bool IStateManager.IsTrackingViewState 
		{
			get 
			{
				return IsTrackingViewState;
			}
		}

		void IStateManager.LoadViewState(object savedState) 
		{
			object[] nodes = null;
			if (savedState == null) 
			{
				return;
			}

			// A null slot means nothing was saved for that part, so the part keeps its current
			// value.
			nodes = (object[])savedState;

			// Saved state must be exactly 12 slots in the order written by SaveViewState: 0 bag, 1
			// hover, 2 selected, 3 button, 4 item hover, 5 item selected, 6 item default, 7 group
			// style, 8 items, 9 visible index, 10 key, 11 header. Any other length is rejected, so
			// adding a slot means changing both methods together.
			if (nodes.Length != 12) 
			{
				throw new ArgumentException(SR.GetString("LE_InvalidViewstate"));
			}

			if (nodes[0] != null) 
			{
				((IStateManager)ViewState).LoadViewState(nodes[0]);
			}

			if (nodes[1] != null) 
			{
				((IStateManager)ButtonHoverStyle).LoadViewState(nodes[1]);
			}

			if (nodes[2] != null) 
			{
				((IStateManager)ButtonSelectedStyle).LoadViewState(nodes[2]);
			}

			if (nodes[3] != null) 
			{
				((IStateManager)ButtonStyle).LoadViewState(nodes[3]);
			}

			if (nodes[4] != null) 
			{
				((IStateManager)DefaultItemHoverStyle).LoadViewState(nodes[4]);
			}

			if (nodes[5] != null) 
			{
				((IStateManager)DefaultItemSelectedStyle).LoadViewState(nodes[5]);
			}

			if (nodes[6] != null) 
			{
				((IStateManager)DefaultItemStyle).LoadViewState(nodes[6]);
			}

			if (nodes[7] != null)
			{
				((IStateManager)GroupStyle).LoadViewState(nodes[7]);
			}

			if (nodes[8] != null) 
			{
				((IStateManager)Items).LoadViewState(nodes[8]);
			}

			if (nodes[9] != null) 
			{
				// This goes through the VisibleIndex setter, so the owning control's
				// visibleIndicies list is rebuilt from the restored value, not just the field.
				VisibleIndex = (int)nodes[9];
			}

			if (nodes[10] != null)
			{
				// The key is restored after the bag in slot 0, so this value wins if both hold a
				// key.
				Key = (string)nodes[10];
			}

			if (nodes[11] != null) 
			{
				((IStateManager)HeaderAppearance).LoadViewState(nodes[11]);
			}
		}

		object IStateManager.SaveViewState() 
		{
			// Slot order here must match LoadViewState. Styles that are empty and have no CssClass
			// are left null, so nothing is saved for them.
			object[] objectNodes = new object[12];			

			if (_viewState != null) 
			{
				objectNodes[0] = ((IStateManager)_viewState).SaveViewState();
			}

			if( HasButtonHoverStyle() )
			{
				objectNodes[1] = ((IStateManager)ButtonHoverStyle).SaveViewState();
			}


			if( HasButtonSelectedStyle() )
			{
				objectNodes[2] = ((IStateManager)ButtonSelectedStyle).SaveViewState();
			}


			if( HasButtonStyle() )
			{
				objectNodes[3] = ((IStateManager)ButtonStyle).SaveViewState();
			}

			if( HasDefaultItemHoverStyle() )
			{
				objectNodes[4] = ((IStateManager)DefaultItemHoverStyle).SaveViewState();
			}


			if( HasDefaultItemSelectedStyle() )
			{
				objectNodes[5] = ((IStateManager)DefaultItemSelectedStyle).SaveViewState();
			}

			if( HasDefaultItemStyle() )
			{
				objectNodes[6] = ((IStateManager)DefaultItemStyle).SaveViewState();
			}


			if( HasGroupStyle() )
			{
				objectNodes[7] = ((IStateManager)GroupStyle).SaveViewState();
			}

			if (Items != null) 
			{
				objectNodes[8] = ((IStateManager)Items).SaveViewState();
			}

			// The default of -1 is not saved, so after a postback the slot is null and the index
			// is worked out again.
			if(visibleIndex > -1)
			{
				objectNodes[9] = visibleIndex;
			}

			// The key is always written, even when empty, so slot 10 is a string whenever this
			// Group saved state.
			objectNodes[10] = Key;

			if( HasHeaderAppearance() )
			{
				objectNodes[11] = ((IStateManager)HeaderAppearance).SaveViewState();
			}



			return objectNodes;

		}

		void IStateManager.TrackViewState() 
		{

			// The flag is set first so that a bag or labels object created later starts tracking
			// at once.
			IsTrackingViewState = true;
			if (_viewState != null) 
			{				
				((IStateManager)_viewState).TrackViewState();
			}
			
			// Fields are checked rather than properties, so no style or header is created here
			// just to track it.
			if (buttonHoverStyle != null) 
			{
				((IStateManager)ButtonHoverStyle).TrackViewState();
			}
			if (buttonSelectedStyle != null) 
			{
				((IStateManager)ButtonSelectedStyle).TrackViewState();
			}
			if (buttonStyle != null) 
			{
				((IStateManager)ButtonStyle).TrackViewState();
			}
			if (defaultItemHoverStyle != null) 
			{
				((IStateManager)DefaultItemHoverStyle).TrackViewState();
			}
			if (defaultItemSelectedStyle != null) 
			{
				((IStateManager)DefaultItemSelectedStyle).TrackViewState();
			}
			if (defaultItemStyle != null) 
			{
				((IStateManager)DefaultItemStyle).TrackViewState();
			}
			if (groupStyle != null) 
			{
				((IStateManager)GroupStyle).TrackViewState();
			}
			if (Items != null) 
			{
				((IStateManager)Items).TrackViewState();
			}
			if (headerAppearance != null) 
			{
				((IStateManager)HeaderAppearance).TrackViewState();
			}
		}

		#endregion



		internal Groups ownerGroups = null;
		internal Items items = null;
		internal HeaderAppearance headerAppearance;
		internal Style groupStyle = new Style();
		internal string[] cssNames;	
		internal UserControl userControl = null;
		internal Style defaultItemStyle = new Style();
		internal Style defaultItemSelectedStyle = new Style();		
		internal Style defaultItemHoverStyle = new Style();
		internal Style buttonStyle = new Style();		
		internal Style buttonHoverStyle = new Style();
		internal Style buttonSelectedStyle = new Style();		
		private ITemplate template = null;
		
		
		internal int visibleIndex = -1;
		
		internal TemplateGroup templateGroup = null;		
		internal bool needCreateChildControl = false;


        private GroupLabels _labels;
		private bool isTrackingViewState;
        private StateBag _viewState;

        internal bool templateSetInternally = false;
        internal PostChange postChangeGroupState = PostChange.None;

        #region ICustomTypeDescriptor Members

        System.ComponentModel.AttributeCollection System.ComponentModel.ICustomTypeDescriptor.GetAttributes()
        {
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

        TypeConverter System.ComponentModel.ICustomTypeDescriptor.GetConverter()
        {
            return TypeDescriptor.GetConverter(this, true);
        }

        EventDescriptor System.ComponentModel.ICustomTypeDescriptor.GetDefaultEvent()
        {
            return TypeDescriptor.GetDefaultEvent(this, true);
        }

        PropertyDescriptor System.ComponentModel.ICustomTypeDescriptor.GetDefaultProperty()
        {
            return TypeDescriptor.GetDefaultProperty(this, true);
        }

        object System.ComponentModel.ICustomTypeDescriptor.GetEditor(Type type)
        {
            // Always asks for a UITypeEditor, whatever type is passed in.
            return TypeDescriptor.GetEditor(this, typeof(System.Drawing.Design.UITypeEditor), true);
        }

        EventDescriptorCollection System.ComponentModel.ICustomTypeDescriptor.GetEvents()
        {
            return TypeDescriptor.GetEvents(this, true);
        }

        EventDescriptorCollection System.ComponentModel.ICustomTypeDescriptor.GetEvents(Attribute[] attribs)
        {
            return TypeDescriptor.GetEvents( this, attribs, true );
        }

        /// <summary>
        /// In design mode, properties marked HideFromType for the control's current ViewType are
        /// left out. At run time, or with no site, every property is listed.
        /// </summary>
        PropertyDescriptorCollection System.ComponentModel.ICustomTypeDescriptor.GetProperties()
        {            
            PropertyDescriptorCollection col = new PropertyDescriptorCollection(null); 

            Attribute attr;
            foreach(PropertyDescriptor prop in TypeDescriptor.GetProperties(this,true))
            {
                if (prop.Attributes != null)
                {
                    attr = prop.Attributes[typeof(HideFromTypeAttribute)];
                    if (attr != null && Control != null && Control.Site != null && Control.Site.DesignMode)
                    {
                        if (((HideFromTypeAttribute)attr).hiddenFrom != Control.ViewType)
                            col.Add(prop);
                    }
                    else
                        col.Add(prop);
                }
                else
                    col.Add(prop);
            }
            return col;
        }
        PropertyDescriptorCollection System.ComponentModel.ICustomTypeDescriptor.GetProperties(Attribute[] attribs)
        {
            PropertyDescriptorCollection col = new PropertyDescriptorCollection(null);
            Attribute attr;
            foreach(PropertyDescriptor prop in TypeDescriptor.GetProperties(this,attribs,true))
            {
                if (prop.Attributes != null)
                {
                    attr = prop.Attributes[typeof(HideFromTypeAttribute)];
                    if (attr != null && Control != null && Control.Site != null && Control.Site.DesignMode)
                    {
                        if (((HideFromTypeAttribute)attr).hiddenFrom != Control.ViewType)
                            col.Add(prop);
                    }
                    else
                        col.Add(prop);
                }
                else
                    col.Add(prop);
            }
            return col;
        }
        

        object System.ComponentModel.ICustomTypeDescriptor.GetPropertyOwner(PropertyDescriptor pd)
        {
            return this;
        }
        #endregion

        
		/// <summary>
		/// Links the items back to this group and passes that on down, for example after the
		/// collection has been loaded or copied.
		/// </summary>
		internal void setReferences()
		{
			Items.ownerGroup = this;
			Items.setReferences();
		}
	}
}
