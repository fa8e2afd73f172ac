#region Using directives
using System;
using System.Security.Permissions;
using System.Reflection;

using System.ComponentModel;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.ComponentModel.Design;
using System.Resources;
using System.IO;
using System.Drawing.Design;
using System.Xml;

using Infragistics.Shared;
using Infragistics.WebUI.Mobile;
using Infragistics.WebUI.Util;
using Infragistics.WebUI.Util.Collections;
using Infragistics.WebUI.Util.Serialization;

using Infragistics.WebUI.Shared;
#endregion // Using directives

namespace Infragistics.WebUI.WebControls
{
	/// <summary>
	/// Abstract class for web controls supporting attachment to mobile devices.
	/// </summary>
	public abstract class WebControlBase : WebControl, IProvideImageDirectoryResolution, ISupportPresetSerialization
	{

		
		#region Members

		protected const string ImageDirectoryDefault = "/ig_common/images/";

		private ClientMachine clientMachine;

		/// <summary>
		/// Tri-state cache for IsDesignMode: 0 means not yet known, 1 means design mode, and -1
		/// means known not to be design mode.
		/// </summary>
		private int designModeFlag = 0;

		private XmlDocument filterDoc = null;

		#endregion Members

		#region Constructors

		protected WebControlBase() {}

		protected WebControlBase(HtmlTextWriterTag tag) : base(tag) {}
		#endregion

		
		#region Public Properties

		#region ImageDirectory

		[ DefaultValue( ImageDirectoryDefault), LocalizedCategory( "LC_DirectoriesAndFiles"), LocalizedDescription("LD_WebControlBase_ImageDirectory") ]
		public virtual string ImageDirectory 
		{
			get
			{
				
				object o = ViewState["ImageDirectory"];
				return (o == null) ? ImageDirectoryDefault : (string)o;
			}
			set
			{
				string dir = value;
				// Empty or whitespace values are stored as given, without adding a slash. Null
				// clears the stored value, so the getter falls back to ImageDirectoryDefault.
				if (dir == null || dir.Trim().Length == 0)
				{
					ViewState["ImageDirectory"] = value;
					return;
				}

				// Backslashes become forward slashes and the value always ends with one trailing
				// slash. For example, "images\icons" becomes "images/icons/", which lets
				// ResolveImageUrl join a file name onto it directly.
				dir = dir.Replace('\\', '/');
				ViewState["ImageDirectory"] = dir.EndsWith( "/" ) ? dir : dir + "/";
            }
		}
		#endregion

		#region BrowserTarget

		/// <summary>
		/// Get/Sets the BrowserTarget that the client javascript should be built for.
		/// </summary>
		[ DefaultValue( BrowserTarget.Auto ), LocalizedCategory( "LC_Behavior"), LocalizedDescription("LD_WebControlBase_BrowserTarget") ]
		public virtual BrowserTarget BrowserTarget 
		{
			get
			{
				object o = ViewState[ "BrowserTarget" ];
				return (o == null) ? BrowserTarget.Auto : (BrowserTarget)o;
			}
			set
			{
				ViewState[ "BrowserTarget" ] = value;
			}
		}
		#endregion

		#region IsDesignMode

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
		public virtual bool IsDesignMode
		{
			get
			{
				// A nonzero flag is a cached answer. Only a positive result is cached here; a
				// false result leaves the flag at 0, so the site checks run again on each call
				// until OnPreRender or Render sets it to -1.
				if ( designModeFlag != 0 )
                    return designModeFlag > 0;

                if (this.Site != null && this.Site.DesignMode || 
                    this.Page != null && this.Page.Site != null && this.Page.Site.DesignMode )
                    return ( designModeFlag = 1 ) > 0;
                else
                    return false;
			}
		}
		#endregion

		#region Client

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false), EditorBrowsable(EditorBrowsableState.Never)]
		public ClientMachine Client
		{
			get
			{
				if ( clientMachine == null )
				{
					clientMachine = new ClientMachine();
				}

				if( !clientMachine.IsReady )
				{
                    // Client values are filled only while design mode is unknown or already ruled
                    // out. Doubling keeps 0 as 0 and turns -1 into -2, so each later read skips
                    // the refill even when IsReady stays false.
                    if (designModeFlag == 0 || designModeFlag == -1) // unknown or is not designMode
                    {
                        designModeFlag *= 2;
                        clientMachine.FillValues(this);
                    }
				}

				return clientMachine;
			}
		}
		#endregion

		#endregion	// Public Properties

		#region Methods

		#region Public Methods

		#region UpdateDesigner

		[EditorBrowsable(EditorBrowsableState.Never)]
		public void UpdateDesigner( string propName )
		{
			if ( IsDesignMode )
				Shared.Style.UpdateDesigner( this, propName );
		}


		#endregion

		#region OnPreRender

		protected override void OnPreRender( EventArgs e )
		{
			base.OnPreRender( e );
            // By PreRender a design host would already have shown up through the sites. If the
            // flag is still unknown, it is fixed as "not design mode" so that Client reads after
            // this point skip the site checks.
            if (designModeFlag == 0) designModeFlag = -1;
		}
		#endregion

		#region Render

		protected override void Render( HtmlTextWriter output )
		{
			// The base Render is not called here, so this override writes no markup. It only
			// records the design-mode result for later reads.
			if ( !IsDesignMode )
                designModeFlag = -1;
		}
		#endregion
 
		#region ToString

		public override string ToString() 
		{
			return "";
		}
		#endregion

		#endregion	// Public Methods

		#region Interface Implementations

		#region ISupportPresetSerialization Interface Implementation 

		#region Implementation

		public virtual void Reset()
		{
			// Clearing ViewState makes every property that reads from ViewState fall back to its
			// default, such as ImageDirectoryDefault and BrowserTarget.Auto.
			ViewState.Clear();
		}

		/// <summary>
		/// This property should be overridden by the derived clases and should
		/// return path in the assembly to the resource file containing the filter xml.
		/// Default implementation of this property returns the resource with the name
		/// constructed as "{namespace of the object}.{name of the type of the object}PresetMask.xml"
		/// If such resource does not exist, then null is written for the mask xml document.
		/// </summary>
		protected virtual string PresetMaskResourcePath
		{
			get
			{
				// For example, a control type Ns.MyGrid looks for the manifest resource
				// "Ns.MyGridPresetMask.xml" in the assembly that declares the derived type.
				return this.GetType( ).Namespace + "." + this.GetType( ).Name + "PresetMask.xml";
			}
		}

		/// <summary>
		/// Reads the filter xml document from the resource stream. If the resource with the
		/// name path cannot be found in the current assembly, then this method returns null
		/// and thus no filtering is performed during the serialization process. If exception
		/// occurs while reading or parsing the filter xml resource data, it is silently eaten.
		/// </summary>
		XmlDocument ISupportPresetSerialization.FilterDocument
		{
			get
			{
				// The mask is cached only after it loads. A missing resource or a parse failure
				// returns null and is tried again on the next access.
				if ( null != filterDoc )
				{
					return filterDoc;
				}

				XmlDocument filterXml = null;
				Stream filterStream = null;
				XmlTextReader xtr = null;

				try
				{
					filterStream = this.GetType( ).Assembly.GetManifestResourceStream( PresetMaskResourcePath );

					if ( null == filterStream )
						return null;

					xtr = new XmlTextReader( filterStream );

					if ( null != xtr )
					{
						filterXml = new XmlDocument( );
						filterXml.Load( xtr );
					}

					// This line is reached only if Load succeeded, so a half-loaded document is
					// never cached.
					filterDoc = filterXml;
				}
				catch
				{
				}
				finally
				{
					// Both the reader and the stream are closed here whether loading succeeded,
					// threw, or returned early on a missing resource.
					if ( null != xtr )
						xtr.Close( );
					
					xtr = null;

					if ( null != filterStream )
						filterStream.Close( );

					filterStream = null;
				}

				return filterDoc;
			}
		}
		#endregion Implementation

		#endregion // ISupportPresetSerialization

		#region IProvideImageDirectoryResolution Interface Implementation 

		#region Implementation

		string IProvideImageDirectoryResolution.ImageDirectory
		{
			get
			{
				return this.ImageDirectory;
			}
		}

		string IProvideImageDirectoryResolution.ImageDirectoryResolved
		{
			get
			{
				return Infragistics.WebUI.Shared.Util.ClientScript.ResolveImageDirectory( this.ImageDirectory, this );
			}
		}

		// This method takes a potentially-relative URL and converts it to being an absolute url
		string IProvideImageDirectoryResolution.ResolveImageUrl( string url )
		{
			// A null or empty url is returned unchanged, which also guards the iurl[0] read below.
			if ( url == null || url.Length == 0 ) 
				return url;

			string iurl = url;
			string imageDirectory = this.ImageDirectory;

			// If the url doesn't start with ~ or . then it refers to an image
			// in the ImageDirectory. Otherwise we need to resolve the url.
			char firstChar = iurl[0];
			// A plain name or a rooted path is placed under the resolved ImageDirectory. A path
			// starting with '~' or '.', or any path when no ImageDirectory is set, goes through
			// ResolveUrl instead.
			if ( imageDirectory != null && imageDirectory.Length > 0 && '~' != firstChar && '.' != firstChar )
			{
				imageDirectory = Shared.Util.ClientScript.ResolveImageDirectory( imageDirectory, this );

				iurl = (null == iurl) ? null : iurl.Replace( "\\", "/" );

				// The leading slash is dropped because imageDirectory already ends with one. For
				// example, "/a.gif" becomes "a.gif" and yields "dir/a.gif" rather than
				// "dir//a.gif".
				if ( null != iurl && 0 < iurl.Length && '/' == iurl[ 0 ] )
				{
					iurl = iurl.Substring( 1 );
				}

				return imageDirectory + iurl;
			}

			return Infragistics.WebUI.Shared.Util.ClientScript.ResolveUrl( url, this );
		}
		#endregion Implementation

		#endregion // IProvideImageDirectoryResolution
        #endregion	// Interface Implementations
        
        #region Preset Methods

        [LocalizedDescription("LD_WebControlBase_M_SavePreset_1")]
        public void SavePreset(string filePath, string name, string desc, PresetType presetType)
        {
            Serializer.SavePreset(this, filePath, name, desc, presetType);
        }

        [LocalizedDescription("LD_WebControlBase_M_SavePreset_2")]
        public void SavePreset(TextWriter xtw, string name, string desc, PresetType presetType)
        {
            Serializer.SavePreset(this, xtw, name, desc, presetType);
        }

        [LocalizedDescription("LD_WebControlBase_M_SavePreset_3")]
        public void SavePreset(Stream stream, string name, string desc, PresetType presetType)
        {
            Serializer.SavePreset(this, stream, name, desc, presetType);
        }

        [LocalizedDescription("LD_WebControlBase_M_LoadPreset_1")]
        public void LoadPreset(string filePath, bool reset)
        {
            Serializer.LoadPreset(this, filePath, reset);
        }

        [LocalizedDescription("LD_WebControlBase_M_LoadPreset_2")]
        public void LoadPreset(Stream xtw, bool reset)
        {
            Serializer.LoadPreset(this, xtw, reset);
        }

        [LocalizedDescription("LD_WebControlBase_M_LoadPreset_3")]
        public void LoadPreset(TextReader xtw, bool reset)
        {
            Serializer.LoadPreset(this, xtw, reset);
        }

        #endregion                
                
        #region FindControl

        // <summary>
        // Looks for the descendant control in the Parent control starting from the outmost virtual root page.
        // </summary>
        // <param name="id">The unique id of the control to find. This method is case sensitive.</param>
        // <returns>Returns the control with the unique. Otherwise searches recursively in descendanst controls
        // of the first level descendants of the parent control.</returns>
        protected Control FindControlInPage(string id)
        {
			// Without a Page, for instance before the control is added to one, the search starts
			// from Parent instead. If both are null, FindControl returns null.
			return WebControlBase.FindControl( this.Page == null ? (Control)this.Parent : this.Page, id );
        }

		/// <summary>
		/// Looks for the descendant control in the Parent control starting from the outmost virtual root page.
		/// </summary>
		/// <param name="id">The unique id of the control to find. This method is case sensitive.</param>
		/// <returns>Returns the control with the unique. Otherwise searches recursively in descendanst controls
		/// of the first level descendants of the parent control.</returns>		
		[EditorBrowsable(EditorBrowsableState.Never)]
		public static Control FindControl( Control control, string id )
		{
			// A null control or one with no children yields null, so leaf controls are never
			// searched.
			if ( control == null || !control.HasControls() )
				return null;


			Control c = control.FindControl( id );

			if ( c != null )
				return c;

			foreach (Control d in control.Controls)
			{
				if (null == d)
					continue;

				// The direct ID match is case sensitive. The suffix match below ignores case.
				if (d.ID != null && d.ID.Equals(id))
				{
					return d;
				}

				c = d.FindControl(id);
				if (null != c)
				{
					// Search from upward in case the id is a prefix of other controls in this level.
					// The control id retrieved passed in the id may have the id of this control joined
					// the the actual control passed in.
					//
					string lcId = id.ToLower();
					// c.ID is dereferenced here, so the control found must have a non-null ID.
					string lcCId = c.ID.ToLower();
					if (lcId.Equals(lcCId))
						return c;

					// i is the index of the character just before the matching suffix. For
					// example, with id "panel1_btn" and found ID "btn", i = 10 - 3 - 1 = 6, which
					// is '_'. That is not a letter or digit, so the match is accepted. With
					// "xbtn", the 'x' is a letter and the match is rejected.
					int i = lcId.Length - lcCId.Length - 1;
					if (i >= 0 && lcId.EndsWith(lcCId))
					{
						if (!char.IsLetterOrDigit(lcId, i))
							return c;
					}
				}

				// If the child-level lookup finds nothing usable, the search recurses depth-first
				// into this child before moving on to its siblings.
				c = FindControl(d, id);
				if (null != c)
				{
					return c;
				}
			}

            return null;
        }
        #endregion // FindControl

		#endregion
	}
}
