using System;
using System.Web.UI;
using System.Text;
using System.IO;
using System.Collections;

using Infragistics.WebUI.Shared;

namespace Infragistics.WebUI.WebControls
{
	/// <summary>
	/// Handles the rendering for a SmartWebControl.
	/// </summary>
	public class SmartRenderer
	{
		/// <summary>
		/// The client attribute for an id.
		/// </summary>
		public const string ClientAttributeOfID = "ig_mark";

		#region Constant properties
		/// <summary>
		/// The quote rendering string.
		/// </summary>
		protected const string quotes = "\""; //string from colors,signs..
		/// <summary>
		/// The list with quote rendering string.
		/// </summary>
		protected const string quotecomma = "\", ";
		/// <summary>
		/// The comma rendering string.
		/// </summary>
		protected const string comma = ", "; //string from int,bool..
		/// <summary>
		/// A new line rendering string.
		/// </summary>
		protected internal const string newLine = "\r\n";
		/// <summary>
		/// The starting of a java script string.
		/// </summary>
		protected const string startJavaScript = "<script type='text/javascript'>" + newLine;
		/// <summary>
		/// The ending of a java script string.
		/// </summary>
		protected const string endJavaScript = "</script>" + newLine;
		internal const string startStyleBlock = "<style type='text/css'>" + newLine;
		internal const string endStyleBlock = "</style>" + newLine;
		#endregion //Constant properties

		protected SmartWebControl smartWebControl;


		/// <summary>
		/// The constructor for a SmartRenderer
		/// </summary>
		/// <param name="smartWebControl">The smart web control.</param>
		public SmartRenderer(SmartWebControl smartWebControl)
		{
			this.smartWebControl = smartWebControl;
			// The first access to RenderingService runs InitializeRenderingService; once a service
			// is created, the delegate is switched to a plain getter so the factory is not called
			// again.
			this.getRenderingService = new GetRenderingServiceDelegate(this.InitializeRenderingService);
		}
		#region getRenderingService
		private delegate Infragistics.WebUI.WebControls.SmartRenderer.Renderer GetRenderingServiceDelegate();
		private SmartRenderer.Renderer InitializeRenderingService()
		{
			Infragistics.WebUI.WebControls.SmartRenderer.Renderer theService = null;
			bool designMode = this.DesignMode;
			try
			{
				theService = SmartRenderer.StyleRendererFactory.GetStyleRenderingService(this.smartWebControl, designMode);
			}
			catch(Exception)
			{}

			if(theService != null)
			{
				this.getRenderingService = new GetRenderingServiceDelegate(this.GetRenderingService);
				this.renderingService = theService;
			}
			return this.renderingService;
		}
		private SmartRenderer.Renderer GetRenderingService()
		{
			return this.renderingService;
		}
		private SmartRenderer.Renderer RenderingService
		{
			get
			{
				return this.getRenderingService();
			}
		}
		private GetRenderingServiceDelegate getRenderingService = null;
		private SmartRenderer.Renderer renderingService = null;
		#endregion //getRenderingService

		#region public virtual properties
		/// <summary>
		/// An instance for the Debug property.
		/// </summary>
		protected bool debugFlag = false;
		/// <summary>
		/// Determines if the debugging is turned on.
		/// </summary>
		public bool Debug
		{
			get 
			{
				return this.debugFlag;
			}
			set 
			{
				this.debugFlag = value;
			}
		}

		/// <summary>
		/// Returns the control Page.
		/// </summary>
		public System.Web.UI.Page Page
		{
			get 
			{
				return this.smartWebControl.Page;
			}
		}

		/// <summary>
		/// Returns the control ClientID.
		/// </summary>
		public string ClientID
		{
			get 
			{
				return this.smartWebControl.ClientID;
			}
		}

		/// <summary>
		/// Returns the control UniqueID.
		/// </summary>
		public string UniqueID
		{
			get 
			{
				return this.smartWebControl.UniqueID;
			}
		}

		/// <summary>
		/// Returns the control IsDesignMode value.
		/// </summary>
		public bool DesignMode
		{
			get 
			{
				return this.smartWebControl.IsDesignMode;
			}
		}
		#endregion // public virtual properties

		#region PreRender
		/// <summary>
		/// Performs the render pre-processing of the SmartRenderer.
		/// </summary>
		public virtual void PreRender()
		{
			this.InitializeStyles(this.smartWebControl.Styles);
		}
		#endregion //PreRender

		#region Client Properties
		/// <summary>
		/// The default object to begin all render properties for a control.
		/// </summary>
		/// <param name="buffer">The String buffer being used in the render.</param>
		protected virtual void RenderClientProperties(StringBuilder buffer)
		{
			// The same list is reused for each section and cleared between them; the first section
			// holds UniqueID then ClientID.
			ArrayList propertyList = new ArrayList(40); 
			
			// The output is a JavaScript array literal: [control properties],[client
			// events],[object properties],[collections], in that order.
			buffer.Append("["); //start property array


			propertyList.Add(this.UniqueID);
			propertyList.Add(this.ClientID);
			RenderControlProperties(propertyList, buffer);
			propertyList.Clear();

			RenderClientEvents(propertyList, buffer);
			propertyList.Clear();

			RenderObjectProperties(propertyList, buffer);
			propertyList.Clear();

			RenderCollectionProperties(propertyList, buffer);
			propertyList.Clear();
			
			buffer.Append("]"); //end property array
		}

		/// <summary>
		/// Performs the rendering for the properties of the actual control.
		/// </summary>
		/// <param name="propertyList">The list of properties to render.</param>
		/// <param name="buffer">The String buffer being used in the render.</param>
		protected virtual void RenderControlProperties(ArrayList propertyList, StringBuilder buffer)
		{
			RenderPropertyArray(propertyList, buffer);
			buffer.Append(",");
		}

		/// <summary>
		/// Handles the rendering of the server client events, if any, to be rendered as a part of the scripting.
		/// </summary>
		/// <param name="propertyList">The list of properties to render.</param>
		/// <param name="buffer">The String buffer being used in the render.</param>
		protected virtual void RenderClientEvents(ArrayList propertyList, StringBuilder buffer)
		{
			// The cast throws InvalidCastException if the control does not implement
			// IGetClientSideEvents.
			Design.IGetClientSideEvents clientSideEventHandling = (Design.IGetClientSideEvents)this.smartWebControl;
			SmartClientEvents smartClientEvents = clientSideEventHandling.GetClientSideEvents() as SmartClientEvents;

			buffer.Append("["); //start client events array
			if (smartClientEvents != null)
			{
				smartClientEvents.Render(buffer);
			}
			//End the array and add a comma to sepearte from the next array entry.
			buffer.Append("],");
		}

		/// <summary>
		/// Performs the rendering for the collection of properties for the actual control.
		/// </summary>
		/// <param name="propertyObjectList">The list of objects to render.</param>
		/// <param name="buffer">The String buffer being used in the render.</param>
		protected virtual void  RenderObjectProperties(ArrayList propertyObjectList, StringBuilder buffer)
		{
			buffer.Append("["); //start property array of objects
			foreach (ArrayList subList in propertyObjectList)
			{
				RenderPropertyArray(subList, buffer);
			}
			buffer.Append("],"); //end property array of other properties..			
		}

		/// <summary>
		/// Performs the collection rendering for the actual control.
		/// </summary>
		/// <param name="collectionList">The list of collections to render.</param>
		/// <param name="buffer">The String buffer being used in the render.</param>
		protected virtual void RenderCollectionProperties(ArrayList collectionList, StringBuilder buffer)
		{
			buffer.Append("["); // start collection of collections of properties
			foreach (ArrayList subCollection in collectionList)
			{
				buffer.Append("["); // start collection properties

				int count = subCollection.Count;
				for (int i=0; i<count; i++)
				{
					ArrayList properties = (ArrayList)subCollection[i];
					RenderPropertyArray(properties, buffer);
					// Inner arrays are comma separated, while each collection and each property
					// keeps a trailing comma.
					if (i < count - 1) // dont perform on the last one
					{
						buffer.Append(",");// add additional comma to seperate from next array entry
					}
				}
				buffer.Append("],");//end collection properties..	
			}
			buffer.Append("]"); // end collection of collections of properties
		}

		/// <summary>
		/// Performs the rendering for the property array owned by the control.
		/// </summary>
		/// <param name="propertyList">The list of properties to render.</param>
		/// <param name="buffer">The String buffer being used in the render.</param>
		protected virtual void RenderPropertyArray(ArrayList propertyList, StringBuilder buffer)
		{
			buffer.Append("["); //start property array
			foreach (Object subProp in propertyList)
			{
				RenderProperty(subProp, buffer);
			}
			buffer.Append("]"); //end property..
		}

		/// <summary>
		/// Performs the rendering for the property array owned by the control.
		/// </summary>
		/// <param name="prop">The propety to render.</param>
		/// <param name="buffer">The String buffer being used in the render.</param>
		protected virtual void RenderProperty(Object prop, StringBuilder buffer)
		{
			if (prop is String)
			{
				// A '+' is rewritten to "%2B" before UrlEncode, which would otherwise encode only
				// the '%', so the client sees "%252B" and must decode twice to get the '+' back.
				prop = (prop as string).Replace("+", "%2B");
				prop = System.Web.HttpUtility.UrlEncode((string)prop);
				buffer.Append("\"");
				buffer.Append(prop);
				buffer.Append(quotecomma);
			}
			else if (prop is bool)
			{
				buffer.Append(prop.ToString().ToLower());
				buffer.Append(comma);
			}
			else if (prop is int)
			{
				buffer.Append(prop.ToString());
				buffer.Append(comma);
			}
			else if (prop is long)
			{
				buffer.Append(prop.ToString());
				buffer.Append(comma);
			}
			else if (prop is DateTime)
			{
				DateTime date = (DateTime)prop;
				// for the 'Date' object month goes from 0 to 11
				buffer.Append("new Date(").Append(date.Year).Append(",").Append(date.Month - 1).Append(",").Append(date.Day).Append(",")
					.Append(date.Hour).Append(",").Append(date.Minute).Append(",").Append(date.Second).Append(")")
					.Append(comma);
			}
			else if (prop is SmartDate)
			{
				SmartDate d = prop as SmartDate;
				buffer.Append("\"");
				buffer.Append(d.ToString());
				buffer.Append(quotecomma);
			}
			else if (prop is Style)
			{
				buffer.Append("\"");
				this.RenderPropertyStyle(prop as Style, buffer);
				buffer.Append(quotecomma);
			}
			else if (prop != null)
			{
				buffer.Append("\"");
				buffer.Append(prop.ToString());
				buffer.Append(quotecomma);
			}
			else
			{
				// Null is rendered as an empty string, keeping the array position.
				buffer.Append("\"");
				buffer.Append(quotecomma);
			}
		}

		/// <summary>
		/// Performs the special rendering for a style object that is owned by the control.
		/// </summary>
		/// <param name="style">The style to render.</param>
		/// <param name="buffer">The String buffer being used in the render.</param>
		protected virtual void RenderPropertyStyle(Style style, StringBuilder buffer)
		{
			if (style == null)
				return;

			bool hasCssName = false;
			string name = style.CssClass;
			// A CssClass containing a double quote is left out, since the value sits inside a
			// quoted string.
			if (name != null && name.Length > 0 && name.IndexOf('"') < 0)
			{
				buffer.Append(name);
				hasCssName = true;
			}
			name = style.internalClassDefault;
			if (name != null && name.Length > 0)
			{
				if (hasCssName)
				{
					buffer.Append(' ');
				}
				buffer.Append(name);
				hasCssName = true;
			}
			name = style.internalClass;
			if (name != null && name.Length > 0)
			{
				if (hasCssName)
				{
					buffer.Append(' ');
				}
				buffer.Append(name);
			}
		}

		#endregion //Client Properties

		#region Client Script
		/// <summary>
		/// Performs the rendering for contents of a control.
		/// </summary>
		/// <param name="output">The HtmlTextWriter to use for the rendering.</param>
		public virtual void RenderContents(HtmlTextWriter output)
		{
		}
		#endregion //Client Script

		#region Client PostData

		/// <summary>
		/// Performs the rendering for the base hidden data field (that is needed for client/server postback).
		/// </summary>
		/// <param name="output">The HtmlTextWriter to use for the rendering.</param>
		public virtual void RenderPostDataField(HtmlTextWriter output)
		{
			output.Write(output.NewLine);
			output.AddAttribute(System.Web.UI.HtmlTextWriterAttribute.Type, "hidden");
			output.AddAttribute(System.Web.UI.HtmlTextWriterAttribute.Id, ClientID + "_Data");
			output.AddAttribute(System.Web.UI.HtmlTextWriterAttribute.Name, ClientID + "_Data");
			output.RenderBeginTag(System.Web.UI.HtmlTextWriterTag.Input);
			output.RenderEndTag();
		}
		
		#endregion //Client PostData

		#region ControlCreate
		/// <summary>
		/// Performs the special rendering for the js object creation that is used to create and/or set all the properties on the client.
		/// </summary>
		/// <param name="output">The HtmlTextWriter to use for the rendering.</param>
		/// <param name="className">The name of the control in panel.</param>
		public virtual void RenderControlCreate(HtmlTextWriter output, string className)
		{
			StringBuilder buffer = this.RenderControlCreateString(className);
			// The control ClientID is the startup script key, so one script is registered per
			// control on the page.
			this.smartWebControl.Page.RegisterStartupScript(this.smartWebControl.ClientID, buffer.ToString());
		}

		/// <summary>
		/// Performs the special rendering for the js object creation that is used to create and/or set all the properties on the client.
		/// </summary>
		/// <param name="className">The name of the control in panel.</param>
		public StringBuilder RenderControlCreateString(string className)
		{
			StringBuilder buffer = new StringBuilder();

			buffer.Append(newLine);
			buffer.Append("<script language='javascript'>").Append(newLine);
			// The try/catch wrapper is omitted for Netscape clients; elsewhere a failed create
			// writes a message to window.status instead of raising.
			if (!smartWebControl.Client.IsNetscape)
			{
				buffer.Append("\ttry{");
			}

			buffer.Append("\tvar o").Append(ClientID).Append(" = ig_Create").Append(className).Append("(");
			RenderClientProperties(buffer);
			buffer.Append(");");

			if (!smartWebControl.Client.IsNetscape)
			{
				buffer.Append("}catch(e){window.status=\"Can't init script for ").Append(className).Append("\";}");
			}
			buffer.Append(newLine);
			buffer.Append("</script>"); //end script
			return buffer;
		}
		#endregion //ControlCreate

		#region Style

		/// <summary>
		/// Performs the render for the style of a control.
		/// </summary>
		/// <param name="output">The HtmlTextWriter to use for the rendering.</param>
		/// <param name="style">The style to render.</param>
		public virtual void RenderStyle(HtmlTextWriter output, Style style)
		{
			this.RenderingService.RenderStyle(output, style);
		}

		#region AppendStyle
		/// <summary>
		/// Handles the style solution when the css class is applied.
		/// </summary>
		/// <param name="style1">The Style that will merge Style2 into itself.</param>
		/// <param name="style2">Style2 is merged into Style1.</param>
		/// <returns>A style that results from the merging of style1 and style2.</returns>
		public Style AppendStyle(Style style1, Style style2 )
		{
			// If either style has an empty internalClass, style1 itself is returned unmerged.
			if ( ( style1.internalClass == string.Empty||style2.internalClass == string.Empty) )
			{
				return style1;
			}
			// The result is a new unshared style so that changes do not touch style1 or style2.
			Style styleResult = new Style(false);//NOTE: Create not shared style
			styleResult.SetDesignerOwner(this.smartWebControl, string.Empty);
			styleResult.CopyFrom(style1);
			if (this.DesignMode)
			{
				// Style2's properties are merged only in design mode; at run time only the class
				// names are combined.
				styleResult.Merge(style2, false);
			}
			System.Text.StringBuilder names = new System.Text.StringBuilder();
			bool hasCssName = false;
			string name = style1.internalClass;
			string name1 = style1.internalClassDefault;
			if (name != null && name.Length > 0)
			{
				names.Append(name);
				hasCssName = true;
			}
			if (name1 != null && name1.Length > 0)
			{
				// A default class already found inside internalClass by substring search is not
				// added twice.
				if (name == null || name.IndexOf(name1) < 0)
				{
					if (hasCssName)
					{
						names.Append(" ");
					}
					names.Append(name1);
					hasCssName = true;
				}
			}
			name = style2.internalClass;
			name1 = style2.internalClassDefault;
			if (name != null && name.Length > 0)
			{
				if (hasCssName)
				{
					names.Append(" ");
				}
				names.Append(name);
				hasCssName = true;
			}
			if (name1 != null && name1.Length > 0)
			{
				if (name == null || name.IndexOf(name1) < 0)
				{
					if (hasCssName)
					{
						names.Append(" ");
					}
					names.Append(name1);
					hasCssName = true;
				}
			}
			styleResult.internalClass = names.ToString();
			
			string nameCss = style1.CssClass;
			string nameCss2 = style2.CssClass;
			// CssClass is assumed non-null on both styles; the names join as "style1 style2" when
			// both are set.
			if(nameCss.Length > 0 )
			{
				if ( nameCss2.Length > 0 )
				{
					nameCss = string.Format("{0} {1}", nameCss, nameCss2); 
				}
			}
			else
			{
				nameCss = nameCss2 ;
			}
			if ( nameCss.Length > 0 )
				styleResult.CssClass = nameCss ; 

			return styleResult;
		}
		#endregion //AppendStyle

		#region Structures
		[System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
		public Style GetStructuralStyle(string nameOfStructure)
		{
			IDictionary structures= this.Structures;
			if ( structures.Contains(nameOfStructure))
			{
				return structures[nameOfStructure] as Style;
			}
			return null;
		}

		protected IDictionary Structures
		{
			get
			{
				if (this.structuralStyles == null)
				{
					this.structuralStyles = new Hashtable();
				}
				return this.structuralStyles;
			}
		}
		/// <summary>
		/// A list of the Structures styles.
		/// </summary>
		private Hashtable structuralStyles = null;
		#endregion //Structures

		#region InitializeStyles
		/// <summary>
		/// The virtual function to be used when initializing the style array for the actual control.
		/// </summary>
		/// <param name="styles">The styles to use in the initialization.</param>
		protected virtual void InitializeStyles(StyleRepository styles)
		{
		}
		#endregion //InitializeStyles

		#endregion //Style

		internal class StyleRendererFactory
		{
			internal static SmartRenderer.Renderer GetStyleRenderingService(SmartWebControl smartWebControl, bool inDesignMode)
			{
				// Run time always gets a new RunTimeRenderer; design time gets one bound to the
				// control.
				if (!inDesignMode)
				{
					return new SmartRenderer.RunTimeRenderer();
				}
				return new SmartRenderer.DesignTimeRenderer(smartWebControl);
			}
		}

		#region Renderer Interface class
		public abstract class Renderer : RendererBase
		{
			protected HtmlTextWriter bufferWriter = null;
			protected StringWriter bufferSource = null;

			public abstract string GetStyles(Style style) ;
			public abstract void RenderStyle(HtmlTextWriter sink, Style style);

			#region constructor
			protected Renderer()
			{
				// The buffer exists before Render, so the base render output is kept and can be
				// read through Output.
				this.bufferSource = new StringWriter();
				this.bufferWriter = new HtmlTextWriter(this.bufferSource);
				this.Render(this.bufferWriter);
			}

			#endregion // constructor

			#region Output
			/// <summary>
			/// Gets the contents of a renderer.
			/// </summary>
			public string Output
			{
				get
				{
					this.bufferSource.Flush();
					return this.bufferSource.ToString();
				}
			}
			#endregion Output

			#region VisitObjects
			/// <summary>
			/// Visits the contained objects; does nothing for a renderer.
			/// </summary>
			public override void VisitObjects(HtmlTextWriter sink)
			{
			}
			#endregion //VisitObjects

			#region Render
			public override void Render(HtmlTextWriter sink)
			{
				base.Render(sink);
			}
			#endregion Render

			
		}
		#endregion //Renderer
	
		#region Design Time Renderer
		internal class DesignTimeRenderer : SmartRenderer.Renderer
		{
			private SmartWebControl smartWebControl;

			#region constructor
			public DesignTimeRenderer(SmartWebControl smartWebControl) : base()
			{
				this.smartWebControl = smartWebControl;
				// With no control or outside design mode nothing else is done; the run-time
				// renderer passes null here.
				if (this.smartWebControl == null || !this.smartWebControl.IsDesignMode)
					return;

				if (this.smartWebControl.ParsedStyles != null)
					return;

				// Checks for the style sheet only when no parsed styles are cached yet.
				this.smartWebControl.CheckForCssStyleSheet();
			}
			#endregion // constructor

			#region GetStyles
			public override string GetStyles(Style style)
			{
				return this.writeStyles(style, string.Empty, this.smartWebControl);
			}
			#endregion GetStyles

			private string designCssPath;
			private string DesignCssPath
			{
				get 
				{
					if ( this.designCssPath != null )
						return this.designCssPath;

					// Keeps the directory of the style sheet with a trailing '/', for example
					// "a\\b\\c.css" gives "a/b/"; the result is cached after first use.
					this.designCssPath = this.smartWebControl.StyleSheetFileName;
					if ( this.designCssPath.IndexOf("\\") >= 0 )
						this.designCssPath = this.designCssPath.Replace("\\", "/");
					int pos = this.designCssPath.LastIndexOf('/');
					this.designCssPath = pos >= 0 ? this.designCssPath.Substring(0, pos + 1) : string.Empty;
					return this.designCssPath;
				}
			}
			#region RenderStyle
			/// <summary>
			/// Performs the render for the style of a control.
			/// </summary>
			/// <param name="sink">The HtmlTextWriter to use for the rendering.</param>
			/// <param name="style">The style to render.</param>
			public override void RenderStyle(HtmlTextWriter sink, Style style)
			{
				string classDef = style.internalClassDefault;
				string classNames = style.internalClass;
				if (classNames == null)
				{
					classNames = string.Empty;
				}
				// The default class is appended when internalClass does not already contain it.
				if (classDef != null && classDef.Length > 0 && classNames.IndexOf(classDef) < 0)
				{
					classNames = classNames.Length == 0 ? classDef : string.Format("{0} {1}", classNames, classDef);
				}

				// CSS stylesheets is intentionally used in preference to embedded CSSes,
				// because of the way Netscape handles preceedence of styles when there are conflicts.
				StringBuilder css = new StringBuilder();
				if (this.smartWebControl != null && this.smartWebControl.ParsedStyles != null)
				{
					if (classNames.Length > 0)
					{
						// Each class name found in the parsed style sheet has its rules inlined
						// into the style attribute.
						string[] classIds = classNames.Split(' ');

						for (int ii = 0; ii < classIds.Length; ii++)
						{
							if (classIds[ii].Length <= 0)
							{
								continue;
							}
							
							ParsedStyle ps = this.smartWebControl.ParsedStyles.SearchForId(classIds[ii]);

							if (ps != null)
							{
								string s = ps.Value;
								if (s != null && s.Length >= 2)
								{
									string relpath = this.DesignCssPath;
									if (relpath.Length > 0)
									{
										// unless the url is already relative, prepend the stylesheet path
										int pos = s.IndexOf("url(");
										// Only a url( after position 6 in the rule text is
										// considered; urls with a ':' or a leading '/' are left as
										// they are, others get the style sheet directory put in
										// front.
										if (pos > 6)
										{
											int eos = s.IndexOf(")", pos);
											if (eos > pos
												&& s.IndexOf(":", pos, eos - pos) < 0
												&& s[pos + 4] != '/')
											{
												s = s.Insert(pos + 4, relpath);
											}
										}
									}
									css.Append(s);
								}
							}
						}
					}
				}

				// Here check the smartDesignStyles and change the next.
				css.Append

					(this.GetStyles(style));
				// Captured styles are appended last, after the sheet rules and the style's own
				// styles.
				if(sink is SmartHtmlTextWriter)
				{
					if (((SmartHtmlTextWriter)sink).designStyles != null)
					{
						if (((SmartHtmlTextWriter)sink).designStyles.Length > 0)
						{
							css.Append(((SmartHtmlTextWriter)sink).designStyles.ToString());
						}
					}
				}
				// The style attribute is written only when there is more than one character of
				// CSS.
				if (css.Length > 1)
				{
					sink.AddAttribute(System.Web.UI.HtmlTextWriterAttribute.Style, css.ToString());
				}
				string cssClass = style.CssClass;
				if (cssClass.Length > 0)
				{
					classNames = classNames.Length == 0 ? cssClass : string.Format("{0} {1}", classNames, cssClass);
				}
				if (classNames.Length > 0)
				{
					sink.AddAttribute(System.Web.UI.HtmlTextWriterAttribute.Class, classNames);
				}
			}
			#endregion RenderStyle

		}
		#endregion //Design time Renderer
	
		#region Run Time Rendering
		/// <summary>
		/// Subclasses the design-time renderer with a null control, so the base RenderStyle skips
		/// the style sheet lookups.
		/// </summary>
		internal class RunTimeRenderer : DesignTimeRenderer
		{
			public RunTimeRenderer() : base(null)
			{}

			#region RenderStyle
			/// <summary>
			/// Performs the render for the style of a control.
			/// </summary>
			/// <param name="sink">The HtmlTextWriter to use for the rendering.</param>
			/// <param name="style">The style to render.</param>
			public override void RenderStyle(HtmlTextWriter sink, Style style)
			{
				string cssClass = style.CssClass;
				string cssClassDef = style.internalClassDefault;
				bool hascssClass = cssClass != null && !(0 == cssClass.Length);
				bool hascssClassDef = cssClassDef != null && !(0 == cssClassDef.Length);
				// When internalClass is set, only the class attribute is written and no inline
				// style; the order is default class, CssClass, then internalClass.
				if (style.internalClass != null)
				{
					if (hascssClass)
					{
						if(hascssClassDef)
							sink.AddAttribute(System.Web.UI.HtmlTextWriterAttribute.Class, string.Format("{0} {1} {2}", cssClassDef, cssClass, style.internalClass));
						else
						{
							sink.AddAttribute(System.Web.UI.HtmlTextWriterAttribute.Class, string.Format("{0} {1}", cssClass, style.internalClass));
						}
					}
					else
					{
						if (hascssClassDef)
						{
							sink.AddAttribute(System.Web.UI.HtmlTextWriterAttribute.Class, string.Format("{0} {1}", cssClassDef, style.internalClass));
						}
						else
						{
							sink.AddAttribute(System.Web.UI.HtmlTextWriterAttribute.Class, style.internalClass);
						}
					}
					return;
				}
				else
				{
					if (hascssClass)
					{
						if(hascssClassDef)
							sink.AddAttribute(System.Web.UI.HtmlTextWriterAttribute.Class, string.Format("{0} {1}",cssClassDef, cssClass));
						else
							sink.AddAttribute(System.Web.UI.HtmlTextWriterAttribute.Class, cssClass);
					}
				}
				// Without internalClass, the base still writes inline styles, and may add a second
				// class attribute when CssClass or the default class is set.
				base.RenderStyle(sink, style);
			}
			#endregion RenderStyle

		}
		#endregion //Run time Rendering
	}
}
