/*
 * Defines two simple toolbar items. A label has text, an optional image, a tooltip, image
 * alignment and a single default style. A separator has an optional image and a width, and renders
 * no styles. The label's style follows the same lazy create-and-track pattern and the same
 * class-name rules as other toolbar items. The label packs its StateBag and style into a two-slot
 * view-state array. The separator passes its StateBag state through unchanged.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Web.UI;
using System.Web.UI.WebControls;

namespace Infragistics.WebUI.UltraWebToolbar
{
	#region TBLabel
    /// <summary>
    /// Represents a child control in the <see cref="UltraWebToolbar"/>.
    /// </summary>
	[Serializable()]
	public class TBLabel : TBFocusable, IStateManager
	{
		#region Members
		/// <summary>
		/// The single style slot is created lazily by DefaultStyle. A label has no selected or
		/// hover style.
		/// </summary>
		internal Style style = null;
		#endregion Members

		#region Constructor
		/// <summary>
		/// Constructor. Sets props to default values.
		/// </summary>
		public TBLabel()
		{
		}
		#endregion Constructor

		#region Constructor with string parameter
		/// <summary>
		/// Constructor. Sets props to default values.
		/// </summary>
		public TBLabel(string text)
		{
			this.Text = text;
		}
		#endregion Constructor with string parameter

		#region WriteDefaultStyle
		protected internal override string WriteDefaultStyle(ToolBarRendererBase renderer, string newline)
		{
			string ImageDirectory;

			//get url of cascade style sheet directories where style images are located
			ImageDirectory = Infragistics.WebUI.Shared.Util.ClientScript.ResolveImageDirectory( ToolBar.rp.ImageDirectory, ToolBar );

			if (this.HasDefaultStyle == true)
			{
				// A style that names a CssClass writes no inline rules. Only property-based styles
				// are rendered here.
				if(this.DefaultStyle.CssClass == null || this.DefaultStyle.CssClass.Length <= 0)
					return renderer.writeStyles(this.DefaultStyle, newline, ImageDirectory);
			}

			return "";
		}
		#endregion

		#region WriteSelectedStyle
		protected internal override string WriteSelectedStyle(ToolBarRendererBase renderer, string newline)
		{
			// Labels have no selected or hover styles, so these writers and the matching
			// class-name methods return empty strings.
			return "";
		}
		#endregion

		#region WriteHoverStyle
		protected internal override string WriteHoverStyle(ToolBarRendererBase renderer, string newline)
		{
			return "";
		}
		#endregion

		#region Style properties

		#region Text
		/// <summary>
		/// Gets/sets the labels's text.
		/// </summary>
		[LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LD_UltraWebToolbar_P_Text")]
		public string Text
		{
			get 
			{
				// An unset or null stored value reads as "Label", so this getter never returns
				// null.
				return (string)(this.ViewState["Text"]==null?"Label":this.ViewState["Text"]); 
			}
			set 
			{
				ViewState["Text"] = value;
			}
		}
		#endregion Text
		
		#region Image
		/// <summary>
		/// Gets/sets an image to use with the label.
		/// </summary>
		[LocalizedCategory("LC_Images")]
		[LocalizedDescription("LD_UltraWebToolbar_P_Image2")]
		[Editor(typeof(Infragistics.WebUI.Design.FilePathUIEditor),typeof(System.Drawing.Design.UITypeEditor))]
		public string Image
		{
			get 
			{
				// Null until set. HasDefaultImage treats null and empty alike.
				return (string)this.ViewState["Image"]; 
			}
			set 
			{
				ViewState["Image"] = value;
			}
		}
		#endregion Image

		#region DefaultStyle
		/// <summary>
		/// Gets/sets the default style of the toolbar's appearance.
		/// </summary>
        [DesignerSerializationVisibility( DesignerSerializationVisibility.Content )]
		[PersistenceMode(PersistenceMode.InnerProperty)]
		[TypeConverter( typeof( System.ComponentModel.ExpandableObjectConverter ) )]
		[NotifyParentProperty(true)]
		[Editor("Infragistics.WebUI.Design.StyleEditor, Infragistics.WebUI.Design.v5.3, Version=5.3.20053.1057, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb",typeof(System.Drawing.Design.UITypeEditor))]
		[LocalizedDescription("LD_UltraWebToolbar_P_DefaultStyle")]
		[LocalizedCategory("LC_Appearance")]
		public Style DefaultStyle
		{
			get 
			{
				if(this.style == null)
				{
					// If the label is already tracking, the new style starts tracking immediately
					// so that its changes persist.
					this.style = new Style();
					if(((IStateManager)this).IsTrackingViewState)
					{
						((IStateManager)this.style).TrackViewState();
					}
				}
				return this.style; 
			}
			set
			{
				this.style = value;
			}
		}
		#endregion DefaultStyle

		#region HasDefaultStyle
		protected internal override bool HasDefaultStyle
		{
			get
			{
				// The same rule as the other toolbar items: the style must exist and have
				// properties set or a non-empty CSS class.
				if(this.style != null && ( ! style.IsEmpty() || (this.style.CssClass != null && this.style.CssClass.Length > 0) ) )
					return true;

				return false;
			}
		}
		#endregion HasDefaultStyle

		#region GetDefStyleClsName
		protected internal override string GetDefStyleClsName()
		{
			UltraWebToolbar parent = (UltraWebToolbar)this.Parent;

			if(HasDefaultStyle)
			{
				//Check if provided class
				if(this.DefaultStyle.CssClass != null && this.DefaultStyle.CssClass.Length > 0)
					return this.DefaultStyle.CssClass;

				// A label whose style names a CssClass returns that class. Otherwise it gets a
				// generated name, such as "Toolbar12def" for ClientID "Toolbar1" and index 2.
				// Parent must be the UltraWebToolbar for the cast to succeed.
				return parent.ClientID + parent.Items.Index( ((TBObject)this) ).ToString() + "def";
			}
			// Without its own style, the label uses the toolbar's default class name.
			return ((UltraWebToolbar)this.Parent).GetDefStyleClsName(); 
		}
		#endregion GetDefStyleClsName

		#region GetSelStyleClsName
		
		protected internal override string GetSelStyleClsName()
		{
			return "";
		}
		#endregion GetSelStyleClsName

		#region GetHovStyleClsName
		protected internal override string GetHovStyleClsName()
		{
			return "";
		}
		#endregion GetHovStyleClsName

		#region HasDefaultImage
		protected internal override bool HasDefaultImage
		{
			get
			{
				// True only for a non-empty path.
				return this.Image != null && this.Image.Length > 0;
			}
		}
		#endregion HasDefaultImage

		#region GetDefaultImage
		protected internal override string GetDefaultImage()
		{
			return this.Image;
		}
		#endregion GetDefaultImage

		#region ToolTip
		[LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LD_UltraWebToolbar_P_ToolTip")]
		public string ToolTip
		{
			get 
			{
				if(this.ViewState["ToolTip"] != null)
					return (String)this.ViewState["ToolTip"]; 
				return null;
			}

			set 
			{
				this.ViewState["ToolTip"] = value; 
			}
		}
		#endregion
		
		#region ImageAlign
		[LocalizedCategory("LC_Images")]
		[LocalizedDescription("LD_UltraWebToolbar_P_ImageAlign2")]
		[NotifyParentProperty(true)]
		[DefaultValue (ImageAlign.Left)]
		public ImageAlign ImageAlign
		{
			get 
			{
				object obj = this.ViewState["ImageAlign"];
				// Falls back to Left, which matches the DefaultValue attribute.
				return (obj != null ? (ImageAlign)obj: ImageAlign.Left);
			}

			set 
			{
				this.ViewState["ImageAlign"] = value; 
			}
		}
		#endregion ImageAlign

		#region ToString
		public override string ToString()
		{
			return "Label (\"" + this.Text + "\")";
		}
		#endregion ToString

		#endregion Style properties

		#region Clone
		public object Clone()
		{
			// Properties are copied through their setters, so the clone holds its own view-state
			// entries. String.Copy gives the clone separate string instances for Text and ToolTip.
			TBLabel lbl = new TBLabel();

			// Clone copies the view state properties one by one.
			lbl.Text = this.Text == null?null:String.Copy(this.Text);
			lbl.Image = this.Image;
			lbl.ToolTip = this.ToolTip == null?null: String.Copy(this.ToolTip); 
			lbl.ImageAlign = this.ImageAlign;
			lbl.TabIndex = this.TabIndex;
			lbl.AccessKey = this.AccessKey;
			
			// The getter creates a style if none exists, so the clone always gets a new
			// DefaultStyle copied from the source.
			if(this.DefaultStyle != null)
			{
				lbl.DefaultStyle = new Style();
				lbl.DefaultStyle.CopyFrom(this.DefaultStyle);
			}
			
			lbl.Key = this.Key;

			if(this.Tag is ICloneable)
			{
				// A cloneable Tag is copied, and any other Tag is shared by reference.
				lbl.Tag = (object)((ICloneable)this.Tag).Clone();
			}
			else
				lbl.Tag = this.Tag;

			return lbl;
		}
		#endregion Clone

		#region IStateManager Overrides, etc.

		#region IsTracking

		bool IStateManager.IsTrackingViewState
		{
			get
			{
				return this.IsTrackingViewState;
			}
		}
		#endregion IsTracking

		#region TrackViewState

		/// <summary>
		/// *Friend overloaded. Explicitly calls base class version, and optimizes
		/// tracking so only initialized style properties are tracked.
		/// </summary>
		void IStateManager.TrackViewState()
		{
			// Base tracking starts first so that the Text writes below are recorded as changes.
			this.TrackViewState();

			// Only an existing style is tracked here. A style created later starts tracking in the
			// DefaultStyle getter.
			if (this.style != null)
				((IStateManager)this.DefaultStyle).TrackViewState();
			
			//Workaround for .NET bug where when no properties are set the start and length of the 
			//StateItem object are not set correctly
			string temp = this.Text;
			// When Text is unset or already "Label", nothing is written. Otherwise, writing
			// "Label" and then the real text while tracking marks the Text entry as changed, so
			// SaveViewState includes it.
			if(temp != "Label")
			{
				this.Text = "Label";
				this.Text = temp;
			}
		}
		#endregion TrackViewState

		#region LoadViewState
		void IStateManager.LoadViewState(object savedState)
		{
			object[] pair = null;
			object baseState = null;

			if (savedState != null)
			{
				pair = (object[]) savedState;
				// Only the two-slot array from SaveViewState is accepted.
				if (pair.Length != 2)
					throw new ArgumentException(SR.GetString("LE_V2_Exception_3"));

				baseState = pair[0];
			}

			// When savedState is null, null is passed to the base loader and the style step is
			// skipped.
			this.LoadViewState(baseState);

			// Load up the sub-state - this is just easier than dealing with everything through
			// the StateBag
			if (pair != null && pair[1] != null)
				((IStateManager)this.DefaultStyle).LoadViewState(pair[1]);
		}
		#endregion LoadViewState

		#region IStateManager.SaveViewState
		object IStateManager.SaveViewState()
		{
			object[] state = null;
			object baseState = null;
			object defaultStyleState = null;

			// Save current StateBag to ViewState
			baseState = this.SaveViewState();

			// Save sub-states into a collection
			if (this.HasDefaultStyle)
				defaultStyleState = ((IStateManager)this.style).SaveViewState();

			// If there is something to save, build the 2-pair object array that will contain
			// our basic state and the sub-states
			if (baseState != null ||  defaultStyleState != null)
			{
				// Slot 0 holds the StateBag state and slot 1 holds the style state or null. A null
				// result means there is nothing to save.
				state = new object[2];
				state[0] = baseState;
				state[1] = defaultStyleState;

				return state;
			}
			return null;
		}
		#endregion IStateManager.SaveViewState
		#endregion IStateManager Overrides, etc.
	}
	#endregion TBLabel

	#region TBSeparator
	/// <summary>
	/// Represents a child control separator in UltraWebToolbar.
	/// </summary>
	[Serializable()]
    public class TBSeparator : TBObject, IStateManager
	{
		#region Constructor
		/// <summary>
		/// Constructor. Sets props to default values.
		/// </summary>
		public TBSeparator()
		{
		}
		#endregion Constructor

		#region WriteDefaultStyle
		/// <summary>
		/// Separators render no style rules in any state.
		/// </summary>
		protected internal override string WriteDefaultStyle(ToolBarRendererBase renderer, string newline)
		{
			//Don not support styles
			return "";
		}
		#endregion WriteDefaultStyle

		#region WriteSelectedStyle
		protected internal override string WriteSelectedStyle(ToolBarRendererBase renderer, string newline)
		{
			//Don not support styles
			return "";
		}
		#endregion WriteSelectedStyle

		#region WriteHoverStyle
		protected internal override string WriteHoverStyle(ToolBarRendererBase renderer, string newline)
		{
			//Don not support styles
			return "";
		}
		#endregion WriteHoverStyle
		#region Style properties

		#region Image
		
		/// <summary>
		/// Gets/sets an image to show in place of the separator.
		/// </summary>
		[LocalizedCategory("LC_Images")]
		[LocalizedDescription("LD_UltraWebToolbar_P_Image2")]
		[Editor(typeof(Infragistics.WebUI.Design.FilePathUIEditor),typeof(System.Drawing.Design.UITypeEditor))]
		public string Image
		{
			get 
			{
				return (string)this.ViewState["Image"]; 
			}
			set 
			{
				ViewState["Image"] = value;
			}
		}
		#endregion Image
		
		#region Width
		/// <summary>
		/// Gets/sets the separator width.
		/// </summary>
		[DefaultValue (typeof (Unit), "8px")]
		[LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LD_UltraWebToolbar_P_SeparatorWidth")]
		public Unit Width
		{
			get
			{
				object o = this.ViewState[ "Width" ];
				// An unset width reads as 8 pixels, the same value as the DefaultValue attribute.
				return (o != null) ?  (Unit)o : new Unit( 8, UnitType.Pixel );			
			}
			set
			{
				ViewState[ "Width" ] = value;
			}
		}
		#endregion Width

		#region HasDefaultImage
		protected internal override bool HasDefaultImage
		{
			get
			{
				// True only for a non-empty path. GetDefaultImage returns the stored value as is.
				return this.Image != null && this.Image.Length > 0;
			}
		}
		#endregion HasDefaultImage

		#region GetDefaultImage
		protected internal override string GetDefaultImage()
		{
			return this.Image;
		}
		#endregion GetDefaultImage

		#region ToString
		public override string ToString()
		{
			return "Separator";
		}
		#endregion ToString
		#endregion Style properties

		#region IStateManager Overrides, etc.

		#region IsTracking

		bool IStateManager.IsTrackingViewState
		{
			get
			{
				return this.IsTrackingViewState;
			}
		}
		#endregion IsTracking

		#region TrackViewState

		/// <summary>
		/// *Friend overloaded. Explicitly calls base class version.
		/// </summary>
		void IStateManager.TrackViewState()
		{
			// A separator's state is only its StateBag, with no wrapping array, unlike TBLabel's
			// two-slot form.
			this.TrackViewState();
		}
		#endregion TrackViewState

		#region LoadViewState
		void IStateManager.LoadViewState(object savedState)
		{
			// Expects the plain StateBag state that SaveViewState returns.
			this.LoadViewState(savedState);
		}
		#endregion LoadViewState

		#region IStateManager.SaveViewState
		object IStateManager.SaveViewState()
		{
			return this.SaveViewState();
		}
		#endregion IStateManager.SaveViewState

		#endregion IStateManager Overrides, etc.
	}
	#endregion TBSeparator
}
