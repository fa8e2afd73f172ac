/*
 * A short-lived IDrawCache that hands out brushes and pens for one Graphics. Every color first
 * passes through DrawUtility.AdjustColor for the render mode and then Graphics.GetNearestColor.
 * One solid brush, one hatch brush and one pen per PenType are kept and recolored or rebuilt on
 * later calls, so an object returned earlier can change under its caller. Dispose releases all of
 * them.
 */
using System;
using System.Drawing;
using System.Drawing.Drawing2D;

using Infragistics.Shared;

namespace Infragistics.Win
{
	/// <summary>
	/// Fake IDrawCache for static GetBrush.
	/// </summary>
	internal class TempDrawCache : DisposableObject, IDrawCache
	{
		private Graphics		g;
		private SolidBrush		brush;
		/// <summary>
		/// One pen slot per PenType, created lazily on the first GetPen call.
		/// </summary>
		private Pen[]			pen;
		/// <summary>
		/// Holds the color the caller asked for in each slot, not the derived pen color, so repeat
		/// requests can be matched against the input.
		/// </summary>
		private Color[]			penColor;
		private HatchBrush		hatchBrush;		
		private Color			hatchBrushColor1;
		private Color			hatchBrushColor2;
		private HatchStyle		hatchStyle;
		private ColorRenderMode	colorRenderMode;

		internal TempDrawCache( Graphics g, ColorRenderMode colorRenderMode )
		{
			this.g = g;
			this.colorRenderMode = colorRenderMode;
		}

		/// <summary>
		/// Setting each field to null after disposing means a second call finds nothing left to
		/// release.
		/// </summary>
		protected override void OnDispose()
		{
			if ( this.brush != null )
			{
				this.brush.Dispose();
				this.brush = null;
			}

			if ( this.hatchBrush != null )
			{
				this.hatchBrush.Dispose();
				this.hatchBrush = null;
			}

			if ( this.pen != null )
			{
				for ( int i = this.pen.Length, j = 0; j < i; j++ )
				{
					if ( this.pen[j] != null )
					{
						this.pen[j].Dispose();
						this.pen[j] = null;
					}
				}
			}
		}

		/// <summary>
		/// The same SolidBrush instance is returned every time, so a brush returned earlier takes
		/// on the new color after this call.
		/// </summary>
		Brush IDrawCache.GetBackBrush( Color color )
		{
			color = ((IDrawCache)this).GetNearestBackColor( color );
			
			if ( this.brush == null )
			{
				this.brush = new SolidBrush( color );
			}
			else
			{
				this.brush.Color = color;
			}

			return this.brush;
		}

		Color IDrawCache.GetNearestForeColor( Color color )
		{
			return this.g.GetNearestColor( DrawUtility.AdjustColor( color, this.colorRenderMode, false ) );
		}

		Color IDrawCache.GetNearestBackColor( Color color )
		{
			return this.g.GetNearestColor( DrawUtility.AdjustColor( color, this.colorRenderMode, true ) );
		}

		Pen IDrawCache.GetPen( DrawCache.PenType penType, Color color )
		{
			Color penForeColor = color;
			
			if ( this.pen == null )
			{
				// Indexing by (int)penType needs the PenType values to run from zero up to this
				// count minus one.
				int penTypeCount = Enum.GetValues( typeof( DrawCache.PenType ) ).Length;
				this.pen     = new Pen[ (uint)penTypeCount ];
				this.penColor = new Color[ (uint)penTypeCount ];
			}

			// The derived color is worked out only when the slot has to be created or recolored.
			// Otherwise penForeColor stays as the input color and is not used.
			if ( this.pen[ (int)penType ] == null || color != this.penColor[ (int)penType ] )
			{
				switch ( penType )
				{
					case DrawCache.PenType.Dark:
					{
						penForeColor = DrawUtility.Dark( color );
						break;
					}
					case DrawCache.PenType.DarkDark:
					{
						penForeColor = DrawUtility.DarkDark( color );
						break;
					}
					case DrawCache.PenType.Light:
					{
						penForeColor = DrawUtility.Light( color );
						break;
					}
					case DrawCache.PenType.LightLight:
					{
						penForeColor = DrawUtility.LightLight( color );
						break;
					}
					case DrawCache.PenType.Control:
					{
						// The Control kinds ignore the input RGB and keep only its alpha. For
						// example, an input with A=128 gives SystemColors.Control at alpha 128.
						if ( color.A == 255 )
							penForeColor = SystemColors.Control;
						else
							penForeColor = Color.FromArgb( color.A, SystemColors.Control );
						break;
					}
					case DrawCache.PenType.ControlLight:
					{
						if ( color.A == 255 )
							penForeColor = SystemColors.ControlLight;
						else
							penForeColor = Color.FromArgb( color.A, SystemColors.ControlLight );
						break;
					}
					case DrawCache.PenType.ControlLightLight:
					{
						if ( color.A == 255 )
							penForeColor = SystemColors.ControlLightLight;
						else
							penForeColor = Color.FromArgb( color.A, SystemColors.ControlLightLight );
						break;
					}
					case DrawCache.PenType.ControlDark:
					{
						if ( color.A == 255 )
							penForeColor = SystemColors.ControlDark;
						else
							penForeColor = Color.FromArgb( color.A, SystemColors.ControlDark );
						break;
					}
					case DrawCache.PenType.ControlDarkDark:
					{
						if ( color.A == 255 )
							penForeColor = SystemColors.ControlDarkDark;
						else
							penForeColor = Color.FromArgb( color.A, SystemColors.ControlDarkDark );
						break;
					}
				}
			}

			// A new pen takes its dash style only here. A pen that is only recolored keeps the
			// style it already has.
			if ( this.pen[ (int)penType ] == null )
			{
				this.penColor[ (int)penType ] = color;

				this.pen[ (int)penType ] = ((IDrawCache)this).CreatePen( penForeColor );

				switch ( penType )
				{
					case DrawCache.PenType.Dotted:
						this.pen[ (int)penType ].DashStyle = DashStyle.Dot;
						break;
					case DrawCache.PenType.Dashed:
						this.pen[ (int)penType ].DashStyle = DashStyle.Dash;
						break;
				}
			}
			else
			{
				// CreatePen and GetNearestForeColor both apply the same adjustment, so a recolored
				// pen is mapped the same way as a new one.
				if ( color != this.penColor[ (int)penType ] )
				{
					this.pen[ (int)penType ].Color = ((IDrawCache)this).GetNearestForeColor( penForeColor );
					this.penColor[ (int)penType ] = color;
				}
			}

			return this.pen[ (int)penType ];
		}

		Pen IDrawCache.CreatePen( Color color )
		{
			return new Pen( ((IDrawCache)this).GetNearestForeColor( color ) );
		}

		HatchBrush IDrawCache.GetHatchBrush( HatchStyle style, Color color1, Color color2 )
		{
			// In monochrome mode the caller's colors are replaced by the fixed monochrome pair
			// before the cached brush is compared.
			if ( this.colorRenderMode == ColorRenderMode.Monochrome )
			{
				color1 = DrawCache.MonochromeForeColor;
				color2 = DrawCache.MonochromeBackColor;
			}

			if ( this.hatchBrush == null ||
				 this.hatchStyle != style ||
				 this.hatchBrushColor1 != color1 ||
				 this.hatchBrushColor2 != color2 )
			{
				if ( this.hatchBrush != null )
				{
					// The old hatch brush is disposed before it is replaced, so any caller still
					// holding it must not keep using it.
					this.hatchBrush.Dispose();					
				}

				Color convertedColor1;
				
				// Transparent is passed through unchanged and skips the render-mode adjustment and
				// nearest-color mapping.
				if ( color1 == Color.Transparent )
					convertedColor1 = Color.Transparent;
				else
					convertedColor1 = ((IDrawCache)this).GetNearestBackColor( color1 );

				Color convertedColor2;

				if ( color2 == Color.Transparent )
					convertedColor2 = Color.Transparent;
				else
					convertedColor2 = ((IDrawCache)this).GetNearestBackColor( color2 );

				// The stored colors are the converted ones, while the cache check above compares
				// them with the caller's unconverted colors.
				this.hatchBrushColor1 = convertedColor1;
				this.hatchBrushColor2 = convertedColor2;
				this.hatchStyle = style;

				this.hatchBrush = new HatchBrush( style, convertedColor1, convertedColor2 );
			}

			return this.hatchBrush;
		}

		ColorRenderMode IDrawCache.ColorRenderMode
		{
			get { return this.colorRenderMode; }
		}
	}
}
