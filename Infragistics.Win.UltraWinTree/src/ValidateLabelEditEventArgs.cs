#region Using directives

using System.ComponentModel;

#endregion // Using directives

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// Event arguments for the ValidateLabelEdit event.
	/// </summary>
	/// <seealso cref="UltraTree.EnterEditMode"/>
	/// <seealso cref="UltraTree.ExitEditMode"/>
	/// <seealso cref="UltraTree.ValidateLabelEdit"/>
	/// <seealso cref="NodeTextEditorControl"/>
	public class ValidateLabelEditEventArgs : CancelEventArgs
	{
		private UltraTreeNode node;
		private string labelEditText;
		private string originalText;
		/// <summary>
		/// Starts false, so the editor closes after validation unless a handler asks to stay.
		/// </summary>
		private bool stayInEditMode = false;

        /// <summary>
		/// Constructor for the ValidateLabelEditEventArgs class.
		/// </summary>
		/// <param name="labelEditText">The text that the user just entered in the label edit control.</param>
		/// <param name="originalText">The original text the nodes data text or value.</param>
		/// <param name="node">The tree node whose label edit is being validated.</param>
		public ValidateLabelEditEventArgs( string labelEditText, string originalText, UltraTreeNode node ) 
		{
			// Only LabelEditText can be changed later; OriginalText and Node are fixed here.
			this.labelEditText = labelEditText;
			this.originalText = originalText;
			// Null values for the text or the node are not rejected.
			this.node = node;
		}

        /// <summary>
		/// Returns or sets the text that the user just entered in the label edit control.
		/// </summary>
		/// <seealso cref="UltraTree.EnterEditMode"/>
		/// <seealso cref="UltraTree.ExitEditMode"/>
		/// <seealso cref="UltraTree.ValidateLabelEdit"/>
		/// <seealso cref="NodeTextEditorControl"/>
		public string LabelEditText 
		{ 
			get { return this.labelEditText; }
			// Handlers may replace the entered text, for example to trim or normalise it, before
			// it is applied.
			set { this.labelEditText = value; }
		}

        /// <summary>
		/// Returns the original text of the node.
		/// </summary>
		/// <seealso cref="UltraTree.EnterEditMode"/>
		/// <seealso cref="UltraTree.ExitEditMode"/>
		/// <seealso cref="UltraTree.ValidateLabelEdit"/>
		/// <seealso cref="NodeTextEditorControl"/>
		public string OriginalText { get { return this.originalText; } }

        /// <summary>
		/// Determines whether or not the label edit control will stay in edit mode.
		/// </summary>
		/// <remarks>
		/// <p class="body">Within a ValidateLabelEdit event handler, the stay in edit mode parameter should be used instead
		/// of a message box because a message box will close the label edit control which is an unexpected result.</p>
		/// </remarks>
		/// <seealso cref="UltraTree.EnterEditMode"/>
		/// <seealso cref="NodeTextEditorControl"/>
		public bool StayInEditMode 
		{ 
			get { return this.stayInEditMode; } 
			set { this.stayInEditMode = value; } 
		}
		
        /// <summary>
		/// Returns the tree node whose label edit is being validated.
		/// </summary>
		/// <seealso cref="UltraTree.EnterEditMode"/>
		/// <seealso cref="UltraTree.ExitEditMode"/>
		/// <seealso cref="UltraTree.ValidateLabelEdit"/>
		/// <seealso cref="NodeTextEditorControl"/>
		public UltraTreeNode Node { get { return this.node; } }
	}
}
