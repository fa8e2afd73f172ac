using System.Drawing;
using Infragistics.Shared;
using Infragistics.Win;

namespace Infragistics.Win.Printing
{
	/// <summary>
	/// Class with information about a preview page.
	/// </summary>
	/// <remarks>
	/// <para class="body">Contains information about a preview page including the
	/// Image of the page, page number of the preview page, physical size in 
	/// hundredths of an inch, and the size of the rectangle of the printable area 
	/// on the physical page, also in hundredths of an inch.</para>
	/// </remarks>
	public class UltraPreviewPageInfo : SubObjectBase
	{

        #region Member Variables

        /// <summary>
        /// The page owns this image. It stays null, and physicalSize stays empty, until
        /// InitializePreviewPageInfo runs after printing ends.
        /// </summary>
        private Image image;
		private	int pageNumber;
		/// <summary>
		/// Units are hundredths of an inch. For example, an 8.5 x 11 inch page is 850x1100.
		/// </summary>
		private Size physicalSize;
		private Rectangle marginBounds;
        #endregion Member Variables // Member Variables

        #region Constructor

        internal UltraPreviewPageInfo( int pageNumber, Rectangle marginBounds )
		{
			this.pageNumber = pageNumber;
			this.marginBounds = marginBounds;
		}

        #endregion Constructor // Constructor

        #region Properties

        #region Image

        /// <summary>
		/// Returns the Image representation of the preview page.
		/// </summary>
		public Image Image
		{
			get
			{
				return this.image;
			}
		}

		#endregion  //Image

		#region PhysicalSize

		/// <summary>
		/// Returns a Size representing the page size of the printed document in hundredths of an inch.
		/// </summary>
		public Size PhysicalSize
		{
			get
			{
				return this.physicalSize;
			}
		}

		#endregion //PhysicalSize
		
		#region MarginBounds

		/// <summary>
		/// Returns the size and location of the printable area of the page in hundredths of an inch. The area 
		/// is relative to the upper-left corner of the page, specified by PhysicalSize.
		/// </summary>
		public Rectangle MarginBounds
		{
			get
			{
				return this.marginBounds;
			}
		}

		#endregion //MarginBounds
		
		#region PageNumber

		/// <summary>
		/// Returns the page number of the document that this page of information represents.
		/// </summary>
		public int PageNumber
		{
			get
			{
				return this.pageNumber;
			}
		}

        #endregion PageNumber

        #endregion Properties // Properties

        #region Methods

        /// <summary>
        /// Called once per page when the print run finishes, with the image and size taken from the
        /// preview print output.
        /// </summary>
        internal void InitializePreviewPageInfo( Image image, Size physicalSize )
		{
			this.image = image;
			this.physicalSize = physicalSize;
		}

        /// <summary>
        /// Called when this object is being disposed
        /// </summary>
        protected override void OnDispose()
        {
            // Nulling the field lets a repeated dispose skip this block, and Image returns null
            // after disposal.
            if (this.image != null)
            {
                this.image.Dispose();
                this.image = null;
            }

            base.OnDispose();
        }

        #endregion Methods // Methods

    }//UltraPreviewPageInfo
}
