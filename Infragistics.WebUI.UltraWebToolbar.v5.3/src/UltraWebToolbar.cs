#region Using directives
using System;
using System.Xml;
using System.Web;
using System.Web.UI;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using System.Security.Permissions;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Web.UI.WebControls;
using System.Text;
using System.Collections;
using System.Runtime.InteropServices;
using System.IO;
using System.Drawing.Design;
using System.Collections.Specialized;
using System.Web.SessionState;
using System.Text.RegularExpressions;

using Infragistics.WebUI.Shared;
using Infragistics.Shared;
using Infragistics.WebUI.Shared.Design;
using Infragistics.WebUI.Shared.Util;
using Infragistics.WebUI.Shared.Serialization;
using Infragistics.WebUI.Util.Serialization;
using Infragistics.WebUI.Design;
#endregion


namespace Infragistics.WebUI.UltraWebToolbar
{
	/// <summary>
	/// Manages and displays a customizable toolbar on an ASP.NET Web page. 
	/// </summary>
	/// <remarks>
	/// <p class="body">Use the UltraWebToolbar control to create and display rich, interactive toolbar menus that behave like Microsoft Windows® toolbars. Each toolbar is composed of a collection of Button and Separator objects.</p>
	/// </remarks>
	/// 
	[ToolboxData("<{0}:UltraWebToolbar runat='server'></{0}:UltraWebToolbar>")]
	[DesignerAttribute("Infragistics.WebUI.UltraWebToolbar.Design.UltraToolbarDesigner, Infragistics.WebUI.UltraWebToolbar.v5.3.Design, Version=5.3.20053.1057, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb")]
	[DefaultProperty("Items")]
	[DefaultEvent("ButtonClicked")]
	[IntellisenseTargetNamespace("http://schemas.infragistics.com/ASPNET/WebControls/UltraWebToolbar")]
	[LicenseProvider(typeof(UltraLicenseProvider))]
	[UltraLicense("UltraWebToolbar")]
	public class UltraWebToolbar : System.Web.UI.WebControls.WebControl, System.Web.UI.IPostBackEventHandler, System.Web.UI.IPostBackDataHandler, IUltraLicensedComponent, IProvideDesignTimeHtml, ISupportPresetSerialization, IGetClientSideEvents, IButtonFactory
	{
		#region Constants

		internal const string JS_FileNameDef = "ig_webtoolbar2_2.js";
		internal const string ImageDirectoryDef  = "/ig_common/images/";

		internal const string JavaScriptFileNameDefault	= "/ig_common/20053/scripts/ig_webtoolbar2_2.js";
		internal const string JavaScriptFileNameCommonDef = "/ig_common/20053/scripts/ig_shared.js";

		private const string TabIndexID = "T_I";
		#endregion

		#region Private Variables

		private XmlDocument filterDoc = null;

		#endregion

		#region Member Variables

		//UltraLicense 
		Infragistics.WebUI.Shared.UltraLicense license;

		IButtonFactoryPlugIn buttonFactory = null;				// [PlugIn] reference to button factory plug-in

		internal RenderProps	rp;				// render properties
		internal string			_value;			// pending value to load
		private ToolBarRendererBase renderer;   // renderer used to render the toolbar
		
		private IToolbarContainer loadViewStateListener;			// [Plug-In]

		internal bool TrialShown = false;

		internal bool HasNotInitialized = true;

		// post change flags for validation and state changes
		internal PostChange postChangeValidate, postChangeState;
		Point postChangePosition = new Point(-11111, -11111);

		public object toolbarDesigner;

		private bool isOverriden;
		private bool designTimeOverrideCheck;

		/// <summary>
		/// Occurs when a standard toolbar button is clicked. If the ID panel is activated for the toolbar, this event is renamed ButtonWithIDClick and provides an identifier parameter.
		/// </summary>
		public event ButtonClickedEventHandler ButtonClicked;
		/// <summary>
		/// Occurs when the toolbar is moved within the browser window. 
		/// </summary>
		public event LocationChangedEventHandler LocationChanged;
		/// <summary>
		/// Occurs when a toolbar button that belongs to a button group is clicked.
		/// </summary>
		public event GroupButtonClickedEventHandler GroupButtonClicked;
		/// <summary>
		/// Occurs when any toolbar button is about to change its visibility.
		/// </summary>
		public event VisibleChangingEventHandler VisibleChanging;

		string IGetClientSideEvents.GetClientSideControlName()
		{
			return this.ID;
		}

		object IGetClientSideEvents.GetClientSideEvents()
		{
			return this.ClientSideEvents;
		}

		#endregion

		#region Constructors

		// Style object of the toolbar, which is shared across all the buttons
		// and all the other elements in the toolbar.
		//
		protected override System.Web.UI.WebControls.Style CreateControlStyle( )
		{
			Style ts = new Style( );
			ts.TextAlign = Infragistics.WebUI.UltraWebToolbar.TextAlign.Left;
			return ts;
		}

		/// <summary>
		/// Gets the default style of the toolbar (UltraWebToolbar.Style).
		/// </summary>
		[
			Browsable( false ),
			DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden ),
			EditorBrowsable( EditorBrowsableState.Never )
		]
		public virtual Style ControlStyle
		{
			get
			{
				return (Infragistics.WebUI.UltraWebToolbar.Style)base.ControlStyle;
			}
		}

		#endregion

		/// <summary>
		/// Releases the unmanaged and managed resources used by this control and optionally releases the managed resources.
		/// </summary>
		public override void Dispose() 
		{
			if(this.license !=null)
			{
				this.license.Dispose();  
				this.license = null;
			}

			base.Dispose();
		}

		//UltraLicense 
		Infragistics.WebUI.Shared.UltraLicense IUltraLicensedComponent.License
		{
			get { return license;}
		}

		#region Properties

		// About
		/// <summary>
		/// Displays the About dialog box.
		/// </summary>
		/// <remarks>
		/// <p class="body">This property can be accessed both from the designer and at run time. It will display the About modal dialog box.
		/// For more information on properties being used in the designer, their syntax and behavior,
		/// see Property Pane under Visual Studio help.</p>
		/// </remarks>
		/// 
		[
			LocalizedCategory("LC_Design"),
			LocalizedDescription("LD_UltraWebToolbar_P_Aboutgetreturn"),
			DesignOnly(true),
			EditorBrowsable(EditorBrowsableState.Never),
			DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
			ParenthesizePropertyName(true),
			Editor("Infragistics.WebUI.Shared.AboutDialogEditor, Infragistics.WebUI.Design.v5.3, Version=5.3.20053.1057, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(UITypeEditor))
		]

		public object About
		{
			get { return null; }
		}

		#region Movable 

		/// <summary>
		/// Gets/sets a value that determines whether the user can move the toolbar within the browser window.
		/// </summary>
		/// <remarks>
		/// <p class="body">This property can be accessed both from the designer and at run time.
		/// For more information on properties being used in the designer, their syntax and behavior,
		/// see Property Pane under Visual Studio help.</p>
		/// </remarks>
		[
			LocalizedCategory("LC_Behavior"),
			LocalizedDescription("LD_UltraWebToolbar_P_Movable"),
			DefaultValue(false)
		]
		public bool Movable
		{
			get
			{
				return this.rp.Movable;
			}
			set
			{
				this.rp.Movable = value;
			}
		}
		[
			EditorBrowsable(EditorBrowsableState.Never)
		]
		public void ResetMovable()
		{
			this.rp.Movable = false;
		}
		#endregion

		#region MergeStyles

		/// <summary>
		/// Gets/sets a value that specifies whether styles are applied to toolbar buttons. By default buttons accept the styles of the UltraWebToolbar control.
		/// </summary>
		/// <remarks>
		/// <p class="body">This property can be accessed both from the designer and at run time.
		/// For more information on properties being used in the designer, their syntax and behavior,
		/// see Property Pane under Visual Studio help.</p>
		/// </remarks>
		[
			LocalizedCategory("LC_Appearance"),
			LocalizedDescription("LD_UltraWebToolbar_P_MergeStyles"),
			DefaultValue(true)
		]
		public bool MergeStyles
		{
			get
			{
				return this.rp.MergeStyles;
			}
			set
			{
				this.rp.MergeStyles = value;
			}
		}
		[
			EditorBrowsable(EditorBrowsableState.Never)
		]
		public void ResetMergeStyles()
		{
			this.rp.MergeStyles = true;
		}
		#endregion

		#region RenderAnchors

		/// <summary>
		/// Gets/sets a value that determines whether anchors are generated for toolbar buttons.
		/// </summary>
		/// <remarks>
		/// <p class="body">This property can be accessed both from the designer and at run time.
		/// For more information on properties being used in the designer, their syntax and behavior,
		/// see Property Pane under Visual Studio help.</p>
		/// </remarks>
		[
			LocalizedCategory("LC_Behavior"),
			LocalizedDescription("LD_UltraWebToolbar_P_RenderAnchors"),
			DefaultValue(false)
		]
		public bool RenderAnchors
		{
			get
			{
				return this.rp.RenderAnchors;
			}
			set
			{
				this.rp.RenderAnchors = value;
			}
		}
		[
			EditorBrowsable(EditorBrowsableState.Never)
		]
		public void ResetRenderAnchors()
		{
			this.rp.RenderAnchors = false;
		}
		#endregion

		#region ItemWidthDefault

		/// <summary>
		/// Gets/sets the default button width (in pixels).
		/// </summary>
		/// <remarks>
		/// <p class="body">This property can be accessed both from the designer and at run time.
		/// For more information on properties being used in the designer, their syntax and behavior,
		/// see Property Pane under Visual Studio help.</p>
		/// </remarks>
		[
			LocalizedCategory("LC_Appearance"),
			LocalizedDescription("LD_UltraWebToolbar_P_ItemWidthDefault"),
			DefaultValue("")
		]
		public Unit ItemWidthDefault
		{
			get
			{
				return this.rp.ItemWidthDefault;
			}
			set
			{
				this.rp.ItemWidthDefault = value;
			}
		}
		[
			EditorBrowsable(EditorBrowsableState.Never)
		]
		public void ResetItemWidthDefault()
		{
			rp.ItemWidthDefault = new Unit("");
		}
		#endregion

		#region ItemPadding

		/// <summary>
		/// Gets/sets the amount of horizontal space between button edges and button images (in pixels).
		/// </summary>
		/// <remarks>
		/// <p class="body">This property can be accessed both from the designer and at run time.
		/// For more information on properties being used in the designer, their syntax and behavior,
		/// see Property Pane under Visual Studio help.</p>
		/// </remarks>
		[
			LocalizedCategory("LC_Appearance"),
			LocalizedDescription("LD_UltraWebToolbar_P_ItemPadding"),
			DefaultValue(0)
		]
		public int ItemPadding
		{
			get
			{
				return this.rp.ItemPadding;
			}
			set
			{
				this.rp.ItemPadding = value;
			}
		}
		[
			EditorBrowsable(EditorBrowsableState.Never)
		]
		public void ResetItemPadding()
		{
			this.rp.ItemPadding = 0;
		}
		#endregion

		#region ItemSpacing

		/// <summary>
		/// Gets/sets the amount of vertical space between button edges and button images (in pixels).
		/// </summary>
		/// <remarks>
		/// <p class="body">This property can be accessed both from the designer and at run time.
		/// For more information on properties being used in the designer, their syntax and behavior,
		/// see Property Pane under Visual Studio help.</p>
		/// </remarks>
		[
			LocalizedCategory("LC_Appearance"),
			LocalizedDescription("LD_UltraWebToolbar_P_ItemSpacing"),
			DefaultValue(1)
		]
		public int ItemSpacing
		{
			get
			{
				return this.rp.ItemSpacing;
			}
			set
			{
				this.rp.ItemSpacing = value;
			}
		}
		[
			EditorBrowsable(EditorBrowsableState.Never)
		]
		public void ResetItemSpacing()
		{
			this.rp.ItemSpacing = 1;
		}
		#endregion

		#region TextAlign
		/// <summary>
		/// Gets/sets a value that specifies the location of button text.
		/// </summary>
		/// <remarks>
		/// <p class="body">This property can be accessed both from the designer and at run time.
		/// For more information on properties being used in the designer, their syntax and behavior,
		/// see Property Pane under Visual Studio help.</p>
		/// </remarks>
		///
		[
			LocalizedCategory("LC_Appearance"),
			LocalizedDescription("LD_UltraWebToolbar_P_TextAlign"),
			DefaultValue(TextAlign.Left)
		]
		public TextAlign TextAlign 
		{
			get
			{
				Style style = ControlStyle;
				return style.TextAlign;
			}
			set
			{
				Style style = ControlStyle;
				style.TextAlign = value;
			}
		}
		[
			EditorBrowsable(EditorBrowsableState.Never)
		]
		public void ResetTextAlign()
		{
			TextAlign = TextAlign.Left;
		}
		#endregion

		#region BackgroundImage
		/// <summary>
		/// Gets/sets the image file to display as the toolbar background.
		/// </summary>
		/// <remarks>
		/// <p class="body">This property can be accessed both from the designer and at run time.
		/// For more information on properties being used in the designer, their syntax and behavior,
		/// see Property Pane under Visual Studio help.</p>
		/// </remarks>
		/// 
		[
			LocalizedCategory("LC_Appearance"),
			LocalizedDescription("LD_UltraWebToolbar_P_BackgroundImage"),
			Editor(typeof(Infragistics.WebUI.Design.FilePathUIEditor), typeof(UITypeEditor))

		]
		public string BackgroundImage  
		{
			get
			{
				Style style = ControlStyle;
				return style.BackgroundImage;
			}
			set
			{
				Style style = ControlStyle;
				style.BackgroundImage = value;
			}
		}
		[
			EditorBrowsable(EditorBrowsableState.Never)
		]
		public void ResetBackgroundImage()
		{
			this.BackgroundImage = "none";
		}

		#endregion

		internal bool PostBackButton
		{
			get
			{
				return ButtonClicked != null;
			}
		}

		internal bool PostBackGroupButton
		{
			get
			{
				return GroupButtonClicked != null;
			}
		}

		#region OverriddenProperties
		/// <summary>
		/// Gets/sets a value that indicates whether the Web control is enabled.
		/// </summary>
		/// <remarks>
		/// <p class="body">This property can be accessed both from the designer and at run time.
		/// For more information on properties being used in the designer, their syntax and behavior,
		/// see Property Pane under Visual Studio help.</p>
		/// </remarks>
		/// 
		[
			NotifyParentProperty(true),
			DesignerSerializationVisibility(DesignerSerializationVisibility.Visible),
			PersistenceMode(PersistenceMode.Attribute),
			LocalizedCategory("LC_Behavior"),
			LocalizedDescription("LD_UltraWebToolbar_P_Enabled")
		]
		public override bool Enabled 
		{
			get 
			{
				return base.Enabled;
			}
			set 
			{
				base.Enabled = value;
				SetItemsEnabled( ! value );
			}
		}
		[
			EditorBrowsable(EditorBrowsableState.Never)
		]
		public void ResetEnabled()
		{
			base.Enabled = true;
		}

		private void SaveButtonEnabled( TBarButton btn )
		{
			btn.SaveEnabled();
		}

		private void LoadButtonEnabled( TBarButton btn )
		{
			btn.LoadEnabled();
		}

		private delegate void SnapshotPropertyDelegate( TBarButton btn );

		private void SetItemsEnabled( bool shouldSave )
		{
			Items items = this.Items;
			if ( null != items )
			{
				SnapshotPropertyDelegate spd = shouldSave 
					? new SnapshotPropertyDelegate( SaveButtonEnabled )
					: new SnapshotPropertyDelegate( LoadButtonEnabled );

				for ( int i = 0, count = items.Count; i < count; i++ )
				{
					object item = items[i];
					if ( item is TBarButton )
						spd( item as TBarButton );
					else if ( item is TBButtonGroup )
					{
						TBButtonGroup group = item as TBButtonGroup;
						CheckItems buttons = group.Buttons;
						if ( null != buttons )
						{
							for ( int j = 0, jcount = buttons.Count; j < jcount; j++ )
							{
								spd( buttons[j] );
							}
						}
					}
				}
			}
		}

		#endregion

		/// <summary>
		/// Gets/sets a value that specifies whether the toolbar is reset to its initial position in its container after a postback.
		/// </summary>
		/// <remarks>
		/// <p class="body">This property can be accessed both from the designer and at run time.
		/// For more information on properties being used in the designer, their syntax and behavior,
		/// see Property Pane under Visual Studio help.</p>
		/// </remarks>
		[
			LocalizedCategory("LC_Behavior"),
			LocalizedDescription("LD_UltraWebToolbar_P_OnTop"),
			DefaultValue(true)
		]
		public bool OnTop 
		{
			get
			{
				return rp.ontop;
			}
			set
			{
				rp.ontop = value;
			}
		}
		[
			EditorBrowsable(EditorBrowsableState.Never)
		]
		public void ResetOnTop()
		{
			rp.ontop = true;
		}
		/// <summary>
		/// Gets/sets a value that specifies how the toolbar manages browser compatibility issues.
		/// </summary>
		/// <remarks>
		/// <p class="body">This property can be accessed both from the designer and at run time.
		/// For more information on properties being used in the designer, their syntax and behavior,
		/// see Property Pane under Visual Studio help.</p>
		/// </remarks>
		/// 
		[
			LocalizedCategory("LC_Behavior"),
			LocalizedDescription("LD_UltraWebToolbar_P_BrowserTarget"),
			DefaultValue(BrowserTarget.Auto)
		]
		public BrowserTarget BrowserTarget 
		{
			get
			{
				return rp.browserTarget;
			}
			set
			{
				rp.browserTarget = value;
			}
		}
		[
			EditorBrowsable(EditorBrowsableState.Never)
		]
		public void ResetBrowserTarget()
		{
			rp.browserTarget = BrowserTarget.Auto;
		}
		/// <summary>
		/// Gets/sets a value that specifies the image used to display the Toolbar Move button.
		/// </summary>
		/// <remarks>
		/// <p class="body">This property can be accessed both from the designer and at run time.
		/// For more information on properties being used in the designer, their syntax and behavior,
		/// see Property Pane under Visual Studio help.</p>
		/// </remarks>
		/// 
		[
			LocalizedCategory("LC_Appearance"),
			LocalizedDescription("LD_UltraWebToolbar_P_MovableImage"),
			Editor(typeof(Infragistics.WebUI.Design.FilePathUIEditor), typeof(UITypeEditor))
		]
		public string MovableImage 
		{
			get
			{
				return rp.MovableImageUrl;
			}
			set
			{
				rp.MovableImageUrl = value;
			}
		}
		[
			EditorBrowsable(EditorBrowsableState.Never)
		]
		public void ResetMovableImage()
		{
			rp.MovableImageUrl = null;
		}

		#region Styles

		[ Browsable( false ), DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden ) ]
		internal Style SelectedStyleMerged
		{
			get
			{
				if ( false == rp.MergeStyles )
					return rp.SelectedStyle;
				Style s = new Style( );
				s.CopyFrom( rp.SelectedStyle );
				if ( HasSelectedStyle )
					s.MergeWith( rp.DefaultStyle, true );
				return s;
			}
		}

		[ Browsable( false ), DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden ) ]
		internal Style HoverStyleMerged
		{
			get
			{
				if ( false == rp.MergeStyles )
					return rp.HoverStyle;
				Style s = new Style( );
				s.CopyFrom( rp.HoverStyle );
				if ( HasHoverStyle )
					s.MergeWith( rp.DefaultStyle, true );
				return s;
			}
		}

		/// <summary>
		/// Gets/sets a value that specifies the appearance of all toolbar buttons.
		/// </summary>
		/// <remarks>
		/// <p class="body">This property can be accessed both from the designer and at run time.
		/// For more information on properties being used in the designer, their syntax and behavior,
		/// see Property Pane under Visual Studio help.</p>
		/// </remarks>
		/// 
		[
			Editor("Infragistics.WebUI.Design.StyleEditor, Infragistics.WebUI.Design.v5.3, Version=5.3.20053.1057, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(UITypeEditor)),
			DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
			LocalizedCategory("LC_Styles"),
			LocalizedDescription("LD_UltraWebToolbar_P_DefaultStyle"),
			NotifyParentProperty(true),
			PersistenceMode(PersistenceMode.InnerProperty),
			TypeConverter(typeof(ExpandableObjectConverter))
		]
		public Style DefaultStyle 
		{
			get 
			{
				return rp.defaultStyle;
			}
			set 
			{
				rp.defaultStyle = value;
			}
		}

		private bool HasDefaultStyle 
		{
			get 
			{
				return ( null != rp.DefaultStyle );
			}
		}

		/// <summary>
		/// Gets/sets a value that specifies the appearance of toolbar buttons as the mouse hovers over them.
		/// </summary>
		/// <remarks>
		/// <p class="body">This property can be accessed both from the designer and at run time.
		/// For more information on properties being used in the designer, their syntax and behavior,
		/// see Property Pane under Visual Studio help.</p>
		/// </remarks>
		/// 
		[
			Editor("Infragistics.WebUI.Design.StyleEditor, Infragistics.WebUI.Design.v5.3, Version=5.3.20053.1057, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(UITypeEditor)),
			DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
			LocalizedCategory("LC_Styles"),
			LocalizedDescription("LD_UltraWebToolbar_P_HoverStyle"),
			NotifyParentProperty(true),
			PersistenceMode(PersistenceMode.InnerProperty),
			TypeConverter(typeof(ExpandableObjectConverter))
		]
		public Style HoverStyle
		{
			get 
			{
				return rp.hoverStyle;
			}
			set 
			{
				rp.hoverStyle = value;
			}
		}

		private bool HasHoverStyle 
		{
			get 
			{
				return ( null != rp.HoverStyle );
			}
		}

		/// <summary>
		/// Gets/sets a value that specifies the appearance of toolbar buttons as they are selected.
		/// </summary>
		/// <remarks>
		/// <p class="body">This property can be accessed both from the designer and at run time.
		/// For more information on properties being used in the designer, their syntax and behavior,
		/// see Property Pane under Visual Studio help.</p>
		/// </remarks>
		/// 
		[
			Editor("Infragistics.WebUI.Design.StyleEditor, Infragistics.WebUI.Design.v5.3, Version=5.3.20053.1057, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(UITypeEditor)),
			DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
			LocalizedCategory("LC_Styles"),
			LocalizedDescription("LD_UltraWebToolbar_P_SelectedStyle"),
			NotifyParentProperty(true),
			PersistenceMode(PersistenceMode.InnerProperty),
			TypeConverter(typeof(ExpandableObjectConverter))
		]
		public Style SelectedStyle
		{
			get 
			{
				return rp.selectedStyle;
			}
			set 
			{
				rp.selectedStyle = value;
			}
		}

		private bool HasSelectedStyle 
		{
			get 
			{
				return ( null != rp.SelectedStyle );
			}
		}

		private string getClsName( string cssClass, string suffix )
		{
			if ( null != cssClass && 0 < cssClass.Length )
				return cssClass;
			return ClientID + suffix;
		}

		internal string GetDefStyleClsName( )
		{
			return getClsName( DefaultStyle.CssClass, "def" );
		}

		internal string GetHovStyleClsName( )
		{
			return getClsName( HoverStyle.CssClass, "hov" );
		}

		internal string GetSelStyleClsName( )
		{
			return getClsName( SelectedStyle.CssClass, "sel" );
		}

		#endregion Styles

		[
			Editor(typeof(Infragistics.WebUI.Design.FilePathUIEditor), typeof(UITypeEditor)),
			LocalizedCategory("LC_JavaScript"),
			LocalizedDescription("LD_UltraWebToolbar_P_JavaScriptFN"),
			DefaultValue(UltraWebToolbar.JavaScriptFileNameDefault)
		]
		public string JavaScriptFileName 
		{
			get
			{
				return rp.JavaScriptFileName;
			}
			set
			{
				// Map the legacy script location to the default one.
				//
				if ( "/ig_webbars2_scripts/ig_webtoolbar.js" == value )
					rp.JavaScriptFileName = UltraWebToolbar.JavaScriptFileNameDefault;
				else
					rp.JavaScriptFileName = value;
			}
		}
		
		/// <summary>
		/// Gets/sets a value that specifies the location of the common javascript shared by all client-side Infragistics controls used by the toolbar.
		/// </summary>
		/// <remarks>
		/// <p class="body">This property can be accessed both from the designer and at run time.
		/// For more information on properties being used in the designer, their syntax and behavior,
		/// see Property Pane under Visual Studio help.</p>
		/// </remarks>
		/// 
		[
			Editor(typeof(Infragistics.WebUI.Design.FilePathUIEditor), typeof(UITypeEditor)),
			LocalizedCategory("LC_JavaScript"),
			LocalizedDescription("LD_UltraWebToolbar_P_JavaScriptFNCommon"),
			DefaultValue(UltraWebToolbar.JavaScriptFileNameCommonDef)
		]
		public string JavaScriptFileNameCommon 
		{
			get
			{
				return rp.JavaScriptFileNameCommon;
			}
			set
			{
				rp.JavaScriptFileNameCommon = value; 
			}
		}

		/// <summary>
		/// Gets/sets a value that specifies the directory in which toolbar button images are found.
		/// </summary>
		/// <remarks>
		/// <p class="body">This property can be accessed both from the designer and at run time.
		/// For more information on properties being used in the designer, their syntax and behavior,
		/// see Property Pane under Visual Studio help.</p>
		/// </remarks>
		/// 
		[
			LocalizedCategory("LC_Behavior"),
			LocalizedDescription("LD_UltraWebToolbar_P_ImageDirectory"),
			DefaultValue("./")
		]
		public string ImageDirectory 
		{
			get
			{
				return rp.ImageDirectory;
			}
			set
			{
				rp.ImageDirectory = value;
			}
		}
		[
			EditorBrowsable(EditorBrowsableState.Never)
		]
		public void ResetImageDirectory()
		{
			rp.ImageDirectory = "./";
		}

		/// <summary>
		/// Gets/sets a collection of Button and Separator objects defining the toolbar.
		/// </summary>
		/// <remarks>
		/// <p class="body">This property can be accessed both from the designer and at run time.
		/// For more information on properties being used in the designer, their syntax and behavior,
		/// see Property Pane under Visual Studio help.</p>
		/// </remarks>
		/// 
		[
			LocalizedCategory("LC_Data"),
			LocalizedDescription("LD_UltraWebToolbar_P_Items"),
			PersistenceMode(PersistenceMode.InnerProperty),
			Editor(typeof(ToolbarEditor), typeof(UITypeEditor))
		]
		public Items Items 
		{
			get 
			{
				return rp.items;
			}
		}

		#region IsOverriden
		/// <summary>
		/// Gets a value indicating whether the OverrideMode is currently invoked.
		/// </summary>
		[
			EditorBrowsable( EditorBrowsableState.Never ),
			DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden ),
			Browsable( false ),
			DefaultValue( false ),
			NotifyParentProperty( true )
		]
		public bool IsOverriden 
		{
			get
			{
				if ( isOverriden == false &&
					designTimeOverrideCheck == false && 
					this.toolbarDesigner != null )
				{
					string s = toolbarDesigner.GetType().Namespace;

					if ( false == s.EndsWith("UltraWebToolbar") )
						isOverriden = true;

					// to optimize performance check for isOverriden only once
					designTimeOverrideCheck = true;
				}
				return isOverriden;
			}
			set
			{
				isOverriden = value;
			}
		}
		#endregion

		#region ClientSideProperties
		/// <summary>
		/// Gets/sets a value that specifies client-side events that can be cancelled in the client-side code.
		/// </summary>
		/// <remarks>
		/// <p class="body">This property can be accessed both from the designer and at run time.
		/// For more information on properties being used in the designer, their syntax and behavior,
		/// see Property Pane under Visual Studio help.</p>
		/// </remarks>
		/// 
		[
			DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
			LocalizedCategory("LC_Behavior"),
			LocalizedDescription("LD_UltraWebToolbar_P_ClientSideEvents"),
			NotifyParentProperty(true),
			PersistenceMode(PersistenceMode.InnerProperty),
			TypeConverter(typeof(ExpandableObjectConverter))
		]
		public ClientSideEvents ClientSideEvents
		{
			get
			{
				return rp.clientSideEvents;
			}
			set
			{
				rp.clientSideEvents = value;
			}
		}

		#endregion

		#region Section508Compliant

		/// <summary>
		/// Determines whether a toolbar and its components will be compliant with Section 508 Web accessibility guidelines.
		/// </summary>

		[
			LocalizedCategory("LC_Behavior"),
			LocalizedDescription("LD_UltraWebToolbar_P_Section508Compliant"),
			DefaultValue(false)
		]
		public bool Section508Compliant
		{
			get
			{
				return this.rp.Section508Compliant;
			}
			set
			{
				this.rp.Section508Compliant = value;
			}
		}
		[
			EditorBrowsable(EditorBrowsableState.Never)
		]
		public void ResetSection508Compliant()
		{
			this.rp.Section508Compliant = false;
		}

		#endregion

		#region TabIndex
		[
			DefaultValue( (short)-1 ),
		]
		public override short TabIndex
		{
			get
			{
				object o = ViewState[TabIndexID];
				return o is short ? (short)o : (short)-1;
			}
			set
			{
				ViewState[TabIndexID] = value;
			}
		}
		[
			EditorBrowsable(EditorBrowsableState.Never)
		]
		public void ResetTabIndex()
		{
			ViewState[TabIndexID] = null;
		}
		#endregion

		#region AccessKey

		/// <summary>
		/// This property is not supported.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never), Browsable(false)]
		public override string AccessKey
		{
			get { return base.AccessKey; }
			set { base.AccessKey = value; }
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetAccessKey()
		{
			base.AccessKey = string.Empty;
		}

		#endregion

		#endregion

		#region Methods and Event Handlers

		private ToolBarRendererBase getRenderer()
		{
			// Without a page or at design time the renderer is formed without checking the browser.
			//
			if ( this.Page == null || ( this.Page != null && this.Page.Site != null && this.Page.Site.DesignMode ) )
			{
				if( this.BrowserTarget == BrowserTarget.DownLevel)
				{
					this.rp.Browser ="Nav4" ;
					return new RenderDownLevelToolbar( rp ) ;
				}
				return new RenderUpLevelToolBar( rp ) ;
			}

			string ua = null;

			string					  r_BrName = Page.Request.Browser.Browser ;
			string					  r_BrVer = Page.Request.Browser.Version  ;
			string					  r_BrPlatform =  Page.Request.Browser.Platform ;

			string[] r_BrVerParts = ( null == r_BrVer ? string.Empty : r_BrVer ).Split( '.' );
			int r_BrVerMajor = ToVersionNumber( r_BrVerParts[0] );
			int r_BrVerMinor = r_BrVerParts.Length > 1 && r_BrVerParts[1].Length > 0 ? ToVersionNumber( r_BrVerParts[1].Substring( 0, 1 ) ) : 0;
		
			rp.IsIE = r_BrName.IndexOf( "IE" ) >= 0;
			if ( r_BrName != "IE")//set some constant ua names for the browser names
				rp.Browser =  r_BrName + r_BrVerMajor + r_BrVerMinor;	
			else if( r_BrPlatform.StartsWith("Mac") )
				rp.Browser =  "Mac/IE";

			if ( this.BrowserTarget == BrowserTarget.DownLevel)
			{
				rp.Browser ="Nav4" ;
				renderer = new RenderDownLevelToolbar(rp);
			}
			else if( this.BrowserTarget == BrowserTarget.UpLevel)
				renderer = new RenderUpLevelToolBar(rp);
			else 
			{
				if (this.Page == null || (this.Page != null && this.Page.Site != null && this.Page.Site.DesignMode) )
					return renderer = new RenderUpLevelToolBar(rp); //design-time always gets uplevel

				//sniff the useragent 
				ua = Page.Request.UserAgent; 

				if ( 
					r_BrName == "IE" ||
					r_BrName == "Netscape"
					)
				{
					if ( r_BrVerMajor >= 5 )
						renderer = new RenderUpLevelToolBar(rp);
					else
						renderer = new RenderDownLevelToolbar(rp);
			
				} 
				else if ( r_BrName == "Firefox")
					renderer = new RenderUpLevelToolBar(rp);
				else
					renderer = new RenderDownLevelToolbar(rp);
			}		
			renderer.UserAgent = ua;
			return renderer;
		}

		private static int ToVersionNumber( string s )
		{
			try
			{
				return Convert.ToInt32( s );
			}
			catch ( FormatException )
			{
				return 0;
			}
			catch ( OverflowException )
			{
				return 0;
			}
		}

		/// <summary>
		/// Registers the scripts required by the toolbar on the page.
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		[ EditorBrowsable( EditorBrowsableState.Never ), Browsable( false ),
		Obsolete( "This method should not be used from applications." ) ]
		public void PreRenderToolbar( object sender, EventArgs e )
		{
			this.PreRenderToolbar2( sender, e );
		}

		private void PreRenderToolbar2( object sender, EventArgs e )
		{

			if ( this.Page == null ) return ;

			// get the correct renderer
			if ( renderer == null )
				renderer = getRenderer() ;


			// remove empty custom items

			ArrayList al = new ArrayList();
			foreach (Object o in this.Items)
			{
				if (o is TBCustom) 				{
					TBCustom customItem = (TBCustom) o;
					if (customItem.Children.Count == 0)
						al.Add(customItem);
				}
			}

			if (al != null)
				foreach (TBCustom customItem in al)
					this.Items.Remove(customItem);

			// register the IPostBackEventHandler interface
			// which enables our events to be raised
			this.Page.RegisterRequiresRaiseEvent( this );
			this.Page.RegisterRequiresPostBack( this );
			this.Page.GetPostBackEventReference( this );

			ClientScript.RegisterCommonScriptResource(this.Page, rp.JavaScriptFileNameCommon);

			ClientScript.ResolveAndRegisterClientScriptInclude( UltraWebToolbar.JavaScriptFileNameDefault
				, string.Empty
				, rp.JavaScriptFileName
				, UltraWebToolbar.JS_FileNameDef
				, this
				, "IGToolbar"
				);

			// register javascript												
			string js = renderer.RenderSpecificJavaScript();

			Page.RegisterClientScriptBlock( ClientID, js );
		}


		protected override void Render(HtmlTextWriter output)
		{
			if ( renderer == null )
				renderer = getRenderer() ;

			// Copy the values from the ControlStyle property into the RenderProps's toolbarStyle member.
			//
			rp.toolbarStyle.CopyFrom( (Style)ControlStyle );


			renderer.Render(output);
		}


		#region Raise Events

		/// <summary>
		/// Raises the GroupButtonClicked event.
		/// </summary>
		/// <param name="group">The toolbar button group in which the button was clicked.</param>
		/// <param name="button">The clicked button toolbar.</param>
		protected virtual void OnGroupButtonClicked( TBButtonGroup group, TBarButton button )
		{
			if ( null != GroupButtonClicked )
				GroupButtonClicked( this, new GroupButtonEvent( group, button ) );
		}


		/// <summary>
		/// Raises the ButtonClicked event.
		/// </summary>
		/// <param name="button">A reference to the button that was clicked to raise the event.</param>
		/// <param name="bDepressed">A Boolean value that indicates whether the button is a toggle button that is in the pressed state.</param>
		protected virtual void OnButtonClicked( TBarButton button, bool bDepressed ) 
		{
			if( ButtonClicked != null)     
				ButtonClicked( this, new ButtonEvent( button, bDepressed ) );
		}
		

		/// <summary>
		/// Raises the LocationChanged event.
		/// </summary>
		/// <param name="newLocation">The new toolbar position.</param>
		protected virtual void OnLocationChanged ( System.Drawing.Point newLocation ) 
		{
			if( LocationChanged != null)     
				LocationChanged( this, new LocationChangedEvent( newLocation ) );
		}
		
		/// <summary>
		/// Raises the VisibleChanging event.
		/// </summary>
		/// <param name="source">The button whose visibility is about to change.</param>
		/// <param name="proposedVisibility">The proposed button visibility.</param>
		/// <returns>Returns a Boolean value indicating whether the button will be rendered in its proposed visibility.</returns>
		internal bool OnVisibleChanging( TBarButton source, bool proposedVisibility ) 
		{
			bool returnValue = true;

			if ( VisibleChanging != null ) 
			{
				VisibleChangingEvent vce = new VisibleChangingEvent (source, proposedVisibility);
				VisibleChanging( this, vce );
				returnValue = !vce.Cancel;
			}

			return returnValue;
		}
		#endregion 

		/// <summary>
		/// 	  Shared method used by both up and down level clients
		/// Called by IPostBackEventHandler.RaisePostBackEvent(string eventArgument)
		/// to correctly raise events.
		/// </summary>
		/// <param name="id">An ID in the format:  idUltraWebToolbar1_8_3</param>
		/// <returns>an TBarButton object</returns>
		private TBarButton getButtonFromID( string id )
		{
			string [] arr = id.Split('_');

			// array index will be like this:
			// [0] element id of typ idUltraWebToolbar1
			// [1] name of control idUltraWebToolbar1									
			// [2] button index start at 0 and is a Short									
			// [3] is empty for type UpDownArrow which is not displayed in a CheckItems group									
			return (TBarButton) Items[Int16.Parse(arr[2])];
		}

		/// <summary>
		/// Same deal as above but for clicking buttons WITHIN a button grouping.
		/// Shared method used by both up and down level clients
		/// </summary>
		/// <param name="id">string Id.</param>
		/// <returns>a TBarButton</returns>
		private TBarButton getGroupButtonFromID( string id )
		{
			string [] arr = id.Split('_');

			// arr coming from the server will be like this:
			// [0] element id of typ idUltraWebToolbar1
			// [1] name of control idUltraWebToolbar1
			// [2] index of button start at 0 and is a Short
			// [3] index of the button within the group
			TBButtonGroup btnGroup = (TBButtonGroup) Items[Int16.Parse(arr[2])];
			return btnGroup.Buttons[Int16.Parse(arr[3])];
		}

		/// <summary>
		/// Called by .NET framework.  This is a client event back to the server.
		/// Using the IPostBackBackEventHandler to implement client-side event
		/// handling on the server side for the toolbar, such as button clicks.
		/// </summary>
		/// <param name="eventArgument">the control ID as a string.</param>
		public void RaisePostBackEvent(string eventArgument)
		{
			// eventArgument is in the form "[ID]:[GROUP|UP|DOWN]".
			string[] args = eventArgument.Split(new char[] { ':' });

			if (args[0] == null || args[1] == null)
				return;

			switch (args[1])
			{
				case "GROUP":
				{
					// this is a WEB_RADIO_BUTTON
					TBarButton btn = getGroupButtonFromID( args[0] );

					if ( btn == null ) return;

					// validation
					TBButtonGroup group;
					if ((group = (TBButtonGroup)btn.Parent) == null ||
						group.postChangeState != PostChange.Off)
						return;
					
					// state
					switch (args[2])
					{
						case "UP":
						{
							if ( btn.ToggleButton )
								group.SelectedButton = null;
							else
								group.SelectedButton = btn;
							break;
						}

						case "DOWN":
						{
							//goes down when checked or unchecked
							group.SelectedButton = btn;
							break;
						}
					}

					// handle event
					if ( GroupButtonClicked != null ) 
					{
						OnGroupButtonClicked( group, btn);
					}
					break;
				}
				case "UP":
				{
					// this is a WEB_BUTTON
					TBarButton btn = getButtonFromID( args[0] );
					
					if ( btn == null || btn.Parent is TBButtonGroup ||
						btn.ToggleButton && btn.postChangeState != PostChange.Off)
					{
						break;
					}

					// state
					btn.Selected = false ;  // always pops up on mouse click
		
					// handle event
					if ( ButtonClicked != null) 
					{
						OnButtonClicked( btn, false );
					}
					break;
				}
				case "DOWN":
				{
					// this is a WEB_TOGGLE
					TBarButton btn = getButtonFromID( args[0] );
					
					if ( btn == null || btn.Parent is TBButtonGroup ||
						btn.ToggleButton && btn.postChangeState != PostChange.Off)
					{
						return;
					}

					// state
					if ( btn.ToggleButton )
						btn.Selected = true;
		
					// handle event
					if ( ButtonClicked != null) 
					{
						OnButtonClicked( btn, true );
					}
					break;
				}
			}
		}
		#region IPostBackDataHandler Members

		/// <summary>
		/// 	  Called by .NET framework, just before the event is raised
		/// this happens AFTER the client side event has been raised.
		/// This method must be here to satisfy the interface.  Must be public.
		/// </summary>
		/// <param name="postDataKey">An unused parameter, here because the IPostBackDataHandler interface is implemented and this method overloads its member.</param>
		/// <param name="values">A collection of values retrieved from the Web page's data.</param>
		/// <returns>A Boolean value that indicates whether the Web page contains any state data.</returns>
		public bool LoadPostData(string postDataKey, NameValueCollection values)
		{
			string sValue = values[this.ClientID + "_hidden"];

			if (sValue != null && sValue.Length > 1)
			{
				XmlDocument doc = new XmlDocument();
				doc.XmlResolver = null;
				try
				{
					// We need to convert all % encoded charactars without multibyte character set to 
					// entity numbers before we decode them to become unit characters
					string convertEscapedString = Regex.Replace(sValue, @"%25([0-9A-Fa-f]{2})", "&#x" + @"$1" + ";");	
					// Decode the string
					string decodedString = HttpUtility.UrlDecode(convertEscapedString).Trim();
					// force parsing
					doc.LoadXml(decodedString);
				}
				catch (XmlException)
				{
					return false;
				}

				if (doc.HasChildNodes)
				{
					postChangeValidate = PostChange.On;
					ProcessXmlData(doc.FirstChild, this);
					postChangeValidate = PostChange.Off;
					return true;
				}
			}
			return false;
		}

		private static void ProcessXmlData(XmlNode node, object obj)
		{
			if (node == null || obj == null)
				return;

			if (obj is IList)
			{
				foreach (XmlNode n in node.ChildNodes)
				{
					// parse if we are a list
					string eName = n.Name;
					int i = -1;
					int nameLength = eName == null ? 0 : eName.Length;
					while (++i < nameLength)
						if (Char.IsDigit(eName, i))
							break;
					if (i < nameLength)
					{
						try
						{
							i = Convert.ToInt32(eName.Substring(i));
						}
						catch (ArgumentException)
						{
							i = -1;
						}
						catch (FormatException)
						{
							i = -1;
						}
						if (i >= 0 && i < ((IList)obj).Count)
							ProcessXmlData(n, ((IList)obj)[i]);
					}
				}
				return;
			}
			else
			{
				if(node.Attributes != null)
				{
					string escapedPluses = Guid.NewGuid().ToString("N");
					foreach (XmlAttribute a in node.Attributes)
					{
						PropertyDescriptor p = TypeDescriptor.GetProperties(obj).Find(a.Name, false);
						if (p != null)
						{
							string attrValue = a.Value;

							// serialization of the other attributes is escaped from the server side but escaping of pluses is skipped
							// we cannot just escape pluses on the server side since this replacement will affect the existing attrs
							// so we'll correct the value of the string here in a little hackish way
							if(attrValue.IndexOf("+") != -1)
							{
								attrValue = attrValue.Replace("+", escapedPluses);
							}


							object convValue = HttpUtility.UrlDecode(attrValue).Replace(escapedPluses, "+");						
						
							if (p.Converter.CanConvertFrom(typeof(string)))
								convValue = p.Converter.ConvertFromString( (string)convValue );
							else if ( p.PropertyType != typeof( object ) ) 
								continue;
							p.SetValue(obj, convValue);
						}
					}
				}
				if(node.ChildNodes != null)
				{
					foreach (XmlNode n in node.ChildNodes)
					{
						PropertyDescriptor p = TypeDescriptor.GetProperties(obj).Find(n.Name, false);
						if (p != null)
							ProcessXmlData(n, p.GetValue(obj));
					}
				}
			}
		}

		/// <summary>
		/// Called by .NET framework automatically, after the post back event handlers,
		/// this method must be here to satisfy the interface.
		/// </summary>
		public virtual void RaisePostDataChangedEvent()
		{
			// If the toolbar was moved, raise the location changed event.
			if( postChangePosition.X != -11111 && postChangePosition.Y != -11111)
				OnLocationChanged (postChangePosition);
			
			// Events for the buttons are fired only if the state of the toolbar has changed.
			if ( postChangeState == PostChange.On)
			{
				foreach (Object obj in Items)
				{
					if (obj is TBObject)
					{
						TBObject tbo = (TBObject)obj;
						if (tbo.postChangeState == PostChange.Off)
							continue;

						if (tbo is TBButtonGroup)
						{
							// Handle group buttons
							if (((TBObject)tbo).postChangeState == PostChange.On) 
							{
								foreach (TBarButton btn in ((TBButtonGroup)tbo).Buttons)
								{
									if (btn.postChangeState == PostChange.Off)
										continue;

									//And there should be only one button with changed state 
									//since these are mutually exclusive.
									OnGroupButtonClicked( (TBButtonGroup)tbo, btn);
									break;
								}
							}
						}
						else if (tbo is TBarButton )
						{
							OnButtonClicked( (TBarButton)tbo, ((TBarButton)tbo).Selected);
						}
					}
				}
			}
		}
		#endregion 

		[ DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden ),
		Browsable( false ), EditorBrowsable( EditorBrowsableState.Never ) ]
		public string Position 
		{
			get 
			{
				return string.Empty;
			}
			set 
			{
				if (value == null || value.Length < 3 )
					return;
			
				string[] arPosition = value.Split( new char[] {'i'} );
				if(arPosition.Length < 2)
					return ;
				int x = 0;
				int y = 0;

				try 
				{
					x = Convert.ToInt32( arPosition[0] );
				}
				catch( ArgumentException )
				{
					return ;
				}
				catch( FormatException )
				{
					return ;
				}

				try 
				{
					y = Convert.ToInt32( arPosition[1] );
				}
				catch( ArgumentException )
				{
					return ;
				}
				catch( FormatException )
				{
					return ;
				}
				postChangePosition.X = x;
				postChangePosition.Y = y;
				this.Attributes.CssStyle["LEFT"] = x.ToString() + "px";
				this.Attributes.CssStyle["TOP"] = y.ToString() + "px";
				this.Attributes.CssStyle["POSITION"] = "absolute";
			}
		}
		#endregion

		#region ClientID

		// Replaces '_' and ':' in the candidate id with 'x' so that the id doesn't
		// contain any invalid characters.
		//
		public static string GetClientID( string candidateID )
		{
			return candidateID.Replace('_', 'x').Replace(':', 'x');
		}

		private string		  clientID;

		public override string ClientID
		{
			get
			{
				if ( clientID == null )
					clientID = UltraWebToolbar.GetClientID( this.UniqueID );

				return clientID;
			}
		}

		#endregion 

		#region ISupportPresetSerialization Members
		#region LoadPreset Methods
		/// <summary>
		/// Applies the settings in the associated xml file to this control.
		/// </summary>
		/// <param name="filePath">The file path of the xml file.</param>
		/// <param name="reset">Determines whether the control's properties to their default value before applying the preset.</param>
		public void LoadPreset(string filePath, bool reset)
		{
			Serializer.LoadPreset(this, filePath, reset);
		}

		/// <summary>
		/// Applies the settings in the associated xml file to this control.
		/// </summary>
		/// <param name="stream">A stream containing the xml file.</param>
		/// <param name="reset">Determines whether the control's properties to their default value before applying the preset.</param>
		public void LoadPreset(Stream stream, bool reset)
		{
			Serializer.LoadPreset(this, stream, reset);
		}

		/// <summary>
		/// Applies the settings in the associated xml file to this control.
		/// </summary>
		/// <param name="xtr">A TextReader containing the xml file.</param>
		/// <param name="reset">Determines whether the control's properties to their default value before applying the preset.</param>
		public void LoadPreset(TextReader xtr, bool reset)
		{
			Serializer.LoadPreset(this, xtr, reset);
		}
		#endregion 
		#region SavePreset Methods
		/// <summary>
		/// Sends the formatted preset data to a XmlTextWriter.
		/// </summary>
		/// <param name="filePath">The filename to save the file as.</param>
		/// <param name="name">The name of the preset. Used only for Style presets.</param>
		/// <param name="desc">The description of the preset. Used only for Style presets.</param>
		/// <param name="presetType">Whether the preset is a Complete preset, or a Style preset</param>
		public void SavePreset(string filePath, string name, string desc, PresetType presetType)
		{
			Serializer.SavePreset(this, filePath, name, desc, presetType);
		}

		/// <summary>
		/// Sends the formatted preset data to a XmlTextWriter.
		/// </summary>
		/// <param name="xtw">The TextWriter to send the preset to.</param>
		/// <param name="name">The name of the preset. Used only for Style presets.</param>
		/// <param name="desc">The description of the preset. Used only for Style presets.</param>
		/// <param name="presetType">Whether the preset is a Complete preset, or a Style preset</param>
		public void SavePreset(TextWriter xtw, string name, string desc, PresetType presetType)
		{
			Serializer.SavePreset(this, xtw, name, desc, presetType);
		}

		/// <summary>
		/// Sends the formatted preset data to a stream.
		/// </summary>
		/// <param name="stream">The stream to send the preset to.</param>
		/// <param name="name">The name of the preset. Used only for Style presets.</param>
		/// <param name="desc">The description of the preset. Used only for Style presets.</param>
		/// <param name="presetType">Whether the preset is a Complete preset, or a Style preset</param>
		public void SavePreset(Stream stream, string name, string desc, PresetType presetType)
		{
			Serializer.SavePreset(this, stream, name, desc, presetType);
		}
		#endregion 
		#region FilterDocument

		XmlDocument ISupportPresetSerialization.FilterDocument
		{
			get 
			{
				if (this.filterDoc!=null) return this.filterDoc;

				XmlDocument retVal = null;
				Stream stream = null;
				XmlTextReader reader = null;
				try
				{
					stream = typeof(UltraWebToolbar).Assembly.GetManifestResourceStream(@"Infragistics.WebUI.UltraWebToolbar." + "UltraWebToolbarPresetMask.xml");
					if (stream==null)
						return null;
					reader = new XmlTextReader(stream);
					if(reader!=null)
					{
						retVal = new XmlDocument();
						retVal.Load(reader);
					}
					this.filterDoc = retVal;
				}
				catch(Exception)
				{
				}
				finally
				{
					if (reader!=null) reader.Close();
					reader = null;
					if(stream!=null) stream.Close();
					stream=null;					
				}
			
				return this.filterDoc;
			}
		}
		#endregion 
		#endregion 

		#region ViewState

		[EditorBrowsable(EditorBrowsableState.Advanced)]
		protected override void TrackViewState()
		{
			base.TrackViewState();
			((IStateManager)this.rp).TrackViewState();
		}

		[EditorBrowsable(EditorBrowsableState.Advanced)]
		protected override object SaveViewState()
		{
			object baseState = base.SaveViewState();
		
			// On the first request mark the selected buttons as selected again
			// so that their state is saved.
			//
			if ( this.Page != null && ! this.Page.IsPostBack )
			{
				TBarButton tb;

				foreach (Object obj in Items)
				{
					tb = obj as TBarButton;
					if ( null == tb && obj is TBButtonGroup )
						tb = ((TBButtonGroup)obj).SelectedButton;
					if ( tb != null && tb.Selected )
						tb.Selected = true;
				}
			}

			object renderProps = ((IStateManager)this.rp).SaveViewState();

			Style toolbarStyle = this.ControlStyle as Style;
			object styles = ((IStateManager)toolbarStyle).SaveViewState( );

			return ( baseState != null || renderProps != null || styles != null ) 
				? new object[] { baseState, renderProps, styles }
				: null;
		}

		[EditorBrowsable(EditorBrowsableState.Advanced)]
		protected override void LoadViewState(object savedState)
		{
			// Keep a reference to the items collection
			Items origItems = this.Items;

			object baseState = null;
			object[] state = null;
			if (savedState != null )
			{
				state = (object[])savedState;

				if (state.Length != 3)
					throw new ArgumentException(SR.GetString("LE_V2_Exception_3"));
			
				baseState = state[0];
			}

			base.LoadViewState(baseState);
			
			if ( null != state && state[1] != null )
				((IStateManager)this.rp).LoadViewState( state[1] );

			if ( null != state && state[2] != null )
			{
				Style toolbarStyle = this.ControlStyle as Style;
				((IStateManager)toolbarStyle).LoadViewState( state[2] );
			}

			// Restore tag properties of any TBCustoms
			for(int i = 0, count = origItems.Count; i < count; i++ )
			{
				if (origItems[i] is TBCustom && this.Items[i] is TBCustom)
				{
					TBCustom origTBC = origItems[i] as TBCustom;
					origTBC.Tag = (this.Items[i] as TBCustom).Tag;
				}
			}
			rp.setReferences( this );
			if (loadViewStateListener != null)
				loadViewStateListener.ViewStateLoaded();

		}
		
		[Browsable(false)]
		[EditorBrowsable(EditorBrowsableState.Never)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public IToolbarContainer LoadViewStateListener
		{
			set
			{
				if ( value is IUltraLicensedComponent ) 
					loadViewStateListener = (IToolbarContainer) value;
				return;
			}
		}
		
		#endregion 

		#region Plug-In Architecture interface implementation

		/// <summary>
		/// Determines if button factory is in place. 
		/// </summary>
		/// <remarks>
		/// <p class="body">Returns false if plug-in is not loaded - UltraWebToolbar build in factory is used. 
		/// Returns the value from the plug-in if plug-in is installed.</p>
		/// 
		/// </remarks>
		bool IButtonFactory.HasCache
		{
			get 
			{
				if (buttonFactory != null)
					return buttonFactory.HasCache;
				else
					return false;
			}
		}

		/// <summary>
		/// Creates new button
		/// </summary>
		/// <remarks>
		/// <p class="body">UltraWebToolbar build-in is used if button factory plug-in is not present. 
		/// Otherwise button factory is used to create the button.</p> <p></p>
		/// </remarks>
		/// <returns>ITBarButton</returns>
		ITBarButton IButtonFactory.Create()
		{
			if (buttonFactory != null)
				return buttonFactory.Create();
			else
				return new TBarButton();

				
		}
		
		/// <summary>
		/// Creates new button with a specified caption/text.
		/// </summary>
		/// <remarks>
		/// UltraWebToolbar build-in is used if button factory plug-in is not present. 
		/// Otherwise button factory is used to create the button.
		/// </remarks>
		/// <returns>ITBarButton</returns>
		ITBarButton IButtonFactory.Create(string text)
		{
			if (buttonFactory != null)
				return buttonFactory.Create(text);
			else
				return new TBarButton(text);
		}

		ITBarButton IButtonFactory.Create(string key, bool useCache)
		{
			ITBarButton btn;

			if (buttonFactory!=null)
			{
			  btn = buttonFactory.Create(key, useCache);
			} 
			else 
			{
				// A key starting with #cache: asks for a cached button; the built-in
				// factory doesn't cache buttons so such a key is not set.
				//
				TBarButton buttonImpl = new TBarButton();
				if ( ! key.StartsWith( "#cache:" ) )
					buttonImpl.Key = key;
				btn = buttonImpl;
			}

			return btn;
		}

		IButtonFactoryPlugIn IButtonFactory.FactoryMethod
		{
			set { buttonFactory = value; }
		}
		#endregion
		protected override void OnInit( EventArgs e )
		{
			base.OnInit( e );

			// Validate the owners of the items collection and the controls collection on
			// the page if this control is copied/pasted or cloned including in nested
			// user controls.
			//
			this.ValidateOwners( );
			this.HasNotInitialized = false;
			
			Items items = Items;
			items.InitializeLifetime( Lifetime.Static );
		} // OnInit()

		protected override void OnLoad( EventArgs e )
		{
			// Validate the owners of the items collection and the controls collection on
			// the page if this control is copied/pasted or cloned including in nested
			// user controls.
			//
			this.ValidateOwners( );

			base.OnLoad(e);
		}

		/// <summary>
		/// Validate the ownerships of the createable contained in the controls collection of the page
		/// and the items collection of the UWT. This is necessary since on the copy/paste operation
		/// of the control owner members are copied as is and not updated accordingly with the paste operation.
		/// Nested user controls hold a valid this.Page, but nested createable controls do not e.g.
		/// If the UWT control is copy/pasted within a user control on the page.
		/// nested user control on the same page still hold the this.Page reference  and owned createable members
		/// do not e.g.{TBCustoms}
		/// </summary>
		private void ValidateOwners( )
		{
			// 1.  Validate UWT control is the owner of the Items collection
			for ( int i = 0; i < this.Items.Count; i++ )
			{
				Object obj = this.Items[i];
				if ( obj is TBCustom )
				{
					TBCustom customButton = (TBCustom)obj;
					// 2.  Validate UWT control is the nearest user control of the TBcustom contained in the Items collection.
					customButton.Page = this.Page;

					// the TBCustom has to be in the controls collection of the toolbar
					if ( this.Controls.Contains(customButton) == false )
					{
						this.Controls.Add( customButton );
					}
					// For the aformentioned reasons, children of TBCustoms contained in the Items collection need be validated
					// as well.
					if ( customButton.HasControls( ) )
					{
						for ( int j = 0; j < customButton.Children.Count; j ++ )
						{
							// update each childrens Page member individually
							customButton.Children[j].Page = this.Page;
						}
					}
				}
			}
		}// ValidateOwners end.

		public UltraWebToolbar ()
		{
			//UltraLicense 
			this.license = LicenseManager.Validate(typeof(UltraWebToolbar), this) as Infragistics.WebUI.Shared.UltraLicense;
		}

		#region IProvideDesignTimeHtml Members
		private DesignTimeHtmlProvider	dthp;
		string IProvideDesignTimeHtml.GetDesignTimeHtml()
		{
			if ( dthp == null )
				dthp = new DesignTimeHtmlProvider( this );

			return ( (IProvideDesignTimeHtml)dthp ).GetDesignTimeHtml();
		}
		#endregion

		#region Nested type: ButtonClickedEventHandler

		/// <summary>
		/// Represents a method that handles a ButtonClicked event from a UltraWebToolbar object.
		/// </summary>
		public delegate void ButtonClickedEventHandler( object sender, ButtonEvent be );

		#endregion
		
		#region Nested type: GroupButtonClickedEventHandler
		
		/// <summary>
		/// Represents a method that handles a GroupButtonClicked event from a UltraWebToolbar object.
		/// </summary>
		public delegate void GroupButtonClickedEventHandler( object sender, GroupButtonEvent e );	

		#endregion

		#region Nested type: LocationChangedEventHandler

		/// <summary>
		/// Represents a method that handles a LocationChanged event from a UltraWebToolbar object.
		/// </summary>
		public delegate void LocationChangedEventHandler( object sender, LocationChangedEvent lce );
	
		#endregion

		#region Nested type: VisibleChangingEventHandler

		/// <summary>
		/// Represents a method that handles a VisibleChanging event from a UltraWebToolbar object.
		/// </summary>
		public delegate void VisibleChangingEventHandler( object sender, VisibleChangingEvent vce );
	
		#endregion
	}
}
