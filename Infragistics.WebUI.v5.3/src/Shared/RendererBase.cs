/*
 * Builds HTML markup and inline CSS text for web controls. A subclass implements VisitObjects, and
 * Render stores the writer in o before calling it, so the w, wl, iw and wi helpers only work
 * during or after Render. Indentation is kept in level and emitted as repeated inchar by wi.
 * writeStyles turns a Style into one CSS declaration string by handing parts to WriteFont,
 * WriteBorder, WriteRect and the cursor helpers, adding the given separator after each group. It
 * also stores that separator in newLine, which the cursor, margin/padding and two-argument border
 * writers read later. DrawText writes a font-tagged text fragment straight to o.
 */
using System; 
using System.Globalization;
using System.IO;
using System.Text;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Drawing;
using Infragistics.WebUI.WebControls;

namespace Infragistics.WebUI.Shared
{
	public abstract class RendererBase
	{
		#region members

		/// <summary>
		/// Writer set by Render; every o-based helper dereferences it, so calling one before Render
		/// throws a NullReferenceException.
		/// </summary>
		public HtmlTextWriter o = null;
		/// <summary>
		/// Current indent depth, changed by one through indent and outdent; at zero or below, wi
		/// writes nothing.
		/// </summary>
		public int level = 0;
		public String inchar = "\t";
		/// <summary>
		/// Separator from the last writeStyles call; WriteRect, BuildCursorString and the
		/// two-argument WriteBorder read it, so their output depends on the most recent writeStyles
		/// call.
		/// </summary>
		public String newLine = "\r\n";

		/// <summary>
		/// Scratch arrays used only by the obsolete WriteBorder, indexed top, right, bottom, left,
		/// and overwritten on each call.
		/// </summary>
		Color[]       colors = new Color[4];
		Unit[]        widths = new Unit[4];
		BorderStyle[] styles = new BorderStyle[4];
		Unit          pixel0 = Unit.Pixel(0);
		Unit          pixel1 = Unit.Pixel(1);

		#endregion //members
		#region virtual

		/// <summary>
		///  Pass off to subclass to go visit object and render them to the HTTP Output stream
		/// </summary>
		public abstract void VisitObjects( HtmlTextWriter output );

		/// <summary>
		/// Renders the control output to the specified output stream.
		/// Sets the class variable output (which is used by methods such as w(), iw(), etc) to the specified output stream. 
		/// Then, calls VisitObjects(HtmlTextWriter) to render the output.
		/// </summary>
		/// <param name="output">The output stream to write the result.</param>
		public virtual void Render( HtmlTextWriter output )
		{
			// Must be set before VisitObjects so the subclass's calls to w, wl and wi reach this
			// writer.
			this.o = output;
			VisitObjects( output );
		}

		/// <summary>
		/// The i-prefixed writers first emit level copies of inchar; wl ends lines with the
		/// writer's own NewLine rather than the newLine field, including in the StringBuilder
		/// overloads.
		/// </summary>
		protected virtual void iw( String t )	{ wi();  o.Write(t); }
		protected virtual void w( String t )	{        o.Write(t); }
		protected virtual void wl(String t)		{        o.Write(t); o.Write(o.NewLine); }
		protected virtual void wl( )			{                    o.Write(o.NewLine); }

		protected virtual void wl(StringBuilder sb, String t)  { sb.Append(t); sb.Append(o.NewLine); }
		protected virtual void wl(StringBuilder sb)            {               sb.Append(o.NewLine); }

		protected virtual void iwl(String t)                    { wi();       wl(t);  }
		protected virtual void iwl(StringBuilder sb, String t)  { wi(sb);  wl(sb, t); }

		protected virtual void indent()		{ level ++; }
		protected virtual void outdent()	{ level --; }
        protected virtual void wi() { for (int i = 0; i < level; i++) o.Write(inchar);}
        protected virtual void wi(StringBuilder sb) { for (int i = 0; i < level; i++) sb.Append(inchar); }
		/// <summary>
		/// String.Format is called without a format provider, so numbers and dates in p are
		/// formatted with the current culture.
		/// </summary>
		protected virtual void wf(String t, params object[] p)		{ w(String.Format(t, p)); }

		// Grab the style from the passed in object and render the necessary css styles
		// for the style
		protected virtual String writeStyles(Style style, String newLine, WebControl control)
		{
			// A null separator becomes empty, so declarations run together on one line; the value
			// is also kept in newLine for helpers that don't take it as a parameter.
			if ( newLine == null )
				newLine = String.Empty;
			this.newLine = newLine;
			StringBuilder str = new StringBuilder();

			// A null style returns an empty string, but only after newLine has already been
			// updated.
			if (style == null)
				return String.Empty;

			// WriteFont puts no separators between its own declarations, so one separator follows
			// the whole font group.
			if ( ! style.IsFontEmpty() )
			{
				WriteFont(str, style.Font);
				str.Append(newLine);
			}

			Color c = style.BackColor;
			// Empty and Transparent colors are both treated as unset and emit nothing; the same
			// test guards the foreground color below.
			if ( !c.IsEmpty && !c.Equals(Color.Transparent) )
				str.Append("background-color:")
					.Append(ColorTranslator.ToHtml(c))
					.Append(';')
					.Append(newLine);

			// This WriteBorder overload returns true on every path, so the separator is appended
			// here even when no border declaration was written.
			if (WriteBorder(str, style, newLine)) 
				str.Append(newLine);

			c = style.ForeColor;
			if ( !c.IsEmpty && !c.Equals(Color.Transparent) )
				str.Append("color:")
					.Append(ColorTranslator.ToHtml(c))
					.Append(';')
					.Append(newLine);

			// Unit renders with its unit suffix, e.g. Unit.Pixel(10) gives width:10px;.
			Unit w = style.Width;
			if ( ! w.IsEmpty )
				str.Append("width:")
					.Append(style.Width.ToString())
					.Append(';')
					.Append(newLine);

			Unit h = style.Height;
			if ( ! h.IsEmpty )
				str.Append("height:")
					.Append(style.Height.ToString())
					.Append(';')
					.Append(newLine);

			// WriteRect picks the property name from the Rectangle's runtime type: a Padding
			// instance is written as padding, anything else as margin.
			if ( WriteRect(str, style.Margin) )
				str.Append(newLine);

			if ( WriteRect(str, style.Padding) )
				str.Append(newLine);

			// BuildCursorString ends with the newLine field itself, so no separator is added here.
			if ( style.Cursor != Cursors.NotSet )
				WriteCursor( str, style.Cursor );

			String tempVar = style.BackgroundImage;
			if (tempVar != null && tempVar.Length > 0)
			{
				// The CSS keyword none is written as is instead of being resolved as an image URL.
				if (tempVar.Equals("none"))
				{
					str.Append("background-image:none;")
						.Append(newLine);
				}
				else
				{
					str.Append("background-image:url(")
						.Append(ResolveImagePath(tempVar, control, style))
						.Append(");")
						.Append(newLine);
				}
			}

			String tempFilter = style.CustomRules;
			if (tempFilter != null && tempFilter.Length > 0)
			{
				// Rules are split on semicolons, each piece trimmed and blank pieces dropped; e.g.
				// " a:1 ;; b:2" gives a:1; and b:2; each followed by the separator.
				String[] split = style.CustomRules.Split(';');
				String str2;
				foreach (String el in split)
				{
					str2 = el.Trim();
					if (str2.Length > 0)
						str.Append(str2).Append(';').Append(newLine);
				}
			}

			// Gradient output is appended last with no separator of its own.
			if ( style is StyleEx && ((StyleEx)style).HasGradient ) {
				str.Append( ((StyleEx)style).Gradient.Render() );
			}

			return str.ToString();
		}

		/// <summary>
		/// The control is asked first, then style.designerOwner; only when neither implements
		/// IProvideImageDirectoryResolution does ClientScript.ResolveUrl resolve the URL. style
		/// must not be null here.
		/// </summary>
		private String ResolveImagePath( String imageUrl, WebControl control, Style style ) 
		{							
			IProvideImageDirectoryResolution provider = control as IProvideImageDirectoryResolution;
			if ( provider == null )
				provider = style.designerOwner as IProvideImageDirectoryResolution;

			if ( provider != null )
				return provider.ResolveImageUrl( imageUrl );
			else
				return Infragistics.WebUI.Shared.Util.ClientScript.ResolveUrl( imageUrl, control );
		}	

		/// <summary>
		/// Passes a null control, so image resolution falls back to style.designerOwner and then to
		/// the shared resolver.
		/// </summary>
		protected virtual String writeStyles( Style style, String newLine )
		{
			return this.writeStyles(style, newLine, null);
		}
		
		private void WriteCursor(StringBuilder s, Cursors cursor) 
		{ 
			s.Append(BuildCursorString(cursor));
		}
		private void WriteCursor(TextWriter s, Cursors cursor) 
		{ 
			s.Write(BuildCursorString(cursor));
		}

		/// <summary>
		/// Returns empty for NotSet; otherwise cursor:name; followed by the current newLine field.
		/// </summary>
		private String BuildCursorString(Cursors cursor) {
			StringBuilder sb = new StringBuilder(32);
			
			if ( cursor != Cursors.NotSet ) 
			{			
				sb.Append("cursor:");
				sb.Append(GetCrossBrowserCompatibleCursorName(cursor));
				sb.Append(';');
				sb.Append(this.newLine);
			}
			
			return sb.ToString();
		}
		
		internal static string GetCrossBrowserCompatibleCursorName(Cursors cursor)
		{
			// Hand maps to the CSS pointer keyword; every other value is written as its enum
			// member name.
			if (cursor == Cursors.Hand) // For crossBrowser compatibility
				return "pointer";

			return cursor.ToString();
		}
		
		protected virtual String WriteFont(FontInfo font, String newLine)
		{
			StringBuilder s = new StringBuilder();
			WriteFont(s, font);
			s.Append(newLine);
			return s.ToString();
		}

		protected String borderStyleToString( BorderStyle bs )
		{
			return bs.ToString();
		}

		private String writeColor( Color color )
		{
			return ColorTranslator.ToHtml(color);
		}

		/// <summary>
		/// Each declaration ends in a semicolon but gets no separator; a null font writes nothing.
		/// Decorations are space-joined, e.g. Underline plus Strikeout gives
		/// text-decoration:underline line-through;.
		/// </summary>
		protected virtual void WriteFont(StringBuilder str, FontInfo font)
		{
			if (font == null)
				return;
			
			WriteFontName(str, font, "font-family:", ";");
			if ( !font.Size.IsEmpty )
				str.Append("font-size:").Append(font.Size.ToString(CultureInfo.InvariantCulture)).Append(';');
			if ( font.Bold )
				str.Append("font-weight:bold;");
			if ( font.Italic )
				str.Append("font-style:italic;");
			if ( font.Underline || font.Overline || font.Strikeout)
			{
				str.Append("text-decoration:");
				if ( font.Underline )
					str.Append("underline");
				if ( font.Overline )
					str.Append(" overline");
				if ( font.Strikeout )
					str.Append(" line-through");
				str.Append(';');
			}
		}
		
		/// <summary>
		/// Names of one character or less are skipped and commas go only between written names;
		/// e.g. Names {"Arial","Verdana"} with start font-family: and end ; gives
		/// font-family:Arial,Verdana;. The end text is written only if some name was written.
		/// </summary>
		protected virtual void WriteFontName(StringBuilder str, FontInfo f, String start, String end)
		{
			bool comma = false;
			for (int i = 0; i < f.Names.Length; i++)
			{
				if (f.Names[i].Length > 1)
				{
					if (i == 0) str.Append(start);
					if (comma) str.Append(',');
					str.Append(f.Names[i]);
					comma = true;
				}
			}
			if (comma) str.Append(end);
		}

		/// <summary>
		/// If any side is empty, each set side gets its own longhand declaration followed by
		/// newLine; if all four are set, one shorthand in top right bottom left order is written
		/// with no trailing separator. e.g. only Top=2px on a Padding gives padding-top:2px;.
		/// </summary>
		protected virtual bool WriteRect(StringBuilder str, Rectangle r)
		{
			if (r == null || r.IsEmpty()) 
				return false;
			
			String prop = (r is Padding) ? "padding" : "margin";
			if ( r.Top.IsEmpty || r.Left.IsEmpty || r.Bottom.IsEmpty || r.Right.IsEmpty )
			{
				if (!r.Top.IsEmpty)
					str.Append(prop + "-top:" + r.Top.ToString(CultureInfo.InvariantCulture)).Append(';').Append(newLine);

				if (!r.Right.IsEmpty)
					str.Append(prop + "-right:" + r.Right.ToString(CultureInfo.InvariantCulture)).Append(';').Append(newLine);

				if (!r.Bottom.IsEmpty)
					str.Append(prop + "-bottom:" + r.Bottom.ToString(CultureInfo.InvariantCulture)).Append(';').Append(newLine);

				if (!r.Left.IsEmpty)
					str.Append(prop + "-left:" + r.Left.ToString(CultureInfo.InvariantCulture)).Append(';').Append(newLine);

				return true;
			}
			str.Append(prop).Append(':');
			str.Append(r.Top.ToString(CultureInfo.InvariantCulture)).Append(' ');
			str.Append(r.Right.ToString(CultureInfo.InvariantCulture)).Append(' ');
			str.Append(r.Bottom.ToString(CultureInfo.InvariantCulture)).Append(' ');
			str.Append(r.Left.ToString(CultureInfo.InvariantCulture)).Append(';');
			return true;
		}

		/// <summary>
		/// Shorthand color, style and width come first, then per-side overrides from BorderDetails,
		/// so the later per-side declarations take effect in CSS.
		/// </summary>
		protected virtual bool WriteBorder( StringBuilder s, System.Web.UI.WebControls.Style basestyle, String newLine )
		{
			Color color = basestyle.BorderColor;
			if ( !color.IsEmpty && !color.Equals(Color.Transparent) )
				s.Append("border-color:")
					.Append(ColorTranslator.ToHtml(color))
					.Append(';')
					.Append(newLine);

			BorderStyle bstyle = basestyle.BorderStyle;
			if ( bstyle != BorderStyle.NotSet )
				s.Append("border-style:")
					.Append(bstyle.ToString())
					.Append(';')
					.Append(newLine);

			Unit width = basestyle.BorderWidth;
			if ( !width.IsEmpty )
				s.Append("border-width:")
					.Append(width.ToString())
					.Append(';')
					.Append(newLine);

			// The cast targets this namespace's Style, not the System.Web one in the parameter, so
			// plain ASP.NET styles stop after the shorthand declarations.
			Style base_style = basestyle as Style;
			if ( base_style == null || !base_style.HasBorderDetails )
				return true;

			color = base_style.BorderDetails.ColorLeft;
			if ( !color.IsEmpty && !color.Equals(Color.Transparent) )
				s.Append("border-left-color:")
					.Append(ColorTranslator.ToHtml(color))
					.Append(';')
					.Append(newLine);

			color = base_style.BorderDetails.ColorTop;
			if ( !color.IsEmpty && !color.Equals(Color.Transparent) )
				s.Append("border-top-color:")
					.Append(ColorTranslator.ToHtml(color))
					.Append(';')
					.Append(newLine);

			color = base_style.BorderDetails.ColorRight;
			if ( !color.IsEmpty && !color.Equals(Color.Transparent) )
				s.Append("border-right-color:")
					.Append(ColorTranslator.ToHtml(color))
					.Append(';')
					.Append(newLine);

			color = base_style.BorderDetails.ColorBottom;
			if ( !color.IsEmpty && !color.Equals(Color.Transparent) )
				s.Append("border-bottom-color:")
					.Append(ColorTranslator.ToHtml(color))
					.Append(';')
					.Append(newLine);

			width = base_style.BorderDetails.WidthLeft;
			if ( !width.IsEmpty )
				s.Append("border-left-width:")
					.Append(width.ToString())
					.Append(';')
					.Append(newLine);

			width = base_style.BorderDetails.WidthTop;
			if ( !width.IsEmpty )
				s.Append("border-top-width:")
					.Append(width.ToString())
					.Append(';')
					.Append(newLine);

			width = base_style.BorderDetails.WidthRight;
			if ( !width.IsEmpty )
				s.Append("border-right-width:")
					.Append(width.ToString())
					.Append(';')
					.Append(newLine);

			width = base_style.BorderDetails.WidthBottom;
			if ( !width.IsEmpty )
				s.Append("border-bottom-width:")
					.Append(width.ToString())
					.Append(';')
					.Append(newLine);

			bstyle = base_style.BorderDetails.StyleLeft;
			if ( bstyle != BorderStyle.NotSet )
				s.Append("border-left-style:")
					.Append(bstyle.ToString())
					.Append(';')
					.Append(newLine);

			bstyle = base_style.BorderDetails.StyleTop;
			if ( bstyle != BorderStyle.NotSet )
				s.Append("border-top-style:")
					.Append(bstyle.ToString())
					.Append(';')
					.Append(newLine);

			bstyle = base_style.BorderDetails.StyleRight;
			if ( bstyle != BorderStyle.NotSet )
				s.Append("border-right-style:")
					.Append(bstyle.ToString())
					.Append(';')
					.Append(newLine);

			bstyle = base_style.BorderDetails.StyleBottom;
			if ( bstyle != BorderStyle.NotSet )
				s.Append("border-bottom-style:")
					.Append(bstyle.ToString())
					.Append(';')
					.Append(newLine);

			return true;
		}

		/// <summary>
		/// Uses the newLine field left by the last writeStyles call.
		/// </summary>
		protected virtual bool WriteBorder( StringBuilder s, System.Web.UI.WebControls.Style basestyle ) {
			return WriteBorder(s, basestyle, newLine);
		}

		[ Obsolete("Please use WriteBorder(StringBuilder s, System.Web.UI.WebControls.Style style) instead.") ]
        protected virtual bool WriteBorder(StringBuilder str, System.Web.UI.WebControls.Style style, BorderDetails bd, bool onePixel)
        {
            // Resolves one width, style and color from the Style, then lets BorderDetails override
            // each side; each property is written as one value when all four sides match, or as
            // four space-separated values in top right bottom left order otherwise.
            string colorPrefix = "border-color:";
            string widthPrefix = "border-width:";
            string styleBrown = "border-style:";
            bool changes = false;

            // Get start from Border Property Style
            Color color = style.BorderColor;
            if (color.Equals(Color.Transparent))
                color = Color.Empty;
            Unit width = style.BorderWidth;
            BorderStyle bstyle = style.BorderStyle;
            // With no width set: style None gives 0px; a set style, a color or onePixel gives 1px;
            // otherwise 0px.
            if (width.IsEmpty)
            {
                if (bstyle == BorderStyle.None)
                    width = pixel0;
                else if (bstyle != BorderStyle.NotSet ||
                    !color.IsEmpty || onePixel)
                    width = pixel1;
                else
                    width = pixel0;
            }

            // The step above always leaves width non-empty, since Unit.Pixel(0) is not IsEmpty, so
            // NotSet resolves to Solid here.
            if (bstyle == BorderStyle.NotSet)
                bstyle = (color.IsEmpty && width.IsEmpty) ? BorderStyle.None : BorderStyle.Solid;

            colors[0] = color;
            widths[0] = width;
            styles[0] = bstyle;
            bool perc = false;
            bool perw = false;
            bool pers = false;

            // Gather start from BorderDetails Style
            if (bd == null && style is Style)
                bd = ((Style)style).BorderDetails;
            if (bd != null)
            {
                colors[0] = bd.ColorTop;
                colors[1] = bd.ColorRight;
                colors[2] = bd.ColorBottom;
                colors[3] = bd.ColorLeft;
                widths[0] = bd.WidthTop;
                widths[1] = bd.WidthRight;
                widths[2] = bd.WidthBottom;
                widths[3] = bd.WidthLeft;
                styles[0] = bd.StyleTop;
                styles[1] = bd.StyleRight;
                styles[2] = bd.StyleBottom;
                styles[3] = bd.StyleLeft;

                // Empty or Transparent sides take the shorthand value; any side differing from top
                // sets that property's flag. e.g. top 1px, right empty, bottom 2px, left empty
                // with shorthand 1px gives widths 1px 1px 2px 1px and perw true.
                for (int i = 0; i < 4; i++)
                {
                    if (colors[i].IsEmpty || colors[i].Equals(Color.Transparent))
                        colors[i] = color;
                    if (!colors[0].Equals(colors[i]))
                        perc = true;

                    if (widths[i].IsEmpty)
                        widths[i] = width;
                    if (!widths[0].Equals(widths[i]))
                        perw = true;

                    if (styles[i] == BorderStyle.NotSet)
                        styles[i] = bstyle;
                    if (styles[0] != styles[i])
                        pers = true;
                }

                // Matching sides collapse back into color, width and bstyle; the write step then
                // returns false with no output when a uniform width is 0 or a uniform style is
                // None.
                if (!perc)
                    color = colors[0];
                if (!perw)
                    width = widths[0];
                if (!pers)
                    bstyle = styles[0];
            }

            // Write
            if ((!perw && width.Value == 0) || (!pers && bstyle == BorderStyle.None))
                return false;

            str.Append(widthPrefix);
            if (!perw)
            {
                str.Append(widths[0].ToString(CultureInfo.InvariantCulture));
            }
            else
            {
                for (int i = 0; i < 4; i++)
                {
                    str.Append(widths[i].ToString(CultureInfo.InvariantCulture));
                    if (i < 3) str.Append(' ');
                }
            }
            str.Append(';');

            str.Append(styleBrown);
            if (!pers)
            {
                str.Append(bstyle.ToString(CultureInfo.InvariantCulture));
            }
            else
            {
                for (int i = 0; i < 4; i++)
                {
                    str.Append(styles[i].ToString(CultureInfo.InvariantCulture));
                    if (i < 3) str.Append(' ');
                }
            }
            str.Append(';');

            // The color is written when sides differ, a color was set, or onePixel is true; a
            // uniform empty color then falls back to Gray.
            if (perc || !color.IsEmpty || onePixel)
            {
                str.Append(colorPrefix);
                if (!perc)
                {
                    str.Append(ColorTranslator.ToHtml(color.IsEmpty ? Color.Gray : color));
                }
                else
                {
                    for (int i = 0; i < 4; i++)
                    {
                        str.Append(ColorTranslator.ToHtml(colors[i]));
                        if (i < 3) str.Append(' ');
                    }
                }
                str.Append(';');
            }

            return true;
        }

		/// <summary>
		/// Copies the control's inline CSS attributes as key:value; pairs with no separator; a null
		/// control or an empty collection writes nothing.
		/// </summary>
		protected virtual void RenderAttributes( StringBuilder str, WebControl c )
		{
			if ( c == null || c.Attributes == null )
				return;
			
			CssStyleCollection coll = c.Attributes.CssStyle;
			if ( coll == null || coll.Count < 1)
				return;
				
			foreach ( String eachKey in coll.Keys )
				str.Append(eachKey).Append(':').Append(coll[eachKey]).Append(';');
		}

		// Draw text if styles filled in
		protected virtual void DrawText(System.Web.UI.WebControls.Style style, String text) 
		{

			// style and text must not be null. Font face, color, underline, bold and italic apply
			// only to non-empty text; empty text renders a non-breaking space with at most the
			// font size.
			FontInfo font = style.Font;

			StringBuilder sb = new StringBuilder("<font");

			// Add the font name if any
			if (text.Length > 0) 
			{
				WriteFontName(sb, font, " face=\"", "\"");
			}

			// add the style
			sb.Append(" style=\"");

			// add the size if any
			if (!font.Size.IsEmpty) 
				sb.Append("font-size:").Append(font.Size.ToString(CultureInfo.InvariantCulture)).Append(';');

			if (text.Length > 0) 
			{
				Color color = style.ForeColor;

				// add the color if any
				if (!color.IsEmpty) 
					sb.Append("color:").Append(ColorTranslator.ToHtml(color)).Append(';');

				// add the name if any
				WriteFontName(sb, font, "font-face:", ";");

				// add the underline if any
				if (font.Underline) sb.Append("text-decoration:underline;");
			}
			sb.Append("\">");

			// add the bolding and italics if any
			if (text.Length > 0) 
			{
				if (font.Bold) sb.Append("<b>");
				if (font.Italic) sb.Append("<i>");
			}
			// The text, or the non-breaking space, is padded with one space on each side.
			sb.Append(" ").Append((text.Length == 0) ? "&nbsp;" : text).Append(" ");

			// close up the bolding and italics
			if (text.Length > 0) 
			{
				if (font.Italic) sb.Append("</i>");
				if (font.Bold) sb.Append("</b>");
			}
			sb.Append("</font>");
			w(sb.ToString());
		}

		#endregion //virtual
	}
}
