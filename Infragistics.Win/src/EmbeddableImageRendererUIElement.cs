#region Using directives

using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.Windows.Forms;

#endregion // Using directives

namespace Infragistics.Win
{
	/// <summary>
	/// A UIElement class for displaying an <see cref="EmbeddableImageRenderer"/>'s values.
	/// </summary>
	public class EmbeddableImageRendererUIElement : EmbeddableUIElementBase
	{
		private object lastOwnerVal = null;
		private System.IO.Stream	imageStream = null;
		private bool     disposeCachedImage = false;
		private Image    cachedImage = null;

		#region Constructor
		/// <summary>
		/// Contructor for an EmbeddableImageRendererUIElement class
		/// </summary>
		/// <param name="parentElement">Parent element</param>
		/// <param name="owner">EmbeddableEditorOwnerBase object</param>
		/// <param name="editor">EmbeddableEditorBase object</param>
		/// <param name="ownerContext">Owner context</param>
		/// <param name="includeEditElements">if true, then any elements belonging to the edit part of the editor should be displayed. This is passed to the editor.</param>
		/// <param name="reserveSpaceForEditElements">if true, then reserve space for the editing elements within ourself. If false, then the editing elements will overlap the data area.</param>
		/// <param name="drawOuterBorders">Indicates whether we should draw borders for this element</param>
		/// <param name="isToolTip">Indicates whether the supplied ownerContext is for a tooltip or not</param>
		public EmbeddableImageRendererUIElement(
			UIElement parentElement,
			EmbeddableEditorOwnerBase owner,
			EmbeddableEditorBase editor,
			object ownerContext,
			bool includeEditElements,
			bool reserveSpaceForEditElements,
			bool drawOuterBorders,
			bool isToolTip) 
			: base(parentElement, owner, editor, ownerContext, includeEditElements, reserveSpaceForEditElements, drawOuterBorders, isToolTip)
		{
		}

		internal void InitParent(UIElement parent)
		{
			this.parentElement = parent;
		} 
		#endregion //Constructor

		#region Properties

		#region ImageRenderer
		internal EmbeddableImageRenderer ImageRenderer
		{
			get 
			{
				return (EmbeddableImageRenderer)this.Editor ; 
			}
		}
		#endregion ImageRenderer

		#region DisplayStyle
		internal EmbeddableElementDisplayStyle DisplayStyle
		{
			get  
			{ 
				EmbeddableEditorOwnerBase owner = this.Owner;
				object ownerContext = this.OwnerContext;

				if (owner != null)
				{
					EmbeddableElementDisplayStyle retType = owner.GetDisplayStyle(ownerContext);

					return retType;
				}

				// Without an owner, Standard is used, which gives no hover borders.
				return EmbeddableElementDisplayStyle.Standard; 
			}
		}
		#endregion DisplayStyle

		#region DrawAsActive
		internal bool DrawAsActive
		{
			get
			{
				EmbeddableEditorBase editor = this.Editor;
				if (null == editor)
					return false;

				EmbeddableElementDisplayStyle displayStyle = this.DisplayStyle;

				if (EmbeddableElementDisplayStyle.Office2000 == displayStyle ||
					EmbeddableElementDisplayStyle.OfficeXP  == displayStyle )
				{
					bool drawAsActive = false;

					DefaultableBoolean drawAsActiveOwner = this.Owner.DrawAsActive(this.OwnerContext);

					// An explicit True or False from the owner overrides hot tracking. Only
					// Default falls through to the hover test.
					if (DefaultableBoolean.True == drawAsActiveOwner)
						drawAsActive = true;
					else if (DefaultableBoolean.False == drawAsActiveOwner)
						drawAsActive = false;
					else if (this.Owner.IsHotTrackingEnabled(this.OwnerContext))
					{
						// Hover is checked on the outermost element of the editor's embeddable
						// type when there is one, so hovering anywhere over that cell counts.
						UIElement elementToCheckMouseOver = this.GetAncestor(editor.GetEmbeddableElementType());

						if (null == elementToCheckMouseOver)
							elementToCheckMouseOver = this;

						if ( elementToCheckMouseOver is EmbeddableUIElementBase)
						{
							if (((EmbeddableUIElementBase)elementToCheckMouseOver).IsMouseOverElement)
								drawAsActive = true;
						}
						else
						{
							// Control.MousePosition is in screen coordinates. It is converted to
							// client coordinates before being compared with ClipRect.
							Point ptMouse = Control.MousePosition;
							
							Control control = this.Owner.GetControl(this.OwnerContext);

							// PointToClient needs a live window handle, so the check is skipped
							// for a disposed control or one without a handle.
							if (null != control && !control.IsDisposed && control.IsHandleCreated)
							{
								ptMouse = control.PointToClient(ptMouse);

								if (elementToCheckMouseOver.ClipRect.Contains(ptMouse))
									drawAsActive = true;
							}
						}
					}

					return drawAsActive;
				}

				return false;
			}
		}
		#endregion DrawAsActive

		#endregion //Properties	

		#region Methods

			#region DiposeCachedImage
		private void DiposeCachedImage()
		{
			// Only an image and stream this element owns are released. Shared ones, such as the
			// default image, are left as they are.
			if (this.disposeCachedImage)
			{
				if (null != this.cachedImage)
					this.cachedImage.Dispose();

				this.cachedImage = null;

				// The stream is closed after the image is disposed, because a GDI+ image built
				// from a stream needs that stream to stay open for as long as the image is alive.
				if (null != imageStream)
					imageStream.Close();

				this.imageStream = null;
				// Resetting the flag means a second call does not dispose anything twice.
				this.disposeCachedImage = false;
			}
		}
			#endregion DiposeCachedImage
     
			#region GetCachedImage
		private Image GetCachedImage()
		{
			object val = this.Editor.GetDataFilteredDestinationValue(ConversionDirection.OwnerToEditor, this.Owner, this.OwnerContext);

			// if the value hasn't changed, leave the image alone
			if (this.lastOwnerVal != val)
			{
				// Get rid of any old image
				this.DiposeCachedImage();

				EmbeddableImageRenderer imgRenderer = this.ImageRenderer;

                // The renderer decides through disposeCachedImage whether this element owns the
                // image and stream. When it is false, DiposeCachedImage leaves them alone.
                cachedImage = imgRenderer.GetImage(val, this.Owner, this.OwnerContext, out this.imageStream, out disposeCachedImage);

				// if we don't get an image (which shouldn't happen), use the 
				// editor's default image.
				//
				if (null == cachedImage)
					cachedImage = imgRenderer.DefaultImage;

				// This is stored only after the image is built, so OnBeforeDraw sees the value as
				// unchanged only once the cache matches it.
				lastOwnerVal = val;
			}

			return cachedImage;
		}
			#endregion GetCachedImage

		#endregion //Methods	

		#region Base class over-rides

		#region ClipSelf

		/// <summary>
		/// <b>Infragistics Internal Use Only</b>
		/// Indicates whether the rect of the element should be used for clipping.
		/// </summary>
		protected override bool ClipSelf { get { return true; } }

			#endregion ClipSelf
    
			#region GetContext
		/// <summary>
		/// Returns the instance of a context class that is set for this UIElement.			
		/// </summary>
		/// <param name="type">The type of context class to retrieve</param>
		/// <param name="checkParentElementContexts">Set this to true to indicate that the method should search for 
		/// the specified context class in the parent elements collection as well</param>
		/// <returns>An instance of the type of  context class requested if it is defined for this or any parent element 
		/// or null otherwise. 
		/// 
		/// </returns>
		public override object GetContext( Type type, bool checkParentElementContexts)
		{
			#region If we dont have the requested type, bubble the request up to the parent
			// Requests for types other than EmbeddableImageRenderer or one of its base types go
			// straight to the base. A null type falls through and gets the renderer.
			if (null != type && (type != typeof( EmbeddableImageRenderer )) && 
				( typeof (EmbeddableImageRenderer).IsSubclassOf (type) == false ))
				return base.GetContext( type, checkParentElementContexts);

			#endregion

				#region We have our own context that they are requesting 
			// if they are requesting this elements context, then return it
			if (null != this.ImageRenderer)
				return (object)this.ImageRenderer;

			#endregion
            
			return base.GetContext( type, checkParentElementContexts );
		}
			#endregion GetContext
    
			#region InitAppearance

		/// <summary>
		/// <b>Infragistics Internal Use Only</b>
		/// Called to set default appearances
		/// </summary>
		/// <param name="requestedProps">The composite of the requested properties</param>
		/// <param name="appData">The AppearanceData that is to be initialized from this element</param>
		protected override void InitAppearance(ref AppearanceData appData, ref AppearancePropFlags requestedProps)
		{
			if (this.IsToolTip)
				EmbeddableEditorBase.ApplyToolTipAppearance(ref appData, ref requestedProps );

			EmbeddableElementDisplayStyle displayStyle = this.DisplayStyle;
    
			this.ImageRenderer.ResolveAppearance(ref appData, ref requestedProps, this.Owner, this.OwnerContext);
    
			if (EmbeddableElementDisplayStyle.OfficeXP == displayStyle)
			{
				appData.BorderColor =  System.Drawing.SystemColors.Highlight;

                // Removing BorderAlpha from the requested flags marks it as resolved, so later
                // appearance resolution does not supply it.
                requestedProps &= ~AppearancePropFlags.BorderAlpha;
			}
		}
			#endregion InitAppearance
    
			#region PositionChildElements

        /// <summary>
        /// Positions child elements. Derived classes can override
        /// this method and add or position child elements.
        /// </summary>
        protected override void PositionChildElements()
        {
            EmbeddableImageRenderer ir = this.ImageRenderer;

            // The existing image element is pulled out before Clear so it is reused rather than
            // recreated on every layout.
            ImageUIElement imgElem = (ImageUIElement)UIElement.ExtractExistingElement(childElementsCollection, typeof(ImageUIElement), true);

            this.ChildElements.Clear();

            if (null == imgElem)
                imgElem = new ImageUIElement(this, null);

            //RectInsideBorders
            Rectangle rectInsideBordersAndPadding = this.RectInsideBorders;

            Size padding = Size.Empty;

            // The padding shrinks each side. For example, a 100x40 rect with 2x3 padding becomes
            // 96x34.
            if ( null != this.Owner && this.Owner.GetPadding(this.OwnerContext, out padding) )
                rectInsideBordersAndPadding.Inflate(-padding.Width, -padding.Height);

            imgElem.Rect = rectInsideBordersAndPadding;

            //The UIElement to determine the resized image
            imgElem.Scaled = true;

            // if we have no owner, let the image that the user set get rendered
            Image img = imgElem.Image;

            // Without an owner there is no value to fetch, so whatever image was already on the
            // element is kept.
            if (null != this.Owner)
                img = this.GetCachedImage();

            imgElem.Image = img;

            // Process transparency
            //
            Color transparent = ir.GetResolvedTransparentColor(this.Owner, this.OwnerContext);

            // A transparent colour with zero alpha is already invisible, so no colour map is
            // needed for it.
            if (!transparent.IsEmpty && 0 != transparent.A)
            {
                ColorMap cm = new ColorMap();
                cm.OldColor = transparent;
                cm.NewColor = Color.Transparent;
                imgElem.ColorMaps = new ColorMap[] { cm };
            }
            else
                imgElem.ColorMaps = null;


            // if we have an image, and the image can be scaled
            //
            Size sizeImage = null == img ? Size.Empty : img.Size;

            if (null != img && sizeImage.Width > 0 && sizeImage.Height > 0)
            {
                imgElem.MaintainAspectRatio = ir.MaintainAspectRatio;

                imgElem.DrawBorderShadow = ir.DrawBorderShadow;
                imgElem.BorderShadowColor = ir.BorderShadowColor;
                imgElem.BorderShadowDepth = ir.BorderShadowDepth;

                switch (ir.ScaleImage)
                {
                    case ScaleImage.Always:
                        imgElem.Scaled = true;
                        break;
                    case ScaleImage.Never:
                        imgElem.Scaled = false;
                        break;
                    case ScaleImage.OnlyWhenNeeded:
                        // Example for OnlyWhenNeeded: with a 100x50 area, a 40x30 image and a 5
                        // pixel shadow, 100/45 and 50/35 are both above 1, so the image is drawn
                        // unscaled. A 40x50 image gives 50/55, below 1, so it is scaled. A ratio
                        // of exactly 1 also scales.
                        if ((float)rectInsideBordersAndPadding.Width / (sizeImage.Width + (ir.DrawBorderShadow ? ir.BorderShadowDepth : 0)) > 1)
                        {
                            if ((float)rectInsideBordersAndPadding.Height / (sizeImage.Height + (ir.DrawBorderShadow ? ir.BorderShadowDepth : 0)) > 1)
                                imgElem.Scaled = false;
                            else
                                imgElem.Scaled = true;
                        }
                        else
                            imgElem.Scaled = true;
                        break;
                }
            }

            // re-verify the rect
            if (null != imgElem)
            {
                // The rect is assigned again after the scaling and shadow settings have been
                // applied.
                imgElem.Rect = rectInsideBordersAndPadding;

                this.ChildElements.Add(imgElem);
            }
        }

			#endregion PositionChildElements
    
			#region IsDataFullyVisible
		/// <summary>
		/// Returns true if the element can paint the complete data that it's supposed to be
		/// displaying. 
		/// </summary>
		/// <remarks>
		/// <p class="body">If the element is clipped and any portion of the data is not displayed
		/// (such as text being displayed in a small area and being truncated), this method should
		/// return false. This functionality is used by the owner underlying data for this element
		/// to determine the behavior such as the tooltip to display when auto-tooltips are enabled.</p>
		/// </remarks>
		public override bool IsDataFullyVisible
		{
			// We need to always show the tooltip
			//
			get { return true; }
		}
			#endregion IsDataFullyVisible
    
			#region OnBeforeDraw

		/// <summary>
		/// Called before the element's DrawElement is called.
		/// </summary>
		protected override void OnBeforeDraw()
		{
			if (null != this.Owner)
			{
				object val = this.Editor.GetDataFilteredDestinationValue(ConversionDirection.OwnerToEditor, this.Owner, this.OwnerContext);

				// if the value changed, dirty our child elements so we get re-positioned
				if (this.lastOwnerVal != val)
					this.DirtyChildElements(false);
			}

			base.OnBeforeDraw();
		}
			#endregion OnBeforeDraw

			#region OnAfterDraw
		/// <summary>
		/// Called after the element has been drawn. Note: this is for internal use only.
		/// </summary>
		/// <param name="defaultDrawParams"></param>
		protected override void OnAfterDraw( ref UIElementDrawParams defaultDrawParams )
		{
			base.OnAfterDraw( ref defaultDrawParams );
		}
			#endregion OnAfterDraw
            
			#region OnMouseEnter
		/// <summary>
		/// Invoked when the mouse has entered the bounds of the element and the UseHotTracking property
		/// has been set for this appearance.
		/// </summary>
		protected internal override void OnMouseEnter()
		{
			base.OnMouseEnter();
			// Dirtying on hover changes lets the active border from DrawAsActive appear or
			// disappear.
			this.DirtyChildElements();
		}
			#endregion OnMouseEnter
    
			#region OnMouseLeave
		/// <summary>
		/// Invoked when the mouse has left the bounds of the element and the UseHotTracking property
		/// has been set for this appearance.
		/// </summary>
		protected internal override void OnMouseLeave()
		{
			base.OnMouseLeave();

			this.DirtyChildElements();
		}
			#endregion OnMouseLeave
    
			#region DrawBackColor
		// We shouldn't draw back color becuase the background could have other elements in it
		// that we are overlapping.
		// 
		/// <summary>
		/// Draws the back color of element for the given back brush.
		/// </summary>
		/// <param name="drawParams">Information about the current draw operation.</param>
		protected override void DrawBackColor( ref UIElementDrawParams drawParams )
		{
			// Since we don't want to overlap other elements, only draw back color
			// if we are the uppermost embeddable element.
			// 
			if ( this.HighestLevelEmbeddableElement != this )
				return;

			base.DrawBackColor( ref drawParams );
		}

			#endregion // DrawBackColor

			#region OnDispose

		/// <summary>
		/// Called during the element's dispose operation. This gives an opportunity to dispose of any 
		/// resources that are exclusive to this element and won't automatically be taken care of by the element.
		/// </summary>
		protected override void OnDispose()
		{
			// Owned image resources are released here because the base dispose does not know about
			// them.
			this.DiposeCachedImage();			

			base.OnDispose();
		}
			#endregion OnDispose-END
    
			#region BorderStyle

		/// <summary>
		/// <b>Infragistics Internal Use Only</b>
		/// Returns the border style to use when drawing a default border.
		/// </summary>
		public override UIElementBorderStyle BorderStyle
		{
			get
			{
				if (!this.DrawOuterBorders)
					return UIElementBorderStyle.None;

				EmbeddableEditorBase editor = this.Editor;

				if (null == editor)
					return UIElementBorderStyle.None;

                // If a SelStrip uielement is embedded inside an EmbeddableUIElementBase element,
                // embeddable element's Editor will be the combo editor and GetEmbeddableElementType
                // would return the type of the combo editor's embeddable element in which case we
                // want to be returning none for borders.
                // 
                if ( this.GetType( ) != editor.GetEmbeddableElementType( ) )
					return UIElementBorderStyle.None;

				EmbeddableElementDisplayStyle displayStyle = this.DisplayStyle;
			
				UIElementBorderStyle retType = UIElementBorderStyle.None;
			
				if ( EmbeddableElementDisplayStyle.Standard == displayStyle )
				{
					// Standard style uses the owner's border style, or None if the owner supplies
					// none.
					if ( !this.Owner.GetBorderStyle( this.OwnerContext, out retType ) )
						retType = UIElementBorderStyle.None;
				}
				else
				{
					if ( EmbeddableElementDisplayStyle.Office2000 == displayStyle ||
						EmbeddableElementDisplayStyle.OfficeXP  == displayStyle ||
						EmbeddableElementDisplayStyle.Office2003  == displayStyle ||
						EmbeddableElementDisplayStyle.VisualStudio2005  == displayStyle )
					{
						if(this.DrawAsActive)
						{	
							// When active, Office2000 gets an inset border and the other Office
							// and VisualStudio2005 styles get a solid one. When inactive, there is
							// no border.
							retType = EmbeddableElementDisplayStyle.Office2000 == displayStyle ? UIElementBorderStyle.Inset : UIElementBorderStyle.Solid;
						}
					}
				}

				return retType;
			}
		}
			#endregion BorderStyle
    
			#region HighestLevelEmbeddableElement
		internal EmbeddableUIElementBase HighestLevelEmbeddableElement
		{
			get
			{
				EmbeddableUIElementBase retVal = null;
				
				retVal = this.GetAncestor( this.Editor.GetEmbeddableElementType( ) ) as EmbeddableUIElementBase;

				return retVal;
			}
		}
			#endregion // HighestLevelEmbeddableElement

		#endregion //Base class over-rides
	} // end of class
} // end of namespace
