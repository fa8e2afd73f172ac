/*
 * Produces the uplevel HTML markup and client script for a listbar control. A renderer writes a
 * nested table: group headers sit in a top stack (groups up to and including the selected one) and
 * a bottom stack (groups after it), every group's items panel sits between them with only the
 * selected one shown, and an inline frame fills the rest when the bar is not full width.
 * RenderPostJavaScript then emits arrays describing the bar, its groups with their items and its
 * client events, and passes them to the client initializer; ids in markup and script share the
 * LBarID prefix. Every method reads render state from the shared rp object. A small loader, SR,
 * lazily builds one shared set of resource managers and serves localized strings to the
 * accessibility labels and to two attributes that localize designer categories and descriptions.
 */
namespace Infragistics.WebUI.UltraWebListbar
{
	using System;
	using System.ComponentModel;
	using System.ComponentModel.Design;
	using System.Design;
	using System.Data;
	using System.Drawing;
	using System.Drawing.Design;
	using System.Drawing.Imaging;
	using System.Drawing.Printing;
	using System.Globalization;
	using System.Resources;
	using System.Text;
	using System.Web;
	using System.Web.SessionState;
	using System.Web.UI;
	using System.Web.UI.WebControls;
	using System.Web.UI.HtmlControls;
	using System.Security.Permissions;
    using System.Reflection;
    using Infragistics.WebUI.Shared;
    using Infragistics.WebUI.Shared.Util;
    using Style = Infragistics.WebUI.Shared.Style;

	/// <summary>
	/// Fills in the base renderer's hooks for uplevel output; the general script comes from the
	/// shared uplevel routine, while the specific script hook writes nothing.
	/// </summary>
	public class RenderUpLevelListbar : LbarRendererBase
	{
		public RenderUpLevelListbar( RenderProps props ):base(props)
		{
		}

		public override void RenderGeneralJavaScript(System.Web.UI.Page page)
		{
			RenderGeneralJavaScriptUpLevel(page);
		}
         
		public override void RenderSpecificJavaScript()
		{

		}

		/// <summary>
		/// Builds one script block in a fixed order: the UniqueID variable, the optional scroll
		/// handler, the three data arrays, then the iglbar_init call, so the arrays are already
		/// assigned when the initializer runs in the same block.
		/// </summary>
		public override void RenderPostJavaScript()
		{   
			StringBuilder js = new StringBuilder();
			// The variable is named from LBarID, e.g. Lbar1UniqueID for an LBarID of Lbar1, and
			// holds the server UniqueID; RenderGroups names its hidden input by appending _hidden
			// to that same value.
			js.Append( "var " ).Append( LBarID ).Append( "UniqueID=\"" ).Append( rp.UltraWebListbar.UniqueID ).Append( "\";" );

			// When KeepInView is Never, a handler calling iglbar_autoScroll on the bar's table is
			// declared here and hooked to window.onscroll after initialization.
			if ( rp.KeepInView == AutoKeepInView.Never)
			{
				js.Append( "function ig_initScroll(){iglbar_autoScroll(ig_csom.getElementById(\"" ).Append( LBarID ).Append( "\"));}" );
			}

			js.Append( RenderListbarPropsArray() );
			js.Append( RenderGroupsArray() );
			js.Append( RenderEventArray() );
			// The initializer's result is kept in a variable named LBarID_obj, e.g. Lbar1_obj.
			js.Append( "\r\nvar " ).Append( LBarID ).Append( "_obj=iglbar_init(\"" ).Append( LBarID ).Append( "\");\r\n");

			if ( rp.KeepInView == AutoKeepInView.Never)
			{
				js.Append( "window.onscroll=ig_initScroll;");
			}
			
			// The key embeds the UniqueID, so each listbar on a page registers its own start
			// block, e.g. _Listbar1_start.
			String scriptKey = 
				String.Format(CultureInfo.InvariantCulture, "_{0}_start", new object[]{rp.UltraWebListbar.UniqueID});

			String script = ClientScript.RegisterScriptBlock(rp.UltraWebListbar, 
				typeof(UltraWebListbar), scriptKey, js, true, 0);

			if (js.Length > 1)
				iwl(script);


		}

		/// <summary>
		/// Serializes bar-level settings as a positional script array: bar width, selected group
		/// index, selected item key, view type as its integer, enabled flag, whether group moving
		/// is Auto, and the auto-navigate flag lowercased so it reads as a script boolean.
		/// </summary>
		private string RenderListbarPropsArray()
		{
			String str = "";

			str += LBarID + "_propsArray=[";

			str += "\"" + rp.UltraWebListbar.BarWidth2 + "\",";
			str += rp.SelectedGroup + ",";

			// The group used in the item key is the selected item's own group, falling back to the
			// selected group when no item is selected.
			int selectedItem = rp.SelectedItem==null?rp.SelectedGroup:
									rp.SelectedItem.ownerItems.ownerGroup.Index;
			
			// The key joins group and item indexes with an i, e.g. item 3 of group 2 gives "2i3".
			str += "\"" + selectedItem + "i" + rp.Groups[selectedItem].Items.index(rp.SelectedItem) + "\",";
			
			str += ((int)rp.UltraWebListbar.ViewType) + ",";
			str += (rp.UltraWebListbar.Enabled?"true":"false") + ",";
			str += (rp.AllowGroupMoving==GroupMoveType.Auto?"true":"false") + ",";
			str += rp.AutoNavigateSelectedItem.ToString().ToLower() + ",";

			str += "];";

			return str;
		}
		/// <summary>
		/// Emits one iglbar_ListbarGroup constructor call per group, comma-separated with no
		/// trailing comma; zero groups give an empty array.
		/// </summary>
		private string RenderGroupsArray()
		{
			String str = "";

			str += LBarID + "_groupsArray=[";

			for( int i = 0; i < rp.Groups.Count; i++ )
			{
				str += RenderGroupProps( rp.Groups[i] );
				if ( i < rp.Groups.Count-1 )
					str += ",";
			}

			str += "];";

			return str;
		}

		/// <summary>
		/// Builds one group constructor call with positional arguments: client id, text, key,
		/// enabled flag, group style class, the three header button classes, icon and selection
		/// styles as integers, resolved target URL, target frame, and finally the nested items
		/// array.
		/// </summary>
		private string RenderGroupProps(Group g)
		{
			string str = "";
            string targetFrame = g.TargetFrame;

			str += "new iglbar_ListbarGroup(";
			// The client id LBarID_groupID is the prefix of the header element ids that
			// RenderGroup writes as LBarID_groupID_pos.
			str += "\"" + LBarID + "_" + g.ID + "\",";
			// Backslashes are doubled and double quotes become the &quot; entity so the text stays
			// inside a double-quoted script string; other characters pass through unchanged.
			str += "\"" + g.Text.Replace("\\","\\\\").Replace("\"","&quot;") + "\",";
			str += "\"" + g.Key + "\",";
			str += (g.Enabled?"true":"false") + ",";
			str += "\"" + ResolveGroupStyleClassName(g) + "\",";
			// Each header class is looked up by the group's position in the collection, for the
			// Default, Hover and Selected states in that order.
			str += "\"" + ResolveGroupButtonStyleClassName(rp.Groups.index(g),StyleType.Default) + "\",";
			str += "\"" + ResolveGroupButtonStyleClassName(rp.Groups.index(g),StyleType.Hover) + "\",";
			str += "\"" + ResolveGroupButtonStyleClassName(rp.Groups.index(g),StyleType.Selected) + "\",";
			str += "" + (int)g.ResolveItemIconStyle() + ",";
			str += "" + (int)g.ResolveItemSelectionStyle() + ",";
            // ResolveUrl turns an application-relative URL such as ~/page.aspx into one the
            // browser can use.
            str += "\"" + g.Control.Page.ResolveUrl(g.TargetUrl) + "\",";
		
            // A missing, empty or "default" frame name points navigation at the inline frame that
            // RenderGroups writes, under the id LBarID_InnerFrame, when the bar is not full width.
            if(targetFrame == null || targetFrame.Length <= 0 || targetFrame == "default")
            {
                targetFrame = this.LBarID + "_InnerFrame";
            }
            str += "\"" +targetFrame + "\",";


			str += RenderItemsArray(g.Items);
			str += ")";
			return str;
		}

		/// <summary>
		/// Wraps each item's constructor call in a square-bracketed, comma-separated list; an empty
		/// Items collection yields [].
		/// </summary>
		private string RenderItemsArray( Items items )
		{
			string str = "";
			str += "[";
			for( int i = 0; i < items.Count; i++ )
			{
                str += RenderItemProps(items[i]);
    	        if ( i < items.Count-1 )
					str += ",";
			}

			str += "]";

			return str;
		}
		

		private string RenderItemProps(Item item)
		{
			string str = "";
            string targetFrame = item.TargetFrame;

			str += "new iglbar_Item(";
			// Item ids put the owning group's index between LBarID and the item ID, e.g. Lbar1_0_X
			// for item X of group 0.
			str += "\"" + LBarID + "_" + item.ownerItems.ownerGroup.ownerGroups.index(item.ownerItems.ownerGroup) + "_" + item.ID + "\",";
			str += "\"" + item.Text.Replace("\\","\\\\").Replace("\"","&quot;") + "\",";
			str += "\"" + item.Key + "\",";
			// Item classes are resolved by group index and item index for the Default, Hover and
			// Selected states, the same three-state order used for group headers.
			str += "\"" + this.ResolveItemStyleClassName(item.ownerItems.ownerGroup.ownerGroups.index(item.ownerItems.ownerGroup),item.ownerItems.index(item),StyleType.Default) + "\",";
			str += "\"" + this.ResolveItemStyleClassName(item.ownerItems.ownerGroup.ownerGroups.index(item.ownerItems.ownerGroup),item.ownerItems.index(item),StyleType.Hover) + "\",";
			str += "\"" + this.ResolveItemStyleClassName(item.ownerItems.ownerGroup.ownerGroups.index(item.ownerItems.ownerGroup),item.ownerItems.index(item),StyleType.Selected) + "\",";
			str += "\"" + item.Control.Page.ResolveUrl(item.TargetUrl) + "\",";
			// Same frame fallback as for groups: an item with no frame name, or "default", targets
			// LBarID_InnerFrame.
			if(targetFrame == null || targetFrame.Length <= 0 || targetFrame == "default")
			{
				targetFrame = this.LBarID + "_InnerFrame";
			}
			str += "\"" +targetFrame + "\",";
			// Both image paths go through getRelativePath; the enabled flag is the final argument,
			// with no comma after it.
			str += "\"" + getRelativePath( item.Image ) + "\",";
			str += "\"" + getRelativePath( item.SelectedImage ) + "\",";
			str += item.Enabled?"true":"false";
			str += ")";
			return str;
		}

		/// <summary>
		/// Serializes client event handlers as pairs of handler name and postback flag. Only the
		/// four After events take their flag from the control's PostBack properties; every other
		/// entry is fixed at false. Each pair's position in the array fixes which event it belongs
		/// to.
		/// </summary>
		private string RenderEventArray()
		{
			String str = "";

			str += LBarID + "_eventArray=[";
			str += "[\"" + rp.ClientSideEvents.AfterGroupSelected + "\"," + (rp.UltraWebListbar.PostBackGroup ?"true":"false") + "],";
			str += "[\"" + rp.ClientSideEvents.AfterGroupCollapsed + "\"," + (rp.UltraWebListbar.PostBackGroupCollapsed ?"true":"false") + "],";
			str += "[\"" + rp.ClientSideEvents.AfterGroupExpanded + "\"," + (rp.UltraWebListbar.PostBackGroupExpanded ?"true":"false") + "],";
			str += "[\"" + rp.ClientSideEvents.AfterItemSelected + "\"," + (rp.UltraWebListbar.PostBackItem ?"true":"false") + "],";
			

			str += "[\"" + rp.ClientSideEvents.BeforeGroupSelected + "\",false],";
			str += "[\"" + rp.ClientSideEvents.BeforeGroupCollapsed + "\",false],";
			str += "[\"" + rp.ClientSideEvents.BeforeGroupExpanded + "\",false],";
			str += "[\"" + rp.ClientSideEvents.BeforeItemSelected + "\",false],";
			str += "[\"" + rp.ClientSideEvents.InitializeListbar + "\",false],";
			str += "[\"" + rp.ClientSideEvents.MouseOver + "\",false],";
			str += "[\"" + rp.ClientSideEvents.MouseOut + "\",false],";
			str += "[\"" + rp.ClientSideEvents.BeforeGroupMove + "\",false],";
			str += "[\"" + rp.ClientSideEvents.AfterGroupMove + "\",false]";
			str += ",[\"" + rp.ClientSideEvents.GroupDrag + "\",false]";
			str += ",[\"" + rp.ClientSideEvents.HeaderClick + "\",false]";
			str += ",[\"" + rp.ClientSideEvents.HeaderDoubleClick + "\",false]";
			str += "];";

			return str;
		}

		
		/// <summary>
		/// Writes the whole control as nested tables: a left cell of bar width holding the top
		/// header stack, the items area and the bottom header stack, and, when the bar is not full
		/// width, a right cell holding the inline frame.
		/// </summary>
		override protected void RenderGroups()
		{
			if ( !DesignMode )
			{
			    ShowTrial();
				// Outside design mode, a hidden input named and identified by UniqueID_hidden is
				// written ahead of the table, along with the CSS block from writeCSS.
				iw("<input type=\"hidden\" name=\"" + rp.UltraWebListbar.UniqueID + "_hidden\" id=\"" + rp.UltraWebListbar.UniqueID + "_hidden\" />");
				this.writeCSS();
			}

			// A disabled server control marks the outer table disabled; an enabled one adds
			// nothing.
			string disabled = rp.serverListbar.Enabled?"":"disabled=\"true\"";

			iw("<table cellpadding=\"0\" cellspacing=\"0\" " + disabled);

			if ( rp.UltraWebListbar.ToolTip != null && rp.UltraWebListbar.ToolTip.Length > 0 )
			    w( " title=\"" + rp.UltraWebListbar.ToolTip + "\"" );

			// With app styling the class comes from cssStrings[10] instead of CssClass; an empty
			// class writes no class attribute.
			string theclass = this.IsAppStyling ? rp.UltraWebListbar.cssStrings[10] : rp.UltraWebListbar.CssClass;

			if ( theclass.Length > 0 )
			{
                w(" class=\"");w(theclass);w("\"");
			}

			if ( !rp.serverListbar.Height.IsEmpty )
			{
				w( " height=\"" + rp.serverListbar.Height.ToString(CultureInfo.InvariantCulture) + "\"");
			}
			if ( !rp.serverListbar.Width.IsEmpty )
			{
				w( " width=\"" + rp.serverListbar.Width.ToString(CultureInfo.InvariantCulture) + "\"");
			}

			w(" id=\"" + LBarID + "\" style=\"");

			if ( !this.IsAppStyling )
			{
				// Without app styling, when HasItems is false and the style has no CSS class,
				// defaults are filled in for whichever of background color, border width and
				// border style the style leaves unset.
				if ( ! this.HasItems )
				{
					if ( rp.Style.CssClass.Length == 0  )
					{  
                        // specify default style properties needed for outlook style
						Color forcolor = rp.Style.BackColor;
						if ( forcolor.IsEmpty )
						{
							w("background-color:#E4E4E4;");
						}
						Unit borderwidth = rp.Style.BorderWidth;
						if ( borderwidth.IsEmpty )
						{
							w("border-width:1px;");
						}
						if ( rp.Style.BorderStyle == BorderStyle.NotSet)
						{
							w("border-style:outset;");
						}
					}
				}
			
			w( writeStyles(rp.Style, "") );
			}

            // CSS entries set through the control's Attributes.CssStyle are appended last as
            // name:value pairs, whether or not app styling is on.
            if (rp.UltraWebListbar.Attributes.CssStyle != null)
            {
                foreach (String s in rp.UltraWebListbar.Attributes.CssStyle.Keys)
                {
                    w(s + ":" + rp.UltraWebListbar.Attributes.CssStyle[s] + ";");
                }
            }


			wl("\" >");
			indent();
			iwl("<tr style=\"width:100%;height:100%;\">");
			indent();

			// BarWidth2 sets the width of the left column that holds the headers and items.
			Unit width = rp.UltraWebListbar.BarWidth2;

			iwl("<td width='" + width + "' height='100%' style='width:" + width + "'>");
			indent();				
			iwl("<table style=\"width:100%;height:100%;\" cellpadding=\"0\" cellspacing=\"0\">");
			indent();
			iwl("<tr style=\"width:100%;height:100%\">");
			indent();
			iwl("<td style=\"width:100%;height:100%\">");
			indent();
			iwl("<table border=\"0\" width=\"100%\" height=\"100%\" cellspacing=\"0\" cellpadding=\"0\">");
			indent();

			// ITEMS RENDERED
			iwl("<tr valign=\"top\">");
			indent();
			iwl("<td style=\"width:100%;\" valign=\"top\">");
			indent();
			iwl("<table border=\"0\" style=\"width:100%\" cellpadding=\"0\" cellspacing=\"0\">");
			indent();

			// Every group gets a top header row; RenderGroup hides the rows of groups after the
			// selected one.
			for( int i = 0; i < rp.Groups.Count;i++ )
				RenderGroup("top",rp.Groups[i]);	

			outdent();
			iwl("</table>");
			outdent();
			iwl("</td>");
			outdent();
			iwl("</tr>");
			if (DesignMode && !HasItems)
			    iwl(GetDesignMessage());

			iwl("<tr valign=\"top\" >");
			indent();
			Unit height;

			// Items area height is the selected group's GroupStyle height, else the
			// DefaultGroupStyle height, else 100 percent; with neither height set, the cell gets
			// height="100%".
			if ( rp.Groups[rp.SelectedGroup] != null )
			     height = rp.UltraWebListbar.Groups[rp.UltraWebListbar.SelectedGroup].GroupStyle.Height;
			else 
			     height = Unit.Empty;

			if ( height == Unit.Empty )
				height = rp.UltraWebListbar.DefaultGroupStyle.Height;
			if ( height.IsEmpty )
                height = new Unit( 100, System.Web.UI.WebControls.UnitType.Percentage );


			iwl("<td height=\"" + height.ToString() + "\">");
			indent();
			iwl("<table style=\"height:100%; width:100%\" cellspacing=\"0\" cellpadding=\"0\">");
			indent();
			iwl("<tr style=\"height:100%\" valign=\"top\">");
			indent();
			iwl("<td style=\"height:100%\" >");
			indent();

			// The items table takes the selected group's class; outside app styling, a CSS class
			// on the resolved group style takes precedence.
			string itemsclass = ResolveGroupStyleClassName(rp.Groups[rp.SelectedGroup]);
			Style groupstyle = ResolveGroupStyle(rp.Groups[rp.SelectedGroup]);

			if ( !IsAppStyling && HasCssClass( groupstyle ))
			{
                itemsclass = groupstyle.CssClass;
			}

			iw("<table id='" + LBarID + "_Items'");

			if ( itemsclass != null && itemsclass.Length > 0)
			{
                w(" class=\"");w(itemsclass);w("\"");
			}

			w(" style=\"");

			// Without app styling, the group's inline styles are written only when the resolved
			// style has a CSS class or in design mode, and then height:100% is added only if that
			// style sets no height; in every other case height:100% is always added.
			bool setItemsHeight = true;
			
			if ( ! IsAppStyling )
			{
				if ( HasCssClass(groupstyle) || DesignMode )
				{
					w( writeStyles(groupstyle, "") + ";" );
					setItemsHeight = groupstyle.Height.IsEmpty;
				}			
			}
            if (setItemsHeight)
				w("height:100%;");

            w("width:100%;\" cellspacing=\"0\" cellpadding=\"0\">\n");
			indent();

			iwl("<tr style=\"height:100%\" valign=\"top\">");
			indent();
			iwl("<td style=\"height:100%\">");
			indent();

			// Every group's item panel is rendered into the same cell; RenderItems shows only the
			// selected group's panel.
			for( int i = 0; i < rp.Groups.Count; i++ )
			{
				this.RenderItems( rp.Groups[i] );
			}

			outdent();
			iwl("</td>");
			outdent();
			iwl("</tr>");
			outdent();
			iwl("</table>");
            outdent();
			iwl("</td>");
			outdent();
			iwl("</tr>");

			outdent();
			iwl("</table>");
			outdent();
			iwl("</td>");
			outdent();
			iwl("</tr>");


			// BOTTOM SIDE GROUPS.
			string groupsdisplay = "none";
			// The bottom header row is hidden when there are no groups or when the last group is
			// selected, since every header then sits in the top stack; e.g. with 4 groups and
			// SelectedGroup 3, 3+1 equals 4 and the row gets display:none.
			if ( rp.Groups.Count > 0 )
			{
                // We are still going to use 'Bottom Group' id for the children.
				groupsdisplay = ( rp.serverListbar.SelectedGroup+1==rp.Groups.Count )?"none":"''";
			}

			iwl("<tr id=\"" + LBarID + "_BotGroup\" style=\"display:" + groupsdisplay + "\" valign=\"bottom\">");
			indent();
			iwl("<td style=\"width:100%\" valign=\"bottom\">");
			indent();
			iwl("<table border=\"0\" style=\"width:100%;\" cellpadding=\"0\" cellspacing=\"0\">");
			indent();

			// Every group also gets a bottom header row, shown only for groups after the selected
			// one, so each group's header is written twice with only one copy visible.
			for( int i = 0; i < rp.Groups.Count;i++ )
				RenderGroup("bottom",rp.Groups[i]);	

			iwl("</table>");
			outdent();
			iwl("</td>");
			outdent();
			iwl("</tr>");			

			outdent();
			iwl("</table>");
			outdent();
			iwl("</td>");
			outdent();
			iwl("</tr>");

			outdent();
			iwl("</table>"); 
			outdent();
			iwl("</td>"); 

			// FRAME DISPLAY PORTION OF THE CONTROL.
            if (rp.UltraWebListbar.BarWidth2.Type != UnitType.Percentage
				||(int)rp.UltraWebListbar.BarWidth2.Value != 100)
			{

				// Reached only when BarWidth2 is not a 100 percent width; the cell takes the
				// control's height and the rest of the row's width for the inline frame that
				// default target frames point at.
				iw("<td valign=\"top\" style=\"height:" + rp.UltraWebListbar.Height + ";");
				w("width:100%;");
				wl("\">");
				indent();
				iwl("<iframe id=\"" + LBarID + "_InnerFrame\" width=\"100%\" height=\"100%\"></IFRAME>");
				outdent();
				iwl("</td>");
			}


			iwl("</tr>");
			outdent();
			iwl("</table>");
			
			
			this.writeAttributes();

		}

		internal void writeAttributes()
		{	
		}

		/// <summary>
		/// Writes one header row for a group in the stack named by pos, either "top" or "bottom".
		/// Visibility and the Default or Selected button style depend on the group's position
		/// relative to the selected group.
		/// </summary>
		override protected void RenderGroup(string pos,Group group)
		{
			bool isvisible = false;
			int index = 0;
			index = rp.Groups.index(group);

			string groupsdisplay = "display:none;";
			Style GroupButtonStyle ;
			string GroupClassName = "";

			// Groups up to and including the selected one are visible in the top stack and the
			// rest in the bottom; e.g. with SelectedGroup 1, groups 0 and 1 show on top and groups
			// 2 and 3 at the bottom.
			if (index <= rp.UltraWebListbar.SelectedGroup)
			{
                if (pos == "top")
                {
                    groupsdisplay = "display:'';";
                    isvisible = true;
                }
            }
			else
			{
                if (pos == "bottom")
                {
                    groupsdisplay = "display:'';";
					isvisible = true;
				}
			}
				
			indent();


			// Only the selected group's top-stack header uses the Selected style; its bottom copy
			// and every other header use Default. Without app styling, a CSS class on the resolved
			// style replaces the resolved class name.
			if ( rp.UltraWebListbar.SelectedGroup != index   || pos == "bottom" )
			{
			    GroupButtonStyle = this.ResolveGroupButtonStyle(group,StyleType.Default);
				GroupClassName = this.ResolveGroupButtonStyleClassName(index,StyleType.Default);

				if( !IsAppStyling && HasCssClass(GroupButtonStyle) )
					GroupClassName = GroupButtonStyle.CssClass;
			}
			else
			{				
				GroupButtonStyle = this.ResolveGroupButtonStyle(group,StyleType.Selected);
				GroupClassName = this.ResolveGroupButtonStyleClassName(index,StyleType.Selected);

				if( !IsAppStyling && HasCssClass(GroupButtonStyle) )
					GroupClassName = GroupButtonStyle.CssClass;
			}  

			
			iw("<tr");
			if( !group.Enabled ) 
				w( " disabled=\"true\""); 

			// The IE4+ syntax ( [className.]group ) on iser mouse events relies
			// one there being something between the '[' and ']', so we want to give 
			// the tr a id
			w(" style=\"" + groupsdisplay + "\" id=\"" + LBarID + "_" + group.ID + "_" + pos + "\"");
			wl();

			// The cell reuses the row's id, so both elements carry LBarID_groupID_pos.
			iw("<td id=\"" + LBarID + "_" + group.ID + "_" + pos +"\"");

			// Inline header styles are written in design mode or when the style has a CSS class,
			// and design mode also hides the other stack's header inline; otherwise only the
			// style's height and full width are written.
			if ( !IsAppStyling && (DesignMode || HasCssClass(GroupButtonStyle) ) )
			{
				w(" style=\"" + writeStyles(GroupButtonStyle, "") +
						( DesignMode && !isvisible ? "display:none;": "") + "\"" );
			}
			else
			{
                w(" style=\"height:" + GroupButtonStyle.Height + ";width:100%;\"");
			}

			// A single-character access key goes on the cell, uppercased, when IsIE is true; other
			// browsers get it on an anchor opened inside the cell. Keys of any other length are
			// ignored.
			if ( IsIE && group.AccessKey.Length == 1 )
			{
				w(" accesskey=\"");w(group.AccessKey.ToUpper(CultureInfo.InvariantCulture));w("\"");
			}
		

			w(" class=\"" + GroupClassName + "\" align=\"" + group.TextAlign + "\">");

			if ( !IsIE && group.AccessKey.Length == 1 )
			{
				w("<a accesskey=\"");w(group.AccessKey.ToUpper(CultureInfo.InvariantCulture));w("\">");
			}

			wl();
        
           string text = "";

			// The text div's id ends in _text_pos, and the NoWrap setting adds the nowrap
			// attribute.
			iwl("<div id=\"" + LBarID + "_" + group.ID+"_text_" + pos + "\" " + (rp.UltraWebListbar.NoWrap?"nowrap":"") + " " + text + " >");                                    
			// FilterText receives the group text, with double quotes already turned into &quot;,
			// together with the access key.
			iwl( this.FilterText( group.Text.Replace("\"","&quot;"), group.AccessKey ) );
            
			// accessibility compliance tags
			if ( rp.Section508Compliant )
			{
				// When Section508Compliant is set, label text follows the header text: a Selected
				// label for the selected group, then an Expanded or Collapsed label chosen by
				// group.Expanded and the label filter flags. A blank custom label falls back to
				// the default resource string.
				GroupLabels gls = group.Labels;

				if ( index == rp.UltraWebListbar.SelectedGroup  )
				{
                    string s = gls.Selected.Length > 0 ? gls.Selected : SR.GetString("LD_GroupLabel_Default_Selected");
					w( this.labelOpenTag + s + this.labelCloseTag );
				}

				// The Collapsed branch also runs for an expanded group whose filter lacks
				// ExpandOnly but has CollapseOnly.
				if ( group.Expanded && 
					( gls.labelFilter & GroupLabelFilter.ExpandOnly ) != 0 )
				{
                    string s = gls.Expanded.Length > 0 ? gls.Expanded : SR.GetString("LD_GroupLabel_Default_Expanded");
					w( this.labelOpenTag + s + this.labelCloseTag );
				}
				else if ( ( gls.labelFilter & GroupLabelFilter.CollapseOnly ) != 0 )
				{
                    string s = gls.Collapsed.Length > 0 ? gls.Collapsed : SR.GetString("LD_GroupLabel_Default_Collapsed");
					w( this.labelOpenTag + s + this.labelCloseTag );
				}
			}

			iwl("</div>");	
			iwl("");
			outdent(); 			
		}

		/// <summary>
		/// Writes one scrollable, relatively positioned div per group that holds either its
		/// template output or its item rows; a null group writes nothing.
		/// </summary>
		override protected void RenderItems( Group group )
		{
			if ( group == null )
				return;

			Items items = group.Items;

			int index = 0;
			index = rp.Groups.index(group);
			string display = "display:none;";

			// Only the selected group's panel is shown; the others start with display:none.
			if( rp.UltraWebListbar.SelectedGroup == index )
				display= "display: \"\";";

			// Panels fill their cell; only when the bar is 100 percent wide does a set width on
			// group.Control override that.
			Unit width = Unit.Percentage(100);
			if ( rp.UltraWebListbar.BarWidth2.Type.Equals( UnitType.Percentage ) && rp.UltraWebListbar.BarWidth2.Value.Equals( 100 ) )
			{
				if ( !group.Control.Width.IsEmpty)
					width = group.Control.Width;
			}

			// Panel ids are LBarID_Items_ followed by the group's index, e.g. Lbar1_Items_2 for
			// the third group; a disabled group marks the div disabled.
			iw("<div " + (group.Enabled?"":"disabled=\"true\"") + " style=\"position:relative;overflow:auto;width:" + width.ToString() + ";height:100%;" + display + "\" id=\"" + LBarID + "_Items_" + rp.Groups.index( group ) +"\" " );

			// A group with both Template and templateGroup set renders the template container
			// instead of its items; in design mode, a group with a UserControlUrl shows a
			// placeholder box naming that URL.
			if ( group.Template != null && group.templateGroup !=null )
			{
                w(">");
                if (group.UserControlUrl != null && group.UserControlUrl.Length > 0 && DesignMode)
                {
                    iwl("<div style=\"height:100%;width:100%;background-color:" + System.Drawing.ColorTranslator.ToHtml(System.Drawing.SystemColors.Control) + ";borderstyle:outset;borderwidth:2px;font-size:xxsmall;\">UserControl - " + group.UserControlUrl + "</div>");
                }
                else
                {
				    group.templateGroup.RenderControl( o );
                }
			}
			else
			{
                w(">");
				for( int j = 0; j < items.Count; j++ )
				{
					this.RenderItem( index, items[j] );
				}

			}

			iwl("</div>");
		}        
	} 
}


namespace Infragistics.WebUI.Shared
{
	using System;
	using System.Reflection;
	using System.Resources;
	using System.Globalization;

	/// <summary>
	/// Used by structures and property editors that need
	/// to retrieve resources from the assembly resource
	/// table.
	/// </summary>
	internal sealed class SR
	{
		/// <summary>
		/// The base name string is split on semicolons and one ResourceManager is made for each
		/// non-empty name, all reading from this assembly; the single name here yields one manager.
		/// </summary>
		private SR() 
		{
			string[] type_names = "Infragistics.WebUI.UltraWebListbar.Strings".Split(';');
			int l = 0;
			foreach(string name in type_names)
			   if (name != null && name.Length>0)
				   ++l;
			// Names are counted first so the array is sized exactly before the second pass fills
			// it in order.
			this.resources = new ResourceManager[checked((uint)l)];
			Assembly current = this.GetType().Assembly;
			int i=0;
			foreach( string name in type_names )
			   if ( name != null && name.Length > 0 )
				   this.resources[i++] = new ResourceManager( name, current );		
		}

		/// <summary>
		/// Used to thread the loader safely.
		/// </summary>
		private static SR GetLoader() 
		{
			// Double-checked locking: the unlocked test skips the lock once the loader exists, and
			// the test inside the lock keeps two racing threads from both constructing it.
			if (loader == null) 
			{
				lock(typeof(SR)) 
				{
					if (loader == null)
						loader = new SR();
				}
			}

			return loader;
		}

		/// <summary>
		/// Returns the sprecifed resource string.
		/// </summary>
		/// <param name="name">Name of the resource string.  If a constant, then use the correct constant value.</param>
		/// <returns></returns>
		public static string GetString(string name) 
		{
			return GetString((CultureInfo) null, name);
		}

		/// <summary>
		/// Returns the sprecifed resource string.
		/// </summary>
		/// <param name="name">Name of the resource string.  If a constant, then use the correct constant value.</param>
		/// <param name="args">Optional arguments to embed in the string.</param>
		/// <returns></returns>
		public static string GetString(string name, params object[] args)
		{
			return GetString((CultureInfo) null, name, args);
		}

		/// <summary>
		/// Returns the sprecifed resource string.
		/// </summary>
        /// <param name="culture">Allows a CultureInfo to be specified explicitly. Must be null to use the default one.</param>
		/// <param name="name">Name of the resource string.  If a constant, then use the correct constant value.</param>
		/// <returns></returns>
		public static string GetString(CultureInfo culture, string name) 
		{
			return GetString(culture, name, (object[]) null);
		}

		/// <summary>
		/// Returns the sprecifed resource string.
		/// </summary>
        /// <param name="culture">Allows a CultureInfo to be specified explicitly. Must be null to use the default one.</param>
		/// <param name="name">Name of the resource string.  If a constant, then use the correct constant value.</param>
		/// <param name="args">Optional arguments to embed in the string.</param>
		/// <returns></returns>
		public static string GetString(CultureInfo culture, string name, params object[] args)
		{
			SR sys = GetLoader();

			if (sys == null) 
				return String.Empty;

			// A missing resource comes back as null and is turned into an empty string, so callers
			// never receive null.
			string res = sys.GetString(name, culture);

			if (res==null)
				res = String.Empty;

			// Arguments are formatted in only when some are given and the resource is longer than
			// two characters; a format failure leaves the unformatted text. A null provider makes
			// String.Format use the current culture.
			if ( args != null && args.Length > 0 && res.Length > 2)
			{
				try
				{
				  res = String.Format(null,res,args);
				}
				catch {}
			}
			return res;
		}

		private string GetString(string name, CultureInfo culture)
		{
			// Managers are searched in order and the first non-null result wins; a null culture
			// leaves the choice to ResourceManager, which then uses the current UI culture.
			for ( int i = 0; i < resources.Length; i++ )
			{
				string s = resources[i].GetString( name, culture );
				if ( s != null )
					return s;
			}

			return null;
		}
        
		/// <summary>
		/// Shared loader, created on first use by GetLoader and kept from then on.
		/// </summary>
		static SR loader = null;
		private ResourceManager[] resources = null;
	}

	#region LocalizedAttributes
    /// <summary>
    /// The LocalizedCategoryAttribute class allows strings to be retrieved from a resource file.
    /// </summary>
	[
	AttributeUsage( AttributeTargets.All )
	]
	internal sealed class LocalizedCategoryAttribute : System.ComponentModel.CategoryAttribute
	{
		/// <summary>
		/// The constructor creates an instance of the CategoryAttibute class.
		/// </summary>
		/// <param name="category">The text to display as the category.</param>
		public LocalizedCategoryAttribute(string category): 
			base(category)
		{}

		/// <summary>
		/// Retrieves the localized resource for the specified value.
		/// </summary>
		/// <param name="value">The value for which to retrieve a localized string.</param>
		/// <returns>The localized string.</returns>
		protected override string GetLocalizedString(string value) 
		{ 
			// The category value is treated as a resource key; a key with no resource gives an
			// empty string.
			return SR.GetString(value);
		}
	}

    /// <summary>
    /// The LocalizedDescriptionAttribute class allows strings to be retrieved from a resource file.
    /// </summary>
	[
	AttributeUsage( AttributeTargets.All )
	]
	internal sealed class LocalizedDescriptionAttribute : System.ComponentModel.DescriptionAttribute
	{
		/// <summary>
		/// Set on the first Description read so the resource lookup happens once per attribute
		/// instance.
		/// </summary>
		private bool loaded = false;

		/// <summary>
		/// The constructor creates an instance of the DescriptionAttribute class.
		/// </summary>
		/// <param name="description">The description text to display.</param>
		public LocalizedDescriptionAttribute (string description):
			base(description) 
		{
		}

		/// <summary>
		/// Retrieves the description for this object.
		/// </summary>
		public override string Description 
		{
			get 
			{
				// The first read replaces the stored description with the resource found under it
				// as a key, then returns it; a missing key leaves an empty description.
				if (!loaded)
				{
					loaded = true;
					DescriptionValue = SR.GetString(base.Description);
				}
					return base.Description;
			}
		}
	}
	#endregion // LocalizedAttributes
}
