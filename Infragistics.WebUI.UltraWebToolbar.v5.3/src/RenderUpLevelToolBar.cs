/*
 * Turns a toolbar's RenderProps into up-level HTML, CSS and client script. StartRender is the
 * entry point. It first writes a trial notice, a hidden input and a style block, then emits a
 * div-wrapped table with one col per rendered column and one cell per visible item. Finally it
 * registers a startup script that calls igtbar_initialize. RenderSpecificJavaScript emits parallel
 * JavaScript arrays of toolbar properties, item state and event handler names, with each item
 * encoded by RenderItemProps as a type-coded array. Every method reads the shared rp field, and
 * the writer helpers iw, iwl, w and wl share an indentation level that indent and outdent must
 * keep balanced.
 */
using System;
using System.Web;
using System.Globalization;
using System.Text;
using System.Collections;
using System.Resources;
using System.Web.UI;
using System.Web.UI.WebControls;

namespace Infragistics.WebUI.UltraWebToolbar
{
	using WebServerPath  = System.Web.HttpContext;

    #region RenderUpLevelToolBar

	/// <summary>
	/// This class contains representations for instances of ToolBar
	/// </summary>
	public class RenderUpLevelToolBar : ToolBarRendererBase
	{
		#region Event Handlers

		/// <summary>
		/// Event called when server-side code is executed, Currently not applicable to toolbar.
		/// </summary>
		public event System.EventHandler Change;

		#endregion Event Handlers

		/// <summary>
		/// Set back to zero at the start of every StartRender call.
		/// </summary>
		private int regions = 0;

		/// <summary>
		/// Attribute text added to button, group, label and image-separator elements so the browser
		/// does not start a text selection when the user drags over them.
		/// </summary>
		private string cancelSelection = "onselectstart='javascript:{return false;}'"; // Do Not Localize

		#region Constructors

        /// <summary>
        /// Constructor
        /// </summary>
		public RenderUpLevelToolBar()
		{	
		}

        /// <summary>
        /// Constructor
        /// </summary>
        /// <param name="props"></param>
		public RenderUpLevelToolBar( RenderProps props )
			:base(props)
		{
			// Keeps the render properties in rp, which every render and script method here reads
			// for the toolbar, its items and browser flags.
			rp = props;
		}
		#endregion

		/// <summary>
		/// Get Styles
		/// </summary>
		/// <returns>string</returns>
		internal string WriteCssStyles() 
		{
			// Resolved once and passed to writeStyles for the toolbar-level blocks below.
			string imageDirectory;

			imageDirectory = Infragistics.WebUI.Shared.Util.ClientScript.ResolveImageDirectory(rp.ImageDirectory, rp.tbar);

			StringBuilder sb = new StringBuilder(128);
			sb.Append("\n");
			sb.Append("<style type=\"text/css\">\n");
		
			// A toolbar-level class block is written only when no CssClass is set, so a
			// user-supplied class wins over generated rules.
			if (rp.tbar.DefaultStyle.CssClass == null || rp.tbar.DefaultStyle.CssClass.Length <= 0)
			{
				string _class = rp.tbar.DefaultStyle.CssClass;
				// CssClass is blanked so IsEmpty judges only the remaining style settings. It is
				// put back before GetDefStyleClsName builds the selector. If IsEmpty is true it is
				// left as the empty string.
				rp.tbar.DefaultStyle.CssClass = String.Empty;
                
                if (!rp.tbar.DefaultStyle.IsEmpty())
				{
					rp.tbar.DefaultStyle.CssClass = _class;
					sb.Append("." + rp.tbar.GetDefStyleClsName() + "\n");
                    sb.Append("{\n");
					sb.Append(writeStyles(rp.tbar.DefaultStyle, "\n", imageDirectory));
					sb.Append("}\n");
				}
			}
		
			// Same test as the default style. The rule body comes from SelectedStyleMerged, not
			// from SelectedStyle itself.
			if (rp.tbar.SelectedStyle.CssClass == null || rp.tbar.SelectedStyle.CssClass.Length <= 0)
			{
				string _class = rp.tbar.SelectedStyle.CssClass;
				rp.tbar.SelectedStyle.CssClass = String.Empty;
				if (!rp.tbar.SelectedStyle.IsEmpty())
				{
					rp.tbar.SelectedStyle.CssClass = _class;
                    sb.Append("\n");
					sb.Append("." + rp.tbar.GetSelStyleClsName() + "\n");
                    sb.Append("{\n");
					sb.Append(writeStyles(rp.tbar.SelectedStyleMerged, "\n", imageDirectory));
					sb.Append("}\n");
				}
			}
		
			// Same pattern for hover. The block body is taken from HoverStyleMerged.
			if (rp.tbar.HoverStyle.CssClass == null || rp.tbar.HoverStyle.CssClass.Length <= 0)
			{
				string _class = rp.tbar.HoverStyle.CssClass;
				rp.tbar.HoverStyle.CssClass = String.Empty;
				if (!rp.tbar.HoverStyle.IsEmpty()) 
				{
					rp.tbar.HoverStyle.CssClass = _class;
                    sb.Append("\n");
					sb.Append("." + rp.tbar.GetHovStyleClsName() + "\n");
                    sb.Append("{\n");
					sb.Append(writeStyles(rp.tbar.HoverStyleMerged, "\n", imageDirectory));
					sb.Append("}\n");
				}
			}

			// Write styles for each item in the toolbar
			for (int i = 0; i < rp.Items.Count; i++)
			{
				// Entries that are not TBObject add no styles here.
				object o = rp.Items[i];
                TBObject tbo;
				if (o is TBObject)
				{
					tbo = (TBObject)o;
					sb.Append( tbo.WriteStyles(this, "\n" ) );
				}
			}
            

			sb.Append("</style>\n");

			return(sb.ToString());
		}

		private bool classIsReal( string clsname )
		{
			// False for null, empty, or "none" compared case-insensitively. Used so that a missing
			// class name reaches the client as an empty string.
			return ((clsname != null) && (clsname.Length > 0) && string.Compare( clsname, "none", true, CultureInfo.CurrentCulture ) != 0);
		}

		/// <summary>
		/// Raises the &lt;see&gt;Change&lt;/see&gt; event
		/// </summary>
		/// <param name="e"></param>	
		protected void OnChange(System.EventArgs e)
		{
			// Raises Change only when at least one handler is attached.
			if( Change != null )
			{
				// Call Change
				Change( this, e );
			}
		}

		/// <summary>
		/// TextBox_Change
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="e"></param>
		private void TextBox_Change(object sender, System.EventArgs e)
		{
			OnChange(EventArgs.Empty);
		}

		/// <summary>
		/// Returns a string of javascript that include the toolbar client "general" scripts
		/// </summary>
		/// <remark>
		/// If the control supports general client side code, General javascript code is something that
		/// does more than set properties only on the current control you are rendering.
		/// </remark>
		/// <returns></returns>
		public override string RenderGeneralJavaScript()
		{
			StringBuilder sb = new StringBuilder();		

			// One external script include pointing at rp.JavaScriptFileName, which holds the
			// shared client functions named in the rendered event attributes.
			sb.Append("<script Language=\"JavaScript\" src=\"");
			sb.Append(rp.JavaScriptFileName + "\"></script>\r\n");

			return sb.ToString();
		}

		/// <summary>
		/// Returns a string of javascript that include the toolbar client "specific" scripts
		/// </summary>
		/// <remark>
		/// Specific client side code references
		/// </remark>
		/// <returns>string</returns>
		public override string RenderSpecificJavaScript() 
		{
			// Every client variable below is prefixed with the client ID, so several toolbars on
			// one page keep separate globals.
			string clientID = rp.tbar.ClientID;

			StringBuilder sb = new StringBuilder();		

			sb.Append("<script Language=\"javascript\"> <!--\r\n");

			sb.Append("\tvar ").Append(clientID).Append("UniqueID = \"").Append(rp.tbar.UniqueID).Append("\";\r\n");
			// Only when IsOverriden is the g<ClientID>IsLoaded flag declared, starting as false.
			if (rp.tbar.IsOverriden)
			{
				sb.Append("\tvar g").Append(clientID).Append("IsLoaded=false;\r\n");
			}
			// Props array order is fixed: on-top, enabled, postback on button, postback on group
			// button. Booleans are lower-cased so they read as JavaScript literals, e.g. True
			// becomes true.
			sb.Append("\tvar igtbar_").Append(clientID).Append("_Props=[");
			sb.Append(rp.ontop.ToString().ToLower()).Append(",");
			sb.Append(rp.tbar.Enabled.ToString().ToLower()).Append(",");
			sb.Append(rp.tbar.PostBackButton.ToString().ToLower()).Append(",");
			sb.Append(rp.tbar.PostBackGroupButton.ToString().ToLower());
			sb.Append("];\r\n");

			sb.Append("\tvar igtbar_").Append(clientID).Append("_Items=[\r\n");
			// One entry per top-level item, with commas between entries only. With three items,
			// items 0 and 1 are followed by a comma and item 2 is not.
			for (int i = 0; i < rp.tbar.Items.Count; i++)
			{
				sb.Append( RenderItemProps(rp.tbar.Items[i], "\t\t"));
				if (i < rp.tbar.Items.Count-1)
				{
					sb.Append(",");
				}
				sb.Append("\r\n");
			}
			sb.Append("\t];\r\n");

			// Event handler names in fixed positions: Click, InitializeToolbar, MouseOut,
			// MouseOver, Move. Each is quoted even when empty.
			sb.Append("\tvar igtbar_").Append(clientID).Append("_Events=[");
			sb.Append("\"").Append(rp.ClientSideEvents.Click).Append("\",");
			sb.Append("\"").Append(rp.ClientSideEvents.InitializeToolbar).Append("\",");
			sb.Append("\"").Append(rp.ClientSideEvents.MouseOut).Append("\",");
			sb.Append("\"").Append(rp.ClientSideEvents.MouseOver).Append("\",");
			sb.Append("\"").Append(rp.ClientSideEvents.Move).Append("\"");
			sb.Append("];\r\n");

			sb.Append("--> ").Append(newLine).Append("</script>\r\n");
			return sb.ToString();
		}

        /// <summary>
        /// Encodes one item as a JavaScript array literal whose first element is a type code: 0
        /// button, 1 group, 2 custom, 3 separator, 4 text box, 5 label. Groups recurse into their
        /// buttons. Unknown types yield an empty string.
        /// </summary>
        private string RenderItemProps(object item, string indent)
        {
            // When IsOverriden is true it is passed to resolveImage for every image URL written
            // below.
            bool isLive = rp.tbar.IsOverriden;
            StringBuilder sb = new StringBuilder(256);

            if (item is TBObject)
            {
                TBObject tbo = (TBObject)item;
                if (tbo is TBButtonGroup)
                {
                    TBButtonGroup bg = tbo as TBButtonGroup;
                    // Group layout: code 1, then each child button's array followed by a comma,
                    // then the selected button's client id or null, a has-selection flag, the key
                    // and the tag.
                    sb.Append(indent + "[1,");
                    sb.Append(newLine);

                    for (int ii = 0; ii < bg.Buttons.Count; ii++)
                    {
                        sb.Append(RenderItemProps(bg.Buttons[ii], indent));
                        sb.Append(",");
                        sb.Append(newLine);
                    }
                    TBarButton selBtn = bg.SelectedButton;
                    // The selected button is referenced by the composite id "<toolbar
                    // ClientID>_<button ID>", the same id RenderButton gives the button's cell.
                    sb.Append(indent + (selBtn == null ? "null" : "\"" + rp.tbar.ClientID + "_" + selBtn.ID + "\"") + ",");
                    sb.Append((selBtn != null).ToString().ToLower());

                    //Add Parameter for Key
                    sb.Append(',');
                    sb.Append(bg.Key != null ? string.Format("\"{0}\"", bg.Key) : "\"\"");

                    //Add Parameter for Tag - Must be a string
                    sb.Append(',');
                    // A non-string Tag is written through ToString here, unlike buttons and other
                    // items, where only string tags are emitted.
                    sb.Append(bg.Tag != null ? string.Format("\"{0}\"", bg.Tag.ToString()) : "\"\"");

                    sb.Append(newLine);
                    sb.Append(indent + "]");
                }
                else if (item is TBarButton)
                {
                    // Button layout after code 0: selected, enabled, toggle,
                    // default/hover/selected class names, default/hover/selected/disabled image
                    // URLs, autopostback, key, tag, visible, optional extra pairs, and a closing
                    // empty string.
                    sb.Append(indent + "[0,");
                    sb.Append(((TBarButton)tbo).Selected.ToString().ToLower() + ",");
                    sb.Append(((TBarButton)tbo).Enabled.ToString().ToLower() + ",");
                    sb.Append(((TBarButton)tbo).ToggleButton.ToString().ToLower() + ",");
                    // classIsReal maps a missing or "none" class to "" so the client always
                    // receives a string in this slot.
                    sb.Append("\"" + (classIsReal(tbo.GetDefStyleClsName()) ? tbo.GetDefStyleClsName() : "") + "\",");
                    sb.Append("\"" + (classIsReal(tbo.GetHovStyleClsName()) ? tbo.GetHovStyleClsName() : "") + "\",");
                    sb.Append("\"" + (classIsReal(tbo.GetSelStyleClsName()) ? tbo.GetSelStyleClsName() : "") + "\",");
                    sb.Append("\"" + (tbo.HasDefaultImage ? resolveImage(tbo.GetDefaultImage(), isLive) : String.Empty) + "\",");
                    sb.Append("\"" + (tbo.HasHoverImage ? resolveImage(tbo.GetHoverImage(), isLive) : String.Empty) + "\",");
                    sb.Append("\"" + (tbo.HasSelectedImage ? resolveImage(tbo.GetSelectedImage(), isLive) : String.Empty) + "\",");
                    sb.Append("\"" + (((TBarButton)tbo).HasDisabledImage ? resolveImage(((TBarButton)tbo).GetDisabledImage(), isLive) : String.Empty) + "\",");
                    sb.Append(((TBarButton)tbo).AutoPostBack.ToString().ToLower() + ",");

                    //Add Parameter for key  - Strings must be initialized
                    sb.Append("\"");
                    // Key and tag are written between quotes even when absent, so these slots
                    // always hold a string.
                    if ((tbo.Key != null) && (tbo.Key.Length > 0)) sb.Append(tbo.Key);
                    sb.Append("\",");
                    //end add parameter

                    //Add Parameter for Tag
                    sb.Append("\"");
                    if (tbo.Tag != null && tbo.Tag is string) sb.Append(tbo.Tag.ToString());
                    sb.Append("\",");
                    //end add parameter

                    //Add Parameter for Visible
                    sb.Append(item is TBarButton && ((TBarButton)item).Visible ? "true," : "false,");
                    //end add parameter

                    //Add additional optional button parameters
                    if (tbo is IRenderExtraButtonProps) {
                        // The enumerator is read as alternating name and value strings. Names are
                        // lower-cased and prefixed with "&". For example, the sequence "Width",
                        // "20" appends "&width","20",.
                        IEnumerator i = ((IEnumerable)tbo).GetEnumerator();
                        string name;
                        while (i.MoveNext()) {
                            name = (string)i.Current;
                            i.MoveNext();
                            sb.Append("\"&").Append(name.ToLower()).Append('"').Append(',');
                            name = (string)i.Current;
                            sb.Append('"').Append(name).Append('"').Append(',');
                        }
                    }                    
                    //end add parameter

                    sb.Append("\"\"]");
                }
                else if (item is TBSeparator)
                {
                    // Separator, text box and label share the short layout [code,"key","tag"].
                    // Only string tags are written.
                    sb.Append(indent + "[3,\"");
                    if ( (tbo.Key != null) && (tbo.Key.Length > 0)) sb.Append( tbo.Key);
                    sb.Append("\",\"");
                    if (tbo.Tag != null && tbo.Tag is string) sb.Append(tbo.Tag.ToString());
                    sb.Append("\"]");
                }
                else if (item is TBTextBox)
                {
                    sb.Append(indent + "[4,\"");
                    if ((tbo.Key != null) && (tbo.Key.Length > 0)) sb.Append(tbo.Key);
                    sb.Append("\",\"");
                    if (tbo.Tag != null && tbo.Tag is string) sb.Append(tbo.Tag.ToString());
                    sb.Append("\"]");
                }
                else if (item is TBLabel)
                {
                    sb.Append(indent + "[5,\"");
                    if ((tbo.Key != null) && (tbo.Key.Length > 0)) sb.Append(tbo.Key);
                    sb.Append("\",\"");
                    if (tbo.Tag != null && tbo.Tag is string) sb.Append(tbo.Tag.ToString());
                    sb.Append("\"]");
                }
            }

            // Add Parameter for Custom
            if (item is TBCustom)
            {
                // Checked apart from the TBObject branch, so a custom item gets the same short
                // [2,"key","tag"] layout.
                TBCustom tbc = (TBCustom)item;
                sb.Append(indent + "[2,\"");
                if ((tbc.Key != null) && (tbc.Key.Length > 0)) sb.Append(tbc.Key);
                sb.Append("\",\"");
                if (tbc.Tag != null && tbc.Tag is string) sb.Append(tbc.Tag.ToString());
                sb.Append("\"]");
            }

            return sb.ToString();
		}
		#region Rendering

		#region RenderItems

		/// <summary>
		/// Renders the toolbar and all items in toolbar to the client
		/// </summary>
		public override void RenderItems()
		{
			// Renders the toolbar's own item collection, rp.items.
			StartRender(rp.items);
		}

		/// <summary>
		/// Render textbox element into the toolbar
		/// </summary>
		/// <param name="bt">items collection</param>
		/// <param name="i">index of a button to render</param>
		internal void RenderTextBox(Items bt, int i)
		{
			TBTextBox ttb = (TBTextBox)bt[i];
			string clsName = ttb.GetDefStyleClsName();
			// The text box width comes from GetCollapsableWidth using the item's and the toolbar's
			// default styles. If none is found the cell has no width and the input is set to 100%
			// of it.
			Unit iWidth = GetCollapsableWidth(ttb.DefaultStyle, ttb.ToolBar.DefaultStyle);
			if (iWidth != Unit.Empty)
			{
				iwl("<td style=\"width:"+iWidth+";\">");
			}
			else
			{
				iwl("<td>");
				iWidth = Unit.Percentage(100.0);
			}

			indent();


			// MultiLine opens a textarea. SingleLine and Password open an input of type text or
			// password, with maxlength only when MaxLength is positive.
			switch (ttb.TextMode)
			{
				case TextBoxMode.MultiLine:
					iw("<textarea");
					break;
				case TextBoxMode.SingleLine:
				case TextBoxMode.Password:
					if (TextBoxMode.Password == ttb.TextMode) iw("<input type=\"password\"");
					else iw("<input type=\"text\"");

					if (ttb.MaxLength > 0)  
						w(" maxlength=\"" + ttb.MaxLength + "\"");
					break;
			}

			// id and name are both "<ClientID>_<item ID>", so the posted value arrives under that
			// field name.
			w(" id=\"" + rp.tbar.ClientID + "_" + ttb.ID + "\"");
			w(" name=\"" + rp.tbar.ClientID + "_" + ttb.ID + "\"");
			// A class name of "NONE", in any case, suppresses the class attribute.
			if (string.Compare(clsName,"NONE", true, CultureInfo.CurrentCulture) != 0)
				w(" class=\"" + clsName + "\"");

			w(" style=\"width:"+iWidth.ToString()+";\"");

			// A negative TabIndex0 means no tabindex attribute is written.
			int _idx = ttb.TabIndex0;
			if (_idx > -1)
			{
				w( " tabindex=\"" );
				w( _idx.ToString() );
				w( "\"" );
			}

			string _accesskey = ttb.AccessKey;
			// An access key is written only on IE and only when it is exactly one character. It is
			// upper-cased invariantly, e.g. "s" becomes S.
			if (_accesskey.Length == 1 && rp.IsIE)
			{
				w(" accesskey=\"");
				w(_accesskey.ToUpper(CultureInfo.InvariantCulture));
				w("\"");
			}

			string _title = ttb.ToolTip; if (_title == null) _title = string.Empty;

			// With Section 508 compliance and no tooltip, a localized default title is loaded. If
			// the resource is missing, an English literal is used instead.
			if (_title.Length == 0 && rp.Section508Compliant)
			{
				try
				{
					_title = SR.GetString("Section508Compliant_Text");
					if (_title == null) _title = string.Empty;
				}
				catch (MissingManifestResourceException)
				{
					_title = "Text field";
				}
			}

			if (_title.Length > 0)
			{
				// Only double quotes are escaped before the title goes into the attribute.
				_title = ToElementValue(_title);
				w(" title=\"");
				w(_title);
				w("\"");
			}

			// The alt attribute mirrors the title and is written even when the title is empty.
			if (rp.Section508Compliant)
			{
				w(" alt=\"");
				w(_title);
				w("\"");
			}


			// Single-line and password values go in the value attribute, HTML-attribute-encoded.
			// Multi-line text goes between the textarea tags further down.
			if (ttb.Text != null && ttb.TextMode != TextBoxMode.MultiLine)
			{
				w(" value=\"");
				w(HttpUtility.HtmlAttributeEncode(ttb.Text));		// Encode for attribute value
				w("\"");
			}

			// The text box becomes read-only when the whole toolbar is disabled.
			if (!rp.tbar.Enabled) w(" readonly");

			w(" />");


			if (ttb.TextMode == TextBoxMode.MultiLine) 
			{
				wl(HttpUtility.HtmlEncode(ttb.Text) + "</textarea>");
			}
			wl("");

			outdent();
			iwl("");
		}

		/// <summary>
		/// Render button element into the toolbar
		/// </summary>
		/// <param name="button">Item to render to the client</param>
		/// <param name="index">Index to the button in the collection</param>
		internal void RenderButton(TBarButton button, int index)
		{
			// Each button is one table cell with id "<ClientID>_<button ID>". Its class, image and
			// handlers depend on the enabled, selected, toggle and group state.
			string clsName		= button.GetDefStyleClsName();
			string selClName	= button.GetSelStyleClsName();
			string tbname		= rp.tbar.ClientID;

			bool selected		= button.Selected;
			bool enabled		= button.Enabled;
			// The selected image is used only for an enabled, selected button that has one. The
			// disabled image is used only for a disabled button with a non-empty DisabledImage.
			bool imgsel			= enabled && selected != false && button.HasSelectedImage;
			bool imgdis			= !enabled && button.DisabledImage != null && button.DisabledImage.Length > 0;
			string txt			= button.Text;
			bool hastext		= txt != null && txt.Length > 0;
			bool hastgturl		= button.TargetURL != null && button.TargetURL.Length > 0;
			bool parentGroup	= button.Parent is TBButtonGroup;

			// An enabled, selected button takes the selected class unless that class is "NONE".
			if (enabled)
			{
				if (selected && string.Compare(selClName,"NONE", true, CultureInfo.CurrentCulture) != 0)
				{
					clsName = selClName;
				}
			}

			iwl("<td " + cancelSelection + " id=\"" +tbname +"_" + button.ID + "\"");

			if (!enabled)
			{
				w(" disabled='true'");
			}

			int _idx = button.TabIndex0;
			if (_idx > -1)
			{
				w( " tabIndex=\"" );
				w( _idx.ToString() );
				w( "\" " );
			}

			//Allow developer to disable creation of anchors
			if (!rp.tbar.RenderAnchors) {
				// Without anchors, the target URL and frame travel as igUrl and igFrame attributes
				// on the cell.
				if (hastgturl) {
					iwl("igUrl=\"" + button.TargetURL + "\"");
					if (button.TargetFrame != null) {
						iwl("igFrame=\"" + button.TargetFrame + "\"");
					}
				}
			}

			iwl("onmouseover='javascript:igtbar_mouseOver(this,event,true);'");
			// Stand-alone buttons get mousedown, mouseup and mouseout handlers with the toggle
			// flag. Group buttons use igtbar_groupButtonDown, which also receives the group's
			// composite client id.
			if (!parentGroup)
			{
				iwl("onmousedown='javascript:igtbar_mouseDown(this,event,true," + (button.ToggleButton?"true":"false") + ");'");
				iwl("onmouseup='javascript:igtbar_mouseUp(this,event,true);'");
				iwl("onmouseout='javascript:igtbar_mouseOut(this,event,true," + (button.ToggleButton?"true":"false") + ");'");
			}
			else
			{
				iwl("onmouseout='javascript:igtbar_mouseOut(this,event,true," + (button.ToggleButton?"true":"false") + ");'");
				iwl("onmousedown='javascript:igtbar_groupButtonDown(this,event,true,\"" + rp.tbar.ClientID + "_" + ((TBButtonGroup)button.Parent).ID + "\"," + (button.ToggleButton?"true":"false") + ");'");
			}

			if (string.Compare(clsName,"NONE", true, CultureInfo.CurrentCulture) != 0)
				w("class=\"" + clsName + "\" ");

			string _accesskey = button.AccessKey;
			if (_accesskey.Length == 1 && rp.IsIE)
			{
				w(" accesskey=\"");
				w(_accesskey.ToUpper(CultureInfo.InvariantCulture));
				w("\"");
			}

			// Title fallback for Section 508 picks a resource by kind: group button, then toggle
			// button, then plain button, with English literals if the resource is missing.
			string _title = button.ToolTip; if (_title == null) _title = string.Empty;
			if (_title.Length == 0 && rp.Section508Compliant)
			{
				try
				{
					_title = SR.GetString(parentGroup ? "Section508Compliant_GroupButton" : (button.ToggleButton ? "Section508Compliant_ToggleButton" : "Section508Compliant_Button"));
					if (_title == null) _title = string.Empty;
				}
				catch (MissingManifestResourceException)
				{
					_title = parentGroup ? "Group Button" : (button.ToggleButton ? "Toggle Button" : "Button");
				}
			}

			if (_title.Length > 0)
			{
				_title = ToElementValue(_title);
				w(" title=\"");
				w(_title);
				w("\"");
			}

			wl(">");

			// Render anchors in UA
			if (rp.tbar.RenderAnchors) 
			{
				// An anchor opened around the image only when the button is enabled, has a target
				// URL and has no text. Buttons with text get their anchor around the text instead.
				if (enabled && !hastext && hastgturl)
				{
					iw("<a href='" + button.TargetURL + "' target='" + button.TargetFrame + "'");
					wl(">");
				}
			} // Render anchors in UA

			// Image priority is selected, then disabled, then default. For example, a disabled
			// button with a DisabledImage set takes the disabled image even without a default
			// image.
			if (enabled && button.HasDefaultImage || imgsel || imgdis )
			{
				StringBuilder sb = new StringBuilder(256);
				bool isLive = rp.tbar.IsOverriden;
				// The igimg attribute and the "<ClientID>_<ID>_img" id mark the image element
				// within the button cell.
				sb.Append("<img style='margin:0;' igimg='1' src='");
				
				if (imgsel)			sb.Append(resolveImage(button.SelectedImage, isLive));
				else if (imgdis)	sb.Append(resolveImage(button.DisabledImage, isLive));
				else				sb.Append(resolveImage(button.Image, isLive));

				sb.Append("'");
				if (rp.Section508Compliant)
				{
					sb.Append(" alt=\"").Append(_title).Append("\"");
				}

				sb.Append(" align='");
				sb.Append(button.ImageAlign.ToString());
				sb.Append("' id='");
				sb.Append(tbname + "_" + button.ID + "_img' />");
				wl(sb.ToString());
			}

			if (hastext)
			{
				// Enabled buttons with a target URL and anchors turned on show their text as a
				// link. Otherwise the text goes in a span, with FilterText underlining the
				// access-key letter.
				if (rp.tbar.RenderAnchors && enabled != false && hastgturl != false)
				{
					iw("<a igtxt='1' href='" + button.TargetURL + "' target='" + button.TargetFrame + "'" );
					wl(">");
					iwl(ToElementValue(txt));
				}
				else
				{
					iw("<span igtxt='1'>");
					txt = FilterText( txt, button.AccessKey);
					w(ToElementValue(txt));
					wl("</span>");
				}
			}

			// Closes whichever anchor was opened above, since both openings require RenderAnchors,
			// enabled and a target URL.
			if (rp.tbar.RenderAnchors)
			{
				if (enabled)
				{
					if (hastgturl)
					{
						iwl("</a>");
					}
				}
			}

			iwl("");
			
		}

		/// <summary>
		/// Draws the drag handle in the first cell when the toolbar is movable. A user image gets
		/// pickUp and drop handlers; without one, a small table of bordered spans draws a grip.
		/// </summary>
		internal void Draw_Move()
		{
			// IF not movable, exit...
			if (!rp.Movable) return;
                                    
			// if user specificies image for move handle, use it.
			// otherwise, create a textual render...

			if (rp.MovableImageUrl != null)
			{
				iw("<div style=\"cursor:default;float:left;margin-top:2;height:100%;\" onmouseup=\"javascript:igtbar_drop()\">");
				iw("<img style=\"margin:0;\" ondragstart='javascript:return(false);' onmousedown=\"javascript:igtbar_pickUp('");
				w(rp.tbar.ClientID);
				w("', event);\" onmouseup=\"javascript:igtbar_drop()\" ");
				if (rp.Section508Compliant)
				{
					string _title = null;
					try
					{
						_title = SR.GetString("Section508Compliant_Move");
						if (_title == null) _title = string.Empty;
					}
					catch (MissingManifestResourceException)
					{
						_title = "Drag by mouse";
					}
					w("alt='");
					w(_title);
					w("' ");
				}
				// The image URL is resolved through resolveImage before it is written.
				w("src='" + resolveImage(rp.tbar.MovableImage) + "' />");	// resolve url for image.
				wl("</div>");
			} 
			else
			{
				// On Firefox the grip table has a fixed 14px width, matching the 14px col that
				// StartRender reserves for the handle.
				if (rp.IsFirefox) {
					iw("<table width='14px' cellpadding='0' cellspacing='0' onmousedown=\"javascript:ToolbarSource=ig.getElementById(");
				} else {
					iw("<table cellpadding='0' cellspacing='0' onmousedown=\"javascript:ToolbarSource=ig.getElementById(");
				}
				w("'" + rp.tbar.ClientID + "'");
				wl(");igtbar_pickUp('" + rp.tbar.ClientID + "');\" style=\"cursor:default;margin-left:2;height:100%;\">");
				iwl("<tr>");
				iwl("<td><span style=\"padding:0px 1px 0px 1px;\"><span style=\"visibility:hidden;\">&nbsp;</span></span></td>");
				iwl("<td><span style=\"border-color:#ffffff;border-top-color:#ffffff;border-bottom-color:#848284; width: 2px;border-style:solid;border-top-width:1px;border-bottom-width:1px;border-width:1px;width: 1px;border-right-width:0px\"><span style=\"visibility:hidden;\">&nbsp;</span></span></td>");
				iwl("<td><span style=\"border-color: #C8D0D4;border-top-color:#ffffff; border-bottom-color: #848284; border-style:solid; border-top-width:1px;border-bottom-width:1px;border-width:1px;width: 2px;border-right-width:0px\"><span style=\"visibility:hidden;\">&nbsp;</span></span></td>");
				iwl("<td><span style=\"border-color:#848284;width:1px;border-bottom-color: #848284; border-style:solid;border-bottom-width:1px;border-right-width:1px;border-width:1px;border-top-width:1px;border-left-width:0px\"><span style=\"visibility:hidden;\">&nbsp;</span></span></td>");
				iwl("");
				iwl("</table>");
			}
		}
		/// <summary>
		/// Renders a custom item with its child controls.
		/// </summary>
		internal void RenderCustom( Items bt, int i )
		{
			// A custom item produces a cell only when it has child controls. They are rendered
			// straight into the shared output writer inside a div.
			TBCustom tbt = (TBCustom)bt[i];
			if (tbt.Children != null && tbt.Children.Count > 0)
			{
				iwl("<td>");
				indent();
				iw("<div ");
				wl(">");

				indent();

				if (tbt.Children != null && tbt.Children.Count > 0)
				{
					tbt.RenderControl(_output);
				}
				iwl("");

				outdent();
				iwl("</div>");

				outdent();
				iwl("");
			}
		}

		/// <summary>
		/// Renders a SEPARATOR (i.e. -) or SPACER (i.e. space)
		/// </summary>
		/// <param name="bt">The items collection</param>
		/// <param name="i">The index of the SEPARATOR</param>
		internal void RenderSeparator(Items bt, int i) 
		{
			TBSeparator tbs = new TBSeparator();
			tbs = (TBSeparator)bt[i];

			// With no image, the separator is drawn as two one-pixel lines: spans on browsers
			// whose name starts with "IE", a two-cell bordered table elsewhere.
			if (tbs.Image == null || tbs.Image.Length == 0)
			{
				iwl("<td>");
				if (rp.Browser.StartsWith("IE"))
				{
					iwl("<span style=\"margin-left:4;background-color:#848284;width:1px\" ></span>");
					iwl("<span  style=\"background-color:#ffffff;width:1px\"></span>");
				}
				else
				{
					iwl("<table style=\"margin-left:4;font-size:1pt;empty-cells:show;height:80%;\" border=\"0\" cellspacing=\"0\" cellpadding=\"0\">");
					iwl("<tr><td style=\"width:1px;border-right: 1px solid black;\"></td><td style=\"width:1px;border-left: 1px solid #848284;\"></td></tr>");
					iwl("</table>");
				}
				iwl("");
			}
			else
			{
				// An image separator gets the composite id on its cell and "<ClientID>_<ID>_img "
				// on the image.
				iwl(@"<td id=""" + rp.tbar.ClientID + "_" + tbs.ID + @""" " + cancelSelection + ">");

				iw("<img src=\"" + resolveImage(tbs.Image, rp.tbar.IsOverriden) + "\" ");
				if (rp.Section508Compliant)
				{
					string _title = null;
					try
					{
						_title = SR.GetString("Section508Compliant_Separator");
						if (_title == null) _title = string.Empty;
					}
					catch (MissingManifestResourceException)
					{
						_title = "Separator";
					}
					w("alt='");
					w(_title);
					w("'");
				}
				wl(" style=\"margin:0;\" id=\"" + rp.tbar.ClientID + "_" + tbs.ID + "_img \"/>");
				iwl("");
			}
		}

		/// <summary>
		/// Renders a Label
		/// </summary>
		/// <param name="bt">Items collection</param>
		/// <param name="i">Index of this label in the collection</param>
		internal void RenderLabel(Items bt, int i)
		{
			// A label cell always gets a class attribute, unlike buttons and text boxes, which
			// skip "NONE".
			TBLabel tbl = (TBLabel)bt[i];
			string clsName = tbl.GetDefStyleClsName();
			string tbname = rp.tbar.ClientID;
			iwl("<td " + cancelSelection);

			iw(" class=\"" + clsName + "\" id=\"" + tbname + "_" + tbl.ID + "\" " );

			int _idx = tbl.TabIndex0;
			if (_idx > -1)
			{
				w( " tabindex=\"" );
				w( _idx.ToString() );
				w( "\"" );
			}


			string txt = tbl.Text, toolTip = tbl.ToolTip;

			if (toolTip == null) toolTip = string.Empty;
			if (txt == null) txt = string.Empty;

			// The Section 508 default tooltip for labels is used as-is when the resource exists.
			// On a missing resource the literal "Label" is used.
			if (toolTip.Length == 0 && rp.Section508Compliant)
			{
				try
				{
					toolTip = SR.GetString("Section508Compliant_Label");
				}
				catch (MissingManifestResourceException)
				{
					toolTip = "Label";
				}
			}

			if (toolTip.Length > 0)
			{
				toolTip = ToElementValue(toolTip);
				w(" title=\"");
				w(toolTip);
				w("\"");
			}

			wl(">");


			if (tbl.Image != null && tbl.Image.Length > 0)
			{
				iw("<img style=\"margin:0;\" src=\"" + resolveImage(tbl.Image, rp.tbar.IsOverriden) + "\"");

				if (rp.Section508Compliant)
				{
					w(" alt=\"");
					w(toolTip);
					w("\"");
				}

				// The align attribute is left out when ImageAlign is NONE.
				if (tbl.ImageAlign != Infragistics.WebUI.UltraWebToolbar.ImageAlign.NONE)
				{
					w(" align=\"");
					w(tbl.ImageAlign.ToString());
					w("\"");
				}

				wl(" id=\"" + tbname + "_" + tbl.ID + "_img\"/> ");
			}

			if (txt != null && txt.Length > 0) 
			{
				iwl(ToElementValue(txt));
			}

			iwl("");
		}

		/// <summary>
		/// Renders a Radio /CheckButton
		/// </summary>
		/// <param name="bt">Items collection</param>
		/// <param name="index">Index in the collection of this button</param>
		public void RenderCheckButton(Items bt, int index)
		{
			// A button group renders as a div with the group's composite id, holding a cell for
			// each visible child button in collection order.
			TBButtonGroup cbt = (TBButtonGroup)bt[index];

			iwl("<div id=\"" + rp.tbar.ClientID + "_" + cbt.ID + "\" " + cancelSelection + " >");

			for (int i = 0, n = cbt.Buttons.Count; i < n; i++)
			{
				TBarButton button = cbt.Buttons[i];
				if (button.Visible)
				{
					RenderButton(button, i);
				}
			}

			iwl("</div>");
		}

		///<summary>
		///Renders css styles as well as all hidden elements
		///</summary>
		private void RenderPreControlArea() 
		{
			// Order: trial notice, then hidden field, then the style block, all before the toolbar
			// markup.
			ShowTrial();
			RenderHiddenFields();

			iwl(WriteCssStyles());
		}

		/// <summary>
		/// Hidden fields are needed to read the selected state of all buttons on the control.
		/// </summary>
		private void RenderHiddenFields() 
		{
			string tbname = rp.tbar.ClientID;
			StringBuilder sb = new StringBuilder();
			StringBuilder sbdis = new StringBuilder();

			// Walks top-level items only. Buttons inside groups are reached through the group's
			// SelectedButton.
			for (int i = 0, n = rp.Items.Count; i < n; i++)
			{
				if (rp.Items[i] is TBarButton)
				{
					TBarButton bt = (TBarButton)rp.Items[i];
					if (bt.Visible)
					{
						if (bt.Selected)
						{
							sb.Append(i);
							sb.Append(';');
						}
						if (!bt.Enabled)
						{
							sbdis.Append(i);
							sbdis.Append(';');
						}
					}
				}

				if (rp.Items[i] is TBButtonGroup)
				{
					TBButtonGroup bt = (TBButtonGroup)rp.Items[i];
					if (bt.SelectedButton != null && bt.SelectedButton.Visible)
					{
						sb.Append(i);
						sb.Append(',');
						sb.Append(bt.Buttons.Index(bt.SelectedButton));
						sb.Append(';');
					}
				}
			}

			wl("");

			// The hidden input's name and id are both "<ClientID>_hidden".
			w("<input type=\"hidden\" name=\"");
			w(tbname);
			w("_hidden\" id=\"");
			w(tbname);
			w("_hidden\"/>");
		}

		/// <summary>
		/// Writes the clientside scripts after the rendering of the toolbar.
		/// </summary>
		private void RenderPostControlArea()
		{
			string tbname = rp.tbar.ClientID;

			// When IsOverriden is true, no initialization script is registered.
			if (!rp.tbar.IsOverriden)
			{
				StringBuilder sb = new StringBuilder(@"<script language='javascript'><!--");

				sb.Append("\r\n\ttry{new igtbar_initialize('").Append(tbname).Append("');}catch(e){status=\"Error initializing the UltraWebToolbar.\";}\r\n");
				sb.Append("--></script>\r\n");

				// The key includes the client ID, so each toolbar registers its initializer once
				// per page. The try/catch writes an error to window status instead of throwing.
				rp.tbar.Page.RegisterStartupScript(tbname + "igTBar", sb.ToString());
			}
		}

		/// <summary>
		/// Renders all items into toolbar by iterating items collection and calling individual render methods for each item.
		/// Also called is RenderPreControlArea and RenderPostControlArea
		/// </summary>
		/// <param name="bt">Items to render</param>
		private void StartRender(Items bt)
		{
			// The style block and hidden field must come before the outer div so the generated
			// class names exist when the markup appears.
			RenderPreControlArea();

			string tbname						= rp.tbar.ClientID;
			string position						= "position:";

			// Absolute positioning adds top and left from rp. Any other Position value adds no
			// position style.
			if (rp.Position == "absolute")		position = position + "absolute;top:" + rp.Top + ";left:" + rp.Left + ";";
			else								position = "";

			Style st							= rp.tbar.ControlStyle;

			iw(
				@"<div id="""  +
				tbname + @""" " );

			if (st.CssClass != null && st.CssClass.Length > 0)
				w(@"class=""" + st.CssClass + @""" ");

			// An on-top toolbar gets z-index 1000, others get 1. The control style follows inside
			// the same style attribute, closed by the quote written after it.
			if (rp.tbar.OnTop)
				w(@"style=""z-index:1000;" + position);
			else
				w(@"style=""z-index:1;" + position);

			string imageDirectory = Infragistics.WebUI.Shared.Util.ClientScript.ResolveImageDirectory(rp.ImageDirectory, rp.tbar);
			w(writeStyles(st, "", imageDirectory));
			w(@""" ");

			if (rp.tbar.ToolTip != null && rp.tbar.ToolTip.Length > 0)
				w("title=\"" + rp.tbar.ToolTip + @""" ");

			wl(">");
			indent();

			if (rp.tbar.TextAlign == TextAlign.Center)
				w("<center>");

			iw(
				@"<table border=""0"" " +
				(!rp.tbar.Enabled ? @"disabled='true' " : "" ));

			// Item padding and spacing are written as the table's cellpadding and cellspacing.
			w(@"cellpadding=""" + rp.ItemPadding + @""" cellspacing=""" + rp.ItemSpacing + @""" ");

			if (rp.tbar.TextAlign == TextAlign.Right && rp.IsFirefox) 
				w(@"align='right' ");
				
			// The table style is the control font, plus width:100% for justified text, always
			// table-layout:fixed, and height:100% on IE when a height is set.
			string fnt								= base.WriteFont(st.Font, "");
			if (st.TextAlign == TextAlign.Justify)	fnt += "width:100%;";
			fnt										+= "table-layout:fixed;";
			if (!st.Height.IsEmpty && rp.IsIE)		fnt += "height:100%;";

			w(" style=\"" + fnt + "\"");

			wl(">");
			wl("<thead>");
			wl("<colgroup>");
			// Cols must line up one-to-one with the cells rendered below. A movable toolbar adds a
			// 14px col for the handle, groups add one col per visible child button, and hidden
			// buttons add none.
			if (rp.tbar.Movable) 
			{
				w(@"<col style=""width:14px""></col>" + "\r\n" );
			}

			for (int i = 0, n = bt.Count; i < n; i++)
			{
				if (bt[i] is TBButtonGroup)
				{
					TBButtonGroup tbg = (TBButtonGroup)bt[i];
					for (int jj = 0, jn = tbg.Buttons.Count; jj < jn; jj++)
					{
						TBarButton button = tbg.Buttons[jj];
						if (button.Visible)
						{
							string width = GetItemWidth(button);
							w(@"<col style=""width:" + width + @"""></col>" + "\r\n");
						}
					}
				} // group
				else if (!(bt[i] is TBarButton) || ((TBarButton)bt[i]).Visible)
				{
					string width = GetItemWidth(bt[i]);
					w(@"<col style=""width:" + width + @"""></col>" + "\r\n");
				}
			}

			wl("</colgroup>");
			wl("</thead>");

			wl("<tbody>");
			indent();

			iwl("<tr>");
			// The move handle cell comes first, matching the extra col above.
			if (rp.tbar.Movable) 
			{
				iwl("<td>");
				Draw_Move();
				iwl("");
			}

			regions = 0;

			// Every item type is tested in turn and each match is sent to its own renderer. Hidden
			// stand-alone buttons are skipped.
			for (int i = 0, n = bt.Count; i < n; i++)
			{
				if (bt[i] is TBarButton) 
				{
					TBarButton bt2 = bt[i] as TBarButton;
					if (bt2.Visible) RenderButton(bt2, i);
				}
				if (bt[i] is TBTextBox)
				{
					RenderTextBox(bt, i);
				}
				if (bt[i] is TBCustom)
				{
					RenderCustom(bt, i);
				}
				if (bt[i] is TBButtonGroup)
				{
					RenderCheckButton(bt, i);
				}
				if (bt[i] is TBSeparator)
				{
					RenderSeparator(bt, i);
				}
				if (bt[i] is TBLabel)
				{
					RenderLabel(bt, i);
				}
			}

			outdent();
			iwl("");

			outdent();
			iwl("</tbody>");

			iwl("</table>");
            
			outdent();
	
			if (rp.tbar.TextAlign == TextAlign.Center)
				w("</center>");
			iwl("</div>");

			// Registering the initializer last means the script starts after the toolbar markup
			// has been written.
			RenderPostControlArea();
		}
		/// <summary>
		/// Width precedence: a custom item's own Width, "auto" for groups, a separator's Width or
		/// "auto", then the DefaultStyle width of a button, text box or label, then
		/// rp.ItemWidthDefault, else "auto". For example, a custom item with no width and no
		/// default gives "auto".
		/// </summary>
		private string GetItemWidth(object item)
		{
			Style st = null;
			if (item is TBarButton)			st = ((TBarButton)item).DefaultStyle;
			if (item is TBTextBox)			st = ((TBTextBox)item).DefaultStyle;

			if (item is TBCustom)			
			{
				Unit width2 = ((TBCustom)item).Width;
				if (width2 != Unit.Empty) return width2.ToString();
			}

			if (item is TBButtonGroup)		return "auto";

			if (item is TBSeparator)		
			{
				Unit width2 = ((TBSeparator)item).Width;
				if (!width2.IsEmpty) return width2.ToString();
				return "auto";
			}

			if (item is TBLabel)			st = ((TBLabel)item).DefaultStyle;

			if (st != null) if (!st.Width.IsEmpty) return st.Width.ToString();

			if (rp.ItemWidthDefault == Unit.Empty)	return "auto";
			return rp.ItemWidthDefault.ToString();
		}
		#endregion RenderItems

		public string ToElementValue(string s)
		{
			// Escapes only double quotes, for text placed inside double-quoted attributes. Other
			// characters pass through unchanged.
			return s.Replace("\"", "&quot;");
		}

		#endregion Rendering

		#region utilities
		/// <summary>
		/// Hard-code underline the char in the text
		/// For IE only, no effect for NS
		/// </summary>
		/// <param name="txt">text</param>
		/// <param name="key"> the underline ch is not case-sensitive</param>
		/// <returns></returns>
		private string FilterText(string txt, string key)
		{
			// The text is returned unchanged unless the browser is IE and the access key is
			// exactly one character.
			if (!rp.IsIE || key.Length != 1 ) return txt;

			char c = char.ToLower(key[0], CultureInfo.InvariantCulture);
			// igtxt is not case-sensitive
			if (c==key[0]) return txt;
			string txtCmp = txt.ToLower(CultureInfo.InvariantCulture);

			// if user underlines the char by the UI element.
			if (txtCmp.IndexOf("<u>") >= 0 ) return txt;

			bool isTag = false;
			bool isStruct = false;
			int pos = -1;
			// Scans a lower-cased copy, skipping anything inside <...> tags and &...; entities,
			// and stops at the first match of the key's lower-case form. For example, "Save" with
			// key "S" becomes "<u>S</u>ave", and "&amp;Save" also underlines the S.
			while ((pos+=1) < txtCmp.Length)
			{
				char ch = txtCmp[pos];
				if (isTag)
				{
					if (ch == '>') isTag = false;
				}
				else if (isStruct)
				{			
					if (ch == ';') isStruct = false;				
				}
				else if (ch == '<') isTag = true;
				else if (ch == '&') isStruct = true;
				else if (ch == c) break;
			}
			// if the char(not case-sensitive) won't be found or c is the last char
			if (pos >=txtCmp.Length) return txt;

			// The original text's casing is kept. Only the matched character is wrapped.
			return txt.Substring(0, pos) + "<u>"+ txt[pos] + "</u>" + txt.Substring(pos +1);
		}
		#endregion utilities
	}
	#endregion RenderUpLevelToolBar

}
