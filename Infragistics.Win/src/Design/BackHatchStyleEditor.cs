/*
 * Supplies the base editor's drop-down list and property-grid preview for BackHatchStyle values,
 * painting each hatch swatch with BackColor and BackColor2, which the base takes from the edited
 * appearance or, when empty, from system colors.
 */
#region Using directives

using System;
using System.Drawing;
using System.Windows.Forms;

#endregion // Using directives

namespace Infragistics.Win.Design
{
	/// <summary>
	/// Used internally to display a list of BackHatchStyle values
	/// </summary>
	[System.Runtime.InteropServices.ComVisible(false)]
	public class BackHatchStyleEditor : AppearanceEnumStyleEditor
	{
		protected override Type EnumType
		{
			get
			{ 
				return typeof(BackHatchStyle);
			}
		}


		protected override void PaintEnum(Enum value, Rectangle rect, Graphics g)
		{
			BackHatchStyle bhs = (BackHatchStyle) value;

			// Default and None draw nothing, so their swatch stays blank.
			if ( bhs == BackHatchStyle.Default || bhs == BackHatchStyle.None )
				return;

			AppearanceData data = new AppearanceData();
			data.BackColor = this.BackColor;
			data.BackColor2 = this.BackColor2;
			data.BackHatchStyle = bhs;
			DrawUtility.DrawBackColor (null, g, ref data, rect, rect, true);
		}
	}
}
