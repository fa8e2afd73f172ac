/*
 * Turns a string of exactly one character straight into that char. Empty strings, longer strings
 * and non-strings go to CharConverter's own conversion.
 */
using System.ComponentModel;
using System.Globalization;

namespace Infragistics.Win.UltraWinMaskedEdit
{
	public class CharTypeConverter : CharConverter
	{
		public CharTypeConverter()
		{
		}

		public override object ConvertFrom(System.ComponentModel.ITypeDescriptorContext context, System.Globalization.CultureInfo culture, object value)
		{
			if ( value is string ) 
			{
				string ret  = (string)value;
				if ( ret.Length == 1 ) return ret[0];
			}
			return base.ConvertFrom(context, culture, value);
		}
	}
}
