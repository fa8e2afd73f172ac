/*
 * Renders a WebButtonBase as one HTML input element, a submit button when AutoSubmit is set and a
 * plain button otherwise, styled from the owner's ControlStyle merged with its Appearance style.
 * Only background color, width, height, foreground color and the control's inline CSS attributes
 * go into the style attribute, and the markup is built in a StringBuilder and written in one call.
 */
using System;
using System.Text;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Globalization;
using System.Drawing;
using Infragistics.WebUI.Shared;

namespace Infragistics.WebUI.WebControls.Buttons
{

	internal class ButtonRenderDown : RendererBase
	{
		internal WebButtonBase owner = null;

		internal ButtonRenderDown( WebButtonBase owner )
		{
			this.owner = owner;
		}

		public override void VisitObjects(HtmlTextWriter o)
		{
			//Set style properties
			Infragistics.WebUI.Shared.Style style = new Infragistics.WebUI.Shared.Style(false);
			// ControlStyle is copied first and Appearance.Style merged onto it, so both sources
			// feed the single Style read below.
			style.CopyFrom(owner.ControlStyle);
			style.Merge(owner.Appearance.Style, false);
			

			StringBuilder str = new StringBuilder();
			str.Append(o.NewLine);
			// Indents by the renderer's level, after a leading line break.
			wi(str);
			str.Append("<input id=\"").Append(owner.htmlID).Append("\" type=\"");
			str.Append(owner.AutoSubmit ? "submit" : "button");
			str.Append("\" style=\"");

			Color color = style.BackColor;
			if ( !color.IsEmpty && !color.Equals(Color.Transparent) )
				str.Append("background-color:").Append(ColorTranslator.ToHtml(color)).Append(';');

			Unit val = style.Width;
			if ( !val.IsEmpty )
				str.Append("width:").Append(val.ToString(CultureInfo.InvariantCulture)).Append(';');

			val = style.Height;
			if ( !val.IsEmpty )
				str.Append("height:").Append(val.ToString(CultureInfo.InvariantCulture)).Append(';');

			color = style.ForeColor;
			if ( !color.IsEmpty && !color.Equals(Color.Transparent) )
				str.Append("color:").Append(ColorTranslator.ToHtml(color)).Append(';');

			RenderAttributes(str, owner);

			// The name is the UniqueID so the posted value maps back to this control, while id
			// uses htmlID.
			str.Append("\" name=\"").Append(owner.UniqueID).Append("\"");
			// The caption goes through the owner's ToHtmlString. AccessKey and ToolTip are HTML
			// encoded.
			str.Append(" value=\"").Append(owner.ToHtmlString(owner.Text)).Append("\"");

			// AccessKey and ToolTip are each emitted only when non-empty; the tooltip is written
			// as the alt attribute.
			String temp = owner.AccessKey;
			if ( temp.Length > 0 )
				str.Append(" accesskey=\"").Append(System.Web.HttpUtility.HtmlEncode(temp)).Append("\"");
			
			temp = owner.ToolTip;
			if ( temp.Length > 0 )
				str.Append(" alt=\"").Append(System.Web.HttpUtility.HtmlEncode(temp)).Append("\"");
			
			str.Append(" />");
			str.Append(o.NewLine);
			w(str.ToString());
		}
	}
}
