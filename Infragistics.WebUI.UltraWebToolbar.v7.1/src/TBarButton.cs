/*
 * Defines a toolbar button whose settings live in view state under short keys, alongside three
 * lazily created Style objects and an image-URL set that are saved and restored with it. Selecting
 * a button inside a button group clears the selection of its siblings. Selection changes are
 * flagged on the toolbar and group when the toolbar's post-change validation is on. At render time
 * the Get*StyleClsName methods choose one of three CSS class names: the button's own class, a name
 * generated from the toolbar's client ID and item positions, or the parent group's or toolbar's
 * class. The Write*Style methods emit style rules only for the generated-name case. The
 * IStateManager members pack the item state, the three styles and the images into a five-slot
 * array and unpack it in the same order.
 */
using System;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.ComponentModel;
using Infragistics.WebUI.UltraWebToolbar;
using Infragistics.WebUI.Shared;


namespace Infragistics.WebUI.UltraWebToolbar
{
	/// <summary>
	/// A selectable button in a toolbar. 
	/// </summary>
    public class TBarButton : TBFocusable,  IStateManager, ITBarButton 
    { 

		/// <summary>
		/// Backing fields for DefaultStyle, HoverStyle and SelectedStyle. Each stays null until its
		/// getter or setter runs, and the Has*Style checks and TrackViewState test these fields
		/// directly, so they never create a style as a side effect.
		/// </summary>
		internal Style style;
		internal Style hoverStyle;
		internal Style selectedStyle;

		/// <summary>
		/// Created in Initialize, which both constructors call, for the ButtonEvent type.
		/// </summary>
		protected EventFactory eventFactory;

		/// <summary>
		/// Backing field for Images, null until the Images getter first runs. SaveViewState and
		/// TrackViewState skip the images entirely while it is still null.
		/// </summary>
		private ButtonImageUrls _images = null;
		private bool _imagesResolverAssigned = false;
		internal string DefaultClassName;
		internal string HoverClassName;
		internal string SelectedClassName;

		/// <summary>
		/// Unlike the text constructor, this one does not start state tracking itself.
		/// </summary>
		public TBarButton() 
		{
			Initialize();
		}

		public TBarButton(string text) 
		{
			// Tracking is started before Text is assigned, so the text is written while tracking
			// is already on.
			TrackViewState();
			Text = text;
			Initialize();
		}

		private void Initialize() 
		{
			eventFactory = EventFactory.CreateFactory(typeof(ButtonEvent));
		}

		/// <summary>
		/// Goes through the Selected setter, so pressing a grouped button clears its siblings and
		/// updates the post-change flags like any other selection change.
		/// </summary>
		public void Pressed(bool state)
		{
			Selected = state;
		}
	
		#region AutoPostBack
		[NotifyParentProperty(true)]
		[LocalizedDescription("LD_UltraWebToolbar_P_Button_AutoPostback")]
		[LocalizedCategory("LC_Behavior")]
		[DefaultValue(true)]
		public bool AutoPostBack 
		{
			get {
				// Only a stored false turns auto postback off; a missing entry reads as true, as
				// does a stored true.
				object Temp = ViewState["AutoPost"];
				return ((Temp == null ) || (((bool)Temp) == true) );
			}
			set 
			{
				ViewState["AutoPost"] = value;
			}
		}
		#endregion //AutoPostBack

		#region Enabled
		[DefaultValue(true)]
		[NotifyParentProperty(true)]
		[LocalizedCategory("LC_Behavior")]
		[LocalizedDescription("LD_UltraWebToolbar_P_Enabled")]
		public bool Enabled 
		{
			get 
			{
				object Temp = ViewState["Enabled"];
				return ((Temp == null ) || (((bool)Temp) == true) );
			}
			set 
			{
				UltraWebToolbar ljTB = ToolBar;
				// The check runs only once the toolbar exists and has finished initializing, and
				// never in design mode. Enabling a button while its toolbar is disabled then
				// throws InvalidOperationException, while setting false is always accepted.
				if ( ljTB != null && !ljTB.HasNotInitialized )
				{
					if (((Control)ljTB).Site == null || 
						!((Control)ljTB).Site.DesignMode)
					{
						if (value == true && !ljTB.Enabled)
						{
							throw new System.InvalidOperationException( SR.GetString("LE_V2_EnableItemOnDisabledToolBar") );
						}
					}
				}
				ViewState["Enabled"] = value;
			}
		}

		/// <summary>
		/// Backs up the current Enabled value under "oldEnabled" and then disables the button; the
		/// false assignment never hits the setter's exception. Calls must pair with LoadEnabled,
		/// because a second call in between would back up false.
		/// </summary>
		internal void SaveEnabled()
		{
			ViewState["oldEnabled"] = Enabled;
			Enabled = false;
		}

		internal void LoadEnabled()
		{
			// Writes the backup straight into view state, bypassing the setter's toolbar check. It
			// then clears the backup, so a repeated call finds nothing and changes nothing.
			object oldEnabled = ViewState["oldEnabled"];
			if ( oldEnabled != null )
			{
				ViewState["Enabled"] = (bool)oldEnabled;
				ViewState["oldEnabled"] = null;
			}
		}
		#endregion //Enabled

		//============================================================================
		// Selected
		// Get and set the selected state of the object. 
		//----------------------------------------------------------------------------
		#region Selected
		[LocalizedDescription("LD_UltraWebToolbar_P_Selected")]
		[NotifyParentProperty(true)]
		[LocalizedCategory("LC_Behavior")]
		[DefaultValue(false)]
		public bool Selected 
		{
			get {
				//utilize viewstate to maintain state between postbacks
				object Temp = ViewState["C"];

				// A missing or non-bool entry counts as not selected. This is also what sibling
				// buttons read after the setter below removes their "C" entry.
				if ( !(Temp is bool) )
				{
					return false;
				}

				return (bool)Temp;
			}
			set 
			{		
				// Compared before the write, because afterwards the getter would already return
				// the new value.
				bool noChange = (value == Selected);
				ViewState["C"] = value;
				UltraWebToolbar ljTB;
				TBButtonGroup ljGrp;

				// Group membership is decided by the runtime type of Parent; the toolbar is still
				// required for any flag or sibling update.
				if ( Parent is TBButtonGroup )
				{
					ljGrp = (TBButtonGroup)this.Parent;
					ljTB = ToolBar;
					if ( !noChange && ljGrp != null && ljTB != null )
					{
						if (value == true)
						{
							// Radio-style behavior inside a group: selecting this button removes
							// the stored state of every other button in the group, so they all
							// read as unselected. The removal bypasses their setters, so their own
							// postChangeState is left as it was.
							foreach (TBarButton tlBtn in ljGrp.Buttons)
							{
								if ((TBarButton)this != tlBtn)
								{
									tlBtn.ViewState.Remove("C");
								}
							}
						}

						// Only when the toolbar's postChangeValidate is On are the group and
						// toolbar flagged On and this button's postChangeState set. For example,
						// selecting gives Checked and deselecting gives UnChecked.
						if (ljTB.postChangeValidate == PostChange.On)
						{
							ljGrp.postChangeState = ljTB.postChangeState = PostChange.On;
							postChangeState = value ? PostChange.Checked : PostChange.UnChecked ; 
						}
					}	
				}
				else if ( !noChange ) 
				{
					// A button placed directly on the toolbar has no siblings to clear. Only the
					// toolbar flag and this button's state are updated, and again only on a real
					// change.
					ljTB = ToolBar;
					if (ljTB != null && ljTB.postChangeValidate == PostChange.On)
					{
						ljTB.postChangeState = PostChange.On;
						postChangeState = value ? PostChange.Checked : PostChange.UnChecked ; 
					}
				}
			}
		}
		#endregion //Selected

		//============================================================================
		// TxPrperty
		// Set and get the text proerty. 
		//----------------------------------------------------------------------------
		#region Text
		[NotifyParentProperty(true)]
		[LocalizedDescription("LD_UltraWebToolbar_P_Text")]
		[LocalizedCategory("LC_Appearance")]
		[DefaultValue("")]
		public string Text 
		{
			get {

				object oTemp;
				oTemp = ViewState["Text"];
				if (oTemp != null)
					return (string)oTemp;

				// A missing entry reads as an empty string, never null, so ToString and Clone
				// always get a string here.
				return string.Empty;
			}
			set {
				ViewState["Text"] = value;
			}
		}
		#endregion //Text      

		#region Image
		[Editor(typeof(Infragistics.WebUI.Design.FilePathUIEditor), typeof(System.Drawing.Design.UITypeEditor))]
		[Infragistics.WebUI.Design.FileEditorType(Infragistics.WebUI.Design.FileTypes.Images)]
		[NotifyParentProperty(true)]
		[Browsable(false), LocalizedCategory("LC_Images"), LocalizedDescription("LD_UltraWebToolbar_P_Image")]
		public string Image 
		{
			// The image URL properties are thin wrappers over the matching entries of Images,
			// which is created on first access.
			get { return this.Images.DefaultImage.Url; }
			set { this.Images.DefaultImage.Url = value; }
		}
		#endregion //Image
	
		#region ResetImage()
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetImage()
		{
			// Each Reset method delegates to the matching image entry's own Reset and is hidden
			// from editor browsing.
			this.Images.DefaultImage.Reset();
		}
		#endregion // ResetImage()
	
		#region ResetDisabledImage()
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetDisabledImage()
		{
			this.Images.DisabledImage.Reset();
		}
		#endregion // ResetDisabledImage()

		#region ResetSelectedImage()
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetSelectedImage()
		{
			this.Images.SelectedImage.Reset();
		}
		#endregion // ResetSelectedImage()
		
		#region ResetHoverImage()
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetHoverImage()
		{
			this.Images.HoverImage.Reset();
		}
		#endregion // ResetHoverImage()

		#region TargetFrame
		[LocalizedCategory("LC_Behavior")]
		[LocalizedDescription("LD_UltraWebToolbar_P_TargetFrame")]
		public string TargetFrame 
		{
			get {

				object oTemp;
				oTemp = ViewState["TargetFrame"];
				if (oTemp != null)
					return (string)oTemp;

				// TargetFrame, TargetURL and ToolTip read as null when unset, unlike Text, which
				// reads as empty.
				return null;
			}
			set {
				ViewState["TargetFrame"] = value;
			}
		}
		#endregion //TargetFrame

		//============================================================================
		// TargetURL
		// Set and get the target URL. 
		//----------------------------------------------------------------------------
		#region TargetURL
		[LocalizedCategory("LC_Behavior")]
		[LocalizedDescription("LD_UltraWebToolbar_P_TargetURL")]
		public string TargetURL 
		{
			get {
				object oTemp;
				oTemp = ViewState["TargetURL"];
				if (oTemp != null)
					return (string)oTemp;

				return null;
			}
			set {
				ViewState["TargetURL"] = value;
			}
		}
		#endregion //TargetURL   
       
		#region Disabled Image
		[NotifyParentProperty(true)]
		[Editor(typeof(Infragistics.WebUI.Design.FilePathUIEditor), typeof(System.Drawing.Design.UITypeEditor))]
		[Infragistics.WebUI.Design.FileEditorType(Infragistics.WebUI.Design.FileTypes.Images)]
		[Browsable(false), LocalizedCategory("LC_Images"), LocalizedDescription("LD_UltraWebToolbar_P_DisabledImage")]
		public string DisabledImage {
			get { return this.Images.DisabledImage.Url; }
			set { this.Images.DisabledImage.Url = value; }
		}
		#endregion //Disabled Image	
       
		#region HoverImage
		[NotifyParentProperty(true)]
		[Editor(typeof(Infragistics.WebUI.Design.FilePathUIEditor), typeof(System.Drawing.Design.UITypeEditor))]
		[Infragistics.WebUI.Design.FileEditorType(Infragistics.WebUI.Design.FileTypes.Images)]
		[Browsable(false), LocalizedCategory("LC_Images"), LocalizedDescription("LD_UltraWebToolbar_P_HoverImage")]
		public string HoverImage 
		{
			get { return this.Images.HoverImage.Url; }
			set { this.Images.HoverImage.Url = value; }
		}
		#endregion //Hover Image	

		//============================================================================
		// SelectedImage
		// Set and get the image to be displayed when the button is in Selected mode.
		//----------------------------------------------------------------------------
		#region SelectedImage
		[NotifyParentProperty(true)]
		[Editor(typeof(Infragistics.WebUI.Design.FilePathUIEditor), typeof(System.Drawing.Design.UITypeEditor))]
		[Infragistics.WebUI.Design.FileEditorType(Infragistics.WebUI.Design.FileTypes.Images)]
		[Browsable(false), LocalizedCategory("LC_Images"), LocalizedDescription("LD_UltraWebToolbar_P_SelectedImage")]
		public string SelectedImage 
		{
			get { return this.Images.SelectedImage.Url; }
			set { this.Images.SelectedImage.Url = value; }
		}
		#endregion //SelectedImage   

		[TypeConverter(typeof(ExpandableObjectConverter))]
		[PersistenceMode(PersistenceMode.InnerProperty)]
		[LocalizedCategory("LC_Images"), LocalizedDescription("LD_TBarButton_P_Images")]
		[DefaultValue("")]
		[NotifyParentProperty(true), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public ButtonImageUrls Images
		{
			get
			{
				// Created lazily. The flag passed in tells the new object whether tracking is
				// already on for this button, so later URL changes are tracked as well.
				if (_images == null)
				{
					// If we are in ViewState tracking mode, this instance of a 
					// Style class should track its state
					_images = new ButtonImageUrls(this.IsTrackingViewState);
				}

				return _images;
			}
		}		
		#region ToolTip

		[LocalizedDescription("LD_UltraWebToolbar_P_ToolTip")]
		[LocalizedCategory("LC_Behavior")]
		[NotifyParentProperty(true)]
		public string ToolTip 
		{
			get 
			{
				object Temp = ViewState["ToolTip"];
				if (Temp != null)
					return (string)Temp;
				else
					return null;
			}
			set 
			{
				ViewState["ToolTip"] = value;
			}
		}
		#endregion //ToolTip

		//============================================================================
		// ImageAlign
		// Set and get the alignment mode of the image in the buttons. 
		//----------------------------------------------------------------------------
		#region ImageAlign
		[DefaultValue(ImageAlign.AbsMiddle)]
		[NotifyParentProperty(true)]
		[LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LD_UltraWebToolbar_P_ImageAlign")]
		public ImageAlign ImageAlign 
		{
			get {
				object Temp = ViewState["ImageAlign"];
				if (Temp != null)
					return (ImageAlign)Temp;
				else
					return ImageAlign.AbsMiddle;

			}
			set {
				ViewState["ImageAlign"] = value;
			}

		} 
		#endregion //ImageAlign

		//============================================================================
		// ToggleButton
		// Get or set whether or not the button cycles through down and up states.
		//----------------------------------------------------------------------------
		#region ToggleButton
		[LocalizedDescription("LD_UltraWebToolbar_P_ToggleButton")]
		[LocalizedCategory("LC_Behavior")]
		[DefaultValue(false)]
		public bool ToggleButton 
		{
			get {
				object oTemp = ViewState["ToggleButton"];
				if (oTemp == null)
					return false;
				else
					return (bool)oTemp;
			}
			set {
				ViewState["ToggleButton"] = value;
			}
		} 
		#endregion //ToggleButton

		#region TargetUrlTriggerMode
		/// <summary>
		/// Determines when a button's specified target URLs are "triggered".
		/// </summary>
		[LocalizedDescription("LD_UltraWebToolbar_P_TargetUrlTriggerMode")]
		[LocalizedCategory("LC_Behavior")]
		[DefaultValue(TargetUrlTriggerMode.OnToggleSelectOff)]
		public TargetUrlTriggerMode TargetUrlTriggerMode 
		{
			get 
			{
				object Temp = ViewState["TargetTrigger"];
				// Unset reads as OnToggleSelectOff, matching the DefaultValue attribute.
				if (Temp != null)
					return (TargetUrlTriggerMode)Temp;
				else
					return TargetUrlTriggerMode.OnToggleSelectOff;
			}
			set 
			{
				ViewState["TargetTrigger"] = value;
			}
		}
		#endregion //TargetUrlTriggerMode

		#region ITBarButton Members

		TBarButton ITBarButton.Button 
		{
			// The interface hands back the button itself.
			get {	return this;}
		}

		#endregion

		#region Protected Overrides


		protected internal override bool  HasDefaultImage
		{
			// Has*Image is true only for a non-null, non-empty URL; the Get*Image overrides below
			// return the URL exactly as stored.
			get {return  this.Image != null  && this.Image.Length > 0 ;}
		}

		
		protected internal override bool  HasHoverImage
		{
			get { return this.HoverImage != null && this.HoverImage.Length > 0;}
		}

		
		protected internal override bool  HasSelectedImage
		{
			get {return  this.SelectedImage != null && this.SelectedImage.Length > 0;}	
		}

		protected internal bool HasDisabledImage
		{
			get {return  this.DisabledImage != null && this.DisabledImage.Length > 0;}	
		}

		protected internal override string GetDefaultImage()
		{
			return this.Image;
		}

		protected internal override string GetSelectedImage()
		{
			return this.SelectedImage;
		}

		protected internal override string GetHoverImage()
		{
			return this.HoverImage;
		}

		protected internal virtual string GetDisabledImage()
		{
			return this.DisabledImage;
		}

		#endregion

		#region Style
		/// <summary>
		/// Gets or sets the default style of the TBarButton.
		/// </summary>
		[LocalizedDescription("LD_UltraWebToolbar_P_DefaultStyle")]
		[TypeConverter(typeof(ExpandableObjectConverter))]
		[PersistenceMode(PersistenceMode.InnerProperty)]
		[Editor("Infragistics.WebUI.Design.StyleEditor, Infragistics.WebUI.Design.v7.1, Version=7.1.20071.1055, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(System.Drawing.Design.UITypeEditor))]
		[NotifyParentProperty(true),DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[LocalizedCategory("LC_Appearance")]
		public Style DefaultStyle 
		{
			get 
			{
				// Created on first read, so this getter never returns null. The setter accepts
				// null, in which case the next read creates a fresh empty style.
				if (this.style == null) 
				{
					this.style = new Style();

					// If we are in ViewState tracking mode, this instance of a 
					// Style class should track its state
					if (this.IsTrackingViewState) 
					{
						((IStateManager)this.style).TrackViewState();
					}
				}

				return this.style;
			}
			set 
			{
				style = value;
			}
		}
		#endregion //DefaultStyle
		
		#region HoverStyle
		/// <summary>
		/// Gets or sets the hover style of the TBarButton.
		/// </summary>
		[LocalizedDescription("LD_UltraWebToolbar_P_HoverStyle")]
		[PersistenceMode(PersistenceMode.InnerProperty)]
		[TypeConverter(typeof(ExpandableObjectConverter))]
		[NotifyParentProperty(true)]
		[Editor("Infragistics.WebUI.Design.StyleEditor, Infragistics.WebUI.Design.v7.1, Version=7.1.20071.1055, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(System.Drawing.Design.UITypeEditor))]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[LocalizedCategory("LC_Appearance")]
		public Style HoverStyle 
		{
			get 
			{
				if (this.hoverStyle == null) 
				{
					this.hoverStyle = new Style();

					// If we are in ViewState tracking mode, this instance of a 
					// Style class should track its state
					if (this.IsTrackingViewState) 
					{
						((IStateManager)this.hoverStyle).TrackViewState();
					}
				}

				return this.hoverStyle;
			}
			set 
			{
				this.hoverStyle = value;
			}
		}
		#endregion //HoverStyle

		#region SelectedStyle
		/// <summary>
		/// Gets or sets the selected style of the TBarButton.
		/// </summary>
		[LocalizedDescription("LD_UltraWebToolbar_P_SelectedStyle")]
		[Editor("Infragistics.WebUI.Design.StyleEditor, Infragistics.WebUI.Design.v7.1, Version=7.1.20071.1055, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(System.Drawing.Design.UITypeEditor))]
		[TypeConverter(typeof(ExpandableObjectConverter))]
		[PersistenceMode(PersistenceMode.InnerProperty)]
		[NotifyParentProperty(true),DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[LocalizedCategory("LC_Appearance")]
		public Style SelectedStyle 
		{
			get 
			{
				if (this.selectedStyle == null) 
				{
					this.selectedStyle = new Style();

					// If we are in ViewState tracking mode, this instance of a 
					// Style class should track its state
					if (this.IsTrackingViewState) 
					{
						((IStateManager)this.selectedStyle).TrackViewState();
					}
				}

				return this.selectedStyle;
			}
			set 
			{
				this.selectedStyle = value;
			}
		}
		#endregion //SelectedStyle

		#region Protected Properties

		protected internal override bool  HasSelectedStyle
		{
			get 
			{
				// A style counts only if it exists and is not both IsEmpty() and lacking a
				// CssClass. So a style with only a CssClass counts, and so does one with only
				// other settings.
				return (this.selectedStyle != null) &&
					   !(this.selectedStyle.IsEmpty() && ( (this.selectedStyle.CssClass == null) || 
					    (this.selectedStyle.CssClass.Length == 0)));
			}
		} 


		protected internal override bool  HasDefaultStyle
		{
			get 
			{
				return (this.style != null) &&
					   !(this.style.IsEmpty() && ( (this.style.CssClass == null) || 
					   (this.style.CssClass.Length == 0)));
			}
		}

		protected internal override bool  HasHoverStyle
		{
			get 
			{ 
				return (this.hoverStyle != null )&&
					   !(this.hoverStyle.IsEmpty() && ( (this.hoverStyle.CssClass == null) || 
					   (this.hoverStyle.CssClass.Length == 0) ));
			}
		} 


		private string MergeWithDefaultClsName(string initialClassName)
		{
			// Null becomes an empty string. Otherwise the shared button class is prefixed unless
			// the inherited dontMergeDefaultClsName flag is set; for example, "myCls" becomes
			// "igtb_Button myCls".
			if (initialClassName == null)
			{
				return string.Empty;
			}

			if (dontMergeDefaultClsName)
			{
				return initialClassName;
			}			

			return string.Format("igtb_Button {0}", initialClassName);
		}

		protected internal override string GetDefStyleClsName()
		{			
			
			// Three outcomes, checked in order: the button's own CssClass; a class name generated
			// for the button's own class-less style, whose rules WriteDefaultStyle emits; or the
			// class name of the parent group or toolbar.
			if (this.HasDefaultStyle)
			{
				if (this.DefaultStyle.CssClass != null && this.DefaultStyle.CssClass.Length > 0)
				{
					return this.MergeWithDefaultClsName(this.DefaultStyle.CssClass);					
				}
				else
				{
					UltraWebToolbar toolBar;
					if ( Parent is TBButtonGroup ) 
					{
						TBButtonGroup grp = (TBButtonGroup)this.Parent;
						toolBar = (UltraWebToolbar)grp.Parent;
						// The generated name joins the toolbar ClientID, the group's position
						// among the toolbar items, this button's position in the group and the
						// suffix. For example, "TB1" with group 2 and button 0 gives "TB120def",
						// which is prefixed here and then passed through the group's own merge.
						// The casts require the group's parent to be the toolbar.
						return grp.MergeWithDefaultClsName(this.MergeWithDefaultClsName(toolBar.ClientID + toolBar.Items.Index(grp) + grp.Buttons.Index(this) + "def"));
					}
					else
					{
						toolBar = (UltraWebToolbar)Parent;
						// Directly on the toolbar only the item position is used. For example,
						// "TB1" and 3 give "igtb_Button TB13def" unless prefixing is turned off.
						return this.MergeWithDefaultClsName(toolBar.ClientID + toolBar.Items.Index(this) + "def");
					}
					
				}
				 

			}

			// Without a style of its own, the button inherits the parent's class name, still
			// passed through its own prefixing.
			if ( Parent is TBButtonGroup ) 
			{
				return this.MergeWithDefaultClsName(((TBButtonGroup)Parent).GetDefStyleClsName());
			}			
			else
			{
				return this.MergeWithDefaultClsName(((UltraWebToolbar)Parent).GetDefStyleClsName());
			}
		}
		
		protected internal override string GetHovStyleClsName()
		{
			// Same three-way choice as GetDefStyleClsName, with the "hov" suffix for the generated
			// name.
			if (this.HasHoverStyle)
			{
				if (this.HoverStyle.CssClass != null && this.HoverStyle.CssClass.Length > 0)
				{
					return this.MergeWithDefaultClsName(this.HoverStyle.CssClass);					
				}
				else
				{
					UltraWebToolbar toolBar;
					if ( Parent is TBButtonGroup ) 
					{
						TBButtonGroup grp = (TBButtonGroup)this.Parent;
						toolBar = (UltraWebToolbar)grp.Parent;
						return grp.MergeWithDefaultClsName(this.MergeWithDefaultClsName(toolBar.ClientID + toolBar.Items.Index(grp) + grp.Buttons.Index(this) + "hov"));
					}
					else
					{
						toolBar = (UltraWebToolbar)Parent;
						return this.MergeWithDefaultClsName(toolBar.ClientID + toolBar.Items.Index(this) + "hov");
					}
					
				}
			}

			if ( Parent is TBButtonGroup ) 
			{
				return this.MergeWithDefaultClsName(((TBButtonGroup)Parent).GetHovStyleClsName());
			}			
			else
			{
				return  this.MergeWithDefaultClsName(((UltraWebToolbar)Parent).GetHovStyleClsName());
			}
		}
		
		protected internal override string GetSelStyleClsName()
		{
			// Same three-way choice as GetDefStyleClsName, with the "sel" suffix for the generated
			// name.
			if (this.HasSelectedStyle)
			{
				if (this.SelectedStyle.CssClass != null && this.SelectedStyle.CssClass.Length > 0)
				{
					return this.MergeWithDefaultClsName(this.SelectedStyle.CssClass);					
				}
				else
				{
					UltraWebToolbar toolBar;
					if ( Parent is TBButtonGroup ) 
					{
						TBButtonGroup grp = (TBButtonGroup)this.Parent;
						toolBar = (UltraWebToolbar)grp.Parent;
						return grp.MergeWithDefaultClsName(this.MergeWithDefaultClsName(toolBar.ClientID + toolBar.Items.Index(grp) + grp.Buttons.Index(this) + "sel"));
					}
					else
					{
						toolBar = (UltraWebToolbar)Parent;
						return this.MergeWithDefaultClsName(toolBar.ClientID + toolBar.Items.Index(this) + "sel");
					}
				}
			}

			if ( Parent is TBButtonGroup ) 
			{
				return this.MergeWithDefaultClsName(((TBButtonGroup)Parent).GetSelStyleClsName());
			}			
			else
			{
				return this.MergeWithDefaultClsName(((UltraWebToolbar)Parent).GetSelStyleClsName());
			}
		}

		

		protected internal override string WriteDefaultStyle(ToolBarRendererBase renderer, string newline)
		{
			// The image directory is resolved from the toolbar's settings and handed to the
			// renderer for any image references in the style rules.
			string resDir = Infragistics.WebUI.Shared.Util.ClientScript.ResolveImageDirectory(ToolBar.rp.ImageDirectory, ToolBar);
			// Rules are emitted only when the button has its own style without a CssClass, which
			// is exactly the case where GetDefStyleClsName generates a class name; otherwise an
			// empty string is returned.
			if (this.HasDefaultStyle && ( (this.DefaultStyle.CssClass == null) || 
				(this.DefaultStyle.CssClass.Length == 0)))
			{
				// IsRenderingButton is set only around the default style's output and is reset
				// right after it.
				renderer.IsRenderingButton = true;
				string str = renderer.writeStyles(this.DefaultStyleMerged, newline, resDir);
				renderer.IsRenderingButton = false; 
				return str;

			}
			return "";
		}

		protected internal override string WriteSelectedStyle(ToolBarRendererBase renderer, string newline)
		{
			string resDir = Infragistics.WebUI.Shared.Util.ClientScript.ResolveImageDirectory(ToolBar.rp.ImageDirectory, ToolBar);
			// Same condition as WriteDefaultStyle, paired with the generated "sel" class name, but
			// without the IsRenderingButton flag.
			if (this.HasSelectedStyle && ( (this.SelectedStyle.CssClass == null) || 
				(this.SelectedStyle.CssClass.Length == 0)))
			{
				return renderer.writeStyles(this.SelectedStyleMerged, newline, resDir);					

			}
			return "";
		}
		
		protected internal override string WriteHoverStyle(ToolBarRendererBase renderer, string newline)
		{
			string resDir = Infragistics.WebUI.Shared.Util.ClientScript.ResolveImageDirectory(ToolBar.rp.ImageDirectory, ToolBar);
			// Same condition as WriteDefaultStyle, paired with the generated "hov" class name, but
			// without the IsRenderingButton flag.
			if (this.HasHoverStyle && ( (this.HoverStyle.CssClass == null) || 
				(this.HoverStyle.CssClass.Length == 0)))
			{
				return renderer.writeStyles(this.HoverStyleMerged, newline, resDir);					

			}
			return "";
		}

		#endregion

		#region Private properties
		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		internal Style DefaultStyleMerged
		{
			get 
			{
				
				// Builds a new Style on every read. The button's own style is copied first, with
				// TextAlign assigned separately after CopyFrom, and the result is then merged with
				// the toolbar's DefaultStyle.
				Style newStyle = new Style();
				
				if (this.HasDefaultStyle)
				{
					newStyle.CopyFrom(this.DefaultStyle);
					newStyle.TextAlign = this.DefaultStyle.TextAlign;
				}

				newStyle.MergeWith(ToolBar.DefaultStyle);
				
				return newStyle;
			}
		}
		

		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		internal Style HoverStyleMerged
		{
			get 
			{
				
				Style newStyle = new Style();
				
				// Hover starts from the button's hover style, merges in the button's default style
				// with the true flag, and finally merges the toolbar's merged hover style. With no
				// hover style of its own, only the toolbar's merged hover style contributes.
				if (this.HasHoverStyle)
				{
					newStyle.CopyFrom(this.HoverStyle);
					newStyle.TextAlign = this.HoverStyle.TextAlign;
					if (this.HasDefaultStyle)
					{
						newStyle.MergeWith(this.DefaultStyle,true);
					}
				}

				newStyle.MergeWith(ToolBar.HoverStyleMerged);
				
				return newStyle;
			}
		}

		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		internal Style SelectedStyleMerged
		{
			get 
			{
				
				Style newStyle = new Style();
				
				if (this.HasSelectedStyle)
				{
					newStyle.CopyFrom(this.SelectedStyle);
					newStyle.TextAlign = this.SelectedStyle.TextAlign;
					if (this.HasDefaultStyle)
					{
						newStyle.MergeWith(this.DefaultStyle,true);
					}
				}

				// Unlike the hover case, the toolbar's merged selected style is merged with the
				// true flag.
				newStyle.MergeWith(ToolBar.SelectedStyleMerged,true);
				
				return newStyle;
			}
		}	
		#endregion
		#region Visible
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
		[NotifyParentProperty(true)]
		[LocalizedCategory("LC_Appearance")]
		[PersistenceMode(PersistenceMode.Attribute)]
		[DefaultValue(true)]
		[LocalizedDescription("LD_UltraWebToolbar_Button_P_Visible")]
		public bool Visible 
		{
			get 
			{
				// Stored inverted: a missing entry means visible, and only hiding stores false, so
				// a visible button keeps no entry at all.
				object Temp = ViewState["Viz"];
				return (Temp == null);
			}
			set 
			{
				// With no toolbar, the value is stored as given. With a toolbar, a real change is
				// first offered to OnVisibleChanging, and a false result drops the change.
				bool VizHasChanged = true;
				if (null != ToolBar)
				{
					bool prev = ViewState["Viz"] == null;
					if (prev != value)
					{
						VizHasChanged = ToolBar.OnVisibleChanging(this, value);
					}
				}
				if (VizHasChanged)
				{
					ViewState["Viz"] = (value == true ?  null : (object)false);
				}
			}
		}
		#endregion

		#region Clone, ViewState

		public object Clone()
		{
			// The style getters create styles on demand, so each check passes. The clone therefore
			// always receives three new Style objects copied from this button's styles, none
			// shared with it.
			TBarButton tbb = (TBarButton)base.Clone();

			if (this.DefaultStyle != null )
			{
				tbb.DefaultStyle = new Infragistics.WebUI.UltraWebToolbar.Style();
				tbb.DefaultStyle.CopyFrom( this.DefaultStyle );
			};
			if (this.SelectedStyle != null )
			{
				tbb.SelectedStyle = new Infragistics.WebUI.UltraWebToolbar.Style();
				tbb.SelectedStyle.CopyFrom( this.SelectedStyle );
			};
			if (this.HoverStyle != null )
			{
				tbb.HoverStyle = new Infragistics.WebUI.UltraWebToolbar.Style();
				tbb.HoverStyle.CopyFrom( this.HoverStyle );
			};

			// String.Copy gives the clone its own string instances. Text never reads as null, so
			// its copy branch is always taken.
			tbb.DisabledImage	= ( this.DisabledImage != null )	? 
				String.Copy( this.DisabledImage )	: null;
			tbb.HoverImage	= ( this.HoverImage != null )	? 
				String.Copy( this.HoverImage )	: null;
			tbb.Image		= ( this.Image != null )			? 
				String.Copy( this.Image )		: null;
			tbb.SelectedImage = ( this.SelectedImage != null )?
				String.Copy( this.SelectedImage ) : null;
			tbb.TargetFrame = this.TargetFrame != null		?
				String.Copy( this.TargetFrame ) : null;
			tbb.TargetURL	= this.TargetURL != null		?
				String.Copy( this.TargetURL ) : null;
			tbb.Text		= this.Text != null				?
				String.Copy( this.Text ) : null;
			tbb.ToolTip		= this.ToolTip != null			?
				String.Copy( this.ToolTip ) : null;
			
			tbb.Tag			= this.Tag;
			// Enabled and Selected go through the clone's own setters, so the toolbar check and
			// the group sibling clearing apply to the clone too.
			tbb.Enabled		= this.Enabled;
			tbb.ImageAlign	= this.ImageAlign;
			tbb.Selected	= this.Selected;
			tbb.TabIndex    = this.TabIndex;
			tbb.AutoPostBack = this.AutoPostBack;
			tbb.AccessKey = this.AccessKey;
			
			return tbb;
		}

		public override string ToString()
		{
			// For example, Text "Save" gives Button ("Save").
			return "Button (\"" + this.Text + "\")";
		}


		//============================================================================
		// IsTrackingViewState
		// IStateManger.
		//----------------------------------------------------------------------------
		bool System.Web.UI.IStateManager.IsTrackingViewState 
		{
			// Exposes the inherited tracking flag through the interface.
			get {return IsTrackingViewState;}
		}

		//============================================================================
		// LoadViewState
		// IStateManger
		//----------------------------------------------------------------------------
		void System.Web.UI.IStateManager.LoadViewState(object savedState) 
		{ 
			// Accepts null or an array of exactly five slots in this order: item state, default
			// style, selected style, hover style, images. Any other length throws
			// ArgumentException.
			object[] states = null;
			object toolBarItemState = null;
			if (savedState != null) 
			{
				states = (object[])savedState;
				if (states.Length != 5)
					throw new System.ArgumentException(SR.GetString("LE_V2_Exception_3"));

				toolBarItemState = states[0];
			}
		
			// The base item state is loaded even when nothing was saved, with null. Each style is
			// loaded only from a non-null slot, and reading the property creates the style on
			// demand.
			LoadViewState(toolBarItemState);
			if (states != null && states[1] != null)
				((IStateManager)DefaultStyle).LoadViewState(states[1]);
			if (states != null && states[2] != null)
				((IStateManager)SelectedStyle).LoadViewState(states[2]);
			if (states != null && states[3] != null)
				((IStateManager)HoverStyle).LoadViewState(states[3]);
            if (states != null && states[4] != null)
                ((IStateManager)this.Images).LoadViewState(states[4]);
		}

		//============================================================================
		// SaveViewState
		// IStateManager
		//----------------------------------------------------------------------------
		object System.Web.UI.IStateManager.SaveViewState() 
		{ 
			object toolbarItemState = null; 
			object styleState = null;
			object selectedStyleState = null;
			object hoverStyleState = null;
            object imagesState = null;

			toolbarItemState	= SaveViewState();
			// Styles are saved only when they count under Has*Style, so an empty style leaves its
			// slot null.
			if (HasDefaultStyle) 
				styleState		= ((IStateManager)DefaultStyle).SaveViewState();
			if (HasSelectedStyle)
				selectedStyleState = ((IStateManager)SelectedStyle).SaveViewState();
			if (HasHoverStyle)
				hoverStyleState = ((IStateManager)HoverStyle).SaveViewState();
            if (this._images != null)
            {
                // The images are marked dirty before saving, so their state is written whenever
                // the Images object exists.
                this._images.SetDirty();
                imagesState = ((IStateManager)this.Images).SaveViewState();
            }
			// Returns null when every slot is empty, which LoadViewState accepts. Otherwise the
			// slot order must match the order LoadViewState reads.
			if (toolbarItemState != null  || styleState != null ||
				selectedStyleState != null || hoverStyleState != null || imagesState != null)
			{
				object[] states = new object[5];
				states[0] = toolbarItemState;
				states[1]= styleState;
				states[2] = selectedStyleState;
				states[3] = hoverStyleState;
                states[4] = imagesState;
				
				return states;
			}
			else
				return null;
		}

		//============================================================================
		// TrackViewState
		// IStateManager
		//----------------------------------------------------------------------------
		void System.Web.UI.IStateManager.TrackViewState() 
		{
			// Only sub-objects that already exist start tracking here. Ones created later start
			// tracking through the IsTrackingViewState checks in their getters.
			TrackViewState();
			if (this.style != null) 
				((IStateManager)DefaultStyle).TrackViewState();
			if (this.selectedStyle != null)
				((IStateManager)SelectedStyle).TrackViewState();
			if (this.hoverStyle != null)
				((IStateManager)HoverStyle).TrackViewState();
            if (this._images != null)
                ((IStateManager)this.Images).TrackViewState();
		}


		#endregion


	}
}
