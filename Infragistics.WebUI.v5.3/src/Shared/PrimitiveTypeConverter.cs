using System;
using System.Collections;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.ComponentModel.Design.Serialization;
using System.Globalization;
using System.Reflection;

namespace Infragistics.WebUI.Shared
{
	/// <summary>
	/// Summary description for PrimitiveTypeConverter.
	/// </summary>
	public sealed class PrimitiveTypeConverter : TypeConverter
	{
		/// <summary>
		/// Convert the value into a specified destinationType by using the 
		/// full power of .NET type conversion.
		/// </summary>
		/// <param name="value">Value to convert</param>
		/// <param name="destinationType">Conversion destination type</param>
		/// <param name="culture">Culture setting</param>
		/// <returns>Converted object</returns>
		public object ConvertValue(object value, Type destinationType, CultureInfo culture)
		{
			// The argument text comes from a localized resource string with the parameter name
			// filled in.
			if (destinationType == null)
				throw new ArgumentNullException(string.Format(SR.GetString("LE_ArgumentNullException"), "destinationType"));

			// First if value is null - return null
			if( value == null )
				return null;

			// Then take the actual type of the value - we won't rely on the
			// passed type as most of the time it will be the System.Object
			Type sourceType		= value.GetType();

			// If the source and destination type are the same - return the value - no conversion required
			if(sourceType == destinationType || sourceType.IsSubclassOf(destinationType))
				return value;

			// Check culture becuase the passed value for it could be null
			if(culture == null)
				culture = CultureInfo.CurrentCulture;

			// Check to see if the value supports the IConvertible interface
			if(value is IConvertible)
			{
				// If the destination type is one of the primitive types or String or DateTime types
				// Use the standard System.Convert's method
				// System.Convert class supports all .NET primitive types and
				// the conversion they can have
				if(destinationType.IsPrimitive || destinationType == typeof(string) || destinationType == typeof(DateTime))
					return Convert.ChangeType(value, destinationType, culture);
			}

			// The destination's converter is tried first, and the source's converter is used only
			// when the destination's converter cannot read the source type.
			TypeConverter convFrom = TypeDescriptor.GetConverter(destinationType);

			
			// If the destination type doesn't support the source type using
			// conversion from the destination type's TypeConverter
			if(!convFrom.CanConvertFrom(sourceType))
			{
				TypeConverter convTo = TypeDescriptor.GetConverter(sourceType);

                    
				// If the source type supports conversion to the destination type
				// use that conversion as fallback
				if(convTo.CanConvertTo(destinationType))
					return convTo.ConvertTo(null, culture, value, destinationType);
				
				// If both the destination can't convert the source type and
				// the source doesn't support conversion to the destination type
				// return the passed value - no conversion
				return value;
			}

			// Now return the converted value back to the property
			return convFrom.ConvertFrom(null, culture, value);
		}

		/// <summary>
		/// See <see cref="TypeConverter.CanConvertFrom"/>
		/// </summary>
		/// <param name="context">See <see cref="TypeConverter.CanConvertFrom"/></param>
		/// <param name="sourceType">See <see cref="TypeConverter.CanConvertFrom"/></param>
		/// <returns>See <see cref="TypeConverter.CanConvertFrom"/></returns>
		public override bool CanConvertFrom(ITypeDescriptorContext context, Type sourceType) 
    {
      // Strings are always accepted because ConvertFrom converts them to the type of the
      // property's current value.
      if (sourceType == typeof(string))
        return true;

      return base.CanConvertFrom(context, sourceType);
		}
		
		/// <summary>
		/// See <see cref="TypeConverter.CanConvertTo"/>
		/// </summary>
		/// <param name="context">See <see cref="TypeConverter.CanConvertTo"/></param>
		/// <param name="destinationType">See <see cref="TypeConverter.CanConvertTo"/></param>
		/// <returns>See <see cref="TypeConverter.CanConvertTo"/></returns>
		public override bool CanConvertTo(ITypeDescriptorContext context, Type destinationType) 
		{
			// Just in case - that type converter won't be asked to convert to 
			// anything else except strings
			if (destinationType == typeof(string))
				return true;

			// As TypeCoderer could generate the code
			// We are going to accomplish that
			if (destinationType == typeof(InstanceDescriptor))
				return true;

			return base.CanConvertTo(context, destinationType);
		}
		
		/// <summary>
		/// See <see cref="TypeConverter.ConvertFrom"/>
		/// </summary>
		/// <param name="context">See <see cref="TypeConverter.ConvertFrom"/></param>
		/// <param name="culture">See <see cref="TypeConverter.ConvertFrom"/></param>
		/// <param name="value">See <see cref="TypeConverter.ConvertFrom"/></param>
		/// <returns>See <see cref="TypeConverter.ConvertFrom"/></returns>
		public override object ConvertFrom(ITypeDescriptorContext context, CultureInfo culture, object value) 
		{			
			// Bail out!
			if(context == null || context.Instance == null || context.PropertyDescriptor == null)
				return value;
			
			// Get original value and its type
			object original = context.PropertyDescriptor.GetValue(context.Instance);
			// With a null original there is no type to convert to: an empty string gives null
			// back, and any other string is kept as typed.
			if (null == original)
			{
				if (null == value)
					return value;

				if (value is string)
				{
					// Get default value if the string is empty (property is saved inline and needs resetting)
					if(((string)value).Length < 1)
						return original;

					return value;
				}
			}
			
			// A DBNull property only accepts null or DBNull; anything else keeps DBNull.
			if(original == DBNull.Value)
			{
				if(value == null || value == DBNull.Value)
					return value;

				return original;
			}

			// Reset the value is the string passed is empty
			if(value is String && ((String)value).Length < 1)
				return new PrimitiveTypeDefault(original.GetType()).Value;

			// Convert the value to the original type from string
			// If nasty errors occured reset the value to the original beacuse the value could be 
			// lost for ever
			object converted;

			try
			{
				converted = ConvertValue(value, original.GetType(), culture);
			}
			catch
			{
				// Any conversion failure keeps the property's current value instead of losing it.
				converted = original;
			}

			return converted;
		}
		
		/// <summary>
		/// See <see cref="TypeConverter.ConvertTo"/>
		/// </summary>
		/// <param name="context">See <see cref="TypeConverter.ConvertTo"/></param>
		/// <param name="culture">See <see cref="TypeConverter.ConvertTo"/></param>
		/// <param name="value">See <see cref="TypeConverter.ConvertTo"/></param>
		/// <param name="destinationType">See <see cref="TypeConverter.ConvertTo"/></param>
		/// <returns>See <see cref="TypeConverter.ConvertTo"/></returns>
		public override object ConvertTo( ITypeDescriptorContext context, CultureInfo culture, object value, Type destinationType) 
		{
			if (destinationType == null)
				throw new ArgumentNullException(string.Format(SR.GetString("LE_ArgumentNullException"), "destinationType"));
		
			// Convert the value to the string no matter if it exists in the
			// destination culture - we don't bother ourselves with that as the 
			// user will be able to modify the resulting string in VS .NET itself
			if (destinationType == typeof(string))
			{
				// Null shows as an empty string, so the DBNull check below only ever matches
				// DBNull.Value.
				if( value == null )
					return string.Empty;

				if(value == null || value == DBNull.Value)
				{
					// DBNull shows as the localized literal taken from the resources.
					return SR.GetString("DBNullLiteral");
				}
				

				// Attempt to convert to a string using the ConvertValue method
				object converted;

				try
				{
					converted = ConvertValue(value, destinationType, culture);
				}
				catch
				{
					// If conversion fails, the value's own ToString is used, so string output
					// never throws here.
					converted = value.ToString();
				}

				return converted;
			}
				
			// Conver the value to the instance descriptor - allow it as ComponenCoder is using only
			// that interface to get insight 
			if (destinationType == typeof(InstanceDescriptor)) 
			{
				// Both constructor and its arguments are derived from
				// the string
				ConstructorInfo ci = typeof(string).GetConstructor( new Type[]{typeof(char[])});
				string sourceString = value.ToString();
				
				return new InstanceDescriptor(ci, new object[]{ sourceString.ToCharArray()});
			}


      return base.ConvertTo(context, culture, value, destinationType);
    }
	}


	/// <summary>
	/// Returns defaul primitive value related to passed type. 
	/// </summary>
	public struct PrimitiveTypeDefault
	{
		// Default value read from the hash szed below
		private object mValue;
		// System type
		private Type mType;
		
		// Syste type to value hash (faster implementation that looking for them in the global assembly cache)
		private static Hashtable gHash;
		
		/// <summary>
		/// Initialize static hash table
		/// </summary>
		static PrimitiveTypeDefault()
		{
			// A static constructor runs once, so this null check is always true.
			if(gHash == null)
			{
				gHash = new Hashtable();
				gHash.Add(typeof(System.DBNull), DBNull.Value);
				gHash.Add(typeof(System.Int16), (Int16)0);
				gHash.Add(typeof(System.Int32), (Int32)0);
				gHash.Add(typeof(System.Int64), (Int64)0);
				gHash.Add(typeof(System.UInt16), (UInt16)0);
				gHash.Add(typeof(System.UInt32), (UInt32)0);
				gHash.Add(typeof(System.UInt64), (UInt64)0);
				gHash.Add(typeof(System.Boolean), false);
				gHash.Add(typeof(System.Byte), (Byte)0);
				gHash.Add(typeof(System.SByte), (SByte)0);
				// The default char is 'a', not '\0'.
				gHash.Add(typeof(System.Char), 'a');
				gHash.Add(typeof(System.Decimal), (Decimal)0);
				gHash.Add(typeof(System.Double), (Double)0);
				gHash.Add(typeof(System.Single), (Single)0);
				gHash.Add(typeof(System.String), string.Empty);
			}
		}

		/// <summary>
		/// Initialize the structure
		/// </summary>
		public PrimitiveTypeDefault(Type type)
		{
			// Fetch the default value from the hash based on the type
			mValue		= gHash[type];
			mType		= type;
		}

		/// <summary>
		/// Accesor to the default value
		/// </summary>
		public object Value
		{
			get
			{
				return mValue;
			}
		}

		/// <summary>
		/// Accessor to the type
		/// </summary>
		public Type Type
		{
			get
			{
				return mType;
			}
		}
		#region Overrides of Structure methods

		/// <summary>
		/// See <see cref="object.Equals"/>
		/// </summary>
		/// <param name="obj">See <see cref="object.Equals"/></param>
		/// <returns>See <see cref="object.Equals"/></returns>
		public override bool Equals(object obj)
		{			
			// Equality and hash code look only at the type, never at the stored value.
			if( obj is PrimitiveTypeDefault )
				return ((PrimitiveTypeDefault)obj).Type == Type;

			return false;
		}

		/// <summary>
		/// See <see cref="object.GetHashCode"/>
		/// </summary>
		/// <returns>See <see cref="object.GetHashCode"/></returns>
		public override int GetHashCode()
		{
			if( mType != null )
				return mType.GetHashCode();

			return 0;
		}

		#endregion
	}
}
