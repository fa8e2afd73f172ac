/*
 * Turns a toolbar's render properties into up-level HTML, CSS and client script. RenderItems calls
 * StartRender, which drives the work. It writes a style block and a hidden field, then opens a div
 * and a fixed-layout table with a colgroup. Each item goes to a per-type Render method that writes
 * its table cell. Last, it registers a startup script whose arguments RenderInitScriptArguments
 * builds from RenderItemProps. Output goes through the base class writers (w, wl, iw, iwl), with
 * indent and outdent tracking nesting, and most methods read shared state from the rp field.
 * Throughout, rp.tbar.IsAppStyling decides whether classes come from the toolbar's own style
 * objects or from stylesheet class names.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Runtime.InteropServices;
using System.Security;
using System.Security.Permissions;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Drawing;
using System.Drawing.Design;
using System.Globalization;
using System.Resources;
using System.Text;
using Infragistics.WebUI.Shared;

namespace Infragistics.WebUI.UltraWebToolbar
{
	/// <summary>
	/// Renders up level controls' html.
	/// </summary>
	public class RenderUpLevelToolBar : ToolBarRendererBase
	{
		/// <summary>
		/// Reset to zero by StartRender before each pass over the items.
		/// </summary>
		private int regions = 0;
		/// <summary>
		/// Added to button, label and separator-image cells and to the button group div, so that a
		/// text selection started inside them is cancelled by the browser.
		/// </summary>
		private string cancelSelection = "onselectstart='javascript:{return false;}'";

		#region Constructors ................................................... 

		/// <summary>
		/// Creates a new renderer.
		/// </summary>
		public RenderUpLevelToolBar()
		{}

		/// <summary>
		/// Passes props to the base constructor and also stores it in rp, which the render methods
		/// below read.
		/// </summary>
		public RenderUpLevelToolBar( RenderProps props ):base( props )
		{
			// set the props
			//
			rp = props;
		}

		#endregion Constructors ................................................ 

		/// <summary>
		/// Builds a style element with one rule for each toolbar-level style that has no CssClass
		/// of its own, followed by each item's rules. Selectors are either names from the
		/// Get*StyleClsName methods or the client id plus a suffix (btn, sep, lbl, txt), the same
		/// suffixes that RenderButton, RenderSeparator, RenderLabel and RenderTextBox append to
		/// element classes. For example, with ClientID "tb1" and a non-empty ButtonStyle, a
		/// ".tb1btn { ... }" rule is written.
		/// </summary>
		internal string WriteCssStyles()
		{
			string root;

			// Resolved once and passed to every writeStyles call, so background image urls in all
			// rules share the same root.
			root = Infragistics.WebUI.Shared.Util.ClientScript.ResolveImageDirectory( rp.ImageDirectory, rp.tbar );

			StringBuilder builder = new StringBuilder( 128 );
			builder.Append( "\r\n" );
			builder.Append( "<style type='text/css'>\r\n" );

			// A rule is written only when DefaultStyle has no CssClass; when it has one, that
			// class styles the element instead.
			if (rp.tbar.DefaultStyle.CssClass == null || rp.tbar.DefaultStyle.CssClass.Length <= 0)
			{
				// Set css to empty since DefaultStyle has the css apply to root, not to control style.
				string cstyle = rp.tbar.DefaultStyle.CssClass;
				// CssClass is blanked before IsEmpty so that the test looks only at the other
				// style values. The saved value is put back only when a rule is written, so an
				// empty style is left with String.Empty here.
				rp.tbar.DefaultStyle.CssClass = String.Empty;

				if( !rp.tbar.DefaultStyle.IsEmpty() )
				{
					rp.tbar.DefaultStyle.CssClass = cstyle;

					builder.Append( "." + rp.tbar.GetDefStyleClsName() + "\r\n" );
					builder.Append( "{\r\n" );
					builder.Append( writeStyles( rp.tbar.DefaultStyle, "\r\n", root ) );
					builder.Append( "}\r\n" );
				}
			}

			// Same save, test and restore pattern as the default style, with the rule named after
			// the client id plus "btn".
			if (rp.tbar.ButtonStyle.CssClass == null || rp.tbar.ButtonStyle.CssClass.Length <= 0)
			{
				// Set css to empty since ButtonStyle has the css apply to a[igtxt], etc
				string cstyle = rp.tbar.ButtonStyle.CssClass;
				rp.tbar.ButtonStyle.CssClass = String.Empty;

				if( !rp.tbar.ButtonStyle.IsEmpty() )
				{
					rp.tbar.ButtonStyle.CssClass = cstyle;

					builder.Append( "\r\n" );
					builder.Append( "." + rp.tbar.ClientID + "btn\r\n" );
					builder.Append( "{\r\n" );
					builder.Append( writeStyles( rp.tbar.ButtonStyle, "\r\n", root ) );
					builder.Append( "}\r\n" );
				}
			}
			// Separator rule is named client id plus "sep", the class RenderSeparator appends when
			// app styling is off.
			if (rp.tbar.SeparatorStyle.CssClass == null || rp.tbar.SeparatorStyle.CssClass.Length <= 0)
			{
				// Set css to empty since SeparatorStyle has the css apply to td, with some other styles
				string cstyle = rp.tbar.SeparatorStyle.CssClass;
				rp.tbar.SeparatorStyle.CssClass = String.Empty;

				if( !rp.tbar.SeparatorStyle.IsEmpty() )
				{
					rp.tbar.SeparatorStyle.CssClass = cstyle;

					builder.Append( "\r\n" );
					builder.Append( "." + rp.tbar.ClientID + "sep\r\n" );
					builder.Append( "{\r\n" );
					builder.Append( writeStyles( rp.tbar.SeparatorStyle, "\r\n", root ) );
					builder.Append( "}\r\n" );
				}
			}
			// Label rule is named client id plus "lbl", matching RenderLabel.
			if (rp.tbar.LabelStyle.CssClass == null || rp.tbar.LabelStyle.CssClass.Length <= 0)
			{
				// Set css to empty since LabelStyle has the css apply to td, with some other styles
				string cstyle = rp.tbar.LabelStyle.CssClass;
				rp.tbar.LabelStyle.CssClass = String.Empty;

				if( !rp.tbar.LabelStyle.IsEmpty() )
				{
					rp.tbar.LabelStyle.CssClass = cstyle;

					builder.Append( "\r\n" );
					builder.Append( "." + rp.tbar.ClientID + "lbl\r\n" );
					builder.Append( "{\r\n" );
					builder.Append( writeStyles( rp.tbar.LabelStyle, "\r\n", root ) );
					builder.Append( "}\r\n" );
				}
			}
			// Text box rule is named client id plus "txt", matching RenderTextBox.
			if (rp.tbar.TextBoxStyle.CssClass == null || rp.tbar.TextBoxStyle.CssClass.Length <= 0)
			{
				// Set css to empty since TextBoxStyle has the css on the input element
				string cstyle = rp.tbar.TextBoxStyle.CssClass;
				rp.tbar.TextBoxStyle.CssClass = String.Empty;

				if( !rp.tbar.TextBoxStyle.IsEmpty() )
				{
					rp.tbar.TextBoxStyle.CssClass = cstyle;

					builder.Append( "\r\n" );
					builder.Append( "." + rp.tbar.ClientID + "txt\r\n" );
					builder.Append( "{\r\n" );
					builder.Append( writeStyles( rp.tbar.TextBoxStyle, "\r\n", root ) );
					builder.Append( "}\r\n" );
				}
			}
			if ( rp.tbar.SelectedStyle.CssClass == null || rp.tbar.SelectedStyle.CssClass.Length <= 0 )
			{
				// Set css to empty since SelectedStyle has the css apply to the td itself
				string cstyle = rp.tbar.SelectedStyle.CssClass;
				rp.tbar.SelectedStyle.CssClass = String.Empty;

				if( !rp.tbar.SelectedStyle.IsEmpty() )
				{
					rp.tbar.SelectedStyle.CssClass = cstyle;

					builder.Append( "\r\n" );
					builder.Append( "." + rp.tbar.GetSelStyleClsName() + "\r\n" );
					builder.Append( "{\r\n" );
					// The emptiness test uses the plain SelectedStyle, but the rule body comes
					// from SelectedStyleMerged.
					builder.Append( writeStyles( rp.tbar.SelectedStyleMerged, "\r\n", root ) );
					builder.Append( "}\r\n" );
				}
			}
			if ( rp.tbar.HoverStyle.CssClass == null || rp.tbar.HoverStyle.CssClass.Length <= 0 )
			{
				// Set css to empty since HoverStyle has the css apply to the td itself
				string cstyle = rp.tbar.HoverStyle.CssClass;
				rp.tbar.HoverStyle.CssClass = String.Empty;

				if( !rp.tbar.HoverStyle.IsEmpty() )
				{
					rp.tbar.HoverStyle.CssClass = cstyle;

					builder.Append( "\r\n" );
					builder.Append( "." + rp.tbar.GetHovStyleClsName() + "\r\n" );
					builder.Append( "{\r\n" );
					// As with the selected rule, the test uses HoverStyle while the body is
					// written from HoverStyleMerged.
					builder.Append( writeStyles( rp.tbar.HoverStyleMerged, "\r\n", root ) );
					builder.Append( "}\r\n" );
				}
			}

			// Iterate through items, requesting each write out its styles. We call specific methods on TBarButton and
			// TBButtonGroup because writeStyles is internal to the UltraWebToolbar assembly.
			//
			for (int i = 0; i < rp.Items.Count; i++)
			{
				// Entries that are not TBObject contribute no rules.
				TBObject Item = rp.Items[i] as TBObject;

				if (Item != null)
				{
					// The flag is raised only around the WriteStyles call and lowered right after,
					// so later class-name lookups on the item during the same render see it
					// cleared again.
					Item.dontMergeDefaultClsName = true;
					builder.Append( Item.WriteStyles(this, "\r\n") );
					Item.dontMergeDefaultClsName = false;
				}
			}

			// The closing tag is written even when no rule was added, so an empty style element is
			// still valid markup.
			builder.Append( "</style>\r\n" );

			return builder.ToString();
		}

		/// <summary>
		/// False for null, empty, or "none" in any letter case, true otherwise; for example "NONE"
		/// gives false and "igBtn" gives true.
		/// </summary>
		private bool classIsReal( string clsname )
		{
			return clsname != null && clsname.Length > 0 
				&& String.Compare( clsname, "none", true, CultureInfo.CurrentCulture ) != 0;
		}

		/// <summary>
		/// Same test as classIsReal, but usable from the static RenderItemProps when the caller
		/// supplies no delegate.
		/// </summary>
		private static bool classIsRealStatic( string clsname )
		{
			return clsname != null && clsname.Length > 0
				&& String.Compare(clsname, "none", true, CultureInfo.CurrentCulture) != 0;
		}

		#region Rendering

		#region Change event

		// Define the Change event handler.

		public event EventHandler Change;

		/// <summary>
		/// Raises Change only when at least one handler is attached.
		/// </summary>
		protected void OnChange(EventArgs e)
		{
			if (Change != null)
				Change(this, e);
		}
		#endregion Change event

        #region Event Handling

        #region TextBox Events

        /// <summary>
        /// Forwards a text box change as this renderer's Change event with empty arguments.
        /// </summary>
        private void TextBox_Change(Object sender, EventArgs e)
		{
			OnChange(EventArgs.Empty);
		}  

		#endregion TextBox Events

		#endregion Event Handling

		/// <summary>
		/// Emits only the script include tag for rp.JavaScriptFileName; the per-toolbar start-up
		/// script comes from EmitJavaScript.
		/// </summary>
		public override string RenderGeneralJavaScript()
		{
			StringBuilder sb = new StringBuilder();
			sb.Append("<script language=\"JavaScript\" src=\"");
			sb.Append(rp.JavaScriptFileName + "\"></script>\r\n");
			return sb.ToString();
		}


		/// <summary>
		/// Appends global variable declarations keyed by client id; for example, ClientID "tb1" and
		/// UniqueID "ctl00$tb1" give var tb1UniqueID = "ctl00$tb1";.
		/// </summary>
		internal void RenderSpecificJavaScript(StringBuilder s)
		{

			string cid = this.rp.tbar.ClientID;

			s.Append("\tvar " + cid + "UniqueID = \"" + rp.tbar.UniqueID + "\";\r\n");

			// The loaded-flag variable is declared only when the toolbar is overridden.
			if ( rp.tbar.IsOverriden )
			{
				s.Append("\tvar g" + cid + "IsLoaded=false;\r\n");
			} 
			
		} // RenderSpecificJavaScript  
  		  
		/// <summary>
		/// Instance shortcut that hands the static overload this renderer's classIsReal.
		/// </summary>
		private string RenderItemProps(object item, string indent)
		{
			return RenderItemProps(this.rp, new classIsRealDelegate(classIsReal), item, indent);
		}

		/// <summary>
		/// Serialises one toolbar item into a JavaScript array literal whose first element is a
		/// type code: 0 button, 1 button group, 2 custom item, 3 separator, 4 text box, 5 label.
		/// The client reads these arrays by position, so the order and count of elements within
		/// each kind must stay as written. An object matching none of the kinds yields an empty
		/// string.
		/// </summary>
		internal static string RenderItemProps(RenderProps rp, classIsRealDelegate classIsReal, object item, string indent)
		{		
			bool IsOverriden = rp.tbar.IsOverriden;
			StringBuilder itemB = new StringBuilder( 256 );

			// A null delegate falls back to the static test, so callers without an instance still
			// get the "none" rule.
			if (classIsReal == null)
			{
				classIsReal = new classIsRealDelegate(classIsRealStatic);
			}

			if (item is TBObject)
			{
				TBObject tb_obj = (TBObject)item;

				////
				// ButtonGroup
				//
				if ( tb_obj is TBButtonGroup )
				{
					TBButtonGroup bg = (TBButtonGroup)tb_obj;
					// Group array layout: 1, then each button's array followed by a comma, then
					// the selected button's element id or null, whether a selection exists, the
					// key, and the tag.
					itemB.Append(indent + "[1,"); //internal field. 
					itemB.Append("\r\n");

					//put in the buttons
					//
					int i;
					for( i = 0 ; i < bg.Buttons.Count ; i ++)
					{
						// Buttons are serialised by recursing into this same method with the same
						// indent, so each entry is a full type 0 array.
						itemB.Append( (RenderItemProps( rp, classIsReal, bg.Buttons[i], indent )) );
						//Always append a comma, even when the button is not visible.
						//otherwise the indexes off.
						//
						itemB.Append(",");
						itemB.Append("\r\n");
					}

					//put in the selected index.
					//	
					TBarButton sel = bg.SelectedButton;
					// The selected id is ClientID_buttonID, for example "tb1_Bold", which is the
					// same id RenderButton gives the button's td.
					itemB.Append( indent + ( sel == null ? "null" : "\"" + rp.tbar.ClientID + "_" + sel.ID + "\"" ) +",");
					// Lower-cased so that the boolean reads as a JavaScript literal true or false.
					itemB.Append( (sel != null).ToString().ToLower() );

					// add the key
					itemB.Append(',');
					itemB.Append( bg.Key != null ? string.Format("\"{0}\"", bg.Key ) : "\"\"");

					// Add the tag
					itemB.Append(',');
					// For a group, any non-null tag is written through ToString; other kinds write
					// the tag only when it is a string.
					itemB.Append( bg.Tag != null ? string.Format("\"{0}\"", bg.Tag.ToString()) : "\"\"");

					itemB.Append("\r\n");
					itemB.Append( indent + "]");
				}
				/// 
				// Button
				//
				else if ( item is TBarButton )
				{
					TBarButton btn = (TBarButton)tb_obj;
					// Button array layout: type, selected, enabled, toggle, three class names,
					// four image urls, autopostback, trigger mode, key, tag, visible, optional
					// name/value pairs, and a closing empty string.
					itemB.Append( indent + "[0," );
					itemB.Append( btn.Selected.ToString().ToLower() + "," );
					itemB.Append( btn.Enabled.ToString().ToLower() + "," );
					itemB.Append( btn.ToggleButton.ToString().ToLower() +"," );

					
					#region Styles and Css

					//	we need styles for it all.
					//
					if ( rp.tbar.IsAppStyling )
					{
						// With app styling, stylesheet class names are written as they are; a null
						// name is left out rather than written as an empty string.
						string btnclstr;
					
						btnclstr = btn.DefaultClassName;
						if ( btnclstr != null ) //valid class, write it.
							itemB.Append( "\"" + btnclstr + "\"," );
					
						btnclstr = btn.HoverClassName;
						if ( btnclstr != null ) //valid class, write it.
							itemB.Append( "\"" + btnclstr + "\"," );
					
						btnclstr = btn.SelectedClassName;
						if ( btnclstr != null ) //valid class, write it.
							itemB.Append( "\"" + btnclstr + "\"," );
					}
					else
					{
						// NonDefault Styling:
						//=====================
						
						// The whole rigamarole here is because we can have ItemHover and ButtonHover, etc., but
						// they're displayed in the same place and use the same image

						string def = ((TBObject)item).GetDefStyleClsName();
						// The default class becomes the item's class plus ButtonStyle.CssClass
						// when the class is real, otherwise an empty string.
						if ( classIsReal( def ) )
						{	string mine = rp.tbar.ButtonStyle.CssClass;
							if ( mine != null && mine.Length > 0 )
								def = String.Format( "{0} {1}", def, mine );
						}
						else
							def = String.Empty;
						
						// Next, the client-id "btn" class is added when ButtonStyle has values
						// besides its CssClass. Since def is never null here, an unreal class
						// gives a leading space, for example " tb1btn". A real class "igBtn" with
						// CssClass "x" gives "igBtn x tb1btn".
						if ( !rp.tbar.ButtonStyle.IsEmpty( false ) )
						{	if (def != null)
								def = String.Format( "{0} {1}", def, rp.tbar.ClientID + "btn" );
							else
								def = rp.tbar.ClientID + "btn";
						}
						itemB.Append( "\"" + def + "\"," );
		
						// The hover class is built with the same two steps as the default class.
						string hov = ((TBObject)item).GetHovStyleClsName();
						if ( classIsReal( hov ) )
						{	string mine = rp.tbar.ButtonStyle.CssClass;
							if ( mine != null && mine.Length > 0 )
								hov = String.Format( "{0} {1}", hov, mine );
						}
						else
							hov = String.Empty;
						
						if ( !rp.tbar.ButtonStyle.IsEmpty( false ) )
						{	if (hov != null)
								hov = String.Format( "{0} {1}", hov, rp.tbar.ClientID + "btn" );
							else
								hov = rp.tbar.ClientID + "btn";
						}
						itemB.Append( "\"" + hov + "\"," );

						// The selected class is built with the same two steps.
						string sel = ((TBObject)item).GetSelStyleClsName();
						if ( classIsReal( sel ) )
						{	string mine = rp.tbar.ButtonStyle.CssClass;
							if ( mine != null && mine.Length > 0 )
								sel = String.Format( "{0} {1}", sel, mine );
						}
						else
							sel = String.Empty;
						
						if ( !rp.tbar.ButtonStyle.IsEmpty( false ) )
						{	if (sel != null)
								sel = String.Format( "{0} {1}", sel, rp.tbar.ClientID + "btn" );
							else
								sel = rp.tbar.ClientID + "btn";
						}
						itemB.Append( "\"" + sel + "\"," );
					}

					#endregion Styles and Css

					#region image urls

					string  defImg,
							hovImg,
							selImg,
							disImg;
							
					// Image urls go through resolveImage with the overridden flag; a missing image
					// becomes an empty string so that its slot in the array is kept.
					defImg = ( ((TBObject)item).HasDefaultImage
						? ToolBarRendererBase.resolveImage( rp, ((TBObject)item).GetDefaultImage(), IsOverriden )
						: String.Empty );
					itemB.Append( "\"" + defImg + "\"," );

					// A toggle button without a hover image reuses the default image for hover;
					// other buttons get an empty string.
					hovImg = ((TBObject)item).HasHoverImage
						? ToolBarRendererBase.resolveImage( rp, ((TBObject)item).GetHoverImage(), IsOverriden )
						: btn.ToggleButton ? defImg : String.Empty;
					itemB.Append( "\"" + hovImg + "\"," );

					selImg = ( ((TBObject)item).HasSelectedImage
						? ToolBarRendererBase.resolveImage( rp, ((TBObject)item).GetSelectedImage(), IsOverriden)
						: String.Empty );
					itemB.Append( "\"" + selImg + "\"," );

					disImg = ( btn.HasDisabledImage
						? ToolBarRendererBase.resolveImage( rp, btn.GetDisabledImage(), IsOverriden )
						: String.Empty );
					itemB.Append( "\"" + disImg + "\"," );
			
					#endregion Image urls

					// Trigger mode follows autopostback. It is written as its enum integer only
					// for toggle buttons; every other button gets 1 in that slot.
					itemB.Append( btn.AutoPostBack.ToString().ToLower() +"," );
					// Save spaces by leaving these as the default if they're not toggle buttons
					if ( btn.ToggleButton )
						itemB.Append( ((int)btn.TargetUrlTriggerMode).ToString() + "," );
					else 
						itemB.Append( "1," );

					// add the key
					itemB.Append('"');
					// The key is written inside quotes; a null or empty key gives "".
					if ( !( tb_obj.Key == null || tb_obj.Key.Length <= 0 ) )
						itemB.Append( tb_obj.Key );
					itemB.Append("\",");

					// Add the tag
					itemB.Append('"');
					// The tag is written only when it is a string; any other tag gives "".
					if ( !( tb_obj.Tag == null || !(tb_obj.Tag is String) ) )
						itemB.Append( tb_obj.Tag.ToString() );
					itemB.Append("\",");

					// add visibility.
					itemB.Append( ((TBarButton)item).Visible ? "true," : "false," );

					#region extra button props

					// Items implementing IRenderExtraButtonProps are enumerated as alternating
					// name and value strings. Each pass reads a name, advances once, reads its
					// value, and writes "&name" lower-cased followed by the value. For example,
					// the sequence "Cmd","Save" appends "&cmd","Save",. The sequence must hold
					// name then value for every pair.
					if ( tb_obj is IRenderExtraButtonProps )
					{
						IEnumerator enumExtraProperties = ((IEnumerable)tb_obj).GetEnumerator();
						while( enumExtraProperties.MoveNext() )
						{
							string strProp = (string)enumExtraProperties.Current;
							enumExtraProperties.MoveNext();
							itemB.Append( "\"&" ).Append( strProp.ToLower() ).Append( '"' ).Append(',');
							strProp = (string)enumExtraProperties.Current;
							itemB.Append( '"' ).Append( strProp ).Append( '"' ).Append(',');
						}
					}

					#endregion extra button props

					// The closing empty string lets every extra pair end with a comma and still
					// leave a valid array.
					itemB.Append("\"\"]");
				}
				/// 
				// Separator
				//
				else if ( item is TBSeparator )
				{
					// Separator, text box and label arrays carry only type, key and a string tag;
					// a label adds its text as a fourth element.
					itemB.Append(indent + "[3,\"");

					if ( !( tb_obj.Key == null || tb_obj.Key.Length <= 0 ) )
						itemB.Append( tb_obj.Key );
					itemB.Append("\",\"");

					// Add the tag
					if ( !( tb_obj.Tag == null || !(tb_obj.Tag is String) ) )
						itemB.Append( tb_obj.Tag.ToString() );
					itemB.Append("\"]");

				}
				/// 
				// TextBox
				//
				else if ( item is TBTextBox )
				{
					itemB.Append(indent + "[4,\"");

					if ( !( tb_obj.Key == null || tb_obj.Key.Length <= 0 ) )
						itemB.Append( tb_obj.Key );
					itemB.Append("\",\"");

					// Add the tag
					if ( !( tb_obj.Tag == null || !(tb_obj.Tag is String) ) )
						itemB.Append( tb_obj.Tag.ToString() );
					itemB.Append("\"]");
				}
				/// 
				// Label
				//
				else if ( item is TBLabel )
				{
					itemB.Append(indent + "[5,\"");
					
					if ( !( tb_obj.Key == null || tb_obj.Key.Length <= 0 ) )
						itemB.Append( tb_obj.Key );
					itemB.Append("\",\"");

					// Add the tag
					if ( !( tb_obj.Tag == null || !(tb_obj.Tag is String) ) )
						itemB.Append( tb_obj.Tag.ToString() );
					// Only the label kind carries its display text to the client.
					itemB.Append("\",\"" + ((TBLabel)tb_obj).Text + "\"");
					
					itemB.Append("]");        
				}
			}

			/// 
			// Buttonspacer
			//
			if ( item is TBCustom )
			{
				// This test sits outside the TBObject branch, so it applies to any TBCustom passed
				// in.
				TBCustom it = (TBCustom)item;
				itemB.Append(indent + "[2,\"");

				if ( !( it.Key == null || it.Key.Length <= 0 ) )
					itemB.Append( it.Key );
				itemB.Append("\",\"");

				// Add the tag
				if ( !( it.Tag == null || !(it.Tag is String) ) )
					itemB.Append( it.Tag.ToString() );
				itemB.Append("\"]");
			}

			return itemB.ToString();
		}

		/// <summary>
		/// Public entry point: renders rp.items through StartRender.
		/// </summary>
		public override void RenderItems()
		{
			StartRender( this.rp.items );
		}

		/// <summary>
		/// Writes a td holding an input (text or password) or a textarea for the text box at index
		/// i. TextBoxStyle.CssClass is appended to the class, and when app styling is off the
		/// client-id "txt" class is appended as well, matching WriteCssStyles.
		/// </summary>
		internal void RenderTextBox(Items bt, int i)
		{
			TBTextBox toolbar = (TBTextBox)bt[i];

			string cssClass;

			// Allow no class to be applied to a given item when accessing
			// the toolbar from the App Stylesheets.
			//
			cssClass = ( rp.tbar.IsAppStyling ? 
				( toolbar.DefaultClassName == null ? "none" : toolbar.DefaultClassName ) :
				toolbar.GetDefStyleClsName() );

			string controlStyle = rp.tbar.TextBoxStyle.CssClass;
			if (controlStyle != null && controlStyle.Length > 0)
				cssClass = string.Format("{0} {1}", cssClass, controlStyle);

            // For example, class "igTxt", an empty TextBoxStyle.CssClass and ClientID "tb1" give
            // "igTxt tb1txt".
            if ( !rp.tbar.IsAppStyling ) // NonAppStyling
			{
				if ( cssClass != null && cssClass.Length > 0 )
					cssClass = string.Format("{0} {1}", cssClass, rp.tbar.ClientID + "txt");
				else
					cssClass = rp.tbar.ClientID + "txt";
			}

			// A collapsible width is used for both the cell and the input; otherwise the cell is
			// written plainly and the input fills it at 100%.
			Unit mywidth = GetCollapsableWidth( toolbar.DefaultStyle, toolbar.ToolBar.DefaultStyle );
			if ( mywidth != Unit.Empty )
			{      
				iwl( "<td style=\"width:" + mywidth + ";" + "\">" );
			}
			else
			{
				// For IE with an XHTML 1.0 transitional doctype, the cell's left and right padding
				// equal the item's horizontal padding plus its border width. For example, padding
				// 3 and 3 with border 1 gives 7px on each side. With a default style that sums to
				// 0, 6px is used; without a default style the padding stays 0px.
				if ( rp.IsIE && toolbar.ToolBar.DocumentType == RenderDtdType.Xhtml10Transitional )
				{
					Unit extrapadding = Unit.Pixel( 0 );
					if ( toolbar.HasDefaultStyle )
					{
						if( ! toolbar.DefaultStyle.Padding.IsEmpty() )
						{	extrapadding = 
								Unit.Pixel( 
								( (int)toolbar.DefaultStyle.Padding.Left.Value
								+ (int)toolbar.DefaultStyle.Padding.Right.Value ) );
						}
						if( ! toolbar.DefaultStyle.BorderWidth.IsEmpty )
						{	extrapadding = 
								Unit.Pixel( 
								( (int)extrapadding.Value
								+ (int)toolbar.DefaultStyle.BorderWidth.Value ) );
						}
						if( extrapadding.Value == 0 )
							extrapadding = Unit.Pixel( 6 );
					}
					this.iwl( "<td style=\"padding-left:" + extrapadding.ToString() + ";padding-right:" + extrapadding.ToString() + ";\">" );
				}
				else
				{
					iwl( "<td>" );
				}
				// Set after the cell is written, so only the input gets the 100% width.
				mywidth = new Unit( 100, UnitType.Percentage );
			}
			this.indent();
			switch (toolbar.TextMode)
			{
				case TextBoxMode.MultiLine:
					this.iw( "<textarea" );
					break;
				case TextBoxMode.Password:
				case TextBoxMode.SingleLine:
					if ( TextBoxMode.Password == toolbar.TextMode )
						this.iw( "<input type=\"password\"" );
					else
						this.iw( "<input type=\"text\"" );

					// maxlength is written only for a positive MaxLength; 0 means no limit.
					if ( toolbar.MaxLength > 0 )
						w( " maxlength=\"" + toolbar.MaxLength + "\"" );
				
					// Needed in order to make firefox focus on the textbox
					if ( rp.IsFirefox )
						w(" onmousedown=\"javascript:focus();\"");
					break;
			}
			// id and name are both ClientID_ID, for example "tb1_Search", so the field posts under
			// the same name as its element id.
			this.w( " id=\"" + rp.tbar.ClientID + "_" + toolbar.ID + "\"");
			this.w( " name=\"" + rp.tbar.ClientID + "_" + toolbar.ID + "\"");

			// "none" in any letter case suppresses the class attribute.
			if ( String.Compare( cssClass, "NONE", true, CultureInfo.CurrentCulture ) != 0 )
				w( " class=\"" + cssClass + "\"" );
			w( " style=\"width:" + mywidth + ";\"" );

			// A TabIndex0 of -1 or lower writes no tabindex.
			int tabInd = toolbar.TabIndex0;
			if (tabInd > -1)
			{
				w(" tabindex=\"");
				w(tabInd.ToString());
				w("\"");
			}     
			
			// The access key is written only for a single character and only when rp.IsIE,
			// upper-cased; for example "s" becomes accesskey="S".
			string akey = toolbar.AccessKey;
			if (akey.Length == 1)
			{
				if (rp.IsIE)
				{
					w(" accesskey=\"");
					w(akey.ToUpper(CultureInfo.InvariantCulture));
					w("\"");     
				}    			
			}
			
			string tooltip = toolbar.ToolTip;
			if ( tooltip == null )
				tooltip = string.Empty;

			// With Section 508 on and no tooltip, a resource string is used, with fixed text as
			// the fallback when the resource is missing.
			if ( tooltip.Length== 0 && rp.Section508Compliant )
			{
				try {
					tooltip = SR.GetString("Section508Compliant_Text");

					if ( tooltip == null )
						tooltip = string.Empty;
				}
				catch ( MissingManifestResourceException )
				{
					tooltip = "Text field";
				}
			}
			if( tooltip.Length > 0 )
			{
				// Only double quotes are escaped, which keeps the attribute value closed.
				tooltip = this.ToElementValue( tooltip );
				w( " title=\"" );
				w( tooltip );
				w( "\"" );
			}
			// alt is written whenever Section 508 is on, even when the tooltip is empty.
			if ( this.rp.Section508Compliant )
			{
				this.w( " alt=\""); // note: all imgs use alt rather than title, so textboxes should do so too
				this.w( tooltip );
				this.w( "\"");
			}

			// Single-line and password inputs carry the text in value with quotes escaped;
			// multi-line text is written after the tag, HTML-encoded.
			if( toolbar.Text != null && toolbar.TextMode != TextBoxMode.MultiLine )
			{
				this.w(" value=\"" + toolbar.Text.Replace("\"", "&quot;") + "\"");
			}
			// A disabled toolbar makes the field readonly rather than disabled.
			if( ! rp.tbar.Enabled ){
				this.w(" readonly");
			}
			this.w(" />");
			if( toolbar.TextMode == TextBoxMode.MultiLine )
			{
				this.wl(HttpUtility.HtmlEncode(toolbar.Text) + "</textarea>");
			}


			this.wl("");
			this.outdent();
			this.iwl("");			      
		}

		/// <summary>
		/// Escapes the five characters that can break a quoted attribute. &amp; is replaced first
		/// so that the entities added by the later replacements are not escaped again. Null gives
		/// an empty string. For example, Tom &amp; "Jo" becomes Tom &amp;#38; &amp;#34;Jo&amp;#34;.
		/// </summary>
		private string GetAttributeText(string unescapedStr)
		{
			string escapedStr =  (unescapedStr == null) 
				? String.Empty 
				: unescapedStr
					.Replace("&", "&#38;")
					.Replace("\"", "&#34;")
					.Replace("'", "&#39;")
					.Replace("<", "&#60;")
					.Replace(">", "&#62;");

			return escapedStr;
		}

		/// <summary>
		/// Writes the td for one button: class, mouse handlers, optional link attributes and title,
		/// then the image and the text, optionally wrapped in an anchor.
		/// </summary>
		internal void RenderButton( TBarButton button, int index )
		{
			// This work here for the class name is so we can specify ItemHover and ButtonHover, etc. and
			// still have them both map to the same image and navigationImage

			bool boolAppStyling = rp.tbar.IsAppStyling;

			// App styling takes stylesheet class names; otherwise the item's style class names are
			// used. ButtonStyle.CssClass, and then the client-id "btn" class when app styling is
			// off, are appended to each non-null name. For example, "igB" with CssClass "x" on tb1
			// gives "igB x tb1btn".
			string buttonClass = boolAppStyling ? button.DefaultClassName : button.GetDefStyleClsName();
			string selClass = boolAppStyling ? button.SelectedClassName : button.GetSelStyleClsName();
            if (buttonClass != null)
            {
                string controlStyle = rp.tbar.ButtonStyle.CssClass;
                if (controlStyle != null && controlStyle.Length > 0)
                    buttonClass = string.Format("{0} {1}", buttonClass, controlStyle);

            }


            if ( !boolAppStyling && buttonClass != null )
				buttonClass = String.Format( "{0} {1}", buttonClass, rp.tbar.ClientID + "btn" );

			if ( selClass != null )
            {
                string controlStyle = rp.tbar.ButtonStyle.CssClass;
                if (controlStyle != null && controlStyle.Length > 0)
                    selClass = string.Format("{0} {1}", selClass, controlStyle);

            }

			if ( !boolAppStyling && selClass != null )
				selClass = String.Format( "{0} {1}", selClass, rp.tbar.ClientID + "btn" );


            string clientID = rp.tbar.ClientID;
			bool selected = button.Selected;			
			bool enabled = button.Enabled;

			// The selected image applies only to an enabled, selected button that has one; the
			// disabled image applies only to a disabled button that has one set.
			bool rollOverImage = enabled && selected != false && button.HasSelectedImage;
			bool disabledImage = !enabled && button.DisabledImage != null && button.DisabledImage.Length > 0;

            string buttonText = button.Text;
            bool buttonTextHasContents = buttonText != null && buttonText.Length > 0;

			bool buttonTargetUrlHasContents = button.TargetURL != null && button.TargetURL.Length > 0;

			bool isButtonGroupButton = ( button.Parent is TBButtonGroup );

			// An enabled, selected button takes the selected class in place of the default, unless
			// that class is "none" in any letter case.
			if ( enabled && selected && String.Compare( selClass, "NONE", true, CultureInfo.CurrentCulture ) != 0 )
			{
				buttonClass = selClass;
			}

			// The element id ClientID_ID matches the selected id written into a group's client
			// array.
			this.iwl( "<td " + this.cancelSelection + " id=\"" + clientID + "_" + button.ID + "\"" );

			if ( !enabled )
				w(" disabled='true'");

			int tabInd = button.TabIndex0;
			if (tabInd > -1)
			{
				w(" tabIndex=\"");
				w(tabInd.ToString());
				w("\" ");
			}

            // Without anchors, the target url and frame ride on the td as igUrl and igFrame
            // attributes for the client script; with anchors they become real links further down.
            if (!rp.tbar.RenderAnchors)
			{
			    if( buttonTargetUrlHasContents )
			    {
				    this.iwl( "igUrl=\"" + button.TargetURL + "\"");
				    if( button.TargetFrame != null) 
				    {
					    this.iwl( "igFrame=\"" + button.TargetFrame + "\"");
				    }
			    }
            }

			this.iwl("onmouseover='javascript:igtbar_mouseOver(this,event,true);'");

			// Plain buttons get down, up and out handlers. Group buttons get an out handler and a
			// group down handler that carries the group's element id, and no up handler.
			if( ! isButtonGroupButton )
			{
				this.iwl("onmousedown='javascript:igtbar_mouseDown(this,event,true," + ( button.ToggleButton ? "true" : "false" ) + ");'");
				this.iwl("onmouseup='javascript:igtbar_mouseUp(this,event,true);'");
				this.iwl("onmouseout='javascript:igtbar_mouseOut(this,event,true," + ( button.ToggleButton ? "true" : "false" ) +");'");
			}
			else
			{
				this.iwl("onmouseout='javascript:igtbar_mouseOut(this,event,true," + ( button.ToggleButton ? "true" : "false" ) + ");'");
				this.iwl("onmousedown='javascript:igtbar_groupButtonDown(this,event,true,\"" + rp.tbar.ClientID + "_" + ((TBButtonGroup)button.Parent).ID + "\"," + ( button.ToggleButton ? "true" : "false" ) + ");'");
			}

			// Skipped for "none" in any letter case, so that no class attribute is emitted.
			if ( String.Compare( buttonClass, "NONE", true, CultureInfo.CurrentCulture ) != 0 )
			{
				this.w(" class=\"" + buttonClass + "\" " );
			}

			// Same access key rule as text boxes: one character, IE only, upper-cased.
			string accesskey = button.AccessKey;
			if( accesskey.Length == 1 )
			{
				if( rp.IsIE )
				{
					this.w(" accesskey=\"");
					this.w(accesskey.ToUpper(CultureInfo.InvariantCulture));
					this.w("\"");     
				}    			
			}

			string tooltip = button.ToolTip;
			if ( tooltip == null )
				tooltip = string.Empty;
			// The default tooltip wording depends on the kind of button: group button, toggle
			// button, or plain button.
			if ( tooltip.Length == 0 && rp.Section508Compliant )
			{
				try {
					tooltip = SR.GetString( isButtonGroupButton
						? "Section508Compliant_GroupButton"
						: ( button.ToggleButton 
						  ? "Section508Compliant_ToggleButton"
						  : "Section508Compliant_Button" ) );

					if ( tooltip == null )
						tooltip = string.Empty;
				}
				catch ( MissingManifestResourceException )
				{
					tooltip = isButtonGroupButton
						? "Group Button"
						: ( button.ToggleButton 
						    ? "Toggle Button"
						    : "Button");
				}
			}
			if( tooltip.Length > 0 )
			{
				tooltip = this.ToElementValue( tooltip );
				this.w(" title=\"");
				this.w( tooltip );
				this.w("\"");     
			}

			this.wl( ">" );

            // With anchors, an enabled button that has no text opens the anchor before the image,
            // so the image becomes the link. Buttons with text open their anchor around the text
            // instead.
            if (rp.tbar.RenderAnchors)
			{
			    if( buttonTargetUrlHasContents )
			    {
					// You should see an anchor no matter what, not just when we have button text.
					//
				    if ( enabled && !buttonTextHasContents)
				    {
					    this.iw( "<a href='" + button.TargetURL
						    + "' target='" + button.TargetFrame + "'" );
					    this.wl( ">");
				    }
			    }
            }
			
			// && binds before ||, so the image is written when the button is enabled and has a
			// default image, or the selected image applies, or the disabled image applies.
			if ( enabled && button.HasDefaultImage || rollOverImage || disabledImage )
			{
				StringBuilder img = new StringBuilder( 256 );
				bool overriden = rp.tbar.IsOverriden;
				img.Append("<img style='margin:0;' igimg='1' src='");
				string altText = tooltip;
				// Image source priority is the selected image, then the disabled image, then the
				// default image; the alt text comes from the same image.
				if( rollOverImage )
				{
					img.Append( this.resolveImage( button.SelectedImage, overriden ) );
					altText = button.Images.SelectedImage.AlternateText;
				}
				else if( disabledImage )
				{
					img.Append( this.resolveImage( button.DisabledImage, overriden ) ); ;
					altText = button.Images.DisabledImage.AlternateText;
				}
				else 
				{
					img.Append(this.resolveImage(button.Image, overriden));
					altText = button.Images.DefaultImage.AlternateText;
				}
				img.Append("'");

				// For Section 508, alt is empty when both the alt text and the tooltip are empty,
				// is the image's alt text when there is one, and otherwise the tooltip goes out as
				// title. igAltDef, igAltSel and igAltDis carry per-state texts; a missing selected
				// or disabled text is built by formatting a label resource with a button-kind
				// resource.
				if ( rp.Section508Compliant )
				{
					bool emptyTooltip = ( tooltip == null || tooltip.Length == 0 );

					if ( altText.Length == 0 && emptyTooltip )
						img.Append( " alt=''" );
					else if ( altText.Length > 0 )
					{
						img.Append( " alt='" );
						img.Append(GetAttributeText(altText));
						img.Append("'");
					}
					else if ( !emptyTooltip )
					{
						img.Append( " title='" );
						img.Append(GetAttributeText(tooltip));
						img.Append("'");
					}

					if (button.Images.DefaultImage.AlternateText.Length > 0)
						img.Append(string.Format(" igAltDef='{0}'", GetAttributeText(button.Images.DefaultImage.AlternateText)));

					if (button.Images.SelectedImage.AlternateText.Length > 0)
						img.Append(string.Format(" igAltSel='{0}'", GetAttributeText(button.Images.SelectedImage.AlternateText)));
					else
						img.Append(string.Format(string.Format(" igAltSel='{0}'",SR.GetString("Section508Compliant_SelectedLabel")), SR.GetString( button.ToggleButton ? "Section508Compliant_ToggleButton" : "Section508Compliant_Button")));

					if (button.Images.DisabledImage.AlternateText.Length > 0)
						img.Append(string.Format(" igAltDis='{0}'", GetAttributeText(button.Images.DisabledImage.AlternateText)));
					else
						img.Append(string.Format(string.Format(" igAltDis='{0}'", SR.GetString("Section508Compliant_DisabledLabel")), SR.GetString( button.ToggleButton ? "Section508Compliant_ToggleButton" : "Section508Compliant_Button")));
				}
				
				// The image id is ClientID_ID_img, for example "tb1_Save_img".
				img.Append( " align='" );
				img.Append( button.ImageAlign.ToString() );
				img.Append( "' id='" );
				img.Append( clientID );
				img.Append( '_' );
				img.Append( button.ID );
                img.Append("_img'");

                img.Append(" />");
				this.wl( img.ToString() );
			}
            // Text is wrapped in an anchor only when anchors are on, the button is enabled and it
            // has a url. Otherwise the text goes in a span, where FilterText may underline the
            // access key letter.
            if( buttonTextHasContents )
            {
                if (rp.tbar.RenderAnchors && enabled && buttonTargetUrlHasContents)
                {
                    this.iw("<a igtxt='1' href='" + button.TargetURL
                        + "' target='" + button.TargetFrame + "'" );
                    this.wl(">"); 
                    this.iwl(ToElementValue(buttonText));
                }
                else
                {
                    this.iw("<span igtxt='1'>");
                    // Filter for access key
                    buttonText = FilterText(buttonText, button.AccessKey);
                    this.w(ToElementValue(buttonText));
                    this.wl("</span>");
                }
            }
            // Under the enabled-and-url condition exactly one anchor was opened above, around
            // either the image or the text, and it is closed here.
            if (rp.tbar.RenderAnchors)
            {
                if (enabled && buttonTargetUrlHasContents)
                {
                    // Close the anchor written around the image or the text.
                    //
                    this.iwl("</a>");
                }
            }
			this.iwl( "" );
		}

		/// <summary>
		/// Writes the drag handle when rp.Movable: an image inside a div when MovableImageUrl is
		/// set, otherwise a small table of bordered spans forming a grip. Both versions call
		/// igtbar_pickUp with the client id on mouse down.
		/// </summary>
		internal void Draw_Move()
		{
			if( ! rp.Movable )
				return;

			if( rp.MovableImageUrl != null && rp.MovableImageUrl.Length > 0 )
			{
				this.iw( "<div style=\"cursor:default;float:left;margin-top:2;height:100%;\" onmouseup=\"javascript:igtbar_drop()\">" );
				this.iw( "<img style=\"margin:0;\" ondragstart='javascript:return(false);' onmousedown=\"javascript:igtbar_pickUp('" );
				this.w( rp.tbar.ClientID );
				this.w( "', event);\" onmouseup=\"javascript:igtbar_drop()\" ");
				// The handle image gets a resource alt text under Section 508, with fixed text
				// when the resource is missing.
				if ( rp.Section508Compliant )
				{
					string tooltip = null;
					
					try {
						tooltip = SR.GetString("Section508Compliant_Move");

						if ( tooltip == null )
							tooltip = string.Empty;
					}
					catch ( MissingManifestResourceException )
					{
						tooltip = "Drag by mouse";
					}
					
					this.w( "alt='" );
					this.w( tooltip );
					this.w( "' ");
				}
				this.w(  "src='" + this.resolveImage(rp.tbar.MovableImage) + "' />" );
				this.wl( "</div>" );
			}
			else
			{	
				// The Firefox table gets a fixed 14px width, the same width as the column
				// StartRender reserves for the handle.
				if( rp.IsFirefox )  //firefox had the ondragstart bug
					iw("<table width='14px' cellpadding='0' cellspacing='0' onmousedown=\"javascript:ToolbarSource=ig.getElementById(") ; 			
				else
					iw("<table cellpadding='0' cellspacing='0' onmousedown=\"javascript:ToolbarSource=ig.getElementById(");

				w( "'" + rp.tbar.ClientID + "'" );
				wl( ");igtbar_pickUp('" + rp.tbar.ClientID + "');\" style=\"cursor:default;margin-left:2;height:100%;\">" );
			
			
				iwl("<tr>" );
				iwl("<td><span style=\"padding:0px 1px 0px 1px;\"><span style=\"visibility:hidden;\">&#xa0;</span></span></td>");
				iwl("<td><span style=\"border-color:#ffffff;border-top-color:#ffffff;border-bottom-color:#848284; width: 2px;border-style:solid;border-top-width:1px;border-bottom-width:1px;border-width:1px;width: 1px;border-right-width:0px\"><span style=\"visibility:hidden;\">&#xa0;</span></span></td>");
				iwl("<td><span style=\"border-color: #C8D0D4;border-top-color:#ffffff; border-bottom-color: #848284; border-style:solid; border-top-width:1px;border-bottom-width:1px;border-width:1px;width: 2px;border-right-width:0px\"><span style=\"visibility:hidden;\">&#xa0;</span></span></td>");
				iwl("<td><span style=\"border-color:#848284;width:1px;border-bottom-color: #848284; border-style:solid;border-bottom-width:1px;border-right-width:1px;border-width:1px;border-top-width:1px;border-left-width:0px\"><span style=\"visibility:hidden;\">&#xa0;</span></span></td>");
				iwl("");
				iwl("</table>" );
			}
		}    

		/// <summary>
		/// Writes a td with a div around the custom item's child controls, rendered straight into
		/// the writer o. An item with no children writes nothing, just as the colgroup gives it no
		/// column.
		/// </summary>
		internal void RenderCustom(Items bt, int i)
		{
			TBCustom toolbar = (TBCustom)bt[i];
			
			if( toolbar.Children != null && toolbar.Children.Count > 0 )
			{
				this.iwl("<td>");
				this.indent();
				this.iw("<div ");
				this.wl(">");
				this.indent();
				if( toolbar.Children != null && toolbar.Children.Count > 0 )
				{					
					toolbar.RenderControl( this.o );
				}
				this.iwl("");
				this.outdent();
				this.iwl("</div>");
				this.outdent();
				this.iwl("");
			} 
		}
		/// <summary>
		/// Separator cell. The class is the stylesheet separator class or the item's class, plus
		/// SeparatorStyle.CssClass, plus the client-id "sep" class when app styling is off. For
		/// example, an empty item class with no CssClass on tb1 gives "tb1sep".
		/// </summary>
		internal void RenderSeparator(Items bt, int i)
		{
			TBSeparator Sep = (TBSeparator)bt[ i ];

			string cssClass = rp.tbar.IsAppStyling ? rp.tbar.SeparatorClassName : Sep.GetDefStyleClsName();
			string controlStyle = rp.tbar.SeparatorStyle.CssClass;
			if (controlStyle != null && controlStyle.Length > 0)
				cssClass = string.Format("{0} {1}", cssClass, controlStyle);

			if ( !rp.tbar.IsAppStyling ) // NonAppStyling
			{
				if ( cssClass != null && cssClass.Length > 0 )
					cssClass = string.Format("{0} {1}", cssClass, rp.tbar.ClientID + "sep");
				else
					cssClass = rp.tbar.ClientID + "sep"; 
			}

			iwl( "<td style=\"text-align: center; vertical-align: middle;\" " );

			// Only render a class if it's real.
			if ( classIsReal( cssClass ) )
			{	w( " class=\"" );
				w( cssClass );
				w( "\"" );
			} 
			w( string.Format(" id=\"{0}_{1}\"", this.rp.tbar.ClientID, Sep.ID ) );


			// if there isnt an image then just draw the divider | character
			//
			if ( Sep.Image == null || Sep.Image.Length == 0 )
			{
				// Without an image, a literal pipe character is the separator.
				w( ">|" );
			}
			else
			{
				string sep_image = this.resolveImage( Sep.Image, rp.tbar.IsOverriden );

				// The image variant also carries cancelSelection; its id is ClientID_ID_img.
				w( string.Format( " {0}><img src=\"{1}\" ", this.cancelSelection, sep_image ) );
				if ( rp.Section508Compliant )
				{
					string tooltip = null;
					
					try {
						tooltip = SR.GetString("Section508Compliant_Separator");

						if ( tooltip == null )
							tooltip = string.Empty;
					}
					catch ( MissingManifestResourceException )
					{
						tooltip = "Separator";
					}
					
					this.w( "alt='" );
					this.w( tooltip );
					this.w( "'" );
				}
				this.wl( " style=\"margin:0;\" id=\"" + rp.tbar.ClientID + "_" + Sep.ID + "_img\" />" );
			}
			this.iwl( "" );
		}

		/// <summary>
		/// Label cell: class, id, optional tab index and title, then an optional image followed by
		/// the text.
		/// </summary>
		internal void RenderLabel( Items bt, int i )
		{
			TBLabel toolbar = (TBLabel)bt[i];	  
	     		
			string clientID = rp.tbar.ClientID;
	     		
			string cssClass = rp.tbar.IsAppStyling ? toolbar.DefaultClassName: toolbar.GetDefStyleClsName();
			// Once the name is known to be non-null, the inner null test always succeeds, giving
			// "name [CssClass] tb1lbl" when app styling is off. A null name gets just the
			// client-id "lbl" class without app styling, and no class with it.
			if ( cssClass != null )
			{
				string controlStyle = rp.tbar.LabelStyle.CssClass;
				if (controlStyle != null && controlStyle.Length > 0)
					cssClass = string.Format("{0} {1}", cssClass, controlStyle);

                if ( !rp.tbar.IsAppStyling ) // NonAppStyling
				{
					if ( cssClass != null )
						cssClass = String.Format( "{0} {1}", cssClass, rp.tbar.ClientID + "lbl" );
					else
						cssClass = rp.tbar.ClientID + "lbl";
				}
	     		      			 
			}
			else if ( !rp.tbar.IsAppStyling )
			{
				cssClass = rp.tbar.ClientID + "lbl";
			}
	     		

			this.iwl("<td " + this.cancelSelection );
			if ( cssClass != null && cssClass.Length > 0 )
				this.iw(" class=\"" + cssClass + "\"" );
			this.iw(" id=\"" + clientID + "_" + toolbar.ID + "\" " );

			int tabInd = toolbar.TabIndex0;
			if (tabInd > -1)
			{
				w(" tabindex=\"");
				w(tabInd.ToString());
				w("\"");
			}
	     		
			string text = toolbar.Text;
	     		
			string tooltip = toolbar.ToolTip;
			if ( tooltip == null )
				tooltip = string.Empty;

			if ( text == null )
				text = string.Empty;

			// With Section 508 on and no tooltip, a resource string is used, or "Label" when the
			// resource is missing.
			if ( tooltip.Length == 0 && rp.Section508Compliant )
			{
				try {
					tooltip = SR.GetString("Section508Compliant_Label");
				}
				catch ( MissingManifestResourceException )
				{
					tooltip = "Label";
				}
			}
			if( tooltip.Length > 0 )
			{
				tooltip = this.ToElementValue( tooltip );
				this.w(" title=\"");
				this.w( tooltip );
				this.w("\"");
			}
	     		
			this.wl(">");
	     		 	
			// The image is written before the text; align is omitted for NotSet, and the id is
			// ClientID_ID_img.
			if( toolbar.Image != null && toolbar.Image.Length > 0 )
			{
				this.iw("<img style=\"margin:0;\" src=\"" + this.resolveImage( toolbar.Image, rp.tbar.IsOverriden ));
				this.w("\"");
				if (rp.Section508Compliant)
				{
					this.w(" alt=\"");
					this.w(tooltip);
					this.w("\"");
				}
				if( toolbar.ImageAlign != Align.NotSet ){
					this.w(" align=\"");
					this.w(toolbar.ImageAlign.ToString());
					this.w("\"");
				}
				this.wl(" id=\"" + clientID + "_" + toolbar.ID + "_img\"" + @"/> ");	            	
			}	
			if( text != null && text.Length > 0 )
			{
				// The text is escaped only for double quotes, through ToElementValue.
				this.iwl(this.ToElementValue(text));
			}
			this.iwl("");
		}

		/// <summary>
		/// Wraps a group's visible buttons in a div with id ClientID_groupID. Each button is
		/// written by RenderButton with its index within the group. Hidden buttons are skipped,
		/// which matches the colgroup's one column per visible group button.
		/// </summary>
		public void RenderCheckButton( Items bt, int index )
		{
			TBButtonGroup chk = (TBButtonGroup)bt[index];

			this.iwl( "<div id=\"" + rp.tbar.ClientID + "_" + chk.ID + "\" " + this.cancelSelection + " >");

			int i, 
				n = chk.Buttons.Count;
			TBarButton button;
			for( i = 0 ; i < n ; i++ )
			{
				button = chk.Buttons[i];
				if( button.Visible )
					RenderButton( button, i );
			}

			this.iwl( "</div>" );
		}

		private void RenderPreControlArea()
		{
			// The style block is written only when app styling is off; with app styling,
			// stylesheets supply the classes.
			if( ! rp.tbar.IsAppStyling )
			{
				string style = this.WriteCssStyles();
				this.iwl( style );
			} 

			// The hidden input is written only when the toolbar has no hiddenField already.
			if( rp.tbar.hiddenField == null )
			{
				// Save off selected buttons in default stylesheet & jaggy cases
				string hiddenFields = RenderHiddenFields();
				w( hiddenFields );
			}
			
			ShowTrial();

		}

		/// <summary>
		/// Returns a line break and a hidden input whose name and id are the client id plus
		/// "_hidden", for example "tb1_hidden".
		/// </summary>
		private string RenderHiddenFields()
		{
			string cid = rp.tbar.ClientID;
			StringBuilder sel = new StringBuilder();
			StringBuilder dis = new StringBuilder();
			
			for( int i = 0 ; i < rp.Items.Count ; i++ ){
				if( rp.Items[i] is TBarButton ){
					TBarButton b = (TBarButton)rp.Items[i];
					if( b.Visible ){
						if( b.Selected ){
							sel.Append( i );
							sel.Append( ';');
						}
						if( ! b.Enabled ){
							dis.Append( i );
							dis.Append( ';');
						}
					}
				}
				if( rp.Items[i] is TBButtonGroup ){
					TBButtonGroup bg = (TBButtonGroup) rp.Items[i];
					if( bg.SelectedButton != null && bg.SelectedButton.Visible ){
						sel.Append( i ); 
						sel.Append( ',' );
						sel.Append( bg.Buttons.Index( bg.SelectedButton ) );
						sel.Append( ';' );

					}
				}
			}
			StringBuilder hid = new StringBuilder("\r\n");

			hid.Append("<input type=\"hidden\" name=\"");
			hid.Append(cid);
			hid.Append("_hidden");
			hid.Append("\" id=\"");
			hid.Append(cid);
			hid.Append("_hidden");
			hid.Append("\"/>");
			
			return hid.ToString();
		}

		/// <summary>
		/// Builds the argument list for igtbar_initialize: the quoted client id, the properties
		/// array, the items array followed by a comma, and the events array. For example:
		/// 'tb1',[false,true,false,false,true],[[0,...],[3,"",""]],["","","","",""].
		/// </summary>
		internal string RenderInitScriptArguments()
		{
			StringBuilder js = new StringBuilder(1024);
			
			//1st param: TBarID
			//
			js.Append("'");
			js.Append(rp.tbar.ClientID);
			js.Append("',");

			//2nd param: 
			//
			RenderInitScriptProperties(js);
			js.Append(",");

			//3rd param: array of toolbar items.
			//
			js.Append("[");
			
			for(int i=0; i<rp.tbar.Items.Count; i++)
			{
				js.Append(RenderItemProps(rp.tbar.Items[i], ""));
				// A comma goes between items but not after the last, so an empty toolbar gives [].
				if( i<rp.tbar.Items.Count-1 ){
					js.Append(",");			
				}
			}
			js.Append("],");

			//4th param: client script events
			//
			RenderInitScriptEvents(js);

			return js.ToString();
		}

		/// <summary>
		/// Five lower-case booleans in the fixed order the client reads by position: on top,
		/// enabled, post back button, post back group button, causes validation.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)] 
		internal void RenderInitScriptProperties(StringBuilder s)
		{
			s.Append("[");

			//clientOntop
			//
			s.Append( rp.ontop.ToString().ToLower() ).Append(",");

			//Enabled
			//
			s.Append( rp.tbar.Enabled.ToString().ToLower() ).Append(",");

			//PostBackButton
			//
			s.Append( rp.tbar.PostBackButton.ToString().ToLower() ).Append(",");

			//PostBackButtonGroup
			//
			s.Append( rp.tbar.PostBackGroupButton.ToString().ToLower() ).Append(",");

			//CausesValidation
			//
			s.Append( rp.tbar.CausesValidation.ToString().ToLower() );

			s.Append("]");

		}
		
		/// <summary>
		/// Writes the same items array as RenderInitScriptArguments, into a builder the caller
		/// supplies.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		internal void RenderInitScriptItems(StringBuilder s)
		{
			s.Append("[");

			Items itms=rp.tbar.Items;
			for( int i=0, count = itms.Count; i<count; i++)
			{
				s.Append(RenderItemProps(itms[i], ""));
				if( i<count-1 ){
					s.Append(",");			
				}
			}

			s.Append("]");	
		}

		/// <summary>
		/// Five quoted handler strings in fixed order: click, initialize, mouse out, mouse over,
		/// move. A null handler appends nothing, giving "".
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		internal void RenderInitScriptEvents(StringBuilder s)
		{
			s.Append("[");

			//Click
			//
			s.Append("\"" ).Append( rp.ClientSideEvents.Click ).Append( "\",");

			//InitializeToolbar
			//
			s.Append("\"" ).Append( rp.ClientSideEvents.InitializeToolbar ).Append( "\",");

			//MouseOut
			//
			s.Append("\"" ).Append( rp.ClientSideEvents.MouseOut ).Append( "\",");

			//MouseOver
			//
			s.Append("\"" ).Append( rp.ClientSideEvents.MouseOver ).Append( "\",");

			//Move
			//
			s.Append("\"" ).Append( rp.ClientSideEvents.Move ).Append( "\"");

			s.Append("]");	
		}

		/// <summary>
		/// Wraps the constructor call in try/catch, so an exception during client initialisation
		/// sets the window status text instead of propagating.
		/// </summary>
		private void RenderPostControlArea( StringBuilder startup )
		{
			String cid = rp.tbar.ClientID;
			
			// Run the control init script only after we're actually displayed; this seems to be what WebForm_DoCallback
			// functions are doing, so we end up running after the call has returned
			//
			startup.Append( "\r\n\ttry{new igtbar_initialize(");
			startup.Append( RenderInitScriptArguments() );
			startup.Append(");}catch(e){status=\"Error initializing the UltraWebToolbar.\";}\r\n");
		}

		/// <summary>
		/// Extract color with checking (throw exceptions and return a color of none at that moment to be worked on.
		/// </summary>
		/// <param name="cssAttributeValue"></param>
		/// <returns></returns>
		private Color ExtractColor(String cssAttributeValue)
		{
			// A leading '#' is parsed as hex and passed to FromArgb; for example "#00ff00" gives
			// 0x00FF00. Anything else, or hex that fails to parse, is looked up lower-cased by
			// name, so "Red" becomes FromName("red"). Exceptions from the name lookup leave
			// Color.Empty.
			Color retColor = Color.Empty;
			int NumericColorValues = 0; ;
			try
			{
				if (cssAttributeValue.Length > 0 && cssAttributeValue[0] == '#')
				{
					NumericColorValues = Int32.Parse(cssAttributeValue.Substring(1, cssAttributeValue.Length - 1),
						NumberStyles.HexNumber);
					
					retColor = Color.FromArgb(NumericColorValues);
				}
				else
				{
					try
					{
						retColor = Color.FromName(cssAttributeValue.ToLower());
					}
					catch (Exception)
					{}
				}
			}
			catch (FormatException)
			{
				try
				{
					retColor = Color.FromName(cssAttributeValue.ToLower());
				}
				catch (Exception)
				{}
			}
			return retColor;
		}

		/// <summary>
		/// Unit.Parse, with FormatException giving Unit.Empty, which callers still assign; for
		/// example "3px" gives 3px and "thin" gives Empty.
		/// </summary>
		private Unit ExtractWidth(String cssAttributeValue)
		{
			Unit retWidth = Unit.Empty;
			try
			{
				retWidth = Unit.Parse(cssAttributeValue);
			}
			catch (FormatException)
			{}
			return retWidth;
		}

		/// <summary>
		/// Enum.Parse is case-sensitive here, so only an exact member name such as "Solid" works;
		/// anything else gives NotSet.
		/// </summary>
		private BorderStyle ExtractBorderStyle(String cssAttributeValue)
		{
			BorderStyle retBorderStyle = BorderStyle.NotSet;
			try
			{
				retBorderStyle = (BorderStyle) Enum.Parse( typeof(BorderStyle), cssAttributeValue );
			}
			catch (ArgumentException)
			{}
			return retBorderStyle;
		}

		/// <summary>
		/// Copies values from the toolbar's inline CSS attributes into the style only where the
		/// style has none, so explicit style settings win. Returns the same style object after
		/// modifying it.
		/// </summary>
		private Style ImportAppliedStyling(Style style)
		{
			CssStyleCollection css = rp.tbar.Attributes.CssStyle;

			String cssValue;
			// Font values are imported only when the style's font is entirely unset.
			if (style.IsFontEmpty() )
			{
				cssValue = css["font-family"];
				if (cssValue != null)
				{
					if (cssValue.IndexOf(',') != -1)
					{
						// A comma list becomes several names, each keeping its spaces; for example
						// "Arial, sans-serif" gives "Arial" and " sans-serif".
						String[] fnames = cssValue.Split(',');
						ArrayList flist = new ArrayList();
						foreach (String fname in fnames)
							if (fname != ",")
								flist.Add(fname);
						style.Font.Names = (String[]) flist.ToArray(typeof (String));
					}
					else
					{
						style.Font.Name = cssValue;
					}
				}

				cssValue = css["font-size"];
				if (cssValue != null)
				{
					style.Font.Size = new FontUnit(cssValue);
				}

				cssValue = css["font-weight"];
				if (cssValue != null)
				{
					// Bold when the value contains 'b' (bold, bolder) or a 7, 8 or 9 (700 to 900);
					// "600" and "normal" give not bold.
					if (cssValue.IndexOf('b') != -1)
						style.Font.Bold = true;

					else if (cssValue.IndexOf('7') != -1)
						style.Font.Bold = true;

					else if (cssValue.IndexOf('8') != -1)
						style.Font.Bold = true;

					else if (cssValue.IndexOf('9') != -1)
						style.Font.Bold = true;

					else
						style.Font.Bold = false;
				}

				cssValue = css["font-style"];
				if (cssValue != null)
				{
					// Italic when the value contains 'i' anywhere, so both "italic" and "oblique"
					// set it.
					if (cssValue.IndexOf('i') != -1)
						style.Font.Italic = true;
					else
						style.Font.Italic = false;
				}

				cssValue = css["text-decoration"];
				if (cssValue != null)
				{
					// Overline when the value starts with 'o', underline when it starts with 'u';
					// "line-through" clears both.
					if (cssValue.IndexOf('o') == 0)
					{
						style.Font.Overline = true;
						style.Font.Underline = false;
					}
					else
					{
						style.Font.Overline = false;
						style.Font.Underline = cssValue.IndexOf('u') == 0;
					}
				}
			}

			// A color is imported only when the style's own is empty, and an unparseable color is
			// skipped.
			cssValue = css["background-color"];
			if (cssValue != null && style.BackColor.IsEmpty)
			{
				Color color = ExtractColor(cssValue);
				if (!color.IsEmpty)
					style.BackColor = color;
			}

			cssValue = css["color"];
			if (cssValue != null && style.ForeColor.IsEmpty)
			{
				Color color = ExtractColor(cssValue);
				if (!color.IsEmpty)
					style.ForeColor = color;
			}

			cssValue = css["border-color"];
			if (cssValue != null && style.BorderColor.IsEmpty)
			{
				Color color = ExtractColor(cssValue);
				if (!color.IsEmpty)
					style.BorderColor = color;
			}

			// An unparseable border style or width is still assigned, as NotSet or Empty.
			cssValue = css["border-style"];
			if (cssValue != null && (style.BorderStyle == BorderStyle.NotSet))
				style.BorderStyle = ExtractBorderStyle(cssValue);

			cssValue = css["border-width"];
			if (cssValue != null && style.BorderWidth.IsEmpty)
				style.BorderWidth = ExtractWidth(cssValue);

			// A side's border color is imported when the style has no border details or that side
			// is still empty.
			cssValue = css["border-top-color"];
			if (cssValue != null && (!style.HasBorderDetails || style.BorderDetails.ColorTop.IsEmpty))
			{
				Color color = ExtractColor(cssValue);
				if (!color.IsEmpty)
					style.BorderDetails.ColorTop = color;
			}

			cssValue = css["border-left-color"];
			if (cssValue != null && (!style.HasBorderDetails || style.BorderDetails.ColorLeft.IsEmpty))
			{
				Color color = ExtractColor(cssValue);
				if (!color.IsEmpty)
					style.BorderDetails.ColorLeft = color;
			}

			cssValue = css["border-bottom-color"];
			if (cssValue != null && (!style.HasBorderDetails || style.BorderDetails.ColorBottom.IsEmpty))
			{
				Color color = ExtractColor(cssValue);
				if (!color.IsEmpty)
					style.BorderDetails.ColorBottom = color;
			}

			cssValue = css["border-right-color"];
			if (cssValue != null && (!style.HasBorderDetails || style.BorderDetails.ColorRight.IsEmpty))
			{
				Color color = ExtractColor(cssValue);
				if (!color.IsEmpty)
					style.BorderDetails.ColorRight = color;
			}
			// The side shorthand is parsed whole as a BorderStyle, so only a bare name like
			// "Solid" sets it; "1px solid red" gives NotSet.
			cssValue = css["border-top"];
			if (cssValue != null)
			{
				if (!style.HasBorderDetails || style.BorderDetails.StyleTop == BorderStyle.NotSet)
					style.BorderDetails.StyleTop = ExtractBorderStyle(cssValue);
			}

			cssValue = css["border-left"];
			if (cssValue != null)
			{
				if (!style.HasBorderDetails || style.BorderDetails.StyleLeft == BorderStyle.NotSet)
					style.BorderDetails.StyleLeft = ExtractBorderStyle(cssValue);
			}

			cssValue = css["border-bottom"];
			if (cssValue != null)
			{
				if (!style.HasBorderDetails || style.BorderDetails.StyleBottom == BorderStyle.NotSet)
					style.BorderDetails.StyleBottom = ExtractBorderStyle(cssValue);
			}

			cssValue = css["border-right"];
			if (cssValue != null)
			{
				if (!style.HasBorderDetails || style.BorderDetails.StyleRight == BorderStyle.NotSet)
					style.BorderDetails.StyleRight = ExtractBorderStyle(cssValue);
			}

			cssValue = css["border-top-width"];
			if (cssValue != null && (!style.HasBorderDetails || style.BorderDetails.WidthTop.IsEmpty))
				style.BorderDetails.WidthTop = ExtractWidth(cssValue);

			cssValue = css["border-left-width"];
			if (cssValue != null && (!style.HasBorderDetails || style.BorderDetails.WidthLeft.IsEmpty))
				style.BorderDetails.WidthLeft = ExtractWidth(cssValue);

			cssValue = css["border-bottom-width"];
			if (cssValue != null && (!style.HasBorderDetails || style.BorderDetails.WidthBottom.IsEmpty))
				style.BorderDetails.WidthBottom = ExtractWidth(cssValue);

			cssValue = css["border-right-width"];
			if (cssValue != null && (!style.HasBorderDetails || style.BorderDetails.WidthRight.IsEmpty))
				style.BorderDetails.WidthRight = ExtractWidth(cssValue);

			// The shorthand follows CSS order by piece count: one piece for all sides, two for
			// vertical then horizontal, three for top, horizontal and bottom, four for top, right,
			// bottom and left. For example "2px 4px" gives 2px top and bottom and 4px left and
			// right. Other counts are ignored.
			cssValue = css["margin"];
			if (cssValue != null && !style.HasMargin)
			{
				String[] pieces = cssValue.Split(' ');
				ArrayList trimmedPieces = new ArrayList();
				foreach (String piece in pieces)
					if (piece.Trim().Length > 0)
						trimmedPieces.Add(piece);
				int numPieces = trimmedPieces.Count;
				if (numPieces == 1)
				{
					style.Margin.Top = style.Margin.Left = style.Margin.Bottom = style.Margin.Right
						= ExtractWidth((String) trimmedPieces[0]);
				}
				else if (numPieces == 2)
				{
					style.Margin.Bottom = style.Margin.Top = ExtractWidth((String) trimmedPieces[0]);
					style.Margin.Right = style.Margin.Left = ExtractWidth((String) trimmedPieces[1]);
				}
				else if (numPieces == 3)
				{
					style.Margin.Top = ExtractWidth((String) trimmedPieces[0]);
					style.Margin.Right = style.Margin.Left = ExtractWidth((String) trimmedPieces[1]);
					style.Margin.Bottom = ExtractWidth((String) trimmedPieces[2]);
				}
				else if (numPieces == 4)
				{
					style.Margin.Top = ExtractWidth((String) trimmedPieces[0]);
					style.Margin.Right = ExtractWidth((String) trimmedPieces[1]);
					style.Margin.Bottom = ExtractWidth((String) trimmedPieces[2]);
					style.Margin.Left = ExtractWidth((String) trimmedPieces[3]);
				}
			}

			// Per-side values then fill only the sides the shorthand left empty.
			cssValue = css["margin-top"];
			if (cssValue != null && style.Margin.Top.IsEmpty)
				style.Margin.Top = ExtractWidth(cssValue);

			cssValue = css["margin-left"];
			if (cssValue != null && style.Margin.Left.IsEmpty)
				style.Margin.Left = ExtractWidth(cssValue);

			cssValue = css["margin-bottom"];
			if (cssValue != null && style.Margin.Bottom.IsEmpty)
				style.Margin.Bottom = ExtractWidth(cssValue);

			cssValue = css["margin-right"];
			if (cssValue != null && style.Margin.Right.IsEmpty)
				style.Margin.Right = ExtractWidth(cssValue);

			// Padding follows the same piece-count rules as margin, then the per-side values.
			cssValue = css["padding"];
			if (cssValue != null && !style.HasPadding)
			{
				String[] pieces = cssValue.Split(' ');
				ArrayList trimmedPieces = new ArrayList();
				foreach (String piece in pieces)
					if (piece.Trim().Length > 0)
						trimmedPieces.Add(piece);
				int numPieces = trimmedPieces.Count;
				if (numPieces == 1)
				{
					style.Padding.Top = style.Padding.Left = style.Padding.Bottom = style.Padding.Right
						= ExtractWidth((String) trimmedPieces[0]);
				}
				else if (numPieces == 2)
				{
					style.Padding.Bottom = style.Padding.Top = ExtractWidth((String) trimmedPieces[0]);
					style.Padding.Right = style.Padding.Left = ExtractWidth((String) trimmedPieces[1]);
				}
				else if (numPieces == 3)
				{
					style.Padding.Top = ExtractWidth((String) trimmedPieces[0]);
					style.Padding.Right = style.Padding.Left = ExtractWidth((String) trimmedPieces[1]);
					style.Padding.Bottom = ExtractWidth((String) trimmedPieces[2]);
				}
				else if (numPieces == 4)
				{
					style.Padding.Top = ExtractWidth((String) trimmedPieces[0]);
					style.Padding.Right = ExtractWidth((String) trimmedPieces[1]);
					style.Padding.Bottom = ExtractWidth((String) trimmedPieces[2]);
					style.Padding.Left = ExtractWidth((String) trimmedPieces[3]);
				}
			}
			cssValue = css["padding-top"];
			if (cssValue != null && style.Padding.Top.IsEmpty)
				style.Padding.Top = ExtractWidth(cssValue);

			cssValue = css["padding-left"];
			if (cssValue != null && style.Padding.Left.IsEmpty)
				style.Padding.Left = ExtractWidth(cssValue);

			cssValue = css["padding-bottom"];
			if (cssValue != null && style.Padding.Bottom.IsEmpty)
				style.Padding.Bottom = ExtractWidth(cssValue);

			cssValue = css["padding-right"];
			if (cssValue != null && style.Padding.Right.IsEmpty)
				style.Padding.Right = ExtractWidth(cssValue);

			// A cursor name that does not parse exactly still sets the cursor, as NotSet.
			cssValue = css["cursor"];
			if (cssValue != null && (style.Cursor == Cursors.NotSet))
			{
				Cursors cursor = Cursors.NotSet;
				try
				{
					cursor = (Cursors) Enum.Parse( typeof(Cursors), cssValue );
				}
				catch (ArgumentException)
				{}
				style.Cursor = cursor;
			}

			// The background image is copied as the raw CSS value when the style has none.
			cssValue = css["background-image"];
			if (cssValue != null)
			{
				if (style.BackgroundImage == null || style.BackgroundImage.Length == 0)
				{
					style.BackgroundImage = cssValue;
				}
			}

			return style;
		}

		/// <summary>
		/// Writes the whole toolbar: pre-control area, outer div, optional centering, a
		/// fixed-layout table with a colgroup, one row of item cells, then the start-up script.
		/// Columns and cells must stay in step, because the table layout takes widths from the
		/// colgroup.
		/// </summary>
		private void StartRender( Items bt )
		{
			RenderPreControlArea();
			string cid = rp.tbar.ClientID;
			String s = "position:";
			// Absolute positioning adds top and left from rp; any other position writes no
			// position text at all.
			if (rp.Position == "absolute")
			{
				s = s + "absolute;top:" + rp.Top + ";left:" + rp.Left + ";";
			}
			else
				s = "";

			Style controlStyle = rp.tbar.ControlStyle;
			iw("<div id=\"" + cid + "\" ");

			//apply all control styles.
			//
			this.w( "class=\"" );
			// The class attribute joins ControlStyle.CssClass and ControlClassName with a space,
			// and is written even when both are empty.
			if ( controlStyle.CssClass != null && controlStyle.CssClass.Length > 0 )
				this.w( controlStyle.CssClass );

			if ( rp.tbar.ControlClassName != null && rp.tbar.ControlClassName.Length > 0 )
				this.w( " " + rp.tbar.ControlClassName );
			this.w( "\" " );

			// z-index is 1000 when the toolbar is on top and 1 otherwise; the style attribute
			// continues with the position and the writeStyles output before it is closed.
			if (rp.tbar.OnTop)
				this.w("style=\"z-index:1000;" + s);
			else
				this.w("style=\"z-index:1;" + s);

			string root = Infragistics.WebUI.Shared.Util.ClientScript.ResolveImageDirectory(rp.ImageDirectory, rp.tbar);
			// Inline CSS is merged into the control style before writeStyles here and before
			// WriteFont below.
			controlStyle = ImportAppliedStyling(controlStyle);
			w(writeStyles(controlStyle,"", root));
			w("\" ");
			if (rp.tbar.ToolTip != null && rp.tbar.ToolTip.Length > 0)
				w("title=\"" + rp.tbar.ToolTip + "\" ");

			wl(">");
			indent();

			if (rp.tbar.TextAlign == TextAlign.Center)
				w("<center>");

			iw("<table border=\"0\" ");

			if (!rp.tbar.Enabled)
				w("disabled='true' ");

			// App styling drops the default spacing and padding values; see RenderTableSpacing.
			RenderTableSpacing(rp.ItemSpacing, rp.ItemPadding, rp.tbar.IsAppStyling );

			// Right alignment in Firefox uses the table's align attribute.
			if (rp.tbar.TextAlign == TextAlign.Right && rp.IsFirefox)
				w("align='right' ");

			string styleAtt = this.WriteFont( controlStyle.Font, "" );
			if (controlStyle.TextAlign == TextAlign.Justify) 
				styleAtt += "width:100%;";
			styleAtt += "table-layout:fixed;";
			// The table needs a height of 100% since it sits inside a DIV tag.
			if( ! controlStyle.Height.IsEmpty && rp.IsIE )
				styleAtt += "height:100%;";
			
			w(" style=\"" + styleAtt + "\"");
			wl(">");

			#region Colgroup
			wl("<colgroup>");

			//Add the space for the drag handle if the bar is movable
			if (rp.tbar.Movable) 
			{
				w("<col style=\"width:14px\"></col>\r\n");
			}


			// The colgroup mirrors the render loop: one column per visible group button, none for
			// hidden buttons or custom items without children, and one for every other item.
			for( int i=0, n = bt.Count ; i<n ; i++ )
			{
				// The horizontal toolbar needs to be just as large as the max horizontal list, 
				// so we will force the same width down here to eliminate extra spaces.
				//
				if( bt[i] is TBButtonGroup )
				{
					TBButtonGroup bg = (TBButtonGroup) bt[i];
					for (int j=0,m=bg.Buttons.Count;j<m;j++)
					{
						TBarButton itm = bg.Buttons[j];
						if( itm.Visible )
						{
							string width = GetItemWidth(itm);							
							w("<col style=\"width:" + width + "\"></col>\r\n");
						}
					}
				}
				else if( ! ( bt[i] is TBarButton ) || ( (TBarButton)bt[i]).Visible )
				{
					if( ! ( bt[i] is TBCustom ) || (
						((TBCustom)bt[i]).Children != null &&
						((TBCustom)bt[i]).Children.Count != 0 ) )
					{
						string width = GetItemWidth(bt[i]);

						w("<col style=\"width:" + width + "\"></col>\r\n");
					}
				}
			}
			wl("</colgroup>");
			#endregion Colgroup
			wl( "<tbody>");
			this.indent();
			iwl("<tr>");
			
			// The drag handle gets the first cell when the toolbar is movable.
			if( rp.tbar.Movable )
			{
				this.iwl( "<td>" );
				this.Draw_Move();
				this.iwl( "" );
			}
			
			regions = 0;   
			// Each type test is independent rather than else-if; hidden buttons write no cell.
			for( int i=0, n = bt.Count ; i<n ; i++ )
			{
				if( bt[i] is TBarButton )
				{
					TBarButton itm = bt[i] as TBarButton;

					if( itm.Visible )
						RenderButton( itm, i );
				}

				if( bt[i] is TBTextBox )
					RenderTextBox( bt, i );
				if( bt[i] is TBCustom )
					RenderCustom( bt, i );
				if( bt[i] is TBButtonGroup )
					RenderCheckButton( bt, i );
				if( bt[i] is TBSeparator )
					RenderSeparator( bt, i );
				if( bt[i] is TBLabel )
					RenderLabel( bt, i );
			}
			this.outdent();
			this.iwl("");
			this.outdent();
			iwl("</tbody>");
			iwl("</table>");

			this.outdent();
			if (rp.tbar.TextAlign == TextAlign.Center)
				w("</center>");

			iwl("</div>");

			// Emit script after everything else, in this case the actual menu script
			//
			EmitJavaScript();
		}

		/// <summary>
		/// Omits the defaults only when asked to. For example, app styling with spacing 1 and
		/// padding 2 writes only cellpadding="2"; without app styling both attributes are always
		/// written.
		/// </summary>
		private void RenderTableSpacing( int itemSpacing, int itemPadding, bool renderNothingIfDefaultValue )
		{
			if ( !renderNothingIfDefaultValue || itemSpacing != 1 )
				w( "cellspacing=\"" + itemSpacing + "\" " );

			if ( !renderNothingIfDefaultValue || itemPadding != 0 )
				w( "cellpadding=\"" + itemPadding + "\" " );
		}

		// if the implementation is not IsOverriden and we are not in Design mode then emit the JavaScript
		//
		private void EmitJavaScript()
		{
			// The script is registered only when the toolbar is not overridden and not in design
			// mode.
			if ( !( rp.tbar.IsOverriden || this.IsDesignMode ) )
			{
				StringBuilder startup = new StringBuilder( 4096 );

				rp.tbar.RenderSpecificJavaScript( startup );
				this.RenderPostControlArea( startup );

				// Generate the script invocation as a registered script block to keep proper execution order,
				// so that it runs after the __doPostBack script has been created.
				//
				CultureInfo inv = CultureInfo.InvariantCulture;
				// Key built with the invariant culture; for example UniqueID "tb1" gives
				// "_tb1_start".
				string key = String.Format( inv, "_{0}_start", rp.tbar.UniqueID );

				string startupScript = Infragistics.WebUI.Shared.Util.ClientScript.RegisterScriptBlock( this.rp.tbar,
					typeof( UltraWebToolbar ), key, startup, true, 0 );

				// The returned block is written inline only when it is longer than one character.
				if ( startupScript.Length > 1 )
				{
					this.iwl( startupScript );
				}
			}
		}

		/// <summary>
		/// Width precedence: a custom item's explicit width; "auto" for a group; a separator's
		/// width or "auto"; otherwise the button, text box or label DefaultStyle width, then
		/// rp.ItemWidthDefault, then "auto". For example, a button without a width and an 80px
		/// default gives "80px".
		/// </summary>
		private string GetItemWidth( object item )
		{
			Style itemStyle = null;
			if ( item is TBarButton  ) 
				itemStyle = ((TBarButton)item).DefaultStyle;

			if ( item is TBTextBox  ) 
				itemStyle = ((TBTextBox)item).DefaultStyle;

			if ( item is TBCustom ) 
			{
				Unit width = ((TBCustom)item).Width;
				if( width != Unit.Empty )
					return width.ToString();
			}

			if ( item is TBButtonGroup  ) 
				// This throttles the width of checkbuttons, which can become very large.
				return "auto";

			if ( item is TBSeparator )
			{
				Unit w = ((TBSeparator)item).Width;
				if ( !w.IsEmpty ) 
					return w.ToString();
				return "auto";
			}

			if ( item is TBLabel  ) 
				itemStyle = ((TBLabel)item).DefaultStyle;

			if (itemStyle != null)
			{
				if (!itemStyle.Width.IsEmpty)
					return itemStyle.Width.ToString();
			}
			if ( rp.ItemWidthDefault == Unit.Empty )
				return "auto";
			return rp.ItemWidthDefault.ToString();
		}

		/// <summary>
		/// Escapes only double quotes, for use inside double-quoted attributes and element text.
		/// </summary>
		public string ToElementValue( string s ) 
		{
			return s.Replace( "\"", "&quot;" );
		}

		private string FilterText( string txt, string key )
		{
			// Filtering happens only for IE and a single-character key.
			if( ! rp.IsIE || key.Length != 1 )
				return txt;

			char ch = char.ToLower( key[ 0 ], CultureInfo.InvariantCulture );

			// Returned unchanged when lower-casing does not change the key, so only an upper-case
			// letter key is underlined.
			if( ch == key[ 0 ] )
				return txt;

			string lcase = txt.ToLower(CultureInfo.InvariantCulture);
			
			// Pass through tbars with existing unechos
			//
			if ( lcase.IndexOf( "<u>" ) >= 0 )
				return txt;

			// Scan for this char such that if we encounter any html, we stop filtering for the access key, otherwise
			// we would put the <u> into the middle of an escaped sequence
			//
			// Processing required for potential "proper" access key locations is:
			//
			// skip characters until the '&' or '<' character enters the processing stream.  In the case of encoded chars,
			// if the character isn't the one we're looking for, just pass them through, never setting the <u> tags.  Only in the 
			// case of actual html will we do actual, explicit work.
			//
			bool foundLTflg = false, 
					 foundAmpFlg = false;
			int ix = -1;
			char chTemp;
			// The scan skips everything inside a tag or an entity, so the underline never lands in
			// markup or an escape; it stops at the first plain match.
			while( (++ix) < lcase.Length )
			{
				chTemp = lcase[ ix ];
				if ( foundLTflg )
				{
					if ( chTemp == '>' )
						foundLTflg = false;
				} 
				else if ( foundAmpFlg )
				{
					if ( chTemp == ';' )
						foundAmpFlg = false;
				}
				else if ( chTemp == '&' )
					foundAmpFlg = true;
				else if ( chTemp =='<' )
					foundLTflg = true;
				else if ( chTemp == ch )
					break;
			}

			if ( ix >= lcase.Length ) // not found?
				return txt;

			// For example, key "F" with text "&amp;File" skips the entity and gives
			// "&amp;<u>F</u>ile", keeping the original letter case.
			return txt.Substring( 0, ix ) + "<u>" + txt[ ix ] + "</u>" + txt.Substring( ix + 1 );
		}
		#endregion Rendering

		#region delegates

		/// <summary>
		/// Class-name test passed into the static RenderItemProps so that either classIsReal or
		/// classIsRealStatic can supply the "none" rule.
		/// </summary>
		internal delegate bool classIsRealDelegate( string clsname );		

		#endregion delegates

	} // class RenderUpLevelToolBar
}
