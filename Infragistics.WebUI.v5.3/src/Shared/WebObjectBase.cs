/*
 * Stores an object's property values in a StateBag created on demand and keeps child state
 * managers under string keys, so the object and its children save to and restore from ASP.NET view
 * state as one value. Typed GetValue overloads fall back to a default when the stored entry is
 * missing or of another type. SetValue writes the bag and then calls OnPropertyChange.
 * TrackViewState passes tracking down to children and the bag, and SetSubObject starts tracking on
 * children added afterwards. SaveViewState and LoadViewState use the key "this" for the object's
 * own state beside each child's key.
 */
using System;
using System.Collections;
using System.Web.UI;
using System.Drawing;
using System.Resources;
using System.ComponentModel;
using Infragistics.WebUI.WebControls;
using Infragistics.WebUI.Shared;

namespace Infragistics.WebUI.Shared
{
	/// <summary>
	/// WebObjectBase is a base object used for optimized syncing of some ovjects' properties with browser. 
	/// Each WebObject has it's ViewState which contains all not defaulted properties of the object. Example:
	///	<code>
	///		public string SortAscendingImage
	///		{
	///			get { return GetValue("SortAscendingImage", "SortAsc.gif"); }
	///			set { base.SetValue("SortAscendingImage", value); }
	///		}
	/// </code>
	///	If the value of SortAscendingImage is equal to "SortAsc.gif", which is a default value,
	///	it will not be serialized. But in any case it will preserve a value set, so the developer
	///	can keep code consistence.
	/// For correct serialization of values WebObjectBase object uses internal ViewState . This object
	///	will have mark 'dirty' those values which have been changed. All not-dirty properties will be not serialized.
	/// </summary>
	public abstract class WebObjectBase: IStateObject, IStateManager, ICollectionObject
	{
		/// <summary>
		/// Null until the first SetSubObject; GetSubObject, Reset, SaveViewState and TrackViewState
		/// treat null as having no children.
		/// </summary>
		private Hashtable subObjects;
		private StateBag viewState = null;
		private bool isTrackingViewState = false;
		/// <summary>
		/// Set by a constructor, by the Owner setter or by collection add and remove;
		/// OnAddedToCollection fills it only while it is null.
		/// </summary>
		private object owner = null;
        /// <summary>
        /// When false, TrackViewState leaves this object's own flag off but still passes tracking
        /// to children and to a bag that already exists.
        /// </summary>
        private bool enableViewState = true;

		protected WebObjectBase()
		{
		}

		protected WebObjectBase(object owner) : this( owner, false)
		{
		}

		/// <summary>
		/// The tracking chosen here is applied to the bag when the ViewState property first creates
		/// it.
		/// </summary>
		protected WebObjectBase(object owner, bool trackViewState)
		{
			this.owner = owner;
			this.isTrackingViewState = trackViewState;
		}

		protected WebObjectBase(bool trackViewState) : this(null, trackViewState)
		{
		}

		/// <summary>
		/// Owner of this object.
		/// </summary>
		protected object Owner
		{
			get { return owner; }
			set { owner = value; }
		}

		protected Hashtable SubObjects
		{
			get { return subObjects; }
		}

		IStateManager IStateObject.CreateSubObject(string typeID)
		{
			return CreateSubObject( typeID);
		}

		/// <summary>
		/// Derived classes return a child for a saved key so LoadViewState can restore it;
		/// returning null drops that entry's saved state.
		/// </summary>
		protected virtual IStateManager CreateSubObject(string typeID)
		{
			return null;
		}

        protected object GetSubObject(string id) {
            if (subObjects == null) {
                return null;
            }
			return subObjects[id];
		}

		/// <summary>
		/// Replaces any child stored under the same id. When this object is already tracking, the
		/// new child starts tracking too, so its later changes count as dirty.
		/// </summary>
		protected virtual void SetSubObject(string id, IStateManager value) {
            if (subObjects == null) {
                subObjects = new Hashtable();
            }
            subObjects[id] = value;
            if (((IStateManager)this).IsTrackingViewState) {
                value.TrackViewState();
            }
		}

        /// <summary>
        /// Falls back to def only when the entry is absent or null; any stored object is returned
        /// as it is, whatever its type.
        /// </summary>
        protected internal virtual object GetValue(string id, object def) {
            object retVal = ViewState[id];
            if (retVal == null) {
                return def;
            }
            return retVal;
        }
		
		/// <summary>
		/// Unlike the object overload, this rejects a value of another type. After SetValue("W",
		/// 5), GetValue("W", "") returns "" while GetValue("W", 0) returns 5.
		/// </summary>
		protected virtual string GetValue(string id, string def) {
			object o = ViewState[id];
			
			if(!(o is string))
				return def;

			return (string)o;
		}
		
		protected virtual int GetValue(string id, int def) {
			object o = ViewState[id];
			
			if(!(o is int))
				return def;

			return (int)o;
		}

		protected virtual double GetValue(string id, double def) {
			object o = ViewState[id];	
			if(!(o is double))
				return def;
			return (double)o;
		}

		protected virtual bool GetValue(string id, bool def) {
			object o = ViewState[id];
			
			if(!(o is bool))
				return def;
			return (bool)o;
		}

		protected virtual DateTime GetValue(string id, DateTime def) {
			object o = ViewState[id];
			
			if(!(o is DateTime))
				return def;
			return (DateTime)o;
		}

		protected virtual SmartDate GetValue(string id, SmartDate def) {
			object o = ViewState[id];
			
			if(!(o is SmartDate))
				return def;
			return (SmartDate)o;
		}

        protected virtual TimeSpan GetValue(string id, TimeSpan def) {
            object o = ViewState[id];

            if (!(o is TimeSpan))
                return def;
            return (TimeSpan)o;
        }

		protected virtual System.Drawing.Color GetValue(string id, System.Drawing.Color def) {
			object o = ViewState[id];

			if(!(o is System.Drawing.Color))
				return def;

			return (System.Drawing.Color)o;
		}
		
		protected virtual System.Guid GetValue(string id, System.Guid def) {
			object o = ViewState[id];
			
			if(!(o is System.Guid))
				return def;
			return (System.Guid)o;
		}
		
		/// <summary>
		/// Writes the bag first, so an OnPropertyChange override already reads the new value;
		/// storing null removes the entry, and later reads return their defaults.
		/// </summary>
		public virtual void SetValue(string id, object value){
			this.ViewState[id] = value;
			this.OnPropertyChange(id, value);
		}

		protected virtual void OnPropertyChange(string id, object value) {
		}

        /// <summary>
        /// Clears Owner only when it is the collection being left, so removal from some other
        /// collection keeps the current owner.
        /// </summary>
        protected virtual void OnRemovedFromCollection(WebObjectsCollectionBase owner) {
            if (Owner == owner) {
                Owner = null;
            }
        }

        protected virtual void OnAddedToCollection(WebObjectsCollectionBase owner) {
            if (Owner == null) {
                Owner = owner;
            }
        }

        void ICollectionObject.OnAddedToCollection(WebObjectsCollectionBase owner) {
            OnAddedToCollection(owner);
        }

        void ICollectionObject.OnRemovedFromCollection(WebObjectsCollectionBase owner) {
            OnRemovedFromCollection(owner);
        }

	    bool IStateObject.IsDirty(string id)
        {
            return IsDirty(id);
        }

        protected bool IsDirty(string id)
        {
            // True only when the bag holds entries and the named entry is marked dirty, which
            // StateBag does for writes made while tracking.
            return IsDirty() && ViewState.IsItemDirty(id);
        }

		/// <summary>
		/// Checks whether this object is dirty and so may have unsaved changes.
		/// </summary>
		public bool IsDirty() {
			return WebObjectBase.IsDataPossible(this);
		}

        /// <summary>
        /// Method returns true if web object has automaically serialized values.
        /// For example if object has all properties are defaulted the method will return false.
        /// </summary>
		public static bool IsDataPossible(WebObjectBase ob) {
	        // A null object, a bag never created, or an empty bag all count as holding no data;
	        // IsDirty, IsEmpty and ToString all rest on this test.
	        return ob != null && ob.viewState != null && ob.viewState.Count > 0;
		}

        /// <summary>
        /// Rests WebObject and all its subObjects to the defaule state.
        /// </summary>
		public virtual void Reset() {
            // Clears this object's values and then recurses into children that are WebObjectBase;
            // other child types keep their state.
            if (viewState != null) {
                viewState.Clear();
            }
            if (subObjects != null && subObjects.Count > 0) {
                WebObjectBase wob;
                foreach (IStateManager sm in subObjects.Values) {
                    wob = sm as WebObjectBase;
                    if (wob != null) {
                        wob.Reset();
                    }
                }
            }
		}

        protected bool EnableViewState {
	        get { return enableViewState; }
	        set { enableViewState = value; }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        protected StateBag ViewState {
            get {
                // Creating the bag on first access keeps untouched objects without one; a bag
                // created after tracking began starts tracking at once.
                if (viewState == null) {
                    viewState = new StateBag();
                    if (isTrackingViewState) {
                        ((IStateManager)viewState).TrackViewState();
                    }
                }
                return viewState;
            }
        }

        bool IStateManager.IsTrackingViewState {
            get { return isTrackingViewState; }
        }

        void IStateManager.LoadViewState(object savedState) {
            // An array is read as the pairs SaveViewState writes: the key "this" restores the bag,
            // and any other key with non-null state asks CreateSubObject for a child to load it
            // into. Any other saved value is the bag's state saved without children.
            if (savedState is object[]) {
                Pair[] items = savedState as Pair[];
                string id;
                IStateManager sm;
                foreach (Pair item in items) {
                    if (item != null) {
                        id = (string)item.First;
                        if (id != null) {
                            if (id == "this") {
                                ((IStateManager)ViewState).LoadViewState(item.Second);
                            }
                            else if(item.Second != null){
                                sm = ((IStateObject)this).CreateSubObject(id);
                                if (sm != null) {
                                    sm.LoadViewState(item.Second);
                                }
                            }
                        }
                    }
                }
            }
            else {
                ((IStateManager)ViewState).LoadViewState(savedState);
            }
        }

        /// <summary>
        /// Returns the bag's state alone unless some child saves non-null state. Otherwise slot 0
        /// of a count+1 array holds ("this", bag state) when the bag has state, and children fill
        /// slots from 1 in key order.
        /// </summary>
        object IStateManager.SaveViewState() {
            object viewState = null;
            if (this.viewState != null) {
                viewState = ((IStateManager)this.viewState).SaveViewState();
            }
            int count = subObjects == null ? 0 : subObjects.Count;
            if (count > 0) {

                int realCount = 0;
                int i = 0;
                object objState;
                object[] retVal = null;
                IStateManager sm;

                foreach (string k in subObjects.Keys) {
                    sm = subObjects[k] as IStateManager;
                    if (sm != null) {
                        objState = sm.SaveViewState();
                        if (objState != null) {
                            if (retVal == null) {
                                retVal = new Pair[count + 1];
                                if (viewState != null) {
                                    retVal[0] = new Pair("this", viewState);
                                    realCount++;
                                }
                            }
                            retVal[++i] = new Pair(k, objState);
                            realCount++;
                        }
                    }
                }
                // i stays 0 when no child saved anything, and the result is then just the bag's
                // state, or null.
                if (i == 0) {
                    return viewState;
                }
                // Every slot is filled, so the array is returned without copying.
                if (realCount == count + 1) {
                    return retVal;
                }
                // Packs the filled slots. For example, with bag state and two children of which
                // one saves nothing, realCount is 2 against count+1 = 3, so slots 0 and 1 go into
                // a two-element array.
                object[] result = new Pair[realCount];
                for (int idx = 0, j = 0; j <= count; j++) {
                    if (idx >= realCount) break;
                    if (retVal[j] != null) {
                        result[idx++] = retVal[j];
                    }
                }

                return result;
            }
            return viewState;
        }

        void IStateManager.TrackViewState() {
            // Children and an existing bag are told to track even when EnableViewState is false; a
            // bag created later takes its tracking from isTrackingViewState.
            if(EnableViewState)
                isTrackingViewState = true;
            if (subObjects != null && subObjects.Count > 0) {
                foreach (IStateManager sm in subObjects.Values) {
                    sm.TrackViewState();
                }
            }
            if (viewState != null) {
                ((IStateManager)viewState).TrackViewState();
            }
        }

        /// <summary>
        /// Marks every current key dirty, so the next save includes values that were written before
        /// tracking began.
        /// </summary>
        internal void SetViewStateDirty() {
            ICollection Keys =  ViewState.Keys;

            foreach (string Key in Keys)
            {
                ViewState.SetItemDirty(Key, true);

            }
        }


		public override string ToString()
		{
			string str = String.Empty;

			// Empty for an object with no stored values; otherwise a resource text, which stays
			// empty if the resource is missing.
			if(!IsEmpty){
				try{
					str = SR.GetString("ToString_HasData");
				}catch(MissingManifestResourceException){}
			}

			return str;
		}

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public virtual bool IsEmpty
        {
            get { return !WebObjectBase.IsDataPossible(this); }
        }
    }

	/// <summary>
	/// Adds nothing to WebObjectBase beyond a public parameterless constructor.
	/// </summary>
	public class ClientEventsBase : WebObjectBase
	{
		public ClientEventsBase()
		{
		}
	}
}
