using System;
using System.Drawing;
using System.Drawing.Design;
using System.Drawing.Printing;

namespace Infragistics.Win.Printing
{
	/// <summary>
	/// Provides data for formatting page sections.
	/// </summary>
	public abstract class PageSectionPrintEventArgs : EventArgs
	{
		private UltraPrintDocument document;
		private Graphics graphics;
		private PageSettings pageSettings;
		private Rectangle availableRect;
		private PageSection section;

        /// <summary>
        /// Initializes a new instance of the <see cref="PageSectionPrintEventArgs"/> class
        /// </summary>
        /// <param name="document">The associated document</param>
        /// <param name="graphics">The graphics of the associated device</param>
        /// <param name="pageSettings">Information about the page</param>
        /// <param name="availableRect">A <see cref="Rectangle"/> that indicates the portion of the overall print area within which the header/footer appearance can be drawn.</param>
        /// <param name="section">The associated page section</param>
		protected PageSectionPrintEventArgs( 
			UltraPrintDocument document, 
			Graphics graphics,
			PageSettings pageSettings, 
			Rectangle availableRect, 
			PageSection section )
		{ 

			this.document = document;
			this.graphics = graphics;
			this.pageSettings = pageSettings;
			this.availableRect = availableRect;
			this.section = section;
		} 

		/// <summary>
		/// The associated document
		/// </summary>
		public UltraPrintDocument Document
		{
			get { return this.document; }
		}

		/// <summary>
		/// The graphics of the associated device
		/// </summary>
		public Graphics Graphics
		{
			get { return this.graphics; }
		}

		/// <summary>
		/// Information about the page
		/// </summary>
		public PageSettings PageSettings
		{
			get { return this.pageSettings; }
		}

		/// <summary>
		/// A Rectangle that indicates the portion of the area less this page section's border, 
		/// margin, and padding that the appearance can use.
		/// </summary>
		public Rectangle RectOverall
		{
			// Overall is the section rectangle itself, with nothing inset, so this returns
			// SectionRect unchanged.
			get { return this.section.GetSectionArea( this.SectionRect, PageSectionArea.Overall ); }
		}

		/// <summary>
		/// A Rectangle that indicates the portion of the area less this page section's margins that the appearance can use.
		/// </summary>
		public Rectangle RectInsideBorders
		{
			// Despite the name, this inset removes only the margins and the border, not the
			// padding, since GetSectionArea stops right after the border step.
			get { return this.section.GetSectionArea( this.SectionRect, PageSectionArea.WithinBorders ); }
		}

		/// <summary>
		/// A Rectangle that indicates the portion of the printing area less this page section's margins and border that the appearance can use.
		/// </summary>
		public Rectangle RectInsideMargins
		{
			// This inset removes only the margins, because GetSectionArea returns straight after
			// applying them, before the border is considered.
			get { return this.section.GetSectionArea( this.SectionRect, PageSectionArea.WithinMargins ); }
		}

		/// <summary>
		/// A Rectangle that indicates the portion of the area less this page section's padding, margins and border that can be used for appearance.
		/// </summary>
		public Rectangle RectInsidePadding
		{
			// Margins, then border, then padding are removed in that order. For example, with
			// 10-unit margins on each side, a 1-unit border on every side and 5-unit padding, a
			// 200x100 rectangle ends up 168x68.
			get { return this.section.GetSectionArea( this.SectionRect, PageSectionArea.WithinPadding ); }
		}

		/// <summary>
		/// An overidable method to allow subclasses to specify a different root rectangle when
		/// calculating sub rectangles.
		/// </summary>
		protected virtual Rectangle SectionRect
		{
			// Each Rect* property rebuilds its rectangle from this on every read, so an override
			// changes all four insets together.
			get { return this.availableRect; }
		}

		/// <summary>
		/// A Rectangle that indicates the portion of the printing area, less margins, that the header/footer could use to draw its appearance.
		/// </summary>
		protected Rectangle AvailableRect
		{
			// This always holds the rectangle passed to the constructor, even when a subclass
			// overrides SectionRect, so subclasses can still derive from the original area.
			get{ return this.availableRect; }
		}
	}

	/// <summary>
	/// Provides data for notifying that the printing of a page is about to start.
	/// </summary>
	public class PagePrintingEventArgs : PageSectionPrintEventArgs
	{
		/// <summary>
		/// This stays false unless a handler sets it, so by default the page prints.
		/// </summary>
		private bool cancel = false;
		/// <summary>
		/// This stays false unless a handler sets it, so the document does its default section
		/// processing.
		/// </summary>
		private bool handled = false;

		/// <summary>
		/// Initializes a new instance of the <see cref="PagePrintingEventArgs"/> class
		/// </summary>
		/// <param name="document">The associated document</param>
		/// <param name="graphics">The graphics of the associated device</param>
		/// <param name="pageSettings">Information about the page</param>
		/// <param name="availableRect">A <see cref="Rectangle"/> that indicates the portion of the overall print area within which the header/footer appearance can be drawn.</param>
		/// <param name="section">The associated page section</param>
		public PagePrintingEventArgs( 
			UltraPrintDocument document, 
			Graphics graphics,
			PageSettings pageSettings, 
			Rectangle availableRect, 
			PageSection section ) : base ( document, graphics, pageSettings, availableRect, section )
		{ 
		} 

		/// <summary>
		/// Gets or sets a value indicating whether the printing of this page should be cancelled. 
		/// Set to true if you don't want the printing of this page to occur.
		/// </summary>
		public bool Cancel
		{
			get{ return this.cancel; }
			set{ this.cancel = value; }
		}

		/// <summary>
		/// Gets or sets a value indicating whether the default printing of the page should occur. 
		/// Set to true if your event handler has handled the printing of the page. 
		/// Otherwise the UltraPrintDocument section object will perform the default processing.
		/// </summary>
		/// <remarks>
		/// <p class="body">If during processing of the <see cref="UltraPrintDocument.PagePrinting"/> event you set this propery to
		/// <b>True</b> then the document will not do any further processing of the specified page section. In that
		/// case it will be your responsibility to draw the section background including any appearance, margins, padding, and
		/// borders.</p>
		/// </remarks>
		public bool Handled
		{
			get{ return this.handled; }
			set{ this.handled = value; }
		}
	}

	
	/// <summary>
	/// Provides data for the PagePrinted event
	/// </summary>
	public class PagePrintedEventArgs : EventArgs
	{
		// Private memember variables...
		private UltraPrintDocument document;
		private Graphics graphics;
		private PageSettings pageSettings;
		private Rectangle headerRect;
		private Rectangle footerRect;
		private Rectangle pageBodyRect;

		/// <summary>
		/// HasMorePages, ReprintPage and Cancel all start false and are only changed by handlers;
		/// the caller reads them back once the event has been raised.
		/// </summary>
		private bool hasMorePages;
		private bool reprintPage;
		private bool cancel;
 
		/// <summary>
		/// Initializes a new instance of the <see cref="PagePrintedEventArgs"/> class
		/// </summary>
		/// <param name="document">The associated UltraPrintDocument instance/</param>
		/// <param name="graphics">The graphics of the associated device</param>
		/// <param name="pageSettings">Information about the page</param>
		/// <param name="headerRect">A <see cref="Rectangle"/> that indicates the portion of the overall print area within which the header appearance was drawn.</param>
		/// <param name="footerRect">A <see cref="Rectangle"/> that indicates the portion of the overall print area within which the footer appearance was drawn.</param>
		/// <param name="pageBodyRect">A <see cref="Rectangle"/> that indicates the portion of the overall print area within which content can be drawn.</param>
		public PagePrintedEventArgs( 
			UltraPrintDocument document, 
			Graphics graphics,
			PageSettings pageSettings, 
			Rectangle headerRect, 
			Rectangle footerRect, 
			Rectangle pageBodyRect )
		{ 
			// The three rectangles are stored as given. They are structs, so these are copies, and
			// changing them afterwards has no effect on the caller.
			this.document = document;
			this.graphics = graphics;
			this.pageSettings = pageSettings;
			this.headerRect = headerRect;
			this.footerRect = footerRect;
			this.pageBodyRect = pageBodyRect;
		} 
		 
		/// <summary>
		/// Gets the UltraPrintDocument instance
		/// </summary>
		public UltraPrintDocument Document
		{
			get{ return this.document; }
		}
		 
		/// <summary>
		/// Gets the graphics of the associated device
		/// </summary>
		public Graphics Graphics
		{
			get{ return this.graphics; }
		}

		/// <summary>
		/// Information about the page.
		/// </summary>
		public PageSettings PageSettings
		{
			get{ return this.pageSettings; }
        }

		/// <summary>
		/// The header rectangle
		/// </summary>
		public Rectangle HeaderRect
		{
			get{ return this.headerRect; }
		}

		/// <summary>
		/// The footer rectangle
		/// </summary>
		public Rectangle FooterRect
		{
			get{ return this.footerRect; }
		}

		/// <summary>
		/// The page body rectangle
		/// </summary>
		public Rectangle PageBodyRect
		{
			get{ return this.pageBodyRect; }
		}
			
		/// <summary>
		/// Gets or sets a value indicating whether to look for a another page to print. 
		/// Set to true when a another page has to be printed.
		/// </summary>
		public bool HasMorePages 
		{
			get{ return this.hasMorePages; }
			set{ this.hasMorePages = value; }
		}		
		
		/// <summary>
		/// When set to true a re-iteration for the current page will occur. This means
		/// this eventhandler will be invoked with the same graphics for the page being drawn.
		/// Useful for repeating the printing of a page if the processing in this event handler 
		/// requires the page to be redrawn.
		/// </summary>
		public bool ReprintPage
		{
			get{ return this.reprintPage; }
			set{ this.reprintPage = value; }
		}

		/// <summary>
		/// If though the default processing for printing a single page within a document. If set 
		/// to true then the document printing operation will be completely cancelled, 
		/// regardless of the other conditions.
		/// </summary>
		/// <remarks>
		/// <p class="body">NOTE: If you set this property to true the printer might not receive the 
		/// end page notification resulting in subsequent prints not to print properly</p>
		/// </remarks>
		public bool Cancel
		{
			get{ return this.cancel; }
			set{ this.cancel = value; }
		}
	}

	/// <summary>
	/// Provides data for formatting header/footer appearance.
	/// </summary>
	public class HeaderFooterPrintingEventArgs : PageSectionPrintEventArgs
	{
		/// <summary>
		/// This holds the same object the base class stores, but typed as HeaderFooterPageSection,
		/// so CalculateSectionRect can be called without a cast.
		/// </summary>
		private HeaderFooterPageSection section;
		private bool handled = false;

        /// <summary>
        /// Initializes a new instance of the <see cref="HeaderFooterPrintingEventArgs"/> class
        /// </summary>
        /// <param name="document">The associated document</param>
        /// <param name="graphics">The graphics of the associated device</param>
        /// <param name="pageSettings">Information about the page</param>
        /// <param name="availableRect">A <see cref="Rectangle"/> that indicates the portion of the overall print area within which the header/footer appearance can be drawn.</param>
        /// <param name="section">The associated header/footer page section</param>
		public HeaderFooterPrintingEventArgs( 
			UltraPrintDocument document, 
			Graphics graphics,
			PageSettings pageSettings, 
			Rectangle availableRect, 
			HeaderFooterPageSection section )
		 : base ( document, graphics, pageSettings, availableRect, section )
		{ 
			this.section = section;
		} 

		/// <summary>
		/// Gets or sets a value indicating whether the default printing for this section should occur. 
		/// Set to true if your event handler has handled the printing of this section. 
		/// Otherwise the UltraPrintDocument section object will perform the default processing.
		/// </summary>
		/// <remarks>
		/// <p class="body">If during processing of the <see cref="UltraPrintDocument.HeaderPrinting"/> or 
		/// <see cref="UltraPrintDocument.FooterPrinting"/> event you set this propery to
		/// <b>True</b> then the document will not do any further processing of the specified page section. In that
		/// case it will be your responsibility to draw the section background including any appearance, margins, padding, and
		/// borders.</p>
		/// </remarks>
		public bool Handled
		{
			get{ return this.handled; }
			set{ this.handled = value; }
		}

		/// <summary>
		/// The HeaderFooterPageSection instance associated with this event.
		/// </summary>
		public HeaderFooterPageSection Section
		{
			get { return this.section; }
		}

		/// <summary>
		/// An overidable method to allow subclasses to specify a different root rectangle when
		/// calculating sub rectangles.
		/// </summary>
		protected override Rectangle SectionRect
		{
			// The section rectangle is recalculated from AvailableRect and the device graphics on
			// every read. Reading several Rect* properties therefore repeats the calculation each
			// time.
			get { return this.section.CalculateSectionRect(base.AvailableRect, this.Graphics); }
		}
	}

	/// <summary>
	/// Provides data for the HeaderPrinted and FooterPrinted events
	/// </summary>
	public class HeaderFooterPrintedEventArgs : PageSectionPrintEventArgs
	{
		private HeaderFooterPageSection section;
		/// <summary>
		/// This is the rectangle the section was actually drawn in. It replaces AvailableRect as
		/// the base for the Rect* insets, so they describe the drawn area.
		/// </summary>
		private Rectangle sectionRect;

		/// <summary>
		/// Initializes a new instance of the <see cref="HeaderFooterPrintedEventArgs"/> class
		/// </summary>
		/// <param name="document">The associated document</param>
		/// <param name="graphics">The graphics of the associated device</param>
		/// <param name="pageSettings">Information about the page</param>
		/// <param name="availableRect">A <see cref="Rectangle"/> that indicates the portion of the overall print area within which the header/footer appearance can be drawn.</param>
		/// <param name="section">The associated header/footer page section</param>
		/// <param name="sectionRect">A Rectangle that indicates the portion of the overall print area within which the header/footer appearance was drawn.</param>
		public HeaderFooterPrintedEventArgs( 
			UltraPrintDocument document, 
			Graphics graphics,
			PageSettings pageSettings, 
			Rectangle availableRect, 
			HeaderFooterPageSection section,
			Rectangle sectionRect )
		 : base ( document, graphics, pageSettings, availableRect, section )
		{ 

			this.section = section;
			this.sectionRect = sectionRect;
		}

		/// <summary>
		/// The associated page section.
		/// </summary>
		public HeaderFooterPageSection Section 
		{
			get{ return this.section; }
		}

		/// <summary>
		/// An overidable method to allow subclasses to specify a different root rectangle when
		/// calculating sub rectangles.
		/// </summary>
		protected override Rectangle SectionRect
		{
			get { return this.sectionRect; }
		}
	}

	/// <summary>
	/// Provides data for formatting page body appearance.
	/// </summary>
	public class PageBodyPrintingEventArgs : PageSectionPrintEventArgs
	{
		/// <summary>
		/// This is the same object passed to the base class, kept here so the Section property can
		/// return it.
		/// </summary>
		private PageSection section;
		private bool handled = false;

		/// <summary>
		/// Initializes a new instance of the <see cref="PageBodyPrintingEventArgs"/> class
		/// </summary>
		/// <param name="document">The associated document</param>
		/// <param name="graphics">The graphics of the associated device</param>
		/// <param name="pageSettings">Information about the page</param>
		/// <param name="availableRect">A <see cref="Rectangle"/> that indicates the portion of the overall print area within which the page body appearance can be drawn.</param>
		/// <param name="section">The associated page body page section</param>
		public PageBodyPrintingEventArgs( 
			UltraPrintDocument document, 
			Graphics graphics,
			PageSettings pageSettings, 
			Rectangle availableRect, 
			PageSection section )
			: base ( document, graphics, pageSettings, availableRect, section )
		{ 
			this.section = section;
		} 

		/// <summary>
		/// The section associated with this event.
		/// </summary>
		public PageSection Section
		{
			get { return this.section; }
		}

		/// <summary>
		/// Gets or sets a value indicating whether the default printing for the page body should occur. 
		/// Set to true if your event handler has handled the printing of the page body. 
		/// Otherwise the UltraPrintDocument section object will perform the default processing.
		/// </summary>
		/// <remarks>
		/// <p class="body">If during processing of the <see cref="UltraPrintDocument.PageBodyPrinting"/> event you set this propery to
		/// <b>True</b> then the document will not do any further processing of the specified page section. In that
		/// case it will be your responsibility to draw the section background including any appearance, margins, padding, and
		/// borders.</p>
		/// </remarks>
		public bool Handled
		{
			get{ return this.handled; }
			set{ this.handled = value; }
		}
	}
	
	/// <summary>
	/// Provides data for the PageBodyPrinted event
	/// </summary>
	public class PageBodyPrintedEventArgs : PageSectionPrintEventArgs
	{
		/// <summary>
		/// This is the same object passed to the base class, kept here so the Section property can
		/// return it.
		/// </summary>
		private PageSection section;

		/// <summary>
		/// Initializes a new instance of the <see cref="PageBodyPrintedEventArgs"/> class
		/// </summary>
		/// <param name="document">The associated document</param>
		/// <param name="graphics">The graphics of the associated device</param>
		/// <param name="pageSettings">Information about the page</param>
		/// <param name="availableRect">A <see cref="Rectangle"/> that indicates the portion of the overall print area within which the header/footer appearance can be drawn.</param>
		/// <param name="section">The associated page body page section</param>
		public PageBodyPrintedEventArgs( 
			UltraPrintDocument document, 
			Graphics graphics,
			PageSettings pageSettings, 
			Rectangle availableRect, 
			PageSection section )
				: base ( document, graphics, pageSettings, availableRect, section )
		{ 
			this.section = section;
		}

		/// <summary>
		/// The page section associated with this event
		/// </summary>
		public PageSection Section
		{
			get{ return this.section; }
		}
	}
}
