/*
 * Base class for server controls that keep their property values in ViewState, build their output
 * through a renderer that subclasses supply, and apply app styling through a WebAgent created on
 * first use. Extra state objects live in a keyed table, and their view state is saved and restored
 * as id/state pairs next to the control's own state. On postback, the page registers the control
 * for post data and events. Posted XML from the ClientID + "_Data" field is parsed into property
 * values and an event list, and that list is passed on later when the page raises the data-changed
 * notification. In design mode, XML in the ClientID + "_Design" field can trigger the control's
 * own Init, Load and PreRender handlers.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.ComponentModel.Design.Serialization;
using System.Collections.Specialized;
using System.DirectoryServices;
using System.Drawing;
using System.Drawing.Design;
using System.Globalization;
using System.IO;
using System.Reflection;
using System.Text;
using System.Web;
using System.Web.UI;
using System.Web.UI.Design;
using System.Web.UI.WebControls;
using System.Xml;
using System.Xml.Schema;
using Infragistics.WebUI.Design;
using Infragistics.WebUI.Shared;
using Infragistics.WebUI.Shared.AppStyling;
using Microsoft.Win32;

namespace Infragistics.WebUI.WebControls
{
	public abstract class SmartWebControl : WebControlBase, 
		IPostBackDataHandler, 
		IPostBackEventHandler, 
		IGetClientSideEvents, 
		IProvideAppStyling, 
		IProvideStyleSheet
	{
		/// <summary>
		/// ViewState keys for the script file names, used through GetValue/SetValue instead of
		/// property names.
		/// </summary>
		private const string JavaScriptFileNameId = "js1";
		private const string JavaScriptFileNameCommonId = "jsc2";
		protected const string ClientEventsId="ClientEvents";

		/// <summary>
		/// Carries the name of a requested event; the design-time reader reuses one instance for
		/// every event it dispatches.
		/// </summary>
		internal class RequestEventArgs : EventArgs
		{
			public string EventName;
			public RequestEventArgs(string eventName)
			{
				this.EventName = eventName;
			}
		}	

		internal delegate void ActionEventHandler(object sender, RequestEventArgs args);

		/// <summary>
		/// XML reader that acts while it reads: each element named Event that has attributes is
		/// dispatched on its name attribute as soon as Read reaches it, so reading the whole string
		/// runs every request in document order.
		/// </summary>
		private sealed class DesignerRequestXmlReader : XmlTextReader
		{
			SmartWebControl respondent;
			RequestEventArgs reusableArgs;
			string eventAtom;
			string nameAtom;

			public DesignerRequestXmlReader(SmartWebControl respondent, string xmlStr) : base(new StringReader(xmlStr))
			{
				// External resources referenced by the XML are not resolved while reading.
				this.XmlResolver = null;
				this.respondent = respondent;
				// Handlers that keep this args object will see its EventName overwritten by later
				// events.
				this.reusableArgs = new RequestEventArgs(""); 
				// these atomized names may get us faster comparisons
				this.eventAtom = this.NameTable.Add("Event");
				this.nameAtom	= this.NameTable.Add("name");
			}

			public override bool Read()
			{
				bool b = base.Read();
				// Checked after base.Read so it looks at the node just read; string == tests
				// reference equality first, so names from the same NameTable match quickly. An end
				// tag has no attributes and is not dispatched again.
				if (this.LocalName == this.eventAtom && this.HasAttributes)
				{
					this.OnAction(this.GetAttribute(this.nameAtom));
				}
				return b;
			}

			internal event ActionEventHandler Action;

			private void OnAction(string nameOfRequestedEvent)
			{
				// Events without a name attribute are skipped. For example, <Event name="Load"/>
				// calls the control's own OnLoad, while an unknown name goes to Action subscribers
				// and is dropped when there are none.
				if ( null != nameOfRequestedEvent ) 
				{
					this.reusableArgs.EventName = nameOfRequestedEvent;
					if ("Init".CompareTo(nameOfRequestedEvent) == 0)
						this.respondent.OnInit(reusableArgs);
					else if ("Load".CompareTo(nameOfRequestedEvent) == 0)
						this.respondent.OnLoad(reusableArgs);
					else if ("PreRender".CompareTo(nameOfRequestedEvent) == 0)
						this.respondent.OnPreRender(reusableArgs);
					else // raise this event for somebody else to handle
					if (this.Action != null)
						this.Action(this, reusableArgs); 
				}
			}
		} // end class DesignerRequestXmlReader

		/// <summary>
		/// load designer v2.0 format
		/// </summary>
		/// <param name="xml"></param>
		private void DesignModeXmlRead(string xml)
		{
			// A null string does nothing; the empty loop body is intended, because all work
			// happens inside Read through OnAction and the loop only drains the reader.
			if (xml != null)
			{
				//initialization of the reader object resets its
				//position in the given string to the beginning
				XmlTextReader reader = new DesignerRequestXmlReader(this, xml);
				do{
				}while (reader.Read());
			}
		}

        /// <summary>
        /// Created on first use of the WebAgent property; Render and the app-styling members that
        /// read this field directly expect OnInit to have created it already.
        /// </summary>
        private WebAgent agent = null;
	
		protected internal WebAgent WebAgent
		{
			get
			{
                // The agent takes styleInfoName as it is at first access, so subclasses must set
                // that field before anything reads WebAgent.
                if (this.agent == null)
                    this.agent = new WebAgent(this, this.styleInfoName);

				return this.agent;
			}
		}

		protected override void OnInit(EventArgs e)
		{
			// App styling is set up before base.OnInit raises the Init event, so Init handlers
			// already see it.
			WebAgent.HandleAppStylingOnInit(this);
			base.OnInit (e);

		}

		/// <summary>
		/// javaScriptFile names the last script include; when it is shorter than two characters,
		/// OnPreRender uses the last path segment of defaultJavaScriptFileName instead.
		/// </summary>
		protected string defaultJavaScriptFileName = "";
		protected string javaScriptFile = "";
		protected string defaultStyleSheetFileName = "";
	    protected string clientScriptRegisterKey = string.Empty;
		protected const string DefaultJavaScriptFileNameCommon = "/ig_common/20071/scripts/ig_shared.js";
		protected SmartRenderer renderer = null;
		/// <summary>
		/// When true, OnPreRender registers no client scripts, but it still prepares the renderer.
		/// </summary>
		protected bool noScript = false;
		protected bool noCss = false;
		protected StyleInfoNames styleInfoName;
		/// <summary>
		/// Event list built from the latest posted XML and passed to OnRaisePostDataChangedEvent.
		/// </summary>
		private ArrayList _eventList;
		private string _value;
		/// <summary>
		/// State objects keyed by type id; created only when the first one is stored.
		/// </summary>
		private Hashtable subObjects;

		#region AppStyling

		[LocalizedCategory("LC_AppStyling")]
		[LocalizedDescription("LD_StyleSetName")]
		[Editor("Infragistics.WebUI.Design.StyleSetNameEditor, Infragistics.WebUI.Design.v7.1, Version=7.1.20071.1055, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(UITypeEditor))]
		public virtual string StyleSetName
		{
			get
			{
				// Stored under the key "StyleName", not the property name; a missing or non-string
				// entry reads as empty.
				object o = this.ViewState["StyleName"];
				return o is string ? (string)o : String.Empty;
			}
			set
			{
				// An unchanged value returns early, so the parsed-style cache survives. A new
				// value clears the cache so styles are parsed again, and in design mode the
				// designer is refreshed with the agent's current settings.
				if ( StyleSetName == value )
					return;

                this.parsedStyles = null;
				this.ViewState["StyleName"] = value;
				
				if (this.WebAgent.IsDesignMode)
					this.agent.HandleDesignRefresh( this.agent.AppStylingManager.EnableAppStyling, 
						this.agent.AppStylingManager.StyleSetName, 
						this.agent.AppStylingManager.StyleSetPath );
			}
		}

		/// <summary>
		/// The setter ignores the value; the file name always comes from the agent's style info.
		/// </summary>
		string IProvideAppStyling.StyleSheetFileName
		{
			get
			{
				return this.WebAgent.StyleInfo.CssFileName;
			}
			set{}
		}

		#region IProvideStyleSheet Members

		/// <summary>
		/// Both interface properties share the parsedStyles field, so clearing the cache through
		/// either one clears it for both.
		/// </summary>
		ParsedStyleCollection IProvideAppStyling.ParsedStyles
		{
			get
			{
				return this.parsedStyles;
			}
			set
			{
				this.parsedStyles = value;
			}
		}

		ParsedStyleCollection IProvideStyleSheet.ParsedStyles
		{
			get
			{
				return this.parsedStyles;
			}
			set
			{
				this.parsedStyles = value;
			}
		}

		#endregion

		[LocalizedCategory("LC_AppStyling")]
		[LocalizedDescription("LD_EnableAppStyling")]
		[DefaultValue(typeof(DefaultableBoolean), "NotSet")]
		public DefaultableBoolean EnableAppStyling
		{
			get
			{
				object o = this.ViewState["EnableAppStyling"];
				// A missing entry reads as NotSet, which matches the DefaultValue attribute.
				return o != null ? (DefaultableBoolean)o : DefaultableBoolean.NotSet;
			}
			set
			{
				this.ViewState["EnableAppStyling"] = value;
			}
		}

		[LocalizedCategory("LC_AppStyling")]
		[LocalizedDescription("LD_StyleSetPath")]
		public virtual string StyleSetPath
		{
			get
			{
				object o = this.ViewState["StyleSetPath"];
				return o is string ? (string)o : String.Empty;
			}
			set
			{
				if ( StyleSetPath == value )
					return;

                // A new path clears the parsed styles, just as StyleSetName does.
                this.parsedStyles = null;
				this.ViewState["StyleSetPath"] = value;
			}
		}

        private ParsedStyleCollection parsedStyles = null;

		string IProvideAppStyling.StylePrefix
		{
            // The setter ignores the value; the prefix always comes from the agent.
            get { return this.WebAgent.StyleInfo.CssPrefix; }
			set
			{
			}
		}

		void IProvideAppStyling.DesignRefresh( bool enableAppStyling,
			string styleSetName,
			string styleSetPath )
		{
			// Reads the agent field directly, so the agent must already exist when the designer
			// calls this.
			this.agent.HandleDesignRefresh( enableAppStyling,
                styleSetName,
                styleSetPath);
		}

		string IProvideAppStyling.ResolveImageUrl( string url )
		{
			// Before the agent exists, the URL is returned unchanged.
			if (this.agent != null)
				return this.agent.ResolveImageUrl(url);

			return url;
		}

		void IProvideAppStyling.InitializeStyles()
		{
			this.InitializeStyles();
		}

		/// <summary>
		/// CreateRenderer must return a renderer before this runs; the base version returns null,
		/// and this.renderer would then fail. The renderer sets its styles before the agent applies
		/// app styling on top of them.
		/// </summary>
		protected virtual void InitializeStyles()
		{
			EnsureRenderer();
            this.renderer.InitializeStyles(this.WebAgent);
			this.WebAgent.HandleAppStylingInitializeStyles();
		}

		/// <summary>
		/// Set in LoadPostData when the request's HTTP_DELTA value is "true"; nothing here resets
		/// it to false.
		/// </summary>
		protected bool IsAtlas = false;

		string IProvideAppStyling.StyleSetPathResolved
		{
			get
			{
				return this.WebAgent.StyleSetPathResolved;
			}
		}

		#endregion // AppStyling

		#region IGetClientSideEvents Members

		string IGetClientSideEvents.GetClientSideControlName()
		{
			return this.ID;
		}

		object IGetClientSideEvents.GetClientSideEvents()
		{
			// The result of CreateSubObject is not stored here, so later calls find it only if
			// CreateSubObject registers it through SetSubObject. If it returns a different type,
			// the cast fails.
			SmartClientEvents clientEvents = this.GetSubObject(ClientEventsId) as SmartClientEvents;
			if ( clientEvents == null )
				clientEvents = (SmartClientEvents)this.CreateSubObject(ClientEventsId);
			return clientEvents;
		}

		#endregion

		#region ClientSideEvents

		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeClientEvents()
		{
			SmartClientEvents clientEvents = this.GetSubObject(ClientEventsId) as SmartClientEvents;
			// Client events are serialized only when they exist and are not empty.
			return clientEvents != null && !clientEvents.IsEmpty;
		}

		/// <summary>
		/// Resets the <see cref="ClientEvents"/> to their default value
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetClientEvents()
		{
			SmartClientEvents clientEvents = this.GetSubObject(ClientEventsId) as SmartClientEvents;
			if ( clientEvents == null )
				return;

			clientEvents.Reset();
			// Tells the designer that the ClientEvents property changed; nothing happens if no
			// events were created.
			UpdateDesigner(ClientEventsId);
		}
		#endregion

		#region JavaScriptFileName

		[LocalizedDescription("LD_SmartWebControl_P_JavaScriptFileName")]
		[LocalizedCategory("LC_DirectoriesAndFiles")]
		public virtual string JavaScriptFileName
		{
			get
			{
				// A missing entry, or one that is not a string, reads as the subclass's
				// defaultJavaScriptFileName.
				return this.GetValue(SmartWebControl.JavaScriptFileNameId,this.defaultJavaScriptFileName);
			}
			set
			{
				this.SetValue(SmartWebControl.JavaScriptFileNameId, value);
			} 
		}

		[LocalizedDescription("LD_SmartWebControl_P_JavaScriptFileNameCommon")]
		[DefaultValue(SmartWebControl.DefaultJavaScriptFileNameCommon)]
		[LocalizedCategory("LC_DirectoriesAndFiles")]
		public virtual string JavaScriptFileNameCommon
		{
			get { return this.GetValue(SmartWebControl.JavaScriptFileNameCommonId,DefaultJavaScriptFileNameCommon); }
			set { this.SetValue(SmartWebControl.JavaScriptFileNameCommonId, value); } 
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		protected virtual bool ShouldSerializeJavaScriptFileName()
		{
			// Case-insensitive, so values that differ only in case are not serialized.
			return !(String.Compare(this.JavaScriptFileName,this.defaultJavaScriptFileName, true) == 0);
		}

		/// <summary>
		/// Resets the value of the control's <see cref="JavaScriptFileName"/> property to its default value
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual void ResetJavaScriptFileName()
		{
			this.JavaScriptFileName = this.defaultJavaScriptFileName;
			this.UpdateDesigner("JavaScriptFileName");
		}
		#endregion

		protected override void OnPreRender(EventArgs e)
		{
			// The base runs first. The page is then told to call RaisePostBackEvent and
			// LoadPostData for this control on the next postback, and GetPostBackEventReference
			// makes the page emit its postback script.
			base.OnPreRender (e);

			WebAgent.HandleAppStylingPreRender();

			Page p =this.Page;
			if (p != null)
			{					
				p.RegisterRequiresRaiseEvent(this);
				p.RegisterRequiresPostBack(this);
				p.GetPostBackEventReference(this);

				if (!noScript)
				{
					// this will be registered only once, from any control that requests it.
                    Util.ClientScript.RegisterCommonScriptResource(this, p, this.JavaScriptFileNameCommon);
                    
					// With no explicit key, a control type named Foo registers its script under
					// "ig_Foo"; GetControlType lets subclasses report a different type for this
					// key.
					string keyKey = this.clientScriptRegisterKey;
					if ( keyKey.Length == 0 )
						keyKey = string.Format(CultureInfo.InvariantCulture, "ig_{0}", this.GetControlType().Name);

					string lastInclude = this.javaScriptFile;
					if ( lastInclude.Length < 2 )
					{
						// For example, "/scripts/a.js" splits into "", "scripts" and "a.js", so
						// lastInclude becomes "a.js"; an empty default gives an empty name.
						string[] splitted = this.defaultJavaScriptFileName.Split('/');
						lastInclude = splitted[splitted.Length-1];
					}

                    string prefix = string.Empty;
					Util.ClientScript.ResolveAndRegisterClientScriptInclude(this.defaultJavaScriptFileName, prefix, JavaScriptFileName, lastInclude, this, keyKey, this.GetControlType() );
				}

				// The renderer is created even when noScript is set; child controls are built
				// before the renderer's PreRender runs.
				EnsureRenderer();

				this.EnsureChildControls();

				if (renderer != null)
					renderer.PreRender();
			}

		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual Type GetControlType()
		{
			return this.GetType();
		}				

		protected void EnsureRenderer()
		{
			if (renderer == null)
				renderer = CreateRenderer();

		}

		protected virtual SmartRenderer CreateRenderer()
		{ 
			return null; 
		}

		#region Render

		/// <summary>
		/// Renders the contents of the control.
		/// </summary>
		/// <param name="output"> The writer used to write the HTML markup.</param>
		protected override void Render(HtmlTextWriter output)
		{			
            // HandleInitRender may return a different writer, and every later step writes to it.
            // HandlePostRender runs only after the contents are written.
            SmartHtmlTextWriter smartHtmlTextWriter = new SmartHtmlTextWriter(output);
			output = this.agent.HandleInitRender(smartHtmlTextWriter );

			WebAgent.HandleAppStylingRender(output);
			
			RenderContents(output);

			this.agent.HandlePostRender();
		}

		#endregion

		#region ViewState

		/// <summary>
		/// Each typed overload returns the default when the key is missing or holds another type;
		/// this object overload falls back only when the entry is null.
		/// </summary>
		protected internal virtual object GetValue(string id, object def)
		{
			object o = ViewState[id];
			return o == null ? def : o;
		}				

		protected virtual string GetValue(string id,string def)
		{
			object o = ViewState[id];
			return o is string ? (string)o : def;
		}

		protected virtual int GetValue(string id, int def)
		{
			object o = ViewState[id];
			return o is int ? (int)o : def;
		}

		protected virtual double GetValue(string id, double def) 
		{
			object o = ViewState[id];
			return o is double ? (double)o : def;
		}

		protected virtual bool GetValue(string id, bool def)
		{
			object o = ViewState[id];
			return o is bool ? (bool)o : def;
		}

		protected virtual DateTime GetValue(string id, DateTime def)
		{
			object o = ViewState[id];
			return o is DateTime ? (DateTime)o : def;
		}

        protected virtual SmartDate GetValue(string id, SmartDate def)
        {
            object o = ViewState[id];
            return o is SmartDate ? (SmartDate)o : def;
        }

		protected virtual Color GetValue(string id, Color def)
		{
			object o = ViewState[id];
			return o is Color ? (Color)o : def;
		}

		/// <summary>
		/// A long id is stored under its decimal text, so 12L and "12" share the same ViewState
		/// slot. OnPropertyChange runs after the value is stored.
		/// </summary>
		protected virtual void SetValue(long id, object value)
		{
			this.ViewState[id.ToString()] = value;
			OnPropertyChange(id, value);
		}

		public virtual void SetValue(string id, object value)
		{
            this.ViewState[id] = value;
			OnPropertyChange(id, value);
		}

		protected virtual void OnPropertyChange(long id, object newValue) {}
		protected virtual void OnPropertyChange(string id, object newValue) {}

		/// <summary>
		/// For example, prefix "Tb" with id "ItemStyle" gives the class "TbItem"; Replace removes
		/// every occurrence of "Style" from the id.
		/// </summary>
		protected void InitializeStyle(string StylePropertyId, Infragistics.WebUI.Shared.Style styleRef)
		{
			styleRef.internalClassDefault = this.ControlPrefix + StylePropertyId.Replace("Style", string.Empty);
			styleRef.SetDesignerOwner(this, StylePropertyId);
		}

		protected virtual string ControlPrefix
		{
			get { return string.Empty; }
		}

		/// <summary>
		/// Clears the control's own ViewState and resets every sub-object that is a WebObjectBase;
		/// other sub-objects are left as they are.
		/// </summary>
		public override void Reset()
		{
			if (ViewState != null)           
				ViewState.Clear();

			if (subObjects != null && subObjects.Count > 0)
				foreach (System.Web.UI.IStateManager stateMgr in subObjects.Values)
				{
					WebObjectBase obj = stateMgr as WebObjectBase;
					if (obj != null)
						obj.Reset();
				}
		}

		#endregion // ViewState

		#region IPostBackDataHandler


		public void RaisePostBackEvent(string eventArgument)
		{
			OnRaisePostBackEvent(eventArgument);
		}

		protected virtual void OnRaisePostBackEvent(string eventArgument)
		{
		}

		public bool LoadPostData(string postDataKey, NameValueCollection values)
		{
			// Only the LoadPostData path can set IsAtlas; the subclass hook runs after it.
			if (!this.IsDesignMode && Page != null && Page.Request["HTTP_DELTA"] == "true")
				IsAtlas = true;

			return OnLoadPostData(postDataKey, values);
		}

		protected virtual bool OnLoadPostData(string postDataKey, NameValueCollection values)
		{
			// The client posts its state in a field named ClientID + "_Data"; a missing or empty
			// field means no data for this control.
			_value = values[ClientID+"_Data"];
	
			bool valueIsNotNull = (_value != null && _value.Length > 0);

			if (valueIsNotNull)
			{
					XmlDocument xmlDoc = new XmlDocument();
					xmlDoc.XmlResolver = null;

					try
					{
						// Decoded with the system default encoding, then any double-encoded plus
						// ("%252B") becomes "%2B" again. A parse failure makes the method return
						// false.
						string xml = HttpUtility.UrlDecode(_value, System.Text.Encoding.Default).Trim();
						xml = xml.Replace("%252B", "%2B");

						xmlDoc.LoadXml(xml);
					}
					catch (Exception)
					{
						valueIsNotNull = false;
					}
					
					XmlNode xmlNode = null;
			
					// Each child of the root element, and each sibling after it, is applied to
					// this control in document order.
					if (xmlDoc.HasChildNodes && xmlDoc.FirstChild.HasChildNodes)
						xmlNode = xmlDoc.FirstChild.FirstChild;

					if (xmlNode!=null)
					{
						// A new list is created only when there are nodes to process.
						_eventList = new ArrayList();

						do
						{
							OnLoadPostControlState(xmlNode, this, _eventList);
							xmlNode = xmlNode.NextSibling;
						} while (xmlNode!=null);
					}
			}
			else if (IsDesignMode)
				this.DesignModeXmlRead(values[this.ClientID + "_Design"]);

			// True only when data was posted and parsed without an exception; ASP.NET then calls
			// RaisePostDataChangedEvent.
			return valueIsNotNull;
		}								
		
		/// <summary>
		/// Each attribute is matched to a property of the target by name, ignoring case. Its value
		/// is URL-decoded and converted from a string when the converter allows it; properties of
		/// type object receive the decoded string, and all other attributes are ignored. Then the
		/// first StateItems element found at or after this node has each of its children passed to
		/// OnLoadPostStateItem.
		/// </summary>
		protected virtual void OnLoadPostControlState(XmlNode xmlNode, object targetObject, ArrayList eventList)
		{
			if (xmlNode != null && targetObject != null)
			{
				object keyVal = null;

				TypeConverter converter;
				foreach (XmlAttribute attribute in xmlNode.Attributes)
				{
					PropertyDescriptor property = TypeDescriptor.GetProperties(targetObject).Find(attribute.Name, true);
					if (property!=null)
					{
						converter = property.Converter;

						//"Item" property of ViewState object has type of System.Object
						bool convertFromString = converter.CanConvertFrom(typeof(string));
						bool isObject = property.PropertyType == typeof(object);
						if (convertFromString || isObject)
						{
							keyVal = HttpUtility.UrlDecode(attribute.Value, System.Text.Encoding.Default);
							if (convertFromString)
								keyVal = property.Converter.ConvertFromString((string)keyVal);
							property.SetValue(targetObject, keyVal);
						}
					}
				}

				XmlNode curNode = xmlNode;
				while (curNode != null)
				{
					if (curNode.Name == "StateItems")
					{
						foreach (XmlNode childNode in curNode.ChildNodes) 
						{
							OnLoadPostStateItem(childNode, eventList);
						}
						break;
					}

					curNode = curNode.NextSibling;
				}
			}
		}

		/// <summary>
		/// Hook for subclasses; the base ignores state items.
		/// </summary>
		protected virtual void OnLoadPostStateItem(XmlNode xmlNode, ArrayList eventList)
		{
		}

		/// <summary>
		/// Notifies the control that its loaded post data has changed.
		/// </summary>		
		public virtual void RaisePostDataChangedEvent()
		{
			// Passes on the list collected by the latest LoadPostData call.
			OnRaisePostDataChangedEvent(_eventList);
		}

		/// <summary>
		/// Overridden to handle client callback.
		/// </summary>
		public virtual void OnRaisePostDataChangedEvent(ArrayList eventList)
		{	
		}
		#endregion	// IPostBackDataHandler


		#region Sub Objects
		protected Hashtable SubObjects
		{
			get{ return this.subObjects; }
		}

		/// <summary>
		/// The base creates nothing. Overrides build the object for a type id, and LoadViewState
		/// relies on them to restore sub-object state.
		/// </summary>
		protected virtual System.Web.UI.IStateManager CreateSubObject(string typeID){ return null; }

		protected Object GetSubObject(string id)
		{
			return (this.subObjects == null) ? null : this.subObjects[id];
		}

		/// <summary>
		/// Replaces any object with the same id. If the control is already tracking view state, the
		/// new object starts tracking at once, so its changes are saved.
		/// </summary>
		protected virtual void SetSubObject(string id, System.Web.UI.IStateManager stateMgr)
		{
			if (this.subObjects == null)
				this.subObjects = new Hashtable();

			this.subObjects[id] = stateMgr;

			if (this.IsTrackingViewState)
				stateMgr.TrackViewState();
		}
		#endregion // Sub Objects

		#region Overrides
		/// <summary>
		/// Expects the Pair array built by SaveViewState: the "this" entry goes to the base class,
		/// and each other id is rebuilt through CreateSubObject, with entries it cannot create
		/// dropped. Any other saved value goes straight to the base.
		/// </summary>
		protected override void LoadViewState(object savedState)
		{
			if (savedState is Object[])
			{
				Pair[] pairs = savedState as Pair[];
				foreach (Pair p in pairs)
				{
					if (p==null)
						continue;

					string typeID = (string)p.First; 
					
					if (typeID==null)
						continue;

					if ( typeID == "this")
						base.LoadViewState(p.Second);
					else
					{
						IStateManager stateMgr = this.CreateSubObject(typeID);
									
						if (stateMgr!=null)
							stateMgr.LoadViewState(p.Second);
					}
				}
			}
			else
				base.LoadViewState(savedState);
		}
				
		/// <summary>
		/// Slot 0 holds the control's own state and the sub-objects fill the slots after it, in
		/// table order. For example, with two sub-objects, own state present and only one
		/// sub-object holding state, the array becomes [this, A, null]; that count of 2 is below 3,
		/// so it is packed down to [this, A]. If no sub-object has state, only the control's own
		/// state is returned.
		/// </summary>
		protected override object SaveViewState()
		{
			object viewstate = base.SaveViewState();
				
			int count = this.subObjects == null ? 0 : this.subObjects.Count;

			if (count > 0)
			{
				int viewstateCount = 0;
				int lastKeyObject = 0;
				Object[] pairArray = null;
				

				foreach (string typeID in this.subObjects.Keys)
				{
					System.Web.UI.IStateManager stateMgr = this.subObjects[typeID] as System.Web.UI.IStateManager;

					if (stateMgr!=null)
					{
						object subviewstate = stateMgr.SaveViewState();

						if (subviewstate != null)
						{
							if (pairArray == null)
							{
								// The array's element type is Pair, which lets LoadViewState read
								// it back as Pair[].
								pairArray = new Pair[count + 1];

								if (viewstate != null)
								{
									pairArray[0] = new Pair("this", viewstate);		 
									viewstateCount++;
								}
							}

							pairArray[++lastKeyObject] = new Pair(typeID, subviewstate);
							viewstateCount++;
						}
					}
				}

				if (lastKeyObject == 0)
					return viewstate;
				else if (viewstateCount == count+1)
					return pairArray;
				else
				{
					Object[] result = new Pair[viewstateCount];
					int j = 0;

					// Copies the entries that are not null in order; a missing own state at slot 0
					// is skipped.
					for (int i=0; i<=count; i++)
					{
						if (j >= viewstateCount)
							break;

						if (pairArray[i] != null)
							result[j++] = pairArray[i];
					}
					return result;
				}
			}

			return viewstate;
		}
		
		/// <summary>
		/// Sub-objects present now start tracking here; ones added later start tracking in
		/// SetSubObject.
		/// </summary>
		protected override void TrackViewState()
		{
			base.TrackViewState();

			if (subObjects != null && subObjects.Count >0)
				foreach (IStateManager stateMgr in subObjects.Values)
					stateMgr.TrackViewState();
		}

		#endregion

		#region Utility Methods
		/// <summary>
		/// Sets the internal flag keeping track of the state our of ViewState indicating whether or not its state
		/// needs to be persitted between Posts. The method itself merely iterates the control's viewstate hashtable
		/// setting the IsDirty flag, without altering the actual values in any way.
		/// </summary>
		internal void SetViewStateDirty() { ICollection viewKeys = this.ViewState.Keys;foreach(string key in viewKeys) this.ViewState.SetItemDirty(key, true); }

		#endregion //Utility Methods

		#region StyleSheetFileName


		[LocalizedDescription("LD_SmartWebControl_P_StyleSheetFileName")]
		[LocalizedCategory("LC_DirectoriesAndFiles")]
		[Editor(typeof(System.Web.UI.Design.UrlEditor), typeof(UITypeEditor))]
		public virtual string StyleSheetFileName
		{
			get
			{
				// While app styling resolves as enabled, the agent's path wins over the stored
				// "CssFile" value.
				return this.WebAgent.EnableAppStylingResolved ? this.WebAgent.FullStyleSheetPath : this.GetValue("CssFile", this.defaultStyleSheetFileName);				
			}
			set
			{				
				// The comparison uses the getter, so with app styling on, the new value is
				// compared with the agent's path before the parsed styles are cleared.
				if (value != this.StyleSheetFileName)
                    ((IProvideStyleSheet)this).ParsedStyles = null;

				this.SetValue("CssFile", value);
			}
		} 

		[EditorBrowsable(EditorBrowsableState.Never)]
		protected virtual bool ShouldSerializeStyleSheetFileName()
		{
			// Case-insensitive, as it is for JavaScriptFileName.
			return !(String.Compare(this.StyleSheetFileName, this.defaultStyleSheetFileName, true) == 0);
		}

		/// <summary>
		/// Resets the value of the control's <see cref="StyleSheetFileName"/> property to its default value
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetStyleSheetFileName()
		{
			this.StyleSheetFileName = this.defaultStyleSheetFileName;
			this.UpdateDesigner("StyleSheetFileName");
		}

		/// <summary>
		/// Always empty in this class; the setter ignores the value.
		/// </summary>
		public virtual string StyleSheetDirectory
		{
			get{return "";}
			set{}
		}

		#endregion // CssFile
	}
}
