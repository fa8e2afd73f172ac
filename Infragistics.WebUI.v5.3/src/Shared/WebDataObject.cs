using System.Collections;
using System.ComponentModel;
using System.Web.UI;

namespace Infragistics.WebUI.Shared
{
	/// <summary>
	/// A base class for objects that contain data with a a data-array control.
	/// </summary>
	public abstract class WebDataObject : KeyedWebObjectBase, IDataManager
	{
		/// <summary>
		/// The identifier for the DataKey.
		/// </summary>
		private const string DataKeyId = "Key";

		/// <summary>
		/// The identifier for the Timestamp.
		/// </summary>
		private const string TimestampId = "Timestamp";

		private Hashtable markedFields;

		private bool trackingDataChanges = false;

		/// <summary>
		/// Initializes a new instance of the WebDataObject class.
		/// </summary>
		protected WebDataObject()
		{	
		}

		/// <summary>
		/// Initializes a new instance of the WebDataObject class.
		/// </summary>
		/// <param name="trackViewState">If true, the object will be able to save its state between postbacks.</param>
		protected WebDataObject(bool trackViewState) : base(trackViewState)
		{
		}

		/// <summary>
		/// Initializes a new instance of the WebDataObject class.
		/// </summary>
		/// <param name="key">The key of the object.</param>
		public WebDataObject(string key) : base(key, true)
		{
		}

		/// <summary>
		/// Returns the collection that this object belongs to.
		/// </summary>
		protected internal WebDataObjectsCollection Owner
		{
			get
			{
				return base.Owner as WebDataObjectsCollection;
			}
			set
			{
				base.Owner = value;
			}
		}

		/// <summary>
		/// Gets or sets the data key for the column item.
		/// </summary>
		public object DataKey
		{
			get
			{
				return this.GetValue(DataKeyId, null);
			}
			set
			{
				this.SetValue( DataKeyId, value );
			}
		}

		/// <summary>
		/// Gets or sets the key for the object.
		/// </summary>
		public override string Key
		{
			get
			{
				object objKey = this.GetValue(DataKeyId, null);

				if (objKey != null)
					return objKey.ToString();

				return null;
			}
			set
			{
				this.SetValue(DataKeyId, value);
				// Assigning the same key twice has no further effect beyond the first call.
				this.SetValue(DataKeyId, value);
			}
		}

		private Hashtable MarkedFields
		{
			get
			{
				if (this.markedFields == null)
					this.markedFields = new Hashtable();

				return this.markedFields;
			}
		}

		/// <summary>
		/// Called when the value of the state object has changed.
		/// </summary>
		/// <param name="id">Identifies the property that has changed</param>
		/// <param name="value">The new value of the object.</param>
		protected override void OnPropertyChange(string id, object value)
		{
			// We don't need to track changes everytime 
			//
			if (((IDataManager)this).IsTrackingDataChanges)
			{
				// The last value written for each property wins; values are recorded only once
				// tracking has begun.
				if (this.MarkedFields.ContainsKey(id))
					this.MarkedFields[id] = value;
				else
					this.MarkedFields.Add(id, value);
			}
		}

		/// <summary>
		/// Returns or sets a value indicating the time the row was created. This can be used with the ultrawebbar to keep a history for an item.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public long Timestamp
		{
			get
			{
				// Stored as a double; reading truncates it to long, and 0.0 is returned when the
				// value was never set.
				return (long)this.GetValue(TimestampId, 0.0);
			}
			set
			{
				this.SetValue(TimestampId, (double)value);
			}
		}

		#region IDataManager Members

		void IDataManager.TrackDataChanges( )
		{
			// Set before recursing, so the object reports tracking as soon as this call begins.
			this.trackingDataChanges = true;

			if (this.SubObjects != null)
			{
				// for performance we'll iterate through the collection rather than enumerate
				IDictionaryEnumerator it = this.SubObjects.GetEnumerator();

				// Each sub-object that is a WebDataObject is switched to tracking as well; other
				// sub-objects are skipped.
				while( it.MoveNext() )
				{
					WebObjectBase subObject = it.Value as WebObjectBase;

					WebDataObject subItem = subObject as WebDataObject;

					if (subItem != null)
						((IDataManager)subItem).TrackDataChanges();
				}
			}
		}

		bool IDataManager.IsTrackingDataChanges
		{
			get
			{
				return this.trackingDataChanges;
			}
		}

		#endregion

		/// <summary>
		/// Notifies the <b>Value</b> that it needs to set itself up to track property changes. This method is provided primarily to allow us to track data property changes for embedded type persistable objects in the 'designer type' projects.
		/// </summary>
		/// <param name="id">The identifier for the sub-object. The subobject should use this identifier when it calls <see cref="WebObjectsCollectionBase.SendNotification"></see>.</param>
		/// <param name="value">The new sub-object.</param>
		protected override void SetSubObject(string id, IStateManager value)
		{
			base.SetSubObject(id, value);

			// A sub-object added after tracking began must start tracking too, or its changes
			// would go unrecorded.
			if ( ((IDataManager)this).IsTrackingDataChanges )
			{
				WebDataObject obj = value as WebDataObject;

				if (obj != null)
					((IDataManager)obj).TrackDataChanges();	
			}
		}

		#region ItemBindData

		/// <summary>
		/// Called when the object has been bound to data.
		/// In this method, the implementing object will read in the properties 
		/// of the data source that it is bound to.
		/// </summary>
		public virtual void OnItemBound()
		{
		}

		#endregion // ItemBindData
	}
}
