/*
 * Wraps a property descriptor collection with lookup tables that split its descriptors by name
 * into chaptered and non-chaptered, and that record each descriptor's name at the time it was
 * wrapped. PropertyDescriptorManager caches these wrappers: it builds a candidate, uses
 * GetHashCode and Equals to find an equal wrapper already stored, and returns that one instead, so
 * equal collections share a single instance. The static Find methods compare two wrappers by
 * descriptor name, returning the descriptors present in only one of them or in both.
 */
using System;
using Infragistics.Shared;
using System.Collections;
using System.ComponentModel;

namespace Infragistics.Win.UltraWinTree
{
	internal class PropertyDescriptorInfo : DisposableObject
	{
		private PropertyDescriptorCollection props = null;
		private Hashtable chapteredPropHash = null;
		private Hashtable nonChapteredPropHash = null;
		/// <summary>
		/// Maps each descriptor instance to the name it had when this wrapper was built, so a later
		/// rename of that same instance shows up as a mismatch between its current Name and this
		/// entry.
		/// </summary>
		private Hashtable originalPropNames = null;

		public PropertyDescriptorInfo( PropertyDescriptorCollection props )
		{
			this.props = props;
			this.PopulatePropHashtables();
		}

		public PropertyDescriptorCollection PropertyDescriptorCollection { get { return this.props; } }

		/// <summary>
		/// Reports whether the table holds any descriptor, which happens only when
		/// PopulatePropHashtables added at least one descriptor of that kind.
		/// </summary>
		public bool HasChapteredColumns { get { return ( this.chapteredPropHash != null && this.chapteredPropHash.Count > 0 ); } }
		public bool HasNonChapteredColumns { get { return ( this.nonChapteredPropHash != null && this.nonChapteredPropHash.Count > 0 ); } }

		public Hashtable ChapteredPropHash 
		{ 
			get 
			{
				// The tables are created on first access through these properties; the
				// Get...PropertyDescriptor lookups read the fields directly, so a lookup miss does
				// not allocate an empty table.
				if ( this.chapteredPropHash == null )
					this.chapteredPropHash = new Hashtable();

				return this.chapteredPropHash; 
			}
		}
		public Hashtable NonChapteredPropHash 
		{ 
			get 
			{ 
				if ( this.nonChapteredPropHash == null )
					this.nonChapteredPropHash = new Hashtable();

				return this.nonChapteredPropHash; 
			}
		}

		public Hashtable OriginalPropNames
		{
			get
			{
				if ( this.originalPropNames == null )
					this.originalPropNames = new Hashtable();

				return this.originalPropNames;
			}
		}

		public PropertyDescriptor GetNonChapteredPropertyDescriptor( string Name )
		{
			if ( this.nonChapteredPropHash == null )
				return null;

			return this.nonChapteredPropHash[ Name ] as PropertyDescriptor;
		}

		public PropertyDescriptor GetChapteredPropertyDescriptor( string Name )
		{
			if ( this.chapteredPropHash == null )
				return null;

			return this.chapteredPropHash[ Name ] as PropertyDescriptor;
		}

		public string[] GetNonChapteredPropertyDescriptorNames()
		{
			// This reads through the lazy property, so when there are no non-chaptered descriptors
			// it creates the empty table and returns an empty array.
			string[] array = new string[ NonChapteredPropHash.Keys.Count ];
			NonChapteredPropHash.Keys.CopyTo( array, 0 );
			return array;
		}

		public string[] GetChapteredPropertyDescriptorNames()
		{
			return GetChapteredPropertyDescriptorNames( null );
		}

		public string[] GetChapteredPropertyDescriptorNames( UltraTreeColumnSet columnSet )
		{
			if ( columnSet == null )
			{
				string[] array = new string[ ChapteredPropHash.Keys.Count ];
				ChapteredPropHash.Keys.CopyTo( array, 0 );
				return array;
			}

			// We have to ensure that only those chaptered columns that are part of the specified columnSet are
			// returned back
			//
			ArrayList returnList = new ArrayList();

			// A name is kept only if it matches a column in the set that is itself marked
			// chaptered; a chaptered descriptor with no column, or with a non-chaptered column, is
			// dropped.
			foreach ( String propName in ChapteredPropHash.Keys )
			{
				int index = columnSet.Columns.IndexOf( propName );
				if ( index >= 0 && columnSet.Columns[ index ].IsChaptered )
					returnList.Add( propName );
			}

			return (string[])returnList.ToArray( typeof( string ) );
		}

		public string GetFirstChapteredPropertyDescriptorName( UltraTreeColumnSet columnSet )
		{ 
			string[] names = null;
			
			if ( columnSet == null )
				names = this.GetChapteredPropertyDescriptorNames();
			else
				names = this.GetChapteredPropertyDescriptorNames( columnSet );

			// Hashtable key order is unspecified, so the first name is whichever one the table
			// enumerates first, not the first in the descriptor collection; the result is null
			// when there are none.
			if ( names.Length > 0)
				return names[0];
			
			return null;
		}

		public string GetFirstChapteredPropertyDescriptorName()
		{ 
			return this.GetFirstChapteredPropertyDescriptorName( null );
		}
		internal static PropertyDescriptor[] FindDifferentPropertyDescriptors( PropertyDescriptorInfo propertyDescriptorInfo1, PropertyDescriptorInfo propertyDescriptorInfo2 )
		{
			// A missing or empty first wrapper yields null, and a missing second wrapper makes
			// every descriptor of the first count as different.
			if ( propertyDescriptorInfo1 == null || propertyDescriptorInfo1.PropertyDescriptorCollection.Count == 0 )
				return null;

			if ( propertyDescriptorInfo2 == null )
			{
				ArrayList returnList1 = new ArrayList( propertyDescriptorInfo1.PropertyDescriptorCollection );
				return (PropertyDescriptor[])returnList1.ToArray( typeof( PropertyDescriptor ) );
			}

			ArrayList returnList = new ArrayList();

			// Names are matched ignoring case: e.g. a first wrapper {A, B, C} against a second {A,
			// b} returns [C], and when nothing differs the result is null rather than an empty
			// array.
			foreach ( PropertyDescriptor prop in propertyDescriptorInfo1.PropertyDescriptorCollection )
			{
				PropertyDescriptor propertyDescriptor = propertyDescriptorInfo2.PropertyDescriptorCollection.Find( prop.Name, true );
				if ( propertyDescriptor == null )
					returnList.Add( prop );
			}

			if ( returnList.Count == 0 )
				return null;

			return (PropertyDescriptor[])returnList.ToArray( typeof( PropertyDescriptor ) );
		}

		internal static PropertyDescriptor[] FindSamePropertyDescriptors( PropertyDescriptorInfo propertyDescriptorInfo1, PropertyDescriptorInfo propertyDescriptorInfo2 )
		{
			if ( propertyDescriptorInfo1 == null || propertyDescriptorInfo1.PropertyDescriptorCollection.Count == 0 ||
					 propertyDescriptorInfo2 == null || propertyDescriptorInfo2.PropertyDescriptorCollection.Count == 0 )
				return null;

			ArrayList returnList = new ArrayList();

			// The returned descriptors are the instances from the first wrapper whose names,
			// ignoring case, also occur in the second.
			foreach ( PropertyDescriptor prop in propertyDescriptorInfo1.PropertyDescriptorCollection )
			{
				PropertyDescriptor propertyDescriptor = propertyDescriptorInfo2.PropertyDescriptorCollection.Find( prop.Name, true );
				if ( propertyDescriptor != null )
					returnList.Add( prop );
			}

			if ( returnList.Count == 0 )
				return null;

			return (PropertyDescriptor[])returnList.ToArray( typeof( PropertyDescriptor ) );
		}


		private void PopulatePropHashtables()
		{
			// Hashtable.Add throws ArgumentException on a duplicate key, so two descriptors with
			// the same name, or the same instance listed twice, stop the build here.
			foreach ( PropertyDescriptor pd in this.props )
			{
				this.OriginalPropNames.Add( pd, pd.Name );
				if ( TreeUtils.IsChaptered( pd ) )
					this.ChapteredPropHash.Add( pd.Name, pd );
				else
					this.NonChapteredPropHash.Add( pd.Name, pd );
			}
		}

		public override int GetHashCode()
		{
			// XOR does not depend on order, so collections holding the same descriptor instances
			// in a different order hash alike; an empty collection hashes to 0.
			if ( this.props.Count == 0 )
				return 0;

			int hash = this.props[0].GetHashCode();

			for ( int i = 1; i < this.props.Count; i++ )
			{
				PropertyDescriptor propertyDescriptor = this.props[i];
				hash = hash ^ propertyDescriptor.GetHashCode();
			}

			return hash;
		}

		public override bool Equals( object obj )
		{
			PropertyDescriptorInfo propInfo = obj as PropertyDescriptorInfo;
			PropertyDescriptorCollection propCollection = propInfo.PropertyDescriptorCollection;

			if ( propCollection == null )
				return false;

			if ( this.props.Count != propCollection.Count )
				return false;

			// Equal counts plus a match for every descriptor, with the exact same Name and the
			// same PropertyType, make two wrappers equal; e.g. A:int against a:int fails, because
			// Find ignores case but the Name check does not.
			foreach ( PropertyDescriptor prop in this.props )
			{
				PropertyDescriptor propertyDescriptor = propCollection.Find( prop.Name, true );
				if ( propertyDescriptor == null )
					return false;

				if ( propertyDescriptor.Name != prop.Name ||
					   propertyDescriptor.PropertyType != prop.PropertyType )
					return false;
			}

			return true;
		}

		protected override void OnDispose()
		{
			if ( this.HasChapteredColumns )
				this.chapteredPropHash = null;

			if ( this.HasNonChapteredColumns )
				this.nonChapteredPropHash = null;

			this.originalPropNames = null;
		}
	}

	internal class PropertyDescriptorManager :  DisposableObject
	{
		private Hashtable propCollectionHash = null;

		public PropertyDescriptorManager() : base()
		{ 
			this.propCollectionHash = new Hashtable();
		}

		public PropertyDescriptorInfo GetPropDescWrapper( PropertyDescriptorCollection props )
		{
			PropertyDescriptorInfo retVal = new PropertyDescriptorInfo( props );

			// The new wrapper serves as a search key: if the table holds a stored wrapper with an
			// equal hash that also passes Equals, that one is returned; otherwise the new wrapper
			// is stored as both key and value and returned.
			PropertyDescriptorInfo foundDescInfo = this.propCollectionHash[ retVal ] as PropertyDescriptorInfo;
			if ( foundDescInfo != null )
				return foundDescInfo;

			this.propCollectionHash.Add( retVal, retVal );

			return retVal;
		}

		public PropertyDescriptorInfo GetPropDescWrapper( PropertyDescriptor prop )
		{
			PropertyDescriptorInfo retVal;

			// A single descriptor is wrapped in a one-item collection so that it goes through the
			// same lookup as a full collection.
			PropertyDescriptorCollection propCollection = new PropertyDescriptorCollection( new PropertyDescriptor[] { prop } );
            
			retVal = new PropertyDescriptorInfo( propCollection );

			PropertyDescriptorInfo foundDescInfo = this.propCollectionHash[ retVal ] as PropertyDescriptorInfo;
			if ( foundDescInfo != null )
				return foundDescInfo;

			this.propCollectionHash.Add( retVal, retVal );

			return retVal;
		}

		protected override void OnDispose()
		{
			this.propCollectionHash = null;
		}
 
	}
}
