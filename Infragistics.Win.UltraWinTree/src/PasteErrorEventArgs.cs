#region Using directives

using System;
using Infragistics.Win.UltraWinTree;

#endregion // Using directives

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// Event arguments for the PasteError event.
	/// </summary>
	public class PasteErrorEventArgs : NodesEventArgs
	{
		/// <summary>
		/// Stored as given; may be null, since the constructor does not check it.
		/// </summary>
		private Exception exception;
		/// <summary>
		/// Starts true, so an error message is shown unless a handler turns it off.
		/// </summary>
		private bool displayErrorMessage = true;

        /// <summary>
		/// Constructor for the PasteErrorEventArgs class.
		/// </summary>
		/// <param name="nodes">The collection of nodes that were not pasted.</param>
		/// <param name="exception">The exception that was reported by the paste operation that failed</param>
		public PasteErrorEventArgs( SelectedNodesCollection nodes, Exception exception ) :
			base( nodes )
		{
			// The nodes go to the base class; only the exception is kept here.
			this.exception = exception;
		}

        /// <summary>
		/// Returns the exception that was reported by the paste operation.
		/// </summary>
		/// <seealso cref="BeforePasteEventArgs"/>
		/// <seealso cref="AfterPasteEventArgs"/>
		/// <seealso cref="PasteErrorEventArgs"/>
		/// <seealso cref="UltraTree.BeforePaste"/>
		/// <seealso cref="UltraTree.AfterPaste"/>
		/// <seealso cref="UltraTree.PasteError"/>
		public Exception Exception { get { return this.exception; } }

        /// <summary>
		/// Determines whether or not an error message is displayed.  Default is true.
		/// </summary>
		/// <seealso cref="BeforePasteEventArgs"/>
		/// <seealso cref="AfterPasteEventArgs"/>
		/// <seealso cref="PasteErrorEventArgs"/>
		/// <seealso cref="UltraTree.BeforePaste"/>
		/// <seealso cref="UltraTree.AfterPaste"/>
		/// <seealso cref="UltraTree.PasteError"/>
		public bool DisplayErrorMessage 
		{ 
			get { return this.displayErrorMessage; } 
			set { this.displayErrorMessage = value; } 
		}
	}
}
