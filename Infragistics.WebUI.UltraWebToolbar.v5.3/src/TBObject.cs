/*
 * Provides the shared base for toolbar items and button groups, keeping properties like Key, the
 * simple Tag values and the selected flag in a per-object state dictionary that is saved to and
 * loaded from ASP.NET view state. Rendering calls WriteStyles, which walks a group's buttons first
 * and then wraps each style that a derived class reports into a CSS class block named by the
 * matching Get*StyleClsName override. The parent field links an item to its toolbar or to a button
 * group, and ID, ToolBar, Clone and LoadViewState all follow that link. State tracking starts in
 * InitializeLifetime or TrackViewState, and SaveViewState and LoadViewState rely on the dictionary
 * being tracked. ProofID refuses a second assignment outside design mode so one instance cannot
 * join a collection twice.
 */
namespace Infragistics.WebUI.UltraWebToolbar
{	
	using System;
    using System.Runtime.Remoting;
    using System.Collections;
    using System.ComponentModel;
    using System.ComponentModel.Design.Serialization;
    using Infragistics.WebUI.Shared;
    using System.Web.UI;


	/// <summary>
	/// ToolBar Object, base for all objects of ToolBar
	/// </summary>
	[Serializable()]
	public abstract class TBObject : 
        KeyedObjectBase,
        ICloneable
	{		
		/// <summary>
		/// Themed attribute ID: 'TabIndex'
		/// </summary>
        internal const string TabIndexID = "A";
        
        /// <summary>
		/// Themed attribute ID: 'AccessKey'
		/// </summary>
        internal const string AccessKeyID = "B";

        /// <summary>
        /// Indicates the selected/deselected state of a TBarButton object
        /// </summary>
        internal const string SelectedID = "C";

        /// <summary>
        /// <see cref="TBObject.parentTxn"/> value for an unattached TBO
        /// </summary>
        internal const int TXN_UNATTACHED = 0;

        /// <summary>
        /// Reference to parent element (group or toolbar).
        /// </summary>
		internal object		        parent;

        /// <summary>
        /// Holds Tag values that are neither strings nor Int32; these stay only in memory and are
        /// not written to view state.
        /// </summary>
        private object              tag;                                   // Object to store user's information
        /// <summary>
        /// Compared against TXN_UNATTACHED, the value the constructor assigns while the object has
        /// no parent.
        /// </summary>
        private int                 parentTxn;
        /// <summary>
        /// Guid.Empty means no ProofID has been assigned yet; see the ProofID setter for how a
        /// second assignment is handled.
        /// </summary>
        private System.Guid         proofID;
        internal PostChange         postChangeState = PostChange.None;
        
        /// <summary>
        /// Custom view state storage to enable the use of Save/LoadViewState methods from Toolbar and/or Toolbar item classes.
        /// </summary>
        protected IStatefulDictionary stateObj;
        /// <summary>
        /// Lifecycle stage last passed to InitializeLifetime; its default value blocks
        /// IsTrackingViewState from starting tracking.
        /// </summary>
        private InitLifecycle il;
        private bool _ilSetFlag;		
		#region Constructor
		/// <summary>
		/// Constructor
		/// </summary>
		public TBObject()
		{
            // Starts detached and without a proof ID, so the first ProofID assignment is always
            // accepted.
            this.parentTxn = TXN_UNATTACHED;
            this.proofID = System.Guid.Empty;
            this.stateObj = StatefulDictionary.Create();            
		}
		#endregion //Constructor
		#region Base Class Overrides

		#region Key
		/// <summary>
		/// Collection object's Key
		/// </summary>
		[NotifyParentProperty(true)]		
		[LocalizedDescription("LD_UltraWebToolbar_P_Key")]
		[LocalizedCategory("LC_Data")]		
		[DefaultValue(null)]
		public override string Key
		{
			get
			{
				// Kept in the state dictionary rather than a field so the key is saved and
				// restored with view state; an unset key reads as null.
				object savedKey = this.ViewState[ "Key" ];
				return savedKey == null ? null : (string)savedKey;
			}
			set
			{                
                this.ViewState[ "Key" ] = value;
			}
        }
		#endregion //Key

        #region GetDefStyleClsName

        /// <summary>
        /// The base returns an empty name; a derived class that reports HasDefaultStyle should
        /// override this, because WriteStyles uses the result as the CSS class selector.
        /// </summary>
        protected internal virtual string GetDefStyleClsName()
        {
            return String.Empty;
        }
        #endregion //GetDefStyleClsName

        #region GetSelStyleClsName

        protected internal virtual string GetSelStyleClsName()
        {
            return String.Empty;
        }
        #endregion //GetSelStyleClsName

        #region GetHovStyleClsName

        protected internal virtual string GetHovStyleClsName()
        {
            return String.Empty;
        }
        #endregion //GetHovStyleClsName

        #region WriteStyles
        /// <summary>
        /// Buttons of a group are written before the group's own blocks, so the result holds every
        /// button's CSS followed by the group's. Each block appears only when its Has*Style flag is
        /// true and its Write*Style text is non-empty; for a class name "b1" and style text
        /// "color:red;" the block is ".b1\n{\ncolor:red;}\n". Blocks come in the order default,
        /// hover, selected.
        /// </summary>
        protected internal virtual string  WriteStyles(ToolBarRendererBase renderer, string newline)
        {
            System.Text.StringBuilder sb = new System.Text.StringBuilder();
            
            if (this is TBButtonGroup)
                for(int i = 0; i < ((TBButtonGroup)this).Buttons.Count; i++)
                    sb.Append( ((TBButtonGroup)this).Buttons[i].WriteStyles(renderer, newline));

            if (this.HasDefaultStyle)
            {
                string stl = this.WriteDefaultStyle(renderer, newline);
                if (stl != null && stl.Length > 0)
                {
                    sb.Append("." + this.GetDefStyleClsName() + "\n");
                    sb.Append("{\n");
                    sb.Append(stl);
                    sb.Append("}\n");
                }
            }
            if (this.HasHoverStyle)
            {
                string stl = this.WriteHoverStyle(renderer, newline);
                if (stl != null && stl.Length > 0)
                {
                    sb.Append("." + this.GetHovStyleClsName() + "\n");
                    sb.Append("{\n");
                    sb.Append(stl);
                    sb.Append("}\n");
                }
            }

            if (this.HasSelectedStyle)
            {
                string stl = this.WriteSelectedStyle(renderer, newline);
                if (stl != null && stl.Length > 0)
                {
                    sb.Append("." + this.GetSelStyleClsName() + "\n");
                    sb.Append("{\n");
                    sb.Append(stl);
                    sb.Append("}\n");
                }
            }
            return sb.ToString();
        }
        #endregion //WriteStyles

        #region WriteDefaultStyle
        /// <summary>
        /// Returns the CSS declarations placed inside the default-style block; WriteStyles skips
        /// the block when this is null or empty.
        /// </summary>
        protected internal abstract string WriteDefaultStyle(ToolBarRendererBase renderer, string newline);
        #endregion //WriteDefaultStyle

        #region WriteSelectedStyle
        protected internal abstract string WriteSelectedStyle(ToolBarRendererBase renderer, string newline);
        #endregion //WriteSelectedStyle

        #region WriteHoverStyle
        protected internal abstract string WriteHoverStyle(ToolBarRendererBase renderer, string newline);
        #endregion //WriteHoverStyle

        #region HasSelectedStyle

        /// <summary>
        /// False in the base, so WriteStyles emits no selected block unless a derived class
        /// overrides this.
        /// </summary>
        protected internal virtual bool HasSelectedStyle
        {
            get { return false; }
        }
        #endregion //HasSelectedStyle

        #region HasHoverStyle
        protected internal virtual bool HasHoverStyle
        {
            get { return false; }
        }
        #endregion //HasHoverStyle

        #region HasDefaultStyle
        protected internal virtual bool HasDefaultStyle
        {
            get { return false; }
        }
        #endregion //HasDefaultStyle

        #region HasDefaultImage
        protected internal virtual bool HasDefaultImage
        {
            get { return false; }
        }
        #endregion //HasDefaultImage

        #region HasSelectedImage
        protected internal virtual bool HasSelectedImage
        {
            get { return false; }
        }
        #endregion //HasSelectedImage

        #region HasHoverImage
        protected internal virtual bool HasHoverImage
        {
            get { return false; }
        }
        #endregion //HasHoverImage

        #region GetHoverImage
        /// <summary>
        /// The base reports no images; the empty strings pair with the Has*Image flags returning
        /// false.
        /// </summary>
        protected internal virtual string GetHoverImage()
        {
            return "";
        }
        #endregion //GetHoverImage

        #region GetDefaultImage
        protected internal virtual string GetDefaultImage()
        {
            return "";
        }
        #endregion //GetDefaultImage

        #region GetSelectedImage
        protected internal virtual string GetSelectedImage()
        {
            return "";
        }
        #endregion //GetSelectedImage

        #region Clone
        /// <summary>
		/// Clone object
		/// </summary>
		/// <returns>Cloned object</returns>
		public object Clone()
		{
			// The new instance is chosen by the runtime type of this object; only Key and Tag are
			// copied here.
			TBObject obj = null;
			if(this is ITBarButton)
			{
                TBarButton butt = null;
                // Buttons come from the toolbar's button factory so a custom button type is kept;
                // when the object has no toolbar, ToolBar is null and the call throws
                // NullReferenceException, so a plain TBarButton is made instead.
                try
                {
                    ITBarButton b = ((IButtonFactory)this.ToolBar).Create();
                    butt = b.Button;
                }
                catch (NullReferenceException)
                {
                    butt = new TBarButton();
                }
				obj = butt;
			}
			else if(this is TBButtonGroup)
				obj = new TBButtonGroup();
            else if (this is TBLabel)
                obj = new TBLabel();
            else if (this is TBSeparator)
                obj = new TBSeparator();
            else if (this is TBTextBox)
                obj = new TBTextBox();

			obj.Key = this.Key;

			// A cloneable Tag is cloned so the copy does not share it; any other Tag is shared by
			// reference.
			if(this.Tag is ICloneable)
				obj.Tag = ((ICloneable)this.Tag).Clone();
			else
				obj.Tag = this.Tag;

			return obj;
		}
		#endregion //Clone

		#endregion //Base Class Overrides
		#region Public properties

        #region ID
		/// <summary>
		/// Returns string unique ID
		/// </summary>
        [ DesignerSerializationVisibility ( DesignerSerializationVisibility.Hidden ) ]
		[ Browsable ( false ) ]
		public string ID
		{
			get
			{
				// Builds an index-based ID, e.g. the button at index 0 of a group at toolbar index
				// 2 gets "Group_2_0", and a top-level item at index 3 gets "Item_3", so moving
				// items changes their IDs.
				if(this.Parent is TBButtonGroup)
				{
					TBButtonGroup group = (TBButtonGroup)this.Parent;
					UltraWebToolbar toolBar = (UltraWebToolbar)group.Parent;
                    return "Group_" + toolBar.Items.Index(group) + "_" + group.Buttons.Index((TBarButton)this);					
				}
				else
				{
					UltraWebToolbar toolBar = (UltraWebToolbar)this.Parent;
					return "Item_" + toolBar.Items.Index(this);
				}
			}
		}
		#endregion //ID

		#region Parent
        [ DesignerSerializationVisibility ( DesignerSerializationVisibility.Hidden ) ]
		[ Browsable ( false ) ]
        public object Parent
		{
			get
			{
				return this.parent;
			}
		}
		#endregion //Parent

		#region ToolBar
        [ DesignerSerializationVisibility ( DesignerSerializationVisibility.Hidden ) ]
		[ Browsable ( false ) ]
		public UltraWebToolbar ToolBar
		{
			// Goes through a group to reach the toolbar; for an object with no parent the cast of
			// null yields null, which TBFocusable.TabIndex0 and Clone rely on.
			get
			{
				if(this.Parent is TBButtonGroup)
				{
					TBButtonGroup group = (TBButtonGroup)this.Parent;
                    UltraWebToolbar toolBar = (UltraWebToolbar)group.Parent;
					return toolBar;
				}
				else
				{
					UltraWebToolbar toolBar = (UltraWebToolbar)this.Parent;
					return toolBar;
				}
			}
		} 
		#endregion //ToolBar

		#region Tag
		/// <summary>
		/// Object to store custom user's information
		/// </summary>
		[TypeConverter(typeof(TagConverter))]
		[LocalizedDescription("LD_UltraWebToolbar_P_Tag")]
		[LocalizedCategory("LC_Data")]
		public object Tag
		{
            // The in-memory field wins over the view-state copy when both are present.
            get
            {
                if (this.tag != null) return this.tag;
                return this.ViewState[ "Tag" ];
            }
            set
            {
                // Only strings and Int32 values go into the state dictionary and so survive
                // postbacks; other objects are held in the field only.
                if (value is string || value is Int32)
                    this.ViewState[ "Tag" ] = value;
                else   			
				    this.tag = value;
            }
		}
		#endregion //Tag

        #region IsTrackingViewState
        protected bool IsTrackingViewState
        {
            get { return this.stateObj.IsTracking; }
            // Only a true value acts, and only once InitializeLifetime has moved LifeStage past
            // its default; setting false never stops tracking.
            set
            {
                if (value == true &&
                    this.LifeStage != default(InitLifecycle))
                {
                    this.stateObj.Track();
                }
            }
        }
        #endregion //IsTrackingViewState

        #region LifeStage
        internal InitLifecycle LifeStage
        {
            get { return this.il; }
        }
        #endregion //LifeStage

        #region ParentTxn
        internal int ParentTxn
        {
            get { return this.parentTxn; }
            set { this.parentTxn = value; }
        }
        #endregion //ParentTxn

        #region ProofID
        internal System.Guid ProofID
        {
            get { return this.proofID; }
            set
            {
                // The first assignment is accepted; any later one means the instance is being
                // added to a collection again and throws, unless the toolbar is sited in design
                // mode, where reassignment is allowed.
                if (this.proofID == System.Guid.Empty)
                    this.proofID = value;
                else
                {
                    if (this.ToolBar == null ||  // this situation may be possible in design mode, when an
                        this.ToolBar.Site == null //  orphaned object is being deserialized
                     || this.ToolBar.Site.DesignMode == false)
                    {
                        throw new InvalidOperationException("Attempt to add a duplicate object reference to the collection was refused.  " +
                            "Object reference is already a member of this collection; clone the object instead if this was intended.");

                    }
                    else
                        this.proofID = value;
                }
            }
        }
        #endregion //ProofID

        #endregion //Public properties
        #region Base Class Overrides (IFrameworkInitialize, IViewStateHost)
        #region InitializeLifetime
        [EditorBrowsable(EditorBrowsableState.Never)]
        protected internal virtual void InitializeLifetime(int stage)
        {           
            // Tracking starts at every stage; at the PreInit stage the dictionary is also flushed
            // right after tracking begins.
            this.il = (InitLifecycle)stage;
            this.stateObj.Track();            

            if (this.il == InitLifecycle.PreInit)
                stateObj.Flush();
        }
        #endregion //InitializeLifetime
        #region ViewState
        [Browsable( false )]
        [DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
        protected IDictionary ViewState { get { return this.stateObj; } }
        #endregion //ViewState
        #endregion //Base Class Overrides (IFrameworkInitialize, IViewStateHost)
        #region Internal/Friendly Methods
        #region SetDirty
        /// <summary>
        /// Marks every current entry dirty so all of them are included the next time state is
        /// saved, not only those changed since tracking began.
        /// </summary>
        internal void SetDirty()
        {
            ICollection keyChain = this.stateObj.Keys;
            foreach (string key in keyChain)
                this.stateObj.SetItemDirty(key, true);
        }
        #endregion
        #endregion //Internal/Friendly Methods
        #region Public methods
        #region TrackViewState
        /// <summary>
        /// Tells this object to monitor its custom view state bag for flushes
        /// </summary>
        public void TrackViewState()
        {
            this.IsTrackingViewState = true;
        }
        #endregion //TrackViewState
        #endregion //Public methods
        #region View state management
        #region SaveViewState
        protected object SaveViewState()
        {
            try
            {
                // An empty dictionary saves as null, and an untracked dictionary also yields null
                // by catching StateNotTrackingException.
                return this.stateObj.Count == 0 ? null : ((IStateManager)this.stateObj.GetStateBag()).SaveViewState();
            }
            catch (StateNotTrackingException)
            {
                return null;
            }
        }
        #endregion //SaveViewState
        #region LoadViewState
        protected void LoadViewState(object savedState)
        {
            // A null saved state leaves current values untouched.
            if (savedState == null)
                return;

            // The selected flag is read before loading so a change can be detected afterward.
            object oldState = this.ViewState[TBObject.SelectedID];

            // The dictionary is tracked first so the loaded values land in a tracked bag.
            if (this.stateObj.IsTracking == false)
                this.stateObj.Track();

            ((IStateManager)this.stateObj.GetStateBag()).LoadViewState(savedState);
            // When a grouped button's selected flag changes through loading, the group is updated
            // to match: true makes this button the group's SelectedButton, false clears it. A
            // non-bool flag or an unchanged one leaves the group alone.
            if (this is TBarButton && ((TBarButton)this).Parent is TBButtonGroup)
            {
                object newState = this.ViewState[TBObject.SelectedID];
                if (newState is bool && !newState.Equals(oldState))
                    ((TBButtonGroup)this.Parent).SelectedButton = (bool)newState == true ? (TBarButton)this : null;
            }
        }
        #endregion //LoadViewState
        #endregion
	}
}
