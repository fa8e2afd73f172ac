namespace Infragistics.Win.UltraWinListBar
{
	using System;
	using System.Drawing;
	using System.Windows.Forms;

	/// <summary>
	/// This UltraListBar element encapsulates all the group UIElements
	/// in the current design. It manages the positioning of the group
	/// elements, among other things.
	/// </summary>
	public class UltraListBarUIElement : ControlUIElementBase
	{

	#region Constructor
	internal UltraListBarUIElement( UltraListBar ultraListBar ) : base( ultraListBar, ultraListBar )
	{
	}
	#endregion Constructor

	#region OnPreMouseDown
		/// <summary>
		/// Called before the mouse down is processed; ends any edit in progress.
		/// </summary>
		/// <param name="msgInfo">Provides information about the mouse message.</param>
		protected override bool OnPreMouseDown( ref MouseMessageInfo msgInfo )
		{
			this.UltraListBar.ExitEditMode();
			return base.OnPreMouseDown( ref msgInfo );
		}
	#endregion OnPreMouseDown
			
	#region DrawBackColor
		/// <summary>
		/// Called when the element must render its background color; this method is typically overriden by derived elements.
		/// </summary>
		/// <param name="drawParams">Provides information about the area to redraw.</param> 
		protected override void DrawBackColor( ref UIElementDrawParams drawParams )
		{
			// Only dotted and dashed borders get the base background fill; every other border
			// style leaves the background unpainted here.
			switch( this.BorderStyle )
			{
				case UIElementBorderStyle.Dotted:
				case UIElementBorderStyle.Dashed:
					base.DrawBackColor( ref drawParams );
					break;
			}
		}
		#endregion DrawBackColor

		#region DrawImageBackground
		/// <summary>
		/// Called when the element must render its background image; this method is typically overriden by derived elements.
		/// </summary>
		/// <param name="drawParams">Provides information about the area to redraw.</param> 
		protected override void DrawImageBackground( ref UIElementDrawParams drawParams )
		{
			// The image is not drawn here; doing so draws a checkered pattern
			// when the first item is deleted.
		}
		#endregion DrawImageBackground

		#region BorderStyle
			/// <summary>
			/// Returns the border style.
			/// </summary>
			public override UIElementBorderStyle BorderStyle
			{
				get
				{
					UIElementBorderStyle borderStyle = this.UltraListBar.BorderStyle;
					// Default resolves to InsetSoft, so this never returns Default.
					return UIElementBorderStyle.Default != borderStyle ? 
						borderStyle : UIElementBorderStyle.InsetSoft;
				}
			}
		#endregion BorderStyle
			
		#region BorderSides
			/// <summary>
			/// Returns the side of the element that the border will be drawn on.
			/// </summary>
			public override System.Windows.Forms.Border3DSide BorderSides
			{
				get
				{
					return Border3DSide.All;
				}
			}
		#endregion BorderSides

		
		
		#region InitAppearance
		/// <summary>
		/// Initializes the AppearanceData object passed in
		/// with the currently inherited set of appearance attributes
		/// </summary>
		/// <param name="appearance">An AppearanceData object whose properties will be set based on the inherited values</param>
		/// <param name="requestedProps">An AppearancePropFlags value indicating whuch properties of the AppearanceData object should be initialized</param>
		protected override void InitAppearance( ref AppearanceData appearance, ref AppearancePropFlags requestedProps )
		{
			UltraListBar listBar = this.UltraListBar;
			listBar.ResolveGroupAppearance( ref appearance, ref requestedProps );
		}
		#endregion InitAppearance

			


		#region ChildElementArrayCapacity
		/// <summary>
		/// Gets the required capacity of the Child element's array in order to add
		/// the Child elements for this element.
		/// </summary>
		protected override int ChildElementArrayCapacity
		{
			get 
			{
				// Not less than 10.
				//
				return Math.Max( 10, this.UltraListBar.Groups.Count );
			}
		}
		#endregion ChildElementArrayCapacity

		#region PositionChildElements
		/// <summary>
		/// Overrides the base class method to position child elements.
		/// </summary>
		protected override void PositionChildElements( )
		{
			// clear the array that contains child elements first 
			//
			if ( this.childElementsCollection != null )
				this.ChildElements.Clear();

			// Called before counting so the layout normally has at least one group; the check
			// below still returns early if none exists.
			this.UltraListBar.EnsureOneGroupExists( );

			// Check if there are any groups at all
			//
			if ( this.UltraListBar.Groups.Count < 1 )
				return;

			// Each group gets its minimum height; the selected group additionally
			// gets the space left over by the groups that follow it.
			// 		 
			Rectangle newRect    = this.RectInsideBorders;
			// Space from the end of the selected group's minimum rect to the inner edge; measured
			// along the width when horizontal and the height when vertical.
			int availableHeight = 0;
			// Summed only for the groups after the selected one; if more than one group reports
			// Selected, the sums add up across them.
			int totalHeightOfFollowing = 0;

			// Each rect starts where the previous group's rect ended, so the groups are laid out
			// in collection order with no gaps.
			for( int i = 0; i < this.UltraListBar.Groups.Count; i++ )
			{
				// set the height of the button rects depending on the orientation
				switch( this.UltraListBar.Orientation )
				{
					case Orientation.Horizontal:
						// In horizontal layout the minimum "height" is applied as the width,
						// because groups are stacked side by side.
						newRect.Width = this.UltraListBar.Groups[i].UIElement.GetMinimumHeight( );
						break;
					case Orientation.Vertical:
						newRect.Height = this.UltraListBar.Groups[i].UIElement.GetMinimumHeight( );
						break;

				}

				if ( ! this.UltraListBar.Groups[i].Selected )
				{
					this.UltraListBar.Groups[i].UIElement.Rect = newRect;
				}
				else
				{
					// space remaining after the end of this group
					switch( this.UltraListBar.Orientation )
					{
						case Orientation.Horizontal:
							availableHeight = this.RectInsideBorders.Right - newRect.Right;
							break;
						case Orientation.Vertical:
							availableHeight = this.RectInsideBorders.Bottom - newRect.Bottom;
							break;
					}

					// space needed by the groups that follow
					for ( int j = i + 1; j < this.UltraListBar.Groups.Count; j++ )
						totalHeightOfFollowing += this.UltraListBar.Groups[j].UIElement.GetMinimumHeight( );

					// When the following groups need all the remaining space or more, the selected
					// group keeps only its minimum size and may not grow.
					if ( totalHeightOfFollowing >= availableHeight )
					{
						this.UltraListBar.Groups[i].UIElement.Rect = newRect;
					}
					else
					{
						switch( this.UltraListBar.Orientation )
						{
							case Orientation.Horizontal:
								// Example: inner right edge 300, selected group ends at 120,
								// following groups need 60: available is 180, so the width grows
								// by 120 and the following groups fill the last 60.
								newRect.Width += availableHeight - totalHeightOfFollowing;
								break;
							case Orientation.Vertical:
								newRect.Height += availableHeight - totalHeightOfFollowing;
								break;
						}
						this.UltraListBar.Groups[i].UIElement.Rect = newRect;
					}
				}

				switch( this.UltraListBar.Orientation )
				{
					case Orientation.Horizontal:
						// Moves the rect past this group by its final size, including any extra
						// space the selected group received.
						newRect.Offset( newRect.Width, 0 );
						break;
					case Orientation.Vertical:
						newRect.Offset( 0, newRect.Height );
						break;

				}
				// Group rects may have changed, so each group's own children are marked for
				// repositioning.
				this.UltraListBar.Groups[i].UIElement.DirtyChildElements( false );
			
				// add the element to the child list
				//
				this.ChildElements.Add( this.UltraListBar.Groups[i].UIElement );
			}
		}
		#endregion PositionChildElements
			
		/// <summary>
		/// UltraListBar instance that the element is associated with.
		/// </summary>
		public UltraListBar UltraListBar { get { return (UltraListBar)this.Control; } }

	}
}
