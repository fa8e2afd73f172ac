/*
 * Builds CSS declaration text from a listbar Style for concrete renderers that derive from this
 * abstract class. writeStyles checks the style's properties in a fixed order and appends a
 * declaration only for those that are set, with newLine after each one. Background image URLs go
 * through getRelativePath, which each subclass supplies.
 */
using System;
using System.Text;
using System.Drawing;
using System.Web.UI.WebControls;

using Infragistics.WebUI.Shared;

namespace Infragistics.WebUI.UltraWebListbar
{
	/// <summary>
	/// Creates Html that represents the webcontrol with a specified style
	/// </summary>
	public abstract class RendererBase: Infragistics.WebUI.Shared.RendererBase
	{
        /// <summary>
        /// Consecutive integer identifiers from 0 to 11, with CssAll last.
        /// </summary>
        internal const int GroupButton = 0;
        internal const int GroupButtonHover = 1;
	    internal const int GroupButtonSelected = 2;
	    internal const int HeaderCollapsed = 3;
	    internal const int HeaderExpanded = 4;
	    internal const int HeaderHover = 5;
	    internal const int Group = 6;
	    internal const int Item = 7;
	    internal const int ItemHover = 8;
	    internal const int ItemSelected = 9;
	    internal const int Control = 10;
        internal const int CssAll = 11;

		protected internal abstract string getRelativePath( string imageUrl );
		
		protected override string writeStyles( Infragistics.WebUI.Shared.Style style, string newLine )
		{
			StringBuilder str = new StringBuilder();
			
 			// A null style yields an empty string, so the caller gets no declarations.
 			if ( style == null )
			{
				return string.Empty;
			}

			if ( !style.IsFontEmpty() )
			{
				WriteFont( str, style.Font );
				str.Append( newLine );
			}

			string color;

			// Both Empty and Transparent colors are skipped, so neither produces a
			// background-color declaration.
			if ( style.BackColor != System.Drawing.Color.Empty &&
				 !style.BackColor.Equals(System.Drawing.Color.Transparent) )
			{
				color = writeColor(style.BackColor);
				str.Append( " background-color:" );
				str.Append( color );
				str.Append( ";" );
				str.Append( newLine );
			}

			WriteBorder( str,style, newLine );
			
			if ( style.ForeColor != System.Drawing.Color.Empty &&
				 !style.ForeColor.Equals(System.Drawing.Color.Transparent) )
			{
				color = writeColor(style.ForeColor);
				str.Append( " color:" );
				str.Append( color );
				str.Append( ";" );
				str.Append( newLine );
			}
			
			if ( style.Width != System.Web.UI.WebControls.Unit.Empty )
			{
				str.Append( " width:" );
				str.Append( style.Width.ToString() );
				str.Append( ";" );
				str.Append( newLine );
			}
			
			if ( style.Height != System.Web.UI.WebControls.Unit.Empty )
			{
				str.Append( " height:" );
				str.Append( style.Height.ToString() );
				str.Append( ";" );
				str.Append( newLine );
			}

			// WriteRect reports whether it wrote anything, and the newline is added only then, so
			// an unset margin or padding leaves no blank line.
			if ( WriteRect( str, style.Margin ) )
			{
				str.Append( newLine );
			}
			
			if ( WriteRect( str, style.Padding ) )
			{
				str.Append( newLine );
			}

			// Auto writes nothing; any other value is written as its enum name.
			if ( style.Cursor != Cursors.Auto )
			{
				str.Append( " cursor:" );
				str.Append( style.Cursor.ToString() );
				str.Append( ";" );
				str.Append( newLine );
			}
		
			if ( style.BackgroundImage != null &&
				 style.BackgroundImage.Length > 0 )
			{
					WriteBackgroundImage( str, style.BackgroundImage );
					str.Append( newLine );
			}

		
			if ( style.CustomRules != null &&
				 style.CustomRules.Length > 0 )
			{
				// Splitting on semicolons and dropping empty pieces turns "a:b;;c:d" into " a:b;"
				// and " c:d;", each followed by newLine.
				char[] delimiters = new char[]{';'};
		
				string[] rules = style.CustomRules.Split( delimiters );
				for ( int i = 0; i < rules.Length; i++ )
				{
					if ( rules[i].Length > 0 )
					{
						str.Append( " " );
						str.Append( rules[i] );
						str.Append( ";" );
						str.Append( newLine );
					}
				}
			}
			
 			return str.ToString();
		}

		private string writeColor( Color color ) 
		{

			return ColorTranslator.ToHtml(color);
		}

		
		protected virtual void WriteBackgroundImage( StringBuilder str, string image )
		{
			str.Append( " background-image:url(" );
			str.Append( getRelativePath(image) );			
			str.Append( ");" );
		}
	}
}
