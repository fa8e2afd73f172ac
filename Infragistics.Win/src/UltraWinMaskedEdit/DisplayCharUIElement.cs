using System;
using System.Drawing;
using System.Drawing.Text;

namespace Infragistics.Win.UltraWinMaskedEdit
{
	/// <summary>
	/// A UIElement derived object for a DisplayChar.
	/// </summary>
	public class DisplayCharUIElement : UIElement
	{
		#region Private Vars

		/// <summary>
		/// Zero means no constraint; DrawForeground only narrows the drawing rectangle when this is
		/// positive and smaller than the element height.
		/// </summary>
		private int charHeight = 0;

		#endregion // Private Vars

		#region Constructor / Initialization

		/// <summary>
		/// Constructor
		/// </summary>
		/// <param name="parent">Parent UIElement</param>
		/// <param name="displayChar">Related DisplayChar</param>
		public DisplayCharUIElement( SectionUIElement parent, DisplayCharBase displayChar )
			: base( parent )
		{
			this.Initialize( displayChar );
		}
		internal void Initialize(
			DisplayCharBase displayChar )
		{
			// A display char is required because DisplayChar casts PrimaryContext and every draw
			// path dereferences it.
			if
				( null == displayChar )
				throw new ArgumentNullException(Shared.SR.GetString("LE_ArgumentNullException_49"));
			this.PrimaryContext = displayChar;

		}
		#endregion // Constructor / Initialization

		#region Properties

		internal EditorWithMaskEmbeddableUIElement MaskedEditEmbeddableElement
		{
			get { return (EditorWithMaskEmbeddableUIElement)this.GetAncestor (typeof(EditorWithMaskEmbeddableUIElement)); }
		}

		internal EditorWithMask MaskedEdit
		{
			get { return (EditorWithMask)this.GetContext (typeof(EditorWithMask), true); }
		}

		internal MaskInfo MaskInfo
		{
			get
			{
				return null != this.MaskedEditEmbeddableElement ? this.MaskedEditEmbeddableElement.MaskInfo : null;
			}
		}

		internal int CharHeight
		{
			get	{ return this.charHeight; }
			set { this.charHeight = value; }
		}
	
		/// <summary>
		/// The DisplayChar object for which this UIElement is providing display information.
		/// </summary>
		public DisplayCharBase DisplayChar
		{
			get { return (DisplayCharBase)this.PrimaryContext; }
		}

		#endregion // Properties

		#region Base Class Overrides

		#region InitAppearance
	
		/// <summary>
		/// Called by UIElement when accessing the appearance property to make sure the related object
		/// has been resolved with regards to parent appearances (if any).
		/// Should check the RequestedAppearanceData to make sure only needed properties
		/// are resolved for performance. If RequestedAppearanceData is empty, UIElement assumes all
		/// object's properties have been resolved.
		/// </summary>
		/// <param name="appData">The AppData structure to initialize.</param>
		/// <param name="requestedProps">A AppearancePropFlags enum of flags indicating which app
		/// props are being requested. This can be passed into the ResolveAppearance method of the
		/// associated object.</param>
		protected override void InitAppearance( ref AppearanceData appData, ref AppearancePropFlags requestedProps )
		{
			EditorWithMaskEmbeddableUIElement emu = this.MaskedEditEmbeddableElement;
			UltraControlBase ctrl = null != emu ? emu.Owner.GetControl(emu.OwnerContext) as UltraControlBase : null;
								
			// Resolved before the theme check so an explicitly set fore color wins; the themed
			// edit text color is only applied when ForeColor was requested and still unset.
			this.DisplayChar.ResolveAppearance( ref appData, ref requestedProps, this.MaskedEditEmbeddableElement, false );

			if (null != emu &&
				emu.HighestLevelEmbeddableElement.DrawOuterBorders &&
				XPThemes.IsThemeActive &&
				null != ctrl &&
				ctrl.SupportThemes)
			{
				bool isReadOnly = emu.Owner.IsReadOnly(emu.OwnerContext);
				if ((requestedProps & AppearancePropFlags.ForeColor) == AppearancePropFlags.ForeColor &&
					!appData.HasPropertyBeenSet(AppearancePropFlags.ForeColor))
				{
					appData.ForeColor = isReadOnly ? XPThemes.Edit.EditTextColorReadOnly : XPThemes.Edit.EditTextColor;
					// Clears the ForeColor request bit so later resolution steps do not overwrite
					// the themed color.
					requestedProps = requestedProps & ~AppearancePropFlags.ForeColor;
				}
			}

		}

		#endregion

		#region DrawImageBackground
		/// <summary>
		/// OVERRIDE: Do not show a background image for any of the containers.
		/// </summary>
		/// <param name="drawParams"></param>
		protected override void DrawImageBackground( ref UIElementDrawParams drawParams ) 
		{
			// do not draw the background image
		}


		#endregion // DrawImageBackground

		#region DrawBackColor
		/// <summary>
		/// Override. Draws the back color only if the appearance of the display char has one.
		/// </summary>
		/// <param name="drawParams">Parameters needed by an element to determine what portion of itself to
		/// draw for the current action.</param>
		protected override void DrawBackColor( ref UIElementDrawParams drawParams )
		{
			// Check the appearance for a backcoor.  If it's not set, don't draw anything so the
			// mask will be transparent along with 3D.
			//
			AppearanceData appData = new AppearanceData();
			// Only BackColor is asked for, so the base fill is skipped unless some appearance sets
			// it and the character cell stays transparent over the edit background.
			AppearancePropFlags requestedProps = AppearancePropFlags.BackColor;
			this.DisplayChar.ResolveAppearance( ref appData, ref requestedProps, this.MaskedEditEmbeddableElement, false );

			if ( appData.HasPropertyBeenSet( AppearancePropFlags.BackColor ) )
				base.DrawBackColor( ref drawParams );
		}

		#endregion // DrawBackColor

		#region DrawComma
		/// <summary>
		/// Draws the comma that makes up the separator.
		/// </summary>
		/// <param name="drawParams"></param>
		/// <param name="rect"></param>
		/// <param name="format"></param>
		/// <param name="foreBrush1"></param>
		/// <param name="foreBrush2"></param>
		private void DrawComma( ref UIElementDrawParams drawParams,
			Rectangle rect,
			StringFormat format,
			SolidBrush foreBrush1,
			SolidBrush foreBrush2,
			Font baseFont )
		{
			// get appearance of the display char
			//
			AppearanceData appData = new AppearanceData();
			AppearancePropFlags requestedProps = AppearancePropFlags.AllRender;
			// Resolved with the final argument true, unlike the other calls here, and with all
			// render props, since the comma may need its own back color, font and fore color.
			this.DisplayChar.ResolveAppearance( ref appData, ref requestedProps, this.MaskedEditEmbeddableElement, true );

			// Draw the background color if present
			//
			if ( appData.HasPropertyBeenSet( AppearancePropFlags.BackColor ) )
			{
				requestedProps = AppearancePropFlags.BackColor | AppearancePropFlags.BackColor2 |
					AppearancePropFlags.BackGradientStyle;

				AppearanceData parentAppData = new AppearanceData();

                // The parent back color is resolved the same way the element's own appearance is;
                // the comma background is only painted when it differs from that, so equal colors
                // are not drawn twice.
                this.InitAppearance(ref parentAppData, ref requestedProps);

				bool drawBackground = false;

				if ( !parentAppData.HasPropertyBeenSet( AppearancePropFlags.BackColor ) ||
					!parentAppData.BackColor.Equals( appData.BackColor ) )
				{
					drawBackground = true;
				}

				if ( drawBackground )
				{
					
					Object resizeGripOwner = ( null != drawParams.ControlElement ) ? drawParams.ControlElement.Control : null;

					DrawUtility.DrawBackColor(resizeGripOwner,
						drawParams.Graphics, 
						ref appData, 
						rect, 
						rect,
						true,
						drawParams.AlphaBlendMode);

				}

			}

			// select the font
			//
			Font comaFont = baseFont;
			// CreateFont may return null, in which case the base font is kept; only a font created
			// here is disposed at the end.
			Font f = appData.CreateFont( baseFont );
			if ( null != f )
				comaFont = f;

			// Draw the char using the Appearance font and fore color
			//
			bool disposeForeBrush = false;
			SolidBrush foreBrush1Temp;
			if ( appData.HasPropertyBeenSet( AppearancePropFlags.ForeColor ) )
			{
				// Replaces the passed brush only when a new one was created, and records that so
				// only that brush is disposed and the caller's brush is left alone.
				foreBrush1Temp = drawParams.CreateSolidBrush( appData.ForeColor );
				if ( null != foreBrush1Temp )
				{
					disposeForeBrush = true;
					foreBrush1 = foreBrush1Temp;
				}
			}

			// The separator glyph comes from the section, not from the char being displayed.
			string s = new string( this.DisplayChar.Section.CommaChar, 1 );

			// if the comma is selected, draw with the selected colors
			//
			if ( this.DisplayChar.DrawSelected )
			{
				// the previous char is not drawn in the selected colors, so draw the background
				// with the normal color and then draw the text with the selected color and make
				// sure it does not affect the nextglyph so set FormatFlags.NoClip
				//
				if ( null != this.DisplayChar.NextDisplayChar && this.DisplayChar.NextDisplayChar.DrawSelected )
				{
					// NoClip lets the glyph spill past its rectangle; when the next char is also
					// selected the whole comma is drawn in the selected color.
					format.FormatFlags |= StringFormatFlags.NoClip;

					drawParams.Graphics.DrawString( s,
						comaFont,
						foreBrush2,
						rect,
						format );
				}
					// If the previous char is selected, or the previous char does not exist, draw
					// the char using the selected colors and make sure it does not affect the
					// next char
					//
				else
				{
					format.FormatFlags |= StringFormatFlags.NoClip;

					drawParams.Graphics.DrawString( s,
						comaFont,
						foreBrush1,
						rect,
						format );

					// For some reason setting a format flag causes the underlined letter to overlap the 
					// next character. We must be resetting the format flag somewhere else. for
					// now we will draw our selection over
			
					// Reset the format flag
					//
					format.FormatFlags &= ( ~StringFormatFlags.NoClip ); 

					// Draw the text using the selected colors
					//
					drawParams.Graphics.DrawString( s,
						comaFont,
						foreBrush2,
						rect,
						format );
				}			
			}

			// If the next character is selected, or the previous char does not exist, draw
			// the char using the selected colors and make sure it does not affect the
			// next char
			//
			else 
				if ( null != this.DisplayChar.NextDisplayChar && this.DisplayChar.NextDisplayChar.DrawSelected )
			{
				format.FormatFlags |= StringFormatFlags.NoClip;

				drawParams.Graphics.DrawString( s,
					comaFont,
					foreBrush2,
					rect,
					format );

				// For some reason setting a format flag causes the underlined letter to overlap the 
				// next character. We must be resetting the format flag somewhere else. for
				// now we will draw our selection over
			
				// reset
				//
				format.FormatFlags &= ( ~StringFormatFlags.NoClip ); 

				// Draw the char using the selected colors as the fore color
				//
				drawParams.Graphics.DrawString( s,
					comaFont,
					foreBrush1,
					rect,
					format );
			}
			else
			{
				format.FormatFlags |= StringFormatFlags.NoClip;

				drawParams.Graphics.DrawString( s,
					comaFont,
					foreBrush1,
					rect,
					format );
			}


			// f is only non-null when CreateFont produced a font owned by this method; baseFont
			// belongs to the caller.
			if ( null != f )
				f.Dispose();
			f = null;

			if ( disposeForeBrush )
				foreBrush1.Dispose();

			foreBrush1 = null;
		}
		#endregion // DrawComma

		#region DrawForeground

		/// <summary>
		/// Override. Draws the character and, if needed, the comma.
		/// </summary>
		/// <param name="drawParams"></param>
		protected override void DrawForeground( ref UIElementDrawParams drawParams )
		{
			Rectangle rect = this.RectInsideBorders;

			// Constrain the height
			//
			if ( this.CharHeight > 0 && this.CharHeight < rect.Height )
			{
				rect.Y = rect.Bottom - this.CharHeight;
				rect.Height = this.CharHeight;
			}

			Char ch = this.DisplayChar.GetDrawChar();

			// Do not draw the character if it is \x0000
			//
			if ( ch == '\x0000' )
				return;

			// Select the font
			//
			Font baseFont;
			baseFont = baseFont = drawParams.Font;
			if ( null == baseFont )
				baseFont = this.MaskedEditEmbeddableElement.Owner.GetControl(this.MaskedEditEmbeddableElement.OwnerContext).Font;

			// A clone is taken because FormatFlags and Alignment are changed below; the shared
			// GenericTypographic instance must not be altered, and the clone is disposed at the
			// end.
			StringFormat format = (StringFormat)StringFormat.GenericTypographic.Clone();
			format.FormatFlags &= ( ~StringFormatFlags.FitBlackBox );

            format.FormatFlags &= (~StringFormatFlags.LineLimit);

			format.FormatFlags &= ( ~StringFormatFlags.NoWrap );

			string s = new string( ch, 1 );

			// if the comma is to be drawn, get the width of a comma and compensate this char
			// by that width because the comma will eventually be drawn on there
			//
			int commaWidth = 0;
			// commaWidth stays 0 when no comma is drawn, so the width reduction below has no
			// effect in that case.
			if ( this.DisplayChar.DrawComma )
			{
				Size size;
				Size szExtents;
				this.DisplayChar.Section.MeasureChar( drawParams.Graphics,
					this.DisplayChar,
					out size,
					out szExtents,
					out commaWidth,
					this.MaskInfo );
			}

			// The char is drawn in the left part and the comma in the last commaWidth pixels: a
			// 12-pixel cell with a 4-pixel comma leaves 8 for the char.
			rect.Width -= commaWidth;

			SolidBrush foreBrush1 = drawParams.TextBrush as SolidBrush;
			// Created per draw and disposed at the end; foreBrush1 comes from drawParams and is
			// not disposed here.
			SolidBrush foreBrush2 = drawParams.CreateSolidBrush( this.MaskedEdit.SelectedTextForeColor );

			// Determine the brush based on selected status.
			//
		
			// If the char is selected, then make sure it is not affected by the next char
			//
			if ( this.DisplayChar.DrawSelected )
			{

				// If a coma is to be drawn, or the next character is also selected,
				// draw the char in the backcolor and make sure it does not affect
				// the next glyph.
				//
				if ( this.DisplayChar.DrawComma || (null != this.DisplayChar.NextDisplayChar && this.DisplayChar.NextDisplayChar.DrawSelected) ) 
				{
					format.FormatFlags |= StringFormatFlags.NoClip;

					// Draw the text using the selected colors
					//
					drawParams.Graphics.DrawString( s,
						baseFont,
						foreBrush2,
						rect,
						format );
				}
				// If the next char is unselected, or does not exist, draw the char with the
				// select colors as the backcolor and make sure it does not affect the next glyph
				//
				else
				{
					// Drawn first in the normal color with NoClip, then again clipped in the
					// selected color so only the part inside this cell shows as selected.
					format.FormatFlags |= StringFormatFlags.NoClip;

					// Draw the text using the normal colors
					//
					drawParams.Graphics.DrawString( s,
						baseFont,
						foreBrush1,
						rect,
						format );

					// For some reason setting a format flag causes the underlined letter to overlap the 
					// next character. We must be resetting the format flag somewhere else. for now 
					// we will draw our selection over

					// reset
					//
					format.FormatFlags &= ( ~StringFormatFlags.NoClip ); 
					
					// Draw the text using the selected colors
					//
					drawParams.Graphics.DrawString( s,
						baseFont,
						foreBrush2,
						rect,
						format );
				}
			}
			// If the char does not need the comma to be drawn, and the next char is also selected
			//
			else if ( !this.DisplayChar.DrawComma && null != this.DisplayChar.NextDisplayChar && this.DisplayChar.NextDisplayChar.DrawSelected ) 
			{
				// Overspill into the selected neighbour is drawn in the selected color first; the
				// clipped second pass then restores the normal color inside this cell.
				format.FormatFlags |= StringFormatFlags.NoClip;

				// Draw the text using the selected colors
				//
				drawParams.Graphics.DrawString( s,
					baseFont,
					foreBrush2,
					rect,
					format );

				// For some reason setting a format flag causes the underlined letter to overlap the 
				// next character. We must be resetting the format flag somewhere else. for now 
				// we will draw our selection over

				// reset
				//
				format.FormatFlags &= ( ~StringFormatFlags.NoClip ); 
				// Draw the text using the normal foreground color
				//
				drawParams.Graphics.DrawString( s,
					baseFont,
					foreBrush1,
					rect,
					format );
			}
			// If the char does not require the comma to be drawn, and the next glyph is
			// unselected, draw the char using the unselect colors and make sure it does
			// not affect the next glyph
			//
			else
			{
	
				format.FormatFlags |= StringFormatFlags.NoClip;

				// Draw the text using the normal foreground color
				//
				drawParams.Graphics.DrawString( s,
					baseFont,
					foreBrush1,
					rect,
					format );
			}

			// Draw then comma
			//
			if ( this.DisplayChar.DrawComma )
			{
				// The rectangle is rebuilt from the full cell, not from the narrowed one, so the
				// comma occupies the right edge at full height.
				rect = this.RectInsideBorders;
				rect.X = rect.Right - commaWidth;
				rect.Width = commaWidth;
			
				format.Alignment = StringAlignment.Center;

				this.DrawComma( ref drawParams,
					rect,
					format,
					foreBrush1,
					foreBrush2,
					baseFont );
			}
	
			if ( null != foreBrush2 )
				foreBrush2.Dispose();

			if ( null != format )
				format.Dispose();
		}
		#endregion

		#endregion // Base Class Overrides
	}
}
