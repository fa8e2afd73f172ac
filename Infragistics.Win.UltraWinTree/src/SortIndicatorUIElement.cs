/*
 * Draws a column header's sort indicator as two outlined polygons, one in a dark system color and
 * one in a light one. The point sets are fixed in local coordinates and are shifted onto the
 * element's rectangle on each paint. The header element creates this element or reuses it during
 * layout, then calls Initialize with the column's sort type. Border, back color and image
 * background painting are suppressed, so only the polygons are drawn.
 */
using System.Drawing;
using System.Drawing.Drawing2D;

#pragma warning disable 1591

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// Element that draws the sort indicator inside a column header.
	/// </summary>
	public class SortIndicatorUIElement : UIElement
	{
		#region Member Variables

		/// <summary>
		/// Holds only Ascending or Descending once Initialize has run, and it picks which pair of
		/// shapes DrawForeground uses.
		/// </summary>
		private SortType sortType = SortType.Ascending;

		#endregion // Member Variables
		
		#region Constructor
		public SortIndicatorUIElement( UltraTreeNodeColumnHeaderUIElement parent, SortType sortType ) : base( parent )
		{
			this.Initialize( sortType );
		}

		#endregion Constructor

		#region Initialize

		public void Initialize( SortType sortType )
		{
			// Any value other than Ascending, including None, is stored as Descending.
			this.sortType = sortType == SortType.Ascending ? SortType.Ascending : SortType.Descending;

		}

		#endregion // Initialize	
	
		#region DrawBorders

		/// <summary>
		/// This override and the next two are empty, which stops the base class from painting over
		/// the header beneath the indicator.
		/// </summary>
		protected override void DrawBorders( ref UIElementDrawParams drawParams )
		{
		}

		#endregion // DrawBorders

		#region DrawBackColor

		protected override void DrawBackColor( ref UIElementDrawParams drawParams )
		{
		}

		#endregion // DrawBackColor 

		#region DrawImageBackground

		protected override void DrawImageBackground(ref UIElementDrawParams drawParams)
		{
		}

		#endregion // DrawImageBackground 

		#region DrawForeground

		protected override void DrawForeground( ref UIElementDrawParams drawParams )
		{
			Rectangle r = this.rectValue;
						
			UltraTreeNodeColumnHeaderUIElement parent = this.Parent as UltraTreeNodeColumnHeaderUIElement;

			UltraTreeNodeColumn column = parent.Column;

			// The offset is taken from the column's sort indicator padding. With no column it is
			// Size.Empty, so the shapes start at the rectangle's exact center.
			Size symSize = column != null? column.Metrics.HeaderMetrics.SortIndicatorPadding : Size.Empty;

			// With a top of 10, a height of 16 and a padding height of 4, the shapes start at 10 +
			// (16 - 4) / 2 = 16.
			int i_top = r.Top + (r.Height - symSize.Height)/2;
			int i_left = r.Left + (r.Width - symSize.Width)/2;

			Point[] pts1 =null;
			Point[] pts2 = null ;
			
			Point[] pts1Up = {	new Point(0,5),
								 new Point(1,5),
								 new Point(1,3),
								 new Point(2,3),
								 new Point(2,1),
								 new Point(3,1),
								 new Point(3,0),
								 new Point(3,1)};
						

			Point[] pts2Up = { new Point(7,0),
								  new Point(0,0),
								  new Point(0,1),
								  new Point(1,1),
								  new Point(1,3),
								  new Point(2,3),
								  new Point(2,5),
								  new Point(3,5),
								  new Point(3,6),
								  new Point (3,5)};
								

		
			
			Point[] pts1Down = { new Point(0,6),
								   new Point(7,6),
								   new Point(7,5),
								   new Point(6,5),
								   new Point(6,3),
								   new Point(5,3),
								   new Point(5,1),
								   new Point (4,1),
								   new Point(4,0),
								   new Point (4,1)};
								   

			Point[] pts2Down = {  new Point(4,6),
								  new Point(4,5),
								  new Point(5,5),
								  new Point(5,3),
								  new Point(6,3),
								  new Point(6,1),
								  new Point(7,1),
								  new Point (6,1)};
								 
			// The array initializers above build new arrays on each call, so the in-place shifts
			// below never build up across paints.
			if (sortType == SortType.Ascending)
			{
				pts1 = pts1Up;
				pts2 = pts1Down;
			}
			else
			{
				pts1 = pts2Up;
				pts2 = pts2Down;
			}
			
			for (int i=0; i<pts1.Length; i++)
			{
				pts1[i].X += i_left;
				pts1[i].Y += i_top;
			}

			for (int i = 0;i<pts2.Length;i++)
			{
				pts2[i].X += i_left;
				pts2[i].Y += i_top;
			}

			Pen pen = drawParams.GetPen( DrawCache.PenType.Pen1, SystemColors.ControlDark );

			drawParams.Graphics.DrawPolygon( pen, pts1 );

			pen = drawParams.GetPen( DrawCache.PenType.Pen1, SystemColors.ControlLightLight );

			drawParams.Graphics.DrawPolygon( pen, pts2 );
	
		}
		#endregion DrawForeground

	}
}
