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
	/// Provides a container for a set of named images used to represent a specific button state. This class is similar to the <see cref="ImageUrls"/> class but allows for the retrieval of multiple images. 
	/// <see cref="ButtonImageUrls" /> is used to allow a set of images to be assigned depending on the state of the control and is mostly used by controls/descendents of the <see cref="SpecialButtonTool" />. 
	/// <p class="body">For example assigning a value to the <see cref="ImageUrls.DefaultImage" /> will if we have the states of <b>HoverImage</b> 
	/// and <b>SelectedImage</b> assigned change the images of the control depending on the state the button is in.
	/// </p>
	/// </summary>
	public class ButtonImageUrls : ImageUrls, IStateManager
	{
        #region Member Variables

        private SimpleImage _selectedImage;
        private SimpleImage _hoverImage;
        private SimpleImage _disabledImage;
        #endregion // Member Variables

        #region Constructors

        /// <summary>
		/// Constructs a <see cref="ButtonImageUrls"/> object.
		/// </summary>
		public ButtonImageUrls() { }

		/// <summary>
		/// Constructs a <see cref="ButtonImageUrls"/> object.
		/// </summary>
		/// <param name="isTrackingViewState">Indicates whether or not the ImageUrls instance should be tracking view state.</param>
		public ButtonImageUrls( bool isTrackingViewState ) : base( isTrackingViewState ) {		}

        #endregion // Constructors

        #region Exposed Properties

        /// <summary>
		/// The URL to the <see cref="SpecialButtonTool">button</see> image used when the button is selected.
		/// </summary>
		[PersistenceMode( PersistenceMode.InnerProperty )]
		[NotifyParentProperty( true )]
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Content )]
		[LocalizedDescription("LD_UltraWebToolbar_P_SelectedImage")]
		[DefaultValue( "" )]
		[TypeConverter( typeof( ExpandableObjectConverter ) )]
		public SimpleImage SelectedImage 
		{
			get
			{
				if ( this._selectedImage == null )
				{
                    this._selectedImage = new SimpleImage( null );

					// The base class keeps its tracking flag private, so the interface property is
					// read. A new image tracks only if this object already does.
					if ( ((IStateManager)this).IsTrackingViewState )
					{
                        ((IStateManager)this._selectedImage).TrackViewState();
					}
				}
                return this._selectedImage;
			}	
		}

		/// <summary>
		/// The URL to the <see cref="SpecialButtonTool">button</see> image used when the mouse cursor is hovering over the button.
		/// </summary>
		[PersistenceMode( PersistenceMode.InnerProperty )]
		[NotifyParentProperty( true )]
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Content )]
		[LocalizedDescription("LD_UltraWebToolbar_P_HoverImage")]
		[DefaultValue( "" )]
		[TypeConverter( typeof( ExpandableObjectConverter ) )]
		public SimpleImage HoverImage 
		{
			get
			{
				if ( this._hoverImage == null )
				{
                    this._hoverImage = new SimpleImage( null );

					if ( ((IStateManager)this).IsTrackingViewState )
					{
                        ((IStateManager)this._hoverImage).TrackViewState();
					}
				}
                return this._hoverImage;
			}	
		}


		/// <summary>
		/// The URL to the <see cref="SpecialButtonTool">button</see> image used when the button is disabled.
		/// </summary>
		[PersistenceMode( PersistenceMode.InnerProperty )]
		[NotifyParentProperty( true )]
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Content )]
		[LocalizedDescription("LD_UltraWebToolbar_P_DisabledImage")]
		[DefaultValue( "" )]
		[TypeConverter( typeof( ExpandableObjectConverter ) )]
		public SimpleImage DisabledImage 
		{
			get
			{
				if ( this._disabledImage == null )
				{
                    this._disabledImage = new SimpleImage( null );

					if ( ((IStateManager)this).IsTrackingViewState )
					{
                        ((IStateManager)this._disabledImage).TrackViewState();
					}
				}
                return this._disabledImage;
			}	
		}

        #endregion // Exposed Properties

        #region Methods
        /// <summary>
        /// Convenience override that calls <c>ShouldSerialize</c>  methods on all property
        /// objects to find if any of the properties can be persisted.
        /// </summary>
        /// <returns></returns>
        [ EditorBrowsable( EditorBrowsableState.Never )]
        public override bool ShouldSerialize() 
        {
            // Any one state image with a value is enough for the designer to persist the whole
            // set.
            return ( base.ShouldSerialize() || 
            ( this._selectedImage != null && this._selectedImage.ShouldSerialize()) ||
            ( this._hoverImage != null && this._hoverImage.ShouldSerialize()) ||
            ( this._disabledImage != null && this._disabledImage.ShouldSerialize() ) );            
            
        }
        /// <summary>
        /// Resets the object to the default state.
        /// </summary>
        [EditorBrowsable( EditorBrowsableState.Never )]
        public override void Reset() 
        {
            // The default image and bag are reset first; the three button images follow, each only
            // if created.
            base.Reset();
            if ( this._selectedImage != null )
                this._selectedImage.Reset();
            
            if ( this._hoverImage != null )
                this._hoverImage.Reset();

            if ( this._disabledImage != null ) 
                this._disabledImage.Reset();
        }
        #endregion
        #region IStateManager impelmentation

        /// <summary>
		/// Loads the object's view state.
		/// </summary>
		/// <param name="savedState"></param>
		protected override void OnLoadViewState( object savedState )
		{
			// The base call restores slots 0 and 1 from the same array before this method reads
			// the button slots.
			base.OnLoadViewState( savedState );

			object[] pair = savedState as object[];

			// Only a saved state with at least five slots carries button images. A shorter array,
			// such as two slots saved by the base class, loads just the bag and default image.
			if ( pair != null && pair.Length >= 5 )
			{
                if ( pair[2] != null ) 
                    ( (IStateManager)this.SelectedImage ).LoadViewState( pair[2] ); 
                if ( pair[3] != null ) 
                    ( (IStateManager)this.HoverImage ).LoadViewState( pair[3] ); 
                if ( pair[4] != null ) 
                    ( (IStateManager)this.DisabledImage ).LoadViewState( pair[4] ); 
			}
		}


		/// <summary>
		/// Saves the object's view state.
		/// </summary>
		/// <param name="stateList"></param>
		/// <returns></returns>
		protected override IList OnSaveViewState( IList stateList )
		{
            // The base slots must be added first so that selected, hover and disabled land at
            // indexes 2, 3 and 4, the positions OnLoadViewState reads.
            stateList = base.OnSaveViewState( stateList );
            
            object selectedImageViewState = null;
            if ( this._selectedImage != null ) 
                selectedImageViewState = ( (IStateManager)this._selectedImage ).SaveViewState();

            stateList.Add( selectedImageViewState );

            object hoverImageViewState = null;
            if ( this._hoverImage != null ) 
                hoverImageViewState = ( (IStateManager)this._hoverImage ).SaveViewState();

            stateList.Add( hoverImageViewState );

            object disabledImageViewState = null;
            if ( this._disabledImage != null ) 
                disabledImageViewState = ( (IStateManager)_disabledImage ).SaveViewState();

            stateList.Add( disabledImageViewState );

			return stateList;
		}

		/// <summary>
		/// Tracks changes to view state.
		/// </summary>
		protected override void OnTrackViewState() 
		{ 
            // Tracking starts on the base parts first, then on each button image that exists.
            base.OnTrackViewState();

            if ( this._selectedImage != null )
                ( (IStateManager)this._selectedImage ).TrackViewState();

            if ( this._hoverImage != null )
                ( (IStateManager)this._hoverImage ).TrackViewState();

            if ( this._disabledImage != null )
                ( (IStateManager)this._disabledImage ).TrackViewState();

            
		}
		#endregion

        #region Vertical BorderSkin Design Time Only

		/// <summary>
		/// Marks every created image as changed so its value is written out, including the default
		/// image through SetDirtyBase.
		/// </summary>
		internal void SetDirty()
		{
            this.SetDirtyBase();
            if ( this._selectedImage != null )
                this._selectedImage.SetDirty();            

            if ( this._hoverImage != null )
                this._hoverImage.SetDirty();

            if ( this._disabledImage != null )
                this._disabledImage.SetDirty();		

		}

		#endregion // Vertical BorderSkin Design Time Only

	}
}
