using System;
using System.Drawing.Printing;
using System.Drawing.Drawing2D;
using Infragistics.Shared;
using Infragistics.Win;

namespace Infragistics.Win.Printing
{
	/// <summary>
	/// UIElement used to draw the page number for a <see cref="PreviewPageFrameUIElement"/>
	/// </summary>
	public class PreviewPageNumberUIElement : TextUIElement
	{
		private int pageNumber;

		/// <summary>
		/// Initializes a new <see cref="PreviewPageNumberUIElement"/>
		/// </summary>
		/// <param name="parent">Parent UIElement</param>
		/// <param name="pageNumber">Page number</param>
		public PreviewPageNumberUIElement( PreviewPageFrameUIElement parent, int pageNumber ) : base( parent, string.Empty )
		{
			this.Initialize( pageNumber );
		}

		/// <summary>
		/// Initializes a new <see cref="PreviewPageNumberUIElement"/>
		/// </summary>
		/// <param name="parent">Parent UIElement</param>
		/// <param name="pageNumber">Page number</param>
		public PreviewPageNumberUIElement( PreviewPageAreaUIElement parent, int pageNumber ) : base( parent, string.Empty )
		{
			this.Initialize( pageNumber );
		}

		/// <summary>
		/// The page number the element represents.
		/// </summary>
		public int PageNumber
		{
			get { return this.pageNumber; }
		}

		private UltraPrintPreviewControlBase PreviewControl
		{
			get { return this.Control as UltraPrintPreviewControlBase; }
		}

		#region Method
		internal void Initialize( int pageNumber )
		{
			// PrimaryContext holds the number so GetContext and recycling can identify this
			// element.
			this.Text		= pageNumber.ToString();
			this.pageNumber = pageNumber;
			this.PrimaryContext = pageNumber;
		}
		#endregion Method

		#region Overloads

		#region InitAppearance

		protected override void InitAppearance( ref AppearanceData appearance, ref AppearancePropFlags requestedProps )
		{
			// Resolves against the control when there is one; otherwise only the base defaults
			// apply.
			UltraPrintPreviewControlBase control = this.Control as UltraPrintPreviewControlBase;
			if ( control != null )
				control.ResolvePageNumberAppearance( this.pageNumber, ref appearance, ref requestedProps );
		
			// call the base class implemenation of this method so the base class 
			// can resolve any properties which weren't set above
			//
			base.InitAppearance( ref appearance, ref requestedProps );
		}

		#endregion InitAppearance

		protected override bool DrawsBackColor
		{
			get { return true; }
		}

		public override UIElementBorderStyle BorderStyle
		{
			get
			{
				return UIElementBorderStyle.Solid;
			}
			set
			{
				// The border style is fixed; setting it is not supported.
				throw new NotSupportedException();
			}
		}

		#region Mouse

		#region OnMouseUp

		protected override bool OnMouseUp(System.Windows.Forms.MouseEventArgs e)
		{
			UltraPrintPreviewControlBase control = this.PreviewControl;
			if ( control == null )
				return false;

			switch ( e.Button )
			{
				case System.Windows.Forms.MouseButtons.Left :
					// Only a left-button release acts; other buttons go to the base handling.
					control.Metrics.ProcessPageNumberClick( this );
					break;
			}
			
			return base.OnMouseUp (e);
		}

		#endregion OnMouseUp

		#endregion Mouse

		#endregion Overloads
	}
}
