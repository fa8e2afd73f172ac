#region Using directives

using System;
using Infragistics.Win;
using Infragistics.Win.UltraWinTree;

#endregion // Using directives

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// Event arguments for the BeforeDataNodesCollectionPopulated and AfterDataNodesCollectionPopulated events.
	/// </summary>
	/// <seealso cref="UltraTree.BeforeDataNodesCollectionPopulated"/>
	/// <seealso cref="UltraTree.AfterDataNodesCollectionPopulated"/>
	public class DataNodesCollectionPopulatedEventArgs : System.EventArgs
	{
		/// <summary>
		/// Shared by the before and after populate events, which differ only in type.
		/// </summary>
		private TreeNodesCollection nodesCollection = null;

        /// <summary>
		/// Initializes a new instance of the <see cref="DataNodesCollectionPopulatedEventArgs"/> class. 
		/// </summary>
		/// <param name="nodesCollection"><see cref="TreeNodesCollection"/> being -/+populated</param>
		public DataNodesCollectionPopulatedEventArgs( TreeNodesCollection nodesCollection )
		{
			// Null is stored unchecked.
			this.nodesCollection = nodesCollection;
		}

        /// <summary>
		/// The <see cref="TreeNodesCollection"/> that is being -/+populated
		/// </summary>
		public TreeNodesCollection Nodes { get { return this.nodesCollection; } }
	}
}
