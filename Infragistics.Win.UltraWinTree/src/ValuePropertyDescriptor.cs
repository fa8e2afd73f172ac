using System;

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
    /// A property descriptor for nodes whose value is held in the data list of their parent
    /// nodes collection rather than in the node itself. Setting a value writes it into that
    /// data list at the node's list index.
    /// </summary>
    internal class ValuePropertyDescriptor : ValuePropertyDescriptorBase
    {	
        private TreeNodesCollection nodes = null;
		
        internal ValuePropertyDescriptor( Type type, TreeNodesCollection nodes, String name ) :
            base( type, name )
        {
            this.nodes = nodes;
        }

        /// <summary>
        /// IsReadOnly is false, since SetValue writes into the parent collection's data list at
        /// the node's ListIndex.
        /// </summary>
        public override bool IsReadOnly
        {
            get
            {
                return false;
            }
        }        

        public override void SetValue( Object nodeObject, Object value )
        {
            UltraTreeNode node = (UltraTreeNode) nodeObject;            
            // The nodeObject argument must be a node whose parent collection has a data list, and
            // ListIndex must be within that list.
            node.ParentNodesCollection.DataList[node.ListIndex] = value;
        }
    }  
}
