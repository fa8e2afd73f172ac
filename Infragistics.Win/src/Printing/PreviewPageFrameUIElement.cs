/*
 * Holds one preview page inside the page area and lays out its children from rectangles set by the
 * parent: the page itself, optional right and bottom shadow strips, and an optional page number.
 * The parent assigns PageRect, ShadowRightRect, ShadowBottomRect and PageNumberRect before layout,
 * and an empty shadow or number rectangle leaves that child out. Each child is created on first
 * use and then reused.
 */
using System.Drawing;
using System.Drawing.Printing;
using System.Drawing.Drawing2D;
using Infragistics.Shared;
using Infragistics.Win;

using SD = System.Drawing;

namespace Infragistics.Win.Printing
{
	/// <summary>
	/// UI Element used to draw the page frame for a given page in the <see cref="PreviewPageAreaUIElement"/>
	/// </summary>
	public class PreviewPageFrameUIElement : UIElement
	{
		/// <summary>
		/// Child elements created on first use and kept across layouts.
		/// </summary>
		private UltraPreviewPageInfo			page;
		private PreviewPageUIElement			pageElement;
		private PreviewPageShadowUIElement		shadowRightElement;
		private PreviewPageShadowUIElement		shadowBottomElement;
		private PreviewPageNumberUIElement		pageNumberElement;

		/// <summary>
		/// Set by the parent before each layout, in the same coordinates as this element's Rect.
		/// </summary>
		private SD.Rectangle					pageRect;
		private SD.Rectangle					shadowRightRect;
		private SD.Rectangle					shadowBottomRect;
		private SD.Rectangle					pageNumberRect;

		public PreviewPageFrameUIElement( PreviewPageAreaUIElement parent, UltraPreviewPageInfo page ) : base( parent )
		{
			this.Initialize( page );
		}

		/// <summary>
		/// Returns the <see cref="UltraPreviewPageInfo"/> the element represents.
		/// </summary>
		public UltraPreviewPageInfo Page
		{
			get { return this.page; }
		}

		private UltraPrintPreviewControlBase PreviewControl
		{
			get { return this.Control as UltraPrintPreviewControlBase; }
		}

		/// <summary>
		/// Every access re-initializes the existing page element with the current page, so it
		/// follows a frame reused for another page.
		/// </summary>
		private PreviewPageUIElement PageElement
		{
			get 
			{
				if ( this.pageElement == null )
					this.pageElement = new PreviewPageUIElement( this, this.page );
				else
					this.pageElement.Initialize( this.page );

				return this.pageElement; 
			}
		}

		/// <summary>
		/// Created with number 0; PositionChildElements initializes it with the page's number
		/// before adding it.
		/// </summary>
		private PreviewPageNumberUIElement PageNumberElement
		{
			get
			{
				if ( this.pageNumberElement == null )
					this.pageNumberElement = new PreviewPageNumberUIElement( this,0 );

				return this.pageNumberElement;
			}
		}

		private PreviewPageShadowUIElement ShadowRightElement
		{
			get
			{
				if ( this.shadowRightElement == null )
					this.shadowRightElement = new PreviewPageShadowUIElement( this );

				return this.shadowRightElement;
			}
		}

		private PreviewPageShadowUIElement ShadowBottomElement
		{
			get
			{
				if ( this.shadowBottomElement == null )
					this.shadowBottomElement = new PreviewPageShadowUIElement( this );

				return this.shadowBottomElement;
			}
		}

		internal SD.Rectangle PageRect
		{
			get { return this.pageRect; }
			set { this.pageRect = value; }
		}

		internal SD.Rectangle ShadowRightRect
		{
			get { return this.shadowRightRect; }
			set { this.shadowRightRect = value; }
		}

		internal SD.Rectangle ShadowBottomRect
		{
			get { return this.shadowBottomRect; }
			set { this.shadowBottomRect = value; }
		}

		internal SD.Rectangle PageNumberRect
		{
			get { return this.pageNumberRect; }
			set { this.pageNumberRect = value; }
		}

		#region Complex UI

		#region Initialize
		/// <summary>
		/// Stores the page both in the field and as PrimaryContext, the value the parent passes as
		/// context when looking up recyclable frames.
		/// </summary>
		internal void Initialize( UltraPreviewPageInfo page )
		{
			this.page = page;
			this.PrimaryContext = page;
		}

		#endregion Initialize

		#region Painting

		#region InitAppearance

		/// <summary>
		/// A transparent back color is applied only when the back color is still requested, so the
		/// page area shows around the page.
		/// </summary>
		protected override void InitAppearance( ref AppearanceData appearance, ref AppearancePropFlags requestedProps )
		{
			if ( Infragistics.Win.Misc.Utilities.ShouldSetAppearanceProperty( ref appearance, ref requestedProps,
				AppearancePropFlags.BackColor ) )
			{
				appearance.BackColor				= Color.Transparent;
				requestedProps						= requestedProps & (~AppearancePropFlags.BackColor);
			}
			
			base.InitAppearance( ref appearance, ref requestedProps);
		}

		#endregion InitAppearance

		#region PositionChildElements

		/// <summary>
		/// Children are rebuilt each time in the order shadows, page number, page; without a page
		/// nothing is added.
		/// </summary>
		protected override void PositionChildElements()
		{
			this.ChildElements.Clear();

			if ( this.page == null )
				return;

			if ( !this.shadowRightRect.IsEmpty )
			{
				this.ShadowRightElement.Rect = this.shadowRightRect;
				this.ChildElements.Add( this.ShadowRightElement );
			}

			if ( !this.shadowBottomRect.IsEmpty )
			{
				this.ShadowBottomElement.Rect = this.shadowBottomRect;
				this.ChildElements.Add( this.ShadowBottomElement );
			}

			if ( !this.pageNumberRect.IsEmpty )
			{
				this.PageNumberElement.Rect = this.pageNumberRect;
				this.PageNumberElement.Initialize( this.page.PageNumber );
				this.ChildElements.Add( this.PageNumberElement );
			}

			this.PageElement.Rect = this.pageRect;

			this.ChildElements.Add( this.PageElement );
		}

		#endregion PositionChildElements

		#endregion Painting

		#endregion Complex UI
	}
}
