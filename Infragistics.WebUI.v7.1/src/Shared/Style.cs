using System;
using System.Drawing;
using System.Data;
using System.Globalization;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Text;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Resources;
using System.DirectoryServices;
using System.Drawing.Design;

using Infragistics.WebUI.Design;

namespace Infragistics.WebUI.Shared {
	//*****************************************************************************
	//	Style Class Definition
	//*****************************************************************************

	public class Style : System.Web.UI.WebControls.Style, IStateManager, ISupportRollback {

		internal const String BackgroundImageID = "A";
		internal const String CustomRulesID = "B";
		internal const String CursorID = "C";

		internal String internalLiteralSelector = String.Empty;
		internal String internalClass = String.Empty;
		internal String internalClassDefault = String.Empty;
		Padding padding;
		Margin margin;
		BorderDetails borderDetails;
		String internalRules;
		internal Object designerOwner;
		protected String ownerPropName;
		internal String cssKey;
		Style backup;
		
		//*****************************************************************************
		//	Constructor
		//*****************************************************************************
		public Style() {
			// Disable finalization since we don't use it.
			GC.SuppressFinalize(this);
		}

		//*****************************************************************************
		//	Constructor
		//*****************************************************************************

		public Style(bool trackViewState) {
			// Disable finalization
			GC.SuppressFinalize(this);

			// Tracking from the start records every later change as dirty.
			if (trackViewState) {
				TrackViewState();
			}
		}

		#region Properties

		//*****************************************************************************
		//	BackgroundImage Property Definition
		//*****************************************************************************

		[NotifyParentProperty(true),
		Editor(typeof(Infragistics.WebUI.Design.FilePathUIEditor), typeof(System.Drawing.Design.UITypeEditor))]
		/// <summary>
		/// A URL  pointing to the background image to display for the element.
		/// </summary>
		/// <remarks>
		/// Relative images can be stored in the application directory
		/// and specified using the ~ operator.  
		/// </remarks>
		/// <include file='.\Doc\Shared\ApiDocExamples.xml' path='//Feature[@name="_InfragisticsWebControl_Style_Attribute_Example_12"]/*' />
		[LocalizedDescription("LD_Style_P_BackgroundImage")]
		[DefaultValue("")]
		public String BackgroundImage {
			get {
				// A missing or non-string entry reads as empty, so the getter never returns null.
				object obj = ViewState[BackgroundImageID];
				if (obj is string)
					return (string)obj;
				else
					return string.Empty;
			}
			set {
				ViewState[BackgroundImageID] = value;
			}
		}

		//*****************************************************************************
		//	CustomRules Property Definition
		//*****************************************************************************

		/// <summary>
		/// Gets or sets the CSS string that is added to the element's 'style' attribute.
		/// </summary>
		/// <remarks>
		/// This allows for custom styling of the element that is not exposed by 
		/// other properties of this UI object.
		/// </remarks>
		/// <include file='.\Doc\Shared\ApiDocExamples.xml' path='//Feature[@name="_InfragisticsWebControl_Style_Attribute_Example_13"]/*' />
		[DefaultValue(""),
		LocalizedDescription("LD_Style_P_CustomRules")]
		[NotifyParentProperty(true)]
		public String CustomRules {
			get {
				object obj = ViewState[CustomRulesID];
				if (obj is string)
					return (string)obj;
				else
					return string.Empty;
			}
			set {
				ViewState[CustomRulesID] = value;
			}
		}

		[NotifyParentProperty(true),
        DefaultValue(Cursors.NotSet),
		LocalizedDescription("LD_Style_P_Cursor")]
		public Cursors Cursor {
			get {
				// Anything but a stored Cursors value reads as NotSet.
				object obj = ViewState[CursorID];
				if (obj is Cursors)
					return (Cursors)obj;
				else
					return Cursors.NotSet;
			}
			set {
				ViewState[CursorID] = value;
			}
		}

		#region Margin

		//*****************************************************************************
		//	Margin Property Definition
		//*****************************************************************************
		[LocalizedDescription("LD_Style_P_Margin")]
		[NotifyParentProperty(true)]
		public Margin Margin {
			get {
				// Created with the current tracking flag so a margin made after TrackViewState
				// still records its changes.
				if (margin == null)
					margin = new Margin(IsTrackingViewState);
				return margin;
			}
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeMargin() {
			return margin != null && !margin.IsEmpty();
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetMargin() {
			// Only reset and refresh the designer when a margin can hold data, so an unused style
			// does not trigger a designer change.
			if (HasMargin) {
				margin.Reset();

				// Update the design-time (if we're in a designer).
				UpdateDesigner(designerOwner, ownerPropName);
			}
		}

		#endregion Margin



		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
		public bool HasMargin { get { return Rectangle.IsDataPossible(margin); } }

		#region Padding


		//*****************************************************************************
		//	Padding Property Definition
		//*****************************************************************************
		[NotifyParentProperty(true),
        LocalizedDescription("LD_Style_P_Padding")]
		public Padding Padding {
			get {
				if (padding == null)
					padding = new Padding(IsTrackingViewState);
				return padding;
			}
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializePadding() {
			return padding != null &&  !padding.IsEmpty();
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetPadding() {
			// Same rule as ResetMargin, for padding.
			if (HasPadding) {
				padding.Reset();

				// Update the design-time (if we're in a designer).
				UpdateDesigner(designerOwner, ownerPropName);
			}
		}

		#endregion Padding

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
		public bool HasPadding { get { return Rectangle.IsDataPossible(padding); } }

		#region BorderDetails


		//*****************************************************************************
		//	BorderDetails Property Definition
		//*****************************************************************************
		[NotifyParentProperty(true),
        LocalizedDescription("LD_Style_P_BorderDetails")]
		public BorderDetails BorderDetails {
			get {
				if (borderDetails == null)
					borderDetails = new BorderDetails(IsTrackingViewState);
				return borderDetails;
			}
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		protected bool ShouldSerializeBorderDetails() {
			return borderDetails != null && !borderDetails.IsEmpty();
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetBorderDetails() {
			// Same rule as ResetMargin, for border details.
			if (HasBorderDetails) {
				borderDetails.Reset();

				// Update the design-time (if we're in a designer).
				UpdateDesigner(designerOwner, ownerPropName);
			}
		}

		#endregion BorderDetails



		[Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public bool HasBorderDetails { get { return Infragistics.WebUI.Shared.BorderDetails.IsDataPossible(borderDetails); } }

		#endregion Properties

		public override String ToString() {
			String toStr = String.Empty;
			// Any data gives the resource text, otherwise an empty string; a missing resource also
			// gives an empty string.
			if (HasData(false))
			{
				try
				{
					toStr = SR.GetString("ToString_HasData");
				}
				catch (System.Resources.MissingManifestResourceException)
				{
				}
			}
			return toStr;
		}

		#region ControlStyle overrides

		/// <summary>
		/// Resets all the style to its default values.
		/// </summary>
		public override void Reset() {
			Reset(false);
		}

		//*****************************************************************************
		//	Reset Method Definition
		//	Resets  all the style to its default values.
		//	If the paramter is 'false' this method will call base.Reset()
		//	otherwise it will reset the individual style properties
		//*****************************************************************************
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void Reset(bool control) {
			// true clears the base properties one by one and leaves Width and Height; false uses
			// base.Reset and also clears Width and Height.
			if (control) {
				this.BackColor = Color.Empty;
				this.ForeColor = Color.Empty;
				this.BorderColor = Color.Empty;
				this.BorderWidth = Unit.Empty;
				this.BorderStyle = BorderStyle.NotSet;
				this.Font.Bold = false;
				this.Font.Italic = false;
				this.Font.Underline = false;
				this.Font.Overline = false;
				this.Font.Strikeout = false;
				this.Font.Size = FontUnit.Empty;
				this.Font.Name = String.Empty;
				this.CssClass = String.Empty;
			} else {
				base.Reset();
				Width = Unit.Empty;
				Height = Unit.Empty;
			}

			// The extended entries are removed from view state, not set to empty, so they no
			// longer count towards IsDataPossible.
			if (ViewState[Style.CursorID] != null)
				ViewState.Remove(Style.CursorID);

			if (ViewState[Style.BackgroundImageID] != null)
				ViewState.Remove(Style.BackgroundImageID);

			if (ViewState[Style.CustomRulesID] != null)
				ViewState.Remove(Style.CustomRulesID);

			// Sub-objects are reset only if already created; none are made just to clear them.
			if (margin != null)
				margin.Reset();
			if (padding != null)
				padding.Reset();
			if (borderDetails != null)
				borderDetails.Reset();
		}


		//*****************************************************************************
		//	CopyFrom Method Definition
		//	Copy specified style to these style
		//*****************************************************************************
		public override void CopyFrom(System.Web.UI.WebControls.Style s) {
			// Copying onto itself or from null changes nothing.
			if (Object.ReferenceEquals(s, this) || s == null)
				return;
			try {
				// If the base copy throws NullReferenceException the extended properties are not
				// copied either.
				base.CopyFrom(s);
			} catch (NullReferenceException) {
				return;
			}
			if (!(s is Style))
				return;
			Style sc = (Style)s;

			// Only non-empty source values are copied, so this overlays and never clears a value
			// already set here.
			String bckImg = sc.BackgroundImage;
			if (bckImg.Length > 0)
				this.BackgroundImage = bckImg;

			String cstRles = sc.CustomRules;
			if (cstRles.Length > 0)
				this.CustomRules = cstRles;

			Cursors cur = sc.Cursor;
			if (cur != Cursors.NotSet)
				this.Cursor = cur;

			if (Rectangle.IsDataPossible(sc.margin))
				this.Margin.Copy(sc.margin);
			if (Rectangle.IsDataPossible(sc.padding))
				this.Padding.Copy(sc.padding);
			if (Infragistics.WebUI.Shared.BorderDetails.IsDataPossible(sc.borderDetails))
				this.BorderDetails.CopyFrom(sc.borderDetails);

		}


		

		//*****************************************************************************
		//	AddAttributesToRender Method Definition
		//
		//*****************************************************************************
		/// <summary>
		/// Adds HTML attributes and styles that need to be rendered
		/// </summary>
		/// <param name="writer">An HTML writer that contains the output for an ASP.NET server control</param>
		/// <param name="owner">Owner Web control</param>
		public override void AddAttributesToRender(HtmlTextWriter writer, WebControl owner) {
			base.AddAttributesToRender(writer, owner);

			String s = String.Empty;
			if (BackgroundImage != null && BackgroundImage.Length > 0) {
				// "none" is matched without regard to case here and written as is, never resolved
				// as a URL.
				if (BackgroundImage.ToLower(CultureInfo.InvariantCulture) == "none")
				{
					s = "none";
				}
				else 
				{
					String resolvedPath = BackgroundImage;

					// added support for image directories
					Infragistics.WebUI.WebControls.IProvideImageDirectoryResolution ipair = owner as Infragistics.WebUI.WebControls.IProvideImageDirectoryResolution;

					// An owner that resolves image directories takes priority; otherwise the URL
					// is resolved against the owner control, so a "~" path becomes
					// application-relative.
					if(ipair != null)
						resolvedPath = ipair.ResolveImageUrl(BackgroundImage);
					else
						resolvedPath = Shared.Util.ClientScript.ResolveUrl(BackgroundImage, owner);


					s = "url(" + resolvedPath + ")";
				}

				writer.AddStyleAttribute(HtmlTextWriterStyle.BackgroundImage, s);
			}

			if (Cursor != Cursors.NotSet) {
				writer.AddStyleAttribute("cursor", RendererBase.GetCrossBrowserCompatibleCursorName(Cursor));
			}

			if (this.BorderDetails != null && !(this.BorderDetails.IsEmpty())) {
				if (!this.BorderDetails.ColorLeft.IsEmpty) {
					writer.AddStyleAttribute("border-left-color", ColorTranslator.ToHtml(this.BorderDetails.ColorLeft));
				}
				if (!this.BorderDetails.ColorTop.IsEmpty) {
					writer.AddStyleAttribute("border-top-color", ColorTranslator.ToHtml(this.BorderDetails.ColorTop));
				}
				if (!this.BorderDetails.ColorRight.IsEmpty) {
					writer.AddStyleAttribute("border-right-color", ColorTranslator.ToHtml(this.BorderDetails.ColorRight));
				}
				if (!this.BorderDetails.ColorBottom.IsEmpty) {
					writer.AddStyleAttribute("border-bottom-color", ColorTranslator.ToHtml(this.BorderDetails.ColorBottom));
				}


				if (!this.BorderDetails.WidthLeft.IsEmpty) {
					writer.AddStyleAttribute("border-left-width", this.BorderDetails.WidthLeft.ToString());
				}
				if (!this.BorderDetails.WidthTop.IsEmpty) {
					writer.AddStyleAttribute("border-top-width", this.BorderDetails.WidthTop.ToString());
				}
				if (!this.BorderDetails.WidthRight.IsEmpty) {
					writer.AddStyleAttribute("border-right-width", this.BorderDetails.WidthRight.ToString());
				}
				if (!this.BorderDetails.WidthBottom.IsEmpty) {
					writer.AddStyleAttribute("border-bottom-width", this.BorderDetails.WidthBottom.ToString());
				}

				if (this.BorderDetails.StyleLeft != BorderStyle.NotSet) {
					writer.AddStyleAttribute("border-left-style", this.BorderDetails.StyleLeft.ToString());
				}
				if (this.BorderDetails.StyleRight != BorderStyle.NotSet) {
					writer.AddStyleAttribute("border-right-style", this.BorderDetails.StyleRight.ToString());
				}
				if (this.BorderDetails.StyleTop != BorderStyle.NotSet) {
					writer.AddStyleAttribute("border-top-style", this.BorderDetails.StyleTop.ToString());
				}
				if (this.BorderDetails.StyleBottom != BorderStyle.NotSet) {
					writer.AddStyleAttribute("border-bottom-style", this.BorderDetails.StyleBottom.ToString());
				}

			}


			// All four sides set gives one shorthand in top, right, bottom, left order with a
			// trailing space, e.g. "1px 2px 3px 4px "; otherwise only the set sides are written
			// one by one.
			if (margin != null && !(this.Margin.IsEmpty())) {
				if (this.Margin.Top.IsEmpty ||
					this.Margin.Left.IsEmpty ||
					this.Margin.Bottom.IsEmpty ||
					this.Margin.Right.IsEmpty) {
					if (!this.Margin.Top.IsEmpty) {
						writer.AddStyleAttribute("margin-top", this.Margin.Top.ToString(CultureInfo.InvariantCulture));
					}
					if (!this.Margin.Right.IsEmpty) {
						writer.AddStyleAttribute("margin-right", this.Margin.Right.ToString(CultureInfo.InvariantCulture));
					}
					if (!this.Margin.Bottom.IsEmpty) {
						writer.AddStyleAttribute("margin-bottom", this.Margin.Bottom.ToString(CultureInfo.InvariantCulture));
					}
					if (!this.Margin.Left.IsEmpty) {
						writer.AddStyleAttribute("margin-left", this.Margin.Left.ToString(CultureInfo.InvariantCulture));
					}
				} else {
					s = this.Margin.Top.ToString(CultureInfo.InvariantCulture) + " ";
					s += this.Margin.Right.ToString(CultureInfo.InvariantCulture) + " ";
					s += this.Margin.Bottom.ToString(CultureInfo.InvariantCulture) + " ";
					s += this.Margin.Left.ToString(CultureInfo.InvariantCulture) + " ";
					writer.AddStyleAttribute("margin", s);
				}
			}

			// Same rule as margin: shorthand only when every side is set.
			if (padding != null && !(this.Padding.IsEmpty())) {
				if (this.Padding.Top.IsEmpty ||
					this.Padding.Left.IsEmpty ||
					this.Padding.Bottom.IsEmpty ||
					this.Padding.Right.IsEmpty) {
					if (!this.Padding.Top.IsEmpty) {
						writer.AddStyleAttribute("padding-top", this.Padding.Top.ToString(CultureInfo.InvariantCulture));
					}
					if (!this.Padding.Right.IsEmpty) {
						writer.AddStyleAttribute("padding-right", this.Padding.Right.ToString(CultureInfo.InvariantCulture));
					}
					if (!this.Padding.Bottom.IsEmpty) {
						writer.AddStyleAttribute("padding-bottom", this.Padding.Bottom.ToString(CultureInfo.InvariantCulture));
					}
					if (!this.Padding.Left.IsEmpty) {
						writer.AddStyleAttribute("padding-left", this.Padding.Left.ToString(CultureInfo.InvariantCulture));
					}
				} else {
					s = this.Padding.Top.ToString(CultureInfo.InvariantCulture) + " ";
					s += this.Padding.Right.ToString(CultureInfo.InvariantCulture) + " ";
					s += this.Padding.Bottom.ToString(CultureInfo.InvariantCulture) + " ";
					s += this.Padding.Left.ToString(CultureInfo.InvariantCulture) + " ";
					writer.AddStyleAttribute("padding", s);
				}
			}
			//CustomRules property
			if (CustomRules != null && CustomRules.Length > 0) {
				// Each "name:value" pair is split at its first colon, so "a:b:c" gives name "a"
				// and value "b:c". Pieces with no colon, such as a trailing empty piece after the
				// last ';', are skipped.
				String[] vals = CustomRules.Split(';');
				String n;
				String v;

				if (vals != null && vals.Length > 0) {
					for (int i = 0; i < vals.Length; i++) {
						if (vals[i] != null && vals[i].Length > 0) {
							int colon = vals[i].IndexOf(":");
							if (colon < 0)
								continue;
							n = vals[i].Substring(0, colon);
							v = vals[i].Substring(colon + 1);
							writer.AddStyleAttribute(n, v);
						}
					}
				}
			}
		}



		//*****************************************************************************
		//	IsFontEmpty Method Definition
		//*****************************************************************************
		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual bool IsFontEmpty() {
			FontInfo f = Font;
			if (f.Name != null && f.Name.Length > 0)
				return false;
			return (f.Size.IsEmpty && 
				!f.Bold && 
				!f.Italic && 
				!f.Overline && 
				!f.Strikeout && 
				!f.Underline);
		}

		//*****************************************************************************
		//	IsEmpty Method Definition
		//*****************************************************************************
		public virtual bool IsEmpty() {
			// CssClass counts as data here.
			return !HasData(false, true);
		}

		public virtual bool IsEmpty(bool includeCssClass) {
			return !HasData(false, includeCssClass);
		}

		//*****************************************************************************
		//	IsDataPossible Method Definition
		//	Determines whether the specified Style object may have data to be set or copied
		//	such as properties, attributes, etc.
		//*****************************************************************************
		/// <summary>
		/// When this method returns false the style will never have any data to be set or copied 
		/// such as properties, attributes etc
		/// </summary>
		/// <param name="style">A Style object to check</param>
		/// <returns>false when the specified style has no data to be set or copied</returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public static bool IsDataPossible(Style style) {
			return IsDataPossible(style, true);
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public static bool IsDataPossible(Style style, bool includeCssClass) {
			if (style == null)
				return false;
			// Non-empty InternalRules alone count as data, even with empty view state.
			if (style.internalRules != null && style.internalRules.Length > 0)
				return true;
			// For the cssClass proprty takes care HasData or Reset method
			if ((style.ViewState.Count > 1) || 
				Rectangle.IsDataPossible(style.padding) || 
				Rectangle.IsDataPossible(style.margin) ||
				Infragistics.WebUI.Shared.BorderDetails.IsDataPossible(style.borderDetails))
				return true;
			return (style.ViewState.Count > 0 && (includeCssClass || style.CssClass.Length == 0));
		}

		//*****************************************************************************
		//	Merge Method Definition
		//  Merges another Style object with this object.
		// This method works from UI to UI.  That is, some Properties are considered to be default values
		// and hence are not copied to this object.
		//*****************************************************************************
		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual void Merge(Style s, bool reset) {
			// Reset first unless merging with itself, which would otherwise wipe the source. A
			// null source after a reset leaves this style empty.
			if (reset && !Object.ReferenceEquals(this, s)) {
				Reset();
			}

			if (s == null)
				return;

			try {
				base.CopyFrom(s);
			}
			catch (NullReferenceException) {
				return;
			}



			// Like CopyFrom, only set values overwrite; empty ones leave the current value.
			String bckImg = s.BackgroundImage;
			if (bckImg.Length > 0)
				this.BackgroundImage = bckImg;

			String cstRles = s.CustomRules;
			if (cstRles.Length > 0)
				this.CustomRules = cstRles;

			Cursors cur = s.Cursor;
			if (cur != Cursors.NotSet)
				this.Cursor = cur;
			if (Rectangle.IsDataPossible(s.margin))
				this.Margin.Copy(s.margin);
			if (Rectangle.IsDataPossible(s.padding))
				this.Padding.Copy(s.padding);
			if (Infragistics.WebUI.Shared.BorderDetails.IsDataPossible(s.borderDetails))
				this.BorderDetails.CopyFrom(s.borderDetails);

		}

		//*****************************************************************************
		//	MergeOld Method Definition
		//	Merges a specified style object to this one
		//*****************************************************************************
		/// <summary>
		/// 
		/// Merges another Style object with this object.
		///
		/// This method works from inheritance to control.  That is, some Properties are 
		/// considered to be default values
		/// and hence not copied to this object.
		///
		/// </summary>
		/// <param name="s">The style object to be merged.</param>
		/// <param name="reset">When it's true this object will be reset before merge</param>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void MergeOld(Style s, bool reset) {
			// With reset the plain Merge is used and Transparent is not treated specially.
			if (reset && !Object.ReferenceEquals(this, s)) {
				Merge(s, reset);
				return;
			}

			if (s == null)
				return;

			// Own colors are saved before the merge so a Transparent color in the source can be
			// undone afterwards, keeping the earlier non-empty color.
			Color bckC = BackColor; 
			Color foreC = ForeColor; 
			Color borderC = BorderColor;

			Merge(s, false);
			if (s.BackColor.Equals(Color.Transparent) && !bckC.IsEmpty)
				this.BackColor = bckC;
			if (s.ForeColor.Equals(Color.Transparent) && !foreC.IsEmpty)
				this.ForeColor = foreC;
			if (s.BorderColor.Equals(Color.Transparent) && !borderC.IsEmpty)
				this.BorderColor = borderC;
		}

		//*****************************************************************************
		//	MergeWith Method Definition
		//	Merges a specified system style object to this one
		//*****************************************************************************

		/// <summary>
		/// The purpose of this method is to merge this object with another style object.
		/// This method is only responsible for merging not cloning, meaning that
		/// the other structures within the object are simply copied by reference.
		/// </summary>
		/// <param name="otherStyle">The style that is to be overrided by this one's properties</param>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public override void MergeWith (System.Web.UI.WebControls.Style otherStyle) {

			if(otherStyle == null)
				return;

			// the base method causes the dirty bit to be set which we don't want for our own properties so
			// we'll only call it if the other style is not our type.
			//
			Style otherUIStyle = otherStyle as Style;
			// Any other style type goes to the base merge; the extended properties are handled
			// only for this type.
			if (otherUIStyle == null)
			{
				base.MergeWith(otherStyle);
				return;
			}

			// only merge if we have data
			if (!otherUIStyle.IsFontEmpty())
				Font.MergeWith(otherUIStyle.Font);

			// Merges the properties from the otherStyle if this one does not
			// have local values.
			//
			if (BackColor.IsEmpty) {
				if (!otherUIStyle.BackColor.IsEmpty)
					BackColor = Color.FromArgb(otherUIStyle.BackColor.ToArgb());
			}
			if (BorderColor.IsEmpty) {
				if (!otherUIStyle.BorderColor.IsEmpty)
					BorderColor = Color.FromArgb(otherUIStyle.BorderColor.ToArgb());
			}
			if (ForeColor.IsEmpty) {
				if (!otherUIStyle.ForeColor.IsEmpty)
					ForeColor = Color.FromArgb(otherUIStyle.ForeColor.ToArgb());
			}
			if (BorderStyle == BorderStyle.NotSet && otherUIStyle.BorderStyle != BorderStyle.NotSet)
				BorderStyle  = otherUIStyle.BorderStyle;
			if (BorderWidth == Unit.Empty && otherUIStyle.BorderWidth != BorderWidth)
				BorderWidth = otherUIStyle.BorderWidth;
			if (Width == Unit.Empty && otherUIStyle.Width != Width)
				Width = otherUIStyle.Width;
			if (Height == Unit.Empty && otherUIStyle.Height != Height)
				Height = otherUIStyle.Height;

			// Copied even when the other cursor is NotSet, which leaves it unset.
			if (Cursor == Cursors.NotSet) {
				Cursor = otherUIStyle.Cursor;
			}
			if (BackgroundImage == null || BackgroundImage.Length <= 0) {
				if (otherUIStyle.BackgroundImage != null)
					BackgroundImage = String.Copy(otherUIStyle.BackgroundImage);
			}
			if (CustomRules == null || CustomRules.Length <= 0) {
				if (otherUIStyle.CustomRules != null)
					CustomRules = String.Copy(otherUIStyle.CustomRules);
			}

			// The getters create the sub-objects on both sides if they do not exist yet.
			this.Margin.MergeWith(otherUIStyle.Margin);

			this.Padding.MergeWith(otherUIStyle.Padding);

			this.BorderDetails.MergeWith(otherUIStyle.BorderDetails);			
		}

		//*****************************************************************************
		//	HasData Method Definition
		//*****************************************************************************
		/// <summary>
		/// When this method returns false the style doesn't have any attributes to be rendered
		/// it's safe then to ignore rendering of this style at all
		/// </summary>
		/// <param name="s">A style object to check</param>
		/// <returns>false when the style contains no data (internalRules,BackColor, BorderColor etc.)
		/// or s == null</returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public static bool HasData(Style s) {
			return HasData(s, false);
		}

		/// <summary>
		/// Used to detect whether a particular style object has any attributes that need rendering.
		/// </summary>
		/// <param name="s">The style instance</param>
		/// <param name="control">when this flag is specified it will not check the
		/// Height Width style properties
		/// </param>
		/// <returns>Returns whether a particular style object has any attributes that need rendering.</returns>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public static bool HasData(Style s, bool control) {
			return (s != null && s.HasData(control));
		}

		/// <summary>
		/// Determines whether this style object has any attributes that need rendering.
		/// </summary>
		/// <param name="control">when this flag is specified it will not check the
		/// Height Width style properties</param>
		/// <returns>false when the style doesn't have any attributes that need rendering</returns>
		protected virtual bool HasData(bool control) {
			return HasData(control, true);
		}

		protected virtual bool HasData(bool control, bool includeCssClass) {
			// This cheap check runs first; a false result here means no property can hold a value,
			// so the detailed checks are skipped.
			if (!IsDataPossible(this, includeCssClass))
				return false;
			if (internalRules != null && internalRules.Length > 0)
				return true;
			if (!this.BackColor.IsEmpty ||
				!this.BorderColor.IsEmpty ||
				!this.ForeColor.IsEmpty ||
				!this.BorderWidth.IsEmpty ||
				this.BorderStyle != BorderStyle.NotSet ||
				(includeCssClass != false && CssClass.Length > 0) ||
				!IsFontEmpty()) {
				return true;
			}
			//  Since it doesn't make sense to draw something without a border,
			// it is checked in the control where it is called
			if (!control) {
				if (!Height.IsEmpty || !Width.IsEmpty)
					return true;
			}
			if (this.Cursor != Cursors.NotSet || this.BackgroundImage.Length > 0 || CustomRules.Length > 0)
				return true;
			if (!(margin == null || margin.IsEmpty()))
				return true;
			if (!(padding == null || padding.IsEmpty()))
				return true;
			if (!(borderDetails == null || borderDetails.IsEmpty()))
				return true;
			return false;
		}

		#region Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), EditorBrowsable(EditorBrowsableState.Never)......
	
		[EditorBrowsable(EditorBrowsableState.Never), Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual bool HasChanges {
			get {
				foreach (String key in ViewState.Keys) {
					if (ViewState.IsItemDirty(key))
						return true;
				}
				return false;
			}
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual void CreateBackup() {
			// The backup is built with the runtime type's public parameterless constructor, so a
			// derived style without one cannot make a backup.
			backup = GetType().UnderlyingSystemType.GetConstructor(new Type[0]).Invoke(new object[0]) as Style;
			backup.CopyFrom(this);
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
        public virtual void Commit()
        {
			backup = null;
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
        public virtual void Rollback()
        {
			// Reset first because CopyFrom only overlays set values. If no backup exists, CopyFrom
			// returns at once and the style is left reset.
			Reset();
			CopyFrom(backup);
		}

		void IStateManager.TrackViewState() {
			base.TrackViewState();
			// Only sub-objects already created are told to track; ones created later get the flag
			// through their property getter.
			if (margin != null)
				((IStateManager)margin).TrackViewState();
			if (padding != null)
				((IStateManager)padding).TrackViewState();
			if (borderDetails != null)
				((IStateManager)borderDetails).TrackViewState();
		}

		void IStateManager.LoadViewState(object savedState) {
			if (savedState == null)
				return;

			object[] parts = null;
			// An array means SaveViewState stored sub-object state too; any other value is the
			// base state alone. Indexes here must match SaveViewState: 1 padding, 2 border
			// details, 3 margin.
			if (savedState is object[]) {
				parts = (object[])savedState;
				if (parts.Length < 1)
					return;
				savedState = parts[0];
				if (parts.Length > 1 && parts[1] != null)
					((IStateManager)Padding).LoadViewState(parts[1]);
				if (parts.Length > 2 && parts[2] != null)
					((IStateManager)BorderDetails).LoadViewState(parts[2]);
				if (parts.Length > 3 && parts[3] != null)
					((IStateManager)Margin).LoadViewState(parts[3]);
			}
			base.LoadViewState(savedState);
		}

		object IStateManager.SaveViewState() {
			object[] parts = new object[4];
			int offset = 0;
			// Slot 0 always holds the base state; slots 1 to 3 hold padding, border details and
			// margin, null when that part has no data.
			parts[offset++] = base.SaveViewState();		// 0
			parts[offset++] = (HasPadding ? ((IStateManager)padding).SaveViewState() : null);
			parts[offset++] = (HasBorderDetails ? ((IStateManager)borderDetails).SaveViewState() : null);
			parts[offset++] = (HasMargin ? ((IStateManager)margin).SaveViewState() : null);

			while (offset-- > 0) if (parts[offset] != null) break;
			// With nothing past slot 0, the bare base state is returned instead of an array;
			// LoadViewState accepts either shape.
			if (offset <= 0)
				return parts[0];
			// Array length is the last used index plus one, so middle nulls stay in place and keep
			// each part at its fixed index.
			object[] lst = new object[(uint)(offset = checked(offset+1))];
			while (offset-- > 0)
				lst[offset] = parts[offset];
			return lst;
		}

		[EditorBrowsable(EditorBrowsableState.Never), Browsable(false)]
		public void SetDirty() {

			// Copying the base properties onto this style sets each one again, so while tracking
			// they are recorded as changed.
			base.CopyFrom(this);

			// The background image is marked dirty by key; the sub-objects mark their own entries.
			if (BackgroundImage != null && BackgroundImage.Length > 0)
				ViewState.SetItemDirty(BackgroundImageID, true);
			if (HasPadding)
				padding.SetDirty();
			if (HasMargin)
				margin.SetDirty();
			if (HasBorderDetails)
				borderDetails.SetDirty();
		}

		//*****************************************************************************
		//	SetDesignerOwner Method Definition
		//*****************************************************************************

		//  Since we can't marshal the style to a UI object we will have to have the 
		//  owner specify itself when it is created via an extender. This way we will be
		//  able to call UpdateDesigner when necessary since that method uses the owner.
		//
		/// <summary>
		/// Sets the control that owns this style so it can be updated when the style changes.
		/// </summary>
		/// <param name="control">The control to be updated when the style changes.</param>
		/// <param name="ownerPropName">The name of the property in the control parameter. If this can be determined, null
		/// should be specified to improve performance.</param>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void SetDesignerOwner(Object control, String ownerPropName) {
			this.designerOwner = control;
			this.ownerPropName = ownerPropName;
		}

		//*****************************************************************************
		//	UpdateDesigner Method Definition
		//
		//*****************************************************************************
		/// <summary>
		/// Used to update the design-time rendering of the owning control.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public static System.Web.UI.Design.ControlDesigner UpdateDesigner(Object control, string propName) {
			// An empty name skips the refresh; null still refreshes but reports no single
			// property.
			if (propName != null && propName.Length == 0)// An empty string means that we don't need to force a design-time refresh
				return null;

			// Without a site the control is not hosted in a designer, so there is nothing to
			// refresh.
			ISite site = control is IComponent ? ((IComponent)control).Site : null;

			if (site == null)
				return null;

			object changeSvc = null;
			object host = site.GetService(typeof(IDesignerHost));
			if (host is IDesignerHost) {
				changeSvc = ((IDesignerHost)host).GetService(typeof(IComponentChangeService));
				// host is reused to hold the control's designer from here on.
				host = ((IDesignerHost)host).GetDesigner((IComponent)control);
			}
			if (!(host is System.Web.UI.Design.ControlDesigner))
				return null;

			// Force the designer to fire the ComponentChanged event.
			if (changeSvc is IComponentChangeService) {
				// Raising ComponentChanged makes the designer treat the control as modified and
				// redraw it.
				MemberDescriptor pd = propName == null ? null : TypeDescriptor.GetProperties(control)[propName];
				((IComponentChangeService)changeSvc).OnComponentChanged(control, pd, null, null);
			}





			return (System.Web.UI.Design.ControlDesigner)host;
		}

		[EditorBrowsable(EditorBrowsableState.Never), Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public String InternalRules {
			get {
				return internalRules;
			}
			set {
				internalRules = value;
			}
		}

        /// <summary>
        /// Combines the remote writer values into a single css string and appends that to the writer.
        /// </summary>
        /// <param name="writer">The writer to write to</param>
		public virtual void AppendStyle( System.Web.UI.HtmlTextWriter writer, System.Web.UI.Control imagePathProvider )
		{
			// The css is built in a single StringBuilder to avoid lots of intermediate
			// string allocations and concatenations which wind up being expensive.
			//
			StringBuilder sb = new StringBuilder();
			// Builds the whole CSS text first and writes it in one call.
			this.AppendStyle( sb, imagePathProvider );
			writer.Write( sb.ToString( ) );
		}

		/// <summary>
		/// Combines the remote writer values into a single css string and appends that to the writer.
		/// </summary>
		/// <param name="sb">The builder to append the css to</param>
		/// <param name="imagePathProvider">The control used to resolve the background image url</param>
		public virtual void AppendStyle( StringBuilder sb, System.Web.UI.Control imagePathProvider )
		{
			String tmpS;
			bool first;

			// Build_FontCss
			FontInfo fi = this.Font;
			if ( fi.ShouldSerializeNames( ) )
			{
				first = true;
				for ( int i = 0; i < fi.Names.Length; ++i )
				{
					tmpS = fi.Names[i];
					// Names of one character or fewer are skipped; "font-family:" is written only
					// before the first kept name and commas go between later ones.
					if ( tmpS.Length > 1 )
					{
						if ( first )
							sb.Append( "font-family:" );
						else
							sb.Append( ',' );
						sb.Append( tmpS );
						first = false;
					}
				}
				if ( first == false )
					sb.Append( ';' );
			}
			if ( !fi.Size.IsEmpty )
				sb.Append( "font-size:" ).Append( fi.Size.ToString( CultureInfo.InvariantCulture ) ).Append( ';' );
			if ( fi.Bold )
				sb.Append( "font-weight:bold;" );
			if ( fi.Italic )
				sb.Append( "font-style:italic;" );
			// first now means a text-decoration rule was opened, so later decorations join it with
			// a space: underline plus strikeout gives "text-decoration:underline line-through;".
			first = false;
			if ( fi.Underline )
			{
				sb.Append( "text-decoration:underline" );
				first = true;
			}
			if ( fi.Overline )
			{
				sb.Append( first ? " overline" : "text-decoration:overline" );
				first = true;
			}
			if ( fi.Strikeout )
			{
				sb.Append( first ? " line-through" : "text-decoration:line-through" );
				first = true;
			}
			if( first == true )
				sb.Append( ';' );

			// Build_BackColorCss
			Color c = this.BackColor;
			if ( !c.IsEmpty )
				sb.Append( "background-color:" ).Append( ColorTranslator.ToHtml( c ) ).Append( ';' );

			// Build_ForeColorCss
			c = this.ForeColor;
			if ( !c.IsEmpty )
				sb.Append( "color:" ).Append( ColorTranslator.ToHtml( c ) ).Append( ';' );

			// Build_BorderColorCss
			c = this.BorderColor;
			if ( !c.IsEmpty )
				sb.Append( "border-color:" ).Append( ColorTranslator.ToHtml( c ) ).Append( ';' );

			// Build_BorderStyleCss
			BorderStyle bs = this.BorderStyle;
			if ( bs != BorderStyle.NotSet )
				sb.Append( "border-style:" ).Append( bs.ToString( ) ).Append( ';' );

			// Build_BorderWidthCss
			Unit u_Tmp = this.BorderWidth;
			if ( !u_Tmp.IsEmpty )
				sb.Append( "border-width:" ).Append( u_Tmp.ToString( CultureInfo.InvariantCulture ) ).Append( ';' );

			// Build_WidthCss
			u_Tmp = this.Width;
			if ( !u_Tmp.IsEmpty )
				sb.Append( "width:" ).Append( u_Tmp.ToString( CultureInfo.InvariantCulture ) ).Append( ';' );

			// Build_HeightCss
			u_Tmp = this.Height;
			if ( !u_Tmp.IsEmpty )
				sb.Append( "height:" ).Append( u_Tmp.ToString( CultureInfo.InvariantCulture ) ).Append( ';' );

			// Build_MarginCss
			if ( this.HasMargin )
				WriteRectangle( sb, this.margin, "margin" );

			// Build_PaddingCss
			if ( HasPadding )
				WriteRectangle( sb, this.padding, "padding" );

			// Build_CursorCss
			Cursors cu = this.Cursor;
			if ( cu != Cursors.NotSet )
				sb.Append( "cursor:" ).Append( cu == Cursors.Hand ? "pointer" : cu.ToString( ) ).Append( ';' );

			// Build_BorderDetailsCss
			if ( this.HasBorderDetails )
			{
				c = borderDetails.ColorLeft;
				if( !c.IsEmpty )
					sb.Append( "border-left-color:" ).Append( ColorTranslator.ToHtml( c ) ).Append( ';' );
				c = borderDetails.ColorTop;
				if( !c.IsEmpty )
					sb.Append( "border-top-color:" ).Append( ColorTranslator.ToHtml( c ) ).Append( ';' );
				c = borderDetails.ColorRight;
				if( !c.IsEmpty )
					sb.Append( "border-right-color:" ).Append( ColorTranslator.ToHtml( c ) ).Append( ';' );
				c = borderDetails.ColorBottom;
				if( !c.IsEmpty )
					sb.Append( "border-bottom-color:" ).Append( ColorTranslator.ToHtml( c ) ).Append( ';' );
				
				u_Tmp = borderDetails.WidthLeft;
				if( !u_Tmp.IsEmpty )
					sb.Append( "border-left-width:" ).Append( u_Tmp.ToString( CultureInfo.InvariantCulture ) ).Append( ';' );
				u_Tmp = borderDetails.WidthTop;
				if( !u_Tmp.IsEmpty )
					sb.Append( "border-top-width:" ).Append( u_Tmp.ToString( CultureInfo.InvariantCulture ) ).Append( ';' );
				u_Tmp = borderDetails.WidthRight;
				if( !u_Tmp.IsEmpty )
					sb.Append( "border-right-width:" ).Append( u_Tmp.ToString( CultureInfo.InvariantCulture ) ).Append( ';' );
				u_Tmp = borderDetails.WidthBottom;
				if( !u_Tmp.IsEmpty )
					sb.Append( "border-bottom-width:" ).Append( u_Tmp.ToString( CultureInfo.InvariantCulture ) ).Append( ';' );

				bs = borderDetails.StyleLeft;
				if( bs != BorderStyle.NotSet )
					sb.Append( "border-left-style:").Append( bs.ToString( ) ).Append( ';' );
				bs = borderDetails.StyleTop;
				if( bs != BorderStyle.NotSet )
					sb.Append( "border-top-style:").Append( bs.ToString( ) ).Append( ';' );
				bs = borderDetails.StyleRight;
				if( bs != BorderStyle.NotSet )
					sb.Append( "border-right-style:").Append( bs.ToString( ) ).Append( ';' );
				bs = borderDetails.StyleBottom;
				if( bs != BorderStyle.NotSet )
					sb.Append( "border-bottom-style:").Append( bs.ToString( ) ).Append( ';' );
			}

			// Build_BackgroundImageCss
			tmpS = this.BackgroundImage;
			if ( tmpS.Length > 0 )
			{
				// Only the exact lowercase "none" is written as is here; any other value goes
				// through URL resolution.
				if ( tmpS.Equals( "none" ) )
				{
					sb.Append( "background-image:none;" );
				}
				else
				{
					IProvideAppStyling appStylingPathProvider = imagePathProvider as IProvideAppStyling;
					Infragistics.WebUI.WebControls.IProvideImageDirectoryResolution imagePathResolver = imagePathProvider as Infragistics.WebUI.WebControls.IProvideImageDirectoryResolution;

					if ( imagePathResolver == null )
						imagePathResolver = designerOwner as Infragistics.WebUI.WebControls.IProvideImageDirectoryResolution;

					// Resolution order: the app styling provider, then the directory resolver of
					// the given control or, failing that, of the designer owner, then plain URL
					// resolution. With no provider at all the path is written unchanged.
					if ( appStylingPathProvider != null )
						tmpS = appStylingPathProvider.ResolveImageUrl( tmpS );
					else if ( imagePathResolver != null )
						tmpS = imagePathResolver.ResolveImageUrl( tmpS );
					else if ( imagePathProvider != null )
						tmpS = Shared.Util.ClientScript.ResolveUrl( tmpS, imagePathProvider );
					sb.Append( "background-image:url(" ).Append( tmpS ).Append( ");" );
				}
			}

			// Build_CustomRulesCss
			tmpS = this.CustomRules.Trim( );
			int ind = tmpS.Length;
			if ( ind > 1 )
			{
				sb.Append( tmpS );
				if (tmpS[ind-1] != ';')
					sb.Append(';');
			}

			// Build_InternalRulesCss
			tmpS = this.InternalRules;
			// Internal rules go last so they follow every other rule in the string; any non-empty
			// text is kept.
			if ( tmpS != null )
			{
				tmpS = tmpS.Trim( );
				ind = tmpS.Length;
				if ( ind > 0 )
				{
					sb.Append( tmpS );
					if ( tmpS[ind-1] != ';' )
						sb.Append( ';' );
				}
			}
		}

        
		/// <summary>
		/// Writes one shorthand when all four sides are set, otherwise a rule per set side in
		/// bottom, top, right, left order. Returns whether anything was written.
		/// </summary>
		bool WriteRectangle(StringBuilder sb, Rectangle rect, string name) {
			Unit b = rect.Bottom;
			Unit t = rect.Top;
			Unit r = rect.Right;
			Unit l = rect.Left;
			bool IsB = !b.IsEmpty;
			bool IsT = !t.IsEmpty;
			bool IsR = !r.IsEmpty;
			bool IsL = !l.IsEmpty;
			if (IsB && IsT && IsR && IsL) {
				sb.Append(name).Append(':');
				sb.Append(t.ToString(CultureInfo.InvariantCulture)).Append(' ');
				sb.Append(r.ToString(CultureInfo.InvariantCulture)).Append(' ');
				sb.Append(b.ToString(CultureInfo.InvariantCulture)).Append(' ');
				sb.Append(l.ToString(CultureInfo.InvariantCulture)).Append(';');
				return true;
			}
			
			if (IsB)
				sb.Append(name).Append("-bottom:").Append(b.ToString(CultureInfo.InvariantCulture)).Append(';');
			if (IsT)
				sb.Append(name).Append("-top:").Append(t.ToString(CultureInfo.InvariantCulture)).Append(';');
			if (IsR)
				sb.Append(name).Append("-right:").Append(r.ToString(CultureInfo.InvariantCulture)).Append(';');
			if (IsL)
				sb.Append(name).Append("-left:").Append(l.ToString(CultureInfo.InvariantCulture)).Append(';');
			return IsB || IsT || IsR || IsL;
		}



		#endregion
		#endregion
	}}
