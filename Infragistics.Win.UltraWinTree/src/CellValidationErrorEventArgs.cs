#region Using directives

using Infragistics.Win.UltraWinTree;

#endregion // Using directives

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// Event argument for the CellValidationError event.
	/// </summary>
	/// <seealso cref="CellEventArgs"/>
	public class CellValidationErrorEventArgs : CellEventArgs
	{
		/// <summary>
		/// Starts true, so RestoreOriginalValue has no effect unless a handler clears this flag.
		/// </summary>
		private bool stayInEditMode = true;
		private bool restoreOriginalValue = false;
		/// <summary>
		/// Starts true, so a DataError event follows unless a handler turns it off.
		/// </summary>
		private bool raiseDataErrorEvent = true;

        /// <summary>
		/// Initializes a new instance of the <see cref="CellValidationErrorEventArgs"/> class. 
		/// </summary>
		/// <param name="node">The <see cref="UltraTreeNode"/> associated with the cell for this event.</param>
		/// <param name="column">The <see cref="UltraTreeNodeColumn"/> associated with the cell for this event.</param>
		public CellValidationErrorEventArgs( UltraTreeNode node, UltraTreeNodeColumn column ) : base( node, column ) 
		{
		}

        /// <summary>
		/// Gets or sets a flag indicating whether to restore the original value of the cell when the current value is determined to be invalid. The default value for this property is false. 
		/// </summary>
		/// <remarks>
		/// <P>
		/// This value only has meaning if the <see cref="StayInEditMode"/> property is false.
		/// </P>
		/// </remarks>
		public bool RestoreOriginalValue { get { return this.restoreOriginalValue; } set { this.restoreOriginalValue = value; }}

        /// <summary>
		/// Gets or sets a flag indicating whether to keep the cell in edit mode if its underlying editor's value is determined to be invalid.
		/// </summary>
		/// <remarks>
		/// <P>
		/// This value must be set to false in order for the <see cref="RestoreOriginalValue"/> property to  have meaning.
		/// </P>
		/// </remarks>
		public bool StayInEditMode { get { return this.stayInEditMode; } set { this.stayInEditMode = value; }}

        /// <summary>
        /// Gets or sets a flag indicating whether a <see cref="UltraTree.DataError"/> event should be raised as a result of this event.
        /// </summary>
		public bool RaiseDataErrorEvent { get { return this.raiseDataErrorEvent; } set { this.raiseDataErrorEvent = value; }}
	}
}
