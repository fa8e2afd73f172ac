#region Using directives
using System;
using System.Web;
using System.Text;
using System.Globalization;
using System.Web.UI;
using System.Web.UI.WebControls;
using Infragistics.WebUI.UltraWebToolbar;
using Infragistics.WebUI.Shared;
using Infragistics.WebUI.Shared.Util;

#endregion

namespace Infragistics.WebUI.UltraWebToolbar
{
	/// <summary>
	/// A Class which renders the RenderDownLevelToolbar
	/// </summary>
	internal class RenderDownLevelToolbar : ToolBarRendererBase
	{
		internal int gcount;
		int itemcount;
		private string cancelSelection = "onselectstart='javascript:{return false;}' ";
		public RenderDownLevelToolbar(RenderProps props):base(props)
		{
			gcount = 0;
			itemcount = 0;
		}

		#region Start Render
		internal string WriteCssStyles( Style style, string newLine, string id ) 
		{
			wl("");
			iwl("<style type=\"text/css\">");
			iw( "." );
			w( id );
			wl( "{" );
			string imgDir = ClientScript.ResolveImageDirectory( this.rp.ImageDirectory, this.rp.tbar );
			return this.writeStyles( style, newLine, imgDir );
		}
		#endregion
		//////////////////////// Render GeneralJavaScript /////////////////////////////
		public override string RenderGeneralJavaScript()
		{
			return "";
		}
		//////////////////////Start Render process/////////////////////////////
		public override void RenderItems()
		{
			this.StartRender( rp.items );
		}
		/////////////////////// Label Render/////////////////
		internal void RenderLabel(Items bt,int i)
		{
			TBLabel bl = new TBLabel();
			bl = (TBLabel)bt[i];
			iwl("<td class='" + bl.GetDefStyleClsName() + "' "+cancelSelection);
			if(bl.TabIndex != -1)
			{
				w(" tabIndex='");w(bl.TabIndex.ToString());w("'");
			}

			//decide if there any tooltip
			if(bl.ToolTip != null)
			{
				w(" title='");w(bl.ToolTip.ToString());wl("'> ");
			}
			else
			{
				wl(">");
			}
			this.indent();

			//if the button has normal background image render the image
			if(bl.Image != null)
			{
				iw("<img src='" + this.resolveImage(bl.Image) );w("'");
				w(" align='");w(bl.ImageAlign.ToString());w("'");
				wl("/>");
			}
			iwl(bl.Text);
			this.outdent();
			iwl("");
		}
		/////////////////// Render Button //////////////////////
		internal void RenderButton(TBarButton button,int i)
		{
			string tabId = ( (Control)this.rp.tbar ).ClientID;
		
			string styleCls = button.GetDefStyleClsName();
			bool isOverriden = this.rp.tbar.IsOverriden;
			if(button.Enabled && button.Selected && string.Compare(button.GetSelStyleClsName(),"NONE",true, System.Globalization.CultureInfo.CurrentCulture) !=0)
			   styleCls = button.GetSelStyleClsName();
			bool isPartOfSelGroup = false;
			if(button.Parent is TBButtonGroup)
			   isPartOfSelGroup = true;
            
			this.iw("<td id=\""+tabId+"_"+button.ID+"\" "+ cancelSelection);
			if(styleCls != "NONE")
				w("class=\"" + styleCls + "\" ");

			if (button.TabIndex != -1)
				this.iwl( "tabIndex=\"" + button.TabIndex + "\"" );
			wl(">");

			
			string url;
			string altStr;

			if(button.Text == null || button.Text.Length==0)
			{
				//if there is target url render a HREF
				iw("<a href='");
				url = (button.TargetURL != null && button.TargetURL.Length >0)?button.TargetURL:"#";
				w(url + "' ");
				if( (button.TargetFrame != null)&&(button.TargetFrame.Length >0))
				{
					w("target='");w(button.TargetFrame);w("'");	
				}
				//use postback to implement server side event
				w(" onclick=\"javascript:__doPostBack('"+tabId+"','"+tabId+"_"+button.ID+
					(	isPartOfSelGroup?":GROUP'":":DOWN'" )+
					")\"");
				wl(">");
			}

			if( (button.Enabled && button.HasDefaultImage)|| (button.Selected && button.HasSelectedImage))
			{
                iw("<img src=\"" + ((button.Selected && button.HasSelectedImage) ? resolveImage(button.SelectedImage,isOverriden) : resolveImage(button.Image,isOverriden)) + "\" " );

				if ( rp.Section508Compliant )
				{
					altStr = button.Images.DefaultImage.AlternateText;
					if ( altStr != null && altStr.Length > 0 )
						iw("alt=\"" + altStr.Replace("&", "&amp;").Replace("\"", "&quot;") + "\" " );
				}

				wl("align=\"" + button.ImageAlign + "\"" + " id=\""+tabId+"_"+button.ID + "_img\" />");
			}
			else if( button.DisabledImage != null && button.DisabledImage.Length > 0)
			{
                iw("<img src=\"" + resolveImage(button.DisabledImage,isOverriden) + "\" " );

				if ( rp.Section508Compliant )
				{
					altStr = button.Images.DisabledImage.AlternateText;
					if ( altStr != null && altStr.Length > 0 )
						iw("alt=\"" + altStr.Replace("&", "&amp;").Replace("\"", "&quot;") + "\" " );
				}

				wl("align=\"" + button.ImageAlign + "\"" + " id=\""+tabId+"_"+button.ID + "_img\" />");
			}
			
			if(button.Text != null && button.Text.Length >0)
			{
				iw("<a href='");
				url = (button.TargetURL != null && button.TargetURL.Length >0)?button.TargetURL:"#";
				w(url + "' ");
				if((button.TargetFrame != null)&&(button.TargetFrame.Length >0))
				{
					w("target='");w(button.TargetFrame);w("'");	
				}
				//Add a client script that does a PostBack using the __doPostBack 
				//and the button's event proxy.
				if(this.rp.tbar.PostBackButton && !isPartOfSelGroup)
				{
					w(" onclick=\"javascript:__doPostBack('"+tabId+"','"+tabId+"_"+button.ID+":DOWN')\"");
				}
				//Group buttons post back through the TBButtonGroup's event
				if(this.rp.tbar.PostBackGroupButton)
				{
					if(isPartOfSelGroup)//Only for items which are part of group button
					{
						w(" onclick=\"javascript:__doPostBack('"+tabId+"','"+tabId+"_"+button.ID+":GROUP')\"");
					}
				}
				wl(">");
				iwl(button.Text);
			}
			//end anchor tag
			iwl("</a>");
			iwl("");
		}//close Render Button
		
		///////////////////Render  Custom //////////////////////
		internal void RenderCustom(Items bt,int i)
		{
			TBCustom tb = (TBCustom)bt[i];
			if(tb.Children != null && tb.Children.Count > 0)
			{
				iwl("<td>");
				this.indent();
				tb.RenderControl(this.o);
				this.outdent();
				iwl("");
			}
		}
		/////////////////////Render Check Buttons //////////////////
		internal void RenderCheckButton(Items bt,int index)
		{
			TBButtonGroup bg = (TBButtonGroup)bt[index];
			this.iwl( "<div id=\""
				+ ( (Control)this.rp.tbar ).ClientID + "_" + bg.ID
				+ "\" "
				+ cancelSelection
				+">" );
			for(int i=0,n=bg.Buttons.Count; i < n; i++ )
			{
				TBarButton tb = bg.Buttons[i];
				if( tb.Visible )
				{
					RenderButton(tb,i);
				}
			}
			this.iwl( "</div>" );
		}
		/////////////////// Render TextBox //////////////////////
		internal void RenderTextBox(Items bt, int i)
		{
			TBTextBox tb = (TBTextBox)bt[i];
			string styleCls = tb.GetDefStyleClsName();
			
			Unit unit = this.GetCollapsableWidth( tb.DefaultStyle, tb.ToolBar.DefaultStyle );
			if( unit != Unit.Empty )
			{
				iwl("<td style=\"width:" + unit + ";\">" );
			}
			else
			{	
				iwl("<td>");
				unit = Unit.Percentage( 100d );
			}

			this.indent();
			switch(tb.TextMode)
			{
				case TextBoxMode.MultiLine:
                    this.iw("<textarea");
					if( tb.Columns > 0 )
						w(" cols=\"" + tb.Columns + "\"");
					if( tb.Rows > 0 )
						w(" rows=\"" + tb.Rows + "\"");
					break;
				
				case TextBoxMode.SingleLine:
				case TextBoxMode.Password:
					if(TextBoxMode.Password == tb.TextMode)
						this.iw("<input type=\"password\"");
					else
						this.iw("<input type=\"text\"");
					if(!this.rp.tbar.Enabled)
						w(" maxlength=0");
					else
					{
						if(tb.MaxLength >0)
							w(" maxlength = \"" + tb.MaxLength + "\"" );
					}

					if( tb.Columns > 0 ) 
						w(" size=\"" + tb.Columns + "\"" );
					break;
			}
			
			w(" OnBlur=\"igtbar_textBoxChange(this)\"");

			//ClientID
			this.w(" id=\"" + ( (Control)this.rp.tbar ).ClientID + "_" + tb.ID + "\" ");
			//ClientName
			this.w(" name=\"" + ( (Control)this.rp.tbar ).ClientID + "_" + tb.ID + "\" ");
			//Both ClientID and Client name is  to make it compatible with other browsers then IE


			this.w(" style=\"width:" + unit + ";\" ");
			//class style
			if(string.Compare(styleCls,"NONE",true,System.Globalization.CultureInfo.CurrentCulture)!=0)
			{
				this.w(" class=\"" + styleCls + "\" ");
			}
			//tabindex
			if(tb.TabIndex != -1)
			{
				w(" tabIndex=\"");w(tb.TabIndex.ToString());w("\"");
			}
			//tooltip title
			if(tb.ToolTip != null)
			{
				w(" title=\"");w(tb.ToolTip.ToString());w("\" ");
			}
			//not a multiline text box we need to set a value. 
			//Multiline text box the value should be inside the
			//<TEXTAREA></TEXTAREA> tags
			if(tb.Text != null &&
				tb.TextMode != TextBoxMode.MultiLine )
			{
				w(" value=\"" + HttpUtility.HtmlAttributeEncode( tb.Text ) + "\"");
			}
			w(">");
			if(tb.TextMode == TextBoxMode.MultiLine)
			{
				wl(HttpUtility.HtmlEncode( tb.Text ) + "</TEXTAREA>");
			}
			//End TextBox	
			wl("");
			this.outdent();
			iwl("");
		}
		/////////////////// Render Separator //////////////////////
		internal void RenderSeparator(Items bt, int i)
		{
			TBSeparator tb = new TBSeparator();
			tb = (TBSeparator)bt[i];
			if(tb.Image == null || tb.Image.Length == 0)
			{
				iwl("<td " + cancelSelection + ">" );
				iwl("|");
				iwl("");
			}
			else
			{
				iwl("<td " + cancelSelection + ">" );
				iw("<img src= \"" + resolveImage(tb.Image,this.rp.tbar.IsOverriden));
				wl("\"/>");
				iwl("");
			}
		}
		//////////// Overriden start render
		private void StartRender( Items bt )
		{
			string imgDir = ClientScript.ResolveImageDirectory( this.rp.ImageDirectory, this.rp.tbar );

			this.ShowTrial();

			wl( this.WriteCssStyles() );
			wl("");
			// Export the start div tag
			Style style = this.rp.tbar.ControlStyle;
			iw( "<div id=\"" + ( (Control)this.rp.tbar ).ClientID + "\"" );
			this.w( this.writeStyles( style, "", imgDir ) );
			this.wl(">");
			this.indent();

			iw("<table border=\"0\" style=\"width:100%;\"" );
				
			if(!this.rp.tbar.Enabled)
			   this.w(" disabled='true'");

			this.wl(" cellpadding=\"" + rp.ItemPadding+ "\" cellspacing=\"" + rp.ItemSpacing+ "\" >");
			this.indent();
		
			this.iwl("<tr>");
			this.indent();
				

			for( int i=0,n=bt.Count; i < n; i++ )
			{
				// Check if the the item in the toolbar is
				// a button or a seperator
				if( bt[i] is TBarButton )
				{
					//assume that bt[i] class name is TBarButton
					TBarButton tb = (TBarButton)bt[i];
					if(tb.Visible)
					{
						RenderButton( (TBarButton)bt[i], i );
					}
					itemcount++;
				}
				
				//if we are rendering a text box.
				if( bt[i] is TBTextBox )
				{
					//render the text box =
					RenderTextBox( bt, i );
					itemcount++;
				}


				// Draw Custom Item
				if( bt[i] is TBCustom )
				{
					this.RenderCustom( bt, i );
					itemcount++;
				}
				//Check if the the item in the toolbar is a check group or not

				if(bt[i] is TBButtonGroup)
				{
					//Buildout check buttons
					this.RenderCheckButton( bt, i );
					gcount++;
				}
				if( bt[i] is TBSeparator )
				{
					//Refererence Separator class and draw it here.
					this.RenderSeparator( bt, i );
					itemcount++;
				}
				if( bt[i] is TBLabel )
				{
					//Refererence Label class and draw it here.
					this.RenderLabel( bt, i );
					itemcount++;
				}

			}//end of for loop 

			this.outdent();
			this.iwl("");
			this.outdent();
			this.iwl("</table>");

			//end the toolbar display
			this.outdent();
			this.iwl("</div>");
		}
		#region WriteCssStyles

		internal string WriteCssStyles() 
		{
			string imgDir = ClientScript.ResolveImageDirectory( this.rp.ImageDirectory, this.rp.tbar );

			StringBuilder sb = new StringBuilder( 128 );
			sb.Append("\n");
			sb.Append("<style type=\"text/css\">\n");
			sb.Append("." + this.rp.tbar.GetDefStyleClsName() + "\n");
			sb.Append("{\n");
			sb.Append( this.writeStyles( this.rp.tbar.DefaultStyle, "\n", imgDir ) );
			sb.Append("}\n");	
			sb.Append("\n");
			
			sb.Append("." + this.rp.tbar.GetSelStyleClsName() + "\n");
			sb.Append("{\n");
			sb.Append( this.writeStyles( this.rp.tbar.SelectedStyle, "\n", imgDir ) );
			sb.Append("}\n");	
			sb.Append("\n");	

			sb.Append("." + this.rp.tbar.GetHovStyleClsName() + "\n");
			sb.Append("{\n");
			sb.Append( this.writeStyles( this.rp.tbar.HoverStyle, "\n", imgDir ) );
			sb.Append("}\n");	
			//Now export all the styles of the button, and labels and textbox
			
			for(int i =0; i < this.rp.Items.Count; i++)
			{
				object obj = this.rp.Items[i];
				if( obj is TBObject )
					sb.Append( ( (TBObject)obj ).WriteStyles( this, "\n" ) );
			}
			sb.Append("</style>\n");
			return sb.ToString();
		}
		#endregion //WriteCssStyles
	}// close class RenderDowNLevelToolbar
}
