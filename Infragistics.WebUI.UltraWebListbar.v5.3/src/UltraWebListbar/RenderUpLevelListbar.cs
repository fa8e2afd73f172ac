/*
 * Writes the up-level HTML and client script for the listbar. RenderPostJavaScript emits one
 * script block that declares positional arrays for the listbar settings, the groups with their
 * items, and the client events, and then fetches the client object by id. RenderGroups writes
 * nested tables holding top group headers, one item panel per group, bottom group headers and,
 * when the bar is narrower than 100%, an inner iframe. Every group is written twice, as a "top"
 * and a "bottom" header row, and the selected group decides which rows and which item panel are
 * displayed. Element ids are built from LBarID, group IDs and positions, and the script arrays
 * refer to elements by these ids.
 */
using System;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Xml.Serialization;
using System.Drawing;
using System.Drawing.Design;
using Infragistics.WebUI.Shared;
using System.Resources;
using System.Globalization;
using System.Security.Permissions;
using System.Windows.Forms.Design;
using System.Windows.Forms;
using Style = Infragistics.WebUI.Shared.Style;


namespace Infragistics.WebUI.UltraWebListbar
{
    public class RenderUpLevelListbar : LbarRendererBase
    {	

		public RenderUpLevelListbar(RenderProps props): base(props){}
		
		public override void RenderGeneralJavaScript(Page page)
		{			
             RenderGeneralJavaScriptUpLevel(page);
			
			
		}

		public override void RenderSpecificJavaScript()
		{
            
		}

		/// <summary>
		/// The statements run top to bottom: the UniqueID variable, then the props, groups and
		/// event arrays, and then iglbar_getListbarById, so the arrays are already defined when
		/// that call executes.
		/// </summary>
		public override void RenderPostJavaScript()
		{ 
			iw("<script type=\"text/javascript\"> <!--" + newLine);
			indent();
			iw("var ");
			w(LBarID);
			w("UniqueID=\"");
			w(rp.UltraWebListbar.UniqueID);
			w("\";");
			wl();
			// With KeepInView set to Yes, a handler is defined that runs iglbar_autoScroll on the
			// listbar element. It is attached to window.onscroll only after the client object has
			// been fetched.
			if(rp.KeepInView == KeepInView.Yes)
			{
				iwl("function ig_initScroll(){iglbar_autoScroll(ig_csom.getElementById(\"" + LBarID + "\"));}");
			}
			RenderListbarPropsArray();
			RenderGroupsArray();
			RenderEventArray();
			iwl("var " + LBarID + "_obj=null;");
			iwl( LBarID + "_obj=iglbar_getListbarById(\"" + LBarID + "\");");
			if(rp.KeepInView == KeepInView.Yes)
			{
				iwl("window.onscroll=ig_initScroll;");
			}		
			outdent();
			iw("--> " + newLine + "</script>" + newLine);
		}
		private void RenderListbarPropsArray()
		{
			// Positional entries: bar width as a string, selected group index, selected-item key,
			// view type as an integer, enabled flag, and a flag that is true when AllowGroupMoving
			// is No.
			iw(LBarID + "_propsArray=[");
			w("\"" + rp.BarWidth + "\",");
			w(rp.SelectedGroup + ",");
			// The key is the group index, then "i", then the item's index within that group, so a
			// selected item at position 2 in group 1 gives "1i2". With no selected item, the
			// selected group's index is used and the item part comes from index(null).
			w("\"" + (rp.SelectedItem == null ? rp.SelectedGroup : rp.SelectedItem.ownerItems.ownerGroup.Index) + "i" + rp.Groups[rp.SelectedItem == null ? rp.SelectedGroup : rp.SelectedItem.ownerItems.ownerGroup.Index].Items.index(rp.SelectedItem) + "\",");
			w(((int)rp.ViewType).ToString() + ",");
			w((rp.UltraWebListbar.Enabled?"true":"false") + ",");
			w((rp.AllowGroupMoving == AllowGroupMoving.No?"true":"false") + ",");
			wl("];");
			
		}

		private void RenderGroupsArray()
		{
			iw(LBarID + "_groupsArray=[");
			// A comma is written only between entries, so the last group has no trailing comma.
			for(int i = 0;i<rp.groups.Count;i++)
			{
				RenderGroupProps(rp.Groups[i]);
				if(i < rp.Groups.Count - 1)
				{
					w(",");
				}			
			}
			wl("];");
		}

		private void RenderGroupProps(Group g)
		{
			string targ = g.TargetFrame;

			// iglbar_ListbarGroup arguments are positional: id LBarID_groupID, text, key, enabled
			// flag, group class, button classes for Default, Hover and Selected, icon and
			// selection styles as integers, target URL, target frame, and the items array.
			w("new iglbar_ListbarGroup(");
			w("\"" + LBarID + "_" + g.ID + "\",");
			// Backslashes are doubled first and double quotes then become &quot;, so the text
			// cannot close the quoted script string. For example, a\"b becomes a\\&quot;b.
			w("\"" + g.Text.Replace("\\", "\\\\").Replace("\"", "&quot;") + "\",");
			w("\"" + g.Key + "\",");
			w((g.Enabled?"true":"false") + ",");
			w("\"" + ResolveGroupStyleClassName(g) + "\",");
			w("\"" + ResolveGroupButtonStyleClassName(rp.Groups.index(g), StyleType.Default) + "\",");
			w("\"" + ResolveGroupButtonStyleClassName(rp.Groups.index(g), StyleType.Hover) + "\",");
			w("\"" + ResolveGroupButtonStyleClassName(rp.Groups.index(g), StyleType.Selected) + "\",");
			w((int)g.ResolveItemIconStyle() + ",");
			w((int)g.ResolveItemSelectionStyle() + ",");
			w("\"" + g.TargetUrl + "\",");
			// A null, empty or "default" target frame falls back to LBarID_InnerFrame, the iframe
			// that RenderGroups writes when BarWidth is not 100%.
			if(targ == null || targ.Length <= 0 || targ == "default")
			{
				targ = LBarID + "_InnerFrame";
			}
			w("\"" + targ +"\",");
			RenderItemsArray(g.Items);
			wl(")");
		}

		private void RenderItemsArray(Items items)
		{
			w("[");
			for(int j = 0;j<items.Count;j++)
			{
				RenderItemProps(items[j]);
				if(j < items.Count - 1)
				{
					w(",");
				}
			}
			w("]");
		}

		private void RenderItemProps(Item item)
		{
			string targ = item.TargetFrame;
			w("new iglbar_Item(");
			// Item ids include the owning group's position in its collection, for example
			// LBarID_2_itemID for an item in the third group.
			w("\"" + LBarID + "_" + item.ownerItems.ownerGroup.ownerGroups.index(item.ownerItems.ownerGroup) + "_" + item.ID + "\","); 
			w("\"" + item.Text.Replace("\\", "\\\\").Replace("\"", "&quot;") + "\",");
			w("\"" + item.Key + "\",");
			// The item class names for the three states are resolved from the group's position and
			// the item's position within its items.
			w("\"" + ResolveItemStyleClassName(item.ownerItems.ownerGroup.ownerGroups.index(item.ownerItems.ownerGroup), item.ownerItems.index(item), StyleType.Default) +"\",");
			w("\"" + ResolveItemStyleClassName(item.ownerItems.ownerGroup.ownerGroups.index(item.ownerItems.ownerGroup), item.ownerItems.index(item), StyleType.Hover) + "\",");
			w("\"" + ResolveItemStyleClassName(item.ownerItems.ownerGroup.ownerGroups.index(item.ownerItems.ownerGroup), item.ownerItems.index(item), StyleType.Selected) + "\",");
			w("\"" + item.TargetUrl + "\",");
			if(targ == null || targ.Length <= 0 || targ == "default")
			{
				targ = LBarID + "_InnerFrame";
			}
			w("\"" + targ + "\",");
			w("\"" + getRelativePath(item.Image) + "\",");
			w("\"" + getRelativePath(item.SelectedImage) + "\",");
			w((item.Enabled?"true":"false"));
			w(")");
		}

		private void RenderEventArray()
		{
			// Each entry pairs a client handler name with a postback flag. The entries carry no
			// names, so only their order identifies each event. Only the four After entries take
			// their flag from the control's PostBack properties; the other twelve are always
			// false.
			iwl(LBarID + "_eventArray=[");
			w("[\"" + rp.ClientSideEvents.AfterGroupSelected + "\"," + (rp.UltraWebListbar.PostBackGroup?"true":"false") + "],");
			w("[\"" + rp.ClientSideEvents.AfterGroupCollapsed + "\"," + (rp.UltraWebListbar.PostBackGroupCollapsed?"true":"false") + "],");
			w("[\"" + rp.ClientSideEvents.AfterGroupExpanded + "\"," + (rp.UltraWebListbar.PostBackGroupExpanded?"true":"false") + "],");
			w("[\"" + rp.ClientSideEvents.AfterItemSelected + "\"," + (rp.UltraWebListbar.PostBackItem?"true":"false") + "],");
			w("[\"" + rp.ClientSideEvents.BeforeGroupSelected + "\"," + "false" + "],");
			w("[\"" + rp.ClientSideEvents.BeforeGroupCollapsed + "\"," + "false" + "],");
			w("[\"" + rp.ClientSideEvents.BeforeGroupExpanded + "\"," + "false" + "],");
			w("[\"" + rp.ClientSideEvents.BeforeItemSelected + "\"," + "false" + "],");
			w("[\"" + rp.ClientSideEvents.InitializeListbar + "\"," + "false]" + ",");
			w("[\"" + rp.ClientSideEvents.MouseOver + "\"," + "false]" + ",");
			w("[\"" + rp.ClientSideEvents.MouseOut + "\"," + "false]" + ",");
			w("[\"" + rp.ClientSideEvents.BeforeGroupMove + "\"," + "false]" + ",");
			w("[\"" + rp.ClientSideEvents.AfterGroupMove + "\"," + "false]" + ",");
			w("[\"" + rp.ClientSideEvents.GroupDrag + "\"," + "false]" + ",");
			w("[\"" + rp.ClientSideEvents.HeaderClick + "\"," + "false]" + ",");
			w("[\"" + rp.ClientSideEvents.HeaderDoubleClick + "\"," + "false]");
			wl("];");
		}



        protected override void RenderGroups()
		{
			// Outside design mode, the stylesheet, the trial notice and a hidden input named
			// UniqueID_hidden come first; in the designer none of these are written.
			if(!DesignMode)
			{
				writeCSS();
				ShowTrial();
				iw("<input type=\"hidden\" name=\"" + rp.UltraWebListbar.UniqueID + "_hidden\" id=\"" + rp.UltraWebListbar.UniqueID + "_hidden\" />");
			}

			string disabled = "";
			// When the server listbar is disabled, the outer table gets a bare disabled attribute.
			if(!rp.serverListbar.Enabled)
			{
				disabled = "disabled";
			}
			iw("<table cellpadding=0 cellspacing=0 " + disabled + " ");
			if(rp.UltraWebListbar.ToolTip != null && rp.UltraWebListbar.ToolTip.Length > 0)
			{
				w("title=\"" + rp.UltraWebListbar.ToolTip + "\" ");
			}
			if(rp.UltraWebListbar.CssClass != null && rp.UltraWebListbar.CssClass.Length > 0)
			{
				w(" class=" + rp.UltraWebListbar.CssClass + " ");
			}
			// The style attribute holds the writeStyles output followed by each CssStyle entry
			// from the control's attributes, written as key:value; before the attribute closes.
			w("width=\"" + rp.serverListbar.Width + "\" id=\"" + rp.serverListbar.ID + "\" " + "style=\"" + writeStyles(rp.Style, "") + "");
			if(rp.UltraWebListbar.Attributes.CssStyle != null)
			{
				foreach(string key in rp.UltraWebListbar.Attributes.CssStyle.Keys)
				{
					w(key + ":" + rp.UltraWebListbar.Attributes.CssStyle[key] + ";");
				}
			}
			wl("\" >");
			indent();
			iwl("<tr style=\"width:100%;height:100%;\">");
			indent();
			{
				// The bar cell takes BarWidth and holds a table with three rows: top group
				// headers, the item panel, and bottom group headers. A second cell with the inner
				// iframe may follow it.
				Unit barWidth = rp.UltraWebListbar.BarWidth;
				iwl("<td Cellpadding=0 CellSpacing=0 width='" + barWidth + "' height='100%'>");
				indent();
				{
					string clas = "";
					iwl("<table style='width:100%;height:100%;' cellpadding=0 cellspacing=0>");
					indent();
					{
						iwl("<tr style=\"width:100%;height:100%\">");
						indent();
						{
							iwl("<td style=\"width:100%;height:100%\">");
							indent();
							{
								iwl("<table border=\"0\" width=\"100%\" height=\"100%\" cellspacing=0 cellpadding=0>");
								indent();
								{
									//top groups
									iwl("<tr valign=\"top\">");
									indent();
									{
										iwl("<td style=\"width:100%;\" valign=\"top\">");
										indent();
										{
											iwl("<table border=\"0\" style=\"width:100%\" cellpadding=0 cellspacing=0>");
											indent();
											{
												// Every group gets a top row here; RenderGroup
												// decides which of them are displayed.
												for(int i = 0;i<rp.Groups.Count;i++)
												{
													RenderGroup("top", rp.Groups[i]);
												}
												outdent();
												iwl("</table>");
												outdent();
												iwl("");
												outdent();
												iwl("");
												// In the designer with no groups, a text placeholder
												// is written so the control is not empty.
												if(rp.UltraWebListbar.Site != null && rp.UltraWebListbar.Site.DesignMode && rp.Groups.Count <= 0)
												{
													iwl("<div style='font-size:10' align='center'>Infragistics <br> UltraWebListbar</div>");
												}
												//Selected Items
												iwl("<tr valign=\"top\" >");
												indent();
												{
													// Panel height is the selected group's GroupStyle
													// height, falling back to the DefaultGroupStyle
													// height when that is Unit.Empty.
													Unit groupHeight = rp.Groups[rp.SelectedGroup] != null ? rp.UltraWebListbar.Groups[rp.UltraWebListbar.SelectedGroup].GroupStyle.Height : Unit.Empty;
													if(groupHeight == Unit.Empty)
													{
														groupHeight = rp.UltraWebListbar.DefaultGroupStyle.Height;
													}
													iwl("<td height=\"" + groupHeight.ToString() + "\">");
													indent();
													{
														iwl("<table style=\"height:100%; width:100%\" cellspacing=0 cellpadding=0>");
														indent();
														{
															iwl("<tr style=\"height:100%\" valign=\"top\">");
															indent();
															{
																iwl("<td style=\"height:100%\" >");
																indent();
																{
																	// The items table takes the selected group's
																	// resolved class name, which the style's own
																	// CssClass replaces when it has one. Inline styles
																	// from that style are written only in that case or
																	// in the designer.
																	clas = ResolveGroupStyleClassName(rp.Groups[rp.SelectedGroup]);
																	
																	Style s = ResolveGroupStyle(rp.Groups[rp.SelectedGroup]);
																	
																	if(HasCssClass(s))
																	{
																		clas = s.CssClass;
																	}
																	
																	iw("<table id='" + LBarID + "_Items' " + (clas != null && clas.Length > 0?"class=" + clas:"") + " style=\"");
																	if(HasCssClass(s) || (rp.UltraWebListbar.Site != null && rp.UltraWebListbar.Site.DesignMode))
																	{
																		w(writeStyles(s, "") + ";");
																	}
																	w("height:100%;width:100%;\" cellspacing=0 cellpadding=0>\n");
																	indent();
																	iwl("<tr style=\"height:100%\" valign=\"top\">");
																	indent();
																	iwl("<td style=\"height:100%\">");
																	indent();
																	{

																		// Item panels for all groups are written;
																		// RenderItems marks only the selected group's panel
																		// as displayed.
																		for(int i = 0;i<rp.Groups.Count;i++)
																		{
																			RenderItems(rp.Groups[i]);
																		}
																		outdent();
																		iwl("");
																		outdent();
																		iwl("");
																		outdent();
																		iwl("</table>");
																		outdent();
																		iwl("");
																		outdent();
																		iwl("");
																		outdent();
																		iwl("</table>");
																		outdent();
																		iwl("");
																		outdent();
																		iwl("");
																		//bottom groups
																		{
																			// The bottom row is hidden when the selected group
																			// is the last one. For example, with 3 groups and
																			// SelectedGroup 2, 2 + 1 == 3 gives none, while
																			// SelectedGroup 0 shows the row; with no groups it
																			// stays none.
																			string sty = "none";
																			if(rp.Groups.Count > 0)
																			{
																				sty = rp.serverListbar.SelectedGroup + 1 == rp.Groups.Count?"none":"''";
																			}
																			iwl("<tr id=\"" + LBarID + "_BotGroup\" style=\"display:" + sty + "\" valign=\"bottom\">");
																			indent();
																			{
																				iwl("<td style=\"width:100%\" valign=\"bottom\">");
																				indent();
																				{
																					iwl("<table border=\"0\" style=\"width:100%;\" cellpadding=0 cellspacing=0>");
																					indent();
																					{
																						// Every group also gets a bottom row, so each group
																						// has both an _top and a _bottom header, and the
																						// selected group determines which one is displayed.
																						for(int i = 0;i<rp.Groups.Count;i++)
																						{
																							RenderGroup("bottom", rp.Groups[i]);
																						}
																						iwl("</table>");
																						outdent();
																						iwl("");
																						outdent();
																						iwl("");
																						outdent();
																						iwl("</table>");
																						outdent();
																						iwl("");
																						outdent();
																						iwl("");
																						outdent();
																						iwl("</table>");
																						outdent();
																						iwl("");
																						{
																							//iframe
																							{
																								if(rp.BarWidth != new Unit("100%"))
																								{
																									iwl("<td valign=top style=\"width:100%;height:" + rp.UltraWebListbar.Height + ";\">");
																									indent();
																									string passDown = "";
																									// The iframe starts at the selected item's TargetUrl
																									// only when that item targets the default inner
																									// frame; otherwise, or with no selected item, src is
																									// empty.
																									if(rp.SelectedItem != null)
																									{
																										string targ = rp.SelectedItem.TargetFrame;
																										if(targ == null || targ.Length <= 0 || targ == "default")
																										{
																											passDown = rp.UltraWebListbar.SelectedItem.TargetUrl;
																										}
																									}
																									iwl("<iframe id=\"" + LBarID + "_InnerFrame\" src='" + passDown + "' width=\"100%\" height=\"100%\"></IFRAME>");
																									outdent();
																									iwl("");
																								}
																								iwl("");
																								outdent();
																								iwl("</table>");
																								writeAttributes();
																							}
																						}
																					}
																				}
																			}
																		}
																	}
																}
															}
														}
													}
												}
											}
										}
									}
								}
							}
						}
					}
				}
			}
		}

        internal void writeAttributes()
        {
        }
		/// <summary>
		/// Writes one header row for a group at pos "top" or "bottom". Top rows are displayed for
		/// groups up to and including SelectedGroup, and bottom rows for those after it. For
		/// example, with SelectedGroup 1 and groups 0 to 2, top rows 0 and 1 and bottom row 2 are
		/// visible.
		/// </summary>
		protected override void RenderGroup(string pos, Group group)
		{
			bool isVis = false;
			int index = 0;
			index = rp.Groups.index(group);
			string display = "display:none;";
			Style s = null;
			string clas = "";
			if(index <= rp.UltraWebListbar.SelectedGroup)
			{
				if(pos == "top")
				{
					display = "display:'';";
					isVis = true;
				}
			}
			else if(pos == "bottom")
			{
				display = "display:'';";
				isVis = true;
			}
			indent();

			// Only the selected group's top row uses the Selected button style; bottom rows and
			// the other groups use Default. A style with its own CssClass overrides the resolved
			// class name.
			if(rp.UltraWebListbar.SelectedGroup != index || pos == "bottom")
			{
				s = ResolveGroupButtonStyle(group, StyleType.Default);
				clas = ResolveGroupButtonStyleClassName(index, StyleType.Default);
				if(HasCssClass(s))
				{
					clas = s.CssClass;
				}
			}
			else
			{
				s = ResolveGroupButtonStyle(group, StyleType.Selected);
                clas = ResolveGroupButtonStyleClassName(index, StyleType.Selected);
				if(HasCssClass(s))
				{
					clas = s.CssClass;
				}
			}
			iw("<tr");
			if(!group.Enabled)
			{
				w(" disabled");
			}
			w(" style=\"" + display + "\" id=\"" + LBarID + "_" + group.ID + "_" + pos + "");w("");
			wl();
			iwl("<td id=\"" + LBarID + "_" + group.ID + "_" + pos + "\"");
			// In the designer or with a CSS class, the full inline style is written, and in design
			// mode rows that should not show are also hidden. Otherwise only the style's height
			// and full width are set.
			if((rp.UltraWebListbar.Site != null && rp.UltraWebListbar.Site.DesignMode) || HasCssClass(s))
			{
				iwl(" style=\"" + writeStyles(s, "") + (DesignMode?(!isVis?"display:none;":""):"") + "\"");
			}
			else
			{
				iwl("style=\"height:" + s.Height + ";width:100%;\"");
			}
			// An access key is written only for IE and a single-character key, upper-cased with
			// the invariant culture so the output does not depend on the server's locale.
			if( IsIE && group.AccessKey.Length == 1 )
			{
				w(" accesskey=\"" + group.AccessKey.ToUpper(CultureInfo.InvariantCulture) + "\"" );
			}

			w(" class=\"" + clas + "\" " + "align=\"" + group.TextAlign + "\">");
			wl();
			string noWrap = "";
			// The text div id inserts _text_ before the position, alongside the row and cell ids
			// built from LBarID, the group ID and pos.
			iwl("<div id=\"" + LBarID + "_" + group.ID + "_text_" + pos + "\" " + (rp.UltraWebListbar.NoWrap ? "nowrap" : "") + " " + noWrap + " >");
			iwl(FilterText(group.Text, group.AccessKey));
			iwl("</div>");
			iwl("");
			outdent();
		}
		/// <summary>
		/// Writes one scrollable div per group with id LBarID_Items_groupIndex; only the selected
		/// group's div is displayed.
		/// </summary>
		protected override void RenderItems(Group group)
		{
			Items items = group.Items;
			int index = 0;
			index = rp.Groups.index(group);
			string display = "display:none;";
			if(rp.UltraWebListbar.SelectedGroup == index)
			{
				display = "display: \"\";";
			}
				
			Unit width = Unit.Percentage(100);
			Unit myWidth = rp.BarWidth;
			// Width defaults to 100%. When BarWidth is exactly 100%, the group control's width is
			// used instead if it is set, so 200px gives a 200px div.
			if(myWidth.Type == UnitType.Percentage && myWidth.Value.Equals(100))
			{
				myWidth = group.Control.Width;
				if(!myWidth.IsEmpty)
				{
					width = group.Control.Width;
				}
			}
			iw("<div " + (group.Enabled ? "" : "disabled") + " style='overflow:auto;width:" + width.ToString() + ";height:100%;" + display + "' id=\"" + LBarID + "_Items_" + rp.Groups.index(group) + "\" ");
			// A group with a template renders its template controls instead of its items. In the
			// designer, a group with a user-control URL shows a placeholder box naming that URL
			// instead.
			if(group.Template != null && group.templateGroup != null)
			{
				w(">");
				if(group.UserControlUrl != null && group.UserControlUrl.Length > 0 && rp.UltraWebListbar.Site != null && rp.UltraWebListbar.Site.DesignMode)
				{
					iwl("<div style=\"height:100%;width:100%;background-color:" + ColorTranslator.ToHtml(SystemColors.Control) + ";borderstyle:outset;borderwidth:2px;font-size:xxsmall;\">UserControl - " + group.UserControlUrl + "</div>");
				}
				else
				{
					group.templateGroup.RenderControl(this.o);
				}
			}
			else
			{
				w(">");
				for(int i = 0;i<items.Count;i++)
				{
					RenderItem(index, items[i]);
				}
			}
			iwl("</div>");
		}
	}
}
