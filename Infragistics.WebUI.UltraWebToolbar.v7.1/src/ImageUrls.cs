using System.Security.Permissions;
using System.Collections;
using System.ComponentModel;
using System.Web.UI.HtmlControls;
using System.Web.UI.WebControls;
using System.Web.UI;
using System.Web;
using Infragistics.WebUI.WebControls;

namespace Infragistics.WebUI.UltraWebToolbar 
{
	/// <summary>
	/// Provides a container for the default image used by a control. 
	/// <see cref="ButtonImageUrls" /> extends it with images for the selected, hover and disabled states of a button.
	/// </summary>
	public class ImageUrls : IStateManager
	{
		#region Member Variables

		private bool _isTrackingViewState = false;
		private StateBag _viewState;
		private SimpleImage _defaultImage;
		private IProvideImageDirectoryResolution _resolver;

		#endregion
		#region Constructors

		/// <summary>
		/// Constructs an ImageUrls object.
		/// </summary>
		public ImageUrls() { }

		/// <summary>
		/// Constructs an ImageUrls object.
		/// </summary>
		/// <param name="isTrackingViewState">Indicates whether or not the ImageUrls instance should be tracking view state.</param>
		public ImageUrls( bool isTrackingViewState ) 
		{
			// When true, every image and the state bag created later will track view state from
			// the start.
			this._isTrackingViewState = isTrackingViewState;
		}

		#endregion
		#region Exposed Properties
		/// <summary>
		/// The URL to the default image to use for the control.
		/// </summary>
		[PersistenceMode( PersistenceMode.InnerProperty )]
		[NotifyParentProperty( true )]
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Content )]
		[LocalizedDescription("LD_UltraWebToolbar_P_Image")]
		[DefaultValue( "" )]
		[TypeConverter( typeof( ExpandableObjectConverter ) )]
		public SimpleImage DefaultImage
		{
			get
			{
				if ( this._defaultImage == null )
				{
					this._defaultImage = new SimpleImage( null );

					// An image created after tracking has begun must track too, or changes made to
					// it on this request would be left out of saved view state.
					if ( this._isTrackingViewState )
					{
						((IStateManager)this._defaultImage).TrackViewState();
					}
				}
				return this._defaultImage;
			}	
		}
		#endregion
		#region Methods
        /// <summary>
        /// Convenience override that calls <c>ShouldSerialize</c>  methods on all property
        /// objects to find if any of the properties can be persisted.
        /// </summary>
        /// <returns></returns>
        [ EditorBrowsable( EditorBrowsableState.Never )]
        public virtual bool ShouldSerialize() 
        {
            // An image that was never created has no value to persist, so it counts as nothing to
            // save.
            return (this._defaultImage != null && this._defaultImage.ShouldSerialize() );
        }
		/// <summary>
		/// Resets the object to the default state.
		/// </summary>
		[EditorBrowsable( EditorBrowsableState.Never )]
		public virtual void Reset()
		{
			// Existing images are reset in place instead of dropped, so references already handed
			// out stay valid. Images never created need no reset.
			if ( this._defaultImage != null ) 
                this._defaultImage.Reset();

            // Clearing the bag also means the next save writes a null slot for it.
            if ( this._viewState != null ) 
                this._viewState.Clear();
		}
		#endregion
		#region IStateManager impelmentation

		/// <summary>
		/// View state of the properties.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable( false )]
		protected StateBag ViewState
		{				
			get
			{
				if ( this._viewState == null ) 
				{
					// The bag is created lazily and, like the images, starts tracking if this
					// object already tracks, so later changes are saved.
					_viewState = new StateBag( false );

					if ( this._isTrackingViewState )
						((IStateManager)this._viewState).TrackViewState();			
				}	
				return this._viewState;
			}
		} 

		bool IStateManager.IsTrackingViewState 
		{ 
			get 
			{ 
				return this._isTrackingViewState;  
			} 
		}

		/// <summary>
		/// A null saved state means nothing was stored on the previous request, so current values
		/// are kept.
		/// </summary>
		void IStateManager.LoadViewState(object savedState) 
		{ 
			if ( savedState != null )
				this.OnLoadViewState( savedState );
		}

		/// <summary>
		/// Loads the object's view state.
		/// </summary>
		/// <param name="savedState"></param>
		protected virtual void OnLoadViewState( object savedState )
		{
			object[] pair = savedState as object[];

			// Arrays with fewer than two entries are ignored rather than partly loaded. A null
			// slot leaves that part unchanged.
			if ( pair != null && pair.Length >= 2 )
			{
				if ( pair[0] != null ) 
                    ( (IStateManager)this.ViewState ).LoadViewState( pair[0] );

                // Goes through the property so the image is created when saved state exists for
                // it, even if it was never read on this request.
                if ( pair[1] != null ) 
                    ( (IStateManager)this.DefaultImage ).LoadViewState( pair[1] ); 
			}
		}

		object IStateManager.SaveViewState() 
		{ 	

			ArrayList arrList = new ArrayList();

			// The list always has one slot per image plus the state bag: 0 is the bag, 1 the
			// default image, and a subclass appends its own after these; OnLoadViewState reads
			// them back by the same positions.
			object[] viewStates = ((ArrayList)this.OnSaveViewState(arrList)).ToArray();
			int iNonNullItems = viewStates.Length;

			for ( int i = 0; i < viewStates.Length; i++ )
				if ( viewStates[i] == null )
					iNonNullItems--;

			// Returns null when every slot is null, so an untouched object adds nothing to the
			// page's view state. For example, [null, null] from the base class saves nothing.
			if ( iNonNullItems != 0 ) 
				return viewStates;

			return null;
		}

		/// <summary>
		/// Saves the object's view state.
		/// </summary>
		/// <param name="stateList"></param>
		/// <returns></returns>
		protected virtual IList OnSaveViewState( IList stateList )
		{
			object baseState = null;
            // An empty bag is saved as a null slot so it does not keep the whole state from being
            // skipped.
            if ( this.ViewState.Count > 0 ) 
                baseState = ( (IStateManager)this.ViewState ).SaveViewState();

			stateList.Add( baseState );

            object defaultImageViewState = null;
            // The field is checked instead of the property so saving never creates an image that
            // was never used; an unused image saves as a null slot.
            if ( this._defaultImage != null )
                defaultImageViewState = ( (IStateManager)this.DefaultImage ).SaveViewState();
            
            stateList.Add( defaultImageViewState );

            return stateList;
		}

		void IStateManager.TrackViewState() 
		{ 
			// The flag is set before the images are told, so any image created later by a property
			// getter also starts tracking.
			this._isTrackingViewState = true;

            this.OnTrackViewState();
		}

		/// <summary>
		/// Tracks changes to view state.
		/// </summary>
		protected virtual void OnTrackViewState() 
		{ 
			// Only parts already created are told here; parts created later pick up tracking in
			// their getters.
			if ( this._viewState != null )
				((IStateManager)this._viewState).TrackViewState();

			if ( this._defaultImage != null ) 
                ((IStateManager)this._defaultImage).TrackViewState();
		}
		#endregion

		#region Vertical BorderSkin Design Time Only

		[EditorBrowsable( EditorBrowsableState.Never )]
		internal void SetDirtyBase()
		{
			if ( this._defaultImage != null )
				this._defaultImage.SetDirty();		
		}

		#endregion // Vertical BorderSkin Design Time Only
	}
}
