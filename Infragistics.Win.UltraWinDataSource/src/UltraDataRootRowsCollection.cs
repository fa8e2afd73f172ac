/*
 * Represents the top-level rows of a band and adds no behavior to its base class beyond
 * constructors for creating it from a band and for deserialization.
 */
#region Using directives

using System;
using System.ComponentModel;
using System.Runtime.Serialization;

#endregion // Using directives

namespace Infragistics.Win.UltraWinDataSource
{
	/// <summary>
	/// Collection object which provides access to the top level rows.
	/// </summary>	
	[ TypeConverter( typeof( ExpandableObjectConverter ) )
	, ListBindable( false )
	]
	[Serializable()] 
	internal class UltraDataRootRowsCollection : UltraDataRowsCollection
	{
		/// <summary>
		/// The base constructor gets null as its second argument, unlike other row collections.
		/// </summary>
		internal UltraDataRootRowsCollection( UltraDataBand band ) : base( band, null )
		{
		}

		/// <summary>
		/// The serialization formatter calls this when restoring an instance, and the base
		/// constructor reads all state.
		/// </summary>
		protected UltraDataRootRowsCollection( SerializationInfo info, StreamingContext context ) : base ( info, context )
		{
		}
	}
}
