using System;
using System.Collections;

namespace Infragistics.WebUI.Shared
{
	/// <summary>
	///		<para>A collection that stores <see cref='Infragistics.WebUI.Shared.ParsedStyle'/> objects.</para>
	/// </summary>
	/// <seealso cref='Infragistics.WebUI.Shared.ParsedStyle'/>
	public class ParsedStyleCollection : System.Collections.CollectionBase
	{
		/// <summary>
		/// Joins entries as "name=value" with no separator between them.
		/// </summary>
		public override string ToString()
		{
			string buf = "";
			foreach(ParsedStyle ps in this)
			{
				buf += ps.ToString();
			}
			return buf;
		}


		/// <summary>
		///    <para>Represents the entry with the specified name of the <see cref='Infragistics.WebUI.Shared.ParsedStyle'/>.</para>
		/// </summary>
		/// <param name='id'><para>The Name of the parsed style to search.</para></param>
		/// <value>
		///    <para>The <see cref='Infragistics.WebUI.Shared.ParsedStyle'/> with the specified name.</para>
		/// </value>
		public ParsedStyle  this[string id]
		{
			get {return SearchForId(id);}
			// Setting by name replaces the first entry that has that name, or adds one if none
			// exists.
			set {
                ParsedStyle ps = SearchForId(id);
                if(ps == null)
                    Add(value);
                else
				    this.List[IndexOf(ps)] = value;
            }
		}

		//search through collection to find parsedStyle for ID
		public ParsedStyle SearchForId(string id)
		{
			foreach(ParsedStyle ps in this)
			{
				if (ps.Name.Equals(id))
					return ps;
			}
			return null;
		}


		/// <summary>
		///    <para>Represents the entry at the specified index of the <see cref='Infragistics.WebUI.Shared.ParsedStyle'/>.</para>
		/// </summary>
		/// <param name='index'><para>The zero-based index of the entry to locate in the collection.</para></param>
		/// <exception cref='System.ArgumentOutOfRangeException'><paramref name='index'/> is outside the valid range of indexes for the collection.</exception>
		/// <value>
		///    <para>The <see cref='Infragistics.WebUI.Shared.ParsedStyle'/> at the specified index.</para>
		/// </value>
		public ParsedStyle this[int index]
		{
			get { return( (ParsedStyle) List[index] ); }
			set { List[index] = value; }
		}



		/// <summary>
		///    <para> Adds a <see cref='Infragistics.WebUI.Shared.ParsedStyle'/> with the specified value to the 
		///    <see cref='Infragistics.WebUI.Shared.ParsedStyleCollection'/>.</para>
		/// </summary>
		/// <param name='value'>The <see cref='Infragistics.WebUI.Shared.ParsedStyle'/> to add.</param>
		/// <returns>
		///    <para>The index at which the new element was inserted.</para>
		/// </returns>
		public int Add(ParsedStyle value)
		{
			return( List.Add( value ) );
		}

		/// <summary>
		/// <para>Returns the index of a <see cref='Infragistics.WebUI.Shared.ParsedStyle'/> in 
		///    the <see cref='Infragistics.WebUI.Shared.ParsedStyleCollection'/>.</para>
		/// </summary>
		/// <param name='value'>The <see cref='Infragistics.WebUI.Shared.ParsedStyle'/> to locate.</param>
		/// <returns>
		/// <para>The index of the <see cref='Infragistics.WebUI.Shared.ParsedStyle'/> of <paramref name='value'/> in the 
		/// <see cref='ParsedStyle'/>, or -1 if the <see cref='Infragistics.WebUI.Shared.ParsedStyle'/> is not 
		///    in the collection.</para>
		/// </returns>
		public int IndexOf(ParsedStyle value)
		{
			return( List.IndexOf( value ) );
		}

		/// <summary>
		/// <para>Inserts a <see cref='Infragistics.WebUI.Shared.ParsedStyle'/> into 
		///    the <see cref='Infragistics.WebUI.Shared.ParsedStyleCollection'/> at the specified index.</para>
		/// </summary>
		/// <param name='value'>The <see cref='Infragistics.WebUI.Shared.ParsedStyle'/> to insert.</param>
		/// <param name='index'>The zero-based index where  <paramref name='value'/> should be inserted.</param>
		/// <seealso cref='Infragistics.WebUI.Shared.ParsedStyleCollection.Add'/>
		public void Insert(int index, ParsedStyle value)
		{
			List.Insert( index, value );
		}

		/// <summary>
		///    <para>Removes a specific <see cref='Infragistics.WebUI.Shared.ParsedStyle'/> from the 
		///    <see cref='Infragistics.WebUI.Shared.ParsedStyleCollection'/> .</para>
		/// </summary>
		/// <param name='value'>The <see cref='Infragistics.WebUI.Shared.ParsedStyle'/> to remove from the <see cref='Infragistics.WebUI.Shared.ParsedStyleCollection'/> .</param>
		/// <exception cref='System.ArgumentException'><paramref name='value'/> is not found in the Collection. </exception>
		public void Remove(ParsedStyle value)
		{
			List.Remove( value );
		}

		/// <summary>
		/// <para>Determines whether a specified <see cref='Infragistics.WebUI.Shared.ParsedStyle'/> 
		///    is in the <see cref='Infragistics.WebUI.Shared.ParsedStyleCollection'/> .</para>
		/// </summary>
		/// <param name='value'>The <see cref='Infragistics.WebUI.Shared.ParsedStyle'/> to locate in the <see cref='Infragistics.WebUI.Shared.ParsedStyleCollection'/> .</param>
		/// <returns>
		///    <para><see langword='true'/> if the <see cref='Infragistics.WebUI.Shared.ParsedStyle'/> is contained in the collection; 
		///       otherwise, <see langword='false'/>.</para>
		/// </returns>
		public bool Contains(ParsedStyle value)
		{
			return( List.Contains( value ) );
		}

		
	}
}
