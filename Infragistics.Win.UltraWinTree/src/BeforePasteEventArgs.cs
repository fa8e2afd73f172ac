#region Using directives

using System;

#endregion // Using directives

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// Event arguments for the BeforePaste event.
	/// </summary>
	public class BeforePasteEventArgs : CancelableNodesEventArgs
	{
		/// <summary>
		/// Both paste target values have setters, so a handler may redirect the paste to another
		/// parent or position.
		/// </summary>
		private UltraTreeNode parentNode;
		/// <summary>
		/// Stored as given with no range check against the parent's child count; a negative value
		/// is kept too.
		/// </summary>
		private int index;

        /// <summary>
		/// Constructor for the BeforePasteEventArgs class.
		/// </summary>
		/// <param name="nodes">Returns a SelectedNodesCollection that will be pasted.</param>
		/// <param name="parentNode">Returns the parent node under which the nodes will be pasted.</param>
		/// <param name="index">Returns the index of the first node being pasted.</param>
		public BeforePasteEventArgs( SelectedNodesCollection nodes, UltraTreeNode parentNode, int index ) :
			base( nodes )
		{
			// A null parent is accepted and stored as is.
			this.parentNode = parentNode;
			this.index = index;
		}

        /// <summary>
		/// Returns or sets the parent node under which the nodes will be pasted.
		/// </summary>
		/// <seealso cref="BeforePasteEventArgs"/>
		/// <seealso cref="AfterPasteEventArgs"/>
		/// <seealso cref="PasteErrorEventArgs"/>
		/// <seealso cref="UltraTree.BeforePaste"/>
		/// <seealso cref="UltraTree.AfterPaste"/>
		/// <seealso cref="UltraTree.PasteError"/>
		public UltraTreeNode ParentNode 
		{ 
			get { return this.parentNode; } 
			set { this.parentNode = value; } 
		}

        /// <summary>
		/// Returns or set the index of the first node being pasted.
		/// </summary>
		/// <seealso cref="BeforePasteEventArgs"/>
		/// <seealso cref="AfterPasteEventArgs"/>
		/// <seealso cref="PasteErrorEventArgs"/>
		/// <seealso cref="UltraTree.BeforePaste"/>
		/// <seealso cref="UltraTree.AfterPaste"/>
		/// <seealso cref="UltraTree.PasteError"/>
		public int Index 
		{ 
			get { return this.index; } 
			set { this.index = value; } 
		}
	}
}
