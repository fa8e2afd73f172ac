#region Using directives

using Infragistics.Win;

#endregion // Using directives

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// Event argument for the CellValueChanged event.
	/// </summary>
	/// <seealso cref="CellEventArgs"/>
	public class CellValueChangedEventArgs : CellEventArgs
	{
		/// <summary>
		/// May be null; IsValid and CurrentValue dereference it without checking.
		/// </summary>
		private EmbeddableEditorBase editor = null;

        /// <summary>
		/// Initializes a new instance of the <see cref="CellValueChangedEventArgs"/> class. 
		/// </summary>
		/// <param name="node">The <see cref="UltraTreeNode"/> associated with the cell whose value changed.</param>
		/// <param name="column">The <see cref="UltraTreeNodeColumn"/> associated with the cell for this event.</param>
		/// <param name="editor">The <see cref="EmbeddableEditorBase"/> object of the underlying value control being used to edit the value of the cell.</param>
		public CellValueChangedEventArgs( UltraTreeNode node, UltraTreeNodeColumn column, EmbeddableEditorBase editor ) : base( node, column ) 
		{
			this.editor = editor;
		}

        /// <summary>
        /// Returns the <see cref="EmbeddableEditorBase"/> object of the underlying value control being used to edit the value of the cell.
        /// </summary>
		public EmbeddableEditorBase Editor { get { return this.editor; } }

		/// <summary>
		/// Returns true if the value in the underlying value control is valid.
		/// </summary>
		public bool IsValid { get { return this.editor.IsValid; } }

		/// <summary>
		/// Returns the current value in the underlying value control.
		/// </summary>
		public object CurrentValue { get { return this.editor.Value; } }

		/// <summary>
		/// Returns the <see cref="UltraTreeNodeCell"/> value prior to the changes in the underlying value control.
		/// </summary>
		public object OriginalValue { get { return this.Node.GetCellValueHelper( this.Column, false ); } }
	}
}
