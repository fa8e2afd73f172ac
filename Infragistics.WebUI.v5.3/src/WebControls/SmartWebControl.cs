/*
 * Provides a base for web controls that keep their properties in view state, take client-side
 * state back as URL-encoded XML on postback, and register style sheet and script includes before
 * rendering. Each instance registers with a shared StyleRepository in OnInit, leaves it at the end
 * of OnPreRender, and has the retained reference notified once more during Render. Sub-objects are
 * kept in a keyed table and saved next to the control's own view state as a Pair array. Subclasses
 * plug in by overriding CreateRenderer, CreateSubObject, OnLoadPostStateItem and the various On*
 * hooks.
 */
namespace Infragistics.WebUI.WebControls {
    using System.ComponentModel;
    using System.Web.UI;
    using System;
    using Infragistics.WebUI.Design; 

    using System.Text;
    using System.Collections;
    using Infragistics.WebUI.Shared;
    using System.Collections.Specialized;
    using System.Drawing;
    using System.Drawing.Design;
    using System.Xml;
    using System.IO;
  public abstract class SmartWebControl : WebControlBase, IPostBackDataHandler, IPostBackEventHandler, IGetClientSideEvents
	{
		/// <summary>
		/// View-state keys under which JavaScriptFileName and JavaScriptFileNameCommon are stored.
		/// </summary>
		const string	   JavaScriptFileNameId		= "js1";
		const string	   JavaScriptFileNameCommonId		= "jsc2";

		protected const string ClientEventsId = "ClientEvents";

		private Infragistics.WebUI.Shared.ParsedStyleCollection   parsedStyles = null;

		protected string	defaultJavaScriptFileName = "";
		protected const string DefaultJavaScriptFileNameCommon = "/ig_common/20053/scripts/ig_shared.js";
		protected string	defaultStyleSheetFileName = "";

		/// <summary>
		/// Key used to register the control's script include; when empty, OnPreRender uses the
		/// runtime type name instead.
		/// </summary>
		protected string clientScriptRegisterKey = string.Empty;

   
		/// <summary>
		/// Created lazily by EnsureRenderer through CreateRenderer. It stays null unless a subclass
		/// supplies one.
		/// </summary>
		protected SmartRenderer  renderer = null;

		private ArrayList _eventList;
		private string _value;
		private Hashtable subObjects;

		/// <summary>
		/// This property can be used to indicate if CSS Parse error dialogs have been shown, so that we don't show them again during a repeated
		/// property get/set (such as serialization)
		/// </summary>
		internal bool stopCssParseErrorNotifications = false;

		/// <summary>
		/// Holds the repository reference separately from the release flag, so the reference
		/// outlives a release and can still be notified during Render.
		/// </summary>
		private Infragistics.WebUI.Shared.StyleRepository			styleRepoRef		= null;
		private bool styleRepoReleased = false;
		/// <summary>
		/// Acts as a one-way latch. Assigning null sets the released flag without clearing
		/// styleRepoRef. After that, reads return null and writes are ignored until
		/// RecantStyleRepositoryRelease or design-mode OnInit clears the flag.
		/// </summary>
		private Infragistics.WebUI.Shared.StyleRepository			styleRepo
		{
			get
			{
				if (styleRepoReleased)
					return null;

				return styleRepoRef;
			}

			set
			{
				if (styleRepoReleased)
					return;

				if (value != null)
					this.styleRepoRef = value;
				else
					styleRepoReleased = true;
			}
		}

		private void RecantStyleRepositoryRelease()
		{
			this.styleRepoReleased = false;
		}

		private void NotifyStyleRepositoryOfRender()
		{
			// Lifts the latch for this one call so the getter returns the retained reference. The
			// latch is then restored, and if it had been released, the reference is dropped so it
			// is notified only once.
			bool tempB = styleRepoReleased;
			styleRepoReleased = false;

			this.styleRepo.NotifyOfRender(this);

			styleRepoReleased = tempB;
			if (tempB)				styleRepoRef = null;
		}

   		/// <summary>
		/// Gets or sets the name of the style sheet you want to apply to the button bar/tab stip/menu. Please note, your
		/// final resulting style is determined by your combination of the various properties of
		/// this button bar/tab strip/menu, in conjunction with any CSS style specified here.
		/// </summary>
		[
		Infragistics.WebUI.Shared.LocalizedDescription("LD_SmartWebControl_P_StyleSheetFileName"),
		Editor(typeof(System.Web.UI.Design.UrlEditor), typeof(System.Drawing.Design.UITypeEditor)),
		Infragistics.WebUI.Shared.LocalizedCategory("LC_DirectoriesAndFiles")
		]
		public virtual string  StyleSheetFileName
		{
		   get
		   {	   
			  return GetValue("CssFile",  this.defaultStyleSheetFileName );
		   }
			set
			{
				// Only the very first assignment is recorded as the last known good file name.
				// After that, only NotifyStyleSheetFileNameAccepted updates it.
				if (!this.lastKnownGoodSsfnInitd && this.lastKnownGoodStyleSheetFN == null)
				{
					this.lastKnownGoodStyleSheetFN = value;
					this.lastKnownGoodSsfnInitd = true;
				}

				// A different file name invalidates the cached parse result, so
				// CheckForCssStyleSheet can build a fresh one.
				if (value != this.StyleSheetFileName)
					this.ParsedStyles = null;

				this.SetValue("CssFile", value);
			}
		}

		[EditorBrowsable(EditorBrowsableState.Advanced)]
		protected virtual bool ShouldSerializeStyleSheetFileName()
		{
			// The comparison ignores case, so "Style.css" against a default of "style.css" is not
			// serialized.
			return ( string.Compare(this.StyleSheetFileName, this.defaultStyleSheetFileName, true) != 0 );
		}

		[EditorBrowsable(EditorBrowsableState.Advanced)]
		public void ResetStyleSheetFileName()
		{
			this.StyleSheetFileName = this.defaultStyleSheetFileName;
			UpdateDesigner("StyleSheetFileName");
		}

		internal void RecoverStyleSheetFileName()
		{
			// Restores the last accepted name and then forgets it, so a second recovery falls back
			// to the default instead.
			if (this.lastKnownGoodStyleSheetFN != null)
			{
				if (this.IsDesignMode)
				{
					// For some reason, resetting the property at design time does not actually reset the value in the designer P(
					TypeDescriptor.GetProperties(this)["StyleSheetFileName"].SetValue(this, string.Empty);
                    TypeDescriptor.GetProperties(this)["StyleSheetFileName"].SetValue(this, this.lastKnownGoodStyleSheetFN);
				}
				else
					this.StyleSheetFileName = this.lastKnownGoodStyleSheetFN;

				// Cleared so the next recovery attempt, if the restored name also fails, uses the
				// default file name.
				this.lastKnownGoodStyleSheetFN = null;
			}
			else
			{
				// Design mode goes through the property descriptor so the designer sees the
				// change.
				if (this.IsDesignMode)
                    TypeDescriptor.GetProperties(this)["StyleSheetFileName"].SetValue(this, this.defaultStyleSheetFileName);
				else
					this.StyleSheetFileName = this.defaultStyleSheetFileName;
			}
		}

		internal void NotifyStyleSheetFileNameAccepted()
		{
			// Called after a successful parse: records the current name as good, lets parse errors
			// be reported again, and resets the retry budget.
			this.lastKnownGoodStyleSheetFN = this.StyleSheetFileName;
			this.stopCssParseErrorNotifications = false;
			this.ssfnRecoveryCounter = 0;
		}

		internal CSSParser cssParserObj = null;

		private string  lastKnownGoodStyleSheetFN = null;
		private bool lastKnownGoodSsfnInitd = false;
		private int ssfnRecoveryCounter = 0;

		private void InitializeCssParserObj()
		{
			if (this.cssParserObj == null)
				this.cssParserObj = new CSSParser();
		}

		/// <summary>
		/// Wrapper method for CSSParser::CheckForCssStyleSheet, to make sure the parser is hooked up correctly AND to trap errors.
		/// This method should replace any other methods that directly access the CSSParser instance
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		public void CheckForCssStyleSheet()
		{
			// Runs the parser until it succeeds or the retry budget is spent. With
			// ssfnRecoveryCounter at 0, the first failure restores the last good name and the
			// second falls back to the default (counter 1 to 2). A third failure stops the loop
			// without an exception.
			bool tryingAgain = true;

			this.InitializeCssParserObj();

			while (tryingAgain)
			{
				try
				{
					this.cssParserObj.CheckForCssStyleSheet(this);
					this.NotifyStyleSheetFileNameAccepted();
					tryingAgain = false;
				}
				catch (CSSParser.CannotParseCssException cpcException)
				{
					// In design mode, further parse-error notices are suppressed while the
					// property is reset and re-read.
					if (this.IsDesignMode)
						this.stopCssParseErrorNotifications = true;

					// Only parse errors flagged as needing a reset trigger recovery. Any other
					// parse error ends the loop silently.
					if (cpcException.ResetStyleSheetFileName)
					{
						if (this.ssfnRecoveryCounter < 2)
						{
							this.RecoverStyleSheetFileName();
							this.ssfnRecoveryCounter++;
						}
						else
							tryingAgain = false;
					}
					else
						tryingAgain = false;
				}
				catch (Exception ex)
				{
					// Exceptions other than parse errors propagate to the caller.
					throw ex;
				}
			}
		}

		[
		EditorBrowsable(EditorBrowsableState.Advanced),
		Browsable (false),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)
		]
		public Infragistics.WebUI.Shared.ParsedStyleCollection ParsedStyles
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

		#region IGetClientSideEvents Members

		string IGetClientSideEvents.GetClientSideControlName() 
		{
			return this.ID;
		}
		
		object IGetClientSideEvents.GetClientSideEvents() 
		{
			// The events object is looked up among the sub-objects first. It is only created when
			// missing, and the base CreateSubObject returns null, so a subclass must supply it.
			SmartClientEvents clientEvents = this.GetSubObject(SmartWebControl.ClientEventsId) as SmartClientEvents;

			if(clientEvents == null)
				clientEvents = ((SmartClientEvents)this.CreateSubObject(SmartWebControl.ClientEventsId));

			return clientEvents;
		}
		#endregion

        [EditorBrowsable(EditorBrowsableState.Advanced)]
        protected bool ShouldSerializeClientEvents()
        {
            SmartClientEvents cevents = this.GetSubObject(SmartWebControl.ClientEventsId) as SmartClientEvents;

            // Client events are written by the designer only when present and non-empty.
            return cevents != null && !cevents.IsEmpty;
        }

        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public void ResetClientEvents()
        {
            SmartClientEvents cevents = this.GetSubObject(SmartWebControl.ClientEventsId) as SmartClientEvents;

            if (cevents == null)
                return;

            cevents.Reset();

            // Tells the designer the ClientEvents property changed, so its display refreshes after
            // the reset.
            UpdateDesigner(SmartWebControl.ClientEventsId);
        }

		/// <summary>
		/// Gets or sets the path to the web server javascript include file associated with this control instance.
		/// </summary>
		[
		Infragistics.WebUI.Shared.LocalizedDescription("LD_SmartWebControl_P_JavaScriptFileName"),
		Infragistics.WebUI.Shared.LocalizedCategory("LC_DirectoriesAndFiles")
		]
		public virtual string JavaScriptFileName
		{
			get
			{ 
				return GetValue(JavaScriptFileNameId, defaultJavaScriptFileName);
			}
			set
			{
				this.SetValue(JavaScriptFileNameId, value);
			}
		}


		/// <summary>
		/// Gets or sets the path to the web server javascript include file containing common
		/// functions. This file has a fixed path and only needs to be included once on a page.
		/// </summary>
		[
		Infragistics.WebUI.Shared.LocalizedCategory("LC_DirectoriesAndFiles"),
		DefaultValue(DefaultJavaScriptFileNameCommon),
		Infragistics.WebUI.Shared.LocalizedDescription("LD_SmartWebControl_P_JavaScriptFileNameCommon")
		]
		public virtual string JavaScriptFileNameCommon
		{
			get
			{
				// Falls back to the shared common script path when view state holds no string
				// value.
				return GetValue(JavaScriptFileNameCommonId, DefaultJavaScriptFileNameCommon);
			}
			set
			{
				this.SetValue(JavaScriptFileNameCommonId, value);
			}
		}

		[EditorBrowsable(EditorBrowsableState.Advanced)]
		protected virtual bool ShouldSerializeJavaScriptFileName()
		{
			return ( string.Compare(this.JavaScriptFileName, this.defaultJavaScriptFileName, true) != 0 );
		}

		[EditorBrowsable(EditorBrowsableState.Advanced)]
		public virtual void ResetJavaScriptFileName()
		{
			this.JavaScriptFileName = this.defaultJavaScriptFileName;
			UpdateDesigner("JavaScriptFileName");
		}

		/// <summary>
		/// Creates the renderer at most once. If CreateRenderer returns null, it tries again on
		/// each call.
		/// </summary>
		protected void EnsureRenderer()
		{
			if (this.renderer == null)
				this.renderer = this.CreateRenderer();
		}
		protected virtual SmartRenderer CreateRenderer()
		{
			return null;
		}

		protected override void Render(HtmlTextWriter writer)
		{
			// Outside design mode, the repository, already released by OnPreRender, is notified
			// through its retained reference. In design mode, styles are collected into
			// designStyles instead.
			SmartHtmlTextWriter WRITER = new SmartHtmlTextWriter(writer);

			if (this.IsDesignMode)
			{
				WRITER.designStyles = new StringBuilder();
			}
			else
				NotifyStyleRepositoryOfRender();
			

			this.RenderContents(WRITER);
		}


		/// <summary>
		/// Returns any non-null stored value. The typed overloads below instead return the default
		/// whenever the stored value has a different type; for example, a stored string read with
		/// an int default yields the default.
		/// </summary>
		protected internal virtual object GetValue(string id, object def)
		{
			object val = ViewState[id];
			return val == null ? def : val;
		}

		protected virtual string GetValue(string id, string def)
		{
			object val = ViewState[id];
			return val is string ? (string)val : def;
		}
		protected virtual int GetValue(string id, int def)
		{
			object val = ViewState[id];
			return val is int ? (int)val : def;
		}
		protected virtual double GetValue(string id, double def)
		{
			object val = ViewState[id];
			return val is double ? (double)val : def;
		}
		protected virtual bool GetValue(string id, bool def)
		{
			object val = ViewState[id];
			return val is bool ? (bool)val : def;
		}
		protected virtual DateTime GetValue(string id, DateTime def)
		{
			object val = ViewState[id];
			return val is DateTime ? (DateTime)val : def;
		}
		protected virtual SmartDate GetValue(string id, SmartDate def)
		{
			object val = ViewState[id];
			return val is SmartDate ? (SmartDate)val : def;
		}
		protected virtual Color GetValue(string id, Color def)
		{
			object val = ViewState[id];
			return val is Color ? (Color)val : def;
		}

		/// <summary>
		/// Returns null once the repository has been released, for example after OnPreRender or
		/// when the control is hidden.
		/// </summary>
		protected internal StyleRepository Styles
		{
			get { return this.styleRepo; }
		}

		public override bool Visible
		{
			get
			{
				return base.Visible;
			}
			set
			{
				// Acts only on a real change. Outside design mode, hiding removes the control from
				// the style repository and showing re-registers it.
				if (this.Visible != value)
				{
					if (!IsDesignMode)
					{
						if (!value)
							this.SetRepositoryMembership(false);
						else
							this.SetRepositoryMembership(true);
					}
					base.Visible = value;
				}
			}
		}
		
		
		private void SetRepositoryMembership(bool participateInRepository)
		{
            if (participateInRepository)
			{
				// After a release, the latch must be lifted before a new repository can be
				// assigned; otherwise the setter would ignore it.
				if (this.styleRepo == null)
				{
					RecantStyleRepositoryRelease();
					this.styleRepo = Infragistics.WebUI.Shared.StyleRepository.Create();
				}
				this.styleRepo.RegisterControl(this);
			}
			else
			{
                if (this.styleRepo != null)
				{
					// Assigning null afterwards sets the release latch, so the getter returns null
					// until the control rejoins.
					this.styleRepo.UnregisterControl(this, false);
					this.styleRepo = null;
				}
			}
		}



		protected virtual void SetValue(long id, object value)
		{
			// Numeric ids are stored under their decimal string form, so SetValue(5, x) and
			// SetValue("5", x) write the same view-state entry.
			this.ViewState[id.ToString()] = value;
			this.OnPropertyChange(id, value);
		}

		public virtual void SetValue(string id, object value)
		{
			// Every write goes through OnPropertyChange, so subclasses can react to property
			// changes without overriding each setter.
			this.ViewState[id] = value;
			this.OnPropertyChange(id, value);
		}

		protected virtual void OnPropertyChange(long id, object newValue)
		{
		}

		protected virtual void OnPropertyChange(string id, object newValue)
		{
		}
		
		protected virtual string ControlPrefix
		{
			get { return string.Empty; }
		}

		protected void InitializeStyle(string StylePropertyId, Infragistics.WebUI.Shared.Style styleRef)
		{
			// Derives the default CSS class by removing "Style" from the property id and adding
			// ControlPrefix. For example, prefix "" and "HoverStyle" give "Hover".
			styleRef.internalClassDefault = this.ControlPrefix + StylePropertyId.Replace("Style", string.Empty);
			styleRef.SetDesignerOwner(this, StylePropertyId);
		}

		public override void Reset()
		{
			// Clears every stored property and resets sub-objects that derive from WebObjectBase.
			// Other sub-objects keep their state.
			if (this.ViewState != null)
				this.ViewState.Clear();
			
			if (this.subObjects != null && this.subObjects.Count > 0)
			{
				foreach (IStateManager mgr in this.subObjects.Values)
				{
					if (mgr is WebObjectBase)
						((WebObjectBase)mgr).Reset();
				}
			}
		}
		#region IPostBackEventHandler Members

		public void RaisePostBackEvent(string eventArgument)
		{
			// Forwards the postback argument to the overridable hook, which does nothing by
			// default.
			this.OnRaisePostBackEvent(eventArgument);		
		}

		/// <summary>
		/// Called when an event is posted back from the control.
		/// </summary>
		/// <param name="eventArgument"></param>
		protected virtual void OnRaisePostBackEvent(string eventArgument)
		{

		}
		#endregion

		#region IPostBackDataHandler Members

		/// <summary>
		/// This method is invoked if the webcontrol is participating postback.
		/// </summary>
		/// <param name="postDataKey"></param>
		/// <param name="values"></param>
		/// <returns></returns>
		public bool LoadPostData(string postDataKey, NameValueCollection values)
		{			
			// When this returns true, ASP.NET later calls RaisePostDataChangedEvent.
			return this.OnLoadPostData(postDataKey, values);
		}


		/// <summary>
        /// This method is invoked from IPostBackDataHandler.  It should be overridden by 
		/// your derived class for saving control state.
		/// </summary>
		/// <param name="postDataKey"></param>
		/// <param name="values"></param>
		/// <returns></returns>
		protected virtual bool OnLoadPostData(string postDataKey, NameValueCollection values)
		{    
			// Client state arrives in a hidden field named after ClientID with a "_Data" suffix. A
			// missing or empty field means there is nothing to process.
			_value = values[this.ClientID + "_Data"];
			bool isProcessed = _value != null && _value.Length != 0;

			if (isProcessed)
			{
				#region Postback Processing Code
				System.Xml.XmlDocument doc = new System.Xml.XmlDocument();
				// With no resolver, XmlDocument does not fetch external DTDs or entities
				// referenced by the posted text.
				doc.XmlResolver = null;
				string decodedValue;
				try
				{
					// use the default encoding when url decoding the client state
					decodedValue = System.Web.HttpUtility.UrlDecode(_value, System.Text.Encoding.Default).Trim();

					string toreplace = "%252B";
					string replacewith = "%2B";
					// After decoding, a triple-encoded plus sign (%25252B) is left as %2B. The
					// per-attribute UrlDecode in OnLoadPostControlState then turns it into '+'.
					decodedValue = decodedValue.Replace( toreplace, replacewith );

					doc.LoadXml(decodedValue);
				}
				catch (Exception)
				{
					// Malformed state makes the method report no change instead of throwing.
					isProcessed = false;
				}
				
				XmlNode _controlXmlTreeRoot = null;
				if(doc.HasChildNodes)
				{
					if(doc.FirstChild.HasChildNodes)
					{
						// State nodes are the children of the first top-level node. Each one,
						// together with its following siblings, goes to OnLoadPostControlState.
						_controlXmlTreeRoot = doc.FirstChild.FirstChild;
					}
				}

				if (_controlXmlTreeRoot != null)
				{
					// A new list is built on each postback. Handlers add to it, and
					// RaisePostDataChangedEvent hands it to OnRaisePostDataChangedEvent.
					this._eventList = new ArrayList();
					XmlNode currentNode = _controlXmlTreeRoot;
					while( currentNode != null)
					{
						this.OnLoadPostControlState(currentNode, this, _eventList);
						currentNode	= currentNode.NextSibling;
					}
				}

       
				#endregion
			}
			else if (this.IsDesignMode)
			{
				// In design mode, a "_Design" field may carry event requests. Reading it to the
				// end dispatches them, because the work happens inside the reader's Read.
				string designState = values[this.ClientID + "_Design"];
				if (designState != null)
				{
					XmlTextReader reader = new DesignerRequestXmlReader(this, designState);
					while (reader.Read())
					{}
				}
			}

			return isProcessed;
		}



		/// <summary>
		/// Checks for nested child nodes, similar to viewstate.
		/// Except here.. we're the master, from the client.
		/// </summary>
		/// <param name="xmlNode"></param>
		/// <param name="targetObject"></param>
		/// <param name="eventList"></param>
		protected virtual void OnLoadPostControlState(XmlNode xmlNode, object targetObject, ArrayList eventList)
		{
			if (xmlNode != null && targetObject != null)
			{
				object convertedValue = null;
				// Each attribute is matched to a property of the target by name, ignoring case.
				// Attributes with no matching property are skipped.
				foreach (XmlAttribute attr in xmlNode.Attributes)
				{
					PropertyDescriptor prop = TypeDescriptor.GetProperties(targetObject).Find(attr.Name, true);
					if (prop != null)
					{
						// The value is URL-decoded once. It is converted with the property's
						// TypeConverter when that converter accepts strings; properties typed as
						// object receive the decoded string itself.
						bool doConvert = prop.Converter.CanConvertFrom(typeof(string));
						bool isObject = prop.PropertyType == typeof(object);
						if (doConvert || isObject)
						{
                            convertedValue = System.Web.HttpUtility.UrlDecode(attr.Value, System.Text.Encoding.Default);

							if (doConvert)
								convertedValue = prop.Converter.ConvertFromString((string)convertedValue);

							prop.SetValue(targetObject, convertedValue);				
						}
					}
				}
			

				// Scans this node and its following siblings for the first "StateItems" node and
				// passes each of its children to OnLoadPostStateItem. Only the first such node is
				// used.
				for (XmlNode node = xmlNode; node != null; node = node.NextSibling)
				{
					if (node.Name == "StateItems")
					{
						foreach (XmlNode cn in node.ChildNodes)
						{
							this.OnLoadPostStateItem(cn, eventList);
						}

						break;
					}
				}
			}
		}


		protected virtual void OnLoadPostStateItem(XmlNode xmlNode, ArrayList eventList)
		{
		}

		/// <summary>
		/// Called when postback data has changed.
		/// </summary>
		public virtual void RaisePostDataChangedEvent()
		{
			// Passes on the list gathered during the last OnLoadPostData. It is null if no client
			// state was processed in this request.
			this.OnRaisePostDataChangedEvent(_eventList);
		}

		/// <summary>
		/// Called when postback data has changed.
		/// </summary>
		/// <param name="eventList"></param>
		public virtual void OnRaisePostDataChangedEvent(ArrayList eventList)
		{
		}
		#endregion

		#region Client/Server Event Request Xml Reader
		internal class RequestEventArgs : System.EventArgs
		{
			public string EventName;

			public RequestEventArgs(string eventName)
			{
				this.EventName = eventName;
			}
		}

		internal delegate void ActionEventHandler(object sender, RequestEventArgs args);

		private sealed class DesignerRequestXmlReader : XmlTextReader
		{
			private SmartWebControl respondent;
			/// <summary>
			/// A single args instance is reused for every request, with EventName overwritten
			/// before each dispatch.
			/// </summary>
			private RequestEventArgs reusableArgs;
			string eventAtom;
			string nameAtom;

			public DesignerRequestXmlReader(SmartWebControl respondent, string xmlStr)
				: base(new StringReader(xmlStr))
			{
				this.XmlResolver = null;
				this.respondent = respondent;
				reusableArgs = new RequestEventArgs("");
				// The element and attribute names are added to the reader's name table once, in
				// the constructor, so each Read can compare against them.
				eventAtom = this.NameTable.Add("Event");
				nameAtom = this.NameTable.Add("name");
			}

			public override bool Read()
			{
				bool retVal = base.Read();

				// Runs after every node read. Only elements named Event that carry attributes
				// trigger a dispatch, using their name attribute.
				if (LocalName == eventAtom && HasAttributes)
				{
					OnAction(GetAttribute(nameAtom));
				}

				return retVal;
			}

			internal event ActionEventHandler Action;

			private void OnAction(string nameOfRequestedEvent)
			{
				if (nameOfRequestedEvent != null)
				{
					reusableArgs.EventName = nameOfRequestedEvent;

					// The names are compared case-sensitively. Init, Load and PreRender run the
					// control's own lifecycle methods directly. Any other name is raised through
					// the Action event, and is dropped when no handler is attached.
					if (string.Compare("Init", nameOfRequestedEvent) == 0)
					{
						respondent.OnInit(reusableArgs);
					}
					else if (string.Compare("Load", nameOfRequestedEvent) == 0)
					{
						respondent.OnLoad(reusableArgs);
					}
					else if (string.Compare("PreRender", nameOfRequestedEvent) == 0)
					{
						respondent.OnPreRender(reusableArgs);
					}
					else
					{
						if (Action != null)
						{
							Action(this, reusableArgs);
						}
					}
				}
			}
		}
		#endregion

		protected Hashtable SubObjects
		{
			get { return this.subObjects; }
		}
	
		protected virtual IStateManager CreateSubObject(string typeID)
		{
			return null;
		}

		protected object GetSubObject(string id)
		{
			if (this.subObjects == null)
				return null;

			return this.subObjects[id];
		}

		protected virtual void SetSubObject(string id, IStateManager stateMgr)
		{
			// The table is created on first use. The same id replaces an earlier entry.
			if (this.subObjects == null)
				this.subObjects = new Hashtable();
			this.subObjects[id] = stateMgr;

			// A sub-object added after tracking has begun starts tracking at once, so its later
			// changes are saved in view state.
			if (this.IsTrackingViewState)
				stateMgr.TrackViewState();
		}

		protected override void LoadViewState(object savedState)
		{
			// A Pair array produced by SaveViewState matches this test through array covariance.
			// The entry keyed "this" is the control's own state, and any other key has its
			// sub-object recreated by CreateSubObject before it loads its state.
			if (savedState is object[])
			{
				Pair[] items = savedState as Pair[];
				foreach (Pair p in items)
				{
					if (p == null)
						continue;
					
					string id = p.First as string;
					if (id == null)
						continue;

					if (id == "this")
					{
						base.LoadViewState(p.Second);
					}
					else
					{
						IStateManager mgr = this.CreateSubObject(id);
						if (mgr != null)
							mgr.LoadViewState(p.Second);
					}
				}
			}
			else
			if (null != savedState)
				base.LoadViewState(savedState);

			// If the control was hidden in the restored state, it is taken out of the style
			// repository.
			bool visible = this.Visible;
            if (!visible)
				this.SetRepositoryMembership(visible);			
		}
		
		protected override object SaveViewState()
		{
			object baseState = base.SaveViewState();

			int subObjectsCount = this.subObjects == null ? 0 : this.subObjects.Count;
			if (subObjectsCount > 0)
			{
				// Slot 0 is reserved for the base state and slots 1 to n for sub-objects that
				// returned state, filled in order. For example, with 3 sub-objects, non-null base
				// state and 2 sub-objects with state, the array has 4 slots and stateCount is 3.
				// It is then compacted into a 3-element array.
				int stateCount = 0;
				int index = 0;
				object[] state = null;
				foreach (string key in this.subObjects.Keys)
				{
					IStateManager mgr = this.subObjects[key] as IStateManager;
					if (mgr !=  null)
					{
						object thisState = mgr.SaveViewState();
						if (thisState != null)
						{
							if (state == null)
							{
								state = new Pair[subObjectsCount + 1];
								if (baseState != null)
								{
									state[0] = new Pair("this", baseState);
									stateCount++;
								}
							}
							state[++index] = new Pair(key, thisState);
							stateCount++;
						}
					}
				}
				// No sub-object produced state, so the plain base state is returned and
				// LoadViewState takes its non-array branch.
				if (index == 0)
					return baseState;
				
				if (stateCount == subObjectsCount + 1)
					return state;

				object[] shorterState = new Pair[stateCount];
				int temp = 0;
				// Copies the non-null slots in order. This drops slot 0 when the base state was
				// null and the unused slots at the end.
				for (int i = 0; i <= subObjectsCount; i++)
				{
					if (temp >= stateCount)	// to prevent overflow
						break;

					if (state[i] != null)
						shorterState[temp++] = state[i];
				}

				return shorterState;
			}
			else
			{
				return baseState;
			}
		}
	  
		protected override void TrackViewState()
		{
			base.TrackViewState ();

			// Sub-objects start tracking together with the control, so their changes from now on
			// are saved.
			if (this.subObjects != null && this.subObjects.Count > 0)
			{
				foreach (IStateManager mgr in this.subObjects.Values)
				{
					mgr.TrackViewState();
				}
			}
		}

		internal void SetViewStateDirty()
		{
			ICollection keyCollection = ViewState.Keys;
			// Marking every key dirty makes all current values save, including those set before
			// tracking began.
			foreach (string key in keyCollection)
			{
				this.ViewState.SetItemDirty(key, true);
			}		
		}

		/// <summary>
		/// Registers the control with the style repository on initialization.  If your class overrides this method, be sure to call the base.
		/// </summary>
		protected override void OnInit(EventArgs e)
		{
			// In design mode the release latch is cleared, so a repository can be assigned again
			// after an earlier release.
			if (this.IsDesignMode)
				this.styleRepoReleased = false;

			if (this.styleRepo == null)
				this.styleRepo = Infragistics.WebUI.Shared.StyleRepository.Create();

			this.styleRepo.RegisterControl(this);

			base.OnInit (e);
		}

		/// <summary>
		/// Event that fires on pre-render.  You can override this method in your class instead of adding an event handler
		/// to the render event. Being sure to call base.OnPreRender prior to doing your processing.
		///</summary>
		protected override void OnPreRender(EventArgs e)
		{

			base.OnPreRender(e);

			Page page = this.Page;
			if (page == null)
			{
				return;
			}

			// Registering on each request makes the page call LoadPostData and RaisePostBackEvent
			// on the next postback even without a form field named after UniqueID.
			page.RegisterRequiresRaiseEvent(this);
			page.RegisterRequiresPostBack(this);

			// The reference string is not used. The call makes the page emit its client postback
			// script.
			page.GetPostBackEventReference(this);
			

			// Check for external style sheets and use link in head if required
			string	csfn = this.StyleSheetFileName;

			// Paths that are non-empty and do not start with '.' have their directory resolved.
			// For example, "res\Default\style.css" becomes "res/Default/style.css", with fileName
			// "style.css" and parentDir "res/Default/".
			if (csfn != null && csfn.Length > 0 && csfn[0] != '.')  // Empty or ./
			{
				if (csfn.IndexOf('\\') >= 0)
					csfn = csfn.Replace('\\', '/');

				string[]	parts = csfn.Split(new char[] { '/' });
				string	fileName = parts[parts.Length - 1];

				string	parentDir = csfn.Replace(fileName, "");
				
				// A path ending in '/' gives an empty file name, and the path is then used as it
				// is.
				if (fileName.Length > 1)
				{
						csfn = Util.ClientScript.ResolveCSSDirectory(parentDir, this) + fileName;
				}
			}
			
			if (csfn != null && csfn.Length > 0)
			{
				csfn = string.Format("<link href='{0}' type='text/css' rel='stylesheet' />", csfn);

                // While still attached, the repository collects the link tag. Otherwise the tag is
                // registered as a script block keyed by type name, so only one link per control
                // type reaches the page.
                if (this.styleRepoRef != null)
					this.styleRepoRef.AddInclusion(csfn);
				else
					page.RegisterClientScriptBlock(GetType().Name, csfn);
			}
			
			Util.ClientScript.RegisterCommonScriptResource(page, JavaScriptFileNameCommon);

			string resKey = this.clientScriptRegisterKey;

			if (resKey == null || resKey.Length == 0)
				resKey = GetType().Name;
			
			// The last segment of the default script path is passed as the include's file name.
			// For example, "/scripts/a.js" gives "a.js".
			string[] parts2 = this.defaultJavaScriptFileName.Split(new char[] { '/' });
			string fileName2 = parts2[parts2.Length - 1];

			Util.ClientScript.ResolveAndRegisterClientScriptInclude(this.defaultJavaScriptFileName, string.Empty, this.JavaScriptFileName, fileName2, this, resKey);

			this.EnsureRenderer();

            // Child controls are created before the renderer's PreRender runs.
            this.EnsureChildControls();

			if (this.renderer != null)
				this.renderer.PreRender();

			// Releases the repository after registering. Because styleRepoRef is retained, Render
			// can still notify it through NotifyStyleRepositoryOfRender.
			if ( null != this.styleRepo )
			{
				this.styleRepo.UnregisterControl( this, true );
				this.styleRepo = null;
			}
		}

        protected override void OnUnload(System.EventArgs e)
        {
            // Unregisters here if the control is still attached, which happens when OnPreRender
            // did not run.
            if (this.styleRepo != null)
            {
                this.styleRepo.UnregisterControl(this, false);
                this.styleRepo = null;
            }

            base.OnUnload(e);
        }
	}
}
