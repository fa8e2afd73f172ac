#region Using directives

using System;
using System.Xml;
using System.ComponentModel;
using System.Globalization;
using System.Web.UI;
using Infragistics.WebUI.Shared;
using Infragistics.WebUI.Shared.Util;
using Infragistics.WebUI.Util;
using Infragistics.WebUI.Util.Serialization;

#endregion Using directives

namespace Infragistics.WebUI.WebControls
{
	/// <summary>
	/// Base class for all web controls. 
	/// </summary>
	public abstract class WebControlBase : System.Web.UI.WebControls.WebControl, IProvideImageDirectoryResolution, ISupportPresetSerialization
	{
		protected const string ImageDirectoryDefault= "";

		protected const string ImageDirectoryID		= "ImageDirectory";

		private ClientMachine clientMachine;

		private XmlDocument filterDoc = null;

		// Methods to detect design-time and then get Client Browser Information		
		private	int designModeFlag = 0; // 0==unitialized; -1/1==false/true setflag; -2/2==value can be trusted/true

		/// <summary>
		/// Initializes a new instance of the <see cref="WebControlBase"/> class.
		/// </summary>
		protected WebControlBase() : base()
		{ 
		}

		/// <summary>
		/// Initializes a new instance of the <see cref="WebControlBase"/> class.
		/// </summary>
		protected WebControlBase( HtmlTextWriterTag tag ) : base( tag )
		{ 
		}
		

		//**********************************************************************
		// Public Properties
		//**********************************************************************
		[ LocalizedCategory("LC_DirectoriesAndFiles"),
		LocalizedDescription("LD_WebControlBase_ImageDirectory"),
		DefaultValue(ImageDirectoryDefault)]
		public virtual string ImageDirectory
		{ 
			get
			{
				object val = ViewState[ImageDirectoryID];
				return ( val is string ? (string) val : ImageDirectoryDefault );
			}
			set
			{
				// Null and whitespace-only input both become empty, which removes the key so the
				// getter falls back to ImageDirectoryDefault.
				if ( value == null )
					value = String.Empty;
				else
					value = value.Trim();

				if ( value.Length == 0 )
				{
					ViewState.Remove(ImageDirectoryID);
				}
				else
				{
					// Replace each backslash "\" with a forwardslash "/"
					value = value.Replace( @"\", "/" );

					// Ensure ends with forwardslash
					if ( ! value.EndsWith("/") )
						value = value + "/";

					ViewState[ImageDirectoryID] = value;
				}
			}
		}
		[
		LocalizedCategory("LC_Behavior"),
		LocalizedDescription("LD_WebControlBase_BrowserTarget"),
		DefaultValue(BrowserTarget.Auto)
		]
		public virtual BrowserTarget		BrowserTarget
		{ 
			get
			{
				object val = ViewState["BrowserTarget"];
				// A missing entry means BrowserTarget was never set, so Auto is returned, matching
				// the DefaultValue attribute.
				return ( val == null ? BrowserTarget.Auto : (BrowserTarget) val );
			}
			set
			{
				ViewState["BrowserTarget"] = value;
			}
		}

		// Methods to detect design-time and then get Client Browser Information
		
		/// <summary>
		/// Returns true if the control is rendered on a designer surface (when the property hasn't been set yet), otherwise returns false.
		/// </summary>
		[ 
		EditorBrowsable(EditorBrowsableState.Advanced),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
		Browsable(false)
		]
		public virtual bool IsDesignMode
		{
			get
			{
				// designModeFlag is 0 until decided; positive means design mode and negative means
				// not. Once it is nonzero the answer is cached for the life of the control, so a
				// later Site change is never seen.
				if ( designModeFlag != 0 )
					return designModeFlag > 0;

				// Either the control's own site or the page's site may carry the designer's
				// DesignMode. A false result is not cached here, so the check repeats until
				// OnPreRender or Client settles the flag.
				if ( ( this.Site != null && this.Site.DesignMode ) || 
					( this.Page != null && this.Page.Site != null && this.Page.Site.DesignMode ) )
					return ( designModeFlag = 1 ) > 0;  // inline if to return true

				return false;
			}
		}

		/// <summary>
		/// Gets the ClientMachine object that can be used to find out information about the client browser and machine.
		/// </summary>
		[
		EditorBrowsable(EditorBrowsableState.Advanced),
		Browsable(false),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)
		]
		public ClientMachine Client
		{
			get
			{
				if ( clientMachine == null )
					clientMachine = new ClientMachine();

				if ( ! clientMachine.IsReady )
				{
					// FillValues runs only while the flag is 0 or -1. At 1 (design mode) the
					// ClientMachine is returned unfilled, because there is no real browser request
					// to read.
					if ( designModeFlag == 0 || designModeFlag == -1 )
					{
						// When the flag is still 0 this call may set it to 1 and return early.
						// Otherwise the flag stays 0 and falls through to fill values.
						if ( designModeFlag == 0 && this.IsDesignMode )
							return clientMachine;
						else
						{
							// Doubling marks that the flag was read while filling: 0 stays 0, and
							// -1 becomes -2. After that this branch is skipped, so FillValues runs
							// at most once per settled state.
							designModeFlag *= 2;
							clientMachine.FillValues( this );
						}
					}
				}
				return clientMachine;
			}
		}

		/// <summary>
		/// If the control has been rendered on the designer surface, this called for any property that affects the
		/// look of the control. Internally it will call Infragistics.WebUI.Shared.Style.UpdateDesigner if the control
		/// is in design mode.
		/// <param name="propName">Name of the property being updated</param>
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		public void UpdateDesigner( string propName )
		{
			if ( this.IsDesignMode )
				Infragistics.WebUI.Shared.Style.UpdateDesigner( this, propName );
		}

		/// <summary>
		/// Fires the PreRender event. If designModeFlag hasn't been set yet, it gets set to false.
		/// </summary>
		/// <param name="e">Event data</param>
		protected override void OnPreRender( System.EventArgs e )
		{
			// The base event fires before the flag is settled, so PreRender handlers that read
			// IsDesignMode still run the full site check.
			base.OnPreRender( e );

			// if we're this far into execution and designModeFlag is still 0 then it means we're not in designmode
			// because designModeFlag will be set in any situation that inquires the IsDesignMode property in preceding portions of execution
			// such as:
			//		WebControlBase::Client -> get: clientMachine.FillValues( this );
			//		WebControlBase::IsDesignMode
			if ( designModeFlag == 0)
				designModeFlag = -1;
		}
		
		/// <summary>
		/// Returns an empty string.
		/// </summary>
		/// <returns>Empty string</returns>
		public override string ToString()
		{
			return "";
		}
		
		/// <summary>
		/// Clears the list of view state data.
		/// </summary>
		public virtual void Reset()
		{
			// Clearing view state returns every property backed by it, such as ImageDirectory and
			// BrowserTarget, to its default. LoadPreset can rely on this to load only what a
			// preset file holds.
			ViewState.Clear();
		}

		/// <summary>
		/// The manifest resource name of the preset mask xml file.
		/// </summary>
		protected virtual string PresetMaskResourcePath 
		{ 
			get 
			{
				// For a type Ns.Grid this gives "Ns.GridPresetMask.xml", looked up in the assembly
				// that defines the concrete type.
				return string.Concat( this.GetType().Namespace, ".", this.GetType().Name, "PresetMask.xml" ); 
			}
		}

		XmlDocument ISupportPresetSerialization.FilterDocument
		{
			get
			{
				// A loaded mask is cached. A missing resource or a load failure leaves filterDoc
				// null, so every later call tries the load again.
				if ( filterDoc != null )
					return filterDoc;

				XmlDocument doc = null;
				System.IO.Stream fs = null;
				XmlTextReader xtr = null;
				try
				{
					fs = this.GetType().Assembly.GetManifestResourceStream( this.PresetMaskResourcePath );
					if ( fs == null )
						return null;
					xtr = new XmlTextReader( fs );
					if ( xtr != null )
					{
						// Clearing the resolver stops the reader from fetching external DTDs or
						// entities while it parses the embedded mask.
						xtr.XmlResolver = null;
						doc = new XmlDocument();
						doc.Load( xtr );
					}
					filterDoc = doc;
				}
				catch
				{}
				finally
				{
					if ( xtr != null )
						xtr.Close();
					xtr = null;
					if ( fs != null )
						fs.Close();
					fs = null;
				}

				return filterDoc;
			}
		}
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
				return ClientScript.ResolveImageDirectory(this.ImageDirectory, this);
			}
		}

		string IProvideImageDirectoryResolution.ResolveImageUrl( string url )
		{
			if ( url == null || url.Length == 0 )
				return url;

			string imageDirectory = this.ImageDirectory;
			char firstChar = url[0];
			// Urls starting with '~' or '.' are app- or page-relative and bypass ImageDirectory.
			// For example, ImageDirectory "img/" and url "\a\b.gif" give the resolved "img/"
			// followed by "a/b.gif".
			if ( imageDirectory != null && imageDirectory.Length > 0 && firstChar != '~' && firstChar != '.' )
			{
				imageDirectory = ClientScript.ResolveImageDirectory(imageDirectory, this);
				url = url.Replace("\\", "/");
				// One leading slash is dropped because ImageDirectory already ends with "/", so
				// the two joined parts do not produce "//".
				if ( url[0] == '/' )
					url = url.Substring( 1 );
				return imageDirectory + url;
			}
			else
				return ClientScript.ResolveUrl(url, this);
		}

		#region Methods to serialize

		/// <summary>
		/// Saves the properties of the control to an XmlFile. The preset names, filename, and description are stored in the 
		/// Infragistics Preset Information node. The Name node will contain the name of the control.
		/// </summary>
		/// <remarks>
		/// If the file does not exist, SavePreset will create the file. The XmlFile can use either a relative path or a fully qualified path. 
		/// If the path is not fully qualified, the current execution directory will be used to locate the XmlFile.
		/// </remarks>
		[LocalizedDescription("LD_WebControlBase_M_SavePreset_1")]
		public void SavePreset( string filePath, string name, string desc, PresetType presetType )
		{
			Serializer.SavePreset( this, filePath, name, desc, presetType );
		}

		/// <summary>
		/// Saves the Presets to a TextWriter.
		/// </summary>
		/// <param name="textWriter">TextWriter used to write XML data.</param> 
		[LocalizedDescription("LD_WebControlBase_M_SavePreset_2")]
		public void SavePreset( System.IO.TextWriter textWriter, string name, string desc, PresetType presetType )
		{
			Serializer.SavePreset( this, textWriter, name, desc, presetType );
		}

		/// <summary>
		/// Saves the Presets to a Stream.
		/// </summary>
		/// <param name="stream">A Stream used to write XML data.</param> 
		public void SavePreset( System.IO.Stream stream, string name, string desc, PresetType presetType )
		{
			Serializer.SavePreset( this, stream, name, desc, presetType );
		}

		/// <summary>
		/// Loads properties from an XmlFile into the control.
		/// </summary>
		/// <remarks>
		/// The XmlFile can use either a relative path or a fully qualified path. 
		/// If the path is not fully qualified, the current execution directory will be used to locate the XmlFile.
		/// Also, the method LoadPreset will not delete properties that existed on the object
		/// before calling this method. However, to load only the properties found in the file,
		/// call Reset() prior to calling this method. In this way, only the properties serialized
		/// in the file will be available.
		/// </remarks>
		[LocalizedDescription("LD_WebControlBase_M_LoadPreset_1")]
		public void LoadPreset( string filePath, bool reset )
		{
			Serializer.LoadPreset( this, filePath, reset );
		}

		/// <summary>
		/// Loads properties from a Stream stream into the control.
		/// </summary>
		[LocalizedDescription("LD_WebControlBase_M_LoadPreset_2")]
		public void LoadPreset( System.IO.Stream stream, bool reset )
		{
			Serializer.LoadPreset( this, stream, reset );
		}

		/// <summary>
		/// Loads properties from a TextReader into the control.
		/// </summary>
		[LocalizedDescription("LD_WebControlBase_M_LoadPreset_3")]
		public void LoadPreset( System.IO.TextReader reader, bool reset )
		{
			Serializer.LoadPreset( this, reader, reset );
		}

		#endregion

		#region Static FindControl

		/// <summary>
		/// Attempts to find the control with the specified id.
		/// </summary>
		/// <param name="id">Control id</param>
		/// <returns>Control object or null if the control is not found</returns>
		protected Control FindControlInPage( string id )
		{
			// Outside a page (Page is null) the search starts from the parent, so only that
			// subtree is searched.
			return FindControl(this.Page == null ? this.Parent : this.Page, id);
		}

		/// <summary>
		/// Attempts to find the control with the specified id underneath the specified control.
		/// </summary>
		/// <param name="control">Control container</param>
		/// <param name="id">Control id</param>
		/// <returns>Control object or null if the control is not found</returns>
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		public static Control FindControl( Control control, string id )
		{
			// A container with no children returns null even if the container's own ID matches.
			if ( control == null || ! control.HasControls() )
				return null;

			// Control.FindControl searches only the current naming container, which is why the
			// loop below walks each child by hand.
			Control cc = control.FindControl( id );
			if ( cc != null )
				return cc;

			foreach ( Control c in control.Controls )
			{
				if ( c != null )
				{
					if ( c.ID != null && c.ID.Equals( id ) )
						return c;

					cc = c.FindControl( id );
					if ( cc != null )
					{
						// A hit found through a child's naming container is accepted only if its
						// ID equals the id ignoring case. It is also accepted if the id ends in
						// that ID right after a ':' or '$' separator, as in a qualified
						// "outer$inner".
						string key = id.ToLower( System.Globalization.CultureInfo.InvariantCulture );
						string value = cc.ID.ToLower( System.Globalization.CultureInfo.InvariantCulture );
						if (  key.Equals( value ) )
							return cc;

						// For key "outer$inner" and value "inner", index is 5 and key[5] is '$'. A
						// negative index means the ID is longer than the key and cannot be a
						// suffix of it.
						int index = key.Length - value.Length - 1;
						if ( index >= 0 && key.EndsWith( value ) )
						{
							if ( key[ index ] == ':' || key[ index ] == '$' )
								return cc;
						}
					}

					// Recursion goes depth-first, so the first match in child order wins when IDs
					// repeat across containers.
					if ( ( cc = FindControl( c, id ) ) != null )
						return cc;
				}
			}
			return null;
		}

		#endregion FindControl
	}
}
