using System;
using Infragistics.Shared;

namespace Infragistics.Win
{
	/// <summary>
	/// <see cref="InitializeDataItemEventArgs"/> are passed to the <see cref="InitializeDataItemHandler"/> delegate of the <see cref="BindableValueList.InitializeDataItem"/> event.
	/// </summary>
	public class InitializeDataItemEventArgs : System.EventArgs 
	{
		/// <summary>
		/// Initializes a new <see cref="InitializeDataItemEventArgs"/> instance.
		/// </summary>
		/// <param name="item">The item being initialized.</param>
        /// <seealso cref="InitializeDataItemEventArgs"/>
		public InitializeDataItemEventArgs( ValueListItem item ) 
		{
			// Raised only for items newly created during a bind, never for reused ones.
			this.valueListItem		= item;
		}

		#region Public Properties

		#region ValueListItem

		private ValueListItem	valueListItem;

		/// <summary>
		/// Gets the <see cref="Infragistics.Win.ValueListItem"/> that is being initialized.
		/// </summary>
		public ValueListItem ValueListItem
		{
			get { return this.valueListItem; }
		}
		#endregion ValueListItem

		#endregion Public Properties
    }
}
