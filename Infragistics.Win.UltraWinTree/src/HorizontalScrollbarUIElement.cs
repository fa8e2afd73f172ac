#region Using directives

using Infragistics.Win;
using Infragistics.Win.UltraWinScrollBar;
using Infragistics.Win.UltraWinTree;



#endregion // Using directives

namespace Infragistics.Win.UltraWinTree
{ 
    /// <summary>
    /// Horizontal scrollbar UIElement used by the UltraTree
    /// </summary>
	/// <remarks><p class="body">A HorizontalScrollbarUIElement is provided for displaying.</p></remarks>
    public class HorizontalScrollbarUIElement : ScrollBarUIElement
    {
		#region Constructor
        /// <summary>
		/// Initializes a new <strong>HorizontalScrollbarUIElement</strong>.
        /// </summary>
        /// <param name="parent">The parent <see cref="UIElement"/> instance.</param>
        /// <param name="scrollInfo">A ScrollBarInfo object which has already been initialized, and contains all the required properties.</param>
        internal HorizontalScrollbarUIElement(UIElement parent, ScrollBarInfo scrollInfo):base(parent, scrollInfo)
		{
		}        
        #endregion Constructor

        #region Misc. Internal Helpers
        
      
        /// <summary>
        /// Must be called after construction; until then UltraTree returns null and there is no
        /// primary context.
        /// </summary>
        internal void initialize(UltraTree ultraTree)
        {
            this.ultraTree = ultraTree;        
			this.PrimaryContext = ultraTree;
        }
        
		/// <summary>
		/// Returns the <see cref="UltraTree"/>
		/// </summary>
		public UltraTree UltraTree { 
			get { return ultraTree; } 
		}

		#endregion Misc. Internal Helpers
        #region Private Vars
        private UltraTree ultraTree = null;        
		#endregion Private Vars      

        #region ResetScrollInfo
		
        /// <summary>
		/// Resets the scrollinfo.
		/// </summary>
        internal void ResetScrollInfo()
		{
			// Passing null lets the base class reset from its own scroll information.
			this.Reset(null);
		}
        #endregion // ResetScrollInfo
    }
}
