using System;
using System.Runtime.Serialization;
using System.Drawing;
using System.Windows.Forms;
using System.Drawing.Drawing2D;
using System.Drawing.Text;
using System.Drawing.Printing;
using System.Drawing.Imaging;
using System.Drawing.Design;
using System.Text;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Security.Permissions;
using System.Design;
using Infragistics.Shared;
using Infragistics.Win.Design;
using ResID = Infragistics.Win.ResourcesPrint;



namespace Infragistics.Win.Printing
{
	/// <summary>
	/// This class represents a Header or Footer print section.
	/// It optionally displays a string comprised of left, center, and right text in specific font, font size, and color.
	/// </summary>
	[Serializable()]
	public class HeaderFooterPageSection : PageSection
	{

		/// <summary>
		/// Default value of height. -1 means that this section has auto calculated text height.
		/// </summary>
		const int SectionHeightDefault = -1;

		#region Constructors

		/// <summary>
		/// If <c>true</c> this section is a header.
		/// Otherwise it is a footer.
		/// </summary>
		private bool isHeader;

		/// <summary>
		/// Initializes a new instance of the <see cref="HeaderFooterPageSection"/> class.
		/// </summary>
		public HeaderFooterPageSection( UltraPrintDocument document, bool isHeader )
			: base( document )
		{
			this.isHeader = isHeader;
		}

		#endregion	//Constructors

		#region Deserialization Constructor.

		/// <summary>
		/// This constructor is required for deserialization.
		/// </summary>
		/// <param name="info">SerializationInfo</param>
		/// <param name="context">StreamingContext</param>		
		protected HeaderFooterPageSection( SerializationInfo info, StreamingContext context)
			: base(info, context)
		{			

			// Defaults are set before reading entries, so a stream that omits a property keeps the
			// default; GetObjectData writes only non-default values.
			reverseTextOnEvenPages = false;			
			height = SectionHeightDefault;
			
			SerializationEntry entry;
			SerializationInfoEnumerator sie = info.GetEnumerator();
			while (sie.MoveNext())
			{
				entry = sie.Current;

				// Names not listed here are ignored; the base constructor handles its own entries.
				switch (entry.Name)
				{
					case "ReverseTextOnEvenPages":
						reverseTextOnEvenPages = (bool)Infragistics.Shared.Serialization.Utils.DeserializeProperty(entry, typeof(bool), this.reverseTextOnEvenPages);
						break;
					case "TextLeft":
						textLeft = (string)Infragistics.Shared.Serialization.Utils.DeserializeProperty(entry, typeof(string), this.textLeft);
						break;							
					case "TextRight":
						textRight = (string)Infragistics.Shared.Serialization.Utils.DeserializeProperty(entry, typeof(string), this.textRight);
						break;
					case "TextCenter":
						textCenter = (string)Infragistics.Shared.Serialization.Utils.DeserializeProperty(entry, typeof(string), this.textCenter);
						break;
						
					case "Height":
						height = (int)Infragistics.Shared.Serialization.Utils.DeserializeProperty(entry, typeof(int ), this.height);
						break;																		
				}
			}
		}
		#endregion	//Deserialization Constructor.

		#region Properties


		#region ReverseTextOnEvenPages

		private bool reverseTextOnEvenPages = false;
		/// <summary>Indicates whether the left or right texts are reversed on even pages.</summary>
		/// <value>Returns/sets whether the left or right texts are reversed on even pages.  Default value is <b>false</b>.</value>
		/// <remarks> 
		/// <p class="body">This is especially useful for duplex printing where every other page itself is reversed.</p>
		/// <p class="body">When <b>ReverseTextOnEvenPages</b> is <b>true</b> the LeftText and RightText values are inverted, 
		/// the LeftText displays against the right edge of the printout and the RightText displays against the left edge of the printout.</p>
		/// </remarks>
		/// <seealso cref="TextLeft"/>
		/// <seealso cref="TextRight"/>
		/// <seealso cref="TextCenter"/>
		[LocalizedDescription("LD_HeaderFooterPageSection_P_ReverseTextOnEvenPages")]
		[LocalizedCategory("LC_Appearance")]
		[DefaultValue(false)]
		public bool ReverseTextOnEvenPages
		{
			get { return this.reverseTextOnEvenPages; }
			set 
			{				
				if (value == reverseTextOnEvenPages)
					return;

				this.reverseTextOnEvenPages = value; 
				NotifyPropChange( UltraPrintDocumentPropertyIds.ReverseTextOnEvenPages );
			}
		}

		#endregion //ReverseTextOnEvenPages

		#region TextLeft

		private string textLeft;
		/// <summary>
		/// The text displayed at the left side of the header/footer.
		/// </summary>
		/// <remarks>
		/// <p class="body">The TextLeft provides the ability to display text that is formatted and aligned to the left of a header or footer section.</p>
		/// <p class="body">For details on the various ways you can customize header/footer text, see <b>Header and Footers</b> in the <b>Print Features</b> overview topic.</p>
		/// <p class="body"><table>
		/// <tr><td colspan=2 class="heading">Related Properties</td></tr>
		/// <tr><td colspan=2>The TextCenter provides the ability to display text that is formatted and aligned to the center portion of the header/footer.</td></tr>
		/// <tr><td colspan=2>The TextRight provides the ability to display text that is formatted and aligned to the right portion of the header/footer.</td></tr>
		/// <tr><td valign=top><b>To specify if the displayed texts are reversed on even pages</b></td><td>Setting the ReverseTextOnEvenPages property to <b>True</b> allows you to specify that the text are reversed on even pages of the section.  This is especially useful for duplex printing where every other page itself is reversed.</td></tr>
		/// </table></p>
		/// </remarks>
		/// <seealso cref="TextCenter"/>
		/// <seealso cref="TextRight"/>
		/// <seealso cref="ReverseTextOnEvenPages"/>
		[DefaultValue( null )]
		[LocalizedDescription("LD_HeaderFooterPageSection_P_TextLeft")]
		[LocalizedCategory("LC_Appearance")]
		[Editor(typeof(Infragistics.Win.Design.MultiLineTextEditor), typeof (UITypeEditor))]
		public string TextLeft
		{
			get { return this.textLeft; }
			set
			{
				if (value == textLeft )
					return;

				textLeft = value;			
				NotifyPropChange( UltraPrintDocumentPropertyIds.TextLeft );
			}
		}

        /// <summary>
        /// Returns <b>true</b> value when TextLeft has not null or empty value. 
        /// </summary>
		/// <value><b>Read-only</b>. Returns <b>true</b> value when TextLeft has not null or empty value. </value>
		private bool HasTextLeft
		{
			get
			{
				return (textLeft != null) && (textLeft.Length>0);
			}
		}
		#endregion //TextLeft


		#region TextCenter

		private string textCenter;
		/// <summary>
		/// The text displayed at the center portion of the header/footer.
		/// </summary>
		/// <remarks>
		/// <p class="body">The TextCenter property provides the ability to display text that is formatted and aligned to the center portion of a header or footer.</p>
		/// <p class="body">For details on the various ways you can customize header/footer text, see <b>Header and Footers</b> in the <b>Print Features</b> overview topic.</p>
		/// <p class="body"><table>
		/// <tr><td colspan=2 class="heading">Related Properties</td></tr>
		/// <tr><td colspan=2>The TextLeft provides the ability to display text that is formatted and aligned to the left portion of the header/footer.</td></tr>
		/// <tr><td colspan=2>The TextRight provides the ability to display text that is formatted and aligned to the right portion of the header/footer.</td></tr>
		/// <tr><td valign=top><b>To specify if the displayed texts are reversed on even pages</b></td><td>Setting the ReverseTextOnEvenPages property to <b>True</b> allows you to specify that the text are reversed on even pages of the section.  This is especially useful for duplex printing where every other page itself is reversed.</td></tr>
		/// </table></p>
		/// </remarks>
		/// <seealso cref="TextLeft"/>
		/// <seealso cref="TextRight"/>
		/// <seealso cref="ReverseTextOnEvenPages"/>
		[LocalizedCategory("LC_Appearance")]
		[DefaultValue( null )]
		[Editor(typeof(Infragistics.Win.Design.MultiLineTextEditor), typeof (UITypeEditor))]
		[LocalizedDescription("LD_HeaderFooterPageSection_P_TextCenter")]
		public string TextCenter
		{
			get { return this.textCenter; }
			set
			{
				if (value == textCenter)
					return;

				textCenter = value;			
				NotifyPropChange( UltraPrintDocumentPropertyIds.TextCenter );
			}
		}

        /// <summary>
        /// Returns <b>true</b> value when TextCenter has not null or empty value.
        /// </summary>
		/// <value><b>Read-only</b>. Returns <b>true</b> value when TextCenter has not null or empty value.</value>
		private bool HasTextCenter
		{
			get
			{
				return (textCenter != null) && (textCenter.Length>0);
			}
		}
		#endregion //TextCenter


		#region TextRight

		private string textRight;
		/// <summary>
		/// The text displayed at the right side of the header/footer.
		/// </summary>
		/// <remarks>
		/// <p class="body">The TextRight property provides the ability to display text that is formatted and aligned to the right of a header or footer section.</p>
		/// <p class="body">For details on the various ways you can customize header/footer text, see <b>Header and Footers</b> in the <b>Print Features</b> overview topic.</p>
		/// <p class="body"><table>
		/// <tr><td colspan=2 class="heading">Related Properties</td></tr>
		/// <tr><td colspan=2>The TextLeft provides the ability to display text that is formatted and aligned to the left portion of the header/footer.</td></tr>
		/// <tr><td colspan=2>The TextCenter provides the ability to display text that is formatted and aligned to the center portion of the header/footer.</td></tr>
		/// <tr><td valign=top><b>To specify if the displayed texts are reversed on even pages</b></td><td>Setting the ReverseTextOnEvenPages property to <b>True</b> allows you to specify that the text are reversed on even pages of the section.  This is especially useful for duplex printing where every other page itself is reversed.</td></tr>
		/// </table></p>
		/// </remarks>
		/// <seealso cref="TextLeft"/>
		/// <seealso cref="TextCenter"/>
		/// <seealso cref="ReverseTextOnEvenPages"/>
		[DefaultValue( null )]
		[LocalizedDescription("LD_HeaderFooterPageSection_P_TextRight")]
		[LocalizedCategory("LC_Appearance")]
		[Editor(typeof(Infragistics.Win.Design.MultiLineTextEditor), typeof (UITypeEditor))]
		public string TextRight
		{
			get { return this.textRight; }
			set
			{
				if (value == textRight )
					return;

				textRight = value;			
				NotifyPropChange( UltraPrintDocumentPropertyIds.TextRight );
			}
		}

        /// <summary>
        /// Returns <b>true</b> value when TextRight has not null or empty value.
        /// </summary>
		/// <value><b>Read-only</b>. Returns <b>true</b> value when TextRight has not null or empty value.</value>
		private bool HasTextRight
		{
			get
			{
				return (this.textRight != null) && (textRight.Length>0);
			}
		}
		#endregion //TextRight


		
		/// <summary>
		/// Indicates if TextLeft, TextRight or TextCenter holds not empty text.
		/// </summary>
		/// <value><b>Read-only</b>. Indicates if TextLeft, TextRight or TextCenter holds not empty text.</value>
		private bool HasText
		{
			get
			{
				return HasTextLeft || HasTextCenter || HasTextRight;
			}
		}

		#region Height

		private int height = SectionHeightDefault;

		/// <summary>
		/// Returns/sets the height of this page section.
		/// </summary>		
		/// <value>Returns/sets the height of this page section. Set the 'Height' property to -1 to allow the application to automatically calculate the 'Height' of this perticular page section. The default value for the 'Height' property is -1. </value>
		[LocalizedDescription("LD_HeaderFooterPageSection_P_Height")]
		[DefaultValue( SectionHeightDefault )]
		[LocalizedCategory("LC_Appearance")]
		public int Height
		{
			get { return this.height; }
			set 
			{
				// Check for support of changing the sections heights.
				if ( null != this.Document && this.height != value )
				{					
					this.Document.VerifyPageSectionSizeChangeSupported();
				}

				// Unlike the text setters, Height raises no property-change notification.
				this.height = value; 											
			}
		}

		#endregion //Height

		#endregion //Properties

		#region ShouldSerialize


		/// <summary>
		/// Indicates whether the 'Height', 'ReverseTextOnEvenPages', TextLeft, TextRight and TextCenter properties values are different from their default values.
		/// </summary>
		/// <returns>Returns <c>true</c> when the 'Height', 'ReverseTextOnEvenPages', TextLeft, TextRight and TextCenter properties values are different from their default values; <c>false</c> otherwise.</returns>		
		public override bool ShouldSerialize()
		{
			// Text counts as set when non-null, so an empty string is still serialized though it
			// prints nothing.
			return base.ShouldSerialize() ||
				this.reverseTextOnEvenPages ||				
				this.textLeft!=null ||
				this.textCenter!=null ||						
				this.height!=SectionHeightDefault ||
				this.textRight!=null;
		}

		#endregion	//ShouldSerialize
		#region Reset

		/// <summary>
		/// Resets the TextLeft, TextCenter, TextRight, ReverseTextOnEvenPages and Height properties to their defaults.
		/// </summary>		
		public override void Reset()
		{
			// Going through the setters sends change notifications and the height check; the base
			// reset runs last.
			TextLeft = null;
			TextRight = null;
			TextCenter = null;
			ReverseTextOnEvenPages = false;
			Height = SectionHeightDefault;
			
			base.Reset();
		}

		#endregion Reset


		#region PrintSection


		/// <summary>
		/// Prints this section.
		/// </summary>
		public override void PrintSection( Graphics g, Rectangle sectionRect, Rectangle clientRect )
		{
			// Exit if empty header
			if ( this.Height == 0 )
				return;

			// Make sure the base class has finished processing
			base.PrintSection( g, sectionRect, clientRect );

			if ( this.Document == null )
				return;

			// Localize values to speed-up printing 
			Rectangle sectionArea	= this.GetSectionArea( sectionRect, PageSectionArea.WithinPadding ); 
			// A section with no room inside its padding prints no text.
			if ( sectionArea.Width <= 0 || sectionArea.Height <= 0 )
				return;

			Font headerFont		= this.BaseFont;
			Font renderFont		= headerFont;
			AppearanceData ad = new AppearanceData();
			AppearancePropFlags apt = AppearancePropFlags.AllRender;
			this.ResolveAppearance( ref ad, ref apt );

			Color foreColor		= Color.Empty;
			renderFont			= ad.CreateFont( headerFont );
			if ( null == renderFont )
				renderFont		= headerFont;
			foreColor			= ad.ForeColor;
			if ( foreColor.IsEmpty )
				foreColor = SystemColors.ControlText;
			// A system colour is turned into a plain ARGB colour of the same value before
			// AdjustColor is applied and before the brush is built.
			if ( foreColor.IsSystemColor )
				foreColor = System.Drawing.Color.FromArgb(foreColor.ToArgb());
			foreColor			= DrawUtility.AdjustColor(foreColor, this.Document.PrintColorStyle, false);	
			
			StringFormat	sf	= null;
			SolidBrush		br	= null;
			GraphicsState	gs	= null;

   			try 
			{
				// Graphics state is saved before any drawing and restored in finally, so changes
				// made while printing the texts do not reach later sections.
				gs				= g.Save();

				sf				= CreateStringFormat( ref ad );
				br				= new SolidBrush( foreColor );				

				// see if we need to reverse the left and right text based on even/odd page
				bool reverseRow = this.reverseTextOnEvenPages && 0 == (Document.PageNumber % 2);
			
				// Print LEFT text
				if ( this.HasTextLeft)
				{
					// The same StringFormat is reused for all three texts, so each branch must set
					// Alignment itself before drawing; skipping this would carry the previous
					// text's alignment over.
					if ( null != sf ) sf.Alignment = reverseRow ? StringAlignment.Far : StringAlignment.Near;
					PrintText( g, this.GetFormattedString(textLeft), renderFont, br, sectionArea, sf );
				}

				// Print CENTER text
				if ( this.HasTextCenter)
				{
					if ( null != sf ) sf.Alignment = StringAlignment.Center;
					PrintText( g, this.GetFormattedString(textCenter), renderFont, br, sectionArea, sf );
				}

				// Print RIGHT text				
				if ( this.HasTextRight )
				{					
					// Mirror of the left-text rule: on a reversed page the right text is drawn at
					// the near edge.
					if ( null != sf ) sf.Alignment = reverseRow ? StringAlignment.Near : StringAlignment.Far;
					PrintText( g, this.GetFormattedString(textRight), renderFont, br, sectionArea, sf );
				}
			}
			finally
			{
				if ( null != gs ) g.Restore( gs );
				// renderFont is disposed only when CreateFont returned a new object; BaseFont is
				// Control.DefaultFont and must not be disposed here.
				if ( renderFont != headerFont ) renderFont.Dispose();		
				if ( null != br ) br.Dispose();
				if ( null != sf ) sf.Dispose();				
			}
		}

		#endregion PrintSection


		#region GetObjectData


		/// <summary>
		/// GetObjectData method is required for ISerializable interface implementation.
		/// </summary>
		/// <param name="info">SerializationInfo</param>
		/// <param name="context">StreamingContext</param>		
		[SecurityPermission(SecurityAction.Demand,SerializationFormatter=true)]
		protected override void GetObjectData(SerializationInfo info, StreamingContext context)
		{
			if ( this.ReverseTextOnEvenPages )
				Infragistics.Shared.Serialization.Utils.SerializeProperty( info, "ReverseTextOnEvenPages", ReverseTextOnEvenPages);			

			if ( this.TextLeft != null )
				Infragistics.Shared.Serialization.Utils.SerializeProperty( info, "TextLeft", this.TextLeft);

			if ( this.TextRight != null )
				Infragistics.Shared.Serialization.Utils.SerializeProperty( info, "TextRight", this.TextRight );

			if ( this.TextCenter != null )
				Infragistics.Shared.Serialization.Utils.SerializeProperty( info, "TextCenter", this.TextCenter );

			if( SectionHeightDefault!= this.Height )
				Infragistics.Shared.Serialization.Utils.SerializeProperty( info, "Height", this.Height );			


			base.GetObjectData( info, context );
		}


		#endregion GetObjectData
		#region	InitializeFrom

		/// <summary>
		/// Initializes this instance from the settings from the specified instance.
		/// </summary>		
		/// <param name="source">The <see cref="PageSection"/> instance from which to initialize this instance.</param>
		public override void InitializeFrom( PageSection source )
		{
			base.InitializeFrom( source );

			HeaderFooterPageSection sourceSection = source as HeaderFooterPageSection;
			if ( null == sourceSection )
				return;

			// Fields are copied directly, so this raises no change notifications and skips the
			// height-change check.
			this.textCenter		= sourceSection.textCenter;
			this.textLeft		= sourceSection.textLeft;
			this.textRight		= sourceSection.textRight;

			this.reverseTextOnEvenPages = sourceSection.reverseTextOnEvenPages;			
			this.height			= sourceSection.height;
		}
		#endregion	//InitializeFrom

		#region GetFormattedString

		// Formats PageNumber and DatePrinted, TimePrinted and UserName to specified position in strings.
		private string GetFormattedString( string original )
		{
			// Null or empty text, or a section with no document, is returned unchanged with no
			// placeholder replacement.
			if ( null == original || null == Document || 0 == original.Length )
				return original;

			StringBuilder str = new StringBuilder( original );			
			// Both "[Page #]" and "<#>" stand for the page number. Tokens are replaced in this
			// order; an earlier replacement's result is open to the later ones, so a user name
			// containing "[Time Printed]" would itself be replaced.
			str.Replace( "[Page #]", Document.PageNumber.ToString() );			
			str.Replace( "<#>", Document.PageNumber.ToString() );
			// Date and time use the current culture's short date ("d") and short time ("t")
			// patterns, from the moment printing began, so every page shows the same values.
			str.Replace( "[Date Printed]", Document.PrintStartTime.ToString("d") );
			str.Replace( "[User Name]",  System.Environment.UserName );
			str.Replace( "[Time Printed]", Document.PrintStartTime.ToString("t") );			
			return str.ToString();
		}

		#endregion GetFormattedString

		#region CalculateTextHeight


		/// <summary>
		/// Calculate a height of the header needed to present all given text using specified graphics device and font.
		/// </summary>
		/// <param name="g">Graphics object.</param>
		/// <param name="maxWidth">Maximum width of printing area.</param>
		/// <returns>The height of the text.</returns>
		private int CalculateTextHeight(Graphics g, int maxWidth)
		{
			// With no non-empty text the auto height is 0, which leaves only margins and padding
			// in CalculateSectionRect.
			if ( ! this.HasText )
				return 0;

			double maxHeight = 0.0;
			
			Font headerFont		= this.BaseFont;
			Font renderFont		= headerFont;
			StringFormat sf		= null;
			AppearanceData ad	= new AppearanceData();
			AppearancePropFlags apt = AppearancePropFlags.AllRender;
   			this.ResolveAppearance( ref ad, ref apt );

			try
			{
				renderFont			= ad.CreateFont( headerFont );
				if ( null == renderFont )
					renderFont		= headerFont;
				sf					= CreateStringFormat( ref ad );
								
				// Text is measured raw, before placeholder replacement, so a measured line length
				// may differ from what is printed; the section height is the tallest of the three
				// texts, rounded.
				if ( textLeft != null )
					maxHeight = System.Math.Max(maxHeight, System.Math.Round( DrawUtility.MeasureString( g, textLeft, renderFont, maxWidth, sf ).Height ) );			
   			
				if ( textCenter != null )
					maxHeight = System.Math.Max(maxHeight, System.Math.Round( DrawUtility.MeasureString( g, textCenter, renderFont, maxWidth, sf ).Height ) );			
						
				if ( textRight != null )
					maxHeight = System.Math.Max(maxHeight, System.Math.Round( DrawUtility.MeasureString( g, textRight, renderFont, maxWidth, sf ).Height ) );							
				
			}
			finally
			{
				if ( renderFont != headerFont ) renderFont.Dispose();		
				if ( null != sf ) sf.Dispose();			
			}
			
			// maxHeight already holds rounded values, so this final rounding only converts to int.
			return (int)System.Math.Round( maxHeight );			
		}


		#endregion CalculateTextHeight

		#region BaseFont

		private Font BaseFont
		{
			get
			{				
				return Control.DefaultFont;
			}
		}

		#endregion //BaseFont 

		#region CreateStringFormat
		/// <summary>
		/// Create a StringFormat object based on a given a appearance.
		/// </summary>
		/// <param name="appearance">Appearance that describes the string.</param>
		/// <returns>StringFormat object.</returns>
		private static StringFormat CreateStringFormat( ref AppearanceData appearance)
		{
			// FitBlackBox allows glyph overhang past the layout rectangle; trimming starts as
			// Character, which also covers any unlisted TextTrimming value.
			StringFormatFlags flags = StringFormatFlags.FitBlackBox;
			StringTrimming trimming = StringTrimming.Character;

			switch (appearance.TextTrimming)
			{
				case TextTrimming.Character:
					trimming = StringTrimming.Character;
					break;
				case TextTrimming.EllipsisCharacter:
					trimming = StringTrimming.EllipsisCharacter;
					break;
				case TextTrimming.EllipsisPath:
					trimming = StringTrimming.EllipsisPath;
					break;
				case TextTrimming.EllipsisWord:
					trimming = StringTrimming.EllipsisWord;
					break;
				case TextTrimming.Word:
					trimming = StringTrimming.Word;
					break;
				case TextTrimming.None:
					trimming = StringTrimming.None;
					break;
			}

			StringFormat sf = new StringFormat(flags);
			sf.Trimming = trimming;
			// Default vertical alignment is treated as Top. A value not listed keeps the
			// StringFormat default.
			switch (appearance.TextVAlign)
			{
				case VAlign.Bottom:
					sf.LineAlignment = StringAlignment.Far;
					break;
				case VAlign.Default:
				case VAlign.Top:
					sf.LineAlignment = StringAlignment.Near;
					break;
				case VAlign.Middle:
					sf.LineAlignment = StringAlignment.Center;
					break;
			}

			return sf;
		}
		#endregion CreateStringFormat

		#region CalculateSectionRect

		// Calculates position and size of this page section based on available client rectangle.
		internal Rectangle CalculateSectionRect( Rectangle availableRect, Graphics g )
		{
			int actualHeight;

			// Check if it has specified a fixed height of the header using Height property!
			if ( this.Height != SectionHeightDefault )
				actualHeight = this.Height;
			else
			{
				//
				// When Height is -1 the application should caclulate the height using the
				// contents of header.
				//
				Rectangle workRect = this.GetSectionArea( availableRect, PageSectionArea.WithinPadding );
				actualHeight	   = CalculateTextHeight( g, workRect.Width );

				// Adjust height by Margins and Padding!
				actualHeight	  += availableRect.Height - workRect.Height;
			}

			Rectangle actualSectionRect	= new Rectangle( availableRect.X, 
				availableRect.Y, 
				availableRect.Width, 
				actualHeight );

			// If this section is footer we should move it down to the bottom of 
			// the page/client rectangle.
			if ( ! this.isHeader )
				DrawUtility.AdjustVAlign( VAlign.Bottom, ref actualSectionRect, availableRect );

			return actualSectionRect;

		}

		#endregion CalculateSectionRect
		#region PrintText

		// Prints a string using specified parameters.
		private void PrintText( Graphics g, string text, Font font, SolidBrush brush, Rectangle workRect, StringFormat sf )
		{
			DrawUtility.DrawString( g, text, font, brush, workRect, sf );			
		}


		#endregion PrintText


	}
}
