/*
 * Models a text-box toolbar item. Its text, mode, length limit, tooltip and size are kept in view
 * state from TBFocusable, and its appearance comes from a lazily created default Style. The
 * renderer gets style text from WriteDefaultStyle, which writes inline rules only when no CSS
 * class is set, and gets a class name from GetDefStyleClsName. Selected and hover style text is
 * always empty for this item. Clone makes an independent copy. The IStateManager members save the
 * base state and the style together in a two-slot array, or save nothing when both are empty.
 */
namespace Infragistics.WebUI.UltraWebToolbar
{
	using System;
    using System.ComponentModel;
	using System.Drawing.Design;
	using System.Web.UI;
	using System.Web.UI.WebControls;

	#region TBTextBox Class
	/// <summary>
	/// Represents a <b>TBTextBox</b> toolbar item.
	/// </summary> 
	[
	Serializable(),
	]
	public class TBTextBox : TBFocusable, IStateManager
	{
		#region Private Vars
		/// <summary>
		/// Backing field for DefaultStyle; it stays null until the getter first runs.
		/// </summary>
		private Style style;
		internal string DefaultClassName;
		#endregion

		/// <summary>
		/// Default constructor
		/// </summary>
		public TBTextBox() : base()
		{
		}

		/// <summary>
		/// Returns default style definition
		/// </summary>
		/// <param name="renderer"></param>
		/// <param name="newline"></param>
		/// <returns></returns>
		protected internal override string WriteDefaultStyle(ToolBarRendererBase renderer, string newline)
		{
			Control control = (Control)ToolBar;
			// The toolbar-level image directory is resolved against the control and passed to
			// writeStyles along with the style.
			string imageDirectory = Infragistics.WebUI.Shared.Util.ClientScript.ResolveImageDirectory( ToolBar.rp.ImageDirectory, control );
				
			if (HasDefaultStyle)
			{
				// When a CSS class is set, the look comes from that class, so no inline rules are
				// written and an empty string is returned.
				if (!(DefaultStyle.CssClass != null && DefaultStyle.CssClass.Length > 0))
					return renderer.writeStyles(DefaultStyle, newline, imageDirectory);
			}
			return(String.Empty);
		}

		/// <summary>
		/// Returns selected style definition
		/// </summary>
		/// <param name="renderer"></param>
		/// <param name="newline"></param>
		/// <returns></returns>
		protected internal override string WriteSelectedStyle(ToolBarRendererBase renderer, string newline)
		{
			return(string.Empty);
		}

		/// <summary>
		/// Returns hover style definition
		/// </summary>
		/// <param name="renderer"></param>
		/// <param name="newline"></param>
		/// <returns></returns>
		protected internal override string WriteHoverStyle(ToolBarRendererBase renderer, string newline)
		{
			return(string.Empty);
		}

		/// <summary>
		/// Returns the name of the style the item uses
		/// </summary>
		/// <returns></returns>
		protected internal override string GetDefStyleClsName()
		{
			UltraWebToolbar toolbar = (UltraWebToolbar)Parent;

			if (HasDefaultStyle)
			{
				// Example: with no CssClass, a toolbar ClientID of "tb1" and this item at index 2,
				// the generated name is "tb12def".
				if (DefaultStyle.CssClass != null && DefaultStyle.CssClass.Length > 0 )
					return DefaultStyle.CssClass;
				else
					return toolbar.ClientID + toolbar.Items.Index(this) + "def";
			}
			else
			{
				// Falls back to the toolbar's shared class name only when a style exists but is
				// empty and has no class.
				return toolbar.GetDefStyleClsName();
			}
		}

		/// <summary>
		/// Returns true if the TBTextBox has a style defined.
		/// </summary>
		protected internal override bool HasDefaultStyle
		{
			get
			{
				// True when no style object exists yet, or when the existing one has settings or a
				// CSS class; only an existing, empty, class-less style gives false.
				if (style == null || !DefaultStyle.IsEmpty() || DefaultStyle.CssClass.Length > 0)
					return true;
				else
					return false;
			}
		}

		/// <summary>
		/// Gets/sets the style of the TextBox when it is in its default state.
		/// </summary>
		[
		DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
		PersistenceMode(PersistenceMode.InnerProperty),
		Editor("Infragistics.WebUI.Design.StyleEditor, Infragistics.WebUI.Design.v7.1, Version=7.1.20071.1055, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb", typeof(UITypeEditor)),
		LocalizedDescription("LD_UltraWebToolbar_P_DefaultStyle"),
		LocalizedCategory("LC_Appearance"),
		TypeConverter(typeof(System.ComponentModel.ExpandableObjectConverter)),
		NotifyParentProperty(true)

		]
		public Style DefaultStyle
		{
			get 
			{
				if (style == null)
				{
					// Tracking is switched on before the default left alignment and cursor are
					// assigned, so those defaults are set while tracking is active.
					style = new Style();
					((IStateManager)style).TrackViewState();
					style.TextAlign = TextAlign.Left;
					style.Cursor = Infragistics.WebUI.Shared.Cursors.Default;
				}
				return(style); 
			}
			set 
			{
				style = value;
			}
		}

		/// <summary>
		/// Gets/sets the text of the TextBox.
		/// </summary>
		[LocalizedDescription("LD_UltraWebToolbar_TextBox_P_Text")]
		[LocalizedCategory("LC_Behavior")]
		public string Text
		{
			get 
			{
				object t = ViewState["Text"];
				return((t == null) ? null : (string)t); 
			}
			set 
			{
				ViewState["Text"] = value;
			}
		}

		/// <summary>
		/// Gets/sets the textbox mode.  Can be SingleLine, MultiLine, or Password.
		/// </summary>
		[LocalizedDescription("LD_UltraWebToolbar_TextBox_P_TextMode")]
		[DefaultValue(TextBoxMode.SingleLine)]
		[LocalizedCategory("LC_Behavior")]
		public TextBoxMode TextMode
		{
			get 
			{
				object b = ViewState["TextBoxMode"];
				return((b == null) ? TextBoxMode.SingleLine : (TextBoxMode)b);
			}
			set 
			{
				ViewState["TextBoxMode"] = value;
			}
		}

		/// <summary>
		/// Gets/sets the maximum length of the text allowed in the TextBox / character's count 
		/// (min: 0, max: unlimited)
		/// </summary>
		/// <exception cref="System.ArgumentException">The length of the max length is a negative value</exception>
		[DefaultValue(0)]
		[LocalizedCategory("LC_Behavior")]
		[LocalizedDescription("LD_UltraWebToolbar_TextBox_P_MaxLength")]
		public int MaxLength
		{
			get 
			{
				object t = ViewState["MaxLength"];
				// Reads as 0 when nothing was stored.
				return((t == null) ? 0 : (int)t); 
			}
			set 
			{
				// A negative value throws before anything is stored, so the previous value is
				// kept.
				if (value >= 0)
				{
					ViewState["MaxLength"] = value;
				}
				else
				{
					throw (new ArgumentException(SR.GetString("LE_MaxLengthNegative")));
				}
			}
		}

		[LocalizedCategory("LD_Behavior")]
		[LocalizedDescription("LD_UltraWebToolbar_P_ToolTip")]
		public string ToolTip
		{
			get 
			{
				object t = ViewState["ToolTip"];
				return((t == null) ? null : (string)t); 
			}
			set 
			{
				ViewState["ToolTip"] = value;
			}
		}

		[Browsable(false)]
		[EditorBrowsable(EditorBrowsableState.Never)]
		public int Rows
		{
			get 
			{
				object t = ViewState["Rows"];
				return((t == null) ? 0 : (int)t); 
			}
			set 
			{
				ViewState["Rows"] = value;
			}
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		[Browsable(false)]
		public int Columns
		{
			get 
			{
				object t = ViewState["Columns"];
				return((t == null) ? 0 : (int)t); 
			}
			set 
			{
				ViewState["Columns"] = value;
			}
		}

		/// <summary>
		/// Returns item type as a string.
		/// </summary>
		/// <returns></returns>
		public override string ToString()
		{
			return( "TextBox" );
		}

		/// <summary>
		/// Session State Support
		/// </summary>
		/// <returns></returns>
		public object Clone()
		{
			TBTextBox t = new TBTextBox();
			// String.Copy gives the clone its own string instances; null stays null.
			t.ToolTip = (ToolTip != null) ? String.Copy(ToolTip) : null;
			t.TextMode = TextMode;
			t.Columns = Columns;
			t.Rows = Rows;
			t.MaxLength = MaxLength;
			t.Text = (Text != null) ? String.Copy(Text) : null;
			// The getter creates a style when none exists, so the clone always gets its own Style,
			// filled by CopyFrom, and never shares the original's.
			if (DefaultStyle != null)
			{
				t.DefaultStyle = new Style();
				t.DefaultStyle.CopyFrom(DefaultStyle);
			}

			t.TabIndex = this.TabIndex;
			t.AccessKey = this.AccessKey;

			t.Key = this.Key;
			// A cloneable Tag is copied through its own Clone; any other Tag is shared by
			// reference between the original and the clone.
			if (this.Tag is System.ICloneable)
			{
				t.Tag = ((System.ICloneable)this.Tag).Clone();
			}
			else
			{
				t.Tag = this.Tag;
			}
			return( t );
		}
		#region SessionID
		/// <summary>
		/// Accepts null, meaning nothing was saved, or the two-slot array from SaveViewState; an
		/// array of any other length throws an ArgumentException.
		/// </summary>
		void IStateManager.LoadViewState(object savedState)
		{
			object[] stateArr = null;
			object baseState = null;

			if (savedState != null)
			{
				stateArr = (object[])savedState;

				if (stateArr.Length != 2)
					throw new ArgumentException(SR.GetString("LE_V2_Exception_3"));
	
				baseState = stateArr[0];
			}

			// The state object is made to track before its bag is loaded, so later changes to the
			// loaded values are tracked too.
			if (!stateObj.IsTracking)
			{
				stateObj.Track();
			}
			IStateManager sm = stateObj.GetStateBag();
			if (null != sm)
			{
				sm.LoadViewState(baseState);
			}
			// A null slot 1 means no style state was saved, so DefaultStyle is not touched and not
			// created here.
			if (stateArr != null && stateArr[1] != null)
			{
				((IStateManager)(DefaultStyle)).LoadViewState(stateArr[1]);
			}
		}
			
		object IStateManager.SaveViewState()
		{
			object baseState = null;
			baseState = this.SaveViewState();
			object styleState = null;
			// HasDefaultStyle is also true when no style exists; in that case the DefaultStyle
			// call creates one before its state is saved.
			if (HasDefaultStyle)
			{
				styleState = ((IStateManager)(DefaultStyle)).SaveViewState();
			}
			// Returning null when both parts are empty lets an unchanged item add nothing to the
			// page's view state.
			if ((baseState != null) || (styleState != null))
			{
				object[] savedState = new object[2];
				savedState[0] = baseState;
				savedState[1] = styleState;

				return(savedState);
			}
			return(null);
		}

		bool IStateManager.IsTrackingViewState 
		{
			get 
			{
				return(this.IsTrackingViewState);
			}
		}
            
		void IStateManager.TrackViewState()
		{
			this.TrackViewState();

			if (HasDefaultStyle)
			{
				((IStateManager)(DefaultStyle)).TrackViewState();
			}
		}
		#endregion
	}
	#endregion
}
