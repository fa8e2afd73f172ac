using System;
using Infragistics.Shared;

namespace Infragistics.Win.UltraWinMaskedEdit
{
	/// <summary>
	/// A read-only collection of <see cref="DisplayCharBase"/>s.
	/// </summary>
	public class DisplayCharsCollection : SubObjectsCollectionBase
	{
		#region Member Variables

		/// <summary>
		/// Null when the collection was built without a section; prop-change notifications are then
		/// not forwarded.
		/// </summary>
		private SectionBase section = null;

		#endregion //Member Variables
        
		#region Constructor

		internal DisplayCharsCollection()
		{
		}

		internal DisplayCharsCollection(SectionBase section)
		{
			this.section = section;
		}

		#endregion Constructor

		#region Base class overrides

        #region InitialCapacity

		/// <summary>
		/// Returns the initial capacity of the collection.
		/// </summary>
		protected override int InitialCapacity
		{
			get
			{
				return 5;
			}
		}

		#endregion //InitialCapacity	
	
		#region IsReadOnly

		/// <summary>
		/// Returns true since this collection is ReadOnly.
		/// </summary>
		public override bool IsReadOnly
		{
			get
			{
				return true;
			}
		}

		#endregion //IsReadOnly

		#endregion //Base class overrides


		#region Add

		/// <summary>
		/// Every added char is subscribed to, so Clear must unsubscribe each one before emptying
		/// the list or the handlers stay attached to chars that are no longer held.
		/// </summary>
		internal void Add(DisplayCharBase displayChar)
		{
			this.InternalAdd(displayChar);
			displayChar.SubObjectPropChanged += this.SubObjectPropChangeHandler;
		}

		#endregion //Add	
    

		#region Indexer

		/// <summary>
		/// Returns the item at the specified position in the collection.
		/// </summary>
		public DisplayCharBase this[int index]
		{
			get
			{			
				return (DisplayCharBase)this.GetItem(index);
			}
		}

		#endregion // Indexer

		#region OnSubObjectPropChanged
		/// <summary>
		/// Called when a property has changed on one of the objects in the collection.
		/// </summary>
		/// <param name="info">Change info.</param>
		protected override void OnSubObjectPropChanged( PropChangeInfo info )
		{
			// Forwards the change through the owning section's DisplayChars rather than raising it
			// here, so listeners on the section see one DisplayChar change whichever char changed.
			if ( info.Source is DisplayCharBase && this.section != null )
				this.section.DisplayChars.NotifyPropChange( PropertyIds.DisplayChar );
		}
		#endregion //OnSubObjectPropChanged	

		#region Clear

		/// <summary>
		/// Unhooks the handlers first; InternalClear alone would drop the items but leave their
		/// events wired to this collection.
		/// </summary>
		internal void Clear()
		{
			for (int i = 0; i < this.Count; i++ )
			{
				this[i].SubObjectPropChanged -= this.SubObjectPropChangeHandler;
			}

			this.InternalClear();
		}

		#endregion //Clear
        
		#region OnDispose
        
		/// <summary>
		/// Overriden. Releases all resources used by the collection.
		/// </summary>
		protected override void OnDispose()
		{
			// Clear runs before base disposal so the per-item handlers are removed while the items
			// are still reachable through the indexer.
			this.Clear();
            
			// call base class
			//
			base.OnDispose();

		}

		#endregion //OnDispose

		#region InternalClone

		/// <summary>
		/// Each char is cloned against the new section and added through Add, so the copy
		/// subscribes to its own items and forwards changes to the new section, not this one.
		/// </summary>
		internal DisplayCharsCollection InternalClone(SectionBase section)
		{
			DisplayCharsCollection displayChars = new DisplayCharsCollection(section);

			for (int i = 0; i < this.Count; i++)
			{
				displayChars.Add(this[i].InternalClone(section));
			}

			return displayChars;
		}
		#endregion //InternalClone	

		#region CopyTo (MULTIPLATFORM)

		/// <summary>
		/// Copies the elements of a <see cref="DisplayCharBase"/> to an array.
		/// </summary>
		/// <param name="array"><see cref="DisplayCharBase"/> array that is the destination of the elements copied from <see cref="DisplayCharsCollection"/></param>
		/// <param name="arrayIndex">Index at which copying begins</param>
		public void CopyTo(DisplayCharBase[] array, int arrayIndex)
		{
			base.CopyTo(array, arrayIndex);
		}

		#endregion //CopyTo (MULTIPLATFORM)
	}
}
