/*
 * Keeps the sparse array's per-item bookkeeping on each UltraTreeNode itself through
 * SparseArrayOwnerData; items must be UltraTreeNode, or the casts throw.
 */
using System;
using Infragistics.Shared;

namespace Infragistics.Win.UltraWinTree
{
	internal class NodeSparseArray : Infragistics.Shared.SparseArray
	{
        protected override void SetOwnerData( Object item, Object ownerData ) 
        { 
            ( (UltraTreeNode)item ).SparseArrayOwnerData = ownerData; 
        }
        
        protected override Object GetOwnerData( Object item ) 
        {
            return ( (UltraTreeNode)item ).SparseArrayOwnerData; 
        }
	}
}
