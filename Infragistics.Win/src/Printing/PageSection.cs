using System;
using System.ComponentModel;
using System.Drawing;
using System.Runtime.Serialization;
using System.Windows.Forms;
using Infragistics.Shared;
using Infragistics.Shared.Serialization;

namespace Infragistics.Win.Printing
{
	/// <summary>
	/// Base class represnting a page section within an UltraPrintDocument. 
	/// </summary>
	[ Serializable, TypeConverter( typeof(ExpandableObjectConverter) ) ] 
	public class PageSection : SubObjectBase, ISerializable, IDeserializationCallback
	{
		/// <summary>
		/// This stays null until Appearance is read or set, which lets HasAppearance and
		/// ShouldSerializeAppearance skip holders that were never created.
		/// </summary>
		private AppearanceHolder appearanceHolder;
		
		/// <summary>
		/// These defaults must stay in step with the DefaultValue attributes, ShouldSerialize,
		/// Reset and GetTargetObjectData, which all compare against Default and All.
		/// </summary>
		private Infragistics.Win.UIElementBorderStyle borderStyle = Infragistics.Win.UIElementBorderStyle.Default;
		private Border3DSide borderSides = Border3DSide.All;
		
		/// <summary>
		/// Padding and margins are created lazily. Null means never touched, and every consumer
		/// checks for null before reading them.
		/// </summary>
		private Margins padding;
		private Margins margins;

		/// <summary>
		/// The normal constructor always sets this, but the deserialization constructor leaves it
		/// null. That is why Document is null-checked before each use.
		/// </summary>
		private UltraPrintDocument document;

		/// <summary>
		/// Initializes a new instance of the <see cref="PageSection"/> class
		/// </summary>
		/// <param name="document">The associated document</param>
		public PageSection(UltraPrintDocument document)
		{
			// A section can't be built without a document, because the document supplies the
			// colour style when printing and is checked before any size change.
			if ( null == document)
				throw new ArgumentNullException("document");

			this.document = document;
		}

		/// <summary>
		/// The constructor used when this class is being deserialized.
		/// </summary>
		/// <param name="info">The SerializationInfo for this serialization</param>
		/// <param name="context">The StreamingContext for this serialization</param>
		protected PageSection( SerializationInfo info, StreamingContext context )
		{
			// Entries whose names are not recognised are skipped without error. Any field whose
			// entry is absent keeps its field-initialiser default, which is All or Default for the
			// border.
			foreach (SerializationEntry entry in info)
			{
				switch (entry.Name)
				{
					case "Margins":
						this.margins = (Margins)Utils.DeserializeProperty( entry, typeof( Margins ), null );
						break;
                    case "Padding":
						this.padding = (Margins)Utils.DeserializeProperty( entry, typeof(Margins), null );
						break;
					case "BorderSides":
						this.borderSides = (Border3DSide)Utils.DeserializeProperty( entry, typeof(Border3DSide), this.borderSides);
						break;
					case "BorderStyle":
						this.borderStyle = (Infragistics.Win.UIElementBorderStyle)Utils.DeserializeProperty( entry, typeof(Infragistics.Win.UIElementBorderStyle), this.borderStyle);
						break;
					case "Tag":
						// The Tag entry is handed to the base class to deserialize, because the
						// tag value is stored there.
						base.DeserializeTag( entry );
						break;
					case "Appearance":
						this.appearanceHolder = (AppearanceHolder)Utils.DeserializeProperty( entry, typeof(AppearanceHolder), null );
						break;
				}
			}
		}

		/// <summary>
		/// The appearance settings for this object. default values are those specified as the defaults 
		/// for the region associated with this page section (see UltraPrintDocument.Region). 
		/// </summary>
		[ LocalizedDescription("LD_PageSection_P_Appearance") ]
		[ LocalizedCategory("LC_Appearance")]
		[ DesignerSerializationVisibility(DesignerSerializationVisibility.Visible) ]
		public AppearanceBase Appearance
		{
			get
			{
				// Reading Appearance creates the holder, but HasAppearance can still report false
				// until an appearance is actually assigned to it.
				if ( this.appearanceHolder == null )
					this.CreateAppearanceHolder( ref this.appearanceHolder );
				return this.appearanceHolder.Appearance;
			}

			set
			{ 
				// The holder is only written when the value differs or no appearance is held yet.
				// Even so, the change notification is raised on every set.
				this.SetAppearanceHolder( ref this.appearanceHolder, value );
				this.NotifyPropChange( UltraPrintDocumentPropertyIds.Appearance );
			}
		}

		/// <summary>
		/// True if the Appearance property has been set.
		/// </summary>
		[ DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) ]
		[Browsable(false)]
		public bool HasAppearance
		{
			// This reports false while the holder is still null, so reading it never creates the
			// holder.
			get{ return (this.appearanceHolder != null) ? this.appearanceHolder.HasAppearance : false;}
		}

		/// <summary>
		/// Returns true if the <see cref="Appearance"/> property needs to be serialized. Otherwise false.
		/// </summary>
		/// <returns></returns>
		protected bool ShouldSerializeAppearance()
		{
			return null != this.appearanceHolder && this.appearanceHolder.ShouldSerialize();
		}

		/// <summary>
		/// Resets the <see cref="Appearance"/> property to its default value.
		/// </summary>
		public void ResetAppearance()
		{
			// If no appearance is held there is nothing to reset, so no change notification is
			// sent.
			if ( this.HasAppearance )
			{
				this.appearanceHolder.Reset( );
				this.NotifyPropChange( UltraPrintDocumentPropertyIds.Appearance );
			}
		}
	
		 
		/// <summary>
		/// Indicates the border style for this section.
		/// </summary>
		[ LocalizedDescription("LD_PageSection_P_BorderStyle") ]
		[ LocalizedCategory("LC_Appearance")]
		[ DefaultValue(Infragistics.Win.UIElementBorderStyle.Default)]
		public Infragistics.Win.UIElementBorderStyle BorderStyle
		{ 
			get{ return this.borderStyle; }

			set
			{ 
				// Setting the same value returns early, before the document check, so assigning an
				// unchanged value never throws.
				if ( value == this.borderStyle )
					return;

				// The border width changes the inner area, so the document is asked to confirm
				// that a size change is allowed before the field is written. If it throws, the old
				// value is kept.
				if ( null != this.Document )
					this.Document.VerifyPageSectionSizeChangeSupported( );

				this.borderStyle = value;

				//notify listeners of property change
				this.NotifyPropChange( UltraPrintDocumentPropertyIds.BorderStyle );
			}
		}

		/// <summary>
		/// Specifies the side of the section where the border should be drawn
		/// </summary>
		[ DefaultValue(Border3DSide.All) ]
		[ LocalizedDescription("LD_PageSection_P_BorderSides") ]
		[ LocalizedCategory("LC_Appearance")]
		public Border3DSide BorderSides
		{ 
			get{ return this.borderSides; }

			set
			{ 
				// Setting the same value returns early, before the document check, so assigning an
				// unchanged value never throws.
				if ( value == this.borderSides )
					return;

				// Which sides carry a border changes the inner area, so the document is asked to
				// confirm that a size change is allowed first.
				if ( null != this.Document )
					this.Document.VerifyPageSectionSizeChangeSupported( );

				this.borderSides = value;

				//notify listeners of property change
				this.NotifyPropChange( UltraPrintDocumentPropertyIds.BorderSides );
			}
		}

		/// <summary>
		/// Define the inset space between the margins and the info 
		/// drawn in the section
		/// </summary>
		[ DesignerSerializationVisibility(DesignerSerializationVisibility.Content) ]
		[ LocalizedCategory("LC_Appearance")]
		[ LocalizedDescription("LD_PageSection_P_Padding") ]
		public Margins Padding
		{
			get
			{ 
				if ( null == this.padding )
				{
					// The handler is attached on creation so that later edits to Left, Top and the
					// other values reach OnSubObjectPropChanged.
					this.padding = new Margins(0,0,0,0,false);
					this.padding.SubObjectPropChanged += this.SubObjectPropChangeHandler;
				}
				return this.padding; 
			}
		}

		/// <summary>
		/// Returns true if Padding property has been set to a non-default value.
		/// </summary>
		[ DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) ]
		[Browsable(false)]
		public bool HasPadding
		{
			// This is true once Padding has been read, even if every value is still zero, because
			// reading Padding creates it.
			get	{ return null != this.padding; }
		}

		/// <summary>
		/// Returns true if the <see cref="Padding"/> property needs to be serialized. Otherwise false.
		/// </summary>
		/// <returns></returns>
		protected bool ShouldSerializePadding()
		{
			return null != this.padding && this.padding.ShouldSerialize();
		}

		/// <summary>
		/// Resets the <see cref="Padding"/> property to its default value.
		/// </summary>
		public void ResetPadding()
		{
			// The object is reset in place and stays in existence, so HasPadding remains true
			// afterwards.
			if ( null != this.padding )
				this.padding.Reset();
		}

		/// <summary>
		/// The associated document
		/// </summary>
		[ DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) ]
		[Browsable(false)]
		public UltraPrintDocument Document
		{
			get{ return this.document; }
		}

		/// <summary>
		/// Define the inset space between the inside of the border 
		/// and the margin information 
		/// </summary>
		[ LocalizedCategory("LC_Appearance")]
		[ DesignerSerializationVisibility(DesignerSerializationVisibility.Content) ]
		[ LocalizedDescription("LD_PageSection_P_Margins") ]
		public Margins Margins
		{
			get
			{ 
				if ( null == this.margins )
				{
					// The handler is attached on creation so that later edits reach
					// OnSubObjectPropChanged.
					this.margins = new Margins(0,0,0,0,false);
					this.margins.SubObjectPropChanged += this.SubObjectPropChangeHandler;
				}
				return this.margins; 
			}
		}

		/// <summary>
		/// Returns true if Margins property has been set to a non-default value.
		/// </summary>
		[ DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) ]
		[Browsable(false)]
		public bool HasMargins
		{
			// This is true once Margins has been read, even if every value is still zero.
			get	{ return null != this.margins; }
		}


		/// <summary>
		/// Returns true if the <see cref="Margins"/> property needs to be serialized. Otherwise false.
		/// </summary>
		/// <returns></returns>
		protected bool ShouldSerializeMargins()
		{
			return null != this.margins && this.margins.ShouldSerialize();
		}

		/// <summary>
		/// Resets the <see cref="Margins"/> property to its default value.
		/// </summary>
		public void ResetMargins()
		{
			// The object is reset in place and stays in existence, so HasMargins remains true
			// afterwards.
			if ( null != this.margins )
				this.margins.Reset();
		}

		private void CreateAppearanceHolder( ref AppearanceHolder appearanceHolder )
		{ 
			if ( null == appearanceHolder )
			{
				appearanceHolder = new AppearanceHolder();
				appearanceHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
			}
		}
		
		private void SetAppearanceHolder( ref AppearanceHolder appearanceHolder, AppearanceBase value )
		{
			// A write happens when there is no holder, when the holder has no appearance, or when
			// the value differs from the current one. Only the same appearance assigned again is
			// skipped.
			if ( null == appearanceHolder ||
				 false == appearanceHolder.HasAppearance ||
				 value != appearanceHolder.Appearance )
			{
				if ( null == appearanceHolder )
					this.CreateAppearanceHolder( ref appearanceHolder );

				appearanceHolder.Appearance = value;
			}
		}

		/// <summary>
		/// Called when a property of the sub object has been modified and notifications
		/// were enabled for the sub object.
		/// </summary>
		/// <param name="propChangeInfo">The PropChangeInfo object which may contain additional 
		/// information about the change.</param>
		protected override void OnSubObjectPropChanged( PropChangeInfo propChangeInfo )
		{
			// The appearance is checked first. Its change is forwarded without a size check,
			// because appearance does not change the inner areas.
			if ( this.HasAppearance &&
				 propChangeInfo.Source == this.appearanceHolder.RootAppearance )
			{
				this.NotifyPropChange( UltraPrintDocumentPropertyIds.Appearance, propChangeInfo );
			}
			else if ( propChangeInfo.Source == this.padding )
			{
				// Unlike appearance, a padding or margin change alters the inner areas, so it
				// needs the same size-change check as the border setters.
				if ( null != this.Document )
					this.Document.VerifyPageSectionSizeChangeSupported( );

				this.NotifyPropChange( UltraPrintDocumentPropertyIds.Padding, propChangeInfo );
			}
			else if ( propChangeInfo.Source == this.margins )
			{
				if ( null != this.Document )
					this.Document.VerifyPageSectionSizeChangeSupported( );

				this.NotifyPropChange( UltraPrintDocumentPropertyIds.Margins, propChangeInfo );
			}
			else
				base.OnSubObjectPropChanged( propChangeInfo );
		}

        /// <summary>
        /// Draws the section in the specified rectangle.
        /// </summary>
        /// <param name="g">The graphics context.</param>
        /// <param name="sectionRect">The area of the section</param>
        /// <param name="clientRect">The client area of the control.</param>
		public virtual void PrintSection( Graphics g, Rectangle sectionRect, Rectangle clientRect  )
		{
			AppearanceBase appearance = this.HasAppearance ? this.Appearance : null;

			// Only the margins are removed here. The border and padding are handled inside
			// PrintBackgroundHelper, or left for the caller.
			if ( null != this.margins )
				sectionRect = this.margins.AdjustRect( sectionRect, false );

			//Print background
			this.PrintBackgroundHelper( appearance, g, sectionRect, clientRect );
		}

		private Rectangle PrintBackgroundHelper( AppearanceBase appearance, Graphics g, Rectangle workRect, Rectangle parentClientRect ) 
		{ 
			// A deserialized section can have no document. In that case nothing is drawn and the
			// rectangle comes back unchanged.
			if ( null == this.Document )
				return workRect;

			// Without an appearance, an empty AppearanceData is used, so only the border defaults
			// below can produce any drawing.
			AppearanceData appData = null != appearance ? appearance.Data : new AppearanceData();

			AlphaBlendMode alphaBlendMode = AlphaBlendMode.Disabled; // Not supported but here for reference.
			
			// Background color
			//
			if ( appData.HasPropertyBeenSet( AppearancePropFlags.BackColor ) )
			{
				Rectangle backgroundGradientRect;

				switch ( appData.BackGradientAlignment )
				{
					case GradientAlignment.Form:
					case GradientAlignment.Container:
						// Ignore those
						backgroundGradientRect = parentClientRect;
						break;
					case GradientAlignment.Client:
						backgroundGradientRect = parentClientRect;
						break;
					case GradientAlignment.Element:
                    default:
						backgroundGradientRect = workRect;
						break;
				}

				{
					// The alignment is forced to Element on the local copy after the gradient
					// rectangle has been chosen, so the draw call uses that rectangle.
					appData.BackGradientAlignment = GradientAlignment.Element;

					DrawUtility.DrawBackColor( null, g, ref appData, backgroundGradientRect, workRect, true, alphaBlendMode, this.Document.PrintColorStyle );
				}
			}

			// Borders
			//
			if ( BorderStyle != UIElementBorderStyle.Default
				&& BorderStyle != UIElementBorderStyle.None )
			{				
				// These fallback colours are written into the local copy only, so the section's
				// own appearance is left unchanged.
				if ( ! appData.HasPropertyBeenSet( AppearancePropFlags.BorderColor ) )
					appData.BorderColor = SystemColors.WindowFrame;
				
				if ( ! appData.HasPropertyBeenSet( AppearancePropFlags.BorderColor3DBase ) )			
					appData.BorderColor3DBase = SystemColors.Control;

                UIElementBorderWidths borderWidths = DrawUtility.CalculateBorderWidths(this.borderStyle, this.borderSides, null);

				DrawUtility.DrawBorders( g, this.borderStyle, this.borderSides, ref appData, alphaBlendMode, workRect, workRect, this.Document.PrintColorStyle );  
				
                // The border widths are subtracted so the image background is drawn inside the
                // border. For example, a 1-unit border on all sides turns a 100x50 rectangle at
                // (0,0) into 98x48 at (1,1).
                workRect.X += borderWidths.Left;
                workRect.Width -= borderWidths.Left + borderWidths.Right;
                workRect.Y += borderWidths.Top;
                workRect.Height -= borderWidths.Top + borderWidths.Bottom;
			}

			// Image Background
			//
			if ( appData.HasPropertyBeenSet( AppearancePropFlags.ImageBackground ) ) 
			{ 
                Rectangle imageBackgroundRect;

                switch (appData.ImageBackgroundOrigin)
                {
                    case ImageBackgroundOrigin.Form:
                    case ImageBackgroundOrigin.Container:
                        // Ignore those
                        imageBackgroundRect = parentClientRect;
                        break;
                    case ImageBackgroundOrigin.Client:
                        imageBackgroundRect = parentClientRect;
                        break;
                    case ImageBackgroundOrigin.Relative:
                    default:
                        imageBackgroundRect = workRect;
                        break;
                }

                // As with the gradient, the origin is forced to Relative after the origin
                // rectangle has been chosen.
                appData.ImageBackgroundOrigin = ImageBackgroundOrigin.Relative;

                DrawUtility.DrawImageBackground(g, ref appData, alphaBlendMode, workRect, null, imageBackgroundRect, null, this.Document.PrintColorStyle);
			} 

			// The returned rectangle has the margins and border removed but still includes the
			// padding.
			return workRect;
		}

		/// <summary>
		/// Returns true if any one of the properties need to be serialized.
		/// </summary>
		/// <returns></returns>
		public virtual bool ShouldSerialize( )
		{
			return this.borderSides != Border3DSide.All ||						  
				   this.borderStyle != Infragistics.Win.UIElementBorderStyle.Default ||
				   this.ShouldSerializeAppearance( ) || this.ShouldSerializePadding( ) || this.ShouldSerializeMargins( ) ||
				   base.ShouldSerializeTag( );
		}
		
		/// <summary>
		/// This method resets the states set via methods that allow usage of multiple arguments. 
		/// </summary>
		public virtual void Reset()
		{
			this.BorderSides = Border3DSide.All;
			this.BorderStyle = UIElementBorderStyle.Default;
			this.ResetAppearance()		   ;
			this.ResetPadding()			   ;
			this.ResetMargins()			   ;
			base.ResetTag()				   ;
		}
			
		/// <summary>
		/// Returns a string representation of the object.
		/// </summary>
		/// <returns>String representation of the object.</returns>
		public override string ToString()
		{
			return "Page Section";
		}

		/// <summary>
		/// Returns the rectangle for the specified section area within the specified page section rectangle.
		/// </summary>
		/// <param name="sectionRect">Page section rectangle</param>
		/// <param name="area">Enumeration specifying the area within the page section rectangle which the returned 
		/// rectangle should represent.</param>
		/// <returns>A rectangle for the specified section area within the specified page section rectangle.</returns>
		internal Rectangle GetSectionArea( Rectangle sectionRect, PageSectionArea area )
		{
			// Overall is returned before anything is removed.
			if ( PageSectionArea.Overall == area )
				return sectionRect;

			// Margins
			//
			if ( null != this.margins )
				sectionRect = this.margins.AdjustRect( sectionRect, false );
			
			if ( PageSectionArea.WithinMargins == area )
				return sectionRect;



			// Borders
			//
            if (BorderStyle != UIElementBorderStyle.Default
                && BorderStyle != UIElementBorderStyle.None
                && (0 != borderSides))
            {
                UIElementBorderWidths borderWidths = DrawUtility.CalculateBorderWidths(this.borderStyle, this.borderSides, null);

                // Calculate the retangle contents inside the borders.
                sectionRect.X += borderWidths.Left;
                sectionRect.Width -= borderWidths.Left + borderWidths.Right;
                sectionRect.Y += borderWidths.Top;
                sectionRect.Height -= borderWidths.Top + borderWidths.Bottom;
            }

			if ( PageSectionArea.WithinBorders == area )
				return sectionRect;

            
			// Padding
			//
			if ( null != this.padding )
				sectionRect = this.padding.AdjustRect( sectionRect, false );

			if ( PageSectionArea.WithinPadding == area )
				return sectionRect;

			// Any unrecognised area value gets the fully inset rectangle, the same as
			// WithinPadding.
			return sectionRect;
		}

        /// <summary>
		/// Allows the subclass to resolve the appearance by propagating the values of the appearance through other 
		/// parent and owning objects of this object.
		/// </summary>
		/// <param name="appearance"><see cref="AppearanceData"/> instance that properties need to be resolved into.</param>
		/// <param name="requestedProps">Properties that need to be resolved.</param>
		public void ResolveAppearance( ref AppearanceData appearance, ref AppearancePropFlags requestedProps )
		{
			// Resolve first against self, then the doc.
			//
			if ( this.HasAppearance )
				this.Appearance.MergeData( ref appearance, ref requestedProps	);				

		
			// The section's own values are merged before the document's, so the section wins for
			// any property already resolved by the time the document is asked.
			if ( null != this.Document ) 
			{ 
				if ( this.Document.HasAppearance )
					this.Document.Appearance.MergeData( ref appearance, ref requestedProps	);				
			} 
		}
		

		/// <summary>
        /// Called during serialization. Subclasses should override this method 
        /// to add members to serialize.
		/// </summary>
		/// <param name="info">The SerializationInfo with which to populate the data</param>
		/// <param name="context">The source for this serialization</param>
		protected virtual void GetObjectData( SerializationInfo info, StreamingContext context )
		{
		}

		/// <summary>
		/// This method is called when the deserialization for this object is complete. This gets 
		/// called after the constructor is called.
		/// </summary>
		/// <param name="sender">The object that invoked deserialization.</param>
		protected virtual void OnDeserialization( object sender )
		{
		}

		/// <summary>
		/// Initializes this object to be a copy of source object.
		/// </summary>
		/// <param name="source">Source object to copy</param>
		public virtual void InitializeFrom( PageSection source )
		{
			// Reset this object and then initialize
			//
			this.Reset();

			// Reset runs first, so a null source leaves this section at its default values instead
			// of unchanged.
			if ( null == source )
				return;

			// Appearance
			//
			if ( this.HasAppearance || source.HasAppearance )
			{
				// Since appearanceHolder could be null, we need to create it here.
				// 
				if ( null == this.appearanceHolder )
				{
					this.appearanceHolder = new AppearanceHolder( );
					this.appearanceHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
				}

				if ( source.HasAppearance )
					this.appearanceHolder.InitializeFrom( source.appearanceHolder );
				else
					this.appearanceHolder.Reset( );
			}

			// Padding
			//
			if ( this.HasPadding || source.HasPadding )
			{
				// Padding is read here, which creates it. The values are copied one by one, so the
				// source's Margins object is never shared.
				this.Padding.Reset();

				if ( source.HasPadding )
				{
					this.Padding.Left = source.Padding.Left;
					this.Padding.Top = source.Padding.Top;
					this.Padding.Right = source.Padding.Right;
					this.Padding.Bottom = source.Padding.Bottom;
					this.Padding.Tag = source.Padding.Tag;
				}
			}

			// Margin
			//
			if ( this.HasMargins || source.HasMargins )
			{
				this.Margins.Reset();

				if ( source.HasMargins )
				{
					this.Margins.Left = source.Margins.Left;
					this.Margins.Top = source.Margins.Top;
					this.Margins.Right = source.Margins.Right;
					this.Margins.Bottom = source.Margins.Bottom;
					this.Margins.Tag = source.Margins.Tag;
				}
			}
            
			// Misc properties
			//
			this.borderSides = source.borderSides;
			
			this.borderStyle  = source.borderStyle;

			this.tagValue                = source.tagValue;
		}
		/// <summary>
		/// Disposes of the object.
		/// </summary>
		protected override void OnDispose()
		{
			if ( null != this.appearanceHolder )
			{
				// The handler is detached before the reset, so the reset raises no notification
				// back into this disposing section.
				this.appearanceHolder.SubObjectPropChanged -= this.SubObjectPropChangeHandler;
				this.appearanceHolder.Reset();
				this.appearanceHolder = null;
			}

			base.OnDispose();
		}

		// implement ISerializable

		private void GetTargetObjectData( SerializationInfo info, StreamingContext context )
		{
            // Only non-default values are written. On loading, a missing entry leaves the field
            // default, so the saved state and the loaded state match.
            if ( this.ShouldSerializeMargins() )
               Utils.SerializeProperty( info, "Margins", this.Margins );

            if (this.ShouldSerializePadding())
				Utils.SerializeProperty( info, "Padding", this.Padding );

			if ( this.BorderSides != Border3DSide.All )
				Utils.SerializeObjectProperty( info, "BorderSides",this.BorderSides );
            
			if ( Infragistics.Win.UIElementBorderStyle.Default != BorderStyle )
				Utils.SerializeObjectProperty( info, "BorderStyle", this.BorderStyle );

            if ( this.ShouldSerializeAppearance() )
                Utils.SerializeProperty( info, "Appearance", appearanceHolder );

            if (this.ShouldSerializeTag())
				base.SerializeTag( info );

			// The subclass hook runs last, after the base entries have been added.
			this.GetObjectData( info, context );
		}

		void ISerializable.GetObjectData( SerializationInfo info, StreamingContext context )
		{
            // Exceptions thrown while gathering the serialization data are ignored.
            //
            try
            {
			    // Any exception is swallowed, which can leave the SerializationInfo only partly
			    // filled.
			    this.GetTargetObjectData( info, context );
            }
            catch (Exception)
            {
            }
		}

		/// <summary>
		/// Event handlers are not serialized, so they are attached again here. Otherwise edits made
		/// after loading would raise no change notifications.
		/// </summary>
		void IDeserializationCallback.OnDeserialization( object sender )
		{
			// re-initialize the svelte object's listeners
			//
			if ( null != this.appearanceHolder )
				this.appearanceHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;

			if( null != this.margins )
				this.margins.SubObjectPropChanged += this.SubObjectPropChangeHandler;

			if( null != this.padding )
				this.padding.SubObjectPropChanged += this.SubObjectPropChangeHandler;

			this.OnDeserialization( sender );
		}
	}
}
