using System;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinMaskedEdit
{
	/// <summary>
	/// UIElement representing the client display area.
	/// </summary>
	public class EditAreaUIElement : UIElement
	{
		private int sectionsOffset = 0;

		/// <summary>
		/// Constructor for EditAreaUIElement
		/// </summary>
		/// <param name="parent">Parent of EditAreaUIElement</param>
		public EditAreaUIElement( UIElement parent )
			: base( parent )
		{
			
		}

		#region Properties

		internal EditorWithMask MaskedEdit
		{
			get
			{
				return (EditorWithMask)this.GetContext( typeof(EditorWithMask), true );
			}
		}

		internal EditorWithMaskEmbeddableUIElement MaskedEditEmbeddableElement
		{
			get { return (EditorWithMaskEmbeddableUIElement)this.GetAncestor (typeof(EditorWithMaskEmbeddableUIElement)); }
		}

		internal MaskInfo MaskInfo
		{
			get
			{
				return null != this.MaskedEditEmbeddableElement ? this.MaskedEditEmbeddableElement.MaskInfo : null;
			}
		}

		#endregion // Properties

		#region Methods

		#region CalcSize
		/// <summary>
		/// Determines the ideal size for the element.
		/// </summary>
		/// <returns>The ideal size of the element, or empty if the element supports no 
		/// ideal sizing.</returns>
		internal Size CalcSize()
		{
			// get the sections
			//
			SectionsCollection sections = this.MaskInfo.Sections;
			if ( null == sections )
				return Size.Empty;

			// Locations are marked dirty before measuring so each section's CalcSize does not
			// reuse stale positions.
			this.MaskInfo.DirtyDisplayCharLocations();

			// add up all sections together to get the total width
			//
			int width = 0;
			int height = 0;

			for ( int i = 0; i < sections.Count; i++ )
			{
				SectionBase section = sections[i];

				Size tempSize = section.CalcSize();

				width += tempSize.Width;

				if ( height < tempSize.Height )
					height = tempSize.Height;
			}

			// Need to adjust for horizontal alignment of the display text.
			//
			AppearanceData appearanceData = new AppearanceData();
			AppearancePropFlags flags = AppearancePropFlags.TextHAlign;
			this.MaskInfo.ResolveAppearance( ref appearanceData, ref flags );

			// Adds a margin of about a seventh of the tallest section: a height of 21 gives 3
			// pixels.
			int offset = (int)Math.Round( (double)height / 7.0 );

			if ( appearanceData.TextHAlign == HAlign.Center )
			{
				width += offset;
				this.sectionsOffset = 0;
			}
			else if ( appearanceData.TextHAlign == HAlign.Right )
			{
				width += offset;
				this.sectionsOffset = 0;
			}
			else
			{
				// With left alignment the margin is kept as a leading offset that
				// PositionChildElements applies; centered and right alignment only widen the size.
				this.sectionsOffset = offset;
				width += this.sectionsOffset;
			}

			// return the size
			//
			return new Size( width, height );
		}

		#endregion CalcSize 

		#region PositionChildElements
		/// <summary>
		/// Overriden. Manages child elements.
		/// </summary>
		protected override void PositionChildElements()
		{
			// get the edit control
			//
			EditorWithMask edit = this.MaskedEdit;

			if ( null == edit )
				return;

			// get the sections collection
			//
			SectionsCollection sections = null != this.MaskedEditEmbeddableElement.MaskInfo ? this.MaskedEditEmbeddableElement.MaskInfo.Sections : null;
 
			if ( null == sections)
				return;

			// reuse any existing elements before allocating new ones
			//
			UIElementsCollection oldElements = this.ChildElements;

			// Nulling the field makes ChildElements build a fresh collection; old elements are
			// taken from the saved list so they can be reused.
			this.childElementsCollection = null; // setting childElementsCollection to null will force a new create

			// compute each elements rect and set the element rect property
			// so when the UIElement base class code creates the child elements
			// it can use this rect to position and size itself.
			//
			Rectangle rect = this.RectInsideBorders;
			rect.X += this.sectionsOffset;
			rect.Width -= this.sectionsOffset;

			UIElementsCollection newElementsToBeAdded = new UIElementsCollection( 1 + sections.Count );

			for ( int i = 0; i < sections.Count; i++ )
			{
				SectionBase section = sections[i];

				SectionUIElement sec = (SectionUIElement)UIElement.ExtractExistingElement( oldElements, typeof(SectionUIElement), true);
				
				Size sizeNeeded = section.CalcSize();
				int newWidth = sizeNeeded.Width;
				
				// only create the section if they have a width, but don't stop showing
				// the edit area just because the widths were lowered to zero
				//
				if ( 0 != newWidth || this.MaskInfo.IsBeingEditedAndFocused )
				{
					if (null == sec)
					{
						sec = new SectionUIElement( this, section );
					}
					else
					{
						sec.Initialize( section );
					}

					// set the section rect
					//
					sec.Rect = new Rectangle( rect.X, rect.Y, newWidth, rect.Height );

					// do the next section location
					//
					rect.Offset( newWidth, 0 );

					newElementsToBeAdded.Add( sec );
				}
			}

			// add back to front to correctly reposition
			//
			for ( int i = newElementsToBeAdded.Count - 1; i >= 0; i-- )
			{
				UIElement element = newElementsToBeAdded[i];

				if ( null != element )
					this.ChildElements.Add(element);
			}

			// Elements not reused are dropped here, after all sections have taken what they need.
			oldElements.Clear();
		}

		#endregion	// PositionChildElements

		#region InitAppearance

		/// <summary>
		/// Initializes the appearance for this element
		/// </summary>
		/// <param name="appData">AppearanceData that should be initialized.</param>
		/// <param name="requestedProps">Flags indicating what properties are being requested.</param>
		protected override void InitAppearance( ref AppearanceData appData, ref AppearancePropFlags requestedProps )
		{
			// It is important that this method not be overridden to not allow the
			// base UIElement class from resolving the appearance and causing conflicts
			// with the appearance of the display text.
		}

		#endregion // InitAppearance

		#region DrawBackColor
		/// <summary>
		/// OVERRIDE: Do not draw the back color of the edit control. The DrawElement method of the
		/// EditorUIWithMaskEmbeddableElement element is responsible for drawing the actual edit 
		/// control element.
		/// </summary>
		/// <param name="drawParams"></param>
		protected override void DrawBackColor( ref UIElementDrawParams drawParams )
		{
		}


		#endregion // DrawBackColor
		#region DrawImageBackground
		/// <summary>
		/// OVERRIDE: Do not draw the image background
		/// </summary>
		/// <param name="drawParams"></param>
		protected override void DrawImageBackground( ref UIElementDrawParams drawParams )
		{
		}


		#endregion // DrawImageBackground

		#endregion // Methods

		#region BorderStyle

		/// <summary>
		/// Returns the UIElementBorderStyle for the UIElement.
		/// </summary>
		public override UIElementBorderStyle BorderStyle
		{
			get
			{
				return UIElementBorderStyle.None;
			}
		}

		#endregion // BorderStyle
	}
}
