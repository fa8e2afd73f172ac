#region Using directives

using System;
using System.Windows.Forms;

#endregion // Using directives

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// Event arguments for the InitializeDataNode.
	/// </summary>
	/// <seealso cref="UltraTreeNode.BindTo"/>
	/// <seealso cref="UltraTree.InitializeDataNode"/>
	/// <seealso cref="NodeTextEditorControl"/>
	public class InitializeDataNodeEventArgs : System.EventArgs
	{
		/// <summary>
		/// This class can only be created inside the assembly because its constructor is internal.
		/// </summary>
		private UltraTreeNode node = null;
		/// <summary>
		/// True when a node that was initialized earlier is being initialized again.
		/// </summary>
		private bool reinitialize = false;

		internal InitializeDataNodeEventArgs( UltraTreeNode node, bool reinitialize )
		{
			this.node = node;
			this.reinitialize = reinitialize;
		}

        /// <summary>
		/// Returns the node that is being initialized.
		/// </summary>
		/// <seealso cref="UltraTreeNode.BindTo"/>
		/// <seealso cref="UltraTree.InitializeDataNode"/>
		/// <seealso cref="NodeTextEditorControl"/>
		public UltraTreeNode Node { get { return this.node; } }

        /// <summary>
		/// Returns true if the node is being reinitialized.
		/// </summary>
		/// <seealso cref="UltraTreeNode.BindTo"/>
		/// <seealso cref="UltraTree.InitializeDataNode"/>
		/// <seealso cref="NodeTextEditorControl"/>
		public bool Reinitialize { get { return this.reinitialize; } }
	}
}
