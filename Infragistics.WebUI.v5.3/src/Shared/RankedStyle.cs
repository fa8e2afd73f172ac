using System;

namespace Infragistics.WebUI.Shared
{
	/// <summary>
	/// Helper class to replace the computed css class name of a given style with an alias computed by
	/// <see cref="StyleClassFactory"/> and be able to overwrite it at a later time without adding
	/// redundant styles
	/// </summary>
	internal sealed class RankedStyle : IComparable
	{
		#region instance variables

		private string cssClass;

		private int precedence;

		private Style style;
		#endregion // instance variables

		#region constructors

		/// <summary>
		/// constructor
		/// </summary>
		internal RankedStyle(Style managedStyle, string generatedClassName)
			: this(managedStyle, generatedClassName, (int)Priority.NORMAL) {}

		/// <summary>
		/// constructor
		/// </summary>
		internal RankedStyle(Style managedStyle, string generatedClassName, int priority)
		{
			style	= managedStyle;
			// A null class name is stored as empty, so GetHashCode and CompareTo never dereference
			// null.
			cssClass	= (generatedClassName == null) ? string.Empty : generatedClassName;
			precedence	= priority;
		}
		#endregion // constructors

		#region properties

		internal string CssClass
		{
			get{ return cssClass; }
		}

		/// <summary>
		/// precedence is an int value which has been predefined as 
		/// a closed set of named priorities
		/// <para></para>
		/// the higher the value the more targeted this style is (should override 
		/// styles of a lower priority
		/// </summary>
		internal int Precedence
		{
			get{ return precedence; }
		}

		internal Style Style
		{
			get{ return style; }
		}
		#endregion // properties

		#region overrides


		public override int GetHashCode()
		{
            // unchecked lets the XOR stay correct under overflow checking; equal instances have
            // equal class names and precedence, so they hash the same.
            return unchecked(cssClass.GetHashCode() ^ precedence);
		}


		public override bool Equals(object other)
		{
			bool equal		= false;
			RankedStyle rs	= other as RankedStyle;
			if (rs != null)
			{
				equal		= rs.cssClass == cssClass && rs.precedence == precedence;
			}
			return equal;
		}


		/// <summary>
		/// native CompareTo implemenation which allows instances of this type to be used
		/// in System.Collections.SortedList for sorting cssClasses by priority
		/// <para></para>
		/// note assumption: no two instances of <see cref="Style"/> will ever pick the same
		/// priority AND produce the same cssClass
		/// </summary>
		public int CompareTo(object other)
		{
			// A non-RankedStyle argument compares as less than, and it does not throw.
			int result		= -1;
			RankedStyle rs	= other as RankedStyle;
			if (rs != null)
			{
				if(rs.precedence == precedence)
				{
					// An ordinal tie-break is not used: string.CompareTo is culture sensitive, so
					// the order of same-precedence styles can depend on the current culture.
					result	= cssClass.CompareTo(rs.cssClass);
				}
				else
				{
					// Higher precedence sorts after lower, so in a SortedList the most targeted
					// styles come last.
					result	= rs.precedence < precedence ? 1 : -1;
				}
			}
			return result;
		}
		#endregion

		#region general purpose 'contract' classes

		/// <summary>
		/// contains various levels of priority for use in comparing
		/// styles
		/// </summary>
		public class Priority
		{
			internal static readonly int MAXIMUM	= Int32.MaxValue;

			/// <summary>
			/// Each level is about halfway between its neighbours, which leaves room for custom
			/// ranks; for example ELEVATED is 1073741823.
			/// </summary>
			internal static readonly int ELEVATED	= MAXIMUM/2;

			internal static readonly int NORMAL		= 0;

			internal static readonly int REDUCED	= Int32.MinValue/2;

			internal static readonly int MINIMUM	= Int32.MinValue;
		}
		#endregion
	}
}
