using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing.Design;
using System.Web.UI;
using System.Web.UI.WebControls;

using Infragistics.WebUI.Shared;


namespace Infragistics.WebUI.UltraWebToolbar
{
	/// <summary>
	/// Represents a control in a <see cref="UltraWebToolbar"/>.
	/// </summary>
    /// <remarks>
    /// You can declare a server control to be used as a child of a tag in the toolbar.
    /// These child controls act as separate items of the toolbar.
    /// </remarks>
	[ Serializable(), ParseChildren(true, "Children"), ToolboxItem(false), PersistChildren(false), ControlBuilderAttribute(typeof(MySubObjectBuilder)) ]
	public class TBCustom : Control, IKeyedObject, ICloneable, IStateManager
	{
		#region Members

		//IE: 59966 [67159]
		private Infragistics.WebUI.Shared.KeyedObjectCollectionBase primaryCollection = null; 

		#endregion Members

		#region PDT

		// Tracks whether a member was added/exposed to allow certain state-based member
		// to be applied during serialization.
		private int			parentTxn;

		// Holds the value of a unique identifier to prove the object was appended to
		// its parent collection. Management occurs at the collection property level.
		private System.Guid	proofID;
		#endregion PDT

		#region Construct/Destruct
		/// <summary>
		/// Creates an empty custom item.
		/// </summary>
		public TBCustom()
		{
			// A new item starts in the unknown lifetime stage, with no transaction and no proof ID
			// until a collection assigns them.
			this.il = InitLifecycle.Unknown;
			this.parentTxn = TBObject.TXN_UNATTACHED;
			this.proofID = Guid.Empty;
		}

		/// <summary>
		/// Associates a control with the TBCustom item.
		/// </summary>
		public TBCustom(Control custom)
		{
			// The given control becomes the only child, and it renders as this toolbar item.
			Controls.Add(custom);

			this.il = InitLifecycle.Unknown;
			this.parentTxn = TBObject.TXN_UNATTACHED;
			this.proofID = Guid.Empty;
		}

		#endregion Construct/Destruct

		#region Clone

		/// <summary>
		/// *Interface implementation. Returns a new plain object.
		/// </summary>
		public object Clone()
		{
			// This does not copy the item. It returns an unrelated plain object.
			return new object();
		}
		#endregion Clone

		#region IKeyedObject

		#region Key

		/// <summary>
		/// *Interface implementation. Gets/sets the string which uniquely identifies
		/// the object in collections.
		/// </summary>
		public virtual string Key
		{
			get 
			{
				object o = ViewState["Key"];
				return (o != null) ? (string)o : null;
			}
			set 
			{
				ViewState["Key"] = value;
			}
		}

		#endregion Key

		#region OnRemovedFromCollection

		protected virtual void OnRemovedFromCollection( Infragistics.WebUI.Shared.KeyedObjectCollectionBase primaryCollection )
		{
			// The reference is cleared only when it is the collection that owns this item; removal
			// from any other collection leaves it in place.
			if ( this.primaryCollection == primaryCollection )
				this.primaryCollection = null; 
		}

		#endregion OnRemovedFromCollection 

		#region OnAddedToCollection

		protected virtual void OnAddedToCollection( Infragistics.WebUI.Shared.KeyedObjectCollectionBase primaryCollection )
		{
			//IE: 59966 [67159]
			if ( this.primaryCollection == null )
				this.primaryCollection = primaryCollection; 
		}
		#endregion OnAddedToCollection

		#region Explicit Interface Implementation 

		void IKeyedObject.OnAddedToCollection( Infragistics.WebUI.Shared.KeyedObjectCollectionBase primaryCollection )
		{
			this.OnAddedToCollection(primaryCollection); 
		} 
		void IKeyedObject.OnRemovedFromCollection( Infragistics.WebUI.Shared.KeyedObjectCollectionBase primaryCollection )
		{
			this.OnRemovedFromCollection(primaryCollection); 
		}

		#endregion Explicit Interface Implementation 

		#endregion

		#region PDT Public Properties

		#region Tag

		[TypeConverter(typeof(TagConverter))]
		public object Tag
		{
			get 
			{
				return ViewState["Tag"];
			}
			set 
			{
				ViewState["Tag"] = value;
			}
		}

		#endregion Tag

		#region Width
		
		public Unit Width
		{
			get 
			{
				object o = ViewState["Width"];
				return (o != null) ? (Unit)o : Unit.Empty;
			}
			set 
			{
				ViewState["Width"] = value;
			}
		}
		#endregion Width

		#region ToString

		/// <summary>
		/// *Friend overloaded. Determines object's textual representation and indicates
		/// "Custom Control" enumeration value.
		/// </summary>
		public override string ToString()
		{
			return "Custom Control";
		}

		#endregion ToString

		#region Children
		[
		PersistenceMode(PersistenceMode.InnerDefaultProperty),
		Browsable(false),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Content)
		]
		public ControlCollection Children
		{
			get
			{
				return this.Controls;
			}
		}

		/// <summary>
		/// Called by the ASP.NET page framework to add parsed children literally
		/// to this object. 
		/// </summary>
		/// <param name="o">true if literal content was supplied - should not be used when children defined</param>
		protected override void AddParsedSubObject(object o)
		{
            // Literal markup text between child tags is dropped, so only real server controls
            // become children.
            if (o is System.Web.UI.LiteralControl)
                return;

			base.AddParsedSubObject(o);
		}
		#endregion Children

		#endregion

		#region SetDirty

		/// <summary>
		/// Every key now in ViewState is marked dirty, so it is saved in full even if it did not
		/// change after tracking began.
		/// </summary>
		internal void SetDirty()
		{
			System.Collections.ICollection keys = this.ViewState.Keys;

			foreach ( string key in keys )
				this.ViewState.SetItemDirty(key, true); 
		}

		#endregion SetDirty

		#region IStateManager Overrides, etc.

		// The standard IStateManager members aren't virtual, so they are implemented explicitly
		// here and forward to the base class behavior.
		void IStateManager.TrackViewState()
		{
			base.TrackViewState();
		}
		bool IStateManager.IsTrackingViewState
		{
			get
			{
				return this.IsTrackingViewState;
			}
		}

		void IStateManager.LoadViewState( object savedState )
		{
			base.LoadViewState (savedState);
		}
		object IStateManager.SaveViewState()
		{
			return base.SaveViewState();
		}
		internal InitLifecycle LifeStage
		{
			get 
			{
				return this.il;
			}
		}
		internal int ParentTxn
		{
			get
			{
				return this.parentTxn;
			}
			set
			{
				this.parentTxn = value;
			}
		}
		internal Guid ProofID
		{
			get
			{
				return this.proofID;
			}
			set
			{
				// A proof ID can be set only once. A second assignment means the same instance was
				// added twice, and that throws.
				if (this.proofID == Guid.Empty)
					this.proofID = value;
				else
					throw new InvalidOperationException("Attempt to add a duplicate object " +
						"reference to the collection was refused.  Object reference is already a " +
						"member of this collection; clone the object instead if this was intended.");
			}
		}

        #region Private
        private InitLifecycle il; 
        private bool _ilSetFlag;
       
        #endregion Private

        /// <summary>
		/// *Friend implementation. Moved here to privatize in V2.
		/// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
		protected internal virtual void InitializeLifetime( int stage )
		{
			// The int is cast to InitLifecycle without a range check, so callers must pass a
			// defined stage value.
			this.il = (InitLifecycle)stage;
		}
		#endregion IStateManager Overrides, etc.
	}
}
