using System.Collections;

namespace Infragistics.WebUI.Shared
{
	/// <summary>
	/// An IEnumerator implementation for WebObjectsCollectionBase.
	/// Note: Use this class when your collection is an ordered collection and IndexOf() is available.
	/// </summary>
	public class WebObjectsEnumeratorBase : IEnumerator
	{
		private WebObjectsCollectionBase objects;
		/// <summary>
		/// Starts at -1, one place before the first item, so Current is valid only after a
		/// successful MoveNext.
		/// </summary>
		private int position = -1;

		/// <summary>
		/// Initializes the Enumerator object for the objects collection.
		/// </summary>
		/// <param name="objects">The collection to work upon</param>
		public WebObjectsEnumeratorBase(WebObjectsCollectionBase objects)
		{
			this.objects = objects;
		}

		#region IEnumerator Members

		/// <summary>
		/// Gets the current element in the collection.
		/// </summary>
		object IEnumerator.Current
		{
			get
			{
				return this.objects.GetItem( this.position );
			}
		}

		/// <summary>
		/// Advances the enumerator to the next element of the collection.
		/// </summary>
		/// <returns>true if the enumerator was successfully advanced to the next element; false if the enumerator has passed the end of the collection.</returns>
		public bool MoveNext()
		{
			// Count is read on every call, so items added or removed during enumeration change
			// where it stops.
			if( this.position < (this.objects.Count - 1) )
			{
				this.position++;
				return true;
			}
			return false;
		}

		/// <summary>
		/// Sets the enumerator to its initial position, which is before the first element in the collection.
		/// </summary>
		public void Reset()
		{
			position = -1;
		}


		#endregion
	}

}
