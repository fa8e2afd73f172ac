/*
 * Lets designers edit Tag as text and serialize it to code: text comes in unchanged, any value
 * goes out through ToString, and for code generation the value becomes a call to the String
 * constructor that takes a char array.
 */
namespace Infragistics.WebUI.UltraWebToolbar
{   using System;
	using System.ComponentModel;
    using System.Globalization;            
    using System.Reflection;
    using System.ComponentModel.Design;
    using System.ComponentModel.Design.Serialization;
    using System.Runtime.Remoting;

	/// <summary>
	/// TagConverter Class
	/// </summary>
	[EditorBrowsable( EditorBrowsableState.Never )]
	public class TagConverter : TypeConverter
	{			
		#region Public\Friendly Methods

		
		public override bool CanConvertFrom(
			ITypeDescriptorContext	context,
			Type					sourceType)
		{
			// Strings are accepted directly; other source types fall back to the base converter.
			if( sourceType == typeof(string) )
			{
				return true;
			}

			return base.CanConvertFrom(context, sourceType);
        }
 
		

		public override object ConvertFrom(
			ITypeDescriptorContext	context, 
			CultureInfo				culture, 
			object					value)
		{	
			// A string is returned as it is, so a Tag typed in a designer stays a string.
			if(value != null && value is string)
				return value;
			return base.ConvertFrom(context, culture, value);
		}


		public override object ConvertTo(
			ITypeDescriptorContext	context,
			CultureInfo				culture,
			object					value,
			Type					destinationType)
		{			
			// A null value shows as an empty string rather than being passed to the base
			// converter.
			if( destinationType == typeof(string) )
			{
				if(value != null)
					return value.ToString();
				else
					return "";
			}

			if( destinationType == typeof(InstanceDescriptor) )
			{
                // The descriptor rebuilds the value as new String(char[]) from its ToString text,
                // so any Tag is serialized as a string.
                ConstructorInfo ci = typeof(String).GetConstructor(new Type[] { typeof(char[]) });
				string items = value.ToString();
                return new InstanceDescriptor(ci, new Object[] { items.ToCharArray() });
			}

			return base.ConvertTo(context, culture, value, destinationType);
		}


		public override bool CanConvertTo( 
			ITypeDescriptorContext	context, 
			Type					destinationType ) 
		{
			// Reporting support for InstanceDescriptor allows the designer serializer to call
			// ConvertTo with that type.
			if( destinationType == typeof(InstanceDescriptor) )
			{
				return true;
			}

			return base.CanConvertTo(context, destinationType);
		}

		#endregion //Public\Friendly Methods
	}
	

}
