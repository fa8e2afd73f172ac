using System;
using System.ComponentModel;
using System.Globalization;
using System.Resources;
using System.Web.UI;
using Infragistics.WebUI.Design;
using Infragistics.WebUI.Shared;

namespace Infragistics.WebUI.WebControls.Buttons
{
	/// <summary>
	/// An object with data of the appearance of the Button.
	/// </summary> 
	/// <seealso cref="Image"/>
	/// <seealso cref="Style"/>
	/// <seealso cref="WebNavigationControlStyle"/>
	/// <seealso cref="BorderDetails"/>
	/// <seealso cref="ShiftOfContent"/>
	/// <seealso cref="ButtonContentShiftType"/>
	/// <seealso cref="CustomRules"/>
	/// <seealso cref="HoverStyle"/>
	/// <seealso cref="InnerBorder"/>
	public class ButtonAppearance : IStateManager
	{
		#region Const

		/// <summary>
		/// This is the only key in this object's own bag, and Reset(bool) clears the whole bag, so
		/// any key added later is cleared too.
		/// </summary>
		private	const string ShiftOfContentID	= "B";

		#endregion Const

		#region Internals

		private WebButtonBase owner = null;
		private string propName;

		/// <summary>
		/// Constructor
		/// </summary>
		/// <param name="owner"></param>
		internal ButtonAppearance(WebButtonBase owner, string propName, bool trackViewState)
		{
			this.owner = owner;
			this.propName = propName;
			// Tracking must start before any value is set, or changes made now would not be marked
			// dirty and would not be saved.
			if (trackViewState)
				((IStateManager)this).TrackViewState();

		}

		/// <summary>
		/// Gets the owner
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		private WebButtonBase Owner
		{
			get { return this.owner; }
		}
		#endregion Internals

		#region ShiftOfContent
		
		/// <summary>
		/// Gets or sets the type of shifting of content while mouse down until mouse up event.
		/// The default value is <b>ButtonContentShiftType.NotSet</b>.
		/// </summary>
		[DefaultValue(ButtonContentShiftType.NotSet)]
		[LocalizedDescription("LD_ButtonAppearance_ContentShift")]
		public ButtonContentShiftType ContentShift
		{
			get
			{
				object obj = this.ViewState[ButtonAppearance.ShiftOfContentID];
				return obj is ButtonContentShiftType ? 
					(ButtonContentShiftType)obj : ButtonContentShiftType.NotSet;
			}
			set
			{
				this.ViewState[ButtonAppearance.ShiftOfContentID] = value;
				this.Refresh();
			}
		}

		#endregion ShiftOfContent 

		#region Image

		private Image image = null;
	
		/// <summary>
		/// Gets an object containing image settings for buttons. 
		/// This object has no any effect if the left property of class <see cref="ButtonContentType"/> is not used.
		/// </summary>
		/// <seealso cref="Image"/>
		/// <seealso cref="Style"/>
		/// <seealso cref="WebNavigationControlStyle"/>
		/// <seealso cref="BorderDetails"/>
		/// <seealso cref="ShiftOfContent"/>
		/// <seealso cref="ButtonContentShiftType"/>
		/// <seealso cref="CustomRules"/>
		/// <seealso cref="HoverStyle"/>
		/// <seealso cref="InnerBorder"/>
		/// <seealso cref="ButtonContentType"/>
		/// <seealso cref="ButtonContentTypeClass"/>
		/// <seealso cref="UltraWebButton.Content"/>
		/// <seealso cref="UltraWebButton.ContentDisplay"/>
		[NotifyParentProperty(true)]
		[PersistenceMode(PersistenceMode.InnerProperty)]
		[TypeConverter(typeof(ExpandableObjectConverter))]
		[LocalizedDescription("LD_ButtonAppearance_Image")]
		public Image Image
		{
			get
			{
				if (this.image == null)
				{
					// The child is created lazily and takes the current tracking state, so it
					// stays in step with a parent that is already tracking.
					this.image = new Infragistics.WebUI.Shared.Image(null, this.isTrackingViewState);
				}
				return this.image;
			}
		}

		/// <summary>
		/// This method is invoked at runtime to check whether the value of mage object should be persisted in the view state.
		/// </summary>
		/// <returns></returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public bool ShouldSerializeImage()
		{
			// An image counts as set only when it has a URL, so width, height or alternate text
			// without a URL are not persisted.
			return this.image != null && this.image.Url.Length > 0; 
		}

		/// <summary>
		/// This method is invoked at runtime to reset the value of mage object back to the default value.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetImage()
		{
			if (this.image != null)
			{
				this.image.Reset();
				this.Refresh();
			}
		}

		#region Delegate for image URL

		/// <summary>
		/// This is deprecated member. Use <see cref="Image.Url"/> instead.
		/// </summary>
		[Browsable(false), EditorBrowsable(EditorBrowsableState.Advanced), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public string Url
		{
			get
			{
				if (this.image != null)
					return this.image.Url;

				// Reading does not create the image object, so reading the URL never causes extra
				// view state to be saved.
				return String.Empty;
			}
			set
			{
				this.Image.Url = value;
			}
		}

		#endregion Delegate for image URL

		#endregion Image 

		#region Style

		/// <summary>
		/// Gets an object with settings and properties of a button appearance.
		/// </summary>
		/// <seealso cref="Image"/>
		/// <seealso cref="Style"/>
		/// <seealso cref="WebNavigationControlStyle"/>
		/// <seealso cref="BorderDetails"/>
		/// <seealso cref="ShiftOfContent"/>
		/// <seealso cref="ButtonContentShiftType"/>
		/// <seealso cref="CustomRules"/>
		/// <seealso cref="HoverStyle"/>
		/// <seealso cref="InnerBorder"/>
		/// <seealso cref="UltraWebButton.ForeColor"/>
		/// <seealso cref="UltraWebButton.BackColor"/>
		/// <seealso cref="UltraWebButton.BackgroundImage"/>
		/// <seealso cref="UltraWebButton.BorderColor"/>
		/// <seealso cref="UltraWebButton.BorderStyle"/>
		/// <seealso cref="UltraWebButton.BorderWidth"/>
		/// <seealso cref="UltraWebButton.BorderDetails"/>
		/// <seealso cref="UltraWebButton.Font"/>
		/// <seealso cref="UltraWebButton.HorizontalAlign"/>
		/// <seealso cref="UltraWebButton.VerticalAlign"/>
		/// <seealso cref="UltraWebButton.Height"/>
		/// <seealso cref="UltraWebButton.Width"/>
		/// <seealso cref="UltraWebButton.TabIndex"/>
		/// <seealso cref="UltraWebButton.ParentTargetID"/>
		/// <seealso cref="UltraWebButton.CssClass"/>
		[TypeConverter(typeof(ExpandableObjectConverter))]
		[Editor("Infragistics.WebUI.Design.StyleEditor, " + AssemblyRef.InfragisticsDesign, typeof(System.Drawing.Design.UITypeEditor))]
		[NotifyParentProperty(true)]
		[PersistenceMode(PersistenceMode.InnerProperty)]
		[LocalizedDescription("LD_ButtonAppearance_Style")]
		public Style Style
		{
			get
			{
				if (this.style == null)
				{
					this.style = new Infragistics.WebUI.Shared.Style(this.isTrackingViewState);
				}
				return this.style;
			}
		}
		/// <summary>
		/// This method is invoked at runtime to check whether the value of style object should be persisted
		/// in the view state of the control.
		/// </summary>
		/// <returns></returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeStyle()
		{
			return Style.HasData( this.style );
		}

		/// <summary>
		/// This method is invoked at runtime to reset the value of style object back to the default value.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetStyle()
		{
			if (this.style != null)
			{
				this.style.Reset();
				this.Refresh();
			}
		}

		#endregion Style

		#region InnerBorder
		
		/// <summary>
		/// Gets an object with border settings of a button as a part of other button.
		/// </summary>
		/// <seealso cref="Image"/>
		/// <seealso cref="Style"/>
		/// <seealso cref="WebNavigationControlStyle"/>
		/// <seealso cref="BorderDetails"/>
		/// <seealso cref="ShiftOfContent"/>
		/// <seealso cref="ButtonContentShiftType"/>
		/// <seealso cref="CustomRules"/>
		/// <seealso cref="HoverStyle"/>
		/// <seealso cref="InnerBorder"/>
		[NotifyParentProperty(true)]
		[LocalizedDescription("LD_ButtonAppearance_InnerBorder")]
		public BorderDetails InnerBorder
		{
			get
			{
				if (this.innerBorder == null)
				{
					this.innerBorder = new Infragistics.WebUI.Shared.BorderDetails();
					// Tracking is started explicitly here, because this constructor takes no
					// tracking flag.
					if (this.isTrackingViewState)
						((IStateManager)this.innerBorder).TrackViewState();
				}
				return this.innerBorder;
			}
		}
		/// <summary>
		/// This method is invoked at runtime to check whether the value of borderdetails should be persisted in the view state of the control.
		/// </summary>
		/// <returns></returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public bool ShouldSerializeInnerBorder()
		{
			return this.innerBorder != null && !this.innerBorder.IsEmpty(); 
		}

		/// <summary>
		/// This method is invoked at runtime to reset the value of BorderDetails back to the default value.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetInnerBorder()
		{
			// This guard skips a border that was never created. The border's own Reset decides
			// what to clear.
			if (BorderDetails.IsDataPossible(this.innerBorder))
			{
				this.innerBorder.Reset();
				this.Refresh();
			}
		}

		#endregion InnerBorder

		#region ToString

		/// <summary>
		/// Returns a string that represents the current object.
		/// </summary>
		/// <returns></returns>
		public override string ToString()
		{
			string text = String.Empty;

			if (HasData())
			{
				try
				{
					text = Infragistics.WebUI.Shared.SR.GetString("Button_ToString_HasData");
				}
				catch (System.Resources.MissingManifestResourceException)
				{
				}
			}
			return text;
		}
		#endregion ToString

		#region Internal methods
		internal bool HasData()
		{
			// This calls the overload with a second argument, which may check more than the
			// designer check in ShouldSerializeStyle does.
			return this.ShouldSerializeImage() || 
				Style.HasData(this.style, true) || 
				this.ShouldSerializeInnerBorder() || 
				this.ContentShift != ButtonContentShiftType.NotSet;
		}

		#endregion Internal methods

		#region Reset

		/// <summary>
		/// Resets the state of the button appearance.
		/// </summary>
		public void Reset()
		{
			this.Reset( true );
		}

		/// <summary>
		/// Resets the state of the button appearance.
		/// </summary>
		public void Reset( bool image )
		{
			if ( null != this.viewState )
			{
				// This clears only the bag, so ContentShift goes back to NotSet. The child objects
				// are reset one by one below.
				this.viewState.Clear( );
			}
			if (null != this.style)
			{
				this.style.Reset( true );
			}
			if( null != this.image )
			{
				// With image set to false, the image keeps its URL and size while everything else
				// is reset.
				if( image )
				{
					this.image.Reset( );
				}
			}
			if (Infragistics.WebUI.Shared.BorderDetails.IsDataPossible(this.innerBorder))
			{
				this.innerBorder.Reset();
			}
		}

		#endregion Reset

		#region CopyFrom
		/// <summary>
		/// Copies the properties of the specified button appearance to the current appearance object.
		/// </summary>
		/// <param name="appearance"></param>
		public void CopyFrom(ButtonAppearance appearance)
		{
			// Everything is cleared first, so anything the source does not have ends at its
			// default instead of keeping its old value.
			this.Reset( true );
			if (null != appearance.style)
			{
				// The cast picks the CopyFrom overload of the web control Style.
				this.Style.CopyFrom( (System.Web.UI.WebControls.Style)appearance.style );
			}
			if (null != appearance.innerBorder)
			{
				this.InnerBorder.CopyFrom(appearance.innerBorder);
			}
			if (null != appearance.image)
			{
				// Only these four image fields are copied, and ContentShift in the bag is not
				// copied at all.
				this.Image.Url = appearance.image.Url;
				this.Image.Width = appearance.image.Width;
				this.Image.Height = appearance.image.Height;
				this.Image.AlternateText = appearance.image.AlternateText;
			}
		}
		#endregion CopyFrom

		#region Refresh

		private void Refresh()
		{
			if( null != this.owner )
			{
				this.owner.UpdateDesigner( this.propName );
			}
		}

		#endregion Refresh

		#region CustomRules

		internal void FillCustomRules(string[] names)
		{
			// Earlier results are dropped, so a name that is no longer found reads as null, not as
			// a stale value.
			this.customRules = null;
			
			// Rules are matched in lower case and with " :" folded to ":", so callers should pass
			// names in lower case that include the colon, such as "name:".
			string text = this.style == null ? String.Empty : this.style.CustomRules.ToLower(CultureInfo.InvariantCulture);
			text = text.Replace(" :", ":" );
			for( int i = 0; i < names.Length; i ++ )
			{
				// This finds the first match anywhere in the text, so a name that appears inside a
				// longer rule name can also match.
				int j = text.IndexOf( (string)names[i] );
				if( j >= 0 )
				{
					if( null == this.customRules )
					{
						this.customRules = new string[(int)names.Length];
					}
					j += names[i].Length;
					// The value runs from the end of the name up to the next ';' or the end of the
					// text. For "a:1;b:2" and the name "b:", it is "2".
					int k = text.IndexOf( ';', j);
					if( k < 0 )
					{
						k = text.Length;
					}
					this.customRules[i] = text.Substring( j, k - j );
				}
			}
		}

		internal string GetCustomRule(int i)
		{
			// This returns null when no name matched. Otherwise i must be less than the length of
			// the last names array, and unmatched entries are null.
			return ( null != this.customRules ) ? this.customRules[i] : null;
		}
		#endregion CustomRules
		
		#region IStateManager

		internal StateBag ViewState
		{
			get
			{
				if (this.viewState == null)
				{
					// This bag is separate from the owner's and is created only when first used,
					// so an object that is never written saves null here.
					this.viewState = new StateBag(false);
					if (this.isTrackingViewState)
					{
						((IStateManager)this.viewState).TrackViewState();
					}
				}
				return this.viewState;
			}
		}
		bool IStateManager.IsTrackingViewState
		{
			get { return this.isTrackingViewState; }
		}

		void IStateManager.LoadViewState(object savedState)
		{
			if (savedState != null)
			{
				// A bare value that is not an array is loaded as the bag state alone, which
				// matches the single value SaveViewState returns when only slot 0 is set.
				if( (savedState is object[]) )
				{
					object[]		states	= (object[])savedState;
					object			obj;
					int				i		= 0;

					// The slots are read in the order bag, Style, InnerBorder, Image. This must
					// match SaveViewState. A shorter array means the later slots were null when
					// saved.
					if (states.Length > i)
						if (null != ( obj = states[i]) )
							((IStateManager)this.ViewState).LoadViewState( obj );

					if (states.Length > ++i)
						if (null != ( obj = states[i]) )
							((IStateManager)this.Style).LoadViewState( obj );

					if (states.Length > ++i)
						if (null != ( obj = states[i]) )
							((IStateManager)this.InnerBorder).LoadViewState( obj );

					if (states.Length > ++i)
						if (null != ( obj = states[i]) )
							((IStateManager)this.Image).LoadViewState( obj );
				}
				else
					((IStateManager)this.ViewState).LoadViewState( savedState );
			}
		}


		object IStateManager.SaveViewState()
		{
			// Four slots in a fixed order: bag, Style, InnerBorder, Image.
			object[]		savedStates = new object[4];

			int i = 0;

			savedStates[i++] = null == this.viewState ? null : ((IStateManager)this.viewState).SaveViewState();
			savedStates[i++] = null == this.style ? null : ((IStateManager)this.style).SaveViewState();
			savedStates[i++] = BorderDetails.IsDataPossible(this.innerBorder) ? ((IStateManager)this.innerBorder).SaveViewState() : null;
			savedStates[i++] = null == this.image ? null : ((IStateManager)this.image).SaveViewState();

			// This moves i back to the last slot that is not null, or -1 when all four are null.
			for ( ; --i >= 0 && null == savedStates[i] ; );

			// If more than slot 0 holds data, the array is cut after the last slot with data. For
			// example, if only Style is set, the result has 2 entries.
			if (i > 0)
			{
				object[]	states = new Object [++i];

				for ( ; --i >= 0 ; )
					states[i] = savedStates[i];

				return states;
			}	

			// When only the bag has data, the bare bag state is returned instead of an array. When
			// nothing has data, the result is null.
			return savedStates.Length > 0 ? savedStates[0] : null;
		}

		void IStateManager.TrackViewState()
		{
			// The flag is set first, so children created later by the lazy getters start tracking
			// on their own.
			this.isTrackingViewState = true;
			if (this.viewState != null)
			{
				((IStateManager)this.viewState).TrackViewState();
			}
			if (this.style != null)
			{
				((IStateManager)this.style).TrackViewState();
			}
			if (this.innerBorder != null)
			{
				((IStateManager)this.innerBorder).TrackViewState();
			}
			if (this.image != null)
			{
				((IStateManager)this.image).TrackViewState();
			}
		}
		#endregion IStateManager

		#region Private fields

		private StateBag viewState;
		private Style style;
		private BorderDetails innerBorder;
		private string[] customRules;
		internal int extraPadding = -1;
		private bool isTrackingViewState = false;

		#endregion Private fields
	} // ButtonAppearance
}
