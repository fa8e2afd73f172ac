using System;
using System.Windows.Forms;
using Infragistics.Shared;

namespace Infragistics.Win.UltraWinProgressBar
{
    /// <summary>
    /// Contains implementation for the <see cref="EmbeddableEditorOwnerBase"/> class as it relates 
    /// to the <see cref="UltraProgressBar"/> control
    /// </summary>
    public class ProgressBarEmbeddableOwner : EmbeddableEditorOwnerBase
    {
		private UltraProgressBar progressBar = null;

        /// <summary>
        /// Create a new instance of the <see cref="ProgressBarEmbeddableOwner"/> class 
        /// </summary>
        /// <param name="progressBar"></param>
        public ProgressBarEmbeddableOwner( UltraProgressBar progressBar )
        {
			// A null bar is rejected here so every member below can dereference progressBar
			// without checking.
			if ( null == progressBar )
				throw new ArgumentNullException( SR.GetString( "LE_ArgumentNullException_146" ) );

			this.progressBar = progressBar;					
        }

		/// <summary>
		/// Returns the maximum value that can be entered in the editor.
		/// </summary>
		/// <param name="ownerContext">The owner context owner context instance</param>
		/// <returns></returns>
		public override object GetMaxValue( object ownerContext )
		{
			// The editor's value range is the bar's own Minimum..Maximum, so it follows any later
			// change to those properties.
			return this.progressBar.Maximum;
		}

		/// <summary>
		/// Returns the minimum value that can be entered in the editor.
		/// </summary>
		/// <param name="ownerContext">The owner context owner context instance</param>
		/// <returns></returns>
		public override object GetMinValue( object ownerContext )
		{
			return this.progressBar.Minimum;
		}

		/// <summary>
		/// Returns the editor's design mode status
		/// </summary>
		public override bool DesignMode
		{
			get
			{
				return this.progressBar.IsDesignMode;
			}
		}

		/// <summary>
		/// Returns the underlying control to which the editor is associated. 
		/// </summary>
		/// <param name="ownerContext">The owner context owner context instance</param>
		/// <returns></returns>
		public override Control GetControl( object ownerContext )
		{
			return this.progressBar;
		}   
     
		/// <summary>
		/// Returns the data type of the editor's value. 
		/// </summary>
		/// <param name="ownerContext">The owner context owner context instance</param>
		/// <returns></returns>
		public override System.Type GetDataType( object ownerContext )
		{
			// Values are handled as int, matching the type returned by GetValue, GetMinValue and
			// GetMaxValue.
			return typeof( int );
		}   
     
		/// <summary>
		/// Returns the format information used with the editor
		/// </summary>
		/// <param name="ownerContext">The owner context owner context instance</param>
		/// <param name="format">A string describing the format used to apply the mask to the value</param>
		/// <param name="provider">A <see cref="System.IFormatProvider" /> object that provides format information about a particular culture, This object operates on numbers and dates</param>
		public override void GetFormatInfo( object ownerContext, out string format, out System.IFormatProvider provider )
		{
			// The percent format and the bar's format provider are handed to the editor together,
			// so percent text is formatted by the bar's settings.
			format		= this.progressBar.PercentFormat;
			provider	= this.progressBar.FormatInfo;
		}    

		/// <summary>
		/// Returns the editor's value. 
		/// </summary>
		/// <param name="ownerContext">The owner context owner context instance</param>
		/// <returns></returns>
		public override object GetValue( object ownerContext )
		{
			return this.progressBar.Value;
		}    

		/// <summary>
		/// Returns true if the editor is enabled. 
		/// </summary>
		/// <param name="ownerContext">The owner context owner context instance</param>
		/// <returns></returns>
		public override bool IsEnabled( object ownerContext )
		{
			return this.progressBar.Enabled;
		}    

		/// <summary>
		/// Returns true if the editor value can be null. 
		/// </summary>
		/// <param name="ownerContext">The owner context owner context instance</param>
		/// <returns></returns>
		public override bool IsNullable( object ownerContext )
		{
			// The bar always holds a value, so the editor is never offered a null state.
			return false;
		}    

		/// <summary>
		/// Used by the editor to resolve appearance properties
		/// </summary>
		/// <param name="ownerContext">The owner context owner context instance</param>
		/// <param name="appearance">An <see cref="AppearanceData" /> instance that should be initialized with the desired resolved appearance.</param>
		/// <param name="requestedProps">The flags indicating the requested properties to be resolved.</param>
		/// <param name="area">The relevant area of the editor. For example, when the resolution is being requested by the editor itself, the Area will identify which part of the editor is actually going to draw itself with the resolved appearance.</param>
		/// <param name="hotTracking">True if the object is in a hot-tracking state.</param>
		/// <param name="customArea">This string will only be valid if the Area parameter is passed a value of EmbeddableEditorArea.Custom</param>
		/// <returns>True to tell the editor not to resolve the appearance itself.</returns>
		public override bool ResolveAppearance( 
			object ownerContext, 
			ref AppearanceData appearance, 
			ref AppearancePropFlags requestedProps, 
			EmbeddableEditorArea area, 
			bool hotTracking, 
			string customArea )
		{
			// Only the whole editor area and the fill area are resolved from the bar; returning
			// false for any other area lets the editor resolve it itself.
			switch ( area )
			{
				case EmbeddableEditorArea.Editor:
					UltraProgressBar.ResolveAppearance( this.progressBar, ref appearance, ref requestedProps );						
					return true;
				case EmbeddableEditorArea.Fill:
					UltraProgressBar.ResolveFillAppearance( this.progressBar, ref appearance, ref requestedProps );
					return true;
			}

			return false; 
		}   
     
		/// <summary>
		/// Returns whether or not to draw the focus when the editor has the focus
		/// </summary>
		/// <param name="ownerContext">The owner context owner context instance</param>
		/// <returns></returns>
		public override bool ShouldDrawFocus( object ownerContext )
		{
			return this.progressBar.Focused;
		}

		/// <summary>
		/// Used to get the required BorderStyle of the editor. 
		/// </summary>
		/// <param name="ownerContext">The owner context owner context instance</param>
		/// <param name="borderStyle">The requested border style of the editor.</param>
		/// <returns>This method returns true if it set the borderStyle, otherwise false.</returns>
		public override bool GetBorderStyle( object ownerContext, out UIElementBorderStyle borderStyle )
		{
			// Always returns true, so the editor never falls back to its own border style.
			borderStyle = this.progressBar.BorderStyleResolved;
			return true;
		}

		/// <summary>
		/// Returns whether or not the editor control itself should be drawn vertically
		/// </summary>
		/// <param name="ownerContext">The owner context owner context instance</param>
		/// <returns></returns>
		public override bool IsVertical( object ownerContext )
		{
			return this.progressBar.Orientation == Orientation.Vertical;
		}

		/// <summary>
		/// Returns the associated editor object
		/// </summary>
		/// <param name="ownerContext">The owner context owner context instance</param>
		/// <returns></returns>
		public override EmbeddableEditorBase GetEditor( object ownerContext )
		{
			return this.progressBar.ProgressEditor;
		}

		/// <summary>
		/// Returns the editor element associated with the ultra progress bar
		/// </summary>
		/// <param name="ownerContext">The owner context owner context instance</param>
		/// <returns></returns>
		public override EmbeddableUIElementBase GetEditorElement( object ownerContext )
		{
			// The main element is null before the control has built its element tree, in which
			// case there is no editor element to return.
			UIElement element = ((IUltraControlElement)progressBar).MainUIElement;
			return element == null ? null : element.GetDescendant( typeof( Infragistics.Win.EmbeddableUIElementBase ) ) as Infragistics.Win.EmbeddableUIElementBase;			
		}


	}
}
