using System;
using System.Collections;
using System.Resources;
using System.Text;
using System.Drawing.Design;
using System.ComponentModel;

namespace Infragistics.WebUI.Shared
{
	#region StyleEx

	/// <summary>
	/// StyleEx inherits the base Style and provides for some strong typed properties
	/// designed more to suit the common usages of the Style class for design-time interfacing.
	/// </summary>
	public class StyleEx: Style
	{
		#region declaration
		/// <summary>
		/// Created lazily by the Gradient getter, so null means no gradient has ever been touched
		/// and nothing is persisted.
		/// </summary>
		Gradient gradient;
		#endregion

		/// <summary>
		/// Initializes a new StyleEx object.
		/// </summary>
		public StyleEx()
		{
			// A finalizer is never needed for this object, so it is taken off the finalization
			// queue as soon as it is built.
			GC.SuppressFinalize( this );
		}

		#region Methods

		/// <summary>
		/// Resets <see cref="Gradient"/> to default value. This method is for internal use only (accessed through reflection).
		/// </summary>
		[EditorBrowsable( EditorBrowsableState.Never )]
		public void ResetGradient( )
		{
			// Only an existing gradient with data is reset, so resetting never creates one through
			// the Gradient getter.
			if ( this.HasGradient )
			{
				this.gradient.Reset( );
				UpdateDesigner( designerOwner, ownerPropName );
			}
		}

		/// <summary>
		/// Determines whether the <see cref="Gradient"/> property should be persisted. 
		/// This method is for internal use only (accessed through reflection).
		/// <returns>Returns a value indicating if the property needs to persist. If false is returned, the Gradient will be reset to its default value.</returns>
		/// </summary>
		[EditorBrowsable( EditorBrowsableState.Never )]
		protected bool ShouldSerializeGradient( )
		{
			// Tests the field rather than the property, because reading Gradient would always
			// create an instance and make this always true.
			return this.gradient != null;
		}
		
		#endregion //Methods

		#region Properties

		#region Public Properties

			#region Gradient

		/// <summary>
		/// Returns true if the gradient holds data.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]		
		public bool HasGradient
		{
			get{ return WebObjectBase.IsDataPossible( this.gradient ); }
		}

		/// <summary>
		/// Returns the gradient of the style.
		/// </summary>
		[LocalizedDescription("LD_Style_P_Gradient")]	
		[NotifyParentProperty(true)]
		public Gradient Gradient 
		{
			get
			{
				// Creating on first read means a consumer never sees null; the new gradient
				// follows the style's current view state tracking.
				if ( null == this.gradient )
					this.gradient = new Gradient( this.IsTrackingViewState );
			
				return this.gradient;
			}
		}

			#endregion //Gradient
		#endregion //Public Properties	
	
		#endregion //Properties

	}
	#endregion //StyleEx

	/// <summary>
	/// StyleRepository is a shared keeper of the style definitions which will be used
	/// by the individual controls.  Each control is both responsible for registering and
	/// unregistering with the repository, as leaving controls registered could cause 
	/// memory leaks.
	/// </summary>
	public partial class StyleRepository
	{
		/// <summary>
		/// Key under which both the per-request repository and its emitted style block are stored.
		/// </summary>
		private const string CacheKey = "igstyle";
		private Hashtable controlStyles;
		private IList blockIncludes;
		private IList controls;
		private int stylesServed;
		/// <summary>
		/// Callback that hands a finished style block and its key to the page; it is set up by
		/// InitializeEmitter from a participant.
		/// </summary>
		private delegate void RegisterClientStyleBlockDelegate( string clave, string content );
		private RegisterClientStyleBlockDelegate registerClientStyles = null;
		/// <summary>
		/// Set once any control unregisters from its PreRender, which allows the block to be
		/// emitted when the last control leaves.
		/// </summary>
		private bool preRendersUnderway;
		/// <summary>
		/// Once true, later render notices emit nothing, so the style block is written at most once
		/// by NotifyOfRender.
		/// </summary>
		private bool haveStylesRendered;

		private StyleRepository( ) 
		{
			controlStyles = new Hashtable( );
			controls = new ArrayList( );
			blockIncludes = new ArrayList( );
			stylesServed = 0;
			preRendersUnderway = false;
			haveStylesRendered = false;
		}

		/// <summary>
		/// Retrieves the shared instance of the current request, creating it if it does not already exist.
		/// </summary>
		public static StyleRepository Create( )
		{
			// Outside a request there is no HttpContext, so each call returns a new, unshared
			// repository.
			System.Web.HttpContext cntx = System.Web.HttpContext.Current;
			StyleRepository cached = null;

			if ( null != cntx )
				cached = cntx.Items[ CacheKey ] as StyleRepository;

			if ( null == cached )
			{
				cached = new StyleRepository( );
				if ( null != cntx )
					cntx.Items[ CacheKey ] = cached;
			}
			return cached;
		}

		/// <summary>
		/// RegisterControl enrolls the indicated control for Style participation
		/// </summary>
		/// <param name="participant">The class which will provide Style information.</param>
		public void RegisterControl( System.Web.UI.Control participant )
		{
			if ( null != participant )
			{
				object added = controlStyles[ participant ];
				// A control registered twice keeps its first style list, and it is listed in
				// controls only once.
				if ( null == added )
				{
					controlStyles[ participant ] = new SortedList( );
					controls.Add( participant );
				}
			}
		}

		/// <summary>
		/// UnregisterControl releases a participating class from the repository.
		/// </summary>
		/// <param name="participant">The class which no longer wishes to participate in styling.</param>
		/// <param name="preRenderNotice">A flag that indicates if this call originated from the PreRender
		/// event of the child object.</param>
		public void UnregisterControl( System.Web.UI.Control participant, bool preRenderNotice )
		{
			if ( null != participant )
			{
				object added = controlStyles[ participant ];
				if ( null != added )
				{
					// A PreRender notice keeps the control's styles so they are still written into
					// the block; only the control's place in the live list is dropped.
					if ( ! preRenderNotice )
					{
						controlStyles.Remove( participant );
						added = null;
					}
					else
						preRendersUnderway = true;
					controls.Remove( participant );
				}
				// Called even for an unknown control, so the emitter can still be set up from it
				// and the block can fire when the list is empty.
				this.EmitStyleBlock( participant, false );
			}
		}

		internal void NotifyOfRender( System.Web.UI.Control participant )
		{
			if ( ! haveStylesRendered )
				this.EmitStyleBlock( participant, true );
		}

		private void EmitStyleBlock( System.Web.UI.Control participant, bool forceOnRender )
		{
			if ( null == this.registerClientStyles )
				this.InitializeEmitter( participant );

			// The block is written when a render forces it, or after PreRender unregistering once
			// every registered control has left.
			if ( forceOnRender || ( preRendersUnderway && controls.Count == 0 ) )
				RegisterClientStyleBlock( CacheKey );
		}

		/// <summary>
		/// AddStyle is used by a controls to copy their Style information into the repository
		/// so that it may be rendered as a clump instead of discrete pieces as each participant
		/// is emitted.
		/// </summary>
		/// <param name="participant">The control submitting the Style</param>
		/// <param name="style">The style data being offered</param>
		/// <returns>The CSS class that identfies the Style inclusion</returns>
		public string AddStyle( System.Web.UI.Control participant, Style style )
		{
			return AddStyle( participant, style, RankedStyle.Priority.NORMAL );
		}

		/// <summary>
		/// AddStyle is used by a control to copy their style information into the repository
		/// so that it may be rendered as a clump instead of discrete pieces as each participant
		/// is emitted.
		/// </summary>
		/// <param name="participant">The control submitting the Style</param>
		/// <param name="style">The Style data being offered</param>
		/// <param name="priority">The priority ranking for the Style in the repository</param>
		/// <returns>The CSS class that identfies the Style inclusion.</returns>
		public string AddStyle( System.Web.UI.Control participant, Style style, int priority )
		{
			// An empty class is returned for a null participant, and nothing is stored.
			string cssKey = string.Empty;
			if ( null != participant )
			{
				// The participant must be registered first; otherwise mystyles is null and Add
				// throws.
				SortedList mystyles = controlStyles[ participant ] as SortedList;
				// Class names number from 1 across the whole request, for example ig_css_1, then
				// ig_css_2, so no two controls share one.
				cssKey = string.Format( "ig_css_{0}", this.GetNextUniqueStyleIndex( ) );
				RankedStyle newStyle = new RankedStyle( style, cssKey, priority );
				// Each style is its own key, so the SortedList orders entries by RankedStyle's
				// comparison, which uses the priority.
				mystyles.Add( newStyle, newStyle );
				style.internalClass = cssKey;
			}
			return cssKey;
		}

		internal void AddInclusion( string inclusionBuffer )
		{
			this.blockIncludes.Add( inclusionBuffer );
		}
		
		private int GetNextUniqueStyleIndex( )
		{
			return ++stylesServed;
		}

		private void RegisterClientStyleBlock( string key )
		{
			if ( null != registerClientStyles )
			{
				// Capacity is a rough guess of 128 characters for each style served, for example
				// 10 styles give 1280.
				StringBuilder fullDef = new StringBuilder( 128 * stylesServed );

				// Inclusions are written ahead of the style element, each on a new line, in the
				// order they were added.
				foreach ( string include in blockIncludes )
				{
					fullDef.Append( "\r\n" );
					fullDef.Append( include );
				}

				fullDef.Append( "<style type='text/css'>\r\n" );
				Infragistics.WebUI.WebControls.SmartRenderer.Renderer rendr = Infragistics.WebUI.WebControls.SmartRenderer.StyleRendererFactory.GetStyleRenderingService( null, false );
				{
					foreach ( System.Web.UI.Control owner in this.controlStyles.Keys )
					{
						SortedList mystyles = controlStyles[ owner ] as SortedList;
						if ( null != mystyles )
						{
							for ( int i = 0, maxKeys = mystyles.Count; i < maxKeys; i++ )
							{
								RankedStyle ranked = mystyles.GetByIndex( i ) as RankedStyle;

								Style theStyle = null;
								if ( null != ranked )
									theStyle = ranked.Style;

								// Empty styles get no rule, but their class name was still handed
								// out to the control.
								if ( null != theStyle && ! theStyle.IsEmpty( ) )
								{
									fullDef.Append( '.' );
									fullDef.Append( theStyle.internalClass );
									fullDef.Append( " { " );
									fullDef.Append( rendr.GetStyles( theStyle ) );
									fullDef.Append( " }" );
									fullDef.Append( "\r\n" );
								}
							}
						}
					}
					fullDef.Append( "</style>\r\n" );
					registerClientStyles( key, fullDef.ToString( ) );

					haveStylesRendered = true;
				}
			}
		}
	}
}
