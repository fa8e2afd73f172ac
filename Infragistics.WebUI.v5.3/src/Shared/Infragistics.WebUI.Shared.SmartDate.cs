/*
 * Wraps a DateTime so that DateTime.MinValue acts as an "empty" date. An empty date formats to an
 * empty string, maps to DBNull.Value and compares equal to any other empty date. Text and the
 * string constructor parse input through StringToDate, which accepts shortcut tokens, and format
 * output through DateToString using the per-instance FormatString. The arithmetic operators and
 * the Add/Subtract wrappers pass an empty date through or yield TimeSpan.Zero, while the component
 * accessors and the AddX methods throw NullReferenceException on it. Comparisons order by the
 * underlying value, so an empty date sorts before every other date.
 */
using System;
using System.Globalization;
using System.Web.UI;

namespace Infragistics.WebUI.Shared
{
	/// <summary>
	/// Summary description for SmartDate.
	/// </summary>
	[Serializable()]
	public sealed class SmartDate
		: IComparable
	{
		#region constants

		public static readonly SmartDate	MaxValue = new SmartDate( DateTime.MaxValue );
		/// <summary>
		/// Holds DateTime.MinValue, so this instance is itself empty and equals Empty.
		/// </summary>
		public static readonly SmartDate	MinValue = new SmartDate( DateTime.MinValue );
		public static readonly SmartDate	Empty	 = new SmartDate();

		#endregion // constants

		#region private instance data

		/// <summary>
		/// DateTime.MinValue is the empty marker that IsEmpty tests against, so any instance built
		/// from DateTime.MinValue cannot be told apart from Empty.
		/// </summary>
		private System.DateTime				_date  = DateTime.MinValue;
		/// <summary>
		/// An empty format string makes DateToString fall back to DateTime's general ("G") format.
		/// </summary>
		private string						_format = "";

		#endregion // private instance data

		#region constructors

		public SmartDate()
		{
			this._date  = DateTime.MinValue; 
		}

		public SmartDate( DateTime date )
		{
			this._date = date;
		}

		public SmartDate( string date )
		{
			// Routed through Text so the shortcut tokens and the empty-string rule apply; text
			// that DateTime.Parse rejects throws FormatException from this constructor.
			Text = date;
		}

		public SmartDate( int year, int month, int day )
			: this( new DateTime( year, month, day ) )
		{
		}

		public SmartDate( int year, int month, int day, int hour, int minute, int second )
			: this( new DateTime( year, month, day, hour, minute, second ) )
		{
		}

		#endregion // constructors

		#region instance properties

		public string FormatString
		{
			get
			{
				return this._format;
			}
			set
			{
				this._format = value;
			}
		}

		/// <summary>
		/// The round trip is not symmetric: the getter formats with FormatString, but the setter
		/// parses with DateTime.Parse in the current culture and ignores FormatString, so a custom
		/// format may not parse back.
		/// </summary>
		public string Text
		{
			get
			{
				return SmartDate.DateToString( this._date, this._format );
			}

			set
			{
				// Null is mapped to string.Empty because StringToDate reads date.Length; both
				// inputs then store the empty date.
				this._date = ( null == value ) ? SmartDate.StringToDate( string.Empty ) : SmartDate.StringToDate( value );
			}
		}

		public override string ToString()
		{
			return Text;
		}

		public string ToString( string format )
		{
			// Unlike Text, this does not check IsEmpty, so an empty date is rendered as
			// DateTime.MinValue in the given format rather than as an empty string.
			return this._date.ToString( format );
		}

		public DateTime Value
		{
			get
			{
				return this._date;
			}
			set
			{
				this._date = value;
			}
		}

		public object DBValue
		{
			get
			{
				// Both branches are cast to object so the conditional has one type; the DateTime
				// is boxed.
				return IsEmpty ?
					(object)DBNull.Value :
					(object)_date;
			}
		}

		public bool IsEmpty
		{
			get
			{
				return _date.Equals( DateTime.MinValue );
			}
		}

		#endregion // instance properties

		#region static members

		public static DateTime StringToDate( string date )
		{
			// Empty input yields the empty marker, so clearing the text clears the date.
			if ( date.Length == 0 )
				return DateTime.MinValue;

			// The lowercased copy is used only for the token comparisons below; the original
			// string is what gets parsed.
			string s	= date.ToLower();
			DateTime now = DateTime.Now;

			// "." means the current local time including time of day, not midnight; "-" and "+"
			// shift that by one day. For example, at 14:30 on the 10th, "-" gives 14:30 on the
			// 9th.
			if ( "." == s )
				return now;
				if ( "-" == s )
				return now.AddDays(-1); // yesterday

				if ( "+" == s )
				return now.AddDays(1); // tomorrow
				// Any other text goes to DateTime.Parse with the current culture, which throws
				// FormatException on unrecognised input.
				return DateTime.Parse( date );
		}

		public static string DateToString( DateTime date, string formatString )
		{
			// MinValue maps to an empty string so the empty date round-trips through Text: "" in,
			// MinValue stored, "" out.
			if ( DateTime.MinValue == date )
				return string.Empty;

			return date.ToString(formatString);
		}

		#endregion // static members

		#region operators

		#region comparison

		/// <summary>
		/// The ordering operators compare raw Value, so an empty operand behaves as
		/// DateTime.MinValue and is less than any non-empty date. A null operand throws
		/// NullReferenceException when Value is read.
		/// </summary>
		public static bool operator>( SmartDate date1, SmartDate date2 )
		{
			return date1.Value > date2.Value;
		}

		public static bool operator>( SmartDate date1, DateTime date2 )
		{
			return date1.Value > date2;
		}

		public static bool operator>=( SmartDate date1, SmartDate date2 )
		{
			return date1.Value >= date2.Value;
		}

		public static bool operator>=( SmartDate date1, DateTime date2 )
		{
			return date1.Value >= date2;
		}

		public static bool operator<( SmartDate date1, SmartDate date2 )
		{
			return date1.Value < date2.Value;
		}

		public static bool operator<( SmartDate date1, DateTime date2 )
		{
			return date1.Value < date2;
		}

		public static bool operator<=( SmartDate date1, SmartDate date2 )
		{
			return date1.Value <= date2.Value;
		}

		public static bool operator<=( SmartDate date1, DateTime date2 )
		{
			return date1.Value <= date2;
		}

		public static bool operator==( SmartDate date1, SmartDate date2 )
		{
			// Object.Equals returns true when both references are null and false when exactly one
			// is; otherwise it calls the Equals override below.
			return Object.Equals( date1, date2 );
		}

		public static bool operator==( SmartDate date1, DateTime date2 )
		{
			// The DateTime is boxed and reaches the DateTime branch of Equals, so an empty
			// SmartDate equals DateTime.MinValue.
			return Object.Equals( date1, date2 );
		}

		public static bool operator!=( SmartDate date1, SmartDate date2 )
		{
			return !Object.Equals( date1, date2 );
		}

		public static bool operator!=( SmartDate date1, DateTime date2 )
		{
			return !Object.Equals( date1, date2 );
		}

		#endregion // comparison

		#region timespan

		public static SmartDate operator+( SmartDate d, TimeSpan t )
		{
			// An empty date is returned as the same instance, not a copy, and does not move, so
			// Empty plus a day is still Empty. A date at noon plus one hour gives a new instance
			// at 13:00.
			return d.IsEmpty ?
				d :
				new SmartDate( d.Value + t );
		}

		public static SmartDate operator-( SmartDate d, TimeSpan t )
		{
			return d.IsEmpty ?
				d :
				new SmartDate( d.Value - t );
		}

		/// <summary>
		/// The result of subtracting one date from another is:
		/// "null + null (equals) = TimeSpan.Zero" or "null + date zero ( == TimeSpan.Zero )",
		/// "endDateTime + null = new TimeSpan of the endDateTime" (basically endDateTime - DateTime.Zero),
		/// "null + startDateTime = new TimeSpan of the startDateTime" (basically DateTime.Zero - startDateTime) or
		/// ( endDateTime - startDateTime )
		/// </summary>
		/// <param name="endDateTime">the end value</param>
		/// <param name="startDateTime">the starting value</param>
		/// <returns>a new TimeSpan</returns>
		public static TimeSpan operator-( SmartDate endDateTime, SmartDate startDateTime )
		{
			// The IsEmpty checks must come before any Ticks read because Ticks throws on an empty
			// date. Trace: with start at 100 ticks and end empty, the result is -100 ticks; with
			// both empty, it is zero.
			if ( endDateTime.IsEmpty && startDateTime.IsEmpty )
				return TimeSpan.Zero;

			if ( endDateTime.IsEmpty)
				return new TimeSpan( -startDateTime.Ticks );

			if ( startDateTime.IsEmpty )
				return new TimeSpan( endDateTime.Ticks );

			return new TimeSpan( endDateTime.Ticks - startDateTime.Ticks );
		}

		#endregion // timespan

		#endregion // operators

		#region ValueTypes overrides

		public override bool Equals( object o )
		{
			if ( o is SmartDate )
			{
				SmartDate date = o as SmartDate;
				// Apart from the both-empty case, only the wrapped DateTime values are compared,
				// so FormatString takes no part in equality.
				return ( this.IsEmpty && date.IsEmpty ) || this._date.Equals( ( (SmartDate)o ).Value );
			}
			else
				return ( o is DateTime ) && this._date.Equals( (DateTime)o );
		}


		public override int GetHashCode()
		{
			// Hashes only the DateTime, consistent with Equals ignoring FormatString; all empty
			// dates share MinValue's hash.
			return this._date.GetHashCode();
		}

		#endregion // ValueTypes overrides

		#region StructureType methods

		public int CompareTo( SmartDate date )
		{
			// Two empty dates compare as equal; because empty is MinValue, an empty date otherwise
			// sorts first.
			if ( this.IsEmpty && date.IsEmpty )
				return 0;

			return this._date.CompareTo( date.Value );
		}

		int System.IComparable.CompareTo(object value) 
		{
			// A null or non-SmartDate argument fails the as-cast and raises ArgumentException.
			SmartDate d = (value as SmartDate);

			if ( d == null )
			{ 
				throw new ArgumentException("value"); 
			}
			
			return CompareTo(d);
		}

		#endregion // StructureType methods

		#region DateTime wrappers to prevent null ref exceptions

		public SmartDate Add(TimeSpan span)
		{
			// Unlike AddDays and the other AddX methods, this returns a fresh copy of an empty
			// date instead of throwing, and the span is ignored.
			return IsEmpty ?
				new SmartDate( this._date ) :
				new SmartDate( this._date.Add(span) );
		}

		public SmartDate Subtract(TimeSpan span)
		{
			return IsEmpty ?
				new SmartDate( this._date ) :
				new SmartDate( this._date.Subtract(span) );
		}

		public TimeSpan Subtract(DateTime date)
		{
			// An empty receiver yields TimeSpan.Zero whatever the argument.
			return IsEmpty ?
				TimeSpan.Zero : 
				this._date.Subtract(date);
		}

		public TimeSpan Subtract(SmartDate date)
		{
			// The argument's Value is used directly, so a non-empty receiver minus an empty
			// argument gives the full distance from DateTime.MinValue.
			return IsEmpty ?
				TimeSpan.Zero : 
				this._date.Subtract(date.Value);
		}

		public SmartDate Date
		{
			get
			{
				// The component accessors throw NullReferenceException on an empty date rather
				// than return MinValue's parts, so callers check IsEmpty first. The same guard
				// repeats in each accessor below.
				if (IsEmpty) 
				{ 
					throw new NullReferenceException("Date is empty."); 
				}

				return new SmartDate( this._date.Date );
			}
		}

		public int Day
		{
			get 
			{
				if (IsEmpty) 
				{ 
					throw new NullReferenceException("Date is empty."); 
				}

				return this._date.Day;
			}
		}

		public DayOfWeek DayOfWeek
		{
			get 
			{
				if (IsEmpty) 
				{ 
					throw new NullReferenceException("Date is empty."); 
				}

				return this._date.DayOfWeek;
			}
		}

		public int DayOfYear
		{
			get 
			{
				if (IsEmpty) 
				{ 
					throw new NullReferenceException("Date is empty."); 
				}

				return this._date.DayOfYear;
			}
		}

		public int Hour
		{
			get 
			{
				if (IsEmpty) 
				{ 
					throw new NullReferenceException("Date is empty."); 
				}

				return this._date.Hour;
			}
		}

		public int Millisecond
		{
			get 
			{
				if (IsEmpty) 
				{ 
					throw new NullReferenceException("Date is empty."); 
				}

				return this._date.Millisecond;
			}
		}

		public int Minute
		{
			get 
			{
				if (IsEmpty) 
				{ 
					throw new NullReferenceException("Date is empty."); 
				}

				return this._date.Minute;
			}
		}

		public int Month
		{
			get 
			{
				if (IsEmpty) 
				{ 
					throw new NullReferenceException("Date is empty."); 
				}

				return this._date.Month;
			}
		}

		public static SmartDate Now
		{
			// Now, Today and UtcNow build a new instance from the system clock on each access.
			get { return new SmartDate( DateTime.Now ); }
		}

		public int Second
		{
			get 
			{
				if (IsEmpty) 
				{ 
					throw new NullReferenceException("Date is empty."); 
				}

				return this._date.Second;
			}
		}

		public long Ticks
		{
			get 
			{
				if (IsEmpty) 
				{ 
					throw new NullReferenceException("Date is empty."); 
				}

				return this._date.Ticks;
			}
		}

		public TimeSpan TimeOfDay
		{
			get 
			{
				if (IsEmpty) 
				{ 
					throw new NullReferenceException("Date is empty."); 
				}

				return this._date.TimeOfDay;
			}
		}

		public static SmartDate Today
		{
			get { return new SmartDate(DateTime.Today); }
		}

		public static SmartDate UtcNow
		{
			get { return new SmartDate(DateTime.UtcNow); }
		}

		public int Year
		{
			get 
			{
				if (IsEmpty) 
				{ 
					throw new NullReferenceException("Date is empty."); 
				}

				return this._date.Year;
			}
		}
		
		/// <summary>
		/// The AddX methods reject empty dates, unlike Add, Subtract and the + and - operators,
		/// which pass them through. DateTime's own range checks still apply to the result.
		/// </summary>
		public SmartDate AddDays( double value )
		{
			if( IsEmpty )
			{
				throw new NullReferenceException( "Date is empty." );
			}
			
			return new SmartDate( this._date.AddDays( value ) );
		}

		public SmartDate AddHours( double value )
		{
			if( IsEmpty )
			{
				throw new NullReferenceException( "Date is empty." );
			}

			return new SmartDate( this._date.AddHours( value ) );
		}

		public SmartDate AddMilliseconds( double value )
		{
			if( IsEmpty )
			{
				throw new NullReferenceException( "Date is empty." );
			}

			return new SmartDate( this._date.AddMilliseconds( value ) );
		}

		public SmartDate AddMinutes( double value )
		{
			if( IsEmpty )
			{
				throw new NullReferenceException( "Date is empty." );
			}

			return new SmartDate( this._date.AddMinutes( value ) );
		}

		public SmartDate AddMonths( int months )
		{
			if( IsEmpty )
			{
				throw new NullReferenceException( "Date is empty." );
			}

			return new SmartDate( this._date.AddMonths( months ) );
		}

		public SmartDate AddSeconds( double value )
		{
			if( IsEmpty )
			{
				throw new NullReferenceException( "Date is empty." );
			}

			return new SmartDate( this._date.AddSeconds( value ) );
		}

		public SmartDate AddTicks( long ticks )
		{
			if( IsEmpty )
			{
				throw new NullReferenceException( "Date is empty." );
			}

			return new SmartDate( this._date.AddTicks( ticks ) );
		}

		public SmartDate AddYears( int years )
		{
			if( IsEmpty )
			{
				throw new NullReferenceException( "Date is empty." );
			}

			return new SmartDate( this._date.AddYears( years ) );
		}

		public static int DaysInMonth( int year, int month )
		{
			return DateTime.DaysInMonth( year, month );
		}

		public static bool IsLeapYear( int year )
		{
			return DateTime.IsLeapYear( year );
		}

		public static SmartDate Parse( string s )
		{
			// The Parse methods bypass StringToDate, so ".", "-" and "+" are not recognised here;
			// a parsed DateTime.MinValue still yields an empty instance.
			return new SmartDate( DateTime.Parse( s ) );
		}

		public static SmartDate Parse( string s, IFormatProvider provider )
		{
			return new SmartDate( DateTime.Parse( s, provider ) );
		}

		public static SmartDate Parse( string s, IFormatProvider provider, DateTimeStyles styles )
		{
			return new SmartDate( DateTime.Parse( s, provider, styles ) );
		}

		public static SmartDate ParseExact( string s, string format, IFormatProvider provider )
		{
			return new SmartDate( DateTime.ParseExact( s, format, provider ) );
		}

		public static SmartDate ParseExact( string s, string format, IFormatProvider provider, DateTimeStyles styles )
		{
			return new SmartDate( DateTime.ParseExact( s, format, provider, styles ) );
		}

		public static SmartDate ParseExact( string s, string[] formats, IFormatProvider provider, DateTimeStyles styles )
		{
			return new SmartDate( DateTime.ParseExact( s, formats, provider, styles ) );
		}

		public SmartDate ToLocalTime()
		{
			// The time-zone conversions throw on an empty date rather than convert
			// DateTime.MinValue.
			if (IsEmpty) 
			{ 
				throw new NullReferenceException("Date is empty."); 
			}

			return new SmartDate( this._date.ToLocalTime() );
		}

		public string ToLongDateString()
		{
			// These string helpers return string.Empty for an empty date, matching Text, instead
			// of throwing like the component accessors.
			return IsEmpty ?
				string.Empty :
				this._date.ToLongDateString();
		}

		public string ToLongTimeString()
		{
			return IsEmpty ?
				string.Empty :
				this._date.ToLongTimeString();
		}

		public string ToShortDateString()
		{
			return IsEmpty ?
				string.Empty :
				this._date.ToShortDateString();
		}

		public string ToShortTimeString()
		{
			return IsEmpty ?
				string.Empty :
				this._date.ToShortTimeString();
		}

		public SmartDate ToUniversalTime()
		{
			if (IsEmpty) 
			{ 
				throw new NullReferenceException("Date is empty."); 
			}

			return new SmartDate( this._date.ToUniversalTime() );
		}

		#endregion // DateTime wrappers
	}

}
