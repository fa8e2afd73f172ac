using System;
using System.IO;
using System.Drawing;
using System.Drawing.Design;
using System.Collections;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.ComponentModel;
using System.Runtime.CompilerServices;
using System.Security.Permissions;
using System.Xml;
using LocalizedDescriptionAttribute = Infragistics.WebUI.Shared.LocalizedDescriptionAttribute;
using LocalizedCategoryAttribute = Infragistics.WebUI.Shared.LocalizedCategoryAttribute;

namespace Infragistics.WebUI.UltraWebListbar
{
	#region WebListbar Attributes

	    [DefaultEvent("GroupClicked")]
		[DefaultProperty("Groups")]
		[ToolboxData("<{0}:UltraWebListbar runat=server></{0}:UltraWebListbar>")]
		[Infragistics.WebUI.Design.IntellisenseTargetNamespace( "http://schemas.infragistics.com/ASPNET/WebControls/UltraWebListbar" )]
		[Infragistics.WebUI.Shared.UltraLicense( "UltraWebListbar" )]
		[LicenseProvider(typeof(Infragistics.WebUI.Shared.UltraLicenseProvider))]
		[Designer("Infragistics.WebUI.UltraWebListbar.Design.UltraWebListbarDesigner, Infragistics.WebUI.UltraWebListbar.v5.3.Design, Version=5.3.20053.1057, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb")]
	
	#endregion //WebListbar Attributes

	public class UltraWebListbar : WebControl, IPostBackEventHandler, IPostBackDataHandler, Infragistics.WebUI.Shared.IUltraLicensedComponent, 
					INamingContainer, Infragistics.WebUI.Design.IGetClientSideEvents, Infragistics.WebUI.Design.IProvideDesignTimeHtml, Infragistics.WebUI.Util.Serialization.ISupportPresetSerialization
	{
#region Constants

		internal const string JS_FileNameDef	= "ig_weblistbar2_2.js";
		internal const string JS_FileNameASC	= "ig_weblistbarASC.js";
		internal const string JS_FileNameIE4	= "ig_weblistbarIE4.js";
		internal const string JS_FileNameNS4	= "ig_weblistbarNS4.js";
		internal const string JS_FileNameCommon	= "/ig_common/20053/scripts/ig_shared.js";
		internal const string JS_FileName		= "/ig_common/20053/scripts/ig_weblistbar2_2.js";
		internal const string JS_Path			= "/ig_common/20053/scripts/";

		#region Preset Apply

#region Code for Support Apply Preset(Setting)
		private XmlDocument filterDoc = null;
			XmlDocument Infragistics.WebUI.Util.Serialization.ISupportPresetSerialization.FilterDocument
			{
				get
				{
					if (filterDoc != null)
						return filterDoc;

					XmlDocument doc = null;
					System.IO.Stream myStream = null;
					XmlTextReader reader = null;
					try
					{
						{
							myStream = typeof(UltraWebListbar).Assembly.GetManifestResourceStream("Infragistics.WebUI.UltraWebListbar.UltraWebListbarPresetMask.xml");
						
							if (myStream == null)
								return null;

							reader = new XmlTextReader(myStream);
						
							if (reader != null)
							{
								doc = new XmlDocument();
								doc.Load(reader);	
							}
							filterDoc = doc;
						}
					}
					catch(Exception)
					{
					}
					finally
					{
						if(reader != null)
							reader.Close();

						reader = null;

						if(myStream != null)
							myStream.Close();

						myStream = null;
					}

					return filterDoc;
				}
			}

			/// <summary>首选设置的保存方法
			/// </summary>
			/// <param name="filePath">保存路径</param>
			/// <param name="name">设置名称</param>
			/// <param name="desc">设置的描述</param>
			/// <param name="presetType">设置类型</param>
			public void SavePreset(string filePath, string name, string desc, PresetType presetType)
			{
				Infragistics.WebUI.Util.Serialization.Serializer.SavePreset(this, filePath, name, desc, presetType);
			}
			/// <summary>首选设置的保存方法
			/// </summary>
			/// <param name="xtw">TextWriter</param>
			/// <param name="name">设置名称</param>
			/// <param name="desc">设置的描述</param>
			/// <param name="presetType">设置类型</param>
			public void SavePreset(TextWriter xtw, string name, string desc, PresetType presetType)
			{
				Infragistics.WebUI.Util.Serialization.Serializer.SavePreset(this, xtw, name, desc, presetType);
			}
			/// <summary>首选设置的保存方法
			/// </summary>
			/// <param name="stream">Stream</param>
			/// <param name="name">设置名称</param>
			/// <param name="desc">设置的描述</param>
			/// <param name="presetType">设置类型</param>
			public void SavePreset(Stream stream, string name, string desc, PresetType presetType)
			{
				Infragistics.WebUI.Util.Serialization.Serializer.SavePreset(this, stream, name, desc, presetType);
			}

			/// <summary>首选设置的加载方法
			/// </summary>
			/// <param name="filePath">文件名</param>
			/// <param name="reset">是否首选项</param>
			public void LoadPreset(string filePath, bool reset)
			{
				Infragistics.WebUI.Util.Serialization.Serializer.LoadPreset(this, filePath, reset);				
			}

			/// <summary>首选设置的加载方法
			/// </summary>
			/// <param name="xtw">Stream</param>
			/// <param name="reset">是否首选项</param>
			public void LoadPreset(Stream xtw, bool reset)
			{
				Infragistics.WebUI.Util.Serialization.Serializer.LoadPreset(this, xtw, reset);				
			}

			/// <summary>首选设置的加载方法
			/// </summary>
			/// <param name="xtw">TextReader</param>
			/// <param name="reset">是否首选项</param>
			public void LoadPreset(TextReader xtw, bool reset)
			{
				Infragistics.WebUI.Util.Serialization.Serializer.LoadPreset(this, xtw, reset);				
			}
#endregion // Code for Support Apply Preset(Setting)
		#endregion //Preset Apply

         	#region Events	
		
		#region GroupExpanded

		private GroupExpandedEventHandler
		groupExpanded;

		public event GroupExpandedEventHandler GroupExpanded
		{
			[MethodImpl(MethodImplOptions.Synchronized)] 
         	add 	{ groupExpanded += value; } 
         	[MethodImpl(MethodImplOptions.Synchronized)] 
         	remove { groupExpanded -= value; }
		}
		#endregion GroupExpanded

		#region GroupCollapsed
		private GroupCollapsedEventHandler
		groupCollapsed;

		public event GroupCollapsedEventHandler GroupCollapsed
		{
			[MethodImpl(MethodImplOptions.Synchronized)] 
       		add 	{ groupCollapsed += value; } 
       		[MethodImpl(MethodImplOptions.Synchronized)] 
       		remove { groupCollapsed -= value; }
		}
		#endregion // GroupCollapsed

		#region ItemClicked
		private ItemClickedEventHandler
			itemClicked;

		public event ItemClickedEventHandler ItemClicked
		{
			[MethodImpl(MethodImplOptions.Synchronized)] 
         	add 	{ itemClicked += value; } 
         	[MethodImpl(MethodImplOptions.Synchronized)] 
         	remove { itemClicked -= value; }
		}
		#endregion ItemClicked

		#region GroupClicked
		
		private GroupClickedEventHandler
			groupClicked;

		public event GroupClickedEventHandler GroupClicked
		{
			[MethodImpl(MethodImplOptions.Synchronized)] 
         	add 	{ groupClicked += value; } 
         	[MethodImpl(MethodImplOptions.Synchronized)] 
         	remove { groupClicked -= value; }
		}
		#endregion GroupClicked
		
		#endregion Events

	

		private Infragistics.WebUI.Shared.UltraLicense license = null;

#endregion Constants

#region Constructor

		public UltraWebListbar():base()
		{
			//lisence check
			license = LicenseManager.Validate(typeof(UltraWebListbar), this) as Infragistics.WebUI.Shared.UltraLicense;

			rp = new RenderProps(this);
			rp.Style = new Infragistics.WebUI.Shared.Style();

			// set base defaults
			ViewType	= ViewType.Listbar;

			// set default styles of listbar - these need to be styles not elements
			this.SetDefaultListbarStyles();

			this.Height = new Unit("200px");
			this.Width  = new Unit("124px");

			this.PreRender += new EventHandler( this.PreRenderLBar );

		}

		/// <summary>
		/// Releases the license and disposes the control.
		/// </summary>
		public override void Dispose()
		{
			if (license != null)
			{
				license.Dispose();
				license = null;
			}

			base.Dispose();
		}

		Infragistics.WebUI.Shared.UltraLicense Infragistics.WebUI.Shared.IUltraLicensedComponent.License
		{
			get { return license; }
		}

#endregion Constructor

	#region TagProperties

		#region About

		/// <summary>
		/// Returns the current version of the control.
		/// </summary>
		[
			EditorBrowsable( EditorBrowsableState.Never )
			,DesignOnly( true )
			,LocalizedDescription("LD_UltraWebListbar_P_Aboutgetreturn")
			,LocalizedCategory("LC_Design")
			,Editor("Infragistics.WebUI.Shared.AboutDialogEditor, Infragistics.WebUI.Design.v5.3, Version=5.3.20053.1057, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(UITypeEditor))
			,ParenthesizePropertyName(true)
			,DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)
		]
		public object About
		{
			get
			{
				return null;
			}
		}
		#endregion //About

		#region BorderStyle
		/// <summary>
		/// The display style of the border around all element.
		/// </summary>
		[
			NotifyParentProperty(true)

		]
		public override BorderStyle BorderStyle
		{
			get
			{
				return base.BorderStyle;
			}
			set
			{
				base.BorderStyle = value;
			}
		}
		#endregion BorderStyle

		#region BorderWidth
		
		/// <summary>
		/// The width of the border around all elements.
		/// </summary>
		[
			NotifyParentProperty(true)
			,DefaultValue(typeof(Unit), "4px")
		]
		public override Unit BorderWidth
		{
			get
			{
				return base.BorderWidth;
			}
			set
			{
				base.BorderWidth = value;
			}
		}

		protected bool ShouldSerializeBorderWidth()
		{
			return true;
		}

		protected bool ShouldSerializeBorderStyle()
		{
			return this.BorderStyle != BorderStyle.NotSet;
		}
		#endregion //BorderWidth

		#region SelectedItem

		/// <summary>
		/// Marks the specified item as selected by setting the Selected property.
		/// </summary>
		[LocalizedDescription("LD_UltraWebListbar_P_SelectedItem")]
		[NotifyParentProperty(true)]
		[Browsable(false)]
		[DefaultValue(null)]
		public Item SelectedItem
		{
			get
			{
				return this.rp.SelectedItem;
			}
			set
			{
				if (postChangeValidate == PostChange.On)
					this.postChangeSelectedItem = this.rp.SelectedItem != value ? 
						PostChange.On : PostChange.Off;

				if ( this.rp.ViewType == ViewType.ExplorerBar )
					this.rp.SelectedGroup = value == null ? 0 : value.ownerItems.ownerGroup.Control.Groups.IndexOf( value.ownerItems.ownerGroup );

				this.rp.SelectedItem = value;

				// Store managed values that will be ised after PostBack reset the value
				if (postChangeValidate == PostChange.On && this.postChangeSelectedItem == PostChange.On)
					this.postChangeSelectedItemObject = rp.SelectedItem;
            
			}
		}


		internal bool PostBackItem { get { return this.rp.AutoPostBack.ItemClicked && itemClicked != null; } }
		internal bool PostBackGroup { get {return this.rp.AutoPostBack.GroupClicked && groupClicked != null; } }
		internal bool PostBackGroupCollapsed { get {return this.rp.AutoPostBack.GroupCollapsed && groupCollapsed !=null; } }
		internal bool PostBackGroupExpanded { get { return this.rp.AutoPostBack.GroupExpanded && groupExpanded !=null; } }
		#endregion SelectedItem

		#region DefaultGroupStyle

		/// <summary>
		/// Specifies the style of a group template.  This reference type includes
		/// properties such as back color, cursor, font, forecolor, height and width.
		/// </summary>
		[
		DefaultValue(null),
		NotifyParentProperty(true),
		LocalizedCategory("LC_Default Group"),
		LocalizedDescription("LD_UltraWebListbar_P_DefaultGroupStyle"),
		Editor("Infragistics.WebUI.Design.StyleEditor, Infragistics.WebUI.Design.v5.3, Version=5.3.20053.1057, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(System.Drawing.Design.UITypeEditor)),
		PersistenceMode(PersistenceMode.InnerProperty),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
		TypeConverter(typeof(System.ComponentModel.ExpandableObjectConverter))
		]
		public Infragistics.WebUI.Shared.Style DefaultGroupStyle
		{
			get
			{
				return rp.DefaultGroupStyle;
			}
			set
			{
				rp.DefaultGroupStyle = value;
			}
		}

		#endregion //DefaultGroupStyle

		#region ImageDirectory

		/// <summary>
		/// Specifies the virtual directory in which control will look for images.
		/// </summary>
		[
		NotifyParentProperty(true),
		DefaultValue("/ig_common/images/"),
		LocalizedCategory("LC_Behavior"),
		LocalizedDescription("LD_UltraWebListbar_P_ImageDirectory")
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
		#endregion //ImageDirectory

		#region KeepInView

		/// <summary>
		/// Returns/sets a value that indicates how the control maintains
		/// a selected item showing if selected item
		/// scrolls off top/bottom of listbar. This may be off, up or down or int etc.
		/// </summary>
		[
		LocalizedCategory("LC_Behavior"),
		LocalizedDescription("LD_UltraWebListbar_KeepInView"),
		DefaultValue(KeepInView.No),
		NotifyParentProperty(true)
		]
		public KeepInView KeepInView
		{
			get
			{
				return rp.KeepInView;
			}
			set
			{
				rp.KeepInView = value;
			}
		}

		#endregion //KeepInView

		#region GroupExpandEffect

		/// <summary>
		/// Determines which animation effect to use when a group is expanded or collapsed.
		/// </summary>
		[
		LocalizedCategory("LC_Behavior"),
		DefaultValue(ExpandEffect.Slide),
		NotifyParentProperty(true),
		LocalizedDescription("LD_UltraWebListbar_P_GroupExpandEffect")
		]
		public ExpandEffect GroupExpandEffect
		{
			get
			{
				return rp.GroupExpandEffect;
			}
			set
			{
				rp.GroupExpandEffect = value;
			}
		}

		#endregion //GroupExpandEffect

		#region HeaderClickAction

		/// <summary>
		/// Determines the action that will occur when the header is clicked
		/// </summary>
		[
		DefaultValue(HeaderClickAction.ExpandOnDoubleClick), 
		NotifyParentProperty(true),
		LocalizedCategory("LC_Behavior"),
		LocalizedDescription("LD_UltraWebListbar_P_HeaderClickAction")
		]
		public HeaderClickAction HeaderClickAction
		{
			get
			{
				return rp.HeaderClickAction;
			}
			set
			{
				rp.HeaderClickAction = value;
			}
		}
		#endregion //HeaderClickAction

		#region ViewType
		/// <summary>
		/// Returns/sets a value that indicates the type of UltraWebListbar - 
		/// Listbar of ExplorerBar
		/// </summary>
		[
		NotifyParentProperty(true),
		LocalizedCategory("LC_Behavior"),
		LocalizedDescription("LD_UltraWebListbar_P_ViewType"),
		DefaultValue(ViewType.Listbar)
		]
		public ViewType ViewType
		{
			get
			{
				return rp.ViewType;
			}
			set
			{
				rp.ViewType = value;
			}
		}
		#endregion //ViewType

		#region DefaultGroupHeaderAppearance

		/// <summary>
		/// Specifies the style of a group header template.  This reference type includes
		/// properties such as back color, cursor, font, forecolor, height and width.
		/// </summary>
		[
		NotifyParentProperty(true),
		LocalizedCategory("LC_Default Group"),
		LocalizedDescription("LD_UltraWebListbar_P_DefaultGroupHeaderAppearance"),
		PersistenceMode(PersistenceMode.InnerProperty),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
		TypeConverter(typeof(System.ComponentModel.ExpandableObjectConverter))
		]
		public HeaderAppearance DefaultGroupHeaderAppearance
		{
			get
			{
				return rp.DefaultGroupHeaderAppearance;
			}
			set
			{
				rp.DefaultGroupHeaderAppearance = value;
			}
		}
		#endregion DefaultGroupHeaderAppearance

		#region GroupSpacing

		/// <summary>
		/// Returns/sets a value that indicates the amount of space between groups.
		/// </summary>
		[
		LocalizedCategory("LC_Behavior"),
		LocalizedDescription("LD_UltraWebListbar_P_GroupSpacing")
		]
		public Unit GroupSpacing
		{
			get
			{
				return rp.GroupSpacing;
			}
			set
			{
				rp.GroupSpacing = value;
			}
		}
		#endregion //GroupSpacing

		#region AllowGroupMoving
		/// <summary>
		/// Returns/sets a value that indicates whether group moving by the user 
		/// is allowed.
		/// </summary>
		[
		NotifyParentProperty(true),
		LocalizedCategory("LC_Behavior"),
		LocalizedDescription("LD_UltraWebListbar_P_AllowGroupMoving"),
		DefaultValue( AllowGroupMoving.None )
		]
		public AllowGroupMoving AllowGroupMoving
		{
			get
			{
				return this.rp.AllowGroupMoving;
			}
			set
			{
				this.rp.AllowGroupMoving = value;
			}
		}
		#endregion //AllowGroupMoving

		#region MergeStyles
		
		/// <summary>
		/// Can be set to true to specify automatic behavior for the WebUltraListbar. 
		/// If you set it to true all other style properties will be set to their default values.
		/// </summary>
		[
		NotifyParentProperty(true),
		LocalizedCategory("LC_Appearance"),
		LocalizedDescription("LD_UltraWebListbar_P_MergeStyles"),
		DefaultValue(false)
		]
		public bool MergeStyles
		{
			get
			{
				return rp.MergeStyles;
			}
			set
			{
				rp.MergeStyles = value;
			}
		}
		#endregion //MergeStyles

		#region SetDefaultListbarStyles
		/// <summary>
		/// Sets the default styles of the listbar.
		/// </summary>
		public void SetDefaultListbarStyles()
		{
			this.rp.SetDefaultListbarStyles();
		}
		#endregion //SetDefaultListbarStyles

		#region SetDefaultExplorerBarStyles
		/// <summary>
		/// Sets the default Explorer bar styles.
		/// </summary>
		public void SetDefaultExplorerBarStyles()
		{
			this.rp.SetDefaultExplorerBarStyles();
		}
		#endregion //SetDefaultExplorerBarStyles

		#region NoWrap
		
		/// <summary>
		/// Prevents wrapping of data within the items embedded in the WebUltraListbar
		/// </summary>
		[
		NotifyParentProperty(true),
		LocalizedCategory("LC_Behavior"),
		LocalizedDescription("LD_UltraWebListbar_P_NoWrap"),
		DefaultValue(false)
		]
		public bool NoWrap
		{
			get
			{
				return rp.NoWrap;
			}
			set
			{
				rp.NoWrap = value;
			}
		}
		#endregion NoWrap

		#region JavaScriptFileNameCommon
		
		/// <summary>
		/// Specifies the JavaScript file used for client event rendering
		/// </summary>
		[
		NotifyParentProperty(true),
		LocalizedCategory("LC_JavaScriptFiles"),
		LocalizedDescription("LD_UltraWebListbar_P_JavaScriptFileNameCommon"),
		DefaultValue(JS_FileNameCommon)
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
		#endregion //JavaScriptFileNameCommon

		#region JavaScriptFilename

		/// <summary>
		/// Specifies the JavaScript file used for client event rendering
		/// </summary>
		[NotifyParentProperty(true),
		DefaultValue(JS_FileName),
		Infragistics.WebUI.Shared.LocalizedCategory("LC_JavaScriptFiles"),
		Infragistics.WebUI.Shared.LocalizedDescription("LD_UltraWebListbar_P_JavaScriptFilename")
		]
		public string JavaScriptFilename
		{
			get 
			{
				return rp.JavaScriptFileName;

			}
			set 
			{
				rp.JavaScriptFileName =  value;
			}
		}

		#endregion //JavaScriptFilename

		#region BrowserTarget

		/// <summary>
		/// Specifies the targeted browser for the control.  Options are Auto (determined at 
		/// runtime based on the requesting browser), Up-Level, or Down-Level.
		/// </summary>
		[
		DefaultValue(typeof(BrowserTarget), "Auto"),
		LocalizedCategory("LC_Behavior"),
		LocalizedDescription("LD_UltraWebListbar_P_BrowserTarget")
		]
		public BrowserTarget BrowserTarget
		{
			get
			{
				return this.rp.BrowserTarget;
			}
			set
			{
				this.rp.BrowserTarget = value;
			}
		}
		#endregion BrowserTarget

		#region ClientSideEvents
		/// <summary>
		/// The available events a client script can be attached to.
		/// </summary>
		[
		  NotifyParentProperty(true),
		  LocalizedCategory("LC_Behavior"),
		  LocalizedDescription("LD_UltraWebListbar_P_ClientSideEvents"),
		  TypeConverter(typeof(ExpandableObjectConverter)),
		  PersistenceMode(PersistenceMode.InnerProperty),
		  DesignerSerializationVisibility(DesignerSerializationVisibility.Content)
		]
		public ClientSideEvents ClientSideEvents
		{
			get { return rp.ClientSideEvents; }
		}

		#endregion //ClientSideEvents

		#region RenderAnchors

		/// <summary>
		/// True = anchor tags rendered on client (new behavior), 
		/// false = old style where table cell has onClick event handler attached.
		/// The anchor tag behavior does the same thing except it adds an anchor tag
		/// that surrounds the text in the cell that allows mouseOver in status bar
		/// also href support when mouse is clicked. Older behavior with onClick 
		/// identical - mouse cursor goes to hand and javascript V-table routine is called when
		/// client clicks on UltraWebListbar.
		/// </summary>
		[
		  LocalizedCategory("LC_Behavior"),
		  LocalizedDescription("LD_UltraWebListbar_P_RenderAnchors"),
		  DefaultValue(false)
		]
		public bool RenderAnchors
		{
			get
			{
				return rp.RenderAnchors;
			}
			set
			{
				rp.RenderAnchors = value;
			}
		}

		#endregion RenderAnchors
			
		#region ImageTextAlign

		/// <summary>
		/// Specifies the default image text alignment for the UltraWebListbar.
		/// </summary>
		[
		LocalizedCategory("LC_Appearance"),
		LocalizedDescription("LD_UltraWebListbar_P_ImageTextAlign"),
		DefaultValue(typeof(ImageTextAlign), "middle")
		]
		public ImageTextAlign ImageTextAlign
		{
			get
			{
				return rp.ImageTextAlign;
			}
			set
			{
				rp.ImageTextAlign = value;
			}
		}
		#endregion ImageTextAlign

		#region DefaultItemStyle

		/// <summary>
		/// Provides default item style information for the UltraWebListbar 
		/// </summary>
		[
		DefaultValue(""),
		LocalizedCategory("LC_Default Item"),
		LocalizedDescription("LD_UltraWebListbar_P_DefaultItemStyle"),
		NotifyParentProperty(true),
		PersistenceMode(PersistenceMode.InnerProperty),
		Editor("Infragistics.WebUI.Design.StyleEditor, Infragistics.WebUI.Design.v5.3, Version=5.3.20053.1057, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(System.Drawing.Design.UITypeEditor)),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
		TypeConverter(typeof(System.ComponentModel.ExpandableObjectConverter))
		]
		public Infragistics.WebUI.Shared.Style DefaultItemStyle
		{
			get
			{
				return rp.DefaultItemStyle;
			}
			set
			{
				rp.DefaultItemStyle = value;
			}
		}
		#endregion DefaultItemStyle

		#region DefaultItemSelectedStyle

		/// <summary>
		/// Provides item style information for the UltraWebListbar when item
		/// is selected.
		/// </summary>
		[
		DefaultValue(""),
		LocalizedCategory("LC_Default Item"),
		LocalizedDescription("LD_UltraWebListbar_P_DefaultItemSelectedStyle"),
		NotifyParentProperty(true),
		PersistenceMode(PersistenceMode.InnerProperty),
		Editor("Infragistics.WebUI.Design.StyleEditor, Infragistics.WebUI.Design.v5.3, Version=5.3.20053.1057, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(System.Drawing.Design.UITypeEditor)),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
		TypeConverter(typeof(System.ComponentModel.ExpandableObjectConverter))
		]
		public Infragistics.WebUI.Shared.Style DefaultItemSelectedStyle
		{
			get
			{
				return rp.DefaultItemSelectedStyle;
			}
			set
			{
				rp.DefaultItemSelectedStyle = value;
			}
		}

		#endregion DefaultItemSelectedStyle

		#region DefaultItemHoverStyle

		/// <summary>
		/// Provides item style information for the UltraWebListbar when mouse
		/// is hovering over item
		/// </summary>
		[
		DefaultValue(""),
		LocalizedCategory("LC_Default Item"),
		LocalizedDescription("LD_UltraWebListbar_P_DefaultItemHoverStyle"),
		NotifyParentProperty(true),
		PersistenceMode(PersistenceMode.InnerProperty),
		Editor("Infragistics.WebUI.Design.StyleEditor, Infragistics.WebUI.Design.v5.3, Version=5.3.20053.1057, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(System.Drawing.Design.UITypeEditor)),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
		TypeConverter(typeof(System.ComponentModel.ExpandableObjectConverter))
		]
		public Infragistics.WebUI.Shared.Style DefaultItemHoverStyle
		{
			get
			{
				return rp.DefaultItemHoverStyle;
			}
			set
			{
				rp.DefaultItemHoverStyle = value;
			}
		}
		#endregion DefaultItemHoverStyle

		#region DefaultGroupButtonStyle

		/// <summary>
		/// Sets attributes for group button
		/// </summary>
		[
		DefaultValue(""),
		LocalizedCategory("LC_Default Group"),
		LocalizedDescription("LD_UltraWebListbar_P_DefaultGroupButtonStyle"),
		NotifyParentProperty(true),
		PersistenceMode(PersistenceMode.InnerProperty),
		Editor("Infragistics.WebUI.Design.StyleEditor, Infragistics.WebUI.Design.v5.3, Version=5.3.20053.1057, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(System.Drawing.Design.UITypeEditor)),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
		TypeConverter(typeof(System.ComponentModel.ExpandableObjectConverter))
		]
		public Infragistics.WebUI.Shared.Style DefaultGroupButtonStyle
		{
			get
			{
				return rp.DefaultGroupButtonStyle;
			}
			set
			{
				rp.DefaultGroupButtonStyle = value;
			}
		}

		#endregion DefaultGroupButtonStyle
		#region DefaultGroupButtonSelectedStyle

		/// <summary>
		/// Sets attributes for group button when the group is selected
		/// </summary>
		[
		DefaultValue(""),
		LocalizedCategory("LC_Default Group"),
		LocalizedDescription("LD_UltraWebListbar_P_DefaultGroupButtonSelectedStyle"),
		NotifyParentProperty(true),
		PersistenceMode(PersistenceMode.InnerProperty),
		Editor("Infragistics.WebUI.Design.StyleEditor, Infragistics.WebUI.Design.v5.3, Version=5.3.20053.1057, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(System.Drawing.Design.UITypeEditor)),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
		TypeConverter(typeof(System.ComponentModel.ExpandableObjectConverter))
		]
		public Infragistics.WebUI.Shared.Style DefaultGroupButtonSelectedStyle
		{
			get
			{
				return rp.DefaultGroupButtonSelectedStyle;
			}
			set
			{
				rp.DefaultGroupButtonSelectedStyle = value;
			}
		}

		#endregion DefaultGroupButtonSelectedStyle

		#region DefaultGroupButtonHoverStyle

		/// <summary>
		/// Sets attributes for the group button when mouse is hovering over it.
		/// </summary>
		[
		DefaultValue(""),
		LocalizedCategory("LC_Default Group"),
		LocalizedDescription("LD_UltraWebListbar_P_DefaultGroupButtonHoverStyle"),
		NotifyParentProperty(true),
		PersistenceMode(PersistenceMode.InnerProperty),
		Editor("Infragistics.WebUI.Design.StyleEditor, Infragistics.WebUI.Design.v5.3, Version=5.3.20053.1057, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(System.Drawing.Design.UITypeEditor)),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
		TypeConverter(typeof(System.ComponentModel.ExpandableObjectConverter))
		]
		public Infragistics.WebUI.Shared.Style DefaultGroupButtonHoverStyle
		{
			get
			{
				return rp.DefaultGroupButtonHoverStyle;
			}
			set
			{
				rp.DefaultGroupButtonHoverStyle = value;
			}
		}
		#endregion DefaultGroupButtonHoverStyle

		#region SelectedGroup
		/// <summary>
		/// Returns/sets a value that indicates the currently
		/// selected group index of the control.  Default value is 0.
		/// </summary>
		[
		LocalizedCategory("LC_Appearance"),
		DefaultValue(0),
		LocalizedDescription("LD_UltraWebListbar_P_SelectedGroup")
		]
		public int SelectedGroup
		{
			get
			{
				if (rp.Groups != null && this.Groups[rp.SelectedGroup] != null)
					return rp.SelectedGroup;
				else
				{
					rp.SelectedGroup = 0;
					return rp.SelectedGroup;
				}
			}
			set
			{
				if (rp.Groups != null && rp.Groups.Count > 0 && 
					(rp.Groups.Count-1) < value || value < 0)
				{
					throw new ArgumentOutOfRangeException("SelectedGroup", value, "The specified Group does not exist." );
				}

				// Store managed values that will be ised after PostBack reset the value
				// Set the flags for tracking whether the values change
				if (postChangeValidate == PostChange.On)
					this.postChangeSelectedGroup = value != this.rp.SelectedGroup ? 
						PostChange.On : PostChange.Off;

				this.rp.SelectedGroup = value;

				// Store managed values that will be ised after PostBack reset the value
				if (postChangeValidate == PostChange.On && this.postChangeSelectedGroup == PostChange.On)
					this.postChangeSelectedGroupObject = this.Groups[this.rp.SelectedGroup];
			}
		}


		#endregion SelectedGroup

		#region BarWidth

		/// <summary>
		/// Width in percentage of total area (default 100%)
		/// </summary>
		[
		LocalizedCategory("LC_Appearance"),
		LocalizedDescription("LD_UltraWebListbar_P_BarWidth"),
		DefaultValue(typeof(Unit),"")
		]
		public Unit BarWidth
		{
			// Changed default value from 100% to "" since we're now only serializing the values that are different than the default
			// value so the value of 100% would never get serialized and we'd use the incorrect default of empty when deserializing.
			//

			get
			{
				return this.rp.BarWidth;
			}
			set
			{
				if  ( value != Unit.Empty && value.Type != UnitType.Percentage ) 
				{
					// Cast on pixel unit types fail in ArgumentOutOfRangeException
					try
					{
						value = Unit.Percentage( value.Value );
					} 
					catch(ArgumentOutOfRangeException) {
						value = Unit.Percentage(100);
					}
				}
				this.rp.BarWidth = value;
			}
		}

		#endregion BarWidth

		#region ItemSelectionStyle
		
		/// <summary>
		/// Specifies wheter the selection style of the UltraWebListbar items is 
		/// FullRow (default), Taging, or Rectangle
		/// </summary>
		[
		DefaultValue(ItemSelectionStyle.FullRowSelection),
		LocalizedCategory("LC_Default Item"),
		LocalizedDescription("LD_UltraWebListbar_P_ItemSelectionStyle")
		]
		public ItemSelectionStyle ItemSelectionStyle
		{
			get
			{
				return this.rp.ItemSelectionStyle;
			}
			set
			{
				this.rp.ItemSelectionStyle = value != ItemSelectionStyle.NotSet ? value : this.rp.ItemSelectionStyle;
			}
		}
		#endregion ItemSelectionStyle

		#region ItemIconStyle

		/// <summary>
		/// Specifies the default icon size for the listbar
		/// </summary>
		[
		LocalizedDescription("LD_UltraWebListbar_P_ItemIconStyle"),
		DefaultValue(ItemIconStyle.Large),
		LocalizedCategory("LC_Default Item")
		]
		public ItemIconStyle ItemIconStyle
		{
			get
			{
				return rp.ItemIconStyle;
			}
			set
			{
				rp.ItemIconStyle = ((int) value) != 0 ? value : rp.ItemIconStyle;
			}
		}
		#endregion //ItemIconStyle

		#region Groups

		/// <summary>
		/// UltraWebListbar Groups collection
		/// </summary>
		[LocalizedDescription("LD_UltraWebListbar_P_Groups"),
		DefaultValue(""),
		LocalizedCategory("LC_Data"),
		Editor("Infragistics.WebUI.UltraWebListbar.Design.GroupsEditor, Infragistics.WebUI.UltraWebListbar.v5.3.Design, Version=5.3.20053.1057, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(UITypeEditor)),
		PersistenceMode(PersistenceMode.InnerProperty)
		]
		public Groups Groups
		{
			get
			{
				return rp.Groups;
			}
		}
		#endregion //Groups

		#region TabIndex
		/// <summary>
		/// The tab order that just the UltraWebListbar itself will appear WRT other DOM elements.
		/// </summary>
		[
		EditorBrowsable(EditorBrowsableState.Never),
		Browsable(false)
		]
		public override short TabIndex
		{
			get
			{
				return base.TabIndex;
			}
			set
			{
				base.TabIndex = value;
			}
		}
		#endregion TabIndex

		#region AccessKey
		/// <summary>
		/// Allows definition of an access key to handle key events such as bookmark for the active element.
		/// </summary>
		[
		EditorBrowsable(EditorBrowsableState.Never),
		Browsable(false)
		]
		public override string AccessKey
		{
			get
			{
				return base.AccessKey;
			}
			set
			{
				base.AccessKey = value;
			}
		}
		#endregion AccessKey

		#region AutoPostBack
		/// <summary>
		/// Returns/sets a value indicating whether the UltraWebListbar will cause postback on certain
		/// events such as ItemClicked and GroupClicked.
		/// </summary>
		[
		LocalizedDescription("LD_UltraWebListbar_P_AutoPostBack"),
		LocalizedCategory("LC_Behavior"),
		PersistenceMode(PersistenceMode.InnerProperty),
		TypeConverter(typeof(ExpandableObjectConverter))
		]
		public AutoPostBack AutoPostBack
		{
			get { return this.rp.AutoPostBack; }
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeAutoPostBack()
		{
			return null != this.rp.autoPostBack && false == this.rp.autoPostBack.IsEmpty();
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetAutoPostBack()
		{
			if(null != this.rp.autoPostBack)
			{
				this.rp.autoPostBack.Reset();
				Infragistics.WebUI.Shared.Style.UpdateDesigner(this, "AutoPostBack");
			}
		}
		#endregion AutoPostBack

		#endregion TagProperties


		#region Render

		#region DataBind
		public override void DataBind()
		{
			this.EnsureChildControls();
			base.DataBind();
		}
		#endregion DataBind

		#region FindControl
		public override System.Web.UI.Control FindControl(string id)
		{
			System.Web.UI.Control ctrlFound;
			
			ctrlFound = base.FindControl (id);
			if(ctrlFound!=null) return ctrlFound;
			
			foreach(System.Web.UI.Control c in Controls)
			{
				if (c is TemplateGroup)
				{
					ctrlFound = ((TemplateGroup)c).FindControl(id);
					if (ctrlFound!=null)
						return ctrlFound;
				}
	
			}

			return ctrlFound;
		}
		#endregion FindControl

		#region CreateSingleChildControl
		private void CreateSingleChildControl(Group grp)
		{
			bool createChild = false;

			if (grp.UserControlUrl != null && grp.UserControlUrl.Length > 0 && Page != null && this.rp.UltraWebListbar.Context != null)
			{
				try
				{
					grp.Template = Page.LoadTemplate(grp.UserControlUrl);

					grp.needCreateChildControl = false;
					createChild = true;
				}
				finally
				{
				}
			}
			if (grp.Template != null)
			{
				TemplateGroup tGroup = new TemplateGroup(grp);
				grp.Template.InstantiateIn(tGroup);
				Controls.Add(tGroup);
				if (createChild)
				{
					if (tGroup.Controls.Count > 0)
					{
						foreach (System.Web.UI.Control c in tGroup.Controls)
						{
							if (c is UserControl)
							{
								grp.userControl = (UserControl)c;
								break;
							}
						}
					}
				}
			}
			
		}
		#endregion CreateSingleChildControl
		
		#region CreateChildControls
		protected override void CreateChildControls()
		{
			this.Controls.Clear();
			bool createChild = false;

			for (int i=0; i<Groups.Count; i++)
			{

				if (Groups[i].UserControlUrl != null && Groups[i].UserControlUrl.Length > 0 && Page != null && this.rp.UltraWebListbar.Context != null)
				{
					try
					{
						Groups[i].Template = Page.LoadTemplate(Groups[i].UserControlUrl);

						Groups[i].needCreateChildControl = false;
						createChild = true;
					}
					finally
					{
					}
				}
				if (Groups[i].Template != null)
				{
					TemplateGroup tGroup = new TemplateGroup(Groups[i]);
					Groups[i].Template.InstantiateIn(tGroup);
					Controls.Add(tGroup);
					if (createChild)
					{
						if (tGroup.Controls.Count > 0)
						{
							foreach (System.Web.UI.Control c in tGroup.Controls)
							{
								if (c is UserControl)
								{
									Groups[i].userControl = (UserControl)c;
									break;
								}
							}
						}
					}
				}


			}

			
		}
		#endregion CreateChildControls

		#region EnsureChildControls

		internal void EnsureChildControls()
		{
			base.EnsureChildControls();
			foreach (Group grp in Groups)
			{
				if (grp.needCreateChildControl)
				{
					CreateSingleChildControl(grp);
				}
			}
		}

		#endregion EnsureChildControls
		

		#region Design-time Rendering

		/// <summary>
		/// Gets the design-time HTML.
		/// </summary>
		/// <returns>HTML Fragment as string.</returns>
		string Infragistics.WebUI.Design.IProvideDesignTimeHtml.GetDesignTimeHtml()
		{
			string id = this.Site.Name;

			// create a renderer instance each time (don't check the cached renderer)
			LbarRendererBase r = null;

			if( this.Groups.Count > 0)
			{
				Stream stm = null;
				StreamWriter sw = null; 
				StreamReader sr = null;
				HtmlTextWriter htmlWriter = null;

				try
				{
					this.EnsureChildControls();
					stm = new MemoryStream();
					sw = new StreamWriter(stm);
					htmlWriter = new HtmlTextWriter(sw);

					RenderProps prp		= this.rp;

					if (this.BrowserTarget == BrowserTarget.DownLevel) 
					{
						prp.Browser			= "Nav4";

						if ( this.ViewType == ViewType.Listbar ) 
							r = new RenderDownLevelListbarIE( prp );
						else if ( this.ViewType == ViewType. ExplorerBar ) 
							r = new RenderDownLevelExplorerBar( prp );
					} 
					else if ((this.BrowserTarget == BrowserTarget.UpLevel) || (this.BrowserTarget == BrowserTarget.Auto))
					{
						
						if ( this.ViewType == ViewType.Listbar ) 
							r = new RenderUpLevelListbar( prp );
						else if ( this.ViewType == ViewType.ExplorerBar ) 
							r = new RenderUpLevelExplorerBar( prp ); 

					}
				
					r.Render( htmlWriter );

					htmlWriter.Flush();
					stm.Flush();
				} 
				finally 
				{
				}
				
				stm.Seek(0, SeekOrigin.Begin);

				// read it back as a string instead of an array of bytes for design-time rendering.
				sr = new StreamReader(stm);
				string strBuffer = sr.ReadToEnd();

				// Close our streams. 
				htmlWriter.Close();
				stm.Close();

				return strBuffer;
			}
			else
				return "";
		}
		#endregion Design-time Rendering
		

		#region ImageTextAlignToString
		/// <summary>
		/// Returns the web-standard string for an ImageTextAlign enum value
		/// </summary>
		internal string ImageTextAlignToString (ImageTextAlign align)
		{
			switch (align)
			{
				case ImageTextAlign.Bottom:
					return "Bottom";
				case ImageTextAlign.Middle:
					return "Middle";
				case ImageTextAlign.Top:
					return "Top";
				case ImageTextAlign.AbsMiddle:
					return "absmiddle";
				case ImageTextAlign.AbsBottom:
					return "absbottom";
				default:
					return "middle";
			}
		}

		#endregion ImageTextAlignToString

		#region GroupFromAddress

		/// <summary>
		/// Returns group from address.
		/// </summary>
		private Group GroupFromAddress(string grp)
		{
			string[] intGrpItm = grp.Split('_');
			return Groups[Int16.Parse(intGrpItm[1])];
		}

		#endregion GroupFromAddress

		#region ItemFromAddress

		/// <summary>
		/// Returns item from address.
		/// </summary>
		private Item ItemFromAddress(string itm)
		{
			string[] intGrpItm = itm.Split('_');
			Group grp;
			Item itm1;
			grp = Groups[Int16.Parse(intGrpItm[1])];
			itm1 = grp.Items[Int16.Parse(intGrpItm[3])];
			return itm1;
		}
		#endregion ItemFromAddress

		#region CreateControlStyle
		protected override Style CreateControlStyle()
		{
			return rp.Style;
		}

		#endregion CreateControlStyle

		#region RaisePostDataChangedEvent

		/// <summary>
		/// Raises Post Data Changed events for WebUltraListbar when round trip to server is initiated;
		/// events that can be raised include GroupExpanded, GroupCollapsed, GroupClicked, ItemClicked
		/// </summary>
		public virtual void RaisePostDataChangedEvent()
		{

			if (postChangeGroupState == PostChange.On)
			{
				foreach (Group grp in Groups)
				{
					if (grp.postChangeGroupState != PostChange.None)
					{
						if (grp.postChangeGroupState == PostChange.On)
						{
							OnGroupExpanded(grp);
						}
						else
						{
							OnGroupCollapsed(grp);
						}
					}
				}

			}
			if (postChangeSelectedGroup == PostChange.On)
				OnGroupClicked(this.postChangeSelectedGroupObject);

			if (postChangeSelectedItem == PostChange.On)
				OnItemClicked(this.postChangeSelectedItemObject);
		}

		#endregion RaisePostDataChangedEvent

		#region Validation Processing

		#region GroupOrder

		/// <summary>
		/// Returns/sets the current group order. Hidden on the designer.
		/// </summary>
		[
		EditorBrowsable(EditorBrowsableState.Never),
		Browsable(false),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)
		]
		public string GroupOrder
		{
			get
			{
				// default to returning an empty string since this is a 
				// a write only property
				return string.Empty;
			}
			set
			{
				
				//Make sure value is valid
				if (value == null || value.Length < 3)
					return;
						
				//Parse out individual group indexes. The index of a given element in the array is index of the group
				string[] visibleIndicies = value.Split('i');

				//The values in the array will then be the visible indexes of the groups at the respective index
				
				// set the min of the number of entries in the data 
				// and the number of groups
				for (int i = 0; (i < Groups.Count); i++)
				{
										
					if (i >= visibleIndicies.Length)
						break;

					//Make sure the value is valid and if so process it
					if (visibleIndicies[i].Length == 0)
						return;
					else
					{
						// Made changes so we can ignore conversion errors
						try
						{
							this.Groups[i].VisibleIndex = Convert.ToInt16(visibleIndicies[i]);					
						}
						catch(System.ArgumentException) {}
						catch(System.FormatException) {}

					}
				}
			}


		}


		#endregion GroupOrder

		#region SelectedIndex
		/// <summary>
		/// Hidden property to handle client-side posts. Returns/sets groupIndex_itemIndex string.
		/// </summary>
		[
		EditorBrowsable(EditorBrowsableState.Never),
		Browsable(false),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)
		]
		public string SelectedIndex
		{
			get
			{
				// returns an empty string by default - seems sufficient
				return string.Empty;
			}
			set
			{
				// make sure there is something to work with
				if (value == null || value.Length < 3)
					return;

				//Separate out values
				string[] values		= value.Split('i');

				if(values.Length < 2)
					return;

				int groupIndex = -1;
				int itemIndex  = -1;
				
				// Made changes so we can ignore conversion errors
				try
				{
					groupIndex = Convert.ToInt16(values[0]);
				}
				catch(System.ArgumentException) {}
				catch(System.FormatException) {}
				
				try
				{
					itemIndex = Convert.ToInt16(values[1]);
				}
				catch(System.ArgumentException) {}
				catch(System.FormatException) {}


				//Validate values
				if ( groupIndex < 0 || groupIndex >= Groups.Count || itemIndex < 0)
					return;

				Group grp = this.Groups[groupIndex];
				if (itemIndex >= grp.Items.Count)
					return;

				if( this.postChangeSelectedGroup == PostChange.None )
					this.SelectedGroup = groupIndex;

				this.SelectedItem = grp.Items[itemIndex];

			}

		}
		#endregion SelectedIndex

		#endregion Validation Processing
			
		#region LoadPostData
		/// <summary>
		/// Loads UltraWebListbar post data that is present in form accessible by HttpRequest object.
		/// </summary>
		/// <returns>True or False</returns>
		public bool LoadPostData(string postDataKey, System.Collections.Specialized.NameValueCollection values)
		{
			string s = values[UniqueID + "_hidden"];

			if (s == null || s.Length < 2)
				return false;

			XmlDocument xmlDoc = new XmlDocument();
			xmlDoc.XmlResolver = null;

			try
			{
				xmlDoc.LoadXml(HttpUtility.UrlDecode(s).Trim());
			}
			catch (XmlException)
			{
				return false;
			}
			if (!xmlDoc.HasChildNodes)
				return false;
			
			postChangeValidate = PostChange.On;
			ProcessXmlData(xmlDoc.FirstChild, this);
			postChangeValidate = PostChange.Off;

			return true;
		}

		private static void ProcessXmlData(XmlNode node, object obj)
		{
			if (node == null || obj == null)
				return;

			if (obj is IList)
			{
				foreach (XmlNode child in node.ChildNodes)
				{
					string name = child.Name;

					int start = -1;
					int length = name == null ? 0 : name.Length;
					while (++start < length)
					{
						if (Char.IsDigit(name, start))
							break;
					}
					if (start < length)
					{
						int index;

						try
						{
							index = Convert.ToInt32(name.Substring(start));
						}
						catch(System.ArgumentException)
						{ index = -1;}
						catch(System.FormatException)
						{ index = -1;}

						if(index >= 0 && index < ((IList)obj).Count)
						{
							ProcessXmlData(child, ((IList)obj)[index]);
						}
					}

				}
				return;
			}

			if (node.Attributes != null)
			{
				foreach (XmlAttribute attr in node.Attributes)
				{
					PropertyDescriptor pd = TypeDescriptor.GetProperties(obj).Find(attr.Name, false);
					if (pd != null && IsPostDataProperty(pd))
					{
						object value = HttpUtility.UrlDecode(attr.Value);
						if (pd.Converter.CanConvertFrom(typeof(string)))
						{
							value = pd.Converter.ConvertFromString((string)value);
						}
						else if (pd.PropertyType != typeof(object))
							continue;

						pd.SetValue(obj, value);
					}
				}
			}

			if (node.ChildNodes != null)
			{
				foreach (XmlNode child in node.ChildNodes)
				{
					PropertyDescriptor pd = TypeDescriptor.GetProperties(obj).Find(child.Name, false);
					if (pd != null && IsPostDataProperty(pd))
					{
						ProcessXmlData(child, pd.GetValue(obj));
					}
				}
			}
			
		}
		private static bool IsPostDataProperty(PropertyDescriptor pd)
		{
			switch (pd.Name)
			{
				case "JavaScriptFilename":
				case "JavaScriptFileNameCommon":
				case "ImageDirectory":
				case "UserControlUrl":
				case "ClientSideEvents":
					return false;
			}
			return true;
		}
		#endregion LoadPostData
		
		#region RaisePostBackEvent
		/// <summary>
		/// Raises PostBackEvent for UltraWebListbar.
		/// </summary>
		public void RaisePostBackEvent(string eventArgument)
		{
			/* Will always have an argument of this format "groupID:FunctionCall"
			 * Where FunctionCall will be any of the four events an UltraWebListbar 
			 * handles with PostBack and the groupID will be in the 
			 * format "GruopID_index_subindex" if it is a GroupCollapse or 
			 * GroupCollapse event so that it may select that group.  
			 * Otherwise the groupId will in the format "groupname_index" 
			 * 
			 */



			string[] id = eventArgument.Split(':');
			Group grp;
			Item itm;
			
			if (id[0] != null)
			{
				//If this is a group event - we need to determine if it is expanded
				//or collapsed and rise the event appropriately
				if ((id[1] != null) && (id[1] == "GroupSelected"))
				{
					
					grp = GroupFromId(id[0]);

					if (this.postChangeSelectedGroup != PostChange.On)
					{
						SelectedGroup = this.Groups.index(grp);
						OnGroupClicked(grp);
					}

				}
				else if ((id[1] != null) && (id[1] == "ItemSelected"))
				{
					// get the group and item indices from the ID string
					grp = GroupFromAddress(id[0]);
					itm = ItemFromAddress(id[0]);

					if (this.postChangeSelectedItem == PostChange.On)
						return;

					// if viewtype is listbar and this is a new group - update the selected group
					if ( this.rp.ViewType == ViewType.Listbar && 
						this.SelectedGroup != this.Groups.index( grp ) &&
						this.postChangeSelectedGroup == PostChange.None  ) 
					{
						SelectedGroup = this.Groups.index(grp);
						OnGroupClicked(grp);
					}

					SelectedItem = itm;
					OnItemClicked(itm);

				}
				else if ((id[1] != null) && (id[1] == "GroupExpanded"))
				{
					Group exGrp = GroupFromId(id[0]);

					// update the expanded state
					if( exGrp == null || exGrp.postChangeGroupState != PostChange.None )
						return;

					exGrp.Expanded = true;
					OnGroupExpanded(exGrp);

				}
				else if ((id[1] != null) && (id[1] == "GroupCollapsed"))
				{
					Group exGrp = GroupFromId(id[0]);

					// update the expanded state
					if( exGrp == null || exGrp.postChangeGroupState != PostChange.None )
						return;

					exGrp.Expanded = false;
					OnGroupCollapsed(exGrp);
				}
				
			
			} //end if (id[0] != null)
		}

		#endregion RaisePostBackEvent

		#region ViewState Support
		
		protected override void TrackViewState()
		{
			if (this.IsTrackingViewState) return;

			base.TrackViewState();
			((IStateManager)this.rp).TrackViewState();

		}

		protected override object SaveViewState()
		{
			// get the states of the base and each child control (don't store manually)
			object baseState = base.SaveViewState();
			object rpState = ((IStateManager)this.rp).SaveViewState();

			// check for null
			if (baseState != null || rpState != null)
			{
				// create an array to save each state
				object [] states = new object [2];

				// save base class state 
				states[0] = baseState; 

				// save this thing's (rp) state
				states[1] = rpState;

				// return the array of states back to asp.net 
				return states;
			}

			return null;
		}

		protected override void LoadViewState(object savedState)
		{
			// clear all states first
			object baseState = null;
			object [] states = null; 

			// check if the saved state is null or not
			if (savedState != null)
			{
				// TypeCast to the array type
				states = (object[]) savedState;

				// check
				if (states.Length != 2)
					throw new ArgumentException("Invalid ViewState");

				// get the base class state by looking at the 
				// first item in the array.
				baseState = states[0];
			}		

			// load the base class state
			base.LoadViewState(baseState);
			
			// check the array and load child object states
			if (states != null) 
			{
				if (states[1] != null) 
				{
					((IStateManager)this.rp).LoadViewState(states[1]);
				}
			}

			this.rp.UltraWebListbar = this;
			this.rp.Groups.setReferences(this);
		}


		#endregion //ViewState Support




		#region IGetClientSideEvent implementation 

		string Infragistics.WebUI.Design.IGetClientSideEvents.GetClientSideControlName()
		{
			return this.ID;
		}	
		object Infragistics.WebUI.Design.IGetClientSideEvents.GetClientSideEvents()
		{
			return this.ClientSideEvents;
		}


		#endregion //IGetClientSideEvent implementation 
	#endregion Render


	#region Event Handling

		#region OnGroupExpanded
		/// <summary>
		/// Raises GroupExpanded event following postback.
		/// </summary>
		protected virtual void OnGroupExpanded(Group group)
		{
			if (groupExpanded != null)
				groupExpanded(this, new WebListbarGroupEvent(group));
		}
		#endregion OnGroupExpanded

		#region OnGroupCollapsed
		/// <summary>
		/// Raises GroupCollapsed event following postback.
		/// </summary>
		protected virtual void OnGroupCollapsed(Group group)
		{
			if (groupCollapsed != null)
				groupCollapsed(this, new WebListbarGroupEvent(group));
		}
		#endregion GroupCollapsed

		#region OnItemClicked
		/// <summary>
		/// Raises Item Clicked event following postback.
		/// </summary>
		protected virtual void OnItemClicked(Item item1)
		{
			if (itemClicked != null)
				itemClicked(this, new WebListbarItemEvent(item1));
		}
		#endregion OnItemClicked

		#region OnGroupClicked
		/// <summary>
		/// Raises Group Clicked event following postback.
		/// </summary>
		protected virtual void OnGroupClicked(Group grp)
		{
			if (groupClicked != null)
				groupClicked(this, new WebListbarGroupEvent(grp));
		}
		#endregion OnGroupClicked

	#endregion Event Handling

	#region Private, Internal, and Protected member variables

		private LbarRendererBase renderer;

		internal System.Collections.ArrayList visibleIndicies = null;

		internal bool TrialShown = false;

		internal RenderProps rp;

		internal PostChange postChangeValidate = PostChange.None;
		internal PostChange postChangeGroupState = PostChange.None;
		private PostChange postChangeSelectedGroup = PostChange.None;
		private PostChange postChangeSelectedItem = PostChange.None;
		private Group postChangeSelectedGroupObject;
		private Item postChangeSelectedItemObject;

	#endregion Private, Internal, and Protected member variables
		
	#region Private, Internal, and Protected methods
	
		#region getRenderer
		private LbarRendererBase getRenderer()
		{

			if (this.BrowserTarget == BrowserTarget.DownLevel)
			{
				this.rp.Browser			= "Netscape";
				this.renderer			= this.GetDownLevelRenderer();
			}
			else if (this.BrowserTarget == BrowserTarget.UpLevel)
			{
				this.renderer			= this.GetUpLevelRenderer();
			}
			else // if (this.BrowserTarget == BrowserTarget.Auto)
			{
				if (this.Page == null ||
					(this.Page != null && this.Page.Site != null && this.Page.Site.DesignMode))
				{
					return new RenderUpLevelListbar(rp);
				}
				else
				{
					string strBrowserType = this.Page.Request.Browser.Browser;  
					int majorVersion = this.Page.Request.Browser.MajorVersion;

					if (strBrowserType == "IE" || strBrowserType == "Netscape") 
					{
						this.rp.Browser = strBrowserType; 
						this.rp.BrowserVersion = majorVersion; 

						if (majorVersion >= 5)
						{
							this.renderer = this.GetUpLevelRenderer();
						} 
						else 
						{
							this.renderer = this.GetDownLevelRenderer();
						}
				 
					} 
					else 
					{
						// pass back Down-Level rendering
						this.renderer = this.GetDownLevelRenderer( );
					}
				}
			}

			return this.renderer;

		}
		#endregion getRenderer

		#region GetDownLevelRenderer

		private LbarRendererBase GetDownLevelRenderer()
		{
			// Down-Level renderding
			switch ( this.ViewType ) 
			{
				case ViewType.Listbar:
					if (rp.Browser == "IE")
						this.renderer = new RenderDownLevelListbarIE( rp );
					else
						this.renderer = new RenderDownLevelListbarNS( rp );
					break;
				case ViewType.ExplorerBar:
					this.renderer = new RenderDownLevelExplorerBar( rp );
					break;
			}
			return this.renderer;
		}
		#endregion GetDownLevelRenderer

		#region GetUpLevelRenderer
		private LbarRendererBase GetUpLevelRenderer()
		{
			// Up-Level rendering
			switch( this.ViewType ) 
			{
				case ViewType.Listbar:
					this.renderer = new RenderUpLevelListbar( rp );
					break;
				case ViewType.ExplorerBar:
					this.renderer = new RenderUpLevelExplorerBar( rp );
					break;
			}
			return this.renderer;
		}
		#endregion GetUpLevelRenderer

		#region Group
		private Group GroupFromId(string groupId)
		{
			string [] values  = groupId.Split('_');
			return Groups[Int16.Parse(values[2])];

		}
		#endregion Group

		#region PreRenderLBar
		/// <summary>
		/// Called before rendering begins.  This is the first event where all state information for the control is valid.
		/// </summary>
		/// <param name="sender">The object specified in the sender parameter</param>
		/// <param name="e">The EventArgs object specified in the e parameter. </param>
		public void PreRenderLBar( object sender, EventArgs e) 
		{

			// get the renderer
			if ( this.renderer == null )
				this.renderer =	this.getRenderer();
            			
			// Use UniqueID instead of the control's UserDefined ID
			//
			// ID can be null, need to check this in the script generation
			rp.Name = this.UniqueID;
			
			if( this.Page != null ) 
			{
				// let the page know we handle post back data
				this.Page.RegisterRequiresRaiseEvent( this ); 
				
				// let the page know we handle load post data
				this.Page.RegisterRequiresPostBack(this);

				// force the EventReference to be rendered, even though
				// we're not directing calling RegisterPostBackScript
				this.Page.GetPostBackEventReference(this);
				
				// render all the general script for this control - must be
				// called after we register for postbacks
				this.renderer.RenderGeneralJavaScript( this.Page );

			}


		}
		#endregion PreRenderLBar

		#region Render
		/// <summary>
		/// Raises Render method.
		/// </summary>
		protected override void Render(HtmlTextWriter output)
		{
			// get the renderer
			if ( this.renderer == null )
				this.renderer =	this.getRenderer();

			base.EnsureChildControls();
			// have the renderer take care of it
			this.renderer.Render( output );

		}

		#endregion Render

	#endregion Private, Internal, and Protected methods
	}
}
