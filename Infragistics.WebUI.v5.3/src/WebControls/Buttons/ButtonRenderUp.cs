/*
 * Renders a web button as nested HTML tables built into one StringBuilder, then appends a script
 * call that hands the client its settings and one style string per appearance. VisitObjects is the
 * entry point. It rebuilds controlStyle and appearance from the owner, runs SetScriptAttributes
 * (and through it CheckAppearance) to fill a_script, shift, extraPadding and innerBorderWidth,
 * then writes the main table and main cell, the content via DrawFields, DrawText, DrawImage and
 * DrawInput, the rounded corner cells and RenderInitScript. The script part reads state that the
 * drawing part set earlier in the same pass, so that order must hold: padding0, a_script bits
 * added by WriteOuterBorder, and the inputWasPainted flag. All fields are per-render state that
 * VisitObjects resets or recomputes on each call.
 */
namespace Infragistics.WebUI.WebControls.Buttons
{
	using System;
	using Infragistics.WebUI.Shared;

	using System.Web.UI;
	using System.Drawing;
	using System.ComponentModel;
	using System.Web.UI.WebControls;

	using Style = Infragistics.WebUI.Shared.Style;
	using Rectangle = Infragistics.WebUI.Shared.Rectangle;
	using BorderStyle = System.Web.UI.WebControls.BorderStyle;

	//	----- 
	//	ButtonRenderUp
	//	------------------------------
	/// <summary>
	/// Renderer for WebButton upLevel browser (IE4+).
	/// </summary>
	
	
	
	public class ButtonRenderUp : RendererBase
	{
		/// <summary>
		/// Bit flags for a_script. A set bit means at least one appearance changes that property,
		/// so WriteScriptAppearance must emit it in each appearance string.
		/// </summary>
		protected const int	A_BorderWidth			= 0x01;
		protected const int	A_BorderStyle			= 0x02;
		protected const int	A_BorderColor			= 0x04;
		protected const int	A_BackColor				= 0x08;
		protected const int	A_ForeColor				= 0x10;
		protected const int	A_BackgroundImage		= 0x20;
		protected const int	A_FontName				= 0x40;
		protected const int	A_FontSize				= 0x80;
		protected const int	A_FontBold				= 0x100;
		protected const int	A_FontItalic			= 0x200;
		protected const int	A_FontUnderline			= 0x400;
		protected const int	A_FontOverline			= 0x800;
		protected const int	A_FontStrikeout			= 0x1000;
		protected const int	A_CssClass				= 0x2000;
		protected const int	A_ImageUrl				= 0x4000;
		protected const int	A_Padding				= 0x8000;
		/// <summary>
		/// The four custom-rule flags pair in order with CustomRules indexes 0 to 3 and with
		/// A_ID_CustomRule1 to A_ID_CustomRule4.
		/// </summary>
		protected const int	A_CustomRule1			= 0x100000;
		protected const int	A_CustomRule2			= 0x200000;
		protected const int	A_CustomRule3			= 0x400000;
		protected const int	A_CustomRule4			= 0x800000;
		/// <summary>
		/// The inner-border flags sit in the high bits, apart from the outer-border flags, so both
		/// kinds can be set at once.
		/// </summary>
		protected const int	A_InnerBorderWidth		= 0x10000000;
		protected const int	A_InnerBorderStyle		= 0x20000000;
		protected const int	A_InnerBorderColor		= 0x40000000;

		/// <summary>
		/// Keys written before each value in a script appearance string, as "key;value;". The
		/// padding entry uses A_ID_Padding in the same way, from WritePadding.
		/// </summary>
		protected const string A_ID_BorderWidth		= "bw";
		protected const string A_ID_BorderStyle		= "bs";
		protected const string A_ID_BorderColor		= "bc";
		protected const string A_ID_BackColor		= "bg";
		protected const string A_ID_ForeColor		= "clr";
		protected const string A_ID_BackgroundImage	= "bgi";
		protected const string A_ID_FontName		= "ff";
		protected const string A_ID_FontSize		= "fs";
		protected const string A_ID_FontBold		= "fb";
		protected const string A_ID_FontItalic		= "fi";
		/// <summary>
		/// A single key covers underline, overline and strikeout, because the script receives only
		/// one text-decoration value.
		/// </summary>
		protected const string A_ID_TextDecoration	= "td";
		protected const string A_ID_CustomRule1		= "filter";
		protected const string A_ID_CustomRule2		= "ls";
		protected const string A_ID_CustomRule3		= "wm";
		protected const string A_ID_CustomRule4		= "?";
		protected const string A_ID_CssClass		= "cn";
		protected const string A_ID_ImageUrl		= "img";
		protected const string A_ID_Padding			= "pd";
		protected const string A_ID_InnerBorderWidth = "ibw";
		protected const string A_ID_InnerBorderStyle = "ibs";
		protected const string A_ID_InnerBorderColor = "ibc";
		protected const string A_ID_BgColor			= "x";

		/// <summary>
		/// Suffixes appended to owner.htmlID to form the element ids of the rendered parts. The
		/// hidden input itself gets the bare htmlID.
		/// </summary>
		internal const string ID_tableMain		= "__1";
		internal const string ID_tableOuter		= "__2";
		internal const string ID_spanText		= "__3";
		internal const string ID_imgImage		= "__4";
		internal const string ID_tdMain			= "__5";
		internal const string ID_tdTopRight		= "__6";
		internal const string ID_tdBottomLeft	= "__7";
		internal const string ID_tdBottomRight	= "__8";
		internal const string ID_tableInner		= "__9";
		internal const string ID_inputViewState	= "__10";

		/// <summary>
		/// Button whose properties every render reads; set once in the constructor.
		/// </summary>
		protected WebButtonBase			owner;
		/// <summary>
		/// Control style merged with the normal appearance style. It is reused across renders and
		/// reset at the start of each VisitObjects.
		/// </summary>
		protected Style					controlStyle;
		/// <summary>
		/// Copy of the appearance the owner reports for the current state; allocated once,
		/// refreshed each render.
		/// </summary>
		protected ButtonAppearance		appearance;

		/// <summary>
		/// Rounded-corner image URL, or null when the button has none. roundedWidth and
		/// roundedHeight are zero whenever it is null.
		/// </summary>
		protected string				rounded;
		private int						roundedWidth;
		private int						roundedHeight;
		/// <summary>
		/// Only true when rounded is null, because VisitObjects forces it false otherwise; selects
		/// the virtual rounded-table hooks.
		/// </summary>
		private bool					roundedTable;
		/// <summary>
		/// Makes DrawInput emit the hidden input at most once per render, even though DrawFields,
		/// DrawText and VisitObjects may each call it.
		/// </summary>
		protected bool					inputWasPainted;

		protected string				cssClass		= string.Empty;
		/// <summary>
		/// Seeded with the rounded corner sizes, then replaced or added to by WriteOuterBorder;
		/// RenderScriptParams sends them only for badBrowser without the outer table.
		/// </summary>
		private int						borderWidth;
		private int						borderHeight;

		/// <summary>
		/// -1 when any control padding side uses a non-pixel unit, which turns the shift handling
		/// off; otherwise the OR of ContentShift bits collected from appearances 1 and up.
		/// </summary>
		private int						shift;
		protected int					state;
		/// <summary>
		/// -1 disables extra padding. Otherwise it is the number of pixels by which a later
		/// appearance's inner border is wider than the normal one's, as set in CheckAppearance.
		/// </summary>
		private int						extraPadding	= -1;
		/// <summary>
		/// Integer average of the normal appearance's top and bottom inner border widths.
		/// </summary>
		private int						innerBorderWidth;
		/// <summary>
		/// When true, DrawImage writes the outer border onto the img element.
		/// </summary>
		private bool					borderImage;

		/// <summary>
		/// Bitmask of the A_ flags. SetScriptAttributes and CheckAppearance build it, and
		/// WriteOuterBorder can add A_BorderWidth during drawing.
		/// </summary>
		protected int					a_script;

		/// <summary>
		/// True only in design mode with browser defaults and no css class, when the owner allows
		/// borders and background. The border and color writers then fall back to fixed default
		/// colors.
		/// </summary>
		protected bool					fixDesignStyle;
		private bool					percentWidth;
		private bool					percentHeight;
		/// <summary>
		/// True for any non-IE client and for IE 5.0 to 5.4.
		/// </summary>
		private bool					badBrowser;
		/// <summary>
		/// True when a badBrowser button is inline; the main table is then wrapped in an extra
		/// table that carries display, attributes and fixed size.
		/// </summary>
		private bool					extraInlineTable;

		/// <summary>
		/// CSS property prefixes matched against custom rules, indexed 0 to 3. Index 0 goes on the
		/// main table, indexes 1 and 2 go on the text span, and all four can appear in script
		/// strings. The array is passed to FillCustomRules.
		/// </summary>
		private static string [ ] CustomRules		= new string [ ] { "filter:",
																	   "letter-spacing:",
																	   "writing-mode:",
																	   "?:"};
		/// <summary>
		/// Base pixel padding of the main cell in top, right, bottom, left order. It is filled by
		/// VisitObjects before WritePadding reads it through BordersEnum indexes, and it is only
		/// filled when shift or extraPadding is positive.
		/// </summary>
		private int [ ]	padding0;



		/// <summary>
		/// Stores the button; all other state is computed per render in VisitObjects.
		/// </summary>
		public ButtonRenderUp( WebButtonBase owner )
		{
			this.owner	= owner;
		}

		public override void VisitObjects(HtmlTextWriter o)
		{
			// Reset before CopyFrom so values from the previous render do not carry into this one;
			// the normal appearance style is then merged over the control style.
			if ( null == controlStyle )
				controlStyle = new Infragistics.WebUI.Shared.Style( false );
			else
				controlStyle.Reset( );
			controlStyle.CopyFrom( owner.ControlStyle );
			controlStyle.Merge( owner.Appearance.Style, false );

			cssClass	= owner.GetCss( );
			fixDesignStyle	= false;
			// Only applies with browser defaults and no css class. Design mode just sets
			// fixDesignStyle, while run time lets the owner preset controlStyle.
			if ( owner.UseBrowserDefaults && 0 == cssClass.Length )
				if ( owner.IsDesignMode )
					fixDesignStyle	= owner.CanHaveBordersAndBackground( );
				else
					owner.DoPreset( controlStyle );

			// Cleared here so that the first DrawInput call in this render writes the input.
			inputWasPainted	= false;

			// Without a rounded image the owner may ask for a rounded table instead; the corner
			// sizes come from the owner only when an image exists.
			rounded			= owner.GetRoundedImage( );
			roundedTable	= null == rounded ? owner.IsRoundedTable( ) : false;
			roundedWidth	= null == rounded ? 0 : owner.GetRoundedWidthHeight( true, false );
			roundedHeight	= null == rounded ? 0 : owner.GetRoundedWidthHeight( false, false );
			// The border size starts at the corner size; WriteOuterBorder replaces or extends it
			// if a border is written.
			borderWidth		= roundedWidth;
			borderHeight	= roundedHeight;

			// Allocated once and refreshed with CopyFrom on every render, so a change of state
			// shows up here.
			if ( null == appearance )
				appearance = new ButtonAppearance( null, null, false );
			appearance.CopyFrom( owner.GetAppearance( ) );

			state			= owner.GetState( );

			// Must run before any padding or border output, because it sets extraPadding,
			// innerBorderWidth and shift that the code below reads, and the a_script bits that the
			// script reads.
			SetScriptAttributes( );

			string	text	= owner.GetText( );
			string	url		= owner.GetImageUrl( );

			// VerticalAll is the "not set" value and becomes an empty string. The image alignment
			// falls back to the overall one, and with no text the overall one takes the image's.
			// Example: only VerticalImage set and empty text gives both strings that value.
			string	alignV	= ButtonAlignmentsVerticalProperty.VerticalAll ==
				owner.Alignments.VerticalAll ? string.Empty : owner.Alignments.VerticalAll.ToString( );
			string	alignI	= ButtonAlignmentsVerticalProperty.VerticalAll ==
				owner.Alignments.VerticalImage ? string.Empty : owner.Alignments.VerticalImage.ToString( );
			if ( 0 == alignI.Length )
				alignI = alignV;
			if ( 0 == text.Length )
				alignV = alignI;

			System.Text.StringBuilder str = new System.Text.StringBuilder( );

			str.Append( o.NewLine );

			// For example, IE 5.5 gives false and IE 5.0 gives true.
			badBrowser		= false == owner.Client.IsIE ||
				5 == owner.Client.MajorVersion && 5 > owner.Client.MinorVersion;
			extraInlineTable = badBrowser && ButtonDisplayMode.Inline == owner.DisplayMode;
			percentWidth	= UnitType.Percentage == controlStyle.Width.Type;
			percentHeight	= UnitType.Percentage == controlStyle.Height.Type;
			// The outer table takes display, attributes and pixel width and height. Percentage
			// sizes are left off here and also kept off the inner table through WriteOuterStyle's
			// flags.
			if ( extraInlineTable )
			{
				str.Append( "<table cellspacing=\"0\" cellpadding=\"0\" id=\"" ).Append( owner.htmlID ).
					Append( ID_tableOuter ).Append( "\" style=\"" );
				if ( ButtonDisplayMode.Inline == owner.DisplayMode )
					str.Append( "display:inline;" );
				RenderAttributes( str, owner );
				if ( false == percentWidth && false == controlStyle.Width.IsEmpty )
					str.Append( "width:" ).Append( controlStyle.Width.ToString( System.Globalization.CultureInfo.InvariantCulture ) ).Append( ';' );
				if ( false == percentHeight && false == controlStyle.Height.IsEmpty )
					str.Append( "height:" ).Append( controlStyle.Height.ToString( System.Globalization.CultureInfo.InvariantCulture ) ).Append( ';' );
				str.Append( "\"><tr><td>" );
				str.Append( o.NewLine );
				indent( );
				wi( str );
			}

			// The main table always exists. Its id is htmlID plus ID_tableMain, which the script
			// side can look up by the same rule.
			str.Append( "<table cellspacing=\"0\" cellpadding=\"0\" id=\"" ).Append( owner.htmlID ).
				Append( ID_tableMain ).Append( "\" style=\"" );
			// A 2px font keeps cells holding only &nbsp; or the zero-size input from growing to
			// normal text height. The main cell restores line-height:normal for its own content.
			if ( null != rounded || roundedTable || 0 == text.Length )
				str.Append( "font-size:2px;" );
			if ( null != rounded || roundedTable )
				str.Append( "line-height:0;" );
			// Fixed table layout is used only when a width is set and text must not wrap, so the
			// set width wins over the content width.
			if ( ButtonOverflow.WordWrap != owner.Overflow )
				if ( false == owner.Width.IsEmpty )
					str.Append( "table-layout:fixed;" );
			// If the outer table exists it already received display and the attributes, so they
			// are written only once.
			if ( false == extraInlineTable )
			{
				if ( ButtonDisplayMode.Inline == owner.DisplayMode )
					str.Append( "display:inline;" );
				RenderAttributes( str, owner );
			}
			// Width or height is skipped only when the outer table exists and that size is a
			// percentage.
			WriteOuterStyle( str, extraInlineTable && percentWidth, extraInlineTable && percentHeight );
			str.Append( "\"" );
			// tooltip
			string	ssToolTip	= owner.ToHtmlString( owner.ToolTip );
			if ( 0 < ssToolTip.Length )
				str.Append( " title=\"" ).Append( ssToolTip ).Append( "\"" );
			if ( 0 < cssClass.Length  )
				str.Append( " class=\"" ).Append( cssClass ).Append( "\"" );
			str.Append( ">" );

			indent( );
			str.Append( o.NewLine );
			wi( str );
			str.Append( "<tr>" );

			// Rounded-table output comes from virtual hooks that do nothing in this class.
			if ( roundedTable )
				WriteRoundedTableStart( str );

			str.Append( "<td" );
			// A disabled button gets the disabled attribute only on IE when the disabled
			// appearance sets no fore color. Other cases rely on DrawText's color fallback.
			if ( false == owner.Enabled )
				if ( owner.DisabledAppearance.Style.ForeColor.IsEmpty && owner.Client.IsIE )
					str.Append( " disabled=\"true\"" );
			if ( ButtonOverflow.WordWrap != owner.Overflow )
				str.Append( " nowrap" );
			str.Append( " id=\"" ).Append( owner.htmlID ).Append( ID_tdMain ).Append( "\"" );
			str.Append( " style=\"" );
			// Main color
			if ( null == rounded )
			{
				Color	color	= appearance.Style.BackColor;
				if ( color.IsEmpty )
					color = controlStyle.BackColor;
				if ( color.IsEmpty && fixDesignStyle && 0 == cssClass.Length )
					color = SystemColors.Control;
				if ( false == color.IsEmpty && false == color.Equals( Color.Transparent ) )
					str.Append( "background-color:" ).Append( ColorTranslator.ToHtml( color ) ).Append( ';' );
			}

			// Padding starts from the normal appearance; only sides still empty get defaults
			// below.
			Padding	pad		= new Padding( );

			pad.Copy( owner.Appearance.Style.Padding );
			// Corners wider than 4px push the left padding past them. Example: roundedWidth 6
			// gives left 7px, and right 0px if right is unset.
			if ( 4 < roundedWidth )
				if ( pad.Left.IsEmpty )
				{
					pad.Left	= Unit.Pixel( roundedWidth + 1 ); 
					if ( pad.Right.IsEmpty )
						pad.Right	= Unit.Pixel( 0 );
				}
			// One pixel of shift room, reduced by the inner border width and clamped at zero. It
			// is also dropped when extra padding is active or a rounded table is drawn. Example:
			// innerBorderWidth 0 gives 1; innerBorderWidth 2 gives -1, which becomes 0.
			int			shift1	= 1 - innerBorderWidth;
			if ( 0 > shift1 || 0 < this.extraPadding || roundedTable )
				shift1 = 0;
			// Default text padding applies only to dimensions the owner left free. Example: shift1
			// 1, no rounded image, roundedWidth 0 and roundedHeight 0 give left 7, right 6, top 1
			// and bottom 2 pixels.
			if ( 0 < text.Length )
			{
				if ( owner.Width.IsEmpty )
				{
					if ( pad.Left.IsEmpty )
						pad.Left	= Unit.Pixel( 6 + shift1 );
					// The right default is 7 on an XP client with a rounded image, else 5. The
					// corner width is subtracted from it, with a floor of 0.
					int	extra	= owner.Client.IsXP && null != rounded ? 7 : 5;
					if ( pad.Right.IsEmpty )
						pad.Right	= Unit.Pixel(
							Math.Max( extra + shift1 - roundedWidth, 0 ) );
				}
				if ( owner.Height.IsEmpty )
				{
					if ( pad.Top.IsEmpty )
						pad.Top		= Unit.Pixel( shift1 );
					if ( pad.Bottom.IsEmpty )
						pad.Bottom	= Unit.Pixel(
							Math.Max( shift1 + 1 - roundedHeight, 0 ) );
				}
			}
			else if ( 0 < url.Length && null != rounded )
			{
				if ( pad.Left.IsEmpty && 0 < roundedWidth )
					pad.Left	= Unit.Pixel( roundedWidth );
				if ( pad.Top.IsEmpty && 0 < roundedHeight )
					pad.Top		= Unit.Pixel( roundedHeight );
			}

			// The pixel route is needed when content shifts or extra padding applies, because
			// WritePadding does integer arithmetic on each side. Empty units read as 0.
			if ( 0 < this.shift || 0 < this.extraPadding )
			{
				if ( null == padding0 )
					padding0	= new int [ 4 ];
				padding0[ 0 ]	= (int)(double) pad.Top.Value;
				padding0[ 1 ]	= (int)(double) pad.Right.Value;
				padding0[ 2 ]	= (int)(double) pad.Bottom.Value;
				padding0[ 3 ]	= (int)(double) pad.Left.Value;
				// Shift bits 0x1, 0x2, 0x4 and 0x8 map to top, right, bottom and left. A zero side
				// whose bit is set is raised to 1px, so a one-pixel shift in WritePadding has a
				// pixel to move instead of clamping at zero and changing the total size.
				if ( 0 < this.shift )
				{
					if ( 0 == padding0[ 0 ] && 0 != ( this.shift & 0x1 ) )
						padding0[ 0 ] = 1;
					if ( 0 == padding0[ 1 ] && 0 != ( this.shift & 0x2 ) )
						padding0[ 1 ] = 1;
					if ( 0 == padding0[ 2 ] && 0 != ( this.shift & 0x4 ) )
						padding0[ 2 ] = 1;
					if ( 0 == padding0[ 3 ] && 0 != ( this.shift & 0x8 ) )
						padding0[ 3 ] = 1;
				}

				// Writes the padding for the current state index, so a pressed or hovered state
				// rendered on the server already shows its shifted padding.
				WritePadding( str, appearance, state, false );
			}
			else
				WriteRect0( str, pad, "padding:" );

			// Margin comes straight from the normal appearance; WriteRect0 writes nothing when
			// every side is empty.
			WriteRect0( str, owner.Appearance.Style.Margin, "margin:" );
			// Background & Border
			if ( null == rounded )
			{
				// Outer borders were written on the table by WriteOuterStyle; this cell gets the
				// inner border, or the rounded-table hook.
				if ( roundedTable )
					WriteRoundedInnerBorder( str );
				else
					WriteInnerBorder( str );
				// The background image falls back to the control style. Only values longer than 3
				// characters are written, passed through owner.ImagePath.
				string	bgImage	= appearance.Style.BackgroundImage;
				if ( 0 == bgImage.Length )
					bgImage = controlStyle.BackgroundImage;
				if ( 3 < bgImage.Length )
					str.Append( "background-image:url(" ).Append( owner.ImagePath( bgImage ) ).Append( ");" );
			}
			else
				str.Append( "background:url(" ).Append( rounded ).Append( ") no-repeat top left;" );

			// Undoes the table's line-height:0 so text inside the cell keeps normal spacing.
			if ( null != rounded || roundedTable )
				str.Append( "line-height:normal;" );

			str.Append( "\"" );
			// HTML Align
			if ( ButtonAlignmentsHorizontalProperty.HorizontalAll != owner.Alignments.HorizontalAll )
				str.Append( " align=\"" ).Append( owner.Alignments.HorizontalAll.ToString( ) ).Append( "\"" );
			if ( alignV.Length > 0 )
				str.Append( " valign=\"" ).Append( alignV ).Append( "\"" );
			// Makes the main cell fill the table height so that the vertical alignment has room to
			// act.
			str.Append( " height=\"100%\"" );

			str.Append( ">" );
			str.Append( o.NewLine );
			indent( );
			// DrawFields may itself draw the hidden input, in which case the call at the next step
			// returns at once because of inputWasPainted.
			DrawFields( str, text, url, alignV, alignI );
			outdent( );
			wi( str );
			str.Append( "</td>" );

			// An image-only button without rounded shapes puts the input in its own cell after the
			// main cell, unless DrawFields already drew it.
			if ( null == rounded && false == roundedTable && 0 == text.Length && 0 < url.Length )
				DrawInput( str, true );

			// Top-right corner cell, exactly roundedWidth wide, showing the image's top-right
			// part.
			if ( 0 < roundedWidth )
			{
				str.Append( o.NewLine );
				wi( str );
				str.Append( "<td id=\"" ).Append( owner.htmlID ).Append( ID_tdTopRight ).Append( "\"" );
				str.Append( " style=\"background:url(" ).Append( rounded ).Append( ") no-repeat top right;" );
				str.Append( "width:" ).Append( roundedWidth ).Append( "px;\">" );
				str.Append( "&nbsp;</td>" );
			}

			if ( roundedTable )
				WriteRoundedTableEnd( str );

			str.Append( "</tr>" );

			// Bottom row with the bottom-left corner and, when corners have width, the
			// bottom-right corner; each cell is exactly roundedHeight tall.
			if ( 0 < roundedHeight )
			{
				str.Append( o.NewLine );
				wi( str );
				str.Append( "<tr><td id=\"" ).Append( owner.htmlID ).Append( ID_tdBottomLeft ).Append( "\"" );
				str.Append( " style=\"background:url(" ).Append( rounded ).Append( ") no-repeat bottom left;" );
				str.Append( "height:" ).Append( roundedHeight ).Append( "px;\">" );
				str.Append( "&nbsp;</td>" );
				if ( 0 < roundedWidth )
				{
					str.Append( o.NewLine );
					wi( str );
					str.Append( "<td id=\"" ).Append( owner.htmlID ).Append( ID_tdBottomRight ).Append( "\"" );
					str.Append( " style=\"background:url(" ).Append( rounded ).Append( ") no-repeat bottom right;" );
					str.Append( "width:" ).Append( roundedWidth ).Append( "px;\">" );
					str.Append( "&nbsp;</td>" );
				}
				str.Append( "</tr>" );
			}

			outdent( );
			str.Append( o.NewLine );
			wi( str );
			str.Append( "</table>" );
			// Closes the outer inline table opened for badBrowser.
			if ( extraInlineTable )
			{
				outdent( );
				str.Append( o.NewLine );
				str.Append( "</td></tr></table>" );
			}

			// The init script is appended to the same buffer, so the markup and the script are
			// written together in one output call.
			RenderInitScript( str );

			w( str.ToString( ) );	// Write main string
		}

		//	---------------------------------------------------
		//	METHOD:	RenderInitScript
		//	---------------------------------------------------
		private void RenderInitScript( System.Text.StringBuilder str )
		{
			// No script is written in design mode or when the owner has no script file; the button
			// then works as plain markup.
			if ( null == owner.JSFile || owner.IsDesignMode )
				return;

			str.Append( o.NewLine );
			str.Append( "<script language=\"javascript\">" );
			// The client init call is wrapped in try/catch so a script failure only sets the
			// window status text instead of stopping the page script.
			str.Append( "try{" ).Append( "igbut_init(\"" ).Append( owner.htmlID ).Append( "\"," );
			str.Append( "[" );
			RenderScriptParams( str );
			str.Append( "]" );
			str.Append( ");" );
			str.Append( "}catch(e){status=\"Can't init button\";}" );
			str.Append( "</script>" );
			str.Append( o.NewLine );
		}

		//	---------------------------------------------------
		//	METHOD:	RenderScriptParams
		//	Description:
		//	 Output order is important.
		//	---------------------------------------------------
		private void RenderScriptParams( System.Text.StringBuilder str )
		{
			// The first argument is one quoted string. It starts with event pairs "name;handler;"
			// and then holds comma-separated flag slots, where an empty slot means off or not
			// sent.
			str.Append( '"' );

			// Events are written only when they have a handler. MouseOut is sent as mo, MouseOver
			// as mi and Click as c; the order of the slots after them must not change.
			if ( owner.MayHaveClientSideEvents( ) )
			{
				string	ev;
				ev	= owner.ClientSideEvents.Click;
				if ( ev.Length > 0 )
					str.Append( "c" ).Append( ';' ).Append( ev ).Append( ';' );
				ev	= owner.ClientSideEvents.Initialize;
				if ( ev.Length > 0 )
					str.Append( "init" ).Append( ';' ).Append( ev ).Append( ';' );
				ev	= owner.ClientSideEvents.Blur;
				if ( ev.Length > 0 )
					str.Append( "blur" ).Append( ';' ).Append( ev ).Append( ';' );
				ev	= owner.ClientSideEvents.Focus;
				if ( ev.Length > 0 )
					str.Append( "focus" ).Append( ';' ).Append( ev ).Append( ';' );
				ev	= owner.ClientSideEvents.KeyDown;
				if ( ev.Length > 0 )
					str.Append( "keydown" ).Append( ';' ).Append( ev ).Append( ';' );
				ev	= owner.ClientSideEvents.KeyUp;
				if ( ev.Length > 0 )
					str.Append( "keyup" ).Append( ';' ).Append( ev ).Append( ';' );
				ev	= owner.ClientSideEvents.MouseDown;
				if ( ev.Length > 0 )
					str.Append( "mousedown" ).Append( ';' ).Append( ev ).Append( ';' );
				ev	= owner.ClientSideEvents.MouseMove;
				if ( ev.Length > 0 )
					str.Append( "mousemove" ).Append( ';' ).Append( ev ).Append( ';' );
				ev	= owner.ClientSideEvents.MouseOut;
				if ( ev.Length > 0 )
					str.Append( "mo" ).Append( ';' ).Append( ev ).Append( ';' );
				ev	= owner.ClientSideEvents.MouseUp;
				if ( ev.Length > 0 )
					str.Append( "mouseup" ).Append( ';' ).Append( ev ).Append( ';' );
				ev	= owner.ClientSideEvents.MouseOver;
				if ( ev.Length > 0 )
					str.Append( "mi" ).Append( ';' ).Append( ev ).Append( ';' );
				ev	= owner.ClientSideEvents.Paint;
				if ( ev.Length > 0 )
					str.Append( "paint" ).Append( ';' ).Append( ev ).Append( ';' );
			}
						
			// AutoSubmit
			str.Append( ',' );
			if ( owner.AutoSubmit )
				str.Append( '1' );

			// Inline
			str.Append( ',' );
			if ( ButtonDisplayMode.Inline == owner.DisplayMode )
				str.Append( '1' );

			// ClickOnSpaceKey
			str.Append( ',' );
			if ( owner.ClickOnSpaceKey )
				str.Append( '1' );

			// ClickOnEnterKey
			str.Append( ',' );
			// Enter-key clicking writes 2 rather than 1.
			if ( owner.ClickOnEnterKey )
				str.Append( '2' );

            // RoundedWidth
			str.Append( ',' );
			// The script gets the rounded size only when the server could not fix it: width empty
			// or a percentage, and no outer inline table.
			if ( null != rounded )
				if ( owner.Width.IsEmpty || this.percentWidth )
					if ( false == this.extraInlineTable )
						str.Append( owner.GetRoundedWidthHeight( true, true ) );

            // RoundedHeight
			str.Append( ',' );
			if ( null != rounded )
				if ( owner.Height.IsEmpty || this.percentHeight )
                    if ( false == this.extraInlineTable )
						str.Append( owner.GetRoundedWidthHeight( false, true ) );

			// BorderWidth
			str.Append( ',' );
			// Border sizes are sent only for badBrowser without the outer table; the width
			// additionally needs a percentage width.
			if ( percentWidth && this.badBrowser && false == this.extraInlineTable )
				str.Append( this.borderWidth );
			
			// BorderHeight
			str.Append( ',' );
			if ( this.badBrowser && false == this.extraInlineTable )
				str.Append( this.borderHeight );

			// Validation
			str.Append( ',' );
			if ( owner.IsValidationEnabled( ) )
				str.Append( '1' );

			// Focusable
			str.Append( ',' );
			if ( owner.Focusable )
				str.Append( '1' );

			// ForColorOnDisabled
			str.Append( ',' );
			// Mirrors the disabled attribute rule in VisitObjects: IE with no disabled fore color.
			if ( owner.Client.IsIE )
				if ( owner.DisabledAppearance.Style.ForeColor.IsEmpty )
					str.Append( '1' );

			str.Append( "\"" );		// END OF SETTINGS

			// One quoted appearance string follows per appearance index, starting at 0, and each
			// is preceded by a comma. AppearanceAt may return null; WriteScriptAppearance handles
			// that.
			int		i = -1;
			ButtonAppearance	app;
			while ( ++i < owner.numberOfAppearances )
			{
				app		= owner.AppearanceAt( i );
				str.Append( "," );
				WriteScriptAppearance( str, app, i );
			}
		}

		//	---------------------------------------------------
		//	METHOD:	DrawFields
		//	---------------------------------------------------
		protected virtual void DrawFields
		(
			System.Text.StringBuilder str,
			string txt,
			string url,
			string alignVert,
			string alignVertImg
		)
		{
			// The image URL length is used as the image flag: positive when there is an image, 0
			// when there is none. It is negated for stacked layouts so DrawText writes
			// display:block.
			int		ip		= url.Length;	// img1 padding
			ButtonTextImageAlign
					textImg	= owner.Alignments.TextImage;

			// With neither text nor image the cell holds only the hidden input, or &nbsp; for a
			// rounded table, so it still has content.
			if ( 0 == txt.Length && 0 == url.Length )
			{
				wi( str );
				if ( roundedTable )
					str.Append( "&nbsp;" );
				else
					this.DrawInput( str, false );
				str.Append( o.NewLine );
				return;
			}

			// Image below the text. Example: URL "a.gif" passes -5, so the span becomes a block
			// and, when ImageTextSpacing is positive, gets padding-bottom.
			if ( textImg == ButtonTextImageAlign.ImageBottom )
			{
				DrawText( str, txt, -ip, "bottom:" );
				DrawImage( str, url );
				return;
			}
				
			if ( textImg == ButtonTextImageAlign.ImageTop )
			{
				DrawImage( str, url );
				DrawText( str, txt, -ip, "top:" );
				return;
			}

			// Layouts at or after LeftSameAsText in enum order use a full-width inner table with
			// text and image pushed to opposite sides.
			bool	tableVert	= (int)textImg >= (int)ButtonTextImageAlign.LeftSameAsText;
			// A nested table is needed only when both text and image exist and either the layout
			// is one of those or their vertical alignments differ.
			bool	extraTable	= 0 != ip && 0 < txt.Length &&
					( tableVert || false == alignVertImg.Equals( alignVert ) );
			// These two layouts write the image first and the text second; all others write text
			// first.
			bool	imageFirst	= ButtonTextImageAlign.TextLeftImageRight == textImg ||
								  ButtonTextImageAlign.TextRightImageLeft == textImg;
			string	alignV;

			if ( extraTable )
			{
				wi( str );
				str.Append( "<table cellspacing=\"0\" cellpadding=\"0\" height=\"100%\"" );
				str.Append( " style=\"border:0px;\"" );
				str.Append( " id=\"" ).Append( owner.htmlID ).Append( ID_tableInner ).Append( "\"" );
				if ( 0 < cssClass.Length )
					str.Append( " class=\"" ).Append( cssClass ).Append( "\"" );
				if ( tableVert )
					str.Append( " width=\"100%\"" );
				str.Append( "><tr>" );
				str.Append( "<td" );
				// Only the text cell gets nowrap; the image cell does not need it.
				if ( ButtonOverflow.WordWrap != owner.Overflow && false == imageFirst )
					str.Append( " nowrap" );
				// Each nested cell gets the vertical alignment of what it holds: the image
				// alignment for the image cell, the overall one for the text cell.
				alignV	= imageFirst ? alignVertImg : alignVert;
				if ( alignV.Length > 0 )
					str.Append( " valign=\"" ).Append( alignV ).Append( "\"" );
				if ( tableVert )
					str.Append( " align=\"left\"" );
				str.Append( ">" );
				str.Append( o.NewLine );
			}

			if ( imageFirst )
				DrawImage( str, url );
			else
				DrawText( str, txt, ip, "right:" );

			if ( extraTable )
			{
				wi( str );
				str.Append( "</td>" );
				str.Append( "<td" );
				if ( ButtonOverflow.WordWrap != owner.Overflow )
					if ( imageFirst )
						str.Append( " nowrap" );

				alignV	= imageFirst ? alignVert : alignVertImg;
				if ( alignV.Length > 0 )
					str.Append( " valign=\"" ).Append( alignV ).Append( "\"" );
				if ( tableVert )
					str.Append( " align=\"right\"" );
				str.Append( ">" );
				str.Append( o.NewLine );
			}

			// Text written second gets its spacing on the left, toward the image.
			if ( imageFirst )
				DrawText( str, txt, ip, "left:" );
			else
				DrawImage( str, url );

			// An image-only button with a set width carries the input inside this cell instead of
			// the extra cell in VisitObjects.
			if ( false == roundedTable && null == rounded )
				if ( 0 == txt.Length && 0 < url.Length )
					if ( false == owner.Width.IsEmpty )
						DrawInput( str, false );

			if ( extraTable )
			{
				wi( str );
				str.Append( "</td></tr></table>" );
				str.Append( o.NewLine );
			}
		}

		//	---------------------------------------------------
		//	METHOD:	DrawInput
		//	---------------------------------------------------
		protected virtual void DrawInput( System.Text.StringBuilder str, bool td )
		{
			// Several call sites may try to draw the input; only the first call in a render writes
			// it.
			if ( inputWasPainted )
				return;
			inputWasPainted = true;

			// The td form wraps the input in its own table cell; the other form places it inline
			// in the current cell.
			if ( td )
				str.Append( o.NewLine );
			wi( str );
			if ( td )
				str.Append( "<td>" );
			// A zero-size input carries the id, name and value so the button can post back and
			// take focus. It is a submit input when AutoSubmit is on, else a plain button.
			str.Append( "<input id=\"" ).Append( owner.htmlID ).Append( "\" type=\"" );
			str.Append( owner.AutoSubmit ? "submit" : "button" );
			str.Append( "\" size=\"0\" style=\"font-size:2px;padding:0px;width:0px;height:0px;border:0px;" );
			str.Append( "\" name=\"" ).Append( owner.UniqueID ).Append( "\"" );
			// The value is the button text passed through owner.ToHtmlString; the access key is
			// HTML-encoded.
			str.Append( " value=\"" ).Append( owner.ToHtmlString( owner.Text ) ).Append( "\"" );
			string	accesskey = owner.AccessKey;
			if ( accesskey.Length > 0 )
				str.Append( " accesskey=\"" ).Append( System.Web.HttpUtility.HtmlEncode( accesskey ) ).Append( "\"" );
			// A button that is not focusable gets tabindex -1 to leave the tab order; tabindex 0
			// is not written.
			int		tabindex	= owner.TabIndex; 
			if ( false == owner.Focusable )
				tabindex	= -1;
			if ( 0 != tabindex )
				str.Append( " tabindex=\"" ).Append( tabindex ).Append( "\"" );
			if ( false == owner.Enabled )
				str.Append( " disabled=\"true\"" );

			str.Append( " />" );

			if ( td )
				str.Append( "</td>" );
			str.Append( o.NewLine );
		}

		//	---------------------------------------------------
		//	METHOD: DrawText
		//	Description:
		//	 'image' may be negative to disable padding
		//	---------------------------------------------------
		protected virtual void DrawText( System.Text.StringBuilder str, string txt, int image, string padding )
		{
			// With a rounded image the input goes before the span, and it is drawn even when there
			// is no text; without rounded shapes it goes after the span.
			if ( null != rounded )
				if ( false == roundedTable )
					DrawInput( str, false );
			if ( 0 == txt.Length )
				return;

			//	<SPAN>
			wi( str );
			// The span is marked unselectable and, like the other parts, carries htmlID plus a
			// fixed suffix as its id.
			str.Append( "<span unselectable=\"on\" id=\"" ).Append( owner.htmlID ).Append( ID_spanText ).Append( "\"" );
			if ( 0 < cssClass.Length )
				str.Append( " class=\"" ).Append( cssClass ).Append( "\"" );
			str.Append( " style=\"border:0px;" );

			// Main color
			Color	color	= appearance.Style.ForeColor;
			if ( color.IsEmpty )
				color = controlStyle.ForeColor;
			if ( color.IsEmpty && 0 == cssClass.Length &&
				 false == owner.IsDesignMode && false == owner.Enabled && false == owner.Client.IsIE )
				color = WebButtonBase.DefDisabledColor;
			if ( false == color.IsEmpty && false == color.Equals( Color.Transparent ) )
				str.Append( "color:" ).Append( ColorTranslator.ToHtml( color ) ).Append( ';' );

			FontInfo	font	= appearance.Style.Font;
			FontInfo	fi		= controlStyle.Font;
			// Font names from the state appearance win over the control style. Without either and
			// without css, a default family is chosen by browser.
			if ( 0 < font.Names.Length || 0 < fi.Names.Length )
				WriteFontName( str, 0 < font.Names.Length ? font : fi, "font-family:", ";" );
			else if ( 0 == cssClass.Length )
				str.Append( "font-family:" ).Append( owner.Client.IsNetscape ? "Microsoft Sans Serif;" : "Arial;" );
			// Font size falls back to the control style, then to 10pt when no css class supplies
			// one.
			FontUnit	fsz = font.Size;
			if ( fsz.IsEmpty )
				fsz = controlStyle.Font.Size;
			if ( false == fsz.IsEmpty )
				str.Append( "font-size:" ).Append( fsz.ToString( System.Globalization.CultureInfo.InvariantCulture ) ).Append( ';' );
			else if ( 0 == cssClass.Length )
				str.Append( "font-size:" ).Append( "10pt;" );
			// Each font flag is on if either style sets it. Only one text decoration is written,
			// in the priority underline, overline, strikeout.
			if ( font.Bold || fi.Bold )
				str.Append( "font-weight:bold;" );
			if ( font.Italic || fi.Italic )
				str.Append( "font-style:italic;" );
			if ( font.Underline || fi.Underline )
				str.Append( "text-decoration:underline;" );
			else if ( font.Overline || fi.Overline )
				str.Append( "text-decoration:overline;" );
			else if ( font.Strikeout || fi.Strikeout )
				str.Append( "text-decoration:line-through;" );

			// Custom rules 1 and 2 (CustomRules indexes 1 and 2) come from the state appearance,
			// else the normal one; null means the rule is absent.
			string	rule	= appearance.GetCustomRule( 1 );
			if ( null == rule )
				rule = owner.Appearance.GetCustomRule( 1 );
			if ( null != rule )
				str.Append( CustomRules [ 1 ] ).Append( rule ).Append( ';' );
			rule	= appearance.GetCustomRule( 2 );
			if ( null == rule )
				rule = owner.Appearance.GetCustomRule( 2 );
			if ( null != rule )
				str.Append( CustomRules [ 2 ] ).Append( rule ).Append( ';' );

			// Spacing is added toward the image only when an image exists. Example:
			// ImageTextSpacing 4 with padding "right:" writes padding-right:4px;. A negative image
			// value adds display:block for stacked layouts.
			int	add	= owner.ImageTextSpacing;
			if ( 0 != image )
				if ( 0 < add || 0 > image )
				{
					if ( 0 < add )
						str.Append( "padding-" ).Append( padding ).Append( add ).Append( "px;" );
					if ( 0 > image )
						str.Append( "display:block;" );
				}

			str.Append( "\"" );

			str.Append( ">" );

			// Only double quotes are replaced in the text; all other characters are written as
			// given.
			str.Append( txt.Replace( "\"", "&quot;" ) ).Append( "</span>" ); // </span>
			str.Append( o.NewLine );
			if ( null == rounded )
				if ( false == roundedTable )
					DrawInput( str, false );
		}

		//	---------------------------------------------------
		//	METHOD: DrawImage
		//	---------------------------------------------------
		protected virtual void DrawImage( System.Text.StringBuilder str, string url )
		{
			// Without a URL nothing is written, so callers can call this for text-only buttons.
			if ( 0 == url.Length )
				return;
			
			wi( str );
			str.Append( "<img unselectable=\"on\" id=\"" ).Append( owner.htmlID ).Append( ID_imgImage ).Append( "\"" );
			str.Append( " style=\"" );
			// Image size comes from the normal appearance's image settings; empty units are left
			// to the image's natural size.
			if ( this.borderImage )
				WriteOuterBorder( str );
			Unit	u	= owner.Appearance.Image.Width;
			if ( false == u.IsEmpty )
				str.Append( "width:" ).Append( u.ToString( System.Globalization.CultureInfo.InvariantCulture ) ).Append( ';' );
			u	= owner.Appearance.Image.Height;
			if ( false == u.IsEmpty )
				str.Append( "height:" ).Append( u.ToString( System.Globalization.CultureInfo.InvariantCulture ) ).Append( ';' );
			str.Append( "\"" );
			// The alt text from GetImageAlt is written as returned.
			str.Append( " alt=\"" ).Append( owner.GetImageAlt( ) ).Append( "\"" );
			str.Append( " border=\"0\" src=\"" ).Append( url ).Append( "\" />" );
			str.Append( o.NewLine );
		}

		//	---------------------------------------------------
		//	METHOD:	WriteOuterStyle
		//	---------------------------------------------------
		private void WriteOuterStyle( System.Text.StringBuilder str, bool noWidth, bool noHeight )
		{
			Style	style	= appearance.Style;

			// Cursor
			Cursors	cursor	= controlStyle.Cursor;
			// An unset cursor becomes Default. Hand is written as pointer for non-IE clients,
			// which do not know the hand value; otherwise the enum name is written.
			if ( Cursors.NotSet == cursor )
				cursor = Cursors.Default;
			string	cur		= false == owner.Client.IsIE && Cursors.Hand == cursor ? "pointer" :
							  cursor.ToString( );
			str.Append( "cursor:" ).Append( cur ).Append( ';' );

			// Width
			Unit	u	= controlStyle.Width;
			// With a rounded image the width is capped at the owner's rounded width. It is also
			// forced to that width when corners have no width. Example: rounded width 80 and a set
			// width of 100px write 80px.
			if ( false == noWidth ) 
			{
				if ( null != rounded )
				{
					int		val		= owner.GetRoundedWidthHeight( true, true );
					if ( 0 == roundedWidth || UnitType.Pixel == u.Type && u.Value > val )
						u		= Unit.Pixel( val );
				}
				// A button with no width, no text and no image gets 57px so it is not collapsed.
				if ( u.IsEmpty && 0 == owner.Text.Length && false == owner.Appearance.ShouldSerializeImage( ) )
					u = Unit.Pixel( 57 );	// More Close to IE
				if ( false == u.IsEmpty )
					str.Append( "width:" ).Append( u.ToString( System.Globalization.CultureInfo.InvariantCulture ) ).Append( ';' );				
			}
			// Height
			if ( false == noHeight )
			{
				u = controlStyle.Height;
				// Height follows the same rounded cap as the width, using the height values.
				if ( null != rounded )
				{
					int		val		= owner.GetRoundedWidthHeight( false, true );
					if ( 0 == roundedHeight || UnitType.Pixel == u.Type && u.Value > val )
						u		= Unit.Pixel( val );
				}
				// Without an image, the height defaults to 24px when there is no text or the
				// client is not IE.
				if ( u.IsEmpty && false == owner.Appearance.ShouldSerializeImage( ) )
					if ( 0 == owner.Text.Length || false == owner.Client.IsIE )
						u = Unit.Pixel( 24 );
				if ( false == u.IsEmpty )
					str.Append( "height:" ).Append( u.ToString( System.Globalization.CultureInfo.InvariantCulture ) ).Append( ';' );
			}
			// Border
			if ( null == rounded )
				if ( false == roundedTable )
					WriteOuterBorder( str );

			// Filters
			string	rule	= appearance.GetCustomRule( 0 );
			if ( null == rule )
				rule = owner.Appearance.GetCustomRule( 0 );
			if ( null != rule )
				str.Append( CustomRules [ 0 ] ).Append( rule ).Append( ';' );
		}

		//	---------------------------------------------------
		//	METHOD:	WriteOuterBorder
		//	Description:
		//	 MAIN: Background & Border
		//	---------------------------------------------------
		private void WriteOuterBorder( System.Text.StringBuilder str )
		{
			Style	style	= appearance.Style;

			// Each border part falls back from the state appearance to the control style. The
			// background color falls back further to the system control color and later replaces
			// empty or transparent border colors.
			Color	colorO	= style.BorderColor;
			if ( colorO.IsEmpty )
				colorO = controlStyle.BorderColor;
			Color	colorB	= style.BackColor;
			if ( colorB.IsEmpty )
				colorB = controlStyle.BackColor;
			if ( colorB.IsEmpty || colorB.Equals( Color.Transparent ) )
				colorB = SystemColors.Control;
			Unit	valueO	= style.BorderWidth;
			if ( valueO.IsEmpty )
				valueO = controlStyle.BorderWidth;
			BorderStyle	styleO	= style.BorderStyle;
			if ( BorderStyle.NotSet == styleO )
				styleO = controlStyle.BorderStyle;
			// An explicit None style or a zero or negative width means no border at all.
			if ( BorderStyle.None == styleO )
				return;

			if ( false == valueO.IsEmpty && 0 >= valueO.Value )
				return;
				
			BorderDetails 	detailsO	= style.BorderDetails;

			// Side details come from the appearance when it has any; when both sources have data,
			// a merged copy is built with the appearance's values laid over the control's.
			if ( false == BorderDetails.IsDataPossible( detailsO ) )
				detailsO = controlStyle.BorderDetails;
			else if ( BorderDetails.IsDataPossible( controlStyle.BorderDetails ) )
			{
				detailsO = new BorderDetails( );
				detailsO.CopyFrom( controlStyle.BorderDetails );
				detailsO.CopyFrom( style.BorderDetails );
			}

			bool		isDetailed	= false == detailsO.IsEmpty( );

			// Nothing set anywhere writes no border, except in the design fallback, which uses a
			// 1px solid light border with darker right and bottom edges.
			if ( valueO.IsEmpty && BorderStyle.NotSet == styleO && false == isDetailed )
			{
				if ( false == this.fixDesignStyle )
					return;

				isDetailed		= true;
				valueO			= Unit.Pixel( 1 );
				colorO			= Color.FromArgb( 240, 240, 240 );
				styleO			= BorderStyle.Solid;
 				detailsO		= new BorderDetails( );
				Color	colorD	= Color.FromArgb( 112, 112, 112 );
				detailsO.ColorRight	=
				detailsO.ColorBottom = colorD;
 			}


			// A border that has a style or details but no width gets 1px, and a missing style
			// becomes Solid.
			if ( valueO.IsEmpty )
				valueO			= Unit.Pixel( 1 );
			if ( BorderStyle.NotSet == styleO )
				styleO			= BorderStyle.Solid;

			Color []	cds		= null;
			Unit []		wds	= null;
			BorderStyle []
						sds		= null;

			// Sides that agree collapse to one value. Only the parts that really differ per side
			// are kept in the cds, wds and sds arrays.
			if ( isDetailed )
			{
				Color	td		= detailsO.ColorTop;
				if ( detailsO.ColorLeft.Equals( td ) &&
					 detailsO.ColorRight.Equals( td ) &&
					 detailsO.ColorBottom.Equals( td ) )
				{
					if ( false == td.IsEmpty )
						colorO = td;
				}
				else
				{
					cds		= new Color [ 4 ];
					cds [ (int)BordersEnum.Top ]		= detailsO.ColorTop;
					cds [ (int)BordersEnum.Right ]	= detailsO.ColorRight;
					cds [ (int)BordersEnum.Bottom ]	= detailsO.ColorBottom;
					cds [ (int)BordersEnum.Left ]		= detailsO.ColorLeft;
				}

				Unit	td1	= detailsO.WidthTop;
				if ( detailsO.WidthRight.Equals( td1 ) &&
					 detailsO.WidthBottom.Equals( td1 ) &&
					 detailsO.WidthLeft.Equals( td1 ) )
				{
					// A uniform non-empty side width replaces the overall width; zero or less
					// removes the border.
					if ( false == td1.IsEmpty )
					{
						valueO = detailsO.WidthTop;
						if ( 0 >= valueO.Value )
							return;
					}
				}
				else
				{
					wds		= new Unit [ 4 ];
					wds [ (int)BordersEnum.Top ]		= detailsO.WidthTop;
					wds [ (int)BordersEnum.Right ]	= detailsO.WidthRight;
					wds [ (int)BordersEnum.Bottom ]	= detailsO.WidthBottom;
					wds [ (int)BordersEnum.Left ]		= detailsO.WidthLeft;
				}

				if ( detailsO.StyleTop == detailsO.StyleRight &&
					 detailsO.StyleTop == detailsO.StyleBottom &&
					 detailsO.StyleTop == detailsO.StyleLeft )
				{
					// A uniform set side style replaces the overall style; None removes the
					// border.
					if ( BorderStyle.NotSet != detailsO.StyleTop )
					{
						styleO = detailsO.StyleTop;
						if ( BorderStyle.None == styleO )
							return;
					}
				}
				else
				{
					sds		= new BorderStyle [ 4 ];
					sds [ (int)BordersEnum.Top ]		= detailsO.StyleTop;
					sds [ (int)BordersEnum.Right ]	= detailsO.StyleRight;
					sds [ (int)BordersEnum.Bottom ]	= detailsO.StyleBottom;
					sds [ (int)BordersEnum.Left ]		= detailsO.StyleLeft;
				}

				// If every part collapsed to one value, the simple border form is written instead.
				if ( null == cds && null == wds && null == sds )
					isDetailed = false;
			}

			// Empty or transparent border colors take the background color.
			int		value	= (int)valueO.Value;
			if ( colorO.IsEmpty || colorO.Equals( Color.Transparent ) )
				colorO = colorB;

			// Simple form writes one shorthand, for example border:2px Solid #000000; and sets
			// borderWidth and borderHeight to that width.
			if ( false == isDetailed )
			{
				// Simple border type. Not detailed.
				if ( BorderStyle.None == styleO || 1 > value )
					return;
				borderHeight = borderWidth = value;
				str.Append( "border:" ).Append( valueO.ToString( System.Globalization.CultureInfo.InvariantCulture ) );
				str.Append( ' ' ).Append( styleO.ToString( ) );
				str.Append( ' ' ).Append( ColorTranslator.ToHtml( colorO ) );
				str.Append( ';' );
				return;
			}

			// Detailed border type. Build string.
			int			sk	= -1;
			// Style
			{
				str.Append( "border-style:" );
				if ( null == sds )
				{
					str.Append( styleO.ToString( ) );
					if ( BorderStyle.None == styleO )
					{
						// 0px
						valueO = Unit.Pixel( value = 0 );
						wds = null;
					}
				}
				else
				{
					// Per-side styles in the order of BordersEnum indexes. An unset side takes the
					// overall style, and a None side gets width 0 in wds.
					sk = -1;
					while ( ++sk < 4 )
					{
						BorderStyle	t_styleO	= sds [ sk ];
						if ( BorderStyle.NotSet == t_styleO )
							t_styleO = styleO;
						// !!! Netscape doesn't support border that has one width (like ZERO),
						//		but another BorderStyle.
						if ( BorderStyle.None == t_styleO && null != wds )
							wds [ sk ] = 0;
						str.Append( t_styleO.ToString( ) );
						if ( sk < 3 )
							str.Append( ' ' );
					}
				}
				str.Append( ';' );
			}
			// Width
			{
				str.Append( "border-width:" );
				if ( null == wds )
				{
					str.Append( valueO.ToString( System.Globalization.CultureInfo.InvariantCulture ) );
					borderHeight = borderWidth = value;
				}
				else
				{
					// A side with a color but no width takes the overall width and sets
					// A_BorderWidth in a_script, so the script also gets per-side widths. This
					// runs after SetScriptAttributes, within the same render.
					sk = -1;
					while ( ++sk < 4 )
					{
						if ( wds [ sk ].IsEmpty && null != cds && false == cds [ sk ].IsEmpty )
						{
							wds[sk] = valueO;
							this.a_script |= A_BorderWidth;
						}

						// Even indexes add to borderHeight and odd ones to borderWidth,
						// accumulating on top of the value the field held before.
						if ( wds [ sk ].IsEmpty )
						{
							str.Append( "0px" );
							if ( 0 == ( sk & 0x1 ) )
								borderHeight += value;
							else
								borderWidth += value;
						}
						else
						{
							str.Append( wds[sk].ToString( System.Globalization.CultureInfo.InvariantCulture ) );
							if ( 0 == ( sk & 0x1 ) )
								borderHeight += (int)wds [ sk ].Value;
							else
								borderWidth += (int)wds [ sk ].Value;
						}

						if ( sk < 3 )
							str.Append( ' ' );
					}
				}
				str.Append( ';' );
			}

			// Color
			{
				str.Append( "border-color:" );
				if ( null == cds )
					str.Append( ColorTranslator.ToHtml( colorO ) );
				else
				{
					// Per-side colors: an empty side takes the overall color and a transparent
					// side takes the background color.
					sk = -1;
					while ( ++sk < 4 )
					{
						if ( cds [ sk ].IsEmpty )
							cds[sk] = colorO;
						else if ( cds[sk].Equals( Color.Transparent ) )
							cds[sk] = colorB;
						str.Append( ColorTranslator.ToHtml( cds [ sk ] ) );
						if ( sk < 3 )
							str.Append( ' ' );
					}
				}
				str.Append( ';' );
			}
		}

		//	---------------------------------------------------
		//	METHOD:	WriteInnerBorder
		//	Description:
		//	 INNER: Very Light and Very Dark borders.
		//	---------------------------------------------------
		private void WriteInnerBorder( System.Text.StringBuilder str )
		{
			// detailsN is the current state's inner border and detailsO the normal one. If neither
			// has data, no inner border is written, except in design mode, which uses white top
			// and left edges and gray right and bottom edges, 1px solid.
			BorderDetails	detailsN	= appearance.InnerBorder;
			BorderDetails	detailsO	= owner.Appearance.InnerBorder;

			if ( false == BorderDetails.IsDataPossible( detailsN ) &&
			     false == BorderDetails.IsDataPossible( detailsO ) )
			{
				if ( false == this.fixDesignStyle )
					return;
				detailsN = new BorderDetails( );
				detailsN.ColorBottom = detailsN.ColorRight	= Color.FromArgb( 160, 160, 160 );
				detailsN.ColorTop	 = detailsN.ColorLeft		= Color.White;
				detailsN.StyleTop = detailsN.StyleBottom	=
				detailsN.StyleLeft	= detailsN.StyleRight	= BorderStyle.Solid;
				detailsN.WidthBottom = detailsN.WidthLeft	=
				detailsN.WidthRight	= detailsN.WidthTop	= Unit.Pixel( 1 ); 
			}

			Color []	cds		= new Color [ 4 ];
			Unit []		wds		= new Unit [ 4 ];
			BorderStyle []
						sds		= new BorderStyle [ 4 ];

			cds [ (int)BordersEnum.Top ]		= detailsN.ColorTop;
			cds [ (int)BordersEnum.Right ]	= detailsN.ColorRight;
			cds [ (int)BordersEnum.Bottom ]	= detailsN.ColorBottom;
			cds [ (int)BordersEnum.Left ]		= detailsN.ColorLeft;

			wds [ (int)BordersEnum.Top ]		= detailsN.WidthTop;
			wds [ (int)BordersEnum.Right ]	= detailsN.WidthRight;
			wds [ (int)BordersEnum.Bottom ]	= detailsN.WidthBottom;
			wds [ (int)BordersEnum.Left ]		= detailsN.WidthLeft;

			sds [ (int)BordersEnum.Top ]		= detailsN.StyleTop;
			sds [ (int)BordersEnum.Right ]	= detailsN.StyleRight;
			sds [ (int)BordersEnum.Bottom ]	= detailsN.StyleBottom;
			sds [ (int)BordersEnum.Left ]		= detailsN.StyleLeft;

			// Merge with normal appearance
			if ( detailsN != detailsO )
			{
				if ( cds[0].IsEmpty )	cds[0] = detailsO.ColorTop;
				if ( cds[1].IsEmpty )	cds[1] = detailsO.ColorRight;
				if ( cds[2].IsEmpty )	cds[2] = detailsO.ColorBottom;
				if ( cds[3].IsEmpty )	cds[3] = detailsO.ColorLeft;
				
				if ( wds[0].IsEmpty )	wds[0] = detailsO.WidthTop;
				if ( wds[1].IsEmpty )	wds[1] = detailsO.WidthRight;
				if ( wds[2].IsEmpty )	wds[2] = detailsO.WidthBottom;
				if ( wds[3].IsEmpty )	wds[3] = detailsO.WidthLeft;

				if ( BorderStyle.NotSet == sds[0] )	sds[0] = detailsO.StyleTop;
				if ( BorderStyle.NotSet == sds[1] )	sds[1] = detailsO.StyleRight;
				if ( BorderStyle.NotSet == sds[2] )	sds[2] = detailsO.StyleBottom;
				if ( BorderStyle.NotSet == sds[3] )	sds[3] = detailsO.StyleLeft;
			}

			// Border Width
			bool		simpleWidth	= true;
			int			sk			= -1;
			while ( ++sk < 4 )
			{
				if ( wds [ sk ].IsEmpty )
				{
					if ( cds [ sk ].IsEmpty )
						wds [ sk ] = Unit.Pixel( 0 );
					else
						wds [ sk ] = Unit.Pixel( 1 );
				}
				if ( false == wds [ sk ].Equals( wds [ 0 ] ) )
					simpleWidth = false;
			}
			str.Append( "border-width:" );
			if ( simpleWidth )
				str.Append( wds [ 0 ].ToString( System.Globalization.CultureInfo.InvariantCulture ) );
			else
			{
				sk = -1;
				while ( ++sk < 4 )
				{
					str.Append( wds [ sk ].ToString( System.Globalization.CultureInfo.InvariantCulture ) );
					if ( sk < 3 )
						str.Append( ' ' );
				}
			}
			str.Append( ';' );

			// Border style
			bool	simpleStyle	= true;
			sk = -1;
			while ( ++sk < 4 )
			{
				if ( BorderStyle.NotSet == sds [ sk ] )
					sds [ sk ] = cds [ sk ].IsEmpty ? BorderStyle.None : BorderStyle.Solid;
				if ( sds [ sk ] != sds [ 0 ] )
					simpleStyle = false;
			}
			str.Append( "border-style:" );
			if ( simpleStyle )
				str.Append( sds [ 0 ].ToString( ) );
			else
			{
				sk = -1;
				while ( ++sk < 4 )
				{
					str.Append( sds [ sk ].ToString( ) );
					if ( sk < 3 )
						str.Append( ' ' );
				}
			}
			str.Append( ';' );

			// Border color
			Color	backC	= appearance.Style.BackColor;
			if ( backC.IsEmpty )
				backC = controlStyle.BackColor;
			if ( backC.IsEmpty || backC.Equals( Color.Transparent ) )
				backC = SystemColors.Control;
			bool		simpleColor	= true;
			sk = -1;
			while ( ++sk < 4 )
			{
				if ( cds [ sk ].IsEmpty || cds [ sk ].Equals( Color.Transparent ) )
					cds [ sk ] = backC;
				if ( false == cds [ sk ].Equals( cds [ 0 ] ) )
					simpleColor = false;
			}
			str.Append( "border-color:" );
			if ( simpleColor )
				str.Append( ColorTranslator.ToHtml( cds [ 0 ] ) );
			else
			{
				sk = -1;
				while ( ++sk < 4 )
				{
					str.Append( ColorTranslator.ToHtml( cds [ sk ] ) );
					if ( sk < 3 )
						str.Append( ' ' );
				}
			}
			str.Append( ';' );
		}

		//	---------------------------------------------------
		//	METHOD:	WriteRect0 - write border, padding, margin
		//	---------------------------------------------------
		private void WriteRect0( System.Text.StringBuilder str, Rectangle r, string name )
		{
			// Writes nothing when the rectangle is empty; otherwise all four sides in CSS order,
			// with empty sides as 0px. Example: only left 7px gives padding:0px 0px 0px 7px;.
			if ( r.IsEmpty( ) )
				return;
			str.Append( name );
			Unit	unit	= r.Top;
			str.Append( unit.IsEmpty ? "0px" : unit.ToString( System.Globalization.CultureInfo.InvariantCulture ) ).Append( ' ' );
			unit			= r.Right;
			str.Append( unit.IsEmpty ? "0px" : unit.ToString( System.Globalization.CultureInfo.InvariantCulture ) ).Append( ' ' );
			unit			= r.Bottom;
			str.Append( unit.IsEmpty ? "0px" : unit.ToString( System.Globalization.CultureInfo.InvariantCulture ) ).Append( ' ' );
			unit			= r.Left;
			str.Append( unit.IsEmpty ? "0px" : unit.ToString( System.Globalization.CultureInfo.InvariantCulture ) ).Append( ';' );
		}

		//	---------------------------------------------------
		//	METHOD:	WritePadding
		//	---------------------------------------------------
		private void WritePadding(
			System.Text.StringBuilder str,
			ButtonAppearance app,
			int i,
			bool script	)
		{
			// i is the appearance index. Indexes 3 and 8 with an unset shift get DownRight when
			// the owner allows a default shift; CheckAppearance applies the same index rule.
			ButtonContentShiftType
					shift	= null == app ? ButtonContentShiftType.NotSet :
							  app.ContentShift;
			if ( 3 == i || 8 == i )
				if ( ButtonContentShiftType.NotSet == shift )
					if ( owner.AllowDefaultShift( ) )
						shift = ButtonContentShiftType.DownRight;

			// Extra padding defaults to the render-wide value. For later appearances it is rebased
			// so that the appearance whose inner border set extraPadding in CheckAppearance ends
			// at 0, and the normal state keeps the full difference as extra room.
			int		extra	= this.extraPadding;
			if ( 0 < i )
			{
				if ( null == app )
					extra	= -1;
				else if ( script || 0 <= app.extraPadding )
					extra	= app.extraPadding - extra - this.innerBorderWidth;
				// With no shift on a later appearance the script entry is skipped when there is no
				// usable extra padding; otherwise a neutral padding is written.
				if ( 0 >= (int)shift )
				{
					if ( 0 >= this.extraPadding || extra < 0 )
						if ( script )
							return;
					shift	= ButtonContentShiftType.None;
				}
			}
			// Index 0 is the normal appearance and never shifts.
			if ( 0 == i )
				shift	= ButtonContentShiftType.None;

			// padding0 was filled in VisitObjects in this render, because every caller is reached
			// only when shift or extraPadding was positive there.
			int		bT	= this.padding0 [ (int)BordersEnum.Top ];
			int		bR	= this.padding0 [ (int)BordersEnum.Right ];
			int		bB	= this.padding0 [ (int)BordersEnum.Bottom ];
			int		bL	= this.padding0 [ (int)BordersEnum.Left ];

			if ( 0 < extra )
			{
				bT	+= extra;
				bR	+= extra;
				bL	+= extra;
				bB	+= extra;
			}

			// A shift moves one pixel from one side to the opposite side, clamped at 0. Example:
			// base 1,6,2,7 with DownRight gives padding:2px 5px 1px 8px; in the markup, or pd;2px
			// 5px 1px 8px; in script.
			if ( 0 != ( (int)shift & (int)ButtonContentShiftType.Up ) )
			{
				if ( ( bT -= 1 ) < 0 )
					bT	= 0;
				bB++;
			}
			else if ( 0 != ( (int)shift & (int)ButtonContentShiftType.Down ) )
			{
				bT++;
				if ( ( bB -= 1 ) < 0 )
					bB	= 0;
			}
			if ( 0 != ( (int)shift & (int)ButtonContentShiftType.Right ) )
			{
				if ( ( bR -= 1 ) < 0 )
					bR	= 0;
				bL++;
			}
			else if ( 0 != ( (int)shift & (int)ButtonContentShiftType.Left ) )
			{
				bR++;
				if ( ( bL -= 1 ) < 0 )
					bL	= 0;
			}

			if ( script )
				str.Append( A_ID_Padding ).Append( ';' );
			else
				str.Append( "padding:" );
			str.Append( bT ).Append( "px " ).Append( bR ).Append( "px " );
			str.Append( bB ).Append( "px " ).Append( bL ).Append( "px;" );
		}

		//	---------------------------------------------------
		//	METHOD:	SetScriptAttributes
		//	Description:
		//	 Analize and set flags for 'a_script' Member
		//	---------------------------------------------------
		private void SetScriptAttributes( )
		{
			// With a rounded image every appearance must send its image, so that flag is set from
			// the start.
			a_script		= ( null == rounded ? 0 : A_BackgroundImage );

			owner.Appearance.FillCustomRules( CustomRules );

			shift			= 0;
			// Any non-pixel padding side sets shift to -1, because one-pixel arithmetic cannot
			// apply to such units.
			Padding		pad	= controlStyle.Padding;
			if ( ( false == pad.Left.IsEmpty	  && UnitType.Pixel != pad.Left.Type )
			  || ( false == pad.Right.IsEmpty	  && UnitType.Pixel != pad.Right.Type )
			  || ( false == pad.Top.IsEmpty	 && UnitType.Pixel != pad.Top.Type )
			  || ( false == pad.Bottom.IsEmpty && UnitType.Pixel != pad.Bottom.Type ) )
				shift		= -1;

			// Inner Border affects Button's Padding.
			ButtonAppearance	t_app	= owner.Appearance;
			BorderDetails		t_inner	= t_app.InnerBorder;
			// Extra padding is enabled (0) only when the vertical and horizontal inner border
			// averages match. Example: top 2, bottom 2, left 1, right 3 give 2 and 2, so it is
			// enabled and the normal appearance records 2.
			int	bdTop	= this.innerBorderWidth =
				( (int)t_inner.WidthTop.Value + (int)t_inner.WidthBottom.Value ) / 2;
			this.extraPadding	= -1;
			if ( bdTop == ( (int)t_inner.WidthLeft.Value + (int)t_inner.WidthRight.Value ) / 2 )
			{
				this.extraPadding = 0;
				t_app.extraPadding = bdTop;
			}

			// Starts at index 1; index 0 is the normal appearance that the others are compared
			// against.
			int		i		= 0;
			while ( ++i < owner.numberOfAppearances )
			{
				t_app		= owner.AppearanceAt( i );
				CheckAppearance( t_app, i );
			}
		}

		//	---------------------------------------------------
		//	METHOD:	CheckAppearance
		//	---------------------------------------------------
		private void CheckAppearance( ButtonAppearance app, int i )
		{
			// Attn: '1st' index = 1 !!!

			if ( shift >= 0 && 0 < i )
			{
				// Shift bits are collected only while shift is not -1. Indexes 3 and 8 with no
				// shift set count as DownRight, and any set shift bit turns on A_Padding.
				if ( null == app ||
					 ButtonContentShiftType.NotSet == app.ContentShift )
				{
					if ( 3 == i || 8 == i )
						shift |= (int)ButtonContentShiftType.DownRight;
				}
				else
					shift |= (int)app.ContentShift;
				if ( 0 < shift )
					a_script |= A_Padding;
			}

			if ( null == app )
				return;

			Style	style	= app.Style;

			// FOREcolor
			Color	color;
			// Each HasAttribute guard skips a property once an earlier appearance has flagged it,
			// since one flag covers all appearances. Fore color is always flagged for non-IE
			// clients.
			if ( false == HasAttribute( A_ForeColor ) )
			{
				color	= style.ForeColor;
				if ( false == color.IsEmpty && false == color.Equals( controlStyle.ForeColor ) ||
						false == owner.Client.IsIE )
					a_script |= A_ForeColor;
			}

			// CssClass
			string	str;
			if ( false == HasAttribute( A_CssClass ) )
			{
				str		= style.CssClass;
				if ( 0 < str.Length && false == str.Equals( controlStyle.CssClass ) )
					a_script |= A_CssClass;
			}

			// BackgroundImage
			if ( false == HasAttribute( A_BackgroundImage ) )
			{
				// Background images are compared only without a rounded image, because that case
				// already set the flag.
				str		= null == rounded ? style.BackgroundImage : string.Empty;
				if ( 0 < str.Length && false == str.Equals( controlStyle.BackgroundImage ) )
					a_script |= A_BackgroundImage;
			}

			// Filters
			app.FillCustomRules( CustomRules );
			if ( false == HasAttribute( A_CustomRule1 ) )
			{
				str			= app.GetCustomRule( 0 );
				if ( null != str && false == str.Equals( owner.Appearance.GetCustomRule( 0 ) ) )
					a_script |= A_CustomRule1;
			}
			if ( false == HasAttribute( A_CustomRule2 ) )
			{
				str			= app.GetCustomRule( 1 );
				if ( null != str &&
					 false == str.Equals( owner.Appearance.GetCustomRule( 1 ) ) )
					a_script |= A_CustomRule2;
			}
			if ( false == HasAttribute( A_CustomRule3 ) )
			{
				str			= app.GetCustomRule( 2 );
				if ( null != str &&
					 false == str.Equals( owner.Appearance.GetCustomRule( 2 ) ) )
					a_script |= A_CustomRule3;
			}
			if ( false == HasAttribute( A_CustomRule4 ) )
			{
				str			= app.GetCustomRule( 3 );
				if ( null != str &&
					 false == str.Equals( owner.Appearance.GetCustomRule( 3 ) ) )
					a_script |= A_CustomRule4;
			}

			// Font
			if ( false == HasAttribute( A_FontName ) )
			{
				str			= style.Font.Name;
				if ( 0 < str.Length && false == str.Equals( controlStyle.Font.Name ) )
					a_script |= A_FontName;
			}
			if ( false == HasAttribute( A_FontSize ) )
			{
				FontUnit	u	= style.Font.Size;
				if ( false == u.IsEmpty )
					if ( false == u.Equals( controlStyle.Font.Size ) )
						a_script |= A_FontSize;
			}
			// Font flags are set when the appearance turns on something the control style does
			// not.
			if ( style.Font.Bold && false == controlStyle.Font.Bold )
				a_script |= A_FontBold;
			if ( style.Font.Italic && false == controlStyle.Font.Italic )
				a_script |= A_FontItalic;
			if ( style.Font.Underline && false == controlStyle.Font.Underline )
				a_script |= A_FontUnderline;
			if ( style.Font.Overline && false == controlStyle.Font.Overline )
				a_script |= A_FontOverline;
			if ( style.Font.Strikeout && false == controlStyle.Font.Strikeout )
				a_script |= A_FontStrikeout;

			// ImageUrl
			if ( false == HasAttribute( A_ImageUrl ) )
			{
				str		= app.Url;
				if ( 0 < str.Length && false == str.Equals( owner.Appearance.Url ) )
					a_script |= A_ImageUrl;
			}

			// RoundedImages
			if ( null != rounded )
				return;

			// Border
			BorderDetails	detailsO	= style.BorderDetails;
			BorderDetails	detailsN	= controlStyle.BorderDetails;

			bool			isDetailed	= BorderDetails.IsDataPossible( detailsO );
			bool			value;

			// Border color is flagged when the overall color differs from the control style or,
			// failing that, any side differs, checked bottom, left, right, top.
			if ( false == HasAttribute( A_BorderColor ) )
			{
				color	= style.BorderColor;
				value	= false == color.IsEmpty && false == color.Equals( controlStyle.BorderColor );

				if ( false == value )
					if ( isDetailed )
					{
						color = detailsO.ColorBottom;
						value	= false == color.IsEmpty &&
							false == color.Equals( detailsN.ColorBottom );
						if ( false == value )
						{
							color = detailsO.ColorLeft;
							value	= false == color.IsEmpty &&
								false == color.Equals( detailsN.ColorLeft );
						}
						if ( false == value )
						{
							color = detailsO.ColorRight;
							value	= false == color.IsEmpty &&
								false == color.Equals( detailsN.ColorRight );
						}
						if ( false == value )
						{
							color = detailsO.ColorTop;
							value	= false == color.IsEmpty &&
								false == color.Equals( detailsN.ColorTop );
						}
					}

				if ( value )
					a_script |= A_BorderColor;
			}

			if ( false == HasAttribute( A_BorderWidth ) )
			{
				// Border width flags are not collected for rounded tables.
				if ( false == this.roundedTable )
				{
					Unit	u	= style.BorderWidth;
					value = false == u.IsEmpty &&
						( false == u.Equals( controlStyle.BorderWidth ) );

					if ( ! value )
						if ( isDetailed )
						{
							u = detailsO.WidthBottom;
							value = false == u.IsEmpty && ( false == u.Equals( detailsN.WidthBottom ) );
							if ( ! value )
							{
								u = detailsO.WidthLeft;
								value = false == u.IsEmpty && ( false == u.Equals( detailsN.WidthLeft ) );
							}
							if ( ! value )
							{
								u = detailsO.WidthRight;
								value = false == u.IsEmpty && ( false == u.Equals( detailsN.WidthRight ) );
							}
							if ( ! value )
							{
								u = detailsO.WidthTop;
								value = false == u.IsEmpty && ( false == u.Equals( detailsN.WidthTop ) );
							}
						}
					if ( value )
						a_script |= A_BorderWidth;
				}
			}

			if ( false == HasAttribute( A_BorderStyle ) )
			{
				BorderStyle	s	= style.BorderStyle;

				value = BorderStyle.NotSet != s && false == ( s == controlStyle.BorderStyle );

				if ( ! value )
					if ( isDetailed )
					{
						s = detailsO.StyleBottom;
						value = BorderStyle.NotSet != s && false == s.Equals( detailsN.StyleBottom );
						if ( ! value )
						{
							s = detailsO.StyleLeft;
							value = BorderStyle.NotSet != s && false == s.Equals( detailsN.StyleLeft );
						}
						if ( ! value )
						{
							s = detailsO.StyleRight;
							value = BorderStyle.NotSet != s && false == s.Equals( detailsN.StyleRight );
						}
						if ( ! value )
						{
							s = detailsO.StyleTop;
							value = BorderStyle.NotSet != s && false == s.Equals( detailsN.StyleTop );
						}
					}
				if ( value )
					a_script |= A_BorderStyle;
			}

			if ( false == HasAttribute( A_BackColor ) )
			{
				color	= style.BackColor;
				if ( false == color.IsEmpty && false == color.Equals( controlStyle.BackColor ) )
					a_script |= A_BackColor;
			}

			// InnerBorder
			if ( false == app.ShouldSerializeInnerBorder( ) )
				return;

			detailsN	= owner.Appearance.InnerBorder;
			detailsO	= app.InnerBorder;
			if ( false == HasAttribute( A_InnerBorderColor ) )
				if ( false == detailsO.ColorBottom.IsEmpty && false == detailsO.ColorBottom.Equals( detailsN.ColorBottom ) ||
					 false == detailsO.ColorTop.IsEmpty && false == detailsO.ColorTop.Equals( detailsN.ColorTop ) ||
					 false == detailsO.ColorLeft.IsEmpty && false == detailsO.ColorLeft.Equals( detailsN.ColorLeft ) ||
					 false == detailsO.ColorRight.IsEmpty && false == detailsO.ColorRight.Equals( detailsN.ColorRight ) )
					a_script |= A_InnerBorderColor;

			// Rounded tables stop here, so their inner border width and style are never flagged.
			if ( this.roundedTable )
				return;
			if ( false == HasAttribute( A_InnerBorderWidth ) )
				if ( false == detailsO.WidthBottom.IsEmpty && false == detailsO.WidthBottom.Equals( detailsN.WidthBottom ) ||
					 false == detailsO.WidthTop.IsEmpty && false == detailsO.WidthTop.Equals( detailsN.WidthTop ) ||
					 false == detailsO.WidthLeft.IsEmpty && false == detailsO.WidthLeft.Equals( detailsN.WidthLeft ) ||
					 false == detailsO.WidthRight.IsEmpty && false == detailsO.WidthRight.Equals( detailsN.WidthRight ) )
					a_script |= A_InnerBorderWidth;
			int		value2;
			// When inner border widths vary and extra padding is enabled, each appearance whose
			// vertical inner border average exceeds the normal one overwrites extraPadding. The
			// last such appearance in index order decides. Example: normal 1, appearance 3 gives
			// app.extraPadding 3 and extraPadding 2.
			if ( 0 <= this.extraPadding && HasAttribute( A_InnerBorderWidth ) )
			{
				value2	= ( (int)detailsO.WidthTop.Value + (int)detailsO.WidthBottom.Value ) / 2;
				if ( this.innerBorderWidth < value2 )
				{
					app.extraPadding	= value2;
					this.extraPadding	= value2 - this.innerBorderWidth;
				}
			}
			if ( false == HasAttribute( A_InnerBorderStyle ) )
				if ( false == detailsO.StyleBottom.Equals( BorderStyle.NotSet ) && false == detailsO.StyleBottom.Equals( detailsN.StyleBottom ) ||
					 false == detailsO.StyleTop.Equals( BorderStyle.NotSet ) && false == detailsO.StyleTop.Equals( detailsN.StyleTop ) ||
					 false == detailsO.StyleLeft.Equals( BorderStyle.NotSet ) && false == detailsO.StyleLeft.Equals( detailsN.StyleLeft ) ||
					 false == detailsO.StyleRight.Equals( BorderStyle.NotSet ) && false == detailsO.StyleRight.Equals( detailsN.StyleRight ) )
					a_script |= A_InnerBorderStyle;
		}

		//	---------------------------------------------------
		//	METHOD:	WriteScriptBorderColor
		//	---------------------------------------------------
		private void WriteScriptBorderColor( System.Text.StringBuilder str,
			Style style, ButtonAppearance app, int i, string id )
		{
			// With app null this writes the outer border color from style; with app set it writes
			// that appearance's inner border color. The background fallback used for transparent
			// colors is the same either way.
			BorderDetails	detailsO	= null == app ? style.BorderDetails : app.InnerBorder;
			Color			colorO		= null == app ? style.BorderColor : Color.Empty;
			Color			colorB		= style.BackColor;
			if ( colorB.IsEmpty )
				colorB = controlStyle.BackColor;
			if ( colorB.IsEmpty || colorB.Equals( Color.Transparent ) )
				colorB = SystemColors.Control;

			// Matching sides send one color. Otherwise four colors are sent as "id;c1 c2 c3 c4;",
			// and for later appearances empty sides are filled from the normal appearance first.
			if ( BorderDetails.IsDataPossible( detailsO ) )
			{
				Color	td		= detailsO.ColorBottom;
				if ( td.Equals( detailsO.ColorLeft ) &&
					 td.Equals( detailsO.ColorRight ) &&
					 td.Equals( detailsO.ColorTop ) )
				{
					if ( false == td.IsEmpty )
						colorO = td;
				}
				else
				{
					Color []	cds		= new Color [ 4 ];
					cds [ (int)BordersEnum.Top ]		= detailsO.ColorTop;
					cds [ (int)BordersEnum.Right ]	= detailsO.ColorRight;
					cds [ (int)BordersEnum.Bottom ]	= detailsO.ColorBottom;
					cds [ (int)BordersEnum.Left ]		= detailsO.ColorLeft;

					if ( colorO.IsEmpty && 0 < i )
					{
						BorderDetails	detailsN	= null == app ? controlStyle.BorderDetails :
							owner.Appearance.InnerBorder;
						if ( BorderDetails.IsDataPossible( detailsN ) )
						{
							if ( cds [ (int)BordersEnum.Top ].IsEmpty )
								cds [ (int)BordersEnum.Top ] = detailsN.ColorTop;
							if ( cds [ (int)BordersEnum.Right ].IsEmpty )
								cds [ (int)BordersEnum.Right ] = detailsN.ColorRight;
							if ( cds [ (int)BordersEnum.Bottom ].IsEmpty )
								cds [ (int)BordersEnum.Bottom ] = detailsN.ColorBottom;
							if ( cds [ (int)BordersEnum.Left ].IsEmpty )
								cds [ (int)BordersEnum.Left ] = detailsN.ColorLeft;
						}
					}

					if ( null == app && 0 < i && colorO.IsEmpty )
						colorO = controlStyle.BorderColor;
					if ( colorO.IsEmpty || colorO.Equals( Color.Transparent ) )
						colorO = colorB;
					str.Append( id ).Append( ';' );
					int		t	= -1;
					while ( ++t < 4 )
					{
						if ( cds[ t ].Equals( Color.Transparent ) )
							cds[ t ] = colorB;
						str.Append( ColorTranslator.ToHtml( cds [ t ].IsEmpty ? colorO :
							cds [ t ] ) );
						if ( t < 3 )
							str.Append( ' ' );
					}
					str.Append( ';' );
					return;
				}
			}
			// A later appearance with nothing set sends no entry. Index 0 always sends one, and it
			// is "id;;" when no color exists.
			if ( colorO.IsEmpty && 0 < i )
				return;
			str.Append( id ).Append( ';' );
			if ( false == colorO.IsEmpty )
				str.Append( ColorTranslator.ToHtml( colorO.Equals( Color.Transparent ) ? colorB :
					colorO ) );
			str.Append( ';' );
		}

		//	---------------------------------------------------
		//	METHOD:	WriteScriptBorderWidth
		//	---------------------------------------------------
		private void WriteScriptBorderWidth( System.Text.StringBuilder str,
			Style style, ButtonAppearance app, int i, string id )
		{
			// Same selection as the color writer. An empty side in the per-side form becomes the
			// overall width, or 1px when the side has a color in either appearance, else 0px.
			BorderDetails	detailsO	= null == app ? style.BorderDetails : app.InnerBorder;
			BorderDetails	detailsN	= null == app ? controlStyle.BorderDetails :
				owner.Appearance.InnerBorder;
			Unit			unitO		= null == app ? style.BorderWidth : Unit.Empty;

			if ( BorderDetails.IsDataPossible( detailsO ) )
			{
				Unit	td		= detailsO.WidthBottom;
				if ( false == td.IsEmpty &&
					 td.Equals( detailsO.WidthLeft ) &&
					 td.Equals( detailsO.WidthRight ) &&
					 td.Equals( detailsO.WidthTop ) )
				{
					unitO = td;
				}
				else
				{
					Unit []		wds		= new Unit [ 4 ];
					wds [ (int)BordersEnum.Top ]		= detailsO.WidthTop;
					wds [ (int)BordersEnum.Right ]		= detailsO.WidthRight;
					wds [ (int)BordersEnum.Bottom ]		= detailsO.WidthBottom;
					wds [ (int)BordersEnum.Left ]		= detailsO.WidthLeft;

					// Merge Normal and Active ones
					if ( unitO.IsEmpty && 0 < i && BorderDetails.IsDataPossible( detailsN ) )
					{
						if ( wds [ (int)BordersEnum.Top ].IsEmpty )
							wds [ (int)BordersEnum.Top ] = detailsN.WidthTop;
						if ( wds [ (int)BordersEnum.Right ].IsEmpty )
							wds [ (int)BordersEnum.Right ] = detailsN.WidthRight;
						if ( wds [ (int)BordersEnum.Bottom ].IsEmpty )
							wds [ (int)BordersEnum.Bottom ] = detailsN.WidthBottom;
						if ( wds [ (int)BordersEnum.Left ].IsEmpty )
							wds [ (int)BordersEnum.Left ] = detailsN.WidthLeft;
					}

					if ( null == app && unitO.IsEmpty && 0 < i )
						unitO = controlStyle.BorderWidth;
					str.Append( id ).Append( ';' );
					int		t		= -1;
					while ( ++t < 4 )
					{
						if ( wds [ t ].IsEmpty )
						{
							if ( false == unitO.IsEmpty )
								wds [ t ] = unitO;
							else
								switch ( t )
								{
									case (int)BordersEnum.Top:
										wds [ t ] = Unit.Pixel( detailsO.ColorTop.IsEmpty
											&& detailsN.ColorTop.IsEmpty ? 0 : 1 );
										break;
									case (int)BordersEnum.Right:
										wds [ t ] = Unit.Pixel( detailsO.ColorRight.IsEmpty
											&& detailsN.ColorRight.IsEmpty ? 0 : 1 );
										break;
									case (int)BordersEnum.Bottom:
										wds [ t ] = Unit.Pixel( detailsO.ColorBottom.IsEmpty
											&& detailsN.ColorBottom.IsEmpty ? 0 : 1 );
										break;
									case (int)BordersEnum.Left:
										wds [ t ] = Unit.Pixel( detailsO.ColorLeft.IsEmpty
											&& detailsN.ColorLeft.IsEmpty ? 0 : 1 );
										break;
								}
						}
						str.Append( wds [ t ].ToString( System.Globalization.CultureInfo.InvariantCulture ) );
						if ( t < 3 )
							str.Append( ' ' );
					}
					str.Append( ';' );
					return;
				}
			}
			// With nothing set, index 0 sends 0px and later appearances send nothing.
			if ( unitO.IsEmpty && 0 < i )
				return;
			str.Append( id ).Append( ';' );
			str.Append( unitO.IsEmpty ? "0px" : unitO.ToString( System.Globalization.CultureInfo.InvariantCulture ) );
			str.Append( ';' );
		}

		//	---------------------------------------------------
		//	METHOD:	WriteScriptBorderStyle
		//	---------------------------------------------------
		private void WriteScriptBorderStyle( System.Text.StringBuilder str,
			Style style, ButtonAppearance app, int i, string id )
		{
			// Same pattern for styles. An unset side takes the overall style, then Solid; index 0
			// with no style at all sends none.
			BorderDetails	detailsO	= null == app ? style.BorderDetails : app.InnerBorder;
			BorderDetails	detailsN	= null == app ? controlStyle.BorderDetails :
				owner.Appearance.InnerBorder;
			BorderStyle		styleO		= null == app ? style.BorderStyle : BorderStyle.NotSet;

			if ( BorderDetails.IsDataPossible( detailsO ) )
			{
				BorderStyle	tr	= detailsO.StyleBottom;
				if ( BorderStyle.NotSet != tr &&
					 tr.Equals( detailsO.StyleLeft ) &&
					 tr.Equals( detailsO.StyleRight ) &&
					 tr.Equals( detailsO.StyleTop ) )
				{
					styleO = tr;
				}
				else
				{
					BorderStyle []	srs	= new BorderStyle [ 4 ];
					srs[ (int)BordersEnum.Top ]		= detailsO.StyleTop;
					srs[ (int)BordersEnum.Right ]	= detailsO.StyleRight;
					srs[ (int)BordersEnum.Bottom ]	= detailsO.StyleBottom;
					srs[ (int)BordersEnum.Left ]		= detailsO.StyleLeft;

					if ( BorderStyle.NotSet == styleO && 0 < i )
						if ( BorderDetails.IsDataPossible( detailsN ) )
						{
							if ( BorderStyle.NotSet == srs[ (int)BordersEnum.Top ] )
								srs[ (int)BordersEnum.Top ] = detailsN.StyleTop;
							if ( BorderStyle.NotSet == srs[ (int)BordersEnum.Right ] )
								srs[ (int)BordersEnum.Right ] = detailsN.StyleRight;
							if ( BorderStyle.NotSet == srs[ (int)BordersEnum.Bottom ] )
								srs[ (int)BordersEnum.Bottom ] = detailsN.StyleBottom;
							if ( BorderStyle.NotSet == srs[ (int)BordersEnum.Left ] )
								srs[ (int)BordersEnum.Left ] = detailsN.StyleLeft;
						}

					if ( null == app && BorderStyle.NotSet == styleO && 0 < i )
						styleO = controlStyle.BorderStyle;
					str.Append( id ).Append( ';' );
					int		t		= -1;
					while ( ++t < 4 )
					{
						if ( BorderStyle.NotSet == srs [ t ] )
							if ( BorderStyle.NotSet == ( srs [ t ] = styleO ) )
								srs [ t ] = BorderStyle.Solid;
						str.Append( srs[ t ].ToString( ) );
						if ( t < 3 )
							str.Append( ' ' );
					}
					str.Append( ';' );
					return;
				}
			}
			if ( BorderStyle.NotSet == styleO && 0 < i )
				return;
			str.Append( id ).Append( ';' );
			str.Append( BorderStyle.NotSet == styleO ? "none" : styleO.ToString( ) );
			str.Append( ';' );
		}

		//	---------------------------------------------------
		//	METHOD:	HasAttribute
		//	---------------------------------------------------
		protected bool HasAttribute( int scriptAttribute )
		{
			// True when any bit of the mask is set, so a combined mask tests whether any of its
			// properties is flagged.
			return 0 != ( a_script & scriptAttribute );
		}

		//	---------------------------------------------------
		//	METHOD:	WriteScriptAppearance
		//	---------------------------------------------------
		protected virtual void WriteScriptAppearance(
			System.Text.StringBuilder str,
			ButtonAppearance app,
			int i )
		{
			// Each appearance becomes one quoted string of "key;value;" entries; the last
			// semicolon is turned into the closing quote.
			str.Append( "\"" );

			string		repl;
			int			pos1;
			int			pos2;
			Style		style		= null == app ? null : app.Style;
			// Index 0 reads the merged control style, so its entries also serve as reset values
			// for the others.
			if ( 0 == i )
				style = controlStyle;

			// Padding
			if ( 0 < this.extraPadding || this.HasAttribute( A_Padding ) )
				this.WritePadding( str, app, i, true );

			// Background Image
			if ( HasAttribute( A_BackgroundImage ) )
			{
				// A later appearance with no background image sends nothing; with a rounded image
				// the owner's image for that index is used.
				repl	= null == style ? string.Empty : style.BackgroundImage;
				if ( 0 == repl.Length && null != rounded )
					repl = owner.GetRoundedImageAt( i );
				if ( null != repl && 0 == repl.Length && 0 != i )
					repl = null;
				if ( null != repl )
					str.Append( A_ID_BackgroundImage ).Append( ';' ).Append( owner.ImagePath( repl ) ).Append( ';' );
			}

			// A null appearance sends only padding and background image. An empty string ends up
			// as "".
			if ( null == app )
			{
				pos1	= str.Length - 1;
				if ( str[ pos1 ] == ';' )
					str.Replace( ';', '"', pos1, 1 );
				else
					str.Append( "\"" );
				return;
			}

			// Border & Background
			Color		color;
			if ( null == rounded )
			{
				if ( this.roundedTable )
					this.WriteScriptRoundedTable( str, app, style, i );
				else
				{
					if ( HasAttribute( A_BorderWidth ) )
						WriteScriptBorderWidth( str, style, null, i, A_ID_BorderWidth );
					if ( HasAttribute( A_BorderStyle ) )
						WriteScriptBorderStyle( str, style, null, i, A_ID_BorderStyle );
					if ( HasAttribute( A_BorderColor ) )
						WriteScriptBorderColor( str, style, null, i, A_ID_BorderColor );
					if ( HasAttribute( A_InnerBorderWidth ) )
						WriteScriptBorderWidth( str, style, app, i, A_ID_InnerBorderWidth );
					if ( HasAttribute( A_InnerBorderStyle ) )
						WriteScriptBorderStyle( str, style, app, i, A_ID_InnerBorderStyle );
					if ( HasAttribute( A_InnerBorderColor ) )
						WriteScriptBorderColor( str, style, app, i, A_ID_InnerBorderColor );
				}

				// Back color: transparent sends an empty value. An empty color sends an empty
				// value at index 0 and nothing at later indexes. A rounded table at index 0 falls
				// back to the control back color.
				if ( HasAttribute( A_BackColor ) )
				{
					color 	= style.BackColor;
					if ( color.IsEmpty && 0 == i && this.roundedTable )
						color = controlStyle.BackColor;
					if ( color.Equals( Color.Transparent ) )
						repl = string.Empty;
					else
						repl = color.IsEmpty ? 0 == i ? string.Empty : null :
											   ColorTranslator.ToHtml( color );
					if ( null != repl )
						str.Append( A_ID_BackColor ).Append( ';' ).Append( repl ).Append( ';' );
				}
			}

			// COLOR
			if ( HasAttribute( A_ForeColor ) )
			{
				// Index 4 falls back to DefDisabledColor outside IE, matching DrawText's fallback
				// for disabled buttons.
				color 	= style.ForeColor;
				if ( color.IsEmpty && 4 == i && false == owner.Client.IsIE )
					color = WebButtonBase.DefDisabledColor;
				repl	= color.IsEmpty ? 0 == i ? string.Empty : null :
										  ColorTranslator.ToHtml( color );
				if ( null != repl )
					str.Append( A_ID_ForeColor ).Append( ';' ).Append( repl ).Append( ';' );
			}

			// CssClass
			if ( HasAttribute( A_CssClass ) )
			{
				repl	= style.CssClass;
				if ( 0 == repl.Length && 0 != i )
					repl = null;
				if ( null != repl )
					str.Append( A_ID_CssClass ).Append( ';' ).Append( repl ).Append( ';' );
			}

			// FontName
			if ( HasAttribute( A_FontName ) )
			{
				repl	= style.Font.Name;
				if ( 0 == repl.Length && 0 != i )
					repl = null;
				if ( null != repl )
					str.Append( A_ID_FontName ).Append( ';' ).Append( repl ).Append( ';' );
			}

			// ImageUrl
			if ( HasAttribute( A_ImageUrl ) && null != app )
			{
				repl	= app.Url;
				if ( 0 == repl.Length && 0 != i )
					repl = null;
				if ( null != repl )
					str.Append( A_ID_ImageUrl ).Append( ';' ).Append( owner.ImagePath( repl ) ).Append( ';' );
			}

			// FontBold
			bool		value;
			// Bold and italic send 1 when on. Index 0 also sends an empty value when off, so the
			// script can clear them.
			if ( HasAttribute( A_FontBold ) )
			{
				value		= style.Font.Bold;
				if ( value || 0 == i )
					str.Append( A_ID_FontBold ).Append( ';' ).Append( value ? "1" : string.Empty ).Append( ';' );
			}

			// FontItalic
			if ( HasAttribute( A_FontItalic ) )
			{
				value		= style.Font.Italic;
				if ( value || 0 == i )
					str.Append( A_ID_FontItalic ).Append( ';' ).Append( value ? "1" : string.Empty ).Append( ';' );
			}

			// TextDecorations
			if ( HasAttribute( A_FontUnderline | A_FontStrikeout | A_FontOverline ) )
			{
				// Later assignments win, so underline beats overline, which beats strikeout; index
				// 0 sends none when no decoration applies.
				repl	= null;
				if ( HasAttribute( A_FontStrikeout ) && style.Font.Strikeout )
					repl = "line-through";
				if ( HasAttribute( A_FontOverline ) && style.Font.Overline )
					repl = "overline";
				if ( HasAttribute( A_FontUnderline ) && style.Font.Underline )
					repl = "underline";
				if ( null == repl && 0 == i )
					repl = "none";
				if ( null != repl )
					str.Append( A_ID_TextDecoration ).Append( ';' ).Append( repl ).Append( ';' );
			}

			// FontSize
			if ( HasAttribute( A_FontSize ) )
			{
				// An empty size sends 10pt at index 0, the same default DrawText uses, and nothing
				// at later indexes.
				FontUnit	u	= style.Font.Size;
				repl	= u.IsEmpty ? 0 == i ? "10pt" : null :
									  u.ToString( System.Globalization.CultureInfo.InvariantCulture );
				if ( null != repl )
					str.Append( A_ID_FontSize ).Append( ';' ).Append( repl ).Append( ';' );
			}

			// Custom Rules
			string		allRules	= style.CustomRules.ToLower( System.Globalization.CultureInfo.InvariantCulture );

			if ( HasAttribute( A_CustomRule1 ) )
			{
				repl	= null;
				// A value runs from the end of the prefix to the next semicolon, or to the end of
				// the text when there is none.
				if ( -1 != ( pos1 = allRules.IndexOf( CustomRules [ 0 ] ) ) )
				{
					pos1	+= CustomRules [ 0 ].Length;
					pos2	= allRules.IndexOf( ';', pos1 );
					if ( -1 == pos2 )
						pos2 = allRules.Length;
					repl	= allRules.Substring( pos1, pos2 - pos1 );
				}
				if ( null == repl && 0 == i )
					repl = string.Empty;
				if ( null != repl )
					str.Append( A_ID_CustomRule1 ).Append( ';' ).Append( repl ).Append( ';' );
			}
			if ( HasAttribute( A_CustomRule2 ) )
			{
				repl	= null;
				if ( -1 != ( pos1 = allRules.IndexOf( CustomRules [ 1 ] ) ) )
				{
					pos1	+= CustomRules [ 1 ].Length;
					pos2	= allRules.IndexOf( ';', pos1 );
					if ( -1 == pos2 )
						pos2 = allRules.Length;
					repl	= allRules.Substring( pos1, pos2 - pos1 );
				}
				if ( null == repl && 0 == i )
					repl = string.Empty;
				if ( null != repl )
					str.Append( A_ID_CustomRule2 ).Append( ';' ).Append( repl ).Append( ';' );
			}
			if ( HasAttribute( A_CustomRule3 ) )
			{
				repl	= null;
				if ( -1 != ( pos1 = allRules.IndexOf( CustomRules [ 2 ] ) ) )
				{
					pos1	+= CustomRules [ 2 ].Length;
					pos2	= allRules.IndexOf( ';', pos1 );
					if ( -1 == pos2 )
						pos2 = allRules.Length;
					repl	= allRules.Substring( pos1, pos2 - pos1 );
				}
				if ( null == repl && 0 == i )
					repl = string.Empty;
				if ( null != repl )
					str.Append( A_ID_CustomRule3 ).Append( ';' ).Append( repl ).Append( ';' );
			}
			if ( HasAttribute( A_CustomRule4 ) )
			{
				repl	= null;
				if ( -1 != ( pos1 = allRules.IndexOf( CustomRules [ 3 ] ) ) )
				{
					pos1	+= CustomRules [ 3 ].Length;
					pos2	= allRules.IndexOf( ';', pos1 );
					if ( -1 == pos2 )
						pos2 = allRules.Length;
					repl	= allRules.Substring( pos1, pos2 - pos1 );
				}
				if ( null == repl && 0 == i )
					repl = string.Empty;
				if ( null != repl )
					str.Append( A_ID_CustomRule4 ).Append( ';' ).Append( repl ).Append( ';' );
			}

			// Turns a trailing ';' into the closing quote, or appends the quote when no entry was
			// written.
			pos1	= str.Length - 1;
			if ( str[ pos1 ] == ';' )
				str.Replace( ';', '"', pos1, 1 );
			else
				str.Append( "\"" );
		}

		/// <summary>
		/// Does nothing in this class; it is called instead of the border writers when a rounded
		/// table is drawn.
		/// </summary>
		protected virtual void WriteScriptRoundedTable(
			System.Text.StringBuilder str,
			ButtonAppearance app,
			Style style,
			int i )
		{
		}

		/// <summary>
		/// Does nothing in this class; VisitObjects calls it instead of WriteInnerBorder for
		/// rounded tables.
		/// </summary>
		protected virtual void WriteRoundedInnerBorder( System.Text.StringBuilder str )
		{
		}

		/// <summary>
		/// Does nothing in this class; VisitObjects calls it right after the first row opens when a
		/// rounded table is drawn.
		/// </summary>
		protected virtual void WriteRoundedTableStart( System.Text.StringBuilder str )
		{
		}

		/// <summary>
		/// Does nothing in this class; VisitObjects calls it just before the first row closes when
		/// a rounded table is drawn.
		/// </summary>
		protected virtual void WriteRoundedTableEnd( System.Text.StringBuilder str )
		{
		}
	}
}
