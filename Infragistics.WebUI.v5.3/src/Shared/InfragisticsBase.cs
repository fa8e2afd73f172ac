/*
 * Holds the four-sided style values that web controls expose as expandable designer properties.
 * Rectangle, with its Margin and Padding subclasses, keeps a Unit offset per side, and
 * BorderDetails keeps a color, width and style per side. Both classes store every value in a
 * StateBag that is created on first use and persisted through their IStateManager members, and a
 * side that was never set reads back as Unit.Empty, Color.Empty or BorderStyle.NotSet. Copy and
 * CopyFrom overlay only the sides another instance has set, and MergeWith fills only the sides
 * still unset here. The owner either turns tracking on at construction or calls TrackViewState
 * later.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Resources;
using System.Web;
using System.Web.SessionState;
using System.Web.UI;
using System.Web.UI.Design;
using System.Web.UI.WebControls;
using System.Web.UI.HtmlControls;
using Infragistics.WebUI.Shared;

namespace Infragistics.WebUI.Shared
{
	#region Rectangle Class

	/// <summary>
	/// The Rectangle class defines four coordinate values: top, right, bottom and left and is primarily used for specifying the edges of a rectangle.
	/// </summary>
	[TypeConverter( typeof( ExpandableObjectConverter ) ),
	PersistenceMode( PersistenceMode.InnerProperty )]
	public class Rectangle : IStateManager
	{
		/// <summary>
		/// Set at construction or by IStateManager.TrackViewState. The ViewState getter reads it so
		/// that a bag created later also starts tracking.
		/// </summary>
		private bool						isTrackingViewState = false;
		/// <summary>
		/// Stays null until ViewState is first read, so an untouched rectangle carries no bag.
		/// IsDataPossible and SaveViewState read this field directly so that checking never creates
		/// one.
		/// </summary>
		private	StateBag					viewState			= null;

		/// <summary>
		/// Internal, so code outside this assembly reaches it only through the Margin and Padding
		/// constructors. Passing true makes every later set get marked dirty and saved.
		/// </summary>
		internal Rectangle( bool trackViewState )
		{
			this.isTrackingViewState = trackViewState;
		}

		/// <summary>
		/// Gets/sets the top offset which is used to represent the start of the title box.
		/// </summary>
		[
		LocalizedDescription("LD_Rectangle_P_Top"),
		NotifyParentProperty(true),
		DefaultValue(typeof(Unit),"")
		]
		public Unit Top
		{
			get
			{ 
				// A missing key, or a stored value that is not a Unit, reads as Unit.Empty. Left,
				// Right and Bottom follow the same rule under their own keys.
				object obj = this.ViewState[ "top" ] ;

				return ( obj is Unit ) ? (Unit) obj : Unit.Empty;
			}
			set
			{
				// Storing Unit.Empty still adds an entry, so the bag's Count grows while IsEmpty
				// keeps reporting true.
				this.ViewState[ "top" ] = value ;
			}
		}

		/// <summary>
		/// Gets/sets the left offset which is used to represent the start of the title box.
		/// </summary>
		[
		LocalizedDescription("LD_Rectangle_P_Left"),
		NotifyParentProperty(true),
		DefaultValue(typeof(Unit),"")
		]
		public Unit Left
		{
			get
			{ 
				object obj = this.ViewState[ "left" ] ;

				return ( obj is Unit ) ? (Unit) obj : Unit.Empty;
			}
			set
			{
				this.ViewState[ "left" ] = value ;
			}
		}

		/// <summary>
		/// Gets/sets the right offset which is used to represent the end of the title box.
		/// </summary>
		[
		LocalizedDescription("LD_Rectangle_P_Right"),
		NotifyParentProperty(true),
		DefaultValue(typeof(Unit),"")
		]
		public Unit Right
		{
			get
			{ 
				object obj = this.ViewState[ "right" ] ;

				return ( obj is Unit ) ? (Unit) obj : Unit.Empty;
			}
			set
			{
				this.ViewState[ "right" ] = value ;
			}
		}

		/// <summary>
		/// Gets/sets the bottom offset which is used to represent the end of the title box.
		/// </summary>
		[
		LocalizedDescription("LD_Rectangle_P_Bottom"),
		NotifyParentProperty(true),
		DefaultValue(typeof(Unit),"")
		]
		public Unit Bottom
		{
			get
			{ 
				object obj = this.ViewState[ "bottom" ] ;

				return ( obj is Unit ) ? (Unit) obj : Unit.Empty;
			}
			set
			{
				this.ViewState[ "bottom" ] = value ;
			}
		}

		/// <summary>
		/// ToString() override - Formats the property value to the human consumable format.
		/// </summary>
		public override string ToString()
		{
			// Builds a comma-separated list of the sides that are set, in the order top, left,
			// right, bottom. With Top = 5px and Right = 2px the result is "top=5px, right=2px",
			// and with no side set it is an empty string.
			string text = "";
			
			if ( !this.Top.IsEmpty )
			{
				text += "top=" + this.Top.ToString();
			}

			if ( !this.Left.IsEmpty )
			{
				// The separator is added only after some earlier side was written, so the text
				// never starts with a comma.
				if (text.Length > 0)
					text += ", ";

				text += "left=" + this.Left.ToString();
			}

			if (!this.Right.IsEmpty)
			{
				if (text.Length > 0)
					text += ", ";

				text += "right=" + this.Right.ToString();
			}

			if (!this.Bottom.IsEmpty)
			{
				if (text.Length > 0)
					text += ", ";

				text += "bottom=" + this.Bottom.ToString();
			}

			return text;
		}

		/// <summary>
		/// True when there is no bag or the bag holds no entries. It is also true when entries
		/// exist but all four sides read as Unit.Empty, for example after a side was explicitly set
		/// to Unit.Empty.
		/// </summary>
		public bool IsEmpty()
		{
			// Checked first, so asking an untouched instance does not create its StateBag through
			// the property getters.
			if ( false == Rectangle.IsDataPossible( this ) )
				return true;

			if ( this.Top.IsEmpty &&
				this.Left.IsEmpty &&
				this.Right.IsEmpty &&
				this.Bottom.IsEmpty )
				return true;

			return false;
		}

		/// <summary>
		/// Overlays the set sides of rect onto this instance; sides that rect leaves unset keep
		/// their current value here. Copying {Left = 3px} onto {Top = 1px} gives {Top = 1px, Left =
		/// 3px}. A null rect, or one with no stored entries, changes nothing.
		/// </summary>
		public void Copy( Rectangle rect )
		{
			if ( false == Rectangle.IsDataPossible( rect ) )
				return;

			Unit val = rect.Bottom;

			if ( !val.IsEmpty )
				this.Bottom = val;
			
			val = rect.Left;

			if ( !val.IsEmpty )
				this.Left = val;

			val = rect.Top;

			if ( !val.IsEmpty )
				this.Top = val;

			val = rect.Right;

			if ( !val.IsEmpty )
				this.Right = val;
		}

		/// <summary>
		/// This instance wins, and only its unset sides are filled from secondary. With this =
		/// {Left = 1px} and secondary = {Left = 3px, Top = 2px}, the result is {Left = 1px, Top =
		/// 2px}. secondary must not be null, because its IsEmpty is called directly.
		/// </summary>
		public virtual void MergeWith( Rectangle secondary )
		{
			if ( secondary.IsEmpty() )
				return;
			else if ( this.IsEmpty() )
			{
				// When nothing is set here, every set side of secondary is taken. That is exactly
				// what Copy does in one pass.
				this.Copy( secondary );
				return;
			}

			if ( this.Left.IsEmpty )
			{
				if ( !secondary.Left.IsEmpty )
					this.Left = secondary.Left;
			}
			
			if ( this.Right.IsEmpty )
			{
				if ( !secondary.Right.IsEmpty )
					this.Right = secondary.Right;
			}
			
			if ( this.Top.IsEmpty )
			{
				if ( !secondary.Top.IsEmpty )
					this.Top = secondary.Top;
			}

			if ( this.Bottom.IsEmpty )
			{
				if ( !secondary.Bottom.IsEmpty )
					this.Bottom = secondary.Bottom;
			}
		}

		/// <summary>
		/// Removes every stored side, so each getter returns its empty default afterwards. A
		/// rectangle that never created its bag is left as it is.
		/// </summary>
		public void Reset()
		{
			if ( null != this.viewState )
				this.viewState.Clear();
		}

		internal static bool IsDataPossible( Rectangle rect )
		{
			// Tests the raw field instead of the ViewState property, so the check never allocates
			// a bag. A null argument reports false.
			return ( null != rect && null != rect.viewState && rect.viewState.Count > 0 );
		}

		public override bool Equals(object obj)
		{
			// Compares the four sides by value and accepts any Rectangle, so a Margin and a
			// Padding with the same sides are equal. Unset sides compare as Unit.Empty.
			if ( !(obj is Rectangle) )
				return false;

			Rectangle p = (Rectangle) obj;

			if ( !this.Left.Equals( p.Left ) )
				return false;

			if ( !this.Top.Equals( p.Top ) )
				return false;

			if ( !this.Right.Equals( p.Right ) )
				return false;

			if ( !this.Bottom.Equals( p.Bottom ) )
				return false;

			return true;
		}

		public override int GetHashCode()
		{
			return base.GetHashCode ();
		}

		#region IStateManagement methods to maintain the property settings into viewstate

		[Browsable(false),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		protected StateBag ViewState
		{
			get
			{ 
				if ( null == this.viewState )
				{
					// The bag is case-sensitive (ignoreCase is false), so the "top", "left",
					// "right" and "bottom" keys must match exactly.
					this.viewState = new StateBag ( false );

					// A bag created after tracking began must track too. Otherwise values set from
					// now on would not be marked dirty, and SaveViewState would leave them out.
					if ( this.isTrackingViewState )
						((IStateManager)this.viewState).TrackViewState();
				}

				return this.viewState; 
			}
		}

		bool IStateManager.IsTrackingViewState
		{
			get
			{
				return this.isTrackingViewState;
			}
		}

		/// <summary>
		/// Goes through the property, so loading creates the bag when needed before the saved
		/// entries are restored.
		/// </summary>
		void IStateManager.LoadViewState( object savedState )
		{
			((IStateManager)this.ViewState).LoadViewState(savedState);
		}

		object IStateManager.SaveViewState()
		{
			// No bag means nothing was ever set, and null is returned as the saved state.
			if( null != this.viewState )
			{
				object viewState = ((IStateManager)this.viewState).SaveViewState();
				return viewState;
			}

			return null;
		}

		void IStateManager.TrackViewState()
		{
			// The flag is set first, so a bag created later starts tracking in the ViewState
			// getter; an existing bag is switched to tracking right away.
			this.isTrackingViewState = true;
			
			if( null != this.viewState )
			{
				((IStateManager)this.viewState).TrackViewState();
			}
		}

		/// <summary>
		/// Sets the dirty flag on all stateitems to make sure it gets saved by the viewstate. 
		/// This is necessary for properly updating the property values when they are inherited from 
		/// editors or set as css-compliant selectors through designer.
		/// </summary>
		protected internal void SetDirty()
		{
			// Reading ViewState here creates an empty bag when none exists, and in that case the
			// loop has nothing to mark.
			foreach ( string key in this.ViewState.Keys )
				this.ViewState.SetItemDirty( key, true );
		}
		#endregion //IStateManagement methods to maintain the property settings into viewstate
	}
	#endregion

	#region Margin Class

	/// <summary>
	/// Inherits from Rectangle.
	/// </summary>
	public class Margin : Rectangle
	{
		/// <summary>
		/// Default csontructor which does not track viewstate changes.
		/// </summary>
		public Margin():base( false ) { }
		/// <summary>
		/// Lets owners in this assembly create a margin that tracks changes from the start, unlike
		/// the public constructor.
		/// </summary>
		internal Margin( bool trackViewState ):base( trackViewState ) { }
	}
	#endregion

	#region Padding Class
	/// <summary>
	/// Inherits from Rectangle.
	/// </summary>
	public class Padding : Rectangle
	{
		/// <summary>
		/// Default constructor which doesn ot track viewstate changes.
		/// </summary>
		public Padding():base( false ) { }
		/// <summary>
		/// Lets owners in this assembly create a padding that tracks changes from the start, unlike
		/// the public constructor.
		/// </summary>
		internal Padding( bool trackViewState ):base( trackViewState ) { }
	}
	#endregion

	#region Border Style Infragistics Class
	/// <summary>
	/// Currently used for setting Individual border segments for a border - left, right, top, bottom.
	/// </summary>
	[TypeConverter( typeof( ExpandableObjectConverter ) ),
	PersistenceMode( PersistenceMode.InnerProperty )]
	public class BorderDetails : IStateManager
	{
		/// <summary>
		/// StateBag keys for each side's color, style and width. A value saved under one key loads
		/// back only into the property that reads the same key, so changing a letter stops earlier
		/// saved state from reaching its property.
		/// </summary>
		internal const string ColorLeftID		= "A";
		internal const string ColorRightID		= "B";
		internal const string ColorTopID		= "C";
		internal const string ColorBottomID		= "D";
		internal const string StyleLeftID		= "E";
		internal const string StyleRightID		= "F";
		internal const string StyleTopID		= "G";
		internal const string StyleBottomID		= "H";
		internal const string WidthLeftID		= "K";
		internal const string WidthRightID		= "L";
		internal const string WidthTopID		= "M";
		internal const string WidthBottomID		= "N";

		/// <summary>
		/// Plays the same role as in Rectangle: it decides whether a bag created on first use
		/// starts tracking.
		/// </summary>
		private bool						isTrackingViewState = false;
		private	StateBag					viewState			= null;

		/// <summary>
		/// Constructor.
		/// </summary>
		public BorderDetails() { }
		/// <summary>
		/// Can start tracking at once; the public constructor leaves tracking off until
		/// TrackViewState is called.
		/// </summary>
		internal BorderDetails( bool trackViewState )
		{
			this.isTrackingViewState = trackViewState;
		}

		/// <summary>
		/// Gets/sets the left border color.
		/// </summary>
		[
		LocalizedDescription("LD_BorderDetails_P_ColorLeft"),
		NotifyParentProperty(true),
		DefaultValue(typeof(Color),"")
		]
		public Color ColorLeft
		{
			get 
			{ 
				// Unset or non-Color entries read as Color.Empty. The other colors follow the same
				// rule, widths fall back to Unit.Empty and styles fall back to BorderStyle.NotSet.
				object obj = this.ViewState[ ColorLeftID ] ;

				return ( obj is Color ) ? (Color) obj : Color.Empty;
			}
			set
			{
				this.ViewState[ ColorLeftID ] = value;
			}
		}

		/// <summary>
		/// Gets/sets the top border color.
		/// </summary>
		[
		LocalizedDescription("LD_BorderDetails_P_ColorTop"),
		NotifyParentProperty(true),
		DefaultValue(typeof(Color),"")
		]
		public Color ColorTop
		{
			get 
			{ 
				object obj = this.ViewState[ ColorTopID ] ;

				return ( obj is Color ) ? (Color) obj : Color.Empty;
			}
			set
			{
				this.ViewState[ ColorTopID ] = value;
			}
		}

		/// <summary>
		/// Gets/sets the right border color.
		/// </summary>
		[
		LocalizedDescription("LD_BorderDetails_P_ColorRight"),
		NotifyParentProperty(true),
		DefaultValue(typeof(Color),"")
		]
		public Color ColorRight
		{
			get 
			{ 
				object obj = this.ViewState[ ColorRightID ] ;

				return ( obj is Color ) ? (Color) obj : Color.Empty;
			}
			set
			{
				this.ViewState[ ColorRightID ] = value;
			}
		}

		/// <summary>
		/// Gets/sets the bottom border color.
		/// </summary>
		[
		LocalizedDescription("LD_BorderDetails_P_ColorBottom"),
		NotifyParentProperty(true),
		DefaultValue(typeof(Color),"")
		]
		public Color ColorBottom
		{
			get 
			{ 
				object obj = this.ViewState[ ColorBottomID ] ;

				return ( obj is Color ) ? (Color) obj : Color.Empty;
			}
			set
			{
				this.ViewState[ ColorBottomID ] = value;
			}
		}

		/// <summary>
		/// Gets/sets the left border width.
		/// </summary>
		[
		LocalizedDescription("LD_BorderDetails_P_WidthLeft"),
		NotifyParentProperty(true),
		DefaultValue(typeof(Unit),"")
		]
		public Unit WidthLeft
		{
			get 
			{ 
				object obj = this.ViewState[ WidthLeftID ] ;

				return ( obj is Unit ) ? (Unit) obj : Unit.Empty;
			}
			set
			{
				this.ViewState[ WidthLeftID ] = value;
			}
		}

		/// <summary>
		/// Gets/sets the top border width.
		/// </summary>
		[
		LocalizedDescription("LD_BorderDetails_P_WidthTop"),
		NotifyParentProperty(true),
		DefaultValue(typeof(Unit),"")
		]
		public Unit WidthTop
		{
			get 
			{ 
				object obj = this.ViewState[ WidthTopID ] ;

				return ( obj is Unit ) ? (Unit) obj : Unit.Empty;
			}
			set
			{
				this.ViewState[ WidthTopID ] = value;
			}
		}

		/// <summary>
		/// Gets/sets the right border width.
		/// </summary>
		[
		LocalizedDescription("LD_BorderDetails_P_WidthRight"),
		NotifyParentProperty(true),
		DefaultValue(typeof(Unit),"")
		]
		public Unit WidthRight
		{
			get 
			{ 
				object obj = this.ViewState[ WidthRightID ] ;

				return ( obj is Unit ) ? (Unit) obj : Unit.Empty;
			}
			set
			{
				this.ViewState[ WidthRightID ] = value;
			}
		}

		/// <summary>
		/// Gets/sets the bottom border width.
		/// </summary>
		[
		LocalizedDescription("LD_BorderDetails_P_WidthBottom"),
		NotifyParentProperty(true),
		DefaultValue(typeof(Unit),"")
		]
		public Unit WidthBottom
		{
			get 
			{ 
				object obj = this.ViewState[ WidthBottomID ] ;

				return ( obj is Unit ) ? (Unit) obj : Unit.Empty;

			}
			set
			{
				this.ViewState[ WidthBottomID ] = value;
			}
		}

		/// <summary>
		/// Gets/sets the left border style.
		/// </summary>
		[
		LocalizedDescription("LD_BorderDetails_P_StyleLeft"),
		NotifyParentProperty(true),
		DefaultValue(BorderStyle.NotSet)
		]
		public BorderStyle StyleLeft
		{
			get 
			{ 
				object obj = this.ViewState[ StyleLeftID ] ;

				return ( obj is BorderStyle ) ? (BorderStyle) obj : BorderStyle.NotSet;
			}
			set
			{
				this.ViewState[ StyleLeftID ] = value;
			}
		}

		/// <summary>
		/// Gets/sets the top border style.
		/// </summary>
		[
		LocalizedDescription("LD_BorderDetails_P_StyleTop"),
		NotifyParentProperty(true),
		DefaultValue(BorderStyle.NotSet)
		]
		public BorderStyle StyleTop
		{
			get 
			{ 
				object obj = this.ViewState[ StyleTopID ] ;

				return ( obj is BorderStyle ) ? (BorderStyle) obj : BorderStyle.NotSet;
			}
			set
			{
				this.ViewState[ StyleTopID ] = value;
			}
		}

		/// <summary>
		/// Gets/sets the right border style.
		/// </summary>
		[
		LocalizedDescription("LD_BorderDetails_P_StyleRight"),
		NotifyParentProperty(true),
		DefaultValue(BorderStyle.NotSet)
		]
		public BorderStyle StyleRight
		{
			get 
			{ 
				object obj = this.ViewState[ StyleRightID ] ;

				return ( obj is BorderStyle ) ? (BorderStyle) obj : BorderStyle.NotSet;
			}
			set
			{
				this.ViewState[ StyleRightID ] = value;
			}
		}

		/// <summary>
		/// Gets/sets the bottom border style.
		/// </summary>
		[
		LocalizedDescription("LD_BorderDetails_P_StyleBottom"),
		NotifyParentProperty(true),
		DefaultValue(BorderStyle.NotSet)
		]
		public BorderStyle StyleBottom
		{
			get 
			{ 
				object obj = this.ViewState[ StyleBottomID ] ;

				return ( obj is BorderStyle ) ? (BorderStyle) obj : BorderStyle.NotSet;

			}
			set
			{
				this.ViewState[ StyleBottomID ] = value;
			}
		}

		/// <summary>
		/// ToString() override - Formats the property value to the human consumable format.
		/// </summary>
		public override string ToString()
		{
			// Gives an empty string when nothing is set. Otherwise it gives one localized resource
			// text rather than the individual values. If the resources cannot be found, the
			// exception is swallowed and the result stays empty.
			string text = string.Empty;

			if ( !this.IsEmpty() )
			{
				#region try localized
				try
				{
					text = SR.GetString("ToString_HasData");
				}
				catch ( MissingManifestResourceException )
				{
				}
				#endregion
			}
			return text;
		}

		/// <summary>
		/// Empty means no bag, no entries, or all twelve values at their defaults. A side with
		/// StyleLeft still NotSet but with ColorLeft set counts as data.
		/// </summary>
		public bool IsEmpty()
		{
			if ( false == BorderDetails.IsDataPossible( this ) )
				return true;

			if ( this.ColorLeft.IsEmpty &&
				this.ColorTop.IsEmpty &&
				this.ColorRight.IsEmpty &&
				this.ColorBottom.IsEmpty &&
				
				this.WidthLeft.IsEmpty &&
				this.WidthTop.IsEmpty &&
				this.WidthRight.IsEmpty &&
				this.WidthBottom.IsEmpty &&
				
				this.StyleLeft == BorderStyle.NotSet &&
				this.StyleTop == BorderStyle.NotSet &&
				this.StyleRight == BorderStyle.NotSet &&
				this.StyleBottom == BorderStyle.NotSet )
				return true;

			return false;
		}

		public void Reset()
		{
			if ( null != this.viewState )
				this.viewState.Clear();
		}
                
		/// <summary>
		/// Overlays each color, width and style that source sets; values source leaves unset never
		/// clear ones already here. A null source, or one with no stored entries, is ignored.
		/// </summary>
		public void CopyFrom( BorderDetails source )
		{
			if ( false == BorderDetails.IsDataPossible( source ) )
				return;
                
			Color val = source.ColorLeft;
            
			if ( !val.IsEmpty )
				this.ColorLeft = val;
  
			val = source.ColorTop;

			if ( !val.IsEmpty )
				this.ColorTop = val;

			val = source.ColorRight;

			if ( !val.IsEmpty )
				this.ColorRight = val;

			val = source.ColorBottom;

			if ( !val.IsEmpty )
				this.ColorBottom = val;

			Unit val2 = source.WidthLeft;
            
			if ( !val2.IsEmpty )
				this.WidthLeft = val2;
  
			val2 = source.WidthTop;

			if ( !val2.IsEmpty )
				this.WidthTop = val2;

			val2 = source.WidthRight;

			if ( !val2.IsEmpty )
				this.WidthRight = val2;

			val2 = source.WidthBottom;

			if ( !val2.IsEmpty )
				this.WidthBottom = val2;

			BorderStyle val3 = source.StyleLeft;
            
			if ( val3 != BorderStyle.NotSet )
				this.StyleLeft = val3;
  
			val3 = source.StyleTop;

			if ( val3 != BorderStyle.NotSet )
				this.StyleTop = val3;

			val3 = source.StyleRight;

			if ( val3 != BorderStyle.NotSet )
				this.StyleRight = val3;

			val3 = source.StyleBottom;

			if ( val3 != BorderStyle.NotSet )
				this.StyleBottom = val3;
		}

		public void MergeWith( BorderDetails secondary )
		{
			// Keeps every value already set here and takes from secondary only the ones still at
			// their default. With this = {ColorTop = Red} and secondary = {ColorTop = Blue,
			// StyleTop = Solid}, the result is {ColorTop = Red, StyleTop = Solid}. secondary must
			// not be null.
			if ( secondary.IsEmpty() )
				return;
			else if ( this.IsEmpty() )
			{
				this.CopyFrom( secondary );
				return;
			}

			if ( this.ColorBottom.IsEmpty )
			{
				if ( !secondary.ColorBottom.IsEmpty )
					this.ColorBottom = secondary.ColorBottom;
			}
			
			if ( this.ColorTop.IsEmpty )
			{
				if ( !secondary.ColorTop.IsEmpty )
					this.ColorTop = secondary.ColorTop;
			}
			
			if ( this.ColorLeft.IsEmpty )
			{
				if ( !secondary.ColorLeft.IsEmpty )
					this.ColorLeft = secondary.ColorLeft;
			}

			if ( this.ColorRight.IsEmpty )
			{
				if ( !secondary.ColorRight.IsEmpty )
					this.ColorRight = secondary.ColorRight;
			}
			
			if ( this.StyleBottom == BorderStyle.NotSet )
			{
				if ( secondary.StyleBottom != BorderStyle.NotSet )
					this.StyleBottom = secondary.StyleBottom;
			}
			
			if ( this.StyleTop == BorderStyle.NotSet )
			{
				if ( secondary.StyleTop != BorderStyle.NotSet )
					this.StyleTop = secondary.StyleTop;
			}
			
			if ( this.StyleLeft == BorderStyle.NotSet )
			{
				if ( secondary.StyleLeft != BorderStyle.NotSet )
					this.StyleLeft = secondary.StyleLeft;
			}

			if ( this.StyleRight == BorderStyle.NotSet )
			{
				if ( secondary.StyleRight != BorderStyle.NotSet )
					this.StyleRight = secondary.StyleRight;
			}
			
			if ( this.WidthBottom.IsEmpty )
			{
				if ( !secondary.WidthBottom.IsEmpty )
					this.WidthBottom = secondary.WidthBottom;
			}
			
			if ( this.WidthTop.IsEmpty )
			{
				if ( !secondary.WidthTop.IsEmpty )
					this.WidthTop = secondary.WidthTop;
			}
			
			if ( this.WidthLeft.IsEmpty )
			{
				if ( !secondary.WidthLeft.IsEmpty )
					this.WidthLeft = secondary.WidthLeft;
			}

			if ( this.WidthRight.IsEmpty )
			{
				if ( !secondary.WidthRight.IsEmpty )
					this.WidthRight = secondary.WidthRight;
			}
		}

		public static bool IsDataPossible( BorderDetails bd )
		{
			// Public here, unlike the Rectangle version, and it reads the raw field so it never
			// creates a bag.
			return ( null != bd && null != bd.viewState && bd.viewState.Count > 0 );
		}

		#region IStateManagement methods to maintain the property settings into viewstate

		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		protected StateBag ViewState
		{
			get
			{ 
				if ( null == this.viewState )
				{
					// The bag is created on first use, is case-sensitive, and picks up tracking
					// from the flag exactly as in Rectangle.
					this.viewState = new StateBag ( false );

					if ( this.isTrackingViewState )
						((IStateManager)this.viewState).TrackViewState();
				}

				return this.viewState; 
			}
		}

		bool IStateManager.IsTrackingViewState
		{
			get
			{
				return this.isTrackingViewState;
			}
		}

		/// <summary>
		/// Goes through the property, so the bag exists before the saved entries are restored.
		/// </summary>
		void IStateManager.LoadViewState( object savedState )
		{
			((IStateManager)this.ViewState).LoadViewState(savedState);
		}

		object IStateManager.SaveViewState()
		{
			// Returns null when no value was ever set, because the bag was never created.
			if( null != this.viewState )
			{
				object viewState = ((IStateManager)this.viewState).SaveViewState();
				return viewState;
			}

			return null;
		}

		void IStateManager.TrackViewState()
		{
			// The flag is set first, so a bag created later also tracks.
			this.isTrackingViewState = true;
			
			if( null != this.viewState )
			{
				((IStateManager)this.viewState).TrackViewState();
			}
		}

		/// <summary>
		/// Sets the dirty flag on all stateitems to make sure it gets saved by the viewstate. 
		/// This is necessary for properly updating the property values when they are inherited from 
		/// editors or set as css-compliant selectors through designer.
		/// </summary>
		protected internal void SetDirty()
		{
			// Without a bag, reading ViewState creates an empty one and the loop marks nothing.
			foreach ( string key in this.ViewState.Keys )
				this.ViewState.SetItemDirty( key, true );
		}
		#endregion //IStateManagement methods to maintain the property settings into viewstate
	}
	#endregion
}
