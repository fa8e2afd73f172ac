using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing.Design;
using System.Web.UI;
using System.Web.UI.WebControls;

using Infragistics.WebUI.Shared;
using Infragistics.WebUI.Design;

namespace Infragistics.WebUI.WebControls
{

	#region SimpleImage

	/// <summary>
	/// A simple Image control that only supports src and alt attributes. 
	/// It implements IStateManager and does not track any viewstate
	/// before TrackViewState is called.
	/// </summary>
	public class SimpleImage: IStateManager
	{
		/// <summary>
		/// May be null; ResolveUrl then returns URLs unchanged.
		/// </summary>
		IProvideImageDirectoryResolution imageUrlResolutionProvider;

		/// <summary>
		/// Created lazily by ViewState; many render and state paths use null here to mean the image
		/// has no state.
		/// </summary>
		StateBag viewState = null;
		bool isTrackingViewState = false;
		/// <summary>
		/// Kept in the state bag under key "S5" so it survives a postback.
		/// </summary>
		private bool _requiresAlt = false;

		private StateBag attributesViewState = null;
		protected System.Web.UI.AttributeCollection attributesCollection = null;

		private string defaultUrl = String.Empty;
		private string defaultAlternateText = String.Empty;

		/// <summary>
		/// Initializes a new instance of the <see cref="SimpleImage"/> class.
		/// </summary>
		/// <param name="imageUrlResolutionProvider">Provides the current URL resolution provider.</param>
		public SimpleImage(IProvideImageDirectoryResolution imageUrlResolutionProvider)
		{
			this.imageUrlResolutionProvider = imageUrlResolutionProvider;
		}
		
		/// <summary>
		/// Called when the control is initialised.
		/// </summary>
		public SimpleImage()
		{
		}

		/// <summary>
		/// Initializes a new instance of the <see cref="SimpleImage"/> class.
		/// </summary>
		/// <param name="imageUrlResolutionProvider">Provides the current URL resolution provider.</param>
		/// <param name="isTrackingViewState">True if the state of the object should be saved.</param>
		public SimpleImage(IProvideImageDirectoryResolution imageUrlResolutionProvider, bool isTrackingViewState )
			: this(imageUrlResolutionProvider)
		{
			// Tracking starts after construction, so values set later are recorded as changed and
			// saved.
			if (isTrackingViewState)
				((IStateManager)this).TrackViewState();
		}

		/// <summary>
		/// Initializes a new instance of the <see cref="SimpleImage"/> class.
		/// </summary>
		/// <param name="imageUrlResolutionProvider">Provides the current URL resolution provider.</param>
		/// <param name="isTrackingViewState">True if the state of the object should be saved.</param>
		/// <param name="isAccessible">True if the image should support accessibility.</param>
		public SimpleImage(IProvideImageDirectoryResolution imageUrlResolutionProvider, bool isTrackingViewState, bool isAccessible)  
			: this(imageUrlResolutionProvider, isTrackingViewState)
		{
			this._requiresAlt = isAccessible;
		}


		/// <summary>
		/// Determines whether the rendered image will be Section 508 compliant.
		/// </summary>
		[Browsable(false)]
		[DefaultValue(false)]
		[NotifyParentProperty(true)]
		[LocalizedDescription("LD_Image_Section508Compliant")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public bool Section508Compliant
		{
			get { return this._requiresAlt; }
			set { this._requiresAlt = value; }
		}

		/// <summary>
		/// Indicates the alternate text to be displayed for this image.
		/// </summary>
		[DefaultValue("")]
		[LocalizedDescription("LD_Image_AlternateText")]
		[NotifyParentProperty(true)]
		public string AlternateText
		{
			get
			{
				// A stored value that is not a string, including a missing one, falls back to the
				// default.
				object alt = this.ViewState["alt"];

				if(!( alt is string))
					return this.defaultAlternateText;

				return (string)alt;
			}
			set
			{
				this.ViewState["alt"] = value;
			}
		}

		/// <summary>
		/// Sets the default alternate text content so the default can be reset by calling ResetAlternateText.
		/// </summary>
		[Browsable(false)]
		[EditorBrowsable(EditorBrowsableState.Never)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public string DefaultAlternateText
		{
			set
			{
				if (null == value)
				{
					this.defaultAlternateText = String.Empty;
				}
				else
				{
					this.defaultAlternateText = value;
				}
			}
		}

		/// <summary>
		/// Indicates if the AlternateText proeprty should be serialized.
		/// </summary>
		/// <returns>True if the property should be serialized.</returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		[Browsable(false)]
		public bool ShouldSerializeAlternateText()
		{
			string alt = this.ViewState["alt"] as string;
			
			if (null == alt || alt.Length == 0)
				return false;
			
			// Ordinal-insensitive rules do not apply here; unlike Url, alternate text is compared
			// with case kept.
			if (alt.CompareTo(this.defaultAlternateText) == 0)
				return false;

			return true;
		}

		/// <summary>
		/// Source of the image being displayed
		/// </summary>
		[LocalizedDescription("LD_Image_Url")]
		[DefaultValue("")]
 		[Editor(typeof(FilePathUIEditor),typeof(UITypeEditor))]
		[NotifyParentProperty(true)]
		public virtual string Url
		{
			get
			{
				object src = this.ViewState["src"];
				if (! (src is string))
					return this.defaultUrl;

				return (string)src;
			}
			set
			{
				if (null != value)
				{
					// Backslashes are turned into slashes and null into empty, so a stored src is
					// never null.
					value = value.Replace('\\', '/');
				}
				else
				{
					value = String.Empty;
				}

				this.ViewState["src"] = value;
			}
		}

		/// <summary>
		/// Sets the default URl so that the URl can be reset by calling ResetUrl.
		/// </summary>
		[Browsable(false)]
		[EditorBrowsable(EditorBrowsableState.Never)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public string DefaultUrl
		{
			set
			{
				if (null != value)
				{
					// The default is stored in lower case because ShouldSerializeUrl compares the
					// lower-cased src against it.
					value = value.ToLower();
				}
				else
				{
					value = String.Empty;
				}

				this.defaultUrl = value;
			}
		}

		/// <summary>
		/// Indicates if the Url proeprty should be serialized.
		/// </summary>
		/// <returns>True if the property should be serialized.</returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		[Browsable(false)]
		public virtual bool ShouldSerializeUrl()
		{
			string src = this.ViewState["src"] as string;
			
			if (null == src || src.Length == 0)
				return false;
			
			if (src.ToLower().CompareTo(this.defaultUrl) == 0)
				return false;

			return true;
		}

		/// <summary>
		/// Writes the img tag of the control directly to the stream.
		/// </summary>
		/// <param name="writer">the HtmlTextWriter to output to.</param>
		public virtual void WriteImage(HtmlTextWriter writer)
		{
			// With no state, no src or alt is written, and only extra attributes and the bare tag
			// are output.
			if (null  != this.viewState)
			{
				if( this.Url != null && this.Url.Length > 0 )
					writer.AddAttribute("src", this.UrlResolved);

				// Accessible images always get an alt attribute, with an empty value when no text
				// is set.
				if( this.AlternateText != null && this.AlternateText.Length > 0 )
					writer.AddAttribute("alt", this.AlternateText);				
				else if (this._requiresAlt)
					writer.AddAttribute("alt", String.Empty);

				this.OnRenderAdditionalProperties( writer );
			}

			// Attributes that are added through AddAttribute above, and the collection, are
			// emitted by RenderBeginTag.
			if (null != this.attributesCollection)
			{
				this.attributesCollection.AddAttributes(writer);
			}

			writer.RenderBeginTag(HtmlTextWriterTag.Img);
			writer.RenderEndTag();


		}
		
		/// <summary>
		/// Renders the image as an img element.
		/// </summary>
		/// <param name="writer">The HTML writer to write to.</param>
		public virtual void Render(HtmlTextWriter writer)
		{
			// Attributes must be added to the writer before RenderBeginTag, which emits everything
			// that was queued.
			if (null  != this.viewState)
			{
				if( this.UrlResolved != null && this.UrlResolved.Length > 0 )
					writer.AddAttribute("src", this.UrlResolved);
			
				if( this.AlternateText != null && this.AlternateText.Length > 0 )
					writer.AddAttribute("alt", this.AlternateText);				
				else if (this._requiresAlt)
					writer.AddAttribute("alt", String.Empty);
			
				this.OnRenderAdditionalProperties( writer );
			}
			
			if (null != this.attributesCollection)
			{
				this.attributesCollection.AddAttributes(writer);
			}

			writer.RenderBeginTag(HtmlTextWriterTag.Img);
			writer.RenderEndTag();
		}
		
		/// <summary>
		/// Let the derived class writes its rendering info to the output stream.
		/// </summary>
		/// <param name="writer">The HTML writer to write to.</param>
		/// <remarks>
		/// This method is only called if the control actually has state
		/// </remarks>
		protected virtual void OnRenderAdditionalProperties( HtmlTextWriter writer )
		{}


		/// <summary>
		/// Determines what the url is after it has been translated from design time to runtime paths.
		/// </summary>
		protected virtual string UrlResolved
		{ 
			get 
			{ 
				return this.ResolveUrl(this.Url);
			}
		}

		/// <summary>
		/// Returns the url that was resolved through the assigned IProvideImageDirectoryResolution object.
		/// </summary>
		/// <param name="url">url to be resolved</param>
		/// <returns>string url reference</returns>
		protected string ResolveUrl(string url)
		{
			// Empty or null URLs, or a missing provider, are returned unchanged without calling
			// the provider.
			if (this.imageUrlResolutionProvider == null || url == null || url.Length <= 0)
				return url;

			return this.imageUrlResolutionProvider.ResolveImageUrl(url);
		}
		
		#region Reset and Serialization

		/// <summary>
		/// Resets the state of this object.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual void Reset()
		{
			// Clearing the state and then resetting writes the defaults back into the now empty
			// bag.
			if (null != this.viewState)
			{
				this.viewState.Clear();
				this.OnResetDefaultableProperties();
			}

			if (null != this.attributesCollection)
			{
				// Uses attributesViewState, which InitializeAttributesCollection always creates
				// along with the collection.
				this.attributesViewState.Clear();
			}
		}
		/// <summary>
		/// Resets the url to the default.
		/// </summary>
		private void ResetUrl()
		{
			this.Url = this.defaultUrl;
		}

		/// <summary>
		/// Resets the alternate text to the default.
		/// </summary>
		private void ResetAlternateText()
		{
			// An empty default leaves the cleared alternate text unset, so the getter falls back
			// to the empty default anyway.
			if (null != this.defaultAlternateText &&
				this.defaultAlternateText.Length > 0)
			{
				this.AlternateText = this.defaultAlternateText;
			}
		}

		/// <summary>
		/// Called from the base class to reset all the properties that can be defaulted.
		/// </summary>
		protected virtual void OnResetDefaultableProperties()
		{
			this.ResetUrl();
			this.ResetAlternateText();
		}

		/// <summary>
		/// Indicates if this object should be serialized.
		/// </summary>
		/// <returns>True if this object should be serialized.</returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual bool ShouldSerialize()
		{
			return this.ShouldSerializeAlternateText() || this.ShouldSerializeUrl();
		}

		/// <summary>
		/// Indicates that this object has no content.
		/// </summary>
		/// <returns>True if there is nothing to serialize or the viewstate doesn't exist.</returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual bool IsEmpty()
		{
			// Calling AlternateText or Url here cannot create state, since viewState is already
			// known not to be null.
			return null == this.viewState || 
				( this.AlternateText.Length == 0 && 
				  this.Url.Length == 0 );
		}


		/// <summary>
		/// Initializes the attributesCollection and its viewState.
		/// </summary>
		protected void InitializeAttributesCollection()
		{
			this.attributesViewState = new StateBag();

			// A bag made after tracking has begun must track at once, or its changes would not be
			// saved.
			if (this.isTrackingViewState)
			{
				((IStateManager)this.attributesViewState).TrackViewState();
			}

			this.attributesCollection = new System.Web.UI.AttributeCollection(this.attributesViewState);
		}
		#endregion Reset and Serialization
        /// <summary>
        /// Return URL as string.
        /// </summary>
        /// <returns>URL as string.</returns>
        public override string ToString()
        {
            return this.Url;
        }

		#region Internal/Private Methods

		#region Properties

		/// <summary>
		/// Internal state for this object.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		protected StateBag ViewState
		{
			get
			{
				if (null == this.viewState)
				{
					// Case-sensitive keys, so "src", "alt" and "S5" must be spelled exactly.
					this.viewState = new StateBag(false);
					
					if (this.isTrackingViewState)
						((IStateManager)this.viewState).TrackViewState();

				}
				
				return this.viewState;
			}
		}

		#endregion // Properties
		#region State Management

		#region IStateManager implementations
		bool IStateManager.IsTrackingViewState
		{
			get { return this.isTrackingViewState; }
		}


		void IStateManager.LoadViewState(object savedState)
		{
			// Is there anything to do?
			if (null == savedState)
				return;

			object viewstate   = null;
			object attrViewstate = null;

			// Accepts the two-slot array written by SaveViewState, or a bare object when no
			// attributes were saved.
			if (savedState is object[])
			{
				if (((System.Array)savedState).Length > 0)
				{
					viewstate   = ((System.Array)savedState).GetValue(0);
					
				}

				if (((System.Array)savedState).Length > 1)
				{
					attrViewstate = ((System.Array)savedState).GetValue(1);
				}
			}
			else
			{
				viewstate = savedState;
			}

			if (null != viewstate)
			{
				((IStateManager)this.ViewState).LoadViewState(viewstate);

				// The flag is only ever turned on here, never off, so a loaded state without "S5"
				// keeps the current setting.
				if (null != this.viewState && this.viewState["S5"] != null)
					this._requiresAlt = true;

			}

			// The attribute collection is created when attribute state arrives before it exists.
			if( attrViewstate != null )
			{
				if (null == this.attributesViewState)
					this.InitializeAttributesCollection();
				((IStateManager)this.attributesViewState).LoadViewState( attrViewstate );
			}
		}

		object IStateManager.SaveViewState()
		{
			object viewstate = null;
			object attrViewstate = null;

			if (null != this.viewState)
			{
				// Set the section508 attribute if necessary
				if (this._requiresAlt)
					this.viewState["S5"] = true;
				else if (this.viewState["S5"] != null)
					this.viewState.Remove("S5");

				viewstate = ((IStateManager)this.viewState).SaveViewState();
			}
			if (null != this.attributesViewState)
			{
				attrViewstate = ((IStateManager)this.attributesViewState).SaveViewState();
			}

			// An array is used only when there is attribute state; otherwise just the main state
			// is returned, which LoadViewState also accepts.
			if (null != attrViewstate)
			{
				object[] state = new object[2];

				state[0] = viewstate;
				state[1] = attrViewstate;

				return state;
			}

			return viewstate;

		}


		void IStateManager.TrackViewState()
		{
			// Set first so bags created later through ViewState or InitializeAttributesCollection
			// begin tracking as well.
			this.isTrackingViewState = true;			
			if( this.viewState != null)
				((IStateManager)this.viewState).TrackViewState();

			if (null != this.attributesViewState)
				((IStateManager)this.attributesViewState).TrackViewState();

		}
		#endregion IStateManager implementations
		
		/// <summary>
		/// Forces the object to dump to ViewState the next time it saves state.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void SetDirty()
		{
			// Reading ViewState creates the bag if needed, so after this call the image always has
			// state.
			ICollection keys = this.ViewState.Keys;
			foreach(string key in keys)
				this.ViewState.SetItemDirty( key, true );

			if (null != this.attributesViewState )
			{
				keys = this.attributesViewState.Keys;
				foreach(string key in keys)
					this.attributesViewState.SetItemDirty( key, true );
			}
		}

		#endregion //State Management

		#endregion // Internal/Private Methods


	}
	#endregion // SimpleImage

	#region Infragistics.WebUI.WebControls.Image

	/// <summary>
	/// This is a WebControl that implements IStateManager and is intended to be nested 
	/// inside a WebControl to provide simple image rendering services.
	/// </summary>
	public class Image : SimpleImage
	{
		/// <summary>
		/// Initializes a new instance of the <see cref="Image"/> class.
		/// </summary>
		/// <param name="imageUrlResolutionProvider">Provides the current URL resolution provider.</param>
		public Image( IProvideImageDirectoryResolution imageUrlResolutionProvider ) : base( imageUrlResolutionProvider )
		{

		}
		
		/// <summary>
		/// Called when the control is initialised.
		/// </summary>
		public Image( ) : base( )
		{

		}

		/// <summary>
		/// Initializes a new instance of the <see cref="Image"/> class.
		/// </summary>
		/// <param name="imageUrlResolutionProvider">Provides the current URL resolution provider.</param>
		/// <param name="isTrackingViewState">True if the state of the object should be saved.</param>
		public Image( IProvideImageDirectoryResolution imageUrlResolutionProvider, bool isTrackingViewState ) : 
			base(imageUrlResolutionProvider, isTrackingViewState)
		{

		}

		/// <summary>
		/// Initializes a new instance of the <see cref="Image"/> class.
		/// </summary>
		/// <param name="imageUrlResolutionProvider">Provides the current URL resolution provider.</param>
		/// <param name="isTrackingViewState">True if the state of the object should be saved.</param>
		/// <param name="isAccessible">True if the image should support accessibility.</param>
		public Image( IProvideImageDirectoryResolution imageUrlResolutionProvider, bool isTrackingViewState, bool isAccessible)  : 
			base(imageUrlResolutionProvider, isTrackingViewState, isAccessible)
		{

		}

		/// <summary>
		/// Returns the assigned unit which is used to determine the height of the image.
		/// </summary>
		[LocalizedDescription("LD_Image_Height")]
		[DefaultValue(typeof(Unit), "")]
		[NotifyParentProperty(true)]
		public Unit Height 
		{
			get
			{
				// Anything other than a Unit, including a missing value, reads as Unit.Empty.
				object height = this.ViewState["height"];

				if (! (height is Unit) )
					return Unit.Empty;

				return (Unit)height;

			}
			set
			{
				this.ViewState["height"] = value;
			}
		}

		/// <summary>
		/// Indicates if the Height proeprty should be serialized.
		/// </summary>
		/// <returns>True if the property should be serialized.</returns>
		[Browsable(false)]
		[EditorBrowsable(EditorBrowsableState.Never)]
		public bool ShouldSerializeHeight()
		{
			return ! this.Height.IsEmpty;
		}

		/// <summary>
		/// Returns the assigned unit which is used to determine the width of the image.
		/// </summary>
		[LocalizedDescription("LD_Image_Width")]
		[DefaultValue(typeof(Unit), "")]
		[NotifyParentProperty(true)]
		public Unit Width
		{
			get
			{
				object width = this.ViewState["width"];

				if (! (width is Unit) )
					return Unit.Empty;

				return (Unit)width;

			}
			set
			{
				this.ViewState["width"] = value;
			}
		}

		/// <summary>
		/// Indicates if the Width proeprty should be serialized.
		/// </summary>
		/// <returns>True if the property should be serialized.</returns>
		[Browsable(false)]
		[EditorBrowsable(EditorBrowsableState.Never)]
		public bool ShouldSerializeWidth()
		{
			return ! this.Width.IsEmpty;
		}

		/// <summary>
		/// Represents additional attributes to include in the HTML element
		/// </summary>
		[DefaultValue((string)null)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		[EditorBrowsable(EditorBrowsableState.Never)]
		public System.Web.UI.AttributeCollection Attributes
		{
			get 
			{
				if (null == this.attributesCollection)
				{
					this.InitializeAttributesCollection();
				
				}
				return this.attributesCollection;
			}
		}

		/// <summary>
		/// Indicates if the Attributes proeprty should be serialized.
		/// </summary>
		/// <returns>True if the property should be serialized.</returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		[Browsable(false)]
		public bool ShouldSerializeAttributes()
		{
			// The null check avoids creating the collection just to count it.
			return this.attributesCollection != null && this.Attributes.Count > 0;
		}

		/// <summary>
		/// Indicates if this object should be serialized.
		/// </summary>
		/// <returns>True if this object should be serialized.</returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public override bool ShouldSerialize()
		{
			return base.ShouldSerialize() || this.ShouldSerializeAttributes() || this.ShouldSerializeHeight() || this.ShouldSerializeWidth();
		}

		/// <summary>
		/// Indicates that this object has no content.
		/// </summary>
		/// <returns>True if there is nothing to serialize or the viewstate doesn't exist.</returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public override bool IsEmpty()
		{
			// Width and Height are read through ViewState, which creates the state bag, so
			// base.IsEmpty then finds state present.
			return this.Width.IsEmpty && this.Height.IsEmpty && base.IsEmpty();
		}

		/// <summary>
		/// Let the derived class write its rendering info to the output stream.
		/// </summary>
		/// <param name="writer">The HTML writer to write to.</param>
		protected override void OnRenderAdditionalProperties( HtmlTextWriter writer )
		{
			base.OnRenderAdditionalProperties (writer);

			// Empty units are left out so no style with an empty value is written.
			if (!this.Height.IsEmpty)
				writer.AddStyleAttribute("height", this.Height.ToString());
			
			if (!this.Width.IsEmpty)
				writer.AddStyleAttribute("width", this.Width.ToString());
        }

	}
	#endregion // Infragistics.WebUI.WebControls.Image

	#region Infragistics.WebUI.WebControls.SimpleBackgroundImage

	/// <summary>
	/// A SimpleImage that is capbable of rendering as a styleReferences's background image.
	/// </summary>
	public class SimpleBackgroundImage : SimpleImage
	{
		private Infragistics.WebUI.Shared.Style _styleReference;

		/// <summary>
		/// constructs this object.
		/// </summary>
		/// <param name="imageUrlResolutionProvider">Provides the current URL resolution provider.</param>
		/// <param name="styleReference">Style that will take on the background image property.</param>
		public SimpleBackgroundImage( IProvideImageDirectoryResolution imageUrlResolutionProvider, Infragistics.WebUI.Shared.Style styleReference ) : base( imageUrlResolutionProvider )
		{
			_styleReference = styleReference;
		}

		/// <summary>
		/// Source of the image being displayed
		/// </summary>
		[LocalizedDescription("LD_Image_Url")]
		[DefaultValue("")]
		[Editor(typeof(Infragistics.WebUI.Design.FilePathUIEditor),typeof(UITypeEditor))]
		[NotifyParentProperty(true)]
		public override string Url
		{
			get
			{
				// The URL lives in the style's BackgroundImage, not in this object's view state,
				// so it is saved with the style.
				if (null != this._styleReference)
					return this._styleReference.BackgroundImage;
				else
					return string.Empty;
			}
			set
			{
				if (null != value)
				{
					value = value.Replace('\\', '/');
				}
				else
				{
					value = string.Empty;
				}

				// With no style reference the value is dropped after normalizing.
				if (null != this._styleReference)
					this._styleReference.BackgroundImage = value;
			}
		}

		/// <summary>
		/// Indicates if the Url proeprty should be serialized.
		/// </summary>
		/// <returns>True if the property should be serialized.</returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		[Browsable(false)]
		public override bool ShouldSerializeUrl()
		{
			if (null != this._styleReference && null != this._styleReference.BackgroundImage && this._styleReference.BackgroundImage.Length > 0)
				return true;
				

			return false;
		}

		/// <summary>
		/// Emits the styleReferences BackgroundImage attribute
		/// </summary>
		/// <param name="writer">The HTML writer to write to.</param>
		public override void Render(HtmlTextWriter writer)
		{
			// Only a style attribute is queued on the writer; no img tag is rendered, and the
			// caller's next tag takes the style.
			string url = base.UrlResolved;
			// An empty URL renders as "url(none)" instead of leaving the background image unset.
			if (  null  != url && url.Length > 0)
				url = "url(" + url + ")";
			else
				url = "url(none)";

			writer.AddStyleAttribute(HtmlTextWriterStyle.BackgroundImage, url);
		}
	}
	#endregion // Infragistics.WebUI.WebControls.SimpleBackgroundImage
}
