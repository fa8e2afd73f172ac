/*
 * Represents one toolbar button whose settings (text, images, link target, flags) live in
 * ViewState and whose default, hover and selected Style objects are created on demand and saved as
 * separate state. The Selected setter works with the parent button group and the toolbar:
 * selecting a grouped button clears the others, and the toolbar's post-change flags are updated.
 * Each style class name is the style's own CssClass, a name built from the toolbar's ClientID,
 * item indexes and a suffix, or the parent group's or toolbar's name when the button has no such
 * style. The Write*Style methods render merged styles only when a class name has to be generated.
 * IStateManager saves a four-slot array (base state, default, selected, hover) that LoadViewState
 * expects back in the same order.
 */
using System;
using System.Web.UI;
using System.ComponentModel;
using System.Web.UI.WebControls;

namespace Infragistics.WebUI.UltraWebToolbar
	{
	public class TBarButton : TBFocusable, IStateManager, ITBarButton
	{

		//
		// floating style variables ***************
		//
		internal Style	style			= null;
		/// <summary>
		/// These backing fields stay null until the matching property getter creates a Style. The
		/// Has*Style checks read these fields directly, so asking whether a style exists never
		/// creates one.
		/// </summary>
		internal Style	hoverStyle		= null;
		internal Style	selectedStyle   = null;

		/// <summary>
		/// Created in Initialize for ButtonEvent, so every constructor must call Initialize before
		/// the factory is used.
		/// </summary>
		protected EventFactory	eventFactory;
		

		/// <summary>
		/// Unlike the text constructor, this one does not start view-state tracking itself.
		/// </summary>
		public TBarButton() {
			Initialize();
		}

        		
		/// <summary>
		/// Tracking starts before Text is assigned, so the text is set while tracking is already
		/// on.
		/// </summary>
		public TBarButton(string text) {
			TrackViewState();
			Text = text;
			Initialize();
		}

        /// <summary>
		/// Common initialization code called by the contructors.
		/// </summary>
		private void Initialize () {
			// Instantiate EventFactory to be used by this class
			eventFactory = EventFactory.CreateFactory(typeof(ButtonEvent));
		}



        #region Properties

		/// <summary>
		/// Goes through the Selected setter, so group clearing and post-change flags apply exactly
		/// as for a direct assignment.
		/// </summary>
		public void Pressed(bool state) {
			Selected = state;
		}

		[
		LocalizedCategory("LC_Behavior"),
		LocalizedDescription("LD_UltraWebToolbar_P_Button_AutoPostback"), 
		DefaultValue(true),
		NotifyParentProperty (true)
		]
		public bool AutoPostBack {
			get {
                // With no stored value the button posts back by default.
                object flag = ViewState["AutoPost"];
                return (flag != null) ? (bool)flag : true;
			}
			set {
				ViewState["AutoPost"] = value;
                // Only turning AutoPostBack off notifies the toolbar; setting it to true just
                // stores the value. The notification is skipped before tracking starts or while
                // the button has no toolbar.
                if (!value)
                {
                    // we need the server to know that the value of dirtyServer is true
                    // so that it can execute the JavaScript that performs a postback
                    if (IsTrackingViewState && ToolBar != null)
                    {
                        ToolBar.HandleDirtyFlags(false, true);
                    }
                }
            }
		}

		[
		LocalizedCategory("LC_Behavior"),
		NotifyParentProperty(true),
		LocalizedDescription("LD_UltraWebToolbar_P_Enabled"),
		DefaultValue(true)		
		]
		public bool Enabled {
			get {
                object flag = ViewState["Enabled"];
                return (flag != null) ? (bool)flag : true;
			}
			set {
                UltraWebToolbar toolbar = this.ToolBar;
                // Enabling a button on a disabled toolbar throws, unless the toolbar has not yet
                // initialized or is sited in design mode. Disabling never throws. Example: the
                // toolbar is initialized, not in a designer, and has Enabled false; setting this
                // to true throws, while setting it to false is stored.
                if (toolbar != null && (!toolbar.HasNotInitialized)               && value && (toolbar.Enabled == false)              )
                {
                    if (toolbar.Site == null || !toolbar.Site.DesignMode)
                    {
                        throw new InvalidOperationException(SR.GetString("LE_V2_EnableItemOnDisabledToolBar"));
                    }
                }
				// Reached only when the check above did not throw, so a rejected value leaves the
				// old one in place.
				ViewState["Enabled"] = value;					
			}
		}

		/// <summary>
		/// saves the current value of Enabled and makes it false so that the button is disabled
		/// </summary>
		internal void SaveEnabled()
		{
			// The current Enabled value is kept under its own key and then cleared through the
			// setter. Passing false never triggers the setter's exception. Calling this twice
			// overwrites the saved value with false, so a later LoadEnabled restores false.
			ViewState["oldEnabled"] = Enabled;
			Enabled = false;
		}

		/// <summary>
		/// in the end update the boolean values back from the values saved
		/// </summary>
		internal void LoadEnabled()
		{
			// The value is written back straight into ViewState, not through the Enabled setter,
			// so restoring true works even when the toolbar is disabled.
			object res = ViewState["oldEnabled"];
			if (res != null)
			{
				ViewState["Enabled"] = (bool)res;
				// Clears the saved value, so a second LoadEnabled finds null and changes nothing.
				ViewState["oldEnabled"] = null;
			}
		}

		[
		LocalizedCategory("LC_Behavior"),
		NotifyParentProperty(true),
		LocalizedDescription("LD_UltraWebToolbar_P_Selected"),
		DefaultValue(false)
		]
		public bool Selected {
			get {
				// Stored under the key "C"; anything that is not a bool reads as not selected.
				object flag = ViewState["C"];
				return (flag is bool) ? (bool)flag : false;
			}
			set {
				bool updateNeeded;
				// Compared before storing, so reassigning the same value does not touch the group
				// or the post-change flags.
				updateNeeded = (value != this.Selected);
				ViewState["C"] = value;
				UltraWebToolbar toolbar;

				// Inside a button group, selecting one button unselects its siblings. Deselecting
				// leaves the siblings as they are.
				if (Parent is TBButtonGroup) 
				{
					TBButtonGroup btnGroup = (TBButtonGroup) Parent;
					toolbar = ToolBar;
					// Nothing beyond storing the value happens when the value did not change or
					// the button is not attached to a toolbar.
					if (updateNeeded && btnGroup != null && toolbar != null) 
					{
						if (value) 
						{
							// clear it for the rest of the buttons in the group
							foreach (TBarButton btn in btnGroup.Buttons) 
							{
								if (btn != this) 
								{
									// Removing the key makes the sibling read false without
									// running its setter, so siblings get no post-change state of
									// their own.
									btn.ViewState.Remove("C");
								}
							}
						}
						// Post-change state is recorded only when the toolbar has post-change
						// validation on. The group and the toolbar are marked On, and the button
						// records whether it became selected or unselected.
						if (toolbar.postChangeValidate == PostChange.On)
						{
							btnGroup.postChangeState = toolbar.postChangeState = PostChange.On;
							postChangeState = (value) ? PostChange.ButtonSelected : PostChange.ButtonUnselected;
						}
					}
				}
				else // not in button group, check for button selection state change
				{
					// Outside a group only this button and the toolbar are marked, and only when
					// the value actually changed.
					if (updateNeeded)
					{
						toolbar = ToolBar;
						if (toolbar != null)
						{
							if (toolbar.postChangeValidate == PostChange.On)
							{
								toolbar.postChangeState = PostChange.On;
								postChangeState = (value) ? PostChange.ButtonSelected : PostChange.ButtonUnselected;
							}
						}
					}
				}
			}
		}

		[
		LocalizedCategory("LC_Appearance"),
		DefaultValue(""),
		LocalizedDescription("LD_UltraWebToolbar_P_Text"),
		NotifyParentProperty(true)
		]
		public string Text {
			get {
                object text = ViewState["Text"];
                // Text defaults to an empty string, while the image, target and tooltip properties
                // below default to null.
                return (text != null) ? (string)text : String.Empty;
			}
			set {
				ViewState["Text"] = value;
			}
		}

		[
		LocalizedCategory("LC_Images"),
		Editor(typeof(Infragistics.WebUI.Design.FilePathUIEditor), typeof(System.Drawing.Design.UITypeEditor)),
		LocalizedDescription("LD_UltraWebToolbar_P_Image"),
		Infragistics.WebUI.Design.FileEditorType(Infragistics.WebUI.Design.FileTypes.Image),
		NotifyParentProperty(true)
		]
		public string Image {
			get {
				object tag = ViewState["Image"];
				if (tag != null) {
					return (string)tag;
				} else {
                    return null;
				}
			}
			set {
				ViewState["Image"] = value;
			}
		}

		[
		LocalizedCategory("LC_Behavior"),		
		LocalizedDescription("LD_UltraWebToolbar_P_TargetFrame")
		]
		public string TargetFrame {
			get {
                object tgtFrm = ViewState["TargetFrame"];
                return tgtFrm != null ? (string)tgtFrm : null;
			}
			set {
				ViewState["TargetFrame"] = value;
			}
		}

		[
		LocalizedCategory("LC_Behavior"),		
		LocalizedDescription("LD_UltraWebToolbar_P_TargetURL")
		]
		public string TargetURL {
			get {
                object rel = ViewState["TargetURL"];
                return rel != null ? (string)rel : null;
			}
			set {
				ViewState["TargetURL"] = value;
			}
		}

		[
		LocalizedCategory("LC_Images"),
		Editor(typeof(Infragistics.WebUI.Design.FilePathUIEditor), typeof(System.Drawing.Design.UITypeEditor)),
		LocalizedDescription("LD_UltraWebToolbar_P_DisabledImage"),
		Infragistics.WebUI.Design.FileEditorType(Infragistics.WebUI.Design.FileTypes.Image),
		NotifyParentProperty(true)
		]
		public string DisabledImage {
			get {
                object tag = ViewState["DisabledImage"];
                return tag != null ? (string)tag : null;
			}
			set {
				ViewState["DisabledImage"] = value;
			}
		}

		[
		LocalizedCategory("LC_Images"),
		Editor(typeof(Infragistics.WebUI.Design.FilePathUIEditor), typeof(System.Drawing.Design.UITypeEditor)),
		LocalizedDescription("LD_UltraWebToolbar_P_HoverImage"),
		Infragistics.WebUI.Design.FileEditorType(Infragistics.WebUI.Design.FileTypes.Image),
		NotifyParentProperty(true)
		]
		public string HoverImage {
			get {
                object tag = ViewState["HoverImage"];
                return tag != null ? (string)tag : null;
			}
			set {
				ViewState["HoverImage"] = value;
			}
		}

		[
		LocalizedCategory("LC_Images"),
		Editor(typeof(Infragistics.WebUI.Design.FilePathUIEditor), typeof(System.Drawing.Design.UITypeEditor)),
		LocalizedDescription("LD_UltraWebToolbar_P_SelectedImage"),
		Infragistics.WebUI.Design.FileEditorType(Infragistics.WebUI.Design.FileTypes.Image),
		NotifyParentProperty(true)
		]
		public string SelectedImage {
			get {
                object tag = ViewState["SelectedImage"];
                return tag != null ? (string)tag : null;
			}
			set {
				ViewState["SelectedImage"] = value;
			}
		}

		[
		LocalizedCategory("LC_Behavior"),
		LocalizedDescription("LD_UltraWebToolbar_P_ToolTip")
		]
		public string ToolTip {
			get {
                object tag = ViewState["ToolTip"];
                return tag != null ? (string)tag : null;
			}
			set {
				ViewState["ToolTip"] = value;
			}
		}

		[
		LocalizedCategory("LC_Appearance"),
		DefaultValue(System.Web.UI.WebControls.ImageAlign.AbsMiddle),
		NotifyParentProperty(true),
		LocalizedDescription("LD_UltraWebToolbar_P_ImageAlign")
		]
		public System.Web.UI.WebControls.ImageAlign ImageAlign {
			get {
                object tag = ViewState["ImageAlign"];
                // Without a stored value the image is aligned AbsMiddle.
                return (tag != null) ? (System.Web.UI.WebControls.ImageAlign)tag : System.Web.UI.WebControls.ImageAlign.AbsMiddle;
			}
			set {
				ViewState["ImageAlign"] = value;
			}
		}

        
        [
        LocalizedCategory("LC_Behavior"),
        DefaultValue(false),
        LocalizedDescription("LD_UltraWebToolbar_P_ToggleButton")
		]
        public bool ToggleButton
        {
            get
            {
                object tag = ViewState["ToggleButton"];
                // Reads false when nothing is stored.
                return tag != null && (bool)tag;
            }
            set
            {
                ViewState["ToggleButton"] = value;
            }
        }

        #endregion Properties		
        #region ITBButtonMembers
		/// <summary>
		/// The explicit interface member hands back this button itself.
		/// </summary>
		TBarButton ITBarButton.Button {
			get {
				return this;
			}
		}

		/// <summary>
		/// An empty string counts as no image, just like null; the same rule holds for the hover,
		/// selected and disabled images.
		/// </summary>
		protected		internal  override bool			HasDefaultImage {
			get {
                return (this.Image != null && this.Image.Length > 0);
			}
		}

        protected internal override bool HasHoverImage
        {
            get
            {
                return (this.HoverImage != null && this.HoverImage.Length > 0);
            }
        }

        protected internal override bool HasSelectedImage
        {
            get
            {
                return (this.SelectedImage != null && this.SelectedImage.Length > 0);
            }
        }

        /// <summary>
        /// Unlike the other image checks, this one does not override a base member, and
        /// GetDisabledImage below is declared here as virtual.
        /// </summary>
        protected internal bool HasDisabledImage
        {
            get
            {
                return (this.DisabledImage != null && this.DisabledImage.Length > 0);
            }
        }

        protected internal override string GetDefaultImage() {
            return this.Image;
		}

		protected internal override string GetSelectedImage() {
            return this.SelectedImage;
		}

		protected internal override string GetHoverImage() {
            return this.HoverImage;
		}

		protected internal virtual string GetDisabledImage() {
            return this.DisabledImage;
		}

	

        #region StyleMembers


        /// <summary>
        /// This shows the style of the button when it is in the Default State.
        /// </summary>

        [NotifyParentPropertyAttribute(true), LocalizedCategory("LC_Appearance"), Editor("Infragistics.WebUI.Design.StyleEditor, Infragistics.WebUI.Design.v5.3, Version=5.3.20053.1057, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(System.Drawing.Design.UITypeEditor)), DesignerSerializationVisibility(DesignerSerializationVisibility.Content), TypeConverter(typeof(ExpandableObjectConverter)), PersistenceMode(PersistenceMode.InnerProperty), LocalizedDescription("LD_UltraWebToolbar_P_DefaultStyle")]
        public Style DefaultStyle
        {
            get
            {
                // A style created after tracking has started begins tracking at once, so changes
                // made to it are included when state is saved. Styles that exist earlier start
                // tracking in TrackViewState.
                if (style == null)
                {
                    style = new Style();
                    if (IsTrackingViewState)
                    {
                        ((IStateManager)style).TrackViewState();
                    }
                }
                return (style);
            }
            set
            {
                // An assigned style is stored as given; this setter does not start tracking on it.
                style = value;
            }
        }

        /// <summary>
        /// This shows the style of the button when hovered on.
        /// </summary>

        [LocalizedDescription("LD_UltraWebToolbar_P_HoverStyle"), TypeConverter(typeof(ExpandableObjectConverter)), NotifyParentPropertyAttribute(true), LocalizedCategory("LC_Appearance"), Editor("Infragistics.WebUI.Design.StyleEditor, Infragistics.WebUI.Design.v5.3, Version=5.3.20053.1057, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(System.Drawing.Design.UITypeEditor)), DesignerSerializationVisibility(DesignerSerializationVisibility.Content), PersistenceMode(PersistenceMode.InnerProperty)]
        public Style HoverStyle
        {
            get
            {
                if (hoverStyle == null)
                {
                    hoverStyle = new Style();
                    if (IsTrackingViewState)
                    {
                        ((IStateManager)hoverStyle).TrackViewState();
                    }
                }
                return (hoverStyle);
            }
            set
            {
                hoverStyle = value;
            }
        }

        /// <summary>
        /// This shows the style of the button when it is pressed / selected.
        /// </summary>

        [LocalizedDescription("LD_UltraWebToolbar_P_SelectedStyle"), LocalizedCategory("LC_Appearance"), NotifyParentPropertyAttribute(true), TypeConverter(typeof(ExpandableObjectConverter)), Editor("Infragistics.WebUI.Design.StyleEditor, Infragistics.WebUI.Design.v5.3, Version=5.3.20053.1057, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(System.Drawing.Design.UITypeEditor)), DesignerSerializationVisibility(DesignerSerializationVisibility.Content), PersistenceMode(PersistenceMode.InnerProperty)]
        public Style SelectedStyle
        {
            get
            {
                if (selectedStyle == null)
                {
                    selectedStyle = new Style();
                    if (IsTrackingViewState)
                    {
                        ((IStateManager)selectedStyle).TrackViewState();
                    }
                }
                return (selectedStyle);
            }
            set
            {
                selectedStyle = value;
            }
        }

		protected internal override bool HasSelectedStyle {
			get {
				if (selectedStyle != null) {
					// A selected style counts as present when it is not empty or has a non-empty
					// CssClass. The default and hover checks below use the same rule.
					if (!selectedStyle.IsEmpty() || (selectedStyle.CssClass != null && selectedStyle.CssClass.Length > 0)) {
						return true;
					}
				}

				return false;
			}
		}

		protected internal override bool HasDefaultStyle {
			get {
				if (style != null) {
					if (!style.IsEmpty() || (style.CssClass != null && style.CssClass.Length > 0)) {
						return true;
					}
				}

				return false;
			}
		}

		protected internal override bool HasHoverStyle {
			get {
				if (hoverStyle != null) {
					if (!hoverStyle.IsEmpty() || (hoverStyle.CssClass != null && hoverStyle.CssClass.Length > 0)) {
						return true;
					}
				}

				return false;
			}
		}

		/// <summary>
		/// An explicit CssClass wins. Otherwise a name is built from the toolbar ClientID, the item
		/// index and the suffix "def". Example: a button at item index 3 on a toolbar with ClientID
		/// "Tb" gives "Tb3def"; inside a group at index 2, button index 0 gives "Tb20def".
		/// </summary>
		protected internal override string GetDefStyleClsName() {
			if (HasDefaultStyle) {
				if (this.DefaultStyle.CssClass != null && this.DefaultStyle.CssClass.Length > 0 ) return this.DefaultStyle.CssClass;
                if (this.Parent is TBButtonGroup) {	//generate class
			        TBButtonGroup group = (TBButtonGroup) this.Parent;
                    // Inside a group the toolbar is taken as the group's Parent, and the group's
                    // index is followed by the button's index within the group.
                    UltraWebToolbar tbar = (UltraWebToolbar) group.Parent;
                    return tbar.ClientID + tbar.Items.Index(group) + group.Buttons.Index(this) + "def";
                } else {
                    //generate class
                    UltraWebToolbar toolbar = (UltraWebToolbar)Parent;
                    return toolbar.ClientID + toolbar.Items.Index(this) + "def";
                }
			} else {
                //if button doesnt have default style, use parent group/toolbar style
                if (Parent is TBButtonGroup) {
                    // Without a default style the button uses its parent group's or toolbar's
                    // class name. The hover and selected methods below fall back the same way.
                    return ((TBButtonGroup)(Parent)).GetDefStyleClsName();
                } else {
                    return ((UltraWebToolbar)Parent).GetDefStyleClsName();
                }
			}
		}

		/// <summary>
		/// Uses the same naming rule as GetDefStyleClsName, with the suffix "hov".
		/// </summary>
		protected internal override string GetHovStyleClsName() {
			if (HasHoverStyle) {
				if (this.HoverStyle.CssClass != null && this.HoverStyle.CssClass.Length > 0 ) return this.HoverStyle.CssClass;
				if (this.Parent is TBButtonGroup) {	//generate class
			        TBButtonGroup group = (TBButtonGroup) this.Parent;
                    UltraWebToolbar tbar = (UltraWebToolbar) group.Parent;
                    return tbar.ClientID + tbar.Items.Index(group) + group.Buttons.Index(this) + "hov";
                } else {
                    //generate class
			        UltraWebToolbar toolbar = (UltraWebToolbar) Parent;
			        return toolbar.ClientID + toolbar.Items.Index(this) + "hov";
                }                
			} else {
                //if button doesnt have hover style, use parent group/toolbar style
                if (Parent is TBButtonGroup) {
                    return ((TBButtonGroup)(Parent)).GetHovStyleClsName();
                } else {
                    return ((UltraWebToolbar)Parent).GetHovStyleClsName();
                }
			}
		}

		/// <summary>
		/// Uses the same naming rule as GetDefStyleClsName, with the suffix "sel".
		/// </summary>
		protected internal override string GetSelStyleClsName() {
            if (HasSelectedStyle) {
                if (SelectedStyle.CssClass != null && SelectedStyle.CssClass.Length > 0) return SelectedStyle.CssClass;

                if (this.Parent is TBButtonGroup) {	//generate class
					TBButtonGroup group = (TBButtonGroup) this.Parent;
					UltraWebToolbar tbar = (UltraWebToolbar) group.Parent;
					return tbar.ClientID + tbar.Items.Index(group) + group.Buttons.Index(this) + "sel";
				} else {
                    //generate class
					UltraWebToolbar toolbar = (UltraWebToolbar) Parent;
					return toolbar.ClientID + toolbar.Items.Index(this) + "sel";
				}
            }
            else {
                //if button doesnt have selected style, use parent group/toolbar style
                if (Parent is TBButtonGroup) {
                    return ((TBButtonGroup)(Parent)).GetSelStyleClsName();
                } else {
                    return ((UltraWebToolbar)Parent).GetSelStyleClsName();
                }
            }
        }

		protected internal override string WriteDefaultStyle(ToolBarRendererBase renderer, string newline) {

            // The image directory is resolved from the toolbar even when nothing is written, so
            // ToolBar must be set before this is called.
            string imageDir = Infragistics.WebUI.Shared.Util.ClientScript.ResolveImageDirectory(ToolBar.rp.ImageDirectory, ToolBar);
			if (HasDefaultStyle) {				
				// Styles are written only when the class name has to be generated. With an
				// explicit CssClass, or with no style at all, this returns an empty string.
				if (DefaultStyle.CssClass == null || DefaultStyle.CssClass.Length <= 0) {
                    Style tempStyle = DefaultStyleMerged;
					// The renderer flag is raised only around writing the default style and reset
					// at once. The hover and selected writers do not set it.
					renderer.IsRenderingButton = true;
					string probeStyle = renderer.writeStyles(tempStyle, newline, imageDir);
					renderer.IsRenderingButton = false;
					return probeStyle;
				}
			}
			return "";
		}

		protected internal override string WriteSelectedStyle(ToolBarRendererBase renderer, string newline) {
            string imageDir = Infragistics.WebUI.Shared.Util.ClientScript.ResolveImageDirectory(ToolBar.rp.ImageDirectory, ToolBar);
			if (HasSelectedStyle) {
                if (SelectedStyle.CssClass == null || SelectedStyle.CssClass.Length <= 0) {
                    return renderer.writeStyles(SelectedStyleMerged, newline, imageDir);
				} 
			} else { 
                return "";
            }
			return "";
        }

		protected internal override string WriteHoverStyle(ToolBarRendererBase renderer, string newline) {
            string imageDir = Infragistics.WebUI.Shared.Util.ClientScript.ResolveImageDirectory(ToolBar.rp.ImageDirectory, ToolBar);
			if (HasHoverStyle) {				
				if (HoverStyle.CssClass == null || HoverStyle.CssClass.Length <= 0) {
                    return renderer.writeStyles(HoverStyleMerged, newline, imageDir);
				}
			}
			return ("");
		}

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        internal Style DefaultStyleMerged {
			get {
                // A fresh Style is built on every read. The button's default style is copied in
                // first, if present, and the toolbar's DefaultStyle is merged into the copy after
                // it.
                Style tempStyle = new Style();

			    if ( HasDefaultStyle ) 
                    tempStyle.CopyFrom(DefaultStyle);
				tempStyle.MergeWith(ToolBar.DefaultStyle);

				return tempStyle;
			}
		}
        
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        internal Style HoverStyleMerged {
			get {
                Style tempStyle = new Style();

				// The button's default style is merged in only when the button has its own hover
				// style. Without one, the result is built from the toolbar's merged hover style
				// alone.
				if (HasHoverStyle) {
                    tempStyle.CopyFrom(HoverStyle);
                    if (HasDefaultStyle) tempStyle.MergeWith(DefaultStyle, true);
				}

                tempStyle.MergeWith(ToolBar.HoverStyleMerged); 

				return tempStyle;
			}
		}

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        internal Style SelectedStyleMerged {
			get {
                Style tempStyle = new Style();

				// Works the same way as HoverStyleMerged, but the toolbar's merged selected style
				// is merged with the true flag.
				if (HasSelectedStyle) { // if our style is not empty
                    tempStyle.CopyFrom(SelectedStyle);
                    if (HasDefaultStyle) tempStyle.MergeWith(DefaultStyle, true);
				}
					
				tempStyle.MergeWith(ToolBar.SelectedStyleMerged,true);  
				return tempStyle;
			}
		}

	#endregion StyleMembers


		
		[
		LocalizedCategory("LC_Appearance"), 
		LocalizedDescription("LD_UltraWebToolbar_Button_P_Visible"),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Visible),
		PersistenceMode(PersistenceMode.Attribute),
		DefaultValue(true),
		NotifyParentProperty (true)
		]
		public bool Visible {
			// Stored inverted: a missing key means visible, and only a hidden button stores false.
			get {
                object viz = ViewState["Viz"];
                return (viz == null) ? true : false;
			}
			set {
                bool val = true;

                // A change on a button attached to a toolbar can be refused. When
                // OnVisibleChanging returns false, the stored value stays as it was. Without a
                // toolbar the value is always stored.
                if (this.ToolBar != null) {
                    bool original = (ViewState["Viz"] == null) ? true : false;

                    if (original != value) {
                        val = ToolBar.OnVisibleChanging(this, value);
                    }
                }

                if (val) {
                    // Example: a hidden button (stored false) set to true, with the toolbar
                    // agreeing, has its key set to null and reads as visible again.
                    ViewState["Viz"] = (value == true) ? null : (object)false;
                }
				
            }
		}
		#endregion ITBButtonMembers



		#region Overrides 
		public object Clone() {
			TBarButton s = (TBarButton)base.Clone();
			// Reading DefaultStyle, SelectedStyle and HoverStyle creates them on this button if
			// they are absent, so these checks always pass and the clone always gets three new
			// copied styles.
			if (DefaultStyle != null) {
				s.DefaultStyle = new Style();
				s.DefaultStyle.CopyFrom(DefaultStyle);
			}
			if (SelectedStyle != null) {
				s.SelectedStyle = new Style();
				s.SelectedStyle.CopyFrom(SelectedStyle);
			}
			if (HoverStyle != null) {
				s.HoverStyle = new Style();
				s.HoverStyle.CopyFrom(HoverStyle);
			}
			s.DisabledImage = (DisabledImage == null) ? null : string.Copy(DisabledImage);
			s.HoverImage = (HoverImage == null) ? null : string.Copy(HoverImage);
			s.Image = (Image == null) ? null : string.Copy(Image);			
			s.SelectedImage = (SelectedImage == null) ? null : string.Copy(SelectedImage);
			s.TargetFrame = (TargetFrame == null) ? null : string.Copy(TargetFrame);
			s.TargetURL = (TargetURL == null) ? null : string.Copy(TargetURL);
			// Text never returns null, so the clone always receives a string here.
			s.Text = (Text == null) ? null : string.Copy(Text);
			s.ToolTip = (ToolTip == null) ? null : string.Copy(ToolTip);
			s.Tag = Tag;
			s.Enabled = Enabled;
			s.ImageAlign = ImageAlign;
			s.Selected = Selected;
			s.TabIndex = TabIndex;
			s.AutoPostBack = AutoPostBack;
			s.AccessKey = AccessKey;
			return s;
		}

		public override string ToString() {
			// Example: Text "Save" gives Button ("Save").
			return ("Button (\"" + Text + "\")");
		}
		#endregion Overrides

		#region IStateManager Implementation
		bool IStateManager.IsTrackingViewState
		{
			get
			{
				return IsTrackingViewState;
			}
		}
		void IStateManager.LoadViewState(object savedState) {
			object[] state = null;
			object baseState = null;

			// A null savedState still passes null on to the base LoadViewState. A non-null state
			// must be the four-slot array written by SaveViewState; any other length throws.
			if (savedState != null) {
				state = (object[])savedState;
                if (state.Length != 4) {
					throw new ArgumentException(SR.GetString("LE_V2_Exception_3"));
				}
				baseState = state[0];
			}

			LoadViewState(baseState);
			// A style is loaded only when its slot holds state. Reading the property creates the
			// style if needed, and it starts tracking at once if the button is already tracking.
			if (state != null && state[1] != null) ((IStateManager)DefaultStyle).LoadViewState(state[1]);
			if (state != null && state[2] != null) ((IStateManager)SelectedStyle).LoadViewState(state[2]);
			if (state != null && state[3] != null) ((IStateManager)HoverStyle).LoadViewState(state[3]);
		}

		/// <summary>
		/// The slot order (base, default, selected, hover) must match LoadViewState.
		/// </summary>
		object IStateManager.SaveViewState() {
			object baseState = null;
			object defaultStyleState = null;
			object selectedStyleState = null;
			object hoverStyleState = null;

			baseState = this.SaveViewState();
            // Style state is saved only for styles that pass their Has*Style check, so an empty
            // style leaves its slot null.
            if (HasDefaultStyle) defaultStyleState = ((IStateManager)DefaultStyle).SaveViewState();
            if (HasSelectedStyle) selectedStyleState = ((IStateManager)SelectedStyle).SaveViewState();
            if (HasHoverStyle) hoverStyleState = ((IStateManager)HoverStyle).SaveViewState();

			// When nothing at all needs saving this returns null, which LoadViewState accepts.
			if (baseState != null || defaultStyleState != null || selectedStyleState != null || hoverStyleState != null) {
		        object[] state = new object[4];
		        state[0] = baseState;
		        state[1] = defaultStyleState;
		        state[2] = selectedStyleState;
		        state[3] = hoverStyleState;

                return state;
			} else {
		        return null;
			}
		}

		/// <summary>
		/// Styles that already exist start tracking here; styles created later start
		/// tracking in their getters.
		/// </summary>
		void IStateManager.TrackViewState() {
			// The button starts its own tracking first, and then each style that already exists.
			this.TrackViewState();

            if (style != null)
                ((IStateManager)style).TrackViewState();
            if (selectedStyle != null)
                ((IStateManager)selectedStyle).TrackViewState();
            if (hoverStyle != null)
                ((IStateManager)hoverStyle).TrackViewState();
		}

		#endregion IStateManager Implementation
	}
}
