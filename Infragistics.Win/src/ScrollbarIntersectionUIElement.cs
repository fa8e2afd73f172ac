#region Using directives

using Infragistics.Shared;
using System.Drawing;
using System.Drawing.Design;

#endregion Using directives

namespace Infragistics.Win
{
	/// <summary>
	/// UIElement used to draw the small area of the scrollbar between the bottom of the vertical scrollbar
	/// and the right side of the horizontal scrollbar
	/// </summary>
	public class ScrollbarIntersectionUIElement : UIElement
	{
		#region Constructor

		/// <summary>
		/// Class constructor
		/// </summary>
		/// <param name="parent">The parent element</param>
		public ScrollbarIntersectionUIElement( UIElement parent ) : base( parent ) 
		{
		}

		#endregion Constructor

		#region Base Class Overrides

		/// <summary>
		/// Initializes the appearance of this element
		/// </summary>
		/// <param name="appearance">AppearanceData instance that should be initialized</param>
		/// <param name="requestedProps">Bitmask specifying what properties are being requested</param>
		protected override void InitAppearance( ref AppearanceData appearance, ref AppearancePropFlags requestedProps ) 
		{
			// BackColor is set only when requested, and the flag is then cleared so later
			// resolution does not override it.
			if ( 0 != ( requestedProps & Infragistics.Win.AppearancePropFlags.BackColor ) )
			{
				appearance.BackColor = System.Drawing.SystemColors.Control;

				// The element only ever uses a single color so remove the back color 
				// from the requested properties
				requestedProps &= ~Infragistics.Win.AppearancePropFlags.BackColor;
			}
		}
		#endregion Base Class Overrides
	}
}
