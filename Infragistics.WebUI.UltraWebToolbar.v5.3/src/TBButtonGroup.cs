/*
 * Groups toolbar buttons so that only one of them is selected when selection goes through
 * SelectedButton: the setter clears every other button, and the getter returns the first selected
 * button. The group has three styles: default, selected and hover. Each is created only when its
 * property is first read. The Has* checks decide whether the Write* methods emit inline rules.
 * They also decide whether the class-name methods build a per-item name or fall back to the parent
 * toolbar's name. View state combines the base StateBag, the three styles and the button
 * collection in a five-slot array, and LoadViewState needs that same layout. Clone copies the
 * buttons, Key, Tag and styles into a new group.
 */
using System;
using System.Web.UI;
using System.ComponentModel;
using System.Web.UI.WebControls;
namespace Infragistics.WebUI.UltraWebToolbar
{
	/// <summary>
	/// Represents a single button group in the UltraWebToolbar.
	/// </summary>
	[Serializable()]
	public class TBButtonGroup : TBObject, System.Web.UI.IStateManager
	{
		#region Members
		/// <summary>
		/// The style fields stay null until their property getters run. The Has* checks read these
		/// fields without creating them, so an untouched style is neither rendered nor saved.
		/// </summary>
		private	Style defaultStyle;
		private Style selectedStyle; 
		private Style hoverStyle;
		/// <summary>
		/// Created in the constructor with this group as owner and exposed as Buttons. Clone,
		/// SelectedButton, view state and InitializeLifetime all go through it.
		/// </summary>
		internal CheckItems checkItems;
		private TBarButton button = new TBarButton("temp");
		#endregion Members

		#region Clone
		public object Clone()
		{
			// The new group gets its own empty button collection from the constructor, and copies
			// are added to it below.
			TBButtonGroup newbg = new TBButtonGroup();

			for(int i=0; i<this.checkItems.Count; i++)
			{
				// Each button is cloned before it is added, so the two groups never share button
				// instances, and the order stays the same.
				TBarButton newbt = (TBarButton) this.checkItems[i].Clone();
				newbg.checkItems.Add(newbt);
			}
			
			newbg.Key = this.Key;

            //-------------------------------------------------------------------------------------
			// Begin add for UWToolbar / Custom property support (clone)
			//-------------------------------------------------------------------------------------
			if(this.Tag is System.ICloneable)
			{
				// A Tag that implements ICloneable gets its own copy. Any other Tag, including
				// null, is shared by reference.
				newbg.Tag = (object)((System.ICloneable)this.Tag).Clone();
			}
			else
				newbg.Tag = this.Tag;
			//-------------------------------------------------------------------------------------
			// End add for UWToolbar / Custom property support (clone)
			//-------------------------------------------------------------------------------------


            if(this.DefaultStyle != null)
			{
				// The getter creates a style when none exists, so this test always passes. The
				// clone always receives three new styles holding the source's property values, and
				// the source's missing styles are created as a side effect.
				newbg.DefaultStyle = new Style();
				newbg.DefaultStyle.CopyFrom(this.DefaultStyle);
			}

			if(this.SelectedStyle != null)
			{
				newbg.SelectedStyle = new Style();
				newbg.SelectedStyle.CopyFrom(this.SelectedStyle);
			}
			
			if(this.HoverStyle != null)
			{
				newbg.HoverStyle = new Style();
				newbg.HoverStyle.CopyFrom(this.HoverStyle);
			}

			return newbg;
		}
		#endregion Clone

		/// <summary>
		/// Constructor. Sets props to default values.
		/// </summary>
		public TBButtonGroup()
		{
			// The collection is given this group as its owner before any other member can reach
			// it.
			checkItems = new CheckItems(this);
		}

		#region SelectedButton
		/// <summary>
		/// Gets/sets the selected <see cref="TBarButton"/> in 
		/// this group.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public TBarButton SelectedButton
		{
			get
			{
				// Scans in order and returns the first button whose Selected is true. Returns null
				// when no button is selected or the group is empty.
				for(int i=0; i<this.Buttons.Count; i++)
				{
					if(this.Buttons[ i ].Selected)
						return this.Buttons[ i ];
				}
				return null; 
			}

			set
			{
				// The current selection is read before the loop below changes any button.
				TBarButton selbtn = this.SelectedButton;
				for(int i=0; i<this.Buttons.Count; i++)
				{
					// Every button other than value is deselected, and the loop leaves value
					// untouched. Passing null therefore clears the whole group.
					if(this.Buttons[ i ] != value)
						this.Buttons[ i ].Selected = false;
				}
				
				// Example: buttons A and B with B selected. Setting A clears B and then selects A.
				// Setting B again clears A only, and B stays selected without being set again.
				if(value != null && value != selbtn)
				{
					value.Selected = true;
				}
			}
		}
		#endregion SelectedButton

		#region Buttons
		/// <summary>
		/// Gets the collection of <see cref="TBarButton"/> for this group.
		/// </summary>
		[PersistenceMode(PersistenceMode.InnerProperty)]
		[LocalizedCategory("LC_Data")]
		public CheckItems Buttons
		{
			get
			{
				return this.checkItems;
			}
		}
		#endregion Buttons

		#region Style properties

		#region DefaultStyle
		/// <summary>
		/// Gets/sets the default style of the button group's appearance.
		/// </summary>
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Content )]
		[PersistenceMode(PersistenceMode.InnerProperty)]
		[TypeConverter( typeof( System.ComponentModel.ExpandableObjectConverter ) )]
		[NotifyParentProperty(true)]
		[Editor("Infragistics.WebUI.Design.StyleEditor, Infragistics.WebUI.Design.v5.3, Version=5.3.20053.1057, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb",typeof(System.Drawing.Design.UITypeEditor))]
		[LocalizedDescription("LD_UltraWebToolbar_P_DefaultStyle")]
		[LocalizedCategory("LC_Appearance")]
		public Style DefaultStyle
		{
			get 
			{
				if(this.defaultStyle == null)
				{
					// If the group is already tracking view state, the new style starts tracking
					// at once so that later changes to it are saved.
					this.defaultStyle = new Style();
					if(((IStateManager)this).IsTrackingViewState)
					{
						((IStateManager)this.defaultStyle).TrackViewState();
					}
				}

				return this.defaultStyle; 
			}
			set
			{
				this.defaultStyle = value;
			}
		}
		#endregion DefaultStyle

		#region HoverStyle
		/// <summary>
		/// Gets/sets the style of the button group's appearance when the mouse is moused over it.
		/// </summary>
        [DesignerSerializationVisibility( DesignerSerializationVisibility.Content )]
		[PersistenceMode(PersistenceMode.InnerProperty)]
		[TypeConverter( typeof( System.ComponentModel.ExpandableObjectConverter ) )]
		[NotifyParentProperty(true)]
		[Editor("Infragistics.WebUI.Design.StyleEditor, Infragistics.WebUI.Design.v5.3, Version=5.3.20053.1057, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb",typeof(System.Drawing.Design.UITypeEditor))]
		[LocalizedDescription("LD_UltraWebToolbar_P_HoverStyle")]
		[LocalizedCategory("LC_Appearance")]
		public Style HoverStyle
		{
			get 
			{
				if(this.hoverStyle == null)
				{
					// Same lazy creation and tracking as DefaultStyle.
					this.hoverStyle = new Style();
					if(((IStateManager)this).IsTrackingViewState)
					{
						((IStateManager)this.hoverStyle).TrackViewState();
					}
				}

				return this.hoverStyle; 
			}
			set
			{
				this.hoverStyle = value;
			}
		}
		#endregion HoverStyle

		#region SelectedStyle
		/// <summary>
		/// Gets/sets the style of the button group if it represents the selected style.
		/// </summary>
        [DesignerSerializationVisibility( DesignerSerializationVisibility.Content )]
		[PersistenceMode(PersistenceMode.InnerProperty)]
		[TypeConverter( typeof( System.ComponentModel.ExpandableObjectConverter ) )]
		[NotifyParentProperty(true)]
		[Editor("Infragistics.WebUI.Design.StyleEditor, Infragistics.WebUI.Design.v5.3, Version=5.3.20053.1057, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb",typeof(System.Drawing.Design.UITypeEditor))]
		[LocalizedDescription("LD_UltraWebToolbar_P_SelectedStyle")]
		[LocalizedCategory("LC_Appearance")]
		public Style SelectedStyle
		{
			get 
			{
				if(this.selectedStyle == null)
				{
					// Same lazy creation and tracking as DefaultStyle.
					this.selectedStyle = new Style();
					if(((IStateManager)this).IsTrackingViewState)
					{
						((IStateManager)this.selectedStyle).TrackViewState();
					}
				}

				return this.selectedStyle; 
			}
			set
			{
				this.selectedStyle = value;
			}
		}
		#endregion SelectedStyle

		#region HasDefaultStyle
		protected internal override bool HasDefaultStyle
		{
			get
			{
				// A style counts only if it exists and either has some property set or names a
				// non-empty CSS class. Reading this check never creates the style.
				if(this.defaultStyle != null && ( ! defaultStyle.IsEmpty()  || (this.defaultStyle.CssClass != null && this.defaultStyle.CssClass.Length > 0)  ) )
					return true;

				return false;
			}
		}
		#endregion HasDefaultStyle

		#region HasHoverStyle
		protected internal override bool HasHoverStyle
		{
			get
			{
				if(this.hoverStyle != null && ( ! hoverStyle.IsEmpty() || (this.hoverStyle.CssClass != null && this.hoverStyle.CssClass.Length > 0) ) )
					return true;

				return false;
			}
		}
		#endregion HasHoverStyle

		#region HasSelectedStyle
		protected internal override bool HasSelectedStyle
		{
			get
			{
				if(this.selectedStyle != null && ( ! selectedStyle.IsEmpty() || (this.selectedStyle.CssClass != null && this.selectedStyle.CssClass.Length > 0) ) )
					return true;

				return false;
			}
		}
		#endregion HasSelectedStyle

		#region WriteDefaultStyle
		protected internal override string WriteDefaultStyle(ToolBarRendererBase renderer, string newline)
		{
			string ImageDirectory;

			//get url of cascade style sheet directories where style images are located
			ImageDirectory = Infragistics.WebUI.Shared.Util.ClientScript.ResolveImageDirectory( ToolBar.rp.ImageDirectory, ToolBar );

			if (this.HasDefaultStyle == true)
			{
				// A style that names a CssClass produces no inline rule text here. Only
				// property-based styles are written, using the resolved image directory.
				if(this.DefaultStyle.CssClass == null || this.DefaultStyle.CssClass.Length <= 0)
					return renderer.writeStyles(this.DefaultStyle, newline, ImageDirectory);
			}

			// Empty when there is no default style or when the style relies on a CSS class.
			return "";
		}
		#endregion WriteDefaultStyle

		#region WriteSelectedStyle
		protected internal override string WriteSelectedStyle(ToolBarRendererBase renderer, string newline)
		{
			string ImageDirectory;

			//get url of cascade style sheet directories where style images are located
			ImageDirectory = Infragistics.WebUI.Shared.Util.ClientScript.ResolveImageDirectory( ToolBar.rp.ImageDirectory, ToolBar );

			if (this.HasSelectedStyle == true)
			{
				if(this.SelectedStyle.CssClass == null || this.SelectedStyle.CssClass.Length <= 0)
					return  renderer.writeStyles(this.SelectedStyle, newline, ImageDirectory);
			}
			return "";
		}
		#endregion WriteSelectedStyle

		#region WriteHoverStyle
		protected internal override string WriteHoverStyle(ToolBarRendererBase renderer, string newline)
		{
			string ImageDirectory;

			//get url of cascade style sheet directories where style images are located
			ImageDirectory = Infragistics.WebUI.Shared.Util.ClientScript.ResolveImageDirectory( ToolBar.rp.ImageDirectory, ToolBar );

			if (this.HasHoverStyle == true)
			{
				if(this.HoverStyle.CssClass == null || this.HoverStyle.CssClass.Length <= 0)
					return  renderer.writeStyles(this.HoverStyle, newline, ImageDirectory);
			}
			return "";
		}
		#endregion WriteHoverStyle

		#region GetDefStyleClsName
		protected internal override string GetDefStyleClsName()
		{
			// The cast requires Parent to be the UltraWebToolbar.
			UltraWebToolbar parent = (UltraWebToolbar)this.Parent;

			if(HasDefaultStyle)
			{
				// Example: ClientID "Toolbar1" and item index 3 give "Toolbar13def". The index
				// comes from the toolbar's Items collection, so the name follows the group's
				// position. A CssClass on the style is not used here.
				return parent.ClientID + parent.Items.Index( ((TBObject)this) ).ToString() + "def";
			}
			
			// Without its own default style, the group uses the toolbar's class name.
			return parent.GetDefStyleClsName();
		}
		#endregion GetDefStyleClsName

		#region GetHovStyleClsName
		protected internal override string GetHovStyleClsName()
		{
			UltraWebToolbar parent = (UltraWebToolbar)this.Parent;

			if(HasHoverStyle)
			{
				// Same naming scheme as the default style, with the suffix "hov".
				return parent.ClientID + parent.Items.Index( ((TBObject)this) ).ToString() + "hov";
			}
			
			return parent.GetHovStyleClsName();
		}
		#endregion GetHovStyleClsName

		#region GetSelStyleClsName
		
		protected internal override string GetSelStyleClsName()
		{
			UltraWebToolbar parent = (UltraWebToolbar)this.Parent;

			if(HasSelectedStyle)
			{
				// Same naming scheme as the default style, with the suffix "sel".
				return parent.ClientID + parent.Items.Index( ((TBObject)this) ).ToString() + "sel";
			}
			
			return parent.GetSelStyleClsName();
		}
		#endregion GetSelStyleClsName

		#region ToString
		public override string ToString()
		{
			return "TBButtonGroup";
		}
		#endregion ToString

		#endregion Style properties

		#region InitializeLifetime
		/// <summary>
		/// *Friend implementation. Moved here to privatize in V2.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected internal override void InitializeLifetime(int stage)
		{
			// Base stage handling runs first, and then the same stage is passed down to every
			// button through the collection.
			base.InitializeLifetime(stage);
			this.Buttons.InitializeLifetime(stage);
		}
		#endregion InitializeLifetime

		#region IStateManager.LoadViewState
		void IStateManager.LoadViewState(object savedState)
		{
			object[] pair = null;
			object baseState = null;

			if (savedState != null)
			{
				pair = (object[]) savedState;
				// The saved state must be the five-slot array built by SaveViewState. Any other
				// length is rejected.
				if (pair.Length != 5)
					throw new ArgumentException(SR.GetString("LE_V2_Exception_3"));

				// Slot 0 holds the StateBag state. Slots 1 to 4 are the default style, selected
				// style, hover style and buttons, in the same order SaveViewState writes them.
				baseState = pair[0];
			}

			// Track the StateBag so changes are persisted to ViewState
			if (!this.stateObj.IsTracking)
				this.stateObj.Track();

			// Give the StateBag our base state
			IStateManager sb = this.stateObj.GetStateBag();
			// When savedState is null, the bag receives null base state and every sub-state step
			// below is skipped.
			if (sb != null)
				sb.LoadViewState(baseState);

			// Load up the sub-state - this is just easier than dealing with everything through
			// the StateBag
			if (pair != null && pair[1] != null )
			{
				((IStateManager)this.DefaultStyle).LoadViewState(pair[1]);
			}
			// Reading a style property here creates that style if it is missing, so loaded state
			// always has a target.
			if (pair != null && pair[2] != null )
			{
				((IStateManager)this.SelectedStyle).LoadViewState(pair[2]);
			}
			if (pair != null && pair[3] != null )
			{
				((IStateManager)this.HoverStyle).LoadViewState(pair[3]);
			}
			// Button state is handed to the collection created in the constructor.
			if (pair != null && pair[4] != null  )
			{
				((IStateManager)this.Buttons).LoadViewState(pair[4]);
			}
		}
		#endregion IStateManager.LoadViewState

		#region IStateManager.SaveViewState
		object IStateManager.SaveViewState()
		{
			object[] state = null;
			object baseState = null;
			object defaultStyleState = null;
			object selectedStyleState = null;
			object hoverStyleState = null;
			object buttons = null; 
			

			// Save current StateBag to ViewState
			baseState = this.SaveViewState();

			// Save sub-states into a collection
			if(this.HasDefaultStyle)
				defaultStyleState = ((IStateManager)this.DefaultStyle).SaveViewState();
			// A style is saved only when its Has* check passes. An empty or never-created style
			// leaves its slot null and is not created by saving.
			if(this.HasSelectedStyle)
				selectedStyleState = ((IStateManager)this.SelectedStyle).SaveViewState();
			if(this.HasHoverStyle)
				hoverStyleState = ((IStateManager)this.HoverStyle).SaveViewState();
			// Button state is always requested. Whether it is null is up to the collection.
			buttons = ((IStateManager)this.checkItems).SaveViewState();
			

			// If there is something to save, build the 5-pair object array that will contain
			// our basic state and the sub-states
			if (baseState != null || defaultStyleState != null || hoverStyleState != null || selectedStyleState != null || buttons != null)
			{
				// Any non-null part produces the full five-slot array, with null in each unused
				// slot.
				state = new object[5];
				state[0] = baseState;
				state[1] = defaultStyleState;
				state[2] = selectedStyleState;
				state[3] = hoverStyleState;
				state[4] = buttons;
				return state;
			}

			// Null when nothing at all needs saving. LoadViewState accepts null and loads the bag
			// with null base state.
			return null;
		}
		#endregion IStateManager.SaveViewState

		#region IStateManager.TrackViewState
		/// <summary>
		/// Reading the three style properties creates any missing style. After this call, every
		/// style and the button collection are tracking.
		/// </summary>
		void IStateManager.TrackViewState()
		{
			// Track current StateBag, which tracks itself (i.e. which props have been set)
			this.TrackViewState();

			// Track sub-states
			((IStateManager)this.DefaultStyle).TrackViewState();
			((IStateManager)this.SelectedStyle).TrackViewState();
			((IStateManager)this.HoverStyle).TrackViewState();
			((IStateManager)this.checkItems).TrackViewState();
		}
		#endregion IStateManager.TrackViewState

		#region IStateManager.IsTrackingViewState
		bool IStateManager.IsTrackingViewState
		{
			get
			{
				return this.IsTrackingViewState;
			}
		}
		#endregion IStateManager.IsTrackingViewState

		//IE: 59966
		/// <summary>
		/// This is used to setup parent reference after binary deserialization, specificaly for the button items in <see cref="checkItems"/> Item.
		/// </summary>
		internal void setReferences()
		{
			// Hands this group to the collection so that each button's owner link can be set
			// again.
			this.Buttons.setReferences(this); 
		}
	}
}
