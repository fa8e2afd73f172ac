namespace Infragistics.WebUI.UltraWebListbar
{
 using System;
 using System.Collections;
 using System.Web.UI;
 using System.ComponentModel;
 using Infragistics.WebUI.Shared;
	/// <summary>
	/// Object defining the default and selected images
	/// for an item.
	/// </summary>
	public class ItemImageUrls : IStateManager	
	{
		bool _isTrackingViewState;
		private StateBag		_viewState;
		private Infragistics.WebUI.WebControls.SimpleImage _defaultImage;
		private Infragistics.WebUI.WebControls.SimpleImage _selectedImage;

		/// <summary>
		/// Creates an instance of the ItemImageUrls class.
		/// </summary>
		public ItemImageUrls()
		{
		}
		/// <summary>
		/// Constructor for ItemImageUrls class.
		/// </summary>
		/// <param name="isTrackingViewState">A flag indicating wheter view state should be tracked.</param>
		public ItemImageUrls( bool isTrackingViewState )
		{
			_isTrackingViewState = isTrackingViewState;
		}
		#region DefaultImage

		/// <summary>
		/// The image to display when the item is not selected.
		/// </summary>
		[LocalizedDescription("LD_Item_P_Image")]
		[NotifyParentProperty(true)]		
		[DefaultValue("")]
		[TypeConverter( typeof(System.ComponentModel.ExpandableObjectConverter) )]
		[PersistenceMode( PersistenceMode.InnerProperty )]  		
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public Infragistics.WebUI.WebControls.SimpleImage DefaultImage		
{
		get{ 
			if( _defaultImage == null )
			{			
				// The image is created lazily. When created after tracking has begun, it must
				// start tracking at once, or changes made this request would not be saved.
				_defaultImage = new Infragistics.WebUI.WebControls.SimpleImage( null );
				if( ((IStateManager)this).IsTrackingViewState )
					((IStateManager)_defaultImage).TrackViewState();
			}
			return _defaultImage;
		   }
		}
		#endregion //DefaultImage

		#region SelectedImage		
/// <summary>
/// The image to display when the item is selected.
/// </summary>
        [LocalizedDescription("LD_Item_P_SelectedImage")]
        [NotifyParentProperty(true)]
        [DefaultValue("")]
        [TypeConverter( typeof(System.ComponentModel.ExpandableObjectConverter) )]
        [PersistenceMode( PersistenceMode.InnerProperty )]         
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		public Infragistics.WebUI.WebControls.SimpleImage SelectedImage		
{
		get{ 
			if( _selectedImage == null )
			{			
				_selectedImage = new Infragistics.WebUI.WebControls.SimpleImage( null );
				if( ((IStateManager)this).IsTrackingViewState )
					((IStateManager)_selectedImage).TrackViewState();
			}
			return _selectedImage;
		   }
		}
		#endregion //SelectedImage

		/// <summary>
		/// Returns true if any of the properties of the object should be serialized.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual bool ShouldSerialize()
		{
			// Only images already created are checked, so a bare read never makes the object count
			// as needing serialization.
			return ( this._defaultImage != null && this._defaultImage.ShouldSerialize() ) ||
				(this._selectedImage != null && this._selectedImage.ShouldSerialize() ); 
		}


		/// <summary>
		/// Resets the state of the control to the default.
		/// </summary>
		/// <seealso cref="IViewStateManager.Reset"/>
		/// <seealso cref="System.ComponentModel.DefaultValueAttribute"/>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual void Reset( )
		{
			if ( null != _defaultImage )
				_defaultImage.Reset();
			if ( null != _selectedImage )
				_selectedImage.Reset();
			
			if ( null != _viewState )
				_viewState.Clear();
		}
		#region ViewState

internal void SetDirty()
{
			if ( null != _defaultImage )
				_defaultImage.SetDirty();
			if ( null != _selectedImage )
				_selectedImage.SetDirty();

}
/// <summary>
/// Gets view state dictionary object associated with an instance of this control.
/// </summary>
[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
protected StateBag ViewState
{
get	
{
	if ( null == _viewState )
	{
		// The bag is created lazily and picks up tracking if tracking has already started.
		// Otherwise values set now would be lost from the saved state.
		_viewState = new StateBag( false );
		if ( _isTrackingViewState )
		{
			((IStateManager)_viewState).TrackViewState();
		}
	}
	
	return _viewState;
}
}
#region IStateManager Interface Implementaion

			bool IStateManager.IsTrackingViewState
			{ 
				get { return _isTrackingViewState; }
			}
	
			void IStateManager.LoadViewState(object savedState)
			{
				if (savedState == null)
					return;

				this.OnLoadViewState(savedState);
			}
			/// <summary>
			/// Called when loading saved state.
			/// </summary>
			protected virtual void OnLoadViewState(object savedState)
			{
				Object[] state = savedState as Object[];

				// The state is positional: slot 0 holds the bag, 1 the default image and 2 the
				// selected image, matching the order in OnSaveViewState. Any other shape is
				// ignored.
				if (state != null && state.Length >= 3)
				{
					if ( state[0] != null )
						((IStateManager)this.ViewState).LoadViewState(state[0]);

					if (state[1] != null)
						((IStateManager)this.DefaultImage).LoadViewState(state[1]);
					if (state[2] != null)
						((IStateManager)this.SelectedImage).LoadViewState(state[2]);
				}
			}

			#region OnSaveViewState

			object IStateManager.SaveViewState()
			{
				// create an arraylist for saving off view state.

				System.Collections.ArrayList stateList = new System.Collections.ArrayList();
				
				// call the virtual member to save off the state
				//
				object[] state = ((System.Collections.ArrayList)this.OnSaveViewState(stateList)).ToArray();

				// get the count of the non-null
				int cntNonNull = state.Length;				

				// When all three slots are null, the method returns null rather than an array, so
				// nothing is stored for untouched images.
				for(int i = 0; i < state.Length; i++)
				{
					if ( state[i] == null )
						cntNonNull--;
				}

				// if we had any objects then return them off otherwise
				//
				if ( cntNonNull != 0 )
					return state; 
				else
					return null;
			}
			/// <summary>
			/// Called when saving view state.
			/// </summary>
			protected virtual IList OnSaveViewState(IList stateList)
			{
				
				// save off the viewstate object
				object viewStateObj = null;
				// Each slot is always added, even when null, so the three positions stay fixed for
				// OnLoadViewState.
				if (this.ViewState.Count > 0)
					viewStateObj = ((IStateManager)this.ViewState).SaveViewState();
				stateList.Add(viewStateObj);

				object defaultImage = null;
				// Images that were never created save null, and their getters are not called here.
				if (this._defaultImage != null)
					defaultImage = ((IStateManager)this.DefaultImage).SaveViewState();
				stateList.Add(defaultImage);

				object selectedImage = null;
				if (this._selectedImage != null)
					selectedImage = ((IStateManager)this.SelectedImage).SaveViewState();
				stateList.Add(selectedImage);
				return stateList;
			}
			#endregion //OnSaveViewState

			void IStateManager.TrackViewState()
			{
				// The flag is set before the children are told to track, so any image created
				// afterwards starts tracking on first access.
				this._isTrackingViewState = true;

				OnTrackViewState();
			}

			///<summary>
			/// Tracks changes to the view state of the the object.
			///</summary>
			protected virtual void OnTrackViewState()
			{
				if ( null != _viewState )
					((IStateManager)_viewState).TrackViewState();

				if ( null != _defaultImage )
					((IStateManager)_defaultImage).TrackViewState();

				if ( null != _selectedImage )
					((IStateManager)_selectedImage).TrackViewState();
			}
			#endregion //IStateManager Implementaion
		#endregion //ViewState
		}
}
