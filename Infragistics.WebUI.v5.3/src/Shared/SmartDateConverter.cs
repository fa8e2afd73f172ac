using System;
using System.ComponentModel;
using System.Globalization;
using System.Reflection;
using System.ComponentModel.Design.Serialization;

namespace Infragistics.WebUI.Shared
{
	/// <summary>
	/// The SmartDateConverter class is a base class
	/// for handling conversions between a string and
	/// a SmartDate object.
	/// </summary>
	public class SmartDateConverter : TypeConverter
	{
		#region TypeOfFormat Enumerator

		/// <summary>
		/// This enumeration represents the input type of SmartDate
		/// that will be handled by the converter.
		/// Values:
		/// 0 - Full - Date/Time is parsed into full date with month, day,
		///			year, hour, minute and second information.
		/// 1 - Date - Date only contains month, day, year information.
		/// 2 - Time - Time only contains hour, minute and seconds information.
		/// </summary>
		protected const int Full = 0;
		protected const int Date = 1;
		protected const int Time = 2;
		#endregion //TypeOfFormat Enumerator

		#region TypeOfFormat
		/// <summary>
		/// A virtual accessor to see what type of conversion
		/// is handled by this converter.
		/// </summary>
		/// <returns>An integer representing the type of datetime conversion handlee by this converter.</returns>
		protected virtual int TypeOfFormat()
		{
			return Full;
		}
		#endregion //TypeOfFormat

		#region CanConvertFrom
		/// <summary>
		/// CanConvertFrom - specifies whether the object can convert from a source type.
		/// </summary>
		public override bool CanConvertFrom(ITypeDescriptorContext context, Type sourceType)
		{
			// We can convert from String...
			if (sourceType == typeof(String))
				return true;

			// ... nothing else...
			return base.CanConvertFrom(context, sourceType);
		}
		#endregion //CanConvertFrom

		#region CanConvertTo
		/// <summary>
		/// CanConvertTo - specifies whether the object can convert to a destination type.
		/// </summary>
		public override bool CanConvertTo(ITypeDescriptorContext context, Type destType)
		{
			if (destType == typeof(String))
				return true;

			if (destType == typeof(System.ComponentModel.Design.Serialization.InstanceDescriptor))
				return true;

			return base.CanConvertTo(context, destType);
		}
		#endregion //CanConvertTo

		#region ConvertFrom
		/// <summary>
		/// ConvertFrom - converts an object value to objects object type.
		/// </summary>
		public override object ConvertFrom(ITypeDescriptorContext context, CultureInfo culture, object value)
		{
			if (value != null)
			{
				if (value is String)
					return FromString((String)value);

			}
			return base.ConvertFrom(context, culture, value);
		}
		#endregion //ConvertFrom

		#region ToFields
		/// <summary>
		/// Converts a date into the fields of year, month, day, hour, minute, second.
		/// </summary>
		/// <param name="date">The date to convert.</param>
		/// <returns>An array of ints derived from the datetime object.</returns>
		private int[] ToFields(System.DateTime date)
		{
			int[] date_fields = new int[6];
			date_fields[0] = date.Year;
			date_fields[1] = date.Month;
			date_fields[2] = date.Day;
			date_fields[3] = date.Hour;
			date_fields[4] = date.Minute;
			date_fields[5] = date.Second;
			return date_fields;
		}
		#endregion //ToFields

		#region ToFields(string)
		/// <summary>
		/// Converts a string into a date.
		/// Known formats are like http://www.unicode.org/unicode/reports/tr35/.
		/// one part of 1 to 4 digits can be year, then group of 1 to 2 digits is month, 
		/// group of 1 to 2 digits is day. second group of 1 to 2/ 1 to 3 digits is hour.
		/// Another group of 1 to 2 digits is minute. Another group of 1 to 2 digits is second.
		/// So, all supported formats are:<br/>
		/// 1. HH:mm:ss <br/>
		/// 2. HH:mm.<br/>
		/// 3. yyyy-mm-dd.<br/>
		/// 4. yyyy-mm.<br/>
		/// 5. yyyy-mm-dd-hh.<br/>
		/// 6. yyyy-mm-dd-hh-mi.<br/>
		/// 7. yyyy-mm-dd-hh-mi-ss.<br/>
		/// 8. HH:mm am\pm.
		/// </summary>
		/// <param name="str">The string to convert.</param>
		private int[] ToFields(string str)
		{
			int[] date_fields = {1, 1, 1, 0, 0, 0};

			//determine: separator is symbol ':' or '-', first case HH:mm:ss.
			bool v = ( str.IndexOf('-') >= 0 ||
				       str.IndexOf('/') >= 0 ||
					   str.IndexOf('.') >= 0 ); 

			// A colon anywhere but the first character, or a short string with no date separator,
			// takes the time path; anything else with a dash, slash or dot goes to the split
			// below.
			if ( str.IndexOf(':') > 0 || ( str.Length < 6 && !v ) ) //if time format
			{
				// Time strings of at most eight characters are scanned by hand; longer ones with a
				// colon fall through to DateTime.Parse.
				if ( str.Length <= 8 && !v ) //if ss.mm.HH
				{
					// The loop leaves j at 3, so the hand scan writes hour, minute and second
					// while year, month and day stay 1.
					int j=-1;
					while ( ++j<3 )
					{
						date_fields[j] = 1;
					}
					//Get.time( HH:mm:ss )
					//or HH:mm AM|PM
					//or HH:mm A|P
					int i;
					for ( i=0; i<str.Length;i++)
					{	
						char x = str[i];
						if ( x >= '0' && x <= '9' )
						{
							// Digits accumulate into the current field, so "9:05" gives hour 9 and
							// minute 5.
							date_fields[j] = date_fields[j] * 10 + (x - '0');
						}
						else
						{
							if ( Char.IsLetter(x) )
							{
								// A 'p' adds 12 to hours below 12 and keeps 12 PM as 12; any other
								// hour above 12 stops the scan. An 'a' turns 12 AM into 0; other
								// letters only advance the field index.
								if ( x=='p' || x == 'P' ) //PM
								{
									if ( date_fields[3] < 12 ) 
										date_fields[3]+= 12;
									else
									{
										if ( date_fields[3] != 12 ) break;
									}
								}
								else if ( ( x=='a' || x == 'A' ) && date_fields[3] == 12 ) //AM
									date_fields[3] = 0;
							}
							// Every non-digit moves to the next field, so "9:05 PM" puts the
							// letter into the seconds slot after the space; the index check below
							// stops the scan past the seconds.
							++j;
						}
						if ( j>5 ) break;					
					}
			
					return date_fields;
				}
				else //if not "time" type
				{
					try
					{
						// Parsing uses the current thread culture; a string it rejects returns the
						// defaults 1-1-1 00:00:00.
						return ToFields(System.DateTime.Parse(str));
					}
					catch(FormatException)
					{
						return date_fields;
					}
				}
			}
			else
			{//due to operator index_out_of_bounds, make split-operation
				// Splitting avoids indexing past the end: missing parts keep their defaults and
				// non-numeric parts are skipped, so "2005-3" gives 2005-3-1 00:00:00.
				string[] list = str.Split('-', '/', '.');
				for(int i=0;i<6;i++)
				{
					if( list.Length > i )
					{
						try
						{
							date_fields[i]=Int32.Parse(list[i]);
						}
						catch(FormatException)
						{
						}
					}
				}
				return date_fields;
			}
			
		}
		#endregion //ToFields(string)

		#region FromString
		/// <summary>
		/// Converts a string into a datetime.
		/// </summary>
		/// <param name="str">The string to convert.</param>
		/// <returns>A smart date object from the string.</returns>
		private SmartDate FromString(string str)
		{
			// An empty string maps to an empty SmartDate rather than to the default fields.
			if (str.Length == 0)
				return new SmartDate();
			int[] f = ToFields(str);
			return new SmartDate(f[0], f[1], f[2], f[3], f[4], f[5]);
		}
		#endregion //FromString

		#region ConvertTo
		/// <summary>
		/// ConvertTo - Converts the given object to the type specified by destinationType.
		/// </summary>
		public override object ConvertTo(ITypeDescriptorContext context, CultureInfo culture, object value, Type destType)
		{
			// The switch compares type names as strings, so only the exact String and
			// InstanceDescriptor types reach these branches.
			switch (destType.ToString())
			{
				case "System.String":
					if (value is SmartDate)
					{

						SmartDate sd = (SmartDate)value;
						if (!sd.IsEmpty)
						{
							int t = this.TypeOfFormat();
							if (t == Date)
							{
								return string.Format("{0}-{1}-{2}", sd.Year, sd.Month, sd.Day);
							}
							else if (t == Time)
							{
								// Only the minute is padded; "9:5" would read back as minute 5
								// anyway, and the padding keeps the text as "9:05".
								if (sd.Minute < 10)
								{
									return string.Format("{0}:0{1}", sd.Hour, sd.Minute);
								}
								else
								{
									return string.Format("{0}:{1}", sd.Hour, sd.Minute);
								}
							}
							else
							{
								// The full form uses dashes throughout, which ToFields(string)
								// sends to the dash split, so 2005-3-7-14-30-0 reads back
								// unchanged.
								return string.Format("{0}-{1}-{2}-{3}-{4}-{5}", sd.Year, sd.Month, sd.Day, sd.Hour, sd.Minute, sd.Second);
							}
						}
					}
					// An empty SmartDate, or any value that is not a SmartDate, becomes an empty
					// string.
					return string.Empty;

				case "System.ComponentModel.Design.Serialization.InstanceDescriptor":
					// Null, an empty string and an empty SmartDate all serialize as a call to the
					// parameterless constructor.
					bool emptyDate = (value == null);
					int[] fields = null;

					if (!emptyDate)
					{
						if (value is String)
						{
							if (((string)value).Length == 0)
							{
								emptyDate = true;
							}
							else
							{
								fields = ToFields((String)value);
							}
						}
						else if (value is SmartDate)
						{
							SmartDate date = (SmartDate)value;
							if (date.IsEmpty)
							{
								emptyDate = true;
							}
							else
							{
								fields = new int[6];
								fields[0] = date.Year;
								fields[1] = date.Month;
								fields[2] = date.Day;
								fields[3] = date.Hour;
								fields[4] = date.Minute;
								fields[5] = date.Second;
							}
						}
					}

					if (emptyDate)
					{
						ConstructorInfo ctor = typeof(SmartDate).GetConstructor(new Type[] { });
						return new InstanceDescriptor(ctor, new object[] { });
					}

					// Designer code serialization needs a six-int constructor on SmartDate in
					// year, month, day, hour, minute, second order.
					ConstructorInfo ctor2 = typeof(SmartDate).GetConstructor(new Type[] { typeof(int), typeof(int), typeof(int), typeof(int), typeof(int), typeof(int) });
					return new InstanceDescriptor(ctor2, new object[] { fields[0], fields[1], fields[2], fields[3], fields[4], fields[5] });
			}

			return base.ConvertTo(context, culture, value, destType);
		}
		#endregion //ConvertTo
	}
}
