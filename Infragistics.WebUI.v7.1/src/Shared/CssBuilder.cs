/*
 * Collects the CSS that controls on one page need (generated style rules, global CSS from
 * controls, stylesheet links and extra CSS text) and emits it once. GetCssBuilder finds or creates
 * one builder per page, either in the request's HttpContext.Items or, without a context, in a
 * static cache. Controls call OnInit to register themselves, AddStyle, AddCssLink and AddExtraCss
 * to add content, and OnPreRender or OnPreRenderComplete to register the output as a client script
 * block. Once useRender is set, as on async postbacks, OnRender writes the output inline instead.
 * In design mode, styles are kept per control and nothing is emitted.
 */
using System;
using System.Text;
using System.Collections;
using System.Drawing.Design;
using System.Globalization;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;

namespace Infragistics.WebUI.Shared
{
	/// <summary>
	/// Summary description for CssBuilder.
	/// </summary>
	internal class CssBuilder 
	{
		const string		RegistrationKey = "IG_APP_CSS_OUT"; 
		/// <summary>
		/// Runtime class names use the hex hash of the control's ClientID, for example hash 255 and
		/// cssID "3" give "ig_ff_3"; design-time names use the wrapper index and a running counter,
		/// so "ig_2_0".
		/// </summary>
		const string		CssValueRunFormat = "ig_{0:x}_{1}";
		const string		CssValueDesignFormat = "ig_{0}_{1}"; 
		private Page		page = null;
		/// <summary>
		/// Holds object[] {control, UniqueID} pairs at runtime but ControlDesignWrapper entries in
		/// design mode; AppendStyles sets it to null after use.
		/// </summary>
		private ArrayList	controls = null;
		private ArrayList	styles = null;
		private ArrayList	cssLinks = null; 
		/// <summary>
		/// Receives only links added after useRender became true, so that OnRender emits just the
		/// links the pre-render block did not already include.
		/// </summary>
		private ArrayList	cssLinksOnRender = null; 
		/// <summary>
		/// Cache used only when there is no HttpContext; it is keyed by page and pruned or reset in
		/// GetCssBuilder.
		/// </summary>
		private static CssBuilder[] staticArray;

		private AppStyling.AppStylingManager		asm;
		private	System.Text.StringBuilder		extraCss; 

		internal bool				useRender = false;
		/// <summary>
		/// Set by the first OnRender so that later controls on the same page do not write the CSS
		/// again.
		/// </summary>
		private bool				finished = false;
		private bool				design = false;
		/// <summary>
		/// Counter for class-name suffixes of styles that have no cssKey, unique within this
		/// builder only.
		/// </summary>
		private int					cssID = 0;

		[System.Diagnostics.DebuggerBrowsable(System.Diagnostics.DebuggerBrowsableState.Never)]
		internal bool				HasPreRenderComplete	= false;

		private CssBuilder(Page page, bool design)
		{
			this.page = page;
			this.design = design;
		}

		internal bool IsPageCorrect(Page page)
		{
			return this.page == page;
		}
		
		/// <summary>
		/// Passes a null control, so this only finds an existing builder registered in the current
		/// request and never creates one; without a context it returns null.
		/// </summary>
		internal static Shared.CssBuilder GetRuntimeCssBuilder()
		{
			CssBuilder builder = GetCssBuilder(null, false);
			return builder;
		}

		/// <summary>
		/// Time of the last static cache reset; entries older than five hours cause the cache to be
		/// rebuilt.
		/// </summary>
		static DateTime staticTime = DateTime.Now;

		internal static Shared.CssBuilder GetCssBuilder(Control control, bool design)
		{
			HttpContext context = HttpContext.Current;
			CssBuilder builder = null;

			CssBuilder[]	allCssBuilders = null;

			Page page = null;
			
			if ( control != null )
				page = control is Page ? (Page)control : control.Page;

			// With a context, builders live for one request in context.Items and the static cache
			// is dropped.
			bool useContext = context != null && context.Items != null;
			if (useContext)
			{
				staticArray = null;

				allCssBuilders = context.Items[RegistrationKey] as CssBuilder[];
				if (allCssBuilders != null)
				{
					int length = allCssBuilders.Length;
					int n = length;
					// Searches from the newest entry; with a null control the newest non-null
					// builder is returned whatever its page.
					while (n-- > 0)
					{
						builder = allCssBuilders[n];
						if (builder != null)
						{
							if (control == null || builder.page == page)
							{
								return builder;
							}
						}
					}
				}
			}

			if (control == null || page == null)
			{
				return null;
			}

			int m = -1;
			int len = staticArray == null ? 0 : staticArray.Length;

			// Reached with a context only when no match was found, and then staticArray was just
			// cleared, so this scan runs only without a context.
			while (++m < len)
			{
				builder = staticArray[m];
				if (builder.page == page)
				{
					return builder;
				}
			}

			builder = new CssBuilder(page, design);

			int oldLength = len;
			int index; 

			DateTime		dt			= DateTime.Now.Subtract(new TimeSpan(5, 0, 0));
			
			if (useContext)
			{
				if (allCssBuilders == null)
				{
					allCssBuilders = new CssBuilder[1] { builder };
				}
				else
				{
					// Copies into an array one slot longer with the new builder last, keeping
					// older entries in their order.
					int n = allCssBuilders.Length;
					CssBuilder[] newBuilders = new CssBuilder[n + 1];
					
					newBuilders[n] = builder;

					while (n-- > 0)
					{
						newBuilders[n] = allCssBuilders[n];
					}

					allCssBuilders = newBuilders;
				}

				context.Items[RegistrationKey] = allCssBuilders;

				return builder;
			}

			// remove CssBuilder instances whose page is no longer sited
			index = -1; 
			// Shifts the later entries left over each builder whose page has no Site and shrinks
			// len; index is decremented so the shifted entry is checked too.
			while (++index < len)
			{
				if (staticArray[index].page.Site == null)
				{
					int n2 = index--;
					--len;
					while (++n2 <= len)
					{
						staticArray[n2 - 1] = staticArray[n2];
					}
				}
			}

			// If exactly one entry was removed, the freed last slot takes the new builder and the
			// array keeps its size.
			if (oldLength - len == 1)
			{
				staticArray[len] = builder;
				return builder;
			}

			// Starts a new cache when it is empty, holds more than 20 builders, or was last reset
			// over five hours ago (dt is now minus five hours).
			if (len < 1 || len > 20 || dt > staticTime)
			{
				len = 0;
				staticTime = DateTime.Now;
			}

			CssBuilder[] newStaticArray;
			if (len == 0)
			{
				newStaticArray = new CssBuilder[1] { builder };
			}
			else
			{
				int m2 = len;
					
				newStaticArray = new CssBuilder[m2 + 1];
					
				newStaticArray[m2] = builder;

				while (m2-- > 0)
				{
					newStaticArray[m2] = staticArray[m2];
				}
			}

			staticArray = newStaticArray;
			return builder;
		}
		
		internal void OnInit(Control control)
		{	
			if (design)
			{
				// Restarting CssIndex at zero makes the design-time class names begin again at
				// "ig_N_0" on each init.
				ControlDesignWrapper wrapper = GetControlDesignWrapper(control, true);
				wrapper.CssIndex = 0;
				return;
			}

			if (Util.ClientScript.IsAsyncPostBack(control))
			{
				this.useRender = true;
			}

			if (controls == null)
			{
				controls = new ArrayList();
			}

			// uniqueID holds the control's ID and id its UniqueID; the match below compares the
			// stored UniqueID, or the ID when the stored control has lost its Page.
			string uniqueID		= control.ID;
			string id			= control.UniqueID;

			int m				= controls.Count;
			object[] controlPair= null;

			while (--m >= 0)
			{
				controlPair = controls[m] as object[];
				if (controlPair != null)
				{
					Control oldControl = (Control)controlPair[0];
					if (oldControl != null && (oldControl.Page == null && uniqueID.Equals(oldControl.ID) || id.Equals(controlPair[1])))
					{
						break;
					}
				}
			}

			// we have not created a css pair for this control yet
			if (m < 0)
			{
				controls.Add(new object[] {control, id});
				return;
			}

			// Replaces the stale control instance in its existing pair so the same slot is reused
			// and no duplicate entry is made.
			controlPair[0] = control;
			controlPair[1] = id;
		}

		internal void OnPreRenderComplete(object sender, EventArgs e)
		{
			OnPreRender(null, true);
		}
		
		internal void OnPreRender(Control control, bool preRenderComplete)
		{
			if (design)
				return;

			if (this.useRender)
			{
				// In render mode, only a control registered through OnInit that implements
				// IProvideAppStyling has InitializeStyles called here; its CSS is written later by
				// OnRender.
				if (control != null && this.controls != null)
				{
					IProvideAppStyling	provideAppStyling = null;

					foreach (object[] controlPair in this.controls)
					{
						if (controlPair[0] == control)
						{
							provideAppStyling = control as IProvideAppStyling;
							break;
						}
					}

					if (provideAppStyling != null)						
						provideAppStyling.InitializeStyles();
				}
				
				return;
			}

			if (HasPreRenderComplete && !preRenderComplete)
				return;

			//	Only render if there are controls or styles
			if (this.controls == null && this.styles == null)
			{
				// With nothing registered there is no block to register, so later additions go out
				// through OnRender.
				this.useRender	= true;
				return;
			}

			StringBuilder html = AppendStyles();

			if (html != null && html.Length > 0)
			{
				html.Insert(0, "\r\n<style type=\"text/css\">");
				html.Append( "\r\n</style>\r" );
			}
			html = InsertLinks(html);

			// Set after the block is built, so any links added from now on go to cssLinksOnRender
			// and styles added later go out in OnRender.
			this.useRender = true;

			if (html != null)
			{
				page.RegisterClientScriptBlock(RegistrationKey, html.ToString());
			}
		}

		internal void OnRender(Control control, HtmlTextWriter writer)
		{
			if (design)
			{
				ResetControlDesignStyles(control);

				IProvideAppStyling	provideAppStyling = control as IProvideAppStyling;
				if (provideAppStyling != null)						
					provideAppStyling.InitializeStyles();
				return;
			}	
		
			if (!this.useRender || this.finished )
				return;

			// Page is cleared after AppendStyles, so this builder is no longer matched by
			// GetCssBuilder when page instances are compared.
			this.finished	= true;

			StringBuilder html = AppendStyles();
			this.page		= null;

			// The check skips the style tags when the builder holds no real rule text.
			if (html != null && html.Length > 7 /*("<style>" + "</style>").Length*/)
			{
				html.Insert(0, "<style type=\"text/css\">").Append("</style>");
			}
			html = InsertLinks(html);

			if (html == null || html.Length < 8 /*("<style>" + "</style>").Length*/)
				return;

			// The hidden span is written before the style and link markup.
			writer.Write("\r\n<span style=\"display:none\">&nbsp;</span>");
			writer.Write(html.ToString());
		}

		internal void AddStyle(Control control, Style style, int priority)
		{
			if ( priority < 0 || priority > 1000 )
				throw new ArgumentException("The priority in AddStyle should be in range of 0...1000. Value " + priority + " is invalid.");

			// Cleared first so a style that has no data keeps an empty class name and is not
			// added.
			style.internalClass = string.Empty;

			// ensure we have valid styles first
			if (Style.IsDataPossible(style, false) == false)
				return;

			ControlDesignWrapper	controlDesignWrapper = null;
			ArrayList				styles = null;

			if (design)
			{
				controlDesignWrapper	= GetControlDesignWrapper(control, true);
				styles					= controlDesignWrapper.Styles;

				style.internalClass = string.Format(CultureInfo.InvariantCulture, 
													CssValueDesignFormat, 
													controlDesignWrapper.Index, 
													controlDesignWrapper.CssIndex++);
			}
			else
			{
				if (this.styles == null)
				{
					this.styles = new ArrayList();
				}

				styles = this.styles;

				// A style's own cssKey takes priority as the suffix; otherwise the running counter
				// gives "0", "1" and so on.
				string cssID = style.cssKey;
				if (cssID == null)
				{
					// This must be unique to this instance. 
					cssID = this.cssID.ToString(CultureInfo.InvariantCulture);
					this.cssID++;
				}

				style.internalClass = string.Format(CultureInfo.InvariantCulture, 
													CssValueRunFormat, 
													control.ClientID.GetHashCode(), 
													cssID);
			}
			
			StyleWrapper	wrapper		= new StyleWrapper(style, priority, control);

			int				length		= styles.Count;
			int				n			= length;

			// Scans from the end for the last item whose priority is at or below the new one; with
			// priorities 10,50,50,80 a new 50 stops at index 2 and is inserted at 3, after the
			// equal ones.
			while (n-- > 0)
			{
				StyleWrapper item		= styles[n] as StyleWrapper;
				if (item != null && wrapper.Priority >= item.Priority)
					break;
			}

			// insert items rather than using a sort method
			// this will ensure that items get added in the proper order
			styles.Insert(n + 1, wrapper);
		}

		internal AppStyling.AppStylingManager Asm
		{
			get
			{
				// Created lazily, using the first registered control as the base control;
				// controls[0] may be a design wrapper or a runtime pair.
				if (this.asm == null)
				{
					ControlDesignWrapper wrapper = null;
					WebControl baseControl	= null;
					if ( this.controls != null && controls.Count > 0 )
                    {
						wrapper		= controls[0] as ControlDesignWrapper;
						if ( wrapper != null )
							baseControl = wrapper.Control as WebControl;
						else if ( controls[0] is object[] )
							baseControl = ((object[])this.controls[0])[0] as WebControl;
                    }

					// With no HttpContext, the design-time manager is used.
					if (HttpContext.Current == null)
					{
						this.asm = new Infragistics.WebUI.Shared.AppStyling.AppStylingManagerDesign(baseControl);
					}
					else
					{
						this.asm = new Infragistics.WebUI.Shared.AppStyling.AppStylingManager(baseControl);
					}
				}

				return this.asm;
			}
		}

		internal void AddCssLink(string href, bool highPriority)
		{
			if (href == null || href.Length == 0)
				return;

			// Lowercased so the duplicate check ignores case.
			href = href.ToLower(CultureInfo.InvariantCulture);

			if (cssLinks == null)
				cssLinks = new ArrayList();

			// Return if the link is already in the list so that
			// the same link is not emitted multiple times
			foreach (string cssLink in cssLinks)
				if ( cssLink.Equals( href ) )
					return;

			if (this.useRender && this.cssLinksOnRender == null)
			{
				this.cssLinksOnRender = new ArrayList();
			}

			// insert items rather than using a sort method
			// this will ensure that items get added in the proper order
			if (highPriority)
			{
				cssLinks.Add(href);

				if (this.useRender)
				{
					this.cssLinksOnRender.Add(href);
				}
			}
			else
			{
				cssLinks.Insert(0, href);
			
				if (this.useRender)
				{
					this.cssLinksOnRender.Insert(0, href);
				}
			}

		}
		
		internal void AddExtraCss(string css)
		{
			// Extra CSS is only written by AppendStyles when at least one style was added.
			if (null == extraCss)
				extraCss = new System.Text.StringBuilder(css);
			else
				extraCss.Append(css);
		}

		#region ControlDesignWrapper Private Class

		private class ControlDesignWrapper
		{
			internal Control	Control = null;
			internal ArrayList	Styles = null;
			internal int		Index = 0;
			internal int		CssIndex = 0;

			/// <summary>
			/// Index is the position in the controls list at creation and becomes the first number
			/// in design class names.
			/// </summary>
			internal ControlDesignWrapper(Control control, int index)
			{
				this.Control = control;
				this.Index = index;

				this.Styles = new ArrayList();
			}
		}
		#endregion ControlDesignWrapper Private Class
		
		/// <summary>
		/// Expects controls to contain only ControlDesignWrapper entries, as in design mode; with
		/// create false it returns null for an unknown control.
		/// </summary>
		private ControlDesignWrapper GetControlDesignWrapper(Control control, bool create)
		{
			ControlDesignWrapper wrapper = null;
			
			if (controls != null)
			{
				foreach (ControlDesignWrapper cdw in controls)
				{
					if (cdw.Control == control)
					{
						wrapper = cdw;
						break;
					}
				}
			}

			if (wrapper == null)
			{
				if (!create)
					return null;

				if (controls == null)
					controls = new ArrayList();

				wrapper = new ControlDesignWrapper(control, controls.Count);
				controls.Add(wrapper);
			}

			return wrapper;
		}

		internal ArrayList GetControlDesignStyles(Control control)
		{
			if ( false == design || control == null )
				return null;

			ControlDesignWrapper designWrapper = this.GetControlDesignWrapper(control, false);
			if ( designWrapper != null )
				return designWrapper.Styles;

			return null;
		}

		internal void ResetControlDesignStyles(Control control)
		{
			if ( false == design || control == null )
				return;

			ControlDesignWrapper designWrapper = this.GetControlDesignWrapper(control, false);
			if ( designWrapper != null && designWrapper.Styles != null )
			{
				designWrapper.Styles.Clear();
			}
		}

		internal StringBuilder AppendStyles()
		{
			StringBuilder result		= null;

			if (controls != null)
			{
				Control element;
				IProvideAppStyling provideAppStyling = null; 

				foreach (object[] controlPair in controls)
				{
					element = (Control)controlPair[0];

					// Controls can have a null Page in some caching scenarios.
					// In those cases just skip the control.
					if (element != null && element.Page != null)
					{
						// ensure it is not hidden
						Control testControl = element;
						int k = -1;
						// Checks the control and up to four ancestors; k = 100 marks that one was
						// invisible, so the control is skipped.
						while (++k < 5)
						{
							if (testControl == null)
								break;

							if (testControl.Visible == false)
							{
								k = 100;
								break;
							}

							testControl = testControl.Parent;
						}

						if (k >= 100)
							continue;
						
						{
							provideAppStyling = element as IProvideAppStyling;
							if (provideAppStyling != null)						
							{
								// prepare control to render their final app styles if necessary
								if ( false == this.useRender )
									provideAppStyling.InitializeStyles();
							}
						}

						IGlobalCssRegistration globalCssInitialize = element as IGlobalCssRegistration;
						if (globalCssInitialize != null)
						{
							if (result == null)
								result = new StringBuilder();

							globalCssInitialize.GlobalCssAppend( result );
						}
					}
				}
				// Each pass consumes the registered controls, so a second call does not return
				// their global CSS again.
				controls = null;
			}

			if (this.styles != null)
			{
				if (result == null)
					result = new StringBuilder();

				int length = this.styles.Count;
				int n = -1;

				while (++n < length)
				{
					StyleWrapper wrapper		= styles[n] as StyleWrapper;
					if (wrapper != null)
					{
						Style style				= wrapper.Style;

						int index				= result.Length;
						// The style appends only its declarations; if it added nothing, no
						// selector or brace is written.
						style.AppendStyle(result, wrapper.Control);
						if (result.Length != index)
						{
							result.Append('}');

							string selector		= style.internalLiteralSelector;

							if (selector == null || selector.Length < 3)
							{
								// Inserting the selector at index + 4 puts it between "." and "{",
								// giving "\r\n\t.ig_ff_3{...}".
								result.Insert(index, "\r\n\t.{");
								selector		= style.internalClass;
							}
							else
							{
								result.Insert(index, "\r\n\t {");
								// A literal selector shorter than three characters is ignored;
								// otherwise its "{0}" is replaced by the generated class, and the
								// leading space keeps the same offset of 4.
								selector		= selector.Replace( @"{0}", style.internalClass );
							}

							result.Insert(index + 4, selector);
						}
					}
				}

				if (extraCss != null)
					result.Append(extraCss.ToString());

				styles = null;
			}

			return result;
		}

		private StringBuilder InsertLinks(StringBuilder html)
		{
			ArrayList	urls	= null;

			if (this.useRender)
			{
				urls = this.cssLinksOnRender;
			}
			else
			{
				urls = cssLinks;
			}

			int n = urls == null ? 0 : urls.Count;

			if (n < 1)
				return html;

			// Each link is inserted at the front while walking from the end, so the final order
			// matches the list; offset 12 is the length of "<link href='", placing the url inside
			// the quotes.
			while (--n >= 0)
			{
				string url = urls[n] as string;
				if (url == null)
				{
					continue;
				}

				if (html == null)
					html = new StringBuilder();

				html.Insert(0, "<link href='' type='text/css' rel='stylesheet' />\r\n");
				html.Insert(12, url);
			}

			// Fixed the problem with the last charater beeing cutoff
			html.Insert(0, "\r\n");
	
			return html;
		}
	}
	#region StyleWrapper Private Class
	/// <summary>
	/// Pairs a style with its priority and owning control so AppendStyles can render it in priority
	/// order.
	/// </summary>
	internal class StyleWrapper
	{
		internal Style		Style			= null;
		internal int		Priority		= 0;
		internal Control	Control			= null;

		internal StyleWrapper(Style style, int priority, Control control)
		{
			this.Style		= style;
			this.Priority	= priority;
			this.Control	= control;
		}
	}
	#endregion StyleWrapper Private Class
}
