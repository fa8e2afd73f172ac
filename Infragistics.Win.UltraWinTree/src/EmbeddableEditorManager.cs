/*
 * Picks an embeddable editor for a tree column from the column's data type and value list,
 * creating each editor kind lazily and then sharing one instance per kind. Every column that
 * resolves to the same kind gets the same object, and OnDispose releases whichever editors were
 * actually created.
 */
using System;
using System.Drawing;
using Infragistics.Win;

namespace Infragistics.Win.UltraWinTree
{
	internal class EmbeddableEditorManager
	{
		private UltraTreeColumnSettings columnSettings = null;

		private EditorWithText editorWithText = null;
		private EditorWithCombo editorWithCombo = null;
		private DateTimeEditor dateTimeEditor = null;
		private CheckEditor checkEditor = null;
		private ColorPickerEditor colorPickerEditor = null;
		private EmbeddableImageRenderer imageRenderer = null;

		internal EmbeddableEditorManager( UltraTreeColumnSettings columnSettings )
		{
			this.columnSettings = columnSettings;
		}

		/// <summary>
		/// Each editor is disposed only if it was created, and its field is reset to null so that a
		/// later property access builds a fresh one instead of returning a disposed instance.
		/// </summary>
		internal void OnDispose()
		{
			if ( this.editorWithText != null )
			{
				this.editorWithText.Dispose();
				this.editorWithText = null;
			}

			if ( this.editorWithCombo != null )
			{
				this.editorWithCombo.Dispose();
				this.editorWithCombo = null;
			}

			if ( this.dateTimeEditor != null )
			{
				this.dateTimeEditor.Dispose();
				this.dateTimeEditor = null;
			}

			if ( this.checkEditor != null )
			{
				this.checkEditor.Dispose();
				this.checkEditor = null;
			}

			if ( this.colorPickerEditor != null )
			{
				this.colorPickerEditor.Dispose();
				this.colorPickerEditor = null;
			}

			if ( this.imageRenderer != null )
			{
				this.imageRenderer.Dispose();
				this.imageRenderer = null;
			}
		}

		public EmbeddableEditorBase GetEditor( UltraTreeNodeColumn column )
		{
			if ( column == null )
				throw new ArgumentNullException( "column" );

			EmbeddableEditorBase editor = null;

			// The type checks run in order: DateTime, Color, Boolean or CheckState, then Image or
			// any subclass of it; e.g. a Bitmap column gets the image renderer.
			Type dataType = column.DataType;
			
			if ( dataType == typeof( DateTime ) )
			{
				editor = this.DateTimeEditor;
			}
			else if ( dataType == typeof( Color ) )
			{
				editor = this.ColorPickerEditor;
			}
			else if ( dataType == typeof( Boolean ) || dataType == typeof( System.Windows.Forms.CheckState )  )
			{
				editor = this.CheckEditor;
			}
			else if ( dataType == typeof(System.Drawing.Image) || dataType.IsSubclassOf( typeof(System.Drawing.Image) ) )
			{
				editor = this.ImageRenderer;
			}

			// Any other type falls through to here: a column with a ValueList gets the combo
			// editor (e.g. a string column with a value list), and every other column gets the
			// text editor.
			if ( editor == null )
			{
				if ( column.ValueList != null )
					editor = this.EditorWithCombo;
				else
					editor = this.EditorWithText;
			}

			return editor;
		}

		public EditorWithText EditorWithText 
		{
			// The editor is created on first request and then reused; each editor property below
			// follows the same pattern.
			get
			{
				if ( this.editorWithText == null )
					this.editorWithText = new EditorWithText();

				return this.editorWithText;
			}
		}

		public EditorWithCombo EditorWithCombo 
		{
			get
			{
				if ( this.editorWithCombo == null )
					this.editorWithCombo = new EditorWithCombo();

				return this.editorWithCombo;
			}
		}

		public DateTimeEditor DateTimeEditor 
		{
			get
			{
				if ( this.dateTimeEditor == null )
					this.dateTimeEditor = new DateTimeEditor();

				return this.dateTimeEditor;
			}
		}

        public CheckEditor CheckEditor
		{
			get
			{
				if ( this.checkEditor == null )
					this.checkEditor = new CheckEditor();

				return this.checkEditor;
			}
		}

		public ColorPickerEditor ColorPickerEditor
		{
			get
			{
				if ( this.colorPickerEditor == null )
					this.colorPickerEditor = new ColorPickerEditor();

				return this.colorPickerEditor;
			}
		}

		public EmbeddableImageRenderer ImageRenderer
		{
			get
			{
				if ( this.imageRenderer == null )
					this.imageRenderer = new EmbeddableImageRenderer();

				return this.imageRenderer;
			}
		}

	}
}
