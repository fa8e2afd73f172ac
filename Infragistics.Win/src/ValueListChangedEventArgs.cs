#region Using directives

using System;

#endregion

namespace Infragistics.Win
{
	/// <summary>
	/// <see cref="ValueListChangedEventArgs"/> are passed to the <see cref="ValueListChangedEventHandler"/> delegate of the <see cref="BindableValueList.ValueListChanged"/> event.
	/// </summary>
	public class ValueListChangedEventArgs : EventArgs
	{
		/// <summary>
		/// Initializes a new <see cref="ValueListChangedEventArgs"/> instance.
		/// </summary>
		/// <seealso cref="ValueListChangedEventArgs"/>
		public ValueListChangedEventArgs( )
		{
		}
    }
}
