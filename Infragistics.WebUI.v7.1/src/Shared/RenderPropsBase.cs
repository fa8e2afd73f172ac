using System;
using System.Collections;
using System.Drawing;
using System.Drawing.Design;
using System.Globalization;
using System.Text;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.ComponentModel.Design.Serialization;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
#if !DOTNET1
#endif

namespace Infragistics.WebUI.Shared
{
	/// <summary>
    /// Used for backwards compatability. Do not use.
	/// </summary>
    public class RenderPropsBase: IStateManager
    {

        // Constants Region

        #region Constants

		/// <summary>
		/// The default file name of the JavaScript to be rendered to the client.
		/// </summary>
		public const string DefDropDownJavaScript = "/ig_common/20071/scripts/ig_webdropdown.js";

		/// <summary>
		/// The default file name of the JavaScript to be rendered to the client.
		/// </summary>
		public const string DefDropDownJavaScriptCommon = "/ig_common/20071/scripts/ig_shared.js";
		private const string imageDirectoryDefault = "/ig_images2";
		#endregion //Constants

		// Variables Region 

		#region Variables

        private string name;
		private string uniqueID;
        protected bool demo = false;
        private bool _isTrackingViewState = false;
        private StateBag _viewState = null;
		#endregion //Variables

		// Constructors Region

		#region Constructors

		/// <summary>
		/// Constructs an instance that renders HTML-4.0-generating functions from preloaded cached JavaScript.
		/// </summary>
		public RenderPropsBase()
		{
		}

		#endregion //Constructors

		// Properties Region

		#region Properties

		/// <summary>
		/// Indicates wether or not to use the small std (space saving) JavaScript.
		/// </summary>
		public bool CompactRendering
		{
			get
			{
				Object o = ViewState["CompactRendering"];
				if (o == null)
				{
					return true;
				}
				return (bool)o;
			}
			set
			{
				ViewState["CompactRendering"] = value;
			}
		}

		/// <summary>
		/// The file name of the JavaScript to be rendered to the client
		/// </summary>
        public string JavaScriptFileName
		{
			get
			{
				Object o = ViewState["JSFileName"];
				if (o == null)
				{
					return DefDropDownJavaScript;
				}
				return (string)o;
			}
			set
			{
				ViewState["JSFileName"] = value;
			}
		}

		/// <summary>
		/// The file name of the JavaScript to be rendered to the client
		/// </summary>
		public string JavaScriptFileNameCommon
		{
			get
			{
				Object o = ViewState["JavaScriptFileNameCommon"];
				if (o == null)
				{
					return DefDropDownJavaScriptCommon;
				}
				return (string)o;
			}
			set
			{
				ViewState["JavaScriptFileNameCommon"] = value;
			}
		}

		/// <summary>
		/// The relative directory containing the images 
		/// </summary>
		public string ImageDirectory
		{
			get
			{
				Object o = ViewState["ImageDir"];
				if( o == null )
				{
					return imageDirectoryDefault;
				}
				
				return (string)o;
			}
			set
			{
				string dir = value;
				if( dir != null )
				{
					dir = dir.Replace('\\','/');
					if (dir != null && dir.Length > 0 && !dir.EndsWith(@"\") && !dir.EndsWith("/"))
						dir = dir + @"/";
				}
				
				ViewState["ImageDir"] = dir;
			}
		}

		/// <summary>
		/// The name of the control the Processor is rendering for
		/// </summary>
		public string Name
		{
			get
			{
				return name;
			}
			set
			{
				name = value;
			}
		}

		/// <summary>
		/// The Unique id of the control the Processor is rendering for 
		/// </summary>
		public string UniqueID
		{
			get
			{
				return uniqueID;
			}
			set
			{
				uniqueID = value;
			}
		}

		#endregion //Properties

		// Other Region

		#region Other 

		#region ViewState ?

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        protected StateBag ViewState
        {
            get
            {
                if (this._viewState == null)
                {
                    this._viewState = new StateBag();
                    if (this._isTrackingViewState)
                    {
                        ((IStateManager)this._viewState).TrackViewState();
                    }
                }
                return this._viewState;
            }
        }

		// Marks all existing ViewState items dirty so modifications after the state has been saved are picked up
		internal void SetDirty()
		{
			if (_viewState != null)
			{
				ICollection keys = _viewState.Keys;
				foreach (String key in keys)
					this._viewState.SetItemDirty(key, true);
			}
		}

		#endregion // ViewState

		#region IStateManager members

        [EditorBrowsable(EditorBrowsableState.Never)]
        public virtual bool IsTrackingViewState
        {
            get
            {
                return this._isTrackingViewState;
            }
        }

        [EditorBrowsable(EditorBrowsableState.Never)]
        public virtual void LoadViewState(object savedState)
        {
            if (savedState != null)
            {
                ((IStateManager)this.ViewState).LoadViewState(savedState);
            }
        }

        [EditorBrowsable(EditorBrowsableState.Never)]
        public virtual object SaveViewState()
        {
            return ((IStateManager)this.ViewState).SaveViewState();
        }

        [EditorBrowsable(EditorBrowsableState.Never)]
        public virtual void TrackViewState()
        {
            this._isTrackingViewState = true;
            if (this._viewState != null)
            {
                ((IStateManager)this._viewState).TrackViewState();
            }
        }

		#endregion // IStateManager members 

		#endregion //Other
    }

    /// <summary>
    /// Deprecated: Allows a tracking/callback control AJAX/javaScript mechanism 
    /// </summary>
    public class SmartCallback
    {
        /// <summary>
        /// the collection to maintain state
        /// </summary>
        public System.Collections.ArrayList RegisteredControls = new System.Collections.ArrayList();
        Page page = null;

        private SmartCallback(string querystring, Page page)
        {
            this.page = page;
            querystring = System.Web.HttpUtility.UrlDecode(querystring, System.Text.Encoding.Default);
            querystring = System.Web.HttpUtility.HtmlDecode(querystring);
            this.ExtractContextValues(querystring);
        }

        /// <summary>
        /// Creates a a SmartCallback if the request is an Infragistics js callback
        /// </summary>
        /// <param name="querystring">HTTP query item value, typically Request.Form["__IG_PCR"]</param>
        /// <param name="page">Page reference so the item can discover</param>
        /// <param name="control">>Backreference to the control that should be serving a response</param>
        /// <returns>The SmartCallback, or null if the first registered control is another control</returns>
        public static SmartCallback CreateSmartCallback(string querystring, Page page, System.Web.UI.WebControls.WebControl control)
        {
            SmartCallback cb = new SmartCallback(querystring, page);
            if (cb.RegisteredControls.Count > 0 && (System.Web.UI.WebControls.WebControl)((Triplet)cb.RegisteredControls[0]).First != control)
                return null; // only respond for the first control in list..
            return cb;
        }

        /// <summary>
        /// Creates a dhtml representation of all the style tags placed on the respective control
        /// </summary>
        /// <param name="control">Control as root of the target style tags</param>
        /// <param name="webAgent"></param>
        /// <returns>To length or visibility concerns the stream is returned. </returns>
        /// <remarks>
        /// This concept is only provided by the 'TopN' controls and is likely a stepping stone to provide even richer
        /// techniques to process the 'generated' or 'state' based styles on a control if usefull. </remarks>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public static System.IO.StringWriter GetStylesArray(System.Web.UI.Control control, WebAgent webAgent)
        {
            System.IO.StringWriter sw = new System.IO.StringWriter();
            string cn_id = String.Format("{0:x}",control.ClientID.GetHashCode());
            System.Text.StringBuilder styles = webAgent.GetStyleBlock();
            string stylesOuter = (styles != null) ? styles.ToString() : null;

            if (stylesOuter != null && stylesOuter.Length > 0)
            {
                string[] styleOuterArray = stylesOuter.Split('}');
                stylesOuter = "[";
                foreach (string outerArray in styleOuterArray)
                {
                    string[] innerArray = outerArray.Split('{');
                    if (innerArray.Length > 1 && innerArray[0].IndexOf(cn_id) > -1)
                        stylesOuter += "['"+ innerArray[0] +"', '"+ innerArray[1] +"'],";
                }
                stylesOuter += "]";
            }

            sw.Write("['"+ cn_id +"', \""+ stylesOuter +"\"]");
            return sw;
        }

        /// <summary>
        /// register a control for response on callback
        /// </summary>
        /// <param name="control">A 'TagBase' descendant that can register as a target to respond to a callback</param>
        /// <param name="context">Is a key-value collection of additional context to be passed</param>
        public void RegisterControl(System.Web.UI.WebControls.WebControl control, System.Collections.Hashtable context)
        {
            this.RegisteredControls.Add(new Triplet(control, context, null));
        }

        private void ExtractContextValues(string queryString)
        {
            // Note: This does not create a Hashtable but it could wrap an Xml dom here.
            // The advantage would be to use Xslt templates - this may be interesting when
            // attempting to 'project' Xml ce els onto OM/DHTML implementations...

            System.Xml.XmlDocument doc = new System.Xml.XmlDocument();
            doc.XmlResolver = null;
            doc.LoadXml(queryString);
            
            System.Xml.XmlNode root = doc.FirstChild;
            foreach (System.Xml.XmlNode record in root.ChildNodes)
            {
                Hashtable hash = new Hashtable();

                foreach (System.Xml.XmlAttribute att in record.Attributes)
                {
                    string s = att.Value;
                    while (s.IndexOf("^^") != -1)
                        s = s.Replace("^^", "\'");

                    hash.Add(att.Name, s);
                }

                if (this.page != null)
                {
                    System.Web.UI.WebControls.WebControl control = (System.Web.UI.WebControls.WebControl)page.FindControl((string)hash["id"]);

                    if (control != null)
                        this.RegisterControl(control, hash);
                }
            }
        }


        /// <summary>
        /// emit a response to the callback
        /// </summary>
        /// <returns>response to the callback (client)</returns>
        public string EmitResponse()
        {
            System.IO.StringWriter writer = new System.IO.StringWriter(System.Globalization.CultureInfo.InvariantCulture);
            writer.Write("111 _ig_start[");

            bool bComma = true;
            foreach (Triplet Triplet in this.RegisteredControls)
            {
                if (!bComma)
                    writer.Write(",");

                bComma = false;

                System.Web.UI.WebControls.WebControl control = (System.Web.UI.WebControls.WebControl)Triplet.First;

                writer.Write("[\"" + control.UniqueID + "\",\"");
                System.IO.StringWriter sw = (System.IO.StringWriter)Triplet.Third;
                string o = "";

                if (sw != null)
                {
                    o = sw.GetStringBuilder().ToString();
                    o = o.Replace("\"", "^");
                    o = o.Replace("\r\n", "");
                    o = o.Replace("\n", "ig_NL");
                }

                writer.Write(o);
                writer.Write("\"]");
            }

            writer.Write("]_ig_end");
            writer.Flush();
            return writer.GetStringBuilder().ToString();
        }

        /// <summary> 
        /// get an XmlTextWriter to the proper location for the control
        /// </summary>
        /// <param name="control">the control that owns the XmlTextWriter</param>
        /// <returns>an XmlTextWriter to be used to write XML response data to the client</returns>
        public System.Xml.XmlTextWriter GetXmlWriter(System.Web.UI.WebControls.WebControl control)
        {
            if (control == null)
                throw new Exception("SmartCallback.GetXmlWriter must have a WebControl reference to associate with it.");

            System.IO.StringWriter sw = new System.IO.StringWriter(System.Globalization.CultureInfo.InvariantCulture);
            System.Xml.XmlTextWriter writer = new System.Xml.XmlTextWriter(sw);

            AddWriterToList(control, sw);

            return writer;
        }

        /// <summary> 
        /// get an HtmlTextWriter to the proper location for the control
        /// </summary>
        /// <param name="control">the control that owns the HtmlTextWriter</param>
        /// <returns>an HtmlTextWriter to be used to write HTML response data to the client</returns>
        public System.Web.UI.HtmlTextWriter GetHtmlTextWriter(System.Web.UI.WebControls.WebControl control)
        {
            if (control == null)
                throw new Exception("SmartCallback.GetXmlWriter must have a WebControl reference to associate with it.");

            System.IO.StringWriter sw = new System.IO.StringWriter(System.Globalization.CultureInfo.InvariantCulture);
            System.Web.UI.HtmlTextWriter writer = new HtmlTextWriter(sw);

            AddWriterToList(control, sw);

            return writer;
        }

        /// <summary> 
        /// get a StringWriter to the proper location for the control
        /// </summary>
        /// <param name="control">the control that owns the StringWriter</param>
        /// <returns>a StringWriter to be used to write response data to the client</returns>
        public System.IO.StringWriter GetStringWriter(System.Web.UI.WebControls.WebControl control)
        {
            if (control == null)
                throw new Exception("SmartCallback.GetXmlWriter must have a WebControl reference to associate with it.");

            System.IO.StringWriter sw = new System.IO.StringWriter(System.Globalization.CultureInfo.InvariantCulture);
            AddWriterToList(control, sw);

            return sw;
        }

        private bool AddWriterToList(System.Web.UI.WebControls.WebControl control, System.IO.StringWriter stringWriter)
        {
            foreach (Triplet Triplet in this.RegisteredControls)
            {
                System.Web.UI.WebControls.WebControl item = (System.Web.UI.WebControls.WebControl)Triplet.First;
                if (item == control)
                {
                    Triplet.Third = stringWriter;
                    return true;
                }
            }
            return false;
        }
    }
}
