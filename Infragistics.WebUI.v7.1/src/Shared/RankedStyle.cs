using System; 
using System.Runtime.CompilerServices;
using System.Web.UI;
using System.Web.UI.WebControls;

namespace Infragistics.WebUI.Shared 
{
	/// <summary>
	/// Class that enacpsulates applied style information. Used to rank the order in which styles are applied
	/// because .NET does not respect the precedence (code, nested inheritance order that styles are added 
	/// are then applied (basically code order wins out) which doesn't satisfy the need that must be adherent
	/// with patterns supported in Theme support...
	/// <list type="bullet">
	/// <item><description>De-facto properties</description></item>
	/// <item><description>Setter-style properties (custom attribute mapping via [Styles], for example)</description></item>
	/// <item><description>Set-element instance properties -  (skinned/theme'ed)</description></item>
	/// </list>
	/// This approach uses ranking similar to (without having to manage a reimplementation of) a 'shadow DOM'
	/// </summary>

	internal sealed class RankedStyle : IComparable
	{
		/// <summary>
		/// constructs a new RankedStyle context
		/// </summary>
		/// <param name="managedStyle">Any managed style which has been applied</param>
		/// <param name="generatedClassName">The name of the class that has been applied or will be applied if this object is used to manage style applications and generation</param>
		internal RankedStyle(Style managedStyle, string generatedClassName) : 
			this(managedStyle, generatedClassName, RankedStyle.Priority.NORMAL)
		{
		}


		/// <summary>
		/// constructs a new RankedStyle context
		/// </summary>
		/// <param name="managedStyle">Any managed style which has been applied</param>
		/// <param name="generatedClassName">The name of the class that has been applied or will be applied if this object is used to manage style applications and generation</param>
		/// <param name="priority">The priority (higher wins) this style applies with</param>
		internal RankedStyle(Style managedStyle, string generatedClassName, Int32 priority)
		{
			this.style = managedStyle;
			// Null class names become empty so CompareTo, Equals and GetHashCode can call members
			// on cssClass without checks.
			this.cssClass = (generatedClassName == null ? string.Empty : generatedClassName);
			this.precedence = priority;
		}

		/// <summary>
		/// Returns the style for the CssCalss
		/// </summary>
		internal string CssClass
		{
			get { return this.cssClass; }
		}

		/// <summary>
		/// Returns the precedence / priority
		/// </summary>
		internal Int32 Precedence
		{
			get { return this.precedence; }
		}

		/// <summary>
		/// Returns the Style modelled after the CssClass & Precedence 
		/// </summary>
		internal Style Style
		{
			get { return this.style; }
		}

		/// <summary>
		/// hash code function 
		/// </summary>
		/// <returns>ranked to match equality rules based on name as a string</returns>
		public override int GetHashCode()
		{
			// Matches Equals, which uses the same two fields.
			return cssClass.GetHashCode() ^precedence;
		}

		/// <summary>
		/// tests equality with given object of this type
		/// </summary>
		/// <param name="other">to nully or RankedStyle</param>
		/// <returns>does a shallow comparison based on the content of the CssClass and Precedence</returns>
		public override bool Equals(object other)
		{
			bool equal = false;
			RankedStyle styleTest = other as RankedStyle;
			if (null != styleTest)
			{
				equal = styleTest.cssClass == this.cssClass && styleTest.precedence == this.precedence;
			}
			return equal;
		}


		#region IComparable Members

        /// <summary>
        /// Can sort because defines priorty, else ranks by the cssClass
        /// </summary>
        /// <param name="other">to be casted to RankedStyle</param>
        /// <returns>-1, or value of string.compareTo or 1</returns>
		public int CompareTo(object other)
		{
			// Any non-RankedStyle, including null, sorts after this instance.
			int result = -1;
			RankedStyle styleTest = other as RankedStyle;
			if (null != styleTest)
			{
				if (styleTest.precedence == this.precedence)
				{
					// At equal precedence the order comes from culture-sensitive string comparison
					// of class names.
					result = this.cssClass.CompareTo(styleTest.cssClass);
				}
				else
				{
					// Compares rather than subtracts because MAXIMUM minus MINIMUM would overflow
					// Int32 and flip the sign.
					result = (styleTest.precedence < this.precedence) ? 1 : -1;
				}
			}
			return result;
		}

		#endregion

		/// <summary>
		/// Defines priorities used when applying styles which have the opportunity to be immutably / transparently redefined
		/// i.e. NuTab2 -> NuTab -> Web (default impl.)
		/// </summary>
		public class Priority
		{
			/// <summary>
			/// Highest priority that can be associated w/ RankStyles
			/// </summary>
			internal static readonly Int32 MAXIMUM = Int32.MaxValue;
			/// <summary>
			/// Second Highest Priority
			/// </summary>
			internal static readonly Int32 ELEVATED = MAXIMUM/2;
			/// <summary>
			/// Normal Priority given to base / main / typical Style applications
			/// </summary>
			internal static readonly Int32 NORMAL = 0;
			/// <summary>
			/// Reduced Priority or SubClasses
			/// </summary>
			internal static readonly Int32 REDUCED = Int32.MinValue/2;
			/// <summary>
			/// Lowest priority that can be associated w/ RankStyles
			/// </summary>
			internal static readonly Int32 MINIMUM = Int32.MinValue;
		}

		#region PrivateMembers

		private string  cssClass;
		private Int32 precedence;
		private Style style;
		#endregion
	}
}
