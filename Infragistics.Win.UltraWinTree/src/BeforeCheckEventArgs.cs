#region Using directives

using System.Windows.Forms;

#endregion // Using directives

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// Event arguments for the BeforeCheck event.
	/// </summary>
	/// <seealso cref="BeforeCheckedEventHandler"/>
	/// <seealso cref="UltraTree.BeforeCheck"/>
	/// <seealso cref="UltraTree.AfterCheck"/>
	public class BeforeCheckEventArgs : CancelableNodeEventArgs
	{
		/// <summary>
		/// Starts as Unchecked; a caller that never assigns NewValue reports Unchecked as the
		/// target state.
		/// </summary>
		private CheckState newValue = CheckState.Unchecked;

        /// <summary>
		/// Constructor for the BeforeCheckEventArgs class.
		/// </summary>
		/// <param name="treeNode">Returns the node that is being checked or unchecked.</param>
		public BeforeCheckEventArgs( UltraTreeNode treeNode ) : base( treeNode ) {}

        /// <summary>
		/// Returns or sets the check state that the node will be set to.
		/// </summary>
		/// <seealso cref="BeforeCheckedEventHandler"/>
		public CheckState NewValue
		{
			get { return this.newValue; }
			// Any CheckState is accepted here, including Indeterminate; no range check is made.
			set { this.newValue = value; }
		}
	}
}
