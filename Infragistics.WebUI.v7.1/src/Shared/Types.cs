using System; 
using System.ComponentModel; 
using System.ComponentModel.Design.Serialization; 
using System.Collections; 
using System.Globalization; 
using System.Reflection; 

namespace Infragistics.WebUI.Shared 
{
	/// <summary>
	/// Converts primitive data types. 
	/// </summary>
	public sealed class PrimitiveTypeConverter : TypeConverter
	{
		/// <summary>
		/// Changes the type of the specified object.
		/// </summary>
		/// <param name="value">Specifies the value to convert. </param>
		/// <param name="destinationType">The type to which to convert the value. </param>
		/// <param name="culture">The CultureInfo to use. </param>
		/// <returns>
		/// The converted value. 
		/// </returns>
		public object ConvertValue( object value, Type destinationType, CultureInfo culture )
		{ 
			//throw an exception if the destination type is null
			if( destinationType == null )
			{
				throw new ArgumentNullException( string.Format( SR.GetString( "LE_ArgumentNullException" ), "destinationType" ) ); 
			} 

			// return if value is null, again.. this should happen much earlier
			if( value == null )
			{
				// A null value converts to null for any destination type.
				return null; 
			} 

			// GET TYPE OF VALUE 
			Type valueType = value.GetType(); 

			// return if the input value is already assignable to the destinationTypeIN 
			if( (valueType == destinationType) || valueType.IsSubclassOf(destinationType) ) 
			{
				// Only exact types and subclasses pass through unchanged; values assignable only
				// through an interface go on to conversion.
				return value; 
			} 

			// use current culture by default 
			if( culture == null ) 
			{
				culture = CultureInfo.CurrentCulture; 
			} 

			//if the source type is convertible and destination type is a primitive
			// then use IConvertible to convert
				if (value is IConvertible && (destinationType.IsPrimitive || destinationType == typeof(string)|| destinationType == typeof(DateTime)))
				{
					// note that we are using the destination type 
					// cast expression is actually ignored for trivial primitives
					return Convert.ChangeType(value,destinationType, culture);   

				}
            
				// When neither converter supports the pair, the original value is returned
				// unconverted rather than throwing.
				TypeConverter converter = TypeDescriptor.GetConverter(destinationType) ;
			
				// lets try to invert
				if (!converter.CanConvertFrom(valueType))
				{

					// lets try to convert ???
					TypeConverter valueConverter = TypeDescriptor.GetConverter(valueType );
					if (valueConverter.CanConvertTo(destinationType))
					{
						return valueConverter.ConvertTo(null, culture, value, destinationType );
					}
					else
					{
						// we are just returning the orginial value for booleans
						return value;
					}
				}
				// A null culture was already replaced with CurrentCulture, so parsing follows the
				// thread culture, e.g. "1,5" reads as 1.5 under de-DE.
				return converter.ConvertFrom(null, culture, value);  
        
		}

		/// <summary>
		/// Determines if this converter can convert an object in the given source type to the native type of the converter. 
		/// </summary>
		/// <param name="context">An ITypeDescriptorContext that specifies context for this converter. </param>
		/// <param name="sourceType">A Type that specifies source type. </param>
		/// <returns>
		/// true if the converter can perform the requested operation. false if it cannot. 
		/// </returns>
		public override bool CanConvertFrom(ITypeDescriptorContext context, Type sourceType)
		{
			// just incase, happens elsewhere
			if (sourceType==typeof(string))
				return true;

			return base.CanConvertFrom (context, sourceType);
		}

		/// <summary>
		/// Determines if this converter can convert the native type to the given type. 
		/// </summary>
		/// <param name="context">An ITypeDescriptorContext that specifies context for this converter. </param>
		/// <param name="destinationType">A Type that specifies destination type. </param>
		/// <returns>
		/// true if the converter can perform the requested operation. false if it cannot. 
		/// </returns>
		public override bool CanConvertTo( ITypeDescriptorContext context, Type destinationType )
		{ 
			// Support conversion from native to string
			if (destinationType == typeof(string))
				return true; 

			// Support conversion from native to instance descriptor
			if (destinationType == typeof(InstanceDescriptor))
				return true; 

			// No additional conversions supported. 
			return base.CanConvertTo (context, destinationType); 
		}

		/// <summary>
		/// Converts the given value to the native type of the converter. 
		/// </summary>
		/// <param name="context">An ITypeDescriptorContext that specifies context for this converter. </param>
		/// <param name="culture">The CultureInfo to use. </param>
		/// <param name="value">Specifies the value to convert. </param>
		/// <returns>
		/// An object that represents the converted value. 
		/// </returns>
		public override object ConvertFrom( ITypeDescriptorContext context, CultureInfo culture, object value )
		{ 
			// Without a property context there is no target type, so the value is returned as is.
			if( context == null || context.Instance == null || context.PropertyDescriptor == null ) 
			{
				return value; 
			} 

			// Retrieve current native property value. 
			object nativeValue = context.PropertyDescriptor.GetValue( context.Instance ); 

			// Convert the value back to match the default type of the value
			if( nativeValue == null )
			{
				if( value == null )
				{
					return value; 
				}

				// The property has a null value assigned. This is possible for the nullable properties.
				// An empty input string gives back the null value, any other string is returned as it is.
				if( value is string )
				{
					// For a property that is currently null, an empty string keeps it null and any
					// other string is stored unconverted.
					if( ((string) value).Length < 1 )
						return nativeValue;
					return value;
				}
			}

			//exit if value is DBNull
			if( nativeValue == DBNull.Value )
			{
				// A DBNull property keeps DBNull for any input except null.
				if( (value == null) || (value == DBNull.Value) ) 
				{
					return value; 
				} 
				return nativeValue;
			}

			// An empty string gives the default value of the property's type
			if (value is string && ((string) value).Length < 1)
			{
				// An empty string resets to the type's default from PrimitiveTypeDefault, e.g. 0
				// for an Int32 property; types missing from its table give null.
				return new Infragistics.WebUI.Shared.PrimitiveTypeDefault(nativeValue.GetType()).Value;
			}
			
            object convertedValue;
            
			// A conversion failure such as "abc" for an Int32 keeps the current property value
			// instead of throwing.
			try
			{
				convertedValue = this.ConvertValue(value, nativeValue.GetType(), culture);
			}
			catch
			{
				convertedValue = nativeValue; // put this back
			}
            
			return convertedValue;

		}
		/// <summary>
		/// Converts the given value object to the specified type using the specified context and culture information.
		/// </summary>
		/// <param name="context">An ITypeDescriptorContext that specifies context for this converter. </param>
		/// <param name="culture">The CultureInfo to use. </param>
		/// <param name="value">Specifies the value to convert. </param>
		/// <param name="destinationType">A Type that represents the type to which you want to convert. </param>
		/// <returns>
		/// The converted value. 
		/// </returns>
		public override object ConvertTo( ITypeDescriptorContext context, CultureInfo culture, object value, System.Type destinationType )
		{ 
			// throw exception if the destination type is null
			if( destinationType == null )
			{
				throw new ArgumentNullException( string.Format( SR.GetString( "LE_ArgumentNullException" ), "destinationType" ) ); 
			} 

			// Support conversion from native to string
			if( destinationType == typeof(string) ) 
			{
				if( value == null )
				{
					return string.Empty;
				}
                
				if( value == null || value == DBNull.Value )
				{
					return SR.GetString( "DBNullLiteral" );
				}

				object convertedValue;
				try
				{
					convertedValue = this.ConvertValue(value, destinationType, culture);
				}
				catch
				{
					// If conversion to string throws, ToString on the value is used as the
					// fallback.
					convertedValue = value.ToString();
				}
                
				return convertedValue;  
                
			} 


			// Support conversion from native to instance descriptor
			if( destinationType == typeof(InstanceDescriptor) )
			{
				// The designer serializes the value as a call to the string(char[]) constructor on
				// its ToString text.
				ConstructorInfo ctor = typeof( string ).GetConstructor( new Type[] { typeof( char[] ) } );
				string source = value.ToString();
				return new InstanceDescriptor( ctor, new object[] { source.ToCharArray() } );
			} 

			// Use base implementation for default behavior. 
			return base.ConvertTo( context, culture, value, destinationType );
		}
    
	}

    /// <summary>
	/// This struct holds default values for Primitive types
	/// </summary>
    public struct PrimitiveTypeDefault
    {
        private object mValue;
        private Type mType;

        /// <summary>
        /// Fills the lookup once per AppDomain; PrimitiveTypeDefault looks up only the exact types
        /// listed here.
        /// </summary>
        static PrimitiveTypeDefault()
        {
            if (gHash == null)
            {
                gHash = new Hashtable();

                gHash.Add(typeof(System.DBNull), System.DBNull.Value);
                gHash.Add(typeof(System.Int16), (short)0);
                gHash.Add(typeof(System.Int32), 0);
                gHash.Add(typeof(System.Int64), 0L);
                gHash.Add(typeof(System.UInt16), (ushort)0);
                gHash.Add(typeof(System.UInt32), 0U);
                gHash.Add(typeof(System.UInt64), 0UL);
                gHash.Add(typeof(System.Boolean), false);
                gHash.Add(typeof(System.Byte), (byte)0);
                gHash.Add(typeof(System.SByte), (sbyte)0);
                // Char defaults to 'a' here, not '\0'.
                gHash.Add(typeof(System.Char), 'a');
                gHash.Add(typeof(System.Decimal), new decimal());
                gHash.Add(typeof(System.Double), 0.0);
                gHash.Add(typeof(System.Single), (float)0);
                gHash.Add(typeof(System.String), System.String.Empty);
            }
        }

        private static Hashtable gHash;


        /// <summary>
        /// Creates a new PrimitiveTypeDefault struct
        /// </summary>
        /// <param name="type">Type</param>
        public PrimitiveTypeDefault(Type type)
        {
            // An unlisted type yields a null Value but still records the type.
            mValue = gHash[type];
            mType = type;
        }

        /// <summary>
        /// Gets the Default Value
        /// </summary>
        public object Value
        {
            get
            {
                return mValue;
            }
        }

        /// <summary>
        /// Gets the Type
        /// </summary>
        public Type Type
        {
            get
            {
                return mType;
            }
        }

        /// <summary>
        /// Equals
        /// </summary>
        /// <param name="obj">the object to compare</param>
        /// <returns>true if the types are the same, false otherwise</returns>
        public override bool Equals(object obj)
        {
            if (obj is PrimitiveTypeDefault)
            {
                // Equality uses only the type, never the stored value.
                return ((PrimitiveTypeDefault)obj).Type == this.Type;
            }
            return false;
        }

        /// <summary>
        /// Gets the HashCode
        /// </summary>
        /// <returns>the hashcode</returns>
        public override int GetHashCode()
        {
            if (this.mType != null)
            {
                return this.mType.GetHashCode();
            }
            return 0;
        }
    }
}
