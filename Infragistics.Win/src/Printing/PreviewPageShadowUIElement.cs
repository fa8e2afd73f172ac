/*
 * Draws one shadow strip beside a preview page frame; its only behavior is a default black back
 * color.
 */
using System.Drawing;
using System.Drawing.Printing;
using System.Drawing.Drawing2D;
using Infragistics.Shared;
using Infragistics.Win;

namespace Infragistics.Win.Printing
{
	/// <summary>
	/// UIElement used to draw the shadow for the <see cref="PreviewPageFrameUIElement"/> element
	/// </summary>
	public class PreviewPageShadowUIElement : UIElement
	{
		public PreviewPageShadowUIElement( PreviewPageFrameUIElement parent ) : base( parent )
		{
		}

		#region Drawing

		#region InitAppearance

		/// <summary>
		/// Black is used only when the back color is still requested, and the flag is then cleared
		/// so the base does not resolve it again.
		/// </summary>
		protected override void InitAppearance( ref AppearanceData appearance, ref AppearancePropFlags requestedProps )
		{
			if ( Infragistics.Win.Misc.Utilities.ShouldSetAppearanceProperty( ref appearance, ref requestedProps,
				AppearancePropFlags.BackColor ) )
			{
				appearance.BackColor				= Color.Black;
				requestedProps						= requestedProps & (~AppearancePropFlags.BackColor);
			}
			
			base.InitAppearance( ref appearance, ref requestedProps);
		}

		#endregion InitAppearance

		#endregion Drawing
	}
}
