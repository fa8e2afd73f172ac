#region Using directives


using System.Drawing.Drawing2D;
using System.Drawing;
using System.Windows.Forms;

#endregion // Using directives

namespace Infragistics.Win.Misc
{
	/// <summary>
	/// UIElement object for the background of the content area.
	/// </summary>
	public class GroupBoxContentAreaBackgroundUIElement : UIElement
	{
		#region Constructor

		/// <summary>
		/// Constructor.
		/// </summary>
		/// <param name="parent">Parent <see cref="GroupBoxContentAreaUIElement"/> object.</param>
		public GroupBoxContentAreaBackgroundUIElement(GroupBoxContentAreaUIElement parent)
			: base(parent)
		{
		}

		#endregion Constructor

		#region Base Class Overrides

		#region Region

		/// <summary>
		/// Returns the transparent region for the object. This region is excluded from all drawing 
		/// operations performed on this element and its child elements.
		/// </summary>
		public override Region Region
		{
			get
			{
				// Only the rounded style trims the corners; every other style, or an element with
				// no group box yet, keeps the full base region.
				if (GroupBox == null || GroupBox.BorderStyleResolved != GroupBoxBorderStyle.Rounded)
					return base.Region;

				// Handle the case where the border style is rounded.
				Region newRegion;
				// The path is disposed when the block ends, so the exclusion must happen inside
				// it; the returned region does not depend on the path afterwards.
				using (GraphicsPath outlinePath = new GraphicsPath())
				{
					// Upper left triangular region.
					Point vertex1 = new Point(Rect.X + GroupBoxUtil.CornerOffset, Rect.Y);
					// Point is a value type, so each vertex is a copy that can be offset without
					// moving the one before it.
					Point vertex2 = vertex1;
					vertex2.Offset(GroupBoxUtil.CornerOffset * -1, 0);
					Point vertex3 = vertex2;
					vertex3.Offset(0, GroupBoxUtil.CornerOffset);
					outlinePath.AddPolygon(new Point[] { vertex1, vertex2, vertex3 });

					// Upper right triangular region.
					vertex1 = new Point(Rect.Right - 3, Rect.Y);
					vertex2 = vertex1;
					vertex2.Offset(3, 0);
					vertex3 = vertex2;
					vertex3.Offset(0, GroupBoxUtil.CornerOffset);
					outlinePath.AddPolygon(new Point[] { vertex1, vertex2, vertex3 });

					// Lower left triangular region.
					vertex1 = new Point(Rect.X + 3, Rect.Bottom);
					vertex2 = vertex1;
					vertex2.Offset(-3, 0);
					vertex3 = vertex2;
					vertex3.Offset(0, -3);
					outlinePath.AddPolygon(new Point[] { vertex1, vertex2, vertex3 });

					// Lower right triangular region.
					vertex1 = new Point(Rect.Right - 3, Rect.Bottom);
					vertex2 = vertex1;
					vertex2.Offset(3, 0);
					vertex3 = vertex2;
					vertex3.Offset(0, -3);
					outlinePath.AddPolygon(new Point[] { vertex1, vertex2, vertex3 });

					// Exclude the corner triangles from the element region.
					newRegion = base.Region;
					// Excluding the four triangles leaves the background out of the cut-off
					// corners, so the area outside the rounded border is not painted.
					newRegion.Exclude(outlinePath);
				}

				return newRegion;
			}
		}

		#endregion // Region

		#region Resolve Appearance

		/// <summary>
		/// Called to set appearance data. Object sets only the properties specified in the passed in 
		/// property flags.
		/// </summary>
		/// <param name="appearance">AppearanceData object. This object's appearance properties will be set as well as the appearance property flags.</param>
		/// <param name="requestedProps">Value indicating what appearance properties are being requested. One or more flags may be set requesting different appearance properties.</param>
		protected override void InitAppearance(ref AppearanceData appearance, ref AppearancePropFlags requestedProps)
		{
			// Both background and border resolve through the same group box call, so they share
			// one set of content-area appearance settings.
			GroupBox.ResolveContentAreaAppearance(ref appearance, ref requestedProps);
		}

		#endregion // Resolve Appearance

		/// <summary>
		/// True if the element's child elements should be clipped based on their rect.
		/// </summary>
		protected override bool ClipSelf { get { return true; } }

		#endregion Base Class Overrides

		#region Props

		internal GroupBoxContentAreaUIElement ContentArea { get { return this.Parent as GroupBoxContentAreaUIElement; } }
		/// <summary>
		/// The cast is not checked for null here, unlike ContentArea, so this throws if the parent
		/// is not a GroupBoxContentAreaUIElement.
		/// </summary>
		internal UltraGroupBox GroupBox { get { return (this.Parent as GroupBoxContentAreaUIElement).GroupBox; } }

		#endregion // Props
	}
}
