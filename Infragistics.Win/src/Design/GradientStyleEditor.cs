/*
 * Supplies the base editor's drop-down list and property-grid preview for GradientStyle values,
 * painting each style's swatch with BackColor and BackColor2, which the base fills from the edited
 * appearance or from system colors.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.Design
{
	/// <summary>
	/// Used internally to display a list of GradientStyle values
	/// </summary>
	[System.Runtime.InteropServices.ComVisible(false)]
	public class GradientStyleEditor : AppearanceEnumStyleEditor
	{
		protected override Type EnumType
		{
			get
			{ 
				return typeof(GradientStyle);
			}
		}

		protected override void PaintEnum(Enum value, Rectangle rect, Graphics g)
		{
			GradientStyle gs = (GradientStyle) value;

			// Default and None draw nothing, so their swatch stays blank.
			if ( gs == GradientStyle.Default || gs == GradientStyle.None )
				return;

			AppearanceData data = new AppearanceData();
			data.BackColor = this.BackColor;
			data.BackColor2 = this.BackColor2;
			data.BackGradientStyle = gs;

			DrawUtility.DrawBackColor (null, g, ref data, rect, rect, true);
		}
	}
}
