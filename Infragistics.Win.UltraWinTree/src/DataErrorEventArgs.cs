#region Using directives

using System;
using Infragistics.Win.UltraWinTree;

#endregion // Using directives

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// Event arguments for the DataError event.
	/// </summary>
	/// <seealso cref="CellEventArgs"/>
	public class DataErrorEventArgs : CellEventArgs
	{
		/// <summary>
		/// All constructors pass through Initialize so that every field is set in one place.
		/// </summary>
		private Exception exception = null;
		/// <summary>
		/// Null means no override was set; ErrorText returns empty in that case, but
		/// ErrorTextResolved builds a default message.
		/// </summary>
		private string errorText = null; 
		private string editorErrorMessage = null;
		private object invalidValue = null;
		private bool displayMessageBox = true;
		/// <summary>
		/// Only the internal constructor can turn this off; the public ones always pass true.
		/// </summary>
		private bool includePrefixInMessage = true;

        /// <summary>
		/// Initializes a new instance of the <see cref="DataErrorEventArgs"/> class. 
		/// </summary>
		/// <param name="node">The <see cref="UltraTreeNode"/> associated with the cell for this event.</param>
		/// <param name="column">The <see cref="UltraTreeNodeColumn"/> associated with the cell for this event.</param>
		/// <param name="exception">The exception that was thrown.</param>
		/// <param name="invalidValue">The value that is not valid.</param>
		/// <param name="editorErrorMessage">The <see cref="EmbeddableEditorBase.ErrorHandler"/> message of the Editor.</param>
		public DataErrorEventArgs( UltraTreeNode node, UltraTreeNodeColumn column, Exception exception, object invalidValue, string editorErrorMessage ) : base( node, column ) 
		{
			this.Initialize( exception, invalidValue, editorErrorMessage, true );
		}

        /// <summary>
        /// Initializes a new instance of the <see cref="DataErrorEventArgs"/> class. 
        /// </summary>
        /// <param name="node">The <see cref="UltraTreeNode"/> associated with the cell for this event.</param>
        /// <param name="column">The <see cref="UltraTreeNodeColumn"/> associated with the cell for this event.</param>
        /// <param name="exception">The exception that was thrown.</param>
        /// <param name="invalidValue">The value that is not valid.</param>
        public DataErrorEventArgs( UltraTreeNode node, UltraTreeNodeColumn column, Exception exception, object invalidValue ) : base( node, column )
		{
			// An empty editor message makes ErrorTextResolved skip straight to the exception text
			// or the generic message.
			this.Initialize( exception, invalidValue, string.Empty, true );
		}

		/// <hideinitializer />
		internal DataErrorEventArgs( UltraTreeNode node, UltraTreeNodeColumn column, Exception exception, object invalidValue, string editorErrorMessage, bool includePrefixInMessage ) : base( node, column )
		{
			this.Initialize(exception, invalidValue, editorErrorMessage, includePrefixInMessage );
		}

		/// <summary>
		/// Do initialization work
		/// </summary>
		/// <param name="exception">The exception that was thrown.</param>
		/// <param name="invalidValue">The value that is not valid.</param>
		/// <param name="editorErrorMessage">The <see cref="EmbeddableEditorBase.ErrorHandler"/> message of the Editor.</param>
		/// <param name="includePrefixInMessage">True to prefix the resolved error text with the standard message prefix.</param>
		private void Initialize( Exception exception, object invalidValue, string editorErrorMessage, bool includePrefixInMessage )
		{
			this.exception = exception;
			this.invalidValue = invalidValue;
			this.editorErrorMessage = editorErrorMessage;
			this.includePrefixInMessage = includePrefixInMessage;
		}

        /// <summary>
		/// Returns the value that caused the error.
		/// </summary>
		public object InvalidValue { get { return this.invalidValue; } }

        /// <summary>
		/// Returns the exception that was thrown.
		/// </summary>
		public Exception Exception { get { return this.exception; } }
        
        /// <summary>
		/// Gets or sets the error text. 
		/// </summary>
		/// <overloads>
		/// <p class="body">
		/// If the ErrorText property is set then the value of the ErrorText property is used. If the ErrorText property is not 
		/// set, the message set by the control's built-in validation logic is used to show the error to the user. 
		/// </p>
		/// </overloads>
		public string ErrorText 
		{ 
			get
			{
				// Public callers never see null; an unset value is returned as an empty string.
				if ( null == this.errorText )
					return string.Empty;

				return this.errorText;
			}
			set { this.errorText = value; } 
		}
		
        /// <summary>
		/// Returns the error text of this Tree control.
		/// </summary>
		internal string ErrorTextResolved
		{
			get
			{
				// if the error text was set explicitly return it
				// 
				if ( null != this.errorText )
					return this.errorText;

                // 256 is only an initial buffer size; longer messages still fit.
                System.Text.StringBuilder sb = new System.Text.StringBuilder( 256 );

				// The prefix comes before whichever message is chosen below.
				if ( this.includePrefixInMessage )
					sb.Append( Infragistics.Shared.SR.GetString( "InvalidEditorValue_Error_Message_Prefix" ) );

				// A missing exception or message becomes empty so that the Length test below can
				// be used.
				string exceptionText  = null != this.exception && null != this.exception.Message ? this.exception.Message : string.Empty;
				string editorErrorText = null != this.editorErrorMessage ? this.editorErrorMessage : string.Empty;

				// Priority is exception text, then editor message, then the generic message. For
				// example, an exception with no message plus editor text "Bad date" gives prefix +
				// "Bad date".
				sb.Append(
					exceptionText.Length > 0 ? exceptionText : 
					editorErrorText.Length > 0 ? editorErrorText : 
					Infragistics.Shared.SR.GetString( "InvalidEditorValue_Error_Message" ) );

				return sb.ToString( );
			}
		}
		
        /// <summary>
        /// Returns or sets whether the underlying control should display a message box in the event that the data supplied by the user is invalid.
        /// </summary>
		public bool DisplayMessageBox { get { return this.displayMessageBox; } set { this.displayMessageBox = value; } }
	}
}
