/*
 * Holds the buttons of one button group and persists them across postbacks through IStateManager,
 * treating buttons present at initialization as static and buttons added later as dynamic.
 * InitializeLifetime tags the static buttons with negative ParentTxn positions. SaveViewState then
 * writes a five-slot array of removals, a reorder mapping, static states, and the indices and
 * type-named states of dynamic buttons, and LoadViewState replays those slots in the same order.
 * The StateManager field is shared by both paths and by the CollectionBase hooks, which register
 * buttons inserted through List under a new Guid and report removals to it.
 */
using System;
using System.Security.Permissions;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Collections;
using System.Web.UI;
namespace Infragistics.WebUI.UltraWebToolbar
{
	[Serializable] 
	public class CheckItems : CollectionBase, IStateManager 
	{
		private object parent;
		private object savedState;
		private int preInitItemCount;
		/// <summary>
		/// Life stage given to added buttons whose own stage is Unknown; InitializeLifetime leaves
		/// it at PostInit.
		/// </summary>
		private InitLifecycle _il;

		#region Initialization & Public members
		internal CheckItems()
		{
			_il = InitLifecycle.Unknown;
			preInitItemCount = 0;
		}

		internal CheckItems(TBButtonGroup group)
		{
			_il = InitLifecycle.Unknown;
			preInitItemCount = 0;
			parent = group;
			// Only this constructor creates the StateManager that the state methods and hooks use.
			sm = new StateManager();
		}

		public int Index(TBarButton button)
		{
			return List.IndexOf(button);
		}
		public object Parent
		{
			get{return parent;}
		}
		
		/// <summary>
		/// Writes to InnerList, so OnInsert and OnInsertComplete do not run and no Guid is
		/// registered; the parent is set here instead.
		/// </summary>
		public TBarButton Add(TBarButton button) 
		{
			if (button.LifeStage == InitLifecycle.Unknown)
				button.InitializeLifetime((int)_il);
			// An unattached button records its append position, e.g. Count 3 gives ParentTxn 3.
			if (button.ParentTxn == TBObject.TXN_UNATTACHED)
				button.ParentTxn = Count;
			InnerList.Add(button);
			button.parent = this.Parent;
			return button;
		}

		public TBarButton Add(string text) 
		{
			TBarButton imgbut = new TBarButton();
			imgbut.TrackViewState();
			imgbut.Text = text;
			this.Add(imgbut);
			return imgbut;
		}

		public TBarButton Add(string text, string key) 
		{
			TBarButton imgbut = new TBarButton();
			imgbut.TrackViewState();
			imgbut.Text = text;
			imgbut.Key = key;
			this.Add(imgbut);
			return imgbut;
		}

		/// <summary>
		/// Linear scan returning the first button whose Key equals key, or null when none matches
		/// or the collection is empty.
		/// </summary>
		public TBarButton FromKeyButton(string key) 
		{
			int i = 0;
			int len = Count;
			while(i < len) 
			{
				object tmp = this[i];
				if (tmp is TBarButton) 
				{
					TBarButton butt = (TBarButton)tmp;
					if( butt.Key == key)
						return (TBarButton)List[i];
				}
				i++;
			}
			return null;
		}

		public void Remove(object btn)
		{
			// InnerList.Remove skips OnRemoveComplete, so the StateManager is not told of this
			// removal; a failed cast to TBObject is ignored.
			base.InnerList.Remove(btn);
			try
			{
				if (btn != null) 
					((TBObject)btn).parent = null;
			}
			catch (InvalidCastException){}
		}

		public void Insert(int index, TBarButton btn) 
		{
			if (btn.LifeStage ==InitLifecycle.Unknown)
				btn.InitializeLifetime((int)_il);
			if (btn.ParentTxn == TBObject.TXN_UNATTACHED)
				btn.ParentTxn = index+1;
			InnerList.Insert(index, btn);
			btn.parent = parent; 
		}

		private void CopyTo(TBarButton[] array, int index) 
		{
			if ((array != null)  && array.Length > index) 
				List.CopyTo(array, index);
		} 
 
		private int IndexOf(TBarButton obj) 
		{
			return List.IndexOf(obj);
		}

		// Gets the nth index in the innerlist that could also be considered to be the 
		// pre-initialized index of the given button.
		private int StaticIndexOf(TBarButton btn)
		{
			// Counts only items with negative ParentTxn; for [A(-1), D(4), B(-2)], B gives 1, and
			// D or an absent button gives -1.
			int i = 0;
			int h = 0;
			for (int len = List.Count; i < len; i++)
			{
				TBObject listObj = InnerList[i] as TBObject;
				if (null != listObj && listObj.ParentTxn < 0)
				{
					if (listObj == btn)
						return h;
					h++;
				}
			}
			return -1;
		}

		private bool Contains(TBarButton obj) 
		{
			return this.List.Contains(obj);
		}

		private void Remove(TBarButton obj) 
		{
			this.List.Remove(obj);
		}
	
		public TBarButton this[int index] 
		{
			get 
			{
				// Out-of-range indices yield null instead of throwing, and the setter ignores
				// assignments.
				if (index >= Count || index < 0)
					return null;
				return (TBarButton)List[index];
			}
			set {}
		}

		internal void setReferences(TBButtonGroup grp) 
		{
			parent = grp;
			for (int i=0; i<Count; i++) 
			{
				this[i].parent = Parent;
				// If several buttons are Selected, the last one in list order becomes the group's
				// SelectedButton.
				if (this[i].Selected)
					grp.SelectedButton = this[i];
			}
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetViewState()
		{
			savedState = null;
		}

		#endregion

		#region Dynamic pipeline - Load ViewState
		/// <summary>
		/// Stays null until LoadViewState or SaveViewState computes it; SaveViewState treats null
		/// as a sign that it must build the mapping itself.
		/// </summary>
		private int[]			pdsReorderList = null;
		/// <summary>
		/// Snapshot taken before static items are rearranged on load; registry indices point into
		/// it.
		/// </summary>
		private object[]		itemCollection = null;
		private StateManager	sm;

		[EditorBrowsable(EditorBrowsableState.Advanced)]
		internal void InitializeLifetime(int stage)
		{
			// The count of buttons present now sizes the reorder mapping in SaveViewState.
			preInitItemCount = Count;
			_il = (InitLifecycle)stage;
			for(int i=0; i<preInitItemCount; i++)
			{
				this[i].InitializeLifetime(stage);
				// Negated 1-based position, so the third button gets -3; StaticIndexOf and
				// SaveViewState depend on the sign and magnitude.
				this[i].ParentTxn = -1 * (i+1);
				this[i].TrackViewState();
			}
			_il = InitLifecycle.PostInit;
		}

		protected bool IsTrackingViewState;
		bool IStateManager.IsTrackingViewState
		{
			get { return IsTrackingViewState; }
		}

		void IStateManager.LoadViewState(object savedState)
		{
			IStateManager tm;

			if (null == savedState)
				return;
			object[] myState = savedState as object[];
			// Anything other than the five-slot array written by SaveViewState is ignored.
			if (myState == null || myState.Length != 5)
				return;

			// 1) Remove buttons based on removals record
			int[] rmList = myState[0] as int[];
			int i, length;
			// Removals go through List, so OnRemoveComplete reports each one; each index applies
			// to the list as left by the earlier removals.
			if (null != rmList)
				for (i = 0, length = rmList.Length; i < length; ++i)
					List.RemoveAt(rmList[i]);

			//2) Set PHT to dynamic proof IDs
			{
				int registryIndex = 0;
				TBarButton tBar;
				for (i = 0, length = this.Count; i < length; i++)
				{
					tBar = this[i];
					// Each button gets a fresh Guid registered with its position; if registration
					// throws InvalidOperationException, the position still advances.
					if (null != tBar)
					{
						try
						{
							tBar.ProofID = Guid.NewGuid();
							sm.PHT.Add(tBar.ProofID, registryIndex);
						}
						catch (InvalidOperationException){}
						registryIndex++;
					}
				}
			}
			
			int[] reorderList = myState[1] as int[];
			object[] staticStates = myState[2] as object[];

			//3) Put all viewstates back into their places
			if (null != staticStates)
				for (i = 0, length = staticStates.Length; i < length; ++i)
					if (null != staticStates[i])
					{
						// States are matched by position, so slot i goes to the item now at index
						// i.
						tm = InnerList[i] as IStateManager;
						if (null != tm)
						{
							tm.TrackViewState();
							tm.LoadViewState(staticStates[i]);
						}
					}
			
			//4) Rearrange static items
			Array temp;
			int j, arrayLength;
			itemCollection = (object[])InnerList.ToArray(typeof(object)); //registry ID is index into this array
			if (null != reorderList)
			{
				temp = InnerList.ToArray(typeof(object));
				for (i = 0, j = 0, length = temp.Length; i < length && j < staticStates.Length; ++i)
				{
					// reorderList[i] is the destination of item i, and -1 leaves it in place;
					// [A,B,C] with [2,0,1] becomes [B,C,A].
					arrayLength = reorderList[i];
					if (-1 != arrayLength)
						InnerList[arrayLength] = temp.GetValue(i);
				}
			}
			pdsReorderList = sm.GetRearrangementMapping(itemCollection);
			
			//5) Insert dynamic items into logic tree
			int[] order = myState[3] as int[];
			object[] dynamicStates = myState[4] as object[];
			TypeNameFactory tnf = new TypeNameFactory();
			// Dynamic buttons are recreated from collapsed type names and inserted through List at
			// their saved indices; those indices are ascending, so inserting in order restores
			// each position.
			if (null != order && null != dynamicStates)
				for (i = 0, length = order.Length; i < length; ++i)
				{
					Pair pair = (Pair)dynamicStates[i];
					tm = tnf.Expand(pair.First as string) as IStateManager;
					if(tm!=null)
					{
						tm.LoadViewState(pair.Second);
						TBObject o = tm as TBObject;
						if (null != o)
						{
							o.parent = Parent; 
							o.InitializeLifetime((int)InitLifecycle.FullInit);
						}
						List.Insert(order[i], tm);
					}
				}
		}

		void IStateManager.TrackViewState()
		{
			IsTrackingViewState=true;
			foreach (TBarButton item in InnerList)
				((IStateManager)item).TrackViewState();
		}

		object IStateManager.SaveViewState()
		{
			// Returns the cached result until ResetViewState clears it.
			if (null != savedState)
				return savedState;
			if (List.Count == 0 && sm.Removals.Length == 0)
				return null;

			// True when no mapping came from LoadViewState, in which case it is built below from
			// StaticIndexOf.
			bool staticOrder = null == pdsReorderList;
			ArrayList dynamicOrder = new ArrayList(Count);
			ArrayList dynamicStates = new ArrayList(Count);
			TypeNameFactory tnf = new TypeNameFactory();
			int i, length;
			TBarButton tBar;

			//1) Collect the states of dynamic items
			for (i = 0, length = Count; i < length; i++)
			{
				tBar = this[i];
				if (StateManager.IsDynamic(tBar))
				{
					dynamicStates.Add(new Pair(tnf.Collapse(tBar.GetType()), ((IStateManager)tBar).SaveViewState()));
					dynamicOrder.Add(i);
				}
			}

			if (null == itemCollection)
				itemCollection = (object[])InnerList.ToArray(typeof(object));

			//2) Collect the states and order of static items
			int reorderIndex = 0;
			string key;
			for (i = 0, length = itemCollection.Length; i < length; i++)
			{
				if (itemCollection[i] is TBarButton && Contains((TBarButton)itemCollection[i]))
				{
					tBar = (TBarButton)itemCollection[i];
					key = tBar.Key;
					// Key ends with its original value; the round trip only passes it through the
					// setter twice before the state is saved.
					tBar.Key = "Dirty!";
					tBar.Key = key;
					if (tBar.LifeStage == InitLifecycle.PreInit)
					{
						// Static state is placed at the 1-based tag minus one and clamped to the
						// list size: ParentTxn -3 goes to index 2, or to the end if fewer entries
						// exist.
						sm.StaticRehydrates.Insert(Math.Min(sm.StaticRehydrates.Count, Math.Abs(tBar.ParentTxn) - 1), ((IStateManager)tBar).SaveViewState());
						if (staticOrder)
						{
							// Sized to the static buttons left after removals, e.g. 4 pre-init
							// buttons and 1 removal give 3 slots.
							if (null == pdsReorderList)
								pdsReorderList = new int[preInitItemCount - sm.Removals.Length];
							pdsReorderList[reorderIndex] = StaticIndexOf(tBar);
							reorderIndex++;
						}
					}
				}
			}

			if (!staticOrder)
				pdsReorderList = sm.GetRearrangementMapping((object[])InnerList.ToArray(typeof(object)));

			// Slot order must match LoadViewState; the two dynamic slots stay null when no dynamic
			// buttons exist.
			object[] myState = new object[5];
			myState[0] = sm.Removals;
			myState[1] = pdsReorderList;
			myState[2] = sm.StaticRehydrates.ToArray(typeof(object)) as object[];
			if (dynamicOrder.Count > 0)
			{
				myState[3] = dynamicOrder.ToArray(typeof(int));
				myState[4] = dynamicStates.ToArray(typeof(object));
			}
			savedState = myState;
			return savedState;
		}

		protected override void OnInsert(int index, object arg)
		{
			if (arg is TBarButton)
			{
				TBarButton tober = arg as TBarButton;
				if (null != tober)
				{
					bool isPostback = false;
					if (null != tober.ToolBar && null != tober.ToolBar.Page)
						isPostback=tober.ToolBar.Page.IsPostBack;
					// Dynamic buttons, first requests and buttons attached after init are
					// registered with -1. A static button recreated on postback is moved to its
					// recorded position and registered with its negated 1-based index, e.g. index
					// 2 gives -3.
					if (StateManager.IsDynamic(tober) || !isPostback ||
						(tober.LifeStage==InitLifecycle.Unknown && this._il==InitLifecycle.PostInit))
					{
						tober.ProofID = Guid.NewGuid();
						this.sm.PHT.Add(tober.ProofID, -1);
					}
					else
					{
						this.sm.Move(tober, (int)tober.ParentTxn);
						tober.ProofID = Guid.NewGuid();
						this.sm.PHT.Add(tober.ProofID, -1 * (index+1));
					}
					((IStateManager)arg).TrackViewState();
				}
			}
		}

		protected override void OnInsertComplete(int index, object arg)
		{
			base.OnInsertComplete(index, arg);
			if (arg is TBObject)
				((TBObject)arg).parent = parent;
		}
		
		protected override void OnRemoveComplete(int index, object arg)
		{
			base.OnRemoveComplete(index, arg);
			if (arg is TBObject)
				this.sm.Remove(arg as TBObject);
		}

		protected override void OnClear() 
		{
			// Notifies the StateManager of every item, from last to first, before CollectionBase
			// empties the list.
			for (int i = this.Count - 1; i >= 0; i--) 
				this.sm.Remove(this[i]);
		}
		#endregion
	}
}
