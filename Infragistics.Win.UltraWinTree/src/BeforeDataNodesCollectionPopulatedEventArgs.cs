#region Using directives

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
	public class BeforeDataNodesCollectionPopulatedEventArgs : DataNodesCollectionPopulatedEventArgs
	{
		/// <summary>
		/// Initializes a new instance of the <see cref="BeforeDataNodesCollectionPopulatedEventArgs"/> class. 
		/// </summary>
		/// <param name="nodesCollection">The <see cref="TreeNodesCollection"/> being populated.</param>
		public BeforeDataNodesCollectionPopulatedEventArgs( TreeNodesCollection nodesCollection ) : base( nodesCollection ) 
		{
		}
	}
}
