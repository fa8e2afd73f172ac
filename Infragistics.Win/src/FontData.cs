#region Using directives
using Infragistics.Shared;
using System; 
using System.Text; 
using System.Drawing; 
using System.Reflection; 
using System.Drawing.Design; 
using System.ComponentModel; 
using Infragistics.Win.Design; 
using System.Collections.Specialized; 
using System.Runtime.Serialization.Formatters;
using System.Runtime.Serialization;
using Infragistics.Shared.Serialization; 

#endregion // Using directives

namespace Infragistics.Win
{
	/// <summary>
	/// An object that specifies the font attributes direclty to use.
	/// </summary>
	[System.ComponentModel.TypeConverter(typeof(System.ComponentModel.ExpandableObjectConverter))]
	[Serializable()]
	public sealed class FontData : SubObjectBase, ISerializable
	{
		#region Member Variables

		private const string TrueAsString = "True";
		private const string FalseAsString = "False";
		private const string DefaultAsString = "Default";
		
		private string				name			= null;
		private float				sizeinpoints	= 0.0f;
		private DefaultableBoolean	bold			= DefaultableBoolean.Default;
		private DefaultableBoolean	italic			= DefaultableBoolean.Default;
		private DefaultableBoolean	strikeout		= DefaultableBoolean.Default;
		private DefaultableBoolean	underline		= DefaultableBoolean.Default;
		private AppearancePropFlags nonDefaultSettings = 0;
        /// <summary>
        /// Each thread keeps its own list of family names whose FontFamily constructor threw, so no
        /// locking is needed. A name that failed on one thread is still tried on another, and the
        /// field starts null on every thread, which is why the helpers check for null.
        /// </summary>
        [ThreadStatic()]
        private static System.Collections.Specialized.StringCollection invalidFontList = null;

		#endregion // Member Variables
		#region Constructors and Destructors

		/// <summary>
		/// FontData  Constructor
		/// </summary>
		public FontData() : base() {}

		/// <summary>
		/// Constructor to use with ISerializable.
		/// </summary>
		/// <param name="info"></param>
		/// <param name="context"></param>
		private FontData(SerializationInfo info, StreamingContext context)
		{
			// Entries that are absent keep the field defaults. Unknown entry names are ignored,
			// and the flag for each property is recomputed from the value read, so an empty name
			// leaves the name flag clear.
			foreach (SerializationEntry entry in info)
			{
				switch (entry.Name)
				{
					case "Name":
						this.name = (string)Utils.DeserializeProperty(entry, typeof(string), this.name);
						this.MaintainNonDefaultFlags(AppearancePropFlags.FontName,
							null == this.name || this.name.Length == 0);    
						break;
					case "SizeInPoints":
						this.sizeinpoints = (float)Utils.DeserializeProperty(entry, typeof(float), this.sizeinpoints);
						this.MaintainNonDefaultFlags(AppearancePropFlags.FontSize,
							this.sizeinpoints == 0.0f);

						break;
					case "Bold":
						this.bold = (DefaultableBoolean)Utils.DeserializeProperty(entry, typeof(DefaultableBoolean), this.bold);
						this.MaintainNonDefaultFlags(AppearancePropFlags.FontBold,
							this.bold == DefaultableBoolean.Default);
						break;
					case "Italic":
						this.italic = (DefaultableBoolean)Utils.DeserializeProperty(entry, typeof(DefaultableBoolean), this.italic);
						this.MaintainNonDefaultFlags(AppearancePropFlags.FontItalic,
							this.italic == DefaultableBoolean.Default);
						break;
					case "Strikeout":
						this.strikeout = (DefaultableBoolean)Utils.DeserializeProperty(entry, typeof(DefaultableBoolean), this.strikeout);
						this.MaintainNonDefaultFlags(AppearancePropFlags.FontStrikeout,
							this.strikeout == DefaultableBoolean.Default);
						break;
					case "Underline":
						this.underline = (DefaultableBoolean)Utils.DeserializeProperty(entry, typeof(DefaultableBoolean), this.underline);
						this.MaintainNonDefaultFlags(AppearancePropFlags.FontUnderline,
							this.underline == DefaultableBoolean.Default);
						break;
					case "Tag":
						this.DeserializeTag(entry);
						break;
				}
			}
		}

        #region GetObjectData

        /// <summary>
        /// Only set values are written, matching ShouldSerialize, so the deserializing constructor
        /// relies on the field defaults for anything missing.
        /// </summary>
        void ISerializable.GetObjectData(SerializationInfo info, StreamingContext context)
		{
			if( this.name != null && this.name.Length > 0 )
					Utils.SerializeProperty(info, "Name", this.name);

			if( this.sizeinpoints > 0 )
					Utils.SerializeProperty(info, "SizeInPoints", this.sizeinpoints );

			if( this.bold != DefaultableBoolean.Default )
					Utils.SerializeProperty(info, "Bold", this.bold);

			if( this.italic != DefaultableBoolean.Default )
					Utils.SerializeProperty(info, "Italic", this.italic);

			if( this.strikeout != DefaultableBoolean.Default )
					Utils.SerializeProperty(info, "Strikeout", this.strikeout);

			if( this.underline != DefaultableBoolean.Default )
					Utils.SerializeProperty(info, "Underline", this.underline);

			this.SerializeTag(info);
		}

        #endregion  //GetObjectData
 
		#endregion // Constructors and Destructors
		#region Methods

		#region PUBLIC Methods

		/// <summary>
		/// Resets all properties to their default values.
		/// </summary>
		public void Reset()
		{
			this.name		 = null;
			this.sizeinpoints = 0.0f;
			this.bold		 = DefaultableBoolean.Default;
			this.italic		 = DefaultableBoolean.Default;
			this.strikeout	 = DefaultableBoolean.Default;
			this.underline	 = DefaultableBoolean.Default;
			this.nonDefaultSettings = 0;

			// A single FontData notification covers all fields. The tag is left untouched.
			this.NotifyPropChange(AppearancePropIds.FontData);
		}

		/// <summary>
		/// ShouldSerialize
		/// </summary>
		/// <returns>True if any properties are not in their default state.</returns>
		internal bool ShouldSerialize()
		{
			// check to see if the name is set
			//
			if (this.name != null && this.name.Length > 0)
				return true;

			// check to see if the size has been set
			//
			if (this.sizeinpoints > 0)
				return true;

			// check to see if any boolean properties are set
			//
			if (this.bold != DefaultableBoolean.Default
				||
				this.italic != DefaultableBoolean.Default
				||
				this.strikeout != DefaultableBoolean.Default
				||
				this.underline != DefaultableBoolean.Default)
				return true;

			// check to see if the tag is set
			//
			return this.ShouldSerializeTag();
		}
		#endregion 
		#region CreateFont

		internal Font CreateFont( Font baseFont )
		{
			return this.CreateFont( baseFont, 1.0f );
		}

		internal Font CreateFont( Font baseFont, float scalingFactor )
		{   
 			// Checked first because every comparison below reads the base font.
 			if (null == baseFont)
				throw new ArgumentNullException(SR.GetString("LE_ArgumentNullException_37"),SR.GetString("LE_ArgumentNullException_38"));

			// Null, not a copy, means the settings add nothing to the base font, so callers must
			// treat null as "use the base font". Null is also returned when the Font constructor
			// throws below.
			if( this.IsFontDifferentThanBase(baseFont,scalingFactor) == false )
				return null;

			FontStyle newStyle = 0;

			// compute the new style
			//
			if ( this.bold == DefaultableBoolean.Default )
			{
				if ( baseFont.Bold == true )
					newStyle |= FontStyle.Bold;
			}
			else if ( this.IsTrue(this.bold) )
				newStyle |= FontStyle.Bold;

			if ( this.italic == DefaultableBoolean.Default ) 
			{
				if ( baseFont.Italic == true )
					newStyle |= FontStyle.Italic;
			}
			else if ( this.IsTrue(this.italic) )
				newStyle |= FontStyle.Italic;

			if ( this.strikeout == DefaultableBoolean.Default ) 
			{
				if ( baseFont.Strikeout == true )
					newStyle |= FontStyle.Strikeout;
			}
			else if ( this.IsTrue(this.strikeout) )
				newStyle |= FontStyle.Strikeout;

			if ( this.underline == DefaultableBoolean.Default )
			{
				if ( baseFont.Underline == true )
					newStyle |= FontStyle.Underline;
			}
			else if ( this.IsTrue(this.underline) )
				newStyle |= FontStyle.Underline;


			// compute the new size
			//
			float newSize = baseFont.SizeInPoints;

			// A set size is always scaled. Example: size 10, factor 1.5, base 12 gives 15, and
			// size 12 with base 12 and factor 1.5 gives 18.
			if ( ( this.sizeinpoints * scalingFactor ) > 0 )
			{
				// add a ratio to the size
				//
				newSize = this.sizeinpoints * scalingFactor;
			}

			// compute the new name
			//
			string newName = null;
			
			// A name already recorded as invalid on this thread takes the else branch, so the base
			// font's name is used without constructing the family again.
			if( this.name != null && this.name.Length > 0 &&
				!FontData.IsInvalidFontFamily( this.name ) )
			{
				newName = this.name;

				try
				{
					FontFamily newFamily = null;
					
					try
					{
						newFamily = new FontFamily( newName );						
					}
					catch
					{
						// The name is recorded before rethrowing. The rethrow lands in the outer
						// empty catch, which leaves newName and newStyle unchanged, so the Font
						// construction below still runs with the requested name on this first
						// attempt.
						FontData.AddInvalidFontFamily( newName );
						throw;
					}

					// Fallback when the family lacks the exact style. Example: a request for
					// Bold|Italic|Underline tries Bold first, then Italic, then Italic again, then
					// whichever of Bold or Italic the family has, else Regular. Underline is added
					// back in every case.
					if( newFamily.IsStyleAvailable( newStyle ) == false )
					{
						// Step One:
						// Starting with the most complex font style, we try to find a compatible
						// style with the font we have. First remove any extended styles and
						// just try with the base font styles.
						//
						FontStyle modifiedStyle = newStyle & ( FontStyle.Bold | FontStyle.Italic );
						// Underline and strikeout are never tested for availability; they are
						// always reattached to the chosen style.
						FontStyle strippedStyle = newStyle & ~modifiedStyle;

						// Step Two
						// Italic isn't as important as the other font styles that we
						// support so we don't want to vary from it unless we have to.
						//
						if( ( modifiedStyle & FontStyle.Italic ) != 0 )
							modifiedStyle ^= FontStyle.Italic;

						if( false == newFamily.IsStyleAvailable( modifiedStyle ) )
						{        
                            // Step Three:
                            // Still no luck. Let's try the italic style if italic
                            // was in the requested style.
                            //
                            if( ( newStyle & FontStyle.Italic ) != 0 )
                                modifiedStyle |= FontStyle.Italic;

                            // Also, remove bold if we're trying to find a font based on it.
                            if( ( modifiedStyle & FontStyle.Bold ) != 0 )
                                modifiedStyle ^= FontStyle.Bold;

                            if( false == newFamily.IsStyleAvailable( modifiedStyle ) )
                            {
                                // Still nothing, but this is getting desperate. Let's try just italic.
                                if( ( newStyle & ( FontStyle.Bold | FontStyle.Italic ) ) != 0 )
                                    modifiedStyle = FontStyle.Italic;

                                if( false == newFamily.IsStyleAvailable( modifiedStyle ) )
                                {
                                    // The last resort prefers Bold over Italic whatever was
                                    // requested, and falls back to Regular only when the family
                                    // has neither.
                                    modifiedStyle = FontStyle.Regular;
                                    
                                    // No luck. Just go with either bold or italic.
                                    if( newFamily.IsStyleAvailable( FontStyle.Bold ) )
                                        modifiedStyle = FontStyle.Bold;
                                    else if( newFamily.IsStyleAvailable( FontStyle.Italic ) )
                                        modifiedStyle = FontStyle.Italic;
                                }
                            }
						}

						// We've got a style, but we need to remember which styles we stripped out.
						newStyle = modifiedStyle | strippedStyle;
					}

					// Reached only when the constructor succeeded; the exception path skips the
					// dispose.
					newFamily.Dispose( );
				}
				catch 
				{            
				}
			}
			else
			{
				// the name hasn't been set so we'll just use the base font's name in the
				// call below to the constructor
				//
				newName = baseFont.Name;
			}

			// with all that done we finally construct the new font
			//
			try
			{
				// Built in points so that newSize matches the SizeInPoints comparisons made
				// elsewhere.
				Font retVal = new Font( newName, newSize, newStyle, GraphicsUnit.Point );
				return retVal;
			}
			catch ( Exception )
			{
			}
        
			return null;
		}
		#endregion

		#region IsSameFont

		internal bool IsSameFont(FontData fontData)
		{
			// A null argument stands for all-default settings, so it matches only when this
			// instance has nothing to serialize.
			if (null == fontData)
				return !this.ShouldSerialize();

			// The name comparison ignores case in the current culture, but null and empty are not
			// coalesced here, so they do not compare equal.
			return this.bold == fontData.bold
				&& this.italic == fontData.italic
				&& this.sizeinpoints == fontData.sizeinpoints
				&& this.strikeout == fontData.strikeout
				&& this.underline == fontData.underline
				&& 0 == string.Compare(this.name, fontData.name, true, System.Globalization.CultureInfo.CurrentCulture);
		}

		internal bool IsSameFont( Font baseFont, Font font )
		{
			return this.IsSameFont( baseFont, font, 1.0f );
		}

		/// <summary>
		/// Two settings count as the same relative to the base font when every property that
		/// differs resolves to the base font's value on each side that sets it. Example: Bold
		/// Default versus Bold False with a non-bold base font is the same. Neither argument may be
		/// null.
		/// </summary>
		internal bool IsSameFont(System.Drawing.Font baseFont, FontData fontData)
		{
			if (this.bold != fontData.bold)
			{
				if (this.bold != DefaultableBoolean.Default && this.IsTrue(this.bold) != baseFont.Bold ||
					fontData.bold != DefaultableBoolean.Default && fontData.IsTrue(fontData.bold) != baseFont.Bold)
					return false;
			}
			if (this.italic != fontData.italic)
			{
				if (this.italic != DefaultableBoolean.Default && this.IsTrue(this.italic) != baseFont.Italic ||
					fontData.italic != DefaultableBoolean.Default && fontData.IsTrue(fontData.italic) != baseFont.Italic)
					return false;
			}
			if (this.strikeout != fontData.strikeout)
			{
				if (this.strikeout != DefaultableBoolean.Default && this.IsTrue(this.strikeout) != baseFont.Strikeout ||
					fontData.strikeout != DefaultableBoolean.Default && fontData.IsTrue(fontData.strikeout) != baseFont.Strikeout)
					return false;
			}
			if (this.underline != fontData.underline)
			{
				if (this.underline != DefaultableBoolean.Default && this.IsTrue(this.underline) != baseFont.Underline ||
					fontData.underline != DefaultableBoolean.Default && fontData.IsTrue(fontData.underline) != baseFont.Underline)
					return false;
			}
			if (this.sizeinpoints != fontData.sizeinpoints)
			{
				// Zero means unset, and a set size equal to the base size counts the same as
				// unset.
				if (this.sizeinpoints > 0 && this.sizeinpoints != baseFont.SizeInPoints ||
					fontData.sizeinpoints > 0 && fontData.sizeinpoints != baseFont.SizeInPoints)
					return false;
			}
			// Null and empty names compare equal here because both are coalesced, and the
			// comparison ignores case in the current culture.
			if (0 != string.Compare(this.name ?? string.Empty, fontData.name ?? string.Empty, true, System.Globalization.CultureInfo.CurrentCulture))
			{
				if (this.name != null && this.name.Length > 0 && 0 != string.Compare(this.name, baseFont.Name, true, System.Globalization.CultureInfo.CurrentCulture) ||
					fontData.name != null && fontData.name.Length > 0 && 0 != string.Compare(fontData.name, baseFont.Name, true, System.Globalization.CultureInfo.CurrentCulture))
					return false;
			}

			return true;
		}

		/// <summary>
		/// Checks whether an existing font is what these settings would produce from the base font.
		/// The name comparison here is exact and case-sensitive.
		/// </summary>
		internal bool IsSameFont( Font baseFont, Font font, float scalingFactor )
		{
			if ( this.bold == DefaultableBoolean.Default )
			{
				if ( baseFont.Bold != font.Bold )
					return false;
			}
			else
			{				
				if ( this.IsTrue(this.bold) != font.Bold )
					return false;
			}

			if ( this.italic == DefaultableBoolean.Default )
			{
				if ( baseFont.Italic != font.Italic )
					return false;
			}
			else
			{								
				if ( this.IsTrue(this.italic) != font.Italic )
					return false;
			}

			if ( this.strikeout == DefaultableBoolean.Default )
			{
				if ( baseFont.Strikeout != font.Strikeout )
					return false;
			}
			else
			{				
				if ( this.IsTrue(this.strikeout) != font.Strikeout )
					return false;
			}

			if ( this.underline == DefaultableBoolean.Default )
			{
				if ( baseFont.Underline != font.Underline )
					return false;
			}
			else
			{				
				if ( this.IsTrue(this.underline) != font.Underline )
					return false;
			}

			// The scaled size must equal the font's size exactly as a float. Example: 8 * 1.25 =
			// 10 matches a 10pt font. A zero or negative scaled size falls back to comparing
			// against the base size.
			if ( ( this.sizeinpoints * scalingFactor ) > 0 )
			{								
				if ( ( this.sizeinpoints * scalingFactor ) != font.SizeInPoints )
					return false;
			}
			else
			{
				if ( baseFont.SizeInPoints != font.SizeInPoints )
					return false;
			}


			if ( this.name != null && this.name.Length > 0 )
			{
				if ( this.name != font.Name )
					return false;
			}
			else
			{
				if ( font.Name != baseFont.Name )
					return false;
			}
			
			return true;
		}

		#endregion

		#region ToString
		/// <summary>
		/// Overridden. Returns a string representation of the FontData object
		/// </summary>
		public override string ToString()
		{
			// All-default settings give "Default". When only the tag is set, ShouldSerialize is
			// true and the result is an empty string.
			if ( !this.ShouldSerialize() )
				return DefaultAsString;

            // A null name starts the buffer empty. The order is name, size, Bold, Italic,
            // Underline, Strikeout. Example: size 10, Bold True, Italic False gives "10pt,
            // Bold=True, Italic=False", with the size formatted in the current culture.
            System.Text.StringBuilder buffer = new System.Text.StringBuilder(this.name, 100);
			bool needsTrailingComma = null != this.name && this.name.Length > 0;

			if( this.SizeInPoints > 0)
			{
				this.AppendSeparatorHelper(buffer, ref needsTrailingComma);
				buffer.Append( this.SizeInPoints );
				buffer.Append("pt");
				needsTrailingComma = true;
			}

			if( DefaultableBoolean.Default != this.Bold )
			{
				this.AppendSeparatorHelper(buffer, ref needsTrailingComma);
				buffer.Append("Bold=");
				buffer.Append( this.IsTrue(this.Bold).ToString() );
				needsTrailingComma = true;
			}

			if( DefaultableBoolean.Default != this.Italic )
			{
				this.AppendSeparatorHelper(buffer, ref needsTrailingComma);
				buffer.Append("Italic=");
				buffer.Append( this.IsTrue(this.Italic).ToString() );				
				needsTrailingComma = true;
			}

			if( DefaultableBoolean.Default != this.Underline )
			{
				this.AppendSeparatorHelper(buffer, ref needsTrailingComma);
				buffer.Append("Underline=");
				buffer.Append( this.IsTrue(this.Underline).ToString() );				
				needsTrailingComma = true;
			}

			if( DefaultableBoolean.Default != this.Strikeout )
			{
				this.AppendSeparatorHelper(buffer, ref needsTrailingComma);
				buffer.Append("Strikeout=");
				buffer.Append( this.IsTrue(this.Strikeout).ToString() );
				needsTrailingComma = true;
			}

			return buffer.ToString();
		}
		#region AppendSeparatorHelper
		/// <summary>
		/// A separator is written only when something precedes it, and the flag is then cleared;
		/// each caller sets it again after appending.
		/// </summary>
		private void AppendSeparatorHelper(StringBuilder sb, ref bool needsTrailingComma)
		{
			if ( needsTrailingComma )
			{
				sb.Append( ", " );
				needsTrailingComma = false;
			}
		}
		#endregion
		#endregion

		#region IsFontDifferentThanBase

		internal bool IsFontDifferentThanBase( Font baseFont )
		{
			return this.IsFontDifferentThanBase(baseFont, 1.0f);
		}

		internal bool IsFontDifferentThanBase( Font baseFont, float scalingFactor )
		{
			// The name comparison here is exact and case-sensitive, so a change in letter case
			// alone counts as different.
			if ( null != this.name && this.name.Length > 0 )
			{
				if ( this.name != baseFont.Name )
					return true;
			}
			
			// A zero or negative scaled size is treated as unset and never makes the font differ.
			if ( ( this.sizeinpoints * scalingFactor ) > 0 )
			{
				if ( ( this.sizeinpoints * scalingFactor ) != baseFont.SizeInPoints )
					return true;
			}
			
			if ( this.bold != DefaultableBoolean.Default &&
				 baseFont.Bold != this.IsTrue(this.bold) )
					return true;

			if ( this.italic != DefaultableBoolean.Default &&
				 baseFont.Italic != this.IsTrue(this.italic) )
				return true;

			if ( this.strikeout != DefaultableBoolean.Default &&
				 baseFont.Strikeout != this.IsTrue(this.strikeout) )
				return true;

			if ( this.underline != DefaultableBoolean.Default &&
				 baseFont.Underline != this.IsTrue(this.underline) )
				return true;

			return false;
		}
		#endregion

		#region IsTrue
		private bool IsTrue( DefaultableBoolean value )
		{
			return value == DefaultableBoolean.True;			
		}
		#endregion

		#region Merge
		/// <summary>
		/// Fills only what this instance leaves at its default, so values already set here win. The
		/// source must not be null. No change notification is raised.
		/// </summary>
		internal void Merge( FontData source )
		{
			if ( null != source.name && source.name.Length > 0 )
			{
				if ( null == this.name || this.name.Length < 1 )
				{
					this.name = source.name.Clone() as string;
					this.MaintainNonDefaultFlags(AppearancePropFlags.FontName, false);    
				}
			}
			
			if ( 0 == this.sizeinpoints )
			{
				this.sizeinpoints = source.sizeinpoints;
				this.MaintainNonDefaultFlags(AppearancePropFlags.FontSize,
					this.sizeinpoints == 0.0);
			}

			if ( DefaultableBoolean.Default == this.bold )
			{
				this.bold = source.bold;
				this.MaintainNonDefaultFlags(AppearancePropFlags.FontBold,
					this.bold == DefaultableBoolean.Default);
			}

			if ( DefaultableBoolean.Default == this.italic )
			{
				this.italic = source.italic;
				this.MaintainNonDefaultFlags(AppearancePropFlags.FontItalic,
					this.italic == DefaultableBoolean.Default);
			}

			if ( DefaultableBoolean.Default == this.strikeout )
			{
				this.strikeout = source.strikeout;
				this.MaintainNonDefaultFlags(AppearancePropFlags.FontStrikeout,
					this.strikeout == DefaultableBoolean.Default);
			}

			if ( DefaultableBoolean.Default == this.underline )
			{
				this.underline = source.underline;
				this.MaintainNonDefaultFlags(AppearancePropFlags.FontUnderline,
					this.underline == DefaultableBoolean.Default);
			}
		}
		#endregion
		#region DefaultableBooleanToString

		/// <summary>
		/// Values outside the three defined members map to "Default".
		/// </summary>
		private static string DefaultableBooleanToString( DefaultableBoolean value )
		{			
			switch ( value )
			{
				case DefaultableBoolean.True:
					return TrueAsString;
				case DefaultableBoolean.False:
					return FalseAsString;
				case DefaultableBoolean.Default:
				default:
					return DefaultAsString;
			}
		}
		#endregion

		#region StringToDefaultableBoolean
		/// <summary>
		/// Only the first non-space character is read: anything starting with T or t becomes True
		/// and F or f becomes False. Anything else, including "Default", null and whitespace,
		/// becomes Default.
		/// </summary>
		private static DefaultableBoolean StringToDefaultableBoolean( string value )
		{
			DefaultableBoolean retVal = DefaultableBoolean.Default;

			if( value != null )
			{
				string valueAsString = value.Trim();

				if( valueAsString.Length > 0 )
				{
					switch( valueAsString[ 0 ] )
					{
						case 'T':
						case 't':
							retVal = DefaultableBoolean.True;
							break;
						case 'F':
						case 'f':
							retVal = DefaultableBoolean.False;
							break;
					}
				}
			}

			return retVal;
		}
		#endregion

		#region Clone

        /// <summary>
        /// Copying goes through the property setters, so the new instance raises change
        /// notifications; the flags are then copied directly. The tag is not copied.
        /// </summary>
        internal FontData Clone()
        {
            FontData newFontData = new FontData();

            newFontData.Bold = this.bold;
            newFontData.Italic = this.italic;
            newFontData.Name = this.name;
            newFontData.SizeInPoints = this.sizeinpoints;
            newFontData.Strikeout = this.strikeout;
            newFontData.Underline = this.underline;
			newFontData.nonDefaultSettings = this.nonDefaultSettings;

            return newFontData;
        }
		#endregion

		#endregion // Methods
        #region Properties

		/// <summary>
		/// Indicates if all the font data properties are set to their default.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public AppearancePropFlags NonDefaultSettings
		{
			get {return this.nonDefaultSettings;}
		}

		/// <summary>
		/// Maintains the flags that indicate whether one or more properties in the class is set.
		/// </summary>
		/// <param name="propFlag"></param>
		/// <param name="isDefault"></param>
		private void MaintainNonDefaultFlags(AppearancePropFlags propFlag, bool isDefault)
		{
			// Only the given bit is changed; the other flags are kept.
			if (isDefault)
				this.nonDefaultSettings = (AppearancePropFlags)((long)this.nonDefaultSettings & ~(long)propFlag);
			else
				this.nonDefaultSettings |= propFlag;
		}

        /// <summary>
        /// Returns a boolean indicating if this font family name was marked as invalid.
        /// </summary>
        private static bool IsInvalidFontFamily( string fontFamily )
        {
            return FontData.invalidFontList != null &&
                   FontData.invalidFontList.Contains( fontFamily );
        }

        private static void AddInvalidFontFamily( string fontFamily )
        {
            if( FontData.invalidFontList == null )
                FontData.invalidFontList = new System.Collections.Specialized.StringCollection();

            if( FontData.invalidFontList.Contains( fontFamily ) == false )
                FontData.invalidFontList.Add( fontFamily );
        }
		#region PUBLIC Properties

		/// <summary>
		/// Gets/sets the font family name
		/// </summary>                    
		[LocalizedDescription("LD_FontData_P_Name")]
		[DefaultValue(null)]
		[Editor("System.Drawing.Design.FontNameEditor", typeof(System.Drawing.Design.UITypeEditor))]
		[NotifyParentProperty( true )]
		[TypeConverter(typeof(System.Drawing.FontConverter.FontNameConverter))]
		[Localizable(true)]
		public string Name
		{
			get
			{				
				// this function no longer does anything special, but i'm leaving it in so that
				// in the future if we have to make some changes to the way a font name is derived,
				// we have a good place to do it
				//
				return this.name;
			}

			// Always notifies, even when the value is unchanged. An empty string clears the flag
			// just as null does.
			set
			{				
				// this function no longer does anything special, but i'm leaving it in so that
				// in the future if we have to make some changes to the way a font name is derived,
				// we have a good place to do it
				//
				this.name = value;
				this.MaintainNonDefaultFlags(AppearancePropFlags.FontName,
					null == value || value.Length == 0);    

				this.NotifyPropChange( FontDataPropIds.Name );
			}
		}

		/// <summary>
		/// Gets/sets the font size in points. In .Net, this value is a float.
		/// </summary>
		[LocalizedDescription("LD_FontData_P_SizeInPoints")]
		[DefaultValue(0.0f)]
		[NotifyParentProperty( true )]
		[Localizable(true)]
		public float SizeInPoints
		{
			get
			{
				return this.sizeinpoints;
			}
			set
			{
				// Setting the same size raises no notification. Any value is stored, but only
				// positive sizes are serialized or applied.
				if ( this.sizeinpoints != value )
				{
					this.sizeinpoints = value;
					this.MaintainNonDefaultFlags(AppearancePropFlags.FontSize,
						value == 0.0f);
					this.NotifyPropChange( FontDataPropIds.SizeInPoints );
				}
			}
		}
		/// <summary>
		/// Gets/sets whether the font should be bold. Set to DefaultableBoolean.True, 
		/// DefaultableBoolean.False, or DefaultableBoolean.Default.
		/// </summary>
		[LocalizedDescription("LD_FontData_P_Bold")]
		[DefaultValue(Infragistics.Win.DefaultableBoolean.Default)]
		[NotifyParentProperty( true )]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public DefaultableBoolean Bold
		{
			get
			{
				return this.bold;
			}
			set
			{
				if ( this.bold != value )
				{
					// An undefined enum value is rejected before any state changes, so the field
					// and its flag stay consistent.
					if(!Enum.IsDefined(typeof(DefaultableBoolean), value))	
						throw new ArgumentException( );

					this.bold = value;						
					this.MaintainNonDefaultFlags(AppearancePropFlags.FontBold,
						value == DefaultableBoolean.Default);
					this.NotifyPropChange( FontDataPropIds.Bold );
				}
			}
		} 

		/// <summary>
		/// Gets/sets whether the font should be italic. Set to DefaultableBoolean.True, 
		/// DefaultableBoolean.False, or DefaultableBoolean.Default.
		/// </summary>
		[LocalizedDescription("LD_FontData_P_Italic")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DefaultValue(Infragistics.Win.DefaultableBoolean.Default)]
		[NotifyParentProperty( true )]
		public DefaultableBoolean Italic
		{
			get
			{
				return this.italic;
			}
			set
			{
				if ( this.italic != value )
				{
					if(!Enum.IsDefined(typeof(DefaultableBoolean), value))	
						throw new ArgumentException( );

					this.italic = value;						
					this.MaintainNonDefaultFlags(AppearancePropFlags.FontItalic,
						value == DefaultableBoolean.Default);
					this.NotifyPropChange( FontDataPropIds.Italic );
				}
			}
		}

		/// <summary>
		/// Gets/sets whether the font should have a strikeout style. Set to DefaultableBoolean.True, 
		/// DefaultableBoolean.False, or DefaultableBoolean.Default.
		/// </summary>
		[LocalizedDescription("LD_FontData_P_Strikeout")]
		[NotifyParentProperty( true )]
		[DefaultValue(Infragistics.Win.DefaultableBoolean.Default)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public DefaultableBoolean Strikeout
		{
			get
			{
				return this.strikeout;
			}
			set
			{
				if ( this.strikeout != value )
				{
					if(!Enum.IsDefined(typeof(DefaultableBoolean), value))	
						throw new ArgumentException( );

					this.strikeout = value;						
					this.MaintainNonDefaultFlags(AppearancePropFlags.FontStrikeout,
						value == DefaultableBoolean.Default);
					this.NotifyPropChange( FontDataPropIds.Strikeout );
				}
			}
		}

		/// <summary>
		/// Gets/sets whether the font should have a underline style. Set to DefaultableBoolean.True, 
		/// DefaultableBoolean.False, or DefaultableBoolean.Default.
		/// </summary>
		[LocalizedDescription("LD_FontData_P_Underline")]
		[NotifyParentProperty( true )]
		[DefaultValue(Infragistics.Win.DefaultableBoolean.Default)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public DefaultableBoolean Underline
		{
			get
			{
				return this.underline;
			}

			set
			{
				if ( this.underline != value )
				{
					if(!Enum.IsDefined(typeof(DefaultableBoolean), value))	
						throw new ArgumentException( );

					this.underline = value;						
					this.MaintainNonDefaultFlags(AppearancePropFlags.FontUnderline,
						value == DefaultableBoolean.Default);
					this.NotifyPropChange( FontDataPropIds.Underline );
				}
			}
		}
		#endregion // PUBLIC Properties
		#region PRIVATE Properties
		#region BoldAsString

		/// <summary>
		/// Gets/sets the Bold attribute as a string  
		/// </summary>
		[DefaultValue("Default")]
		[EditorBrowsable(EditorBrowsableState.Never)]
		[Browsable(false)]
		[Localizable(true)]
		public string BoldAsString
		{
			get
			{
				return FontData.DefaultableBooleanToString(this.bold);
			}
			set
			{
				// Routed through the typed property so that validation, flag upkeep and
				// notification all apply.
				this.Bold = FontData.StringToDefaultableBoolean(value);
			}
		}
		#endregion

		#region ItalicAsString

		/// <summary>
		/// Gets/sets the Italic attribute as a string  
		/// </summary>
		[DefaultValue("Default")]
		[EditorBrowsable(EditorBrowsableState.Never)]
		[Browsable(false)]
		[Localizable(true)]
		public string ItalicAsString
		{
			get
			{
				return FontData.DefaultableBooleanToString(this.italic);
			}
			set
			{
				this.Italic = FontData.StringToDefaultableBoolean(value);
			}
		}
		#endregion

		#region StrikeoutAsString

        /// <summary>
		/// Gets/sets the Strikeout attribute as a string  
		/// </summary>
		[DefaultValue("Default")]
		[EditorBrowsable(EditorBrowsableState.Never)]
		[Browsable(false)]
		[Localizable(true)]
		public string StrikeoutAsString
		{
			get
			{
				return FontData.DefaultableBooleanToString(this.strikeout);
			}
			set
			{
				this.Strikeout = FontData.StringToDefaultableBoolean(value);
			}
		}
		#endregion

		#region UnderlineAsString

		/// <summary>
		/// Gets/sets the Underline attribute as a string  
		/// </summary>
		[DefaultValue("Default")]
		[EditorBrowsable(EditorBrowsableState.Never)]
		[Browsable(false)]
		[Localizable(true)]
		public string UnderlineAsString
		{
			get
			{
				return FontData.DefaultableBooleanToString(this.underline);
			}
			set
			{
				this.Underline = FontData.StringToDefaultableBoolean(value);
			}
		}

		#endregion
		#endregion // PRIVATE Properties
		#endregion // Properties
	}
}
