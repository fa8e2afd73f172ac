using System;
using System.Collections;
using System.ComponentModel;

namespace Infragistics.Win
{
	/// <summary>
	/// Wrapper class that implements ICustomTypeDescriptor to modify the TypeDescriptor functionality.
	/// This class can be used to filter/modify the properties of an object.
	/// </summary>
	public class PresetObjectWrapper : ICustomTypeDescriptor
	{
		private bool includeLookProperties = true;
		private bool includeBehaviorProperties = true;
		private bool includeOtherProperties = true;
		private object objectToWrap = null;
		private readonly bool isPresetProvider = true;
		private readonly bool includeAllProperties = true;


		/// <summary>
		/// Constructor that creates an instance of this class.
		/// </summary>
		/// <param name="objectToWrap">Object being wrapped by this instance.</param>
		/// <param name="includeLookProperties">Set to include/exclude look property preset.</param>
		/// <param name="includeBehaviorProperties">Set to include/exclude behavior property preset.</param>
		/// <param name="includeOtherProperties">Set to include/exclude non-preset properties.</param>		
		public PresetObjectWrapper( ISupportPresets objectToWrap,
			bool includeLookProperties, bool includeBehaviorProperties, bool includeOtherProperties )
		{
			this.objectToWrap = objectToWrap;
			this.includeBehaviorProperties = includeBehaviorProperties;
			this.includeLookProperties = includeLookProperties;
			this.includeOtherProperties = includeOtherProperties;
			this.includeAllProperties = includeBehaviorProperties && includeLookProperties && includeOtherProperties;

			// This will force the TypeDescriptor to go get the new GetProperties
			// data.
			TypeDescriptor.Refresh( this.objectToWrap );
		}

		private static bool IsInList( string value, string[] list )
		{
			if ( null == list || 0 == list.Length )
				return false;
			foreach ( string item in list )
				if ( value == item )
					return true;
			return false;
		}

		private PropertyDescriptorCollection GetFilteredProperties( PropertyDescriptorCollection allProperties, Attribute[] attributes )
		{
			ISupportPresets psp = (ISupportPresets)this.objectToWrap;
			// gather the appearance properties
			string[] appProps = psp.GetPresetProperties( PresetType.Appearance );
			// gather the behavior properties.
			string[] behProps = psp.GetPresetProperties( PresetType.Behavior );

			// based on above properties and include flags, we then iterate thru all the properties
			// and add all properties that need to be browsed to an array list.
			ArrayList filteredProperties = new ArrayList( allProperties.Count );

			foreach( PropertyDescriptor pd in allProperties )
			{
				bool isAppProperty = IsInList( pd.Name, appProps );
				bool isBehProperty = IsInList( pd.Name, behProps );
				// should we add the property?
				bool shouldAdd = ( 
					( this.includeBehaviorProperties && isBehProperty ) || 
					( this.includeLookProperties && isAppProperty )  ||
					( !isBehProperty && !isAppProperty && this.includeOtherProperties ) );

				
				if ( shouldAdd )
				{   // we are going to add a wrapped up version of the item.
					PresetFilterPropertyDescriptor filteredProp = new PresetFilterPropertyDescriptor( pd, attributes,
						this.includeLookProperties, this.includeBehaviorProperties, this.includeOtherProperties );

					// Since we always return an ISupportPreset subproperty as a PresetObjectWrapper, we need to 
					// check to see if the subproperty is a preset object, and if it is, the object may need to 
					// be filtered itself - so check to see if the wrapper is still needed.
					if (typeof(ISupportPresets).IsAssignableFrom(pd.PropertyType))
					{
						PresetObjectWrapper subWrapper = filteredProp.GetValue(this.objectToWrap) as PresetObjectWrapper;
						if (subWrapper != null)
						{
							PropertyDescriptorCollection subProperties = ((ICustomTypeDescriptor)subWrapper).GetProperties(attributes);
							if (subProperties == null || subProperties.Count <= 0)
								continue;
						}
					}

					filteredProperties.Add( filteredProp );
				}
			}
			
			// trim the filteredProperties to the size needed.
			filteredProperties.TrimToSize();
			// now return the array of properties
			PropertyDescriptorCollection properties =  new PropertyDescriptorCollection
				((PropertyDescriptor[])filteredProperties.ToArray( typeof( PropertyDescriptor ) ) );
			return properties;
		}

		#region ICustomTypeDescriptor Members
		string ICustomTypeDescriptor.GetClassName()
		{
			return TypeDescriptor.GetClassName( this.objectToWrap, true );
		}

		AttributeCollection ICustomTypeDescriptor.GetAttributes()
		{
			return TypeDescriptor.GetAttributes( this.objectToWrap, true );
		}

		string ICustomTypeDescriptor.GetComponentName()
		{
			return TypeDescriptor.GetComponentName( this.objectToWrap, true );
		}

		TypeConverter ICustomTypeDescriptor.GetConverter()
		{
			return TypeDescriptor.GetConverter( this.objectToWrap, true );
		}

		EventDescriptor ICustomTypeDescriptor.GetDefaultEvent()
		{
			return TypeDescriptor.GetDefaultEvent( this.objectToWrap, true );
		}

		PropertyDescriptor ICustomTypeDescriptor.GetDefaultProperty()
		{
			if ( includeAllProperties || false == this.isPresetProvider )
				return TypeDescriptor.GetDefaultProperty( this.objectToWrap, true );
			else
				return null;
		}

		object ICustomTypeDescriptor.GetEditor( Type editorBaseType )
		{
			return TypeDescriptor.GetEditor( this.objectToWrap, editorBaseType, true );
		}

		EventDescriptorCollection ICustomTypeDescriptor.GetEvents( Attribute[] attributes )
		{
			return TypeDescriptor.GetEvents( this.objectToWrap, attributes, true );
		}

		EventDescriptorCollection ICustomTypeDescriptor.GetEvents()
		{
			return TypeDescriptor.GetEvents( this.objectToWrap, true );
		}

		object ICustomTypeDescriptor.GetPropertyOwner( PropertyDescriptor pd )
		{
			return this.objectToWrap;
		}

		PropertyDescriptorCollection ICustomTypeDescriptor.GetProperties( Attribute[] attributes )
		{
			PropertyDescriptorCollection allProperties = TypeDescriptor.GetProperties( this.objectToWrap, attributes, true );

			return this.includeAllProperties ?
				allProperties :
				this.GetFilteredProperties( allProperties, attributes );

		}

		PropertyDescriptorCollection ICustomTypeDescriptor.GetProperties()
		{
			return ( (ICustomTypeDescriptor)this ).GetProperties( null );
		}
		#endregion ICustomTypeDescriptor Members

		/// <summary>
		/// Returns the object wrapped by this instance.
		/// </summary>
		public object UnderlyingObject
		{
			get
			{
				return this.objectToWrap;
			}
		}

		/// <summary>
		///  Returns a string value that describes the class represented by this instance.
		/// </summary>
		public override string ToString()
		{
			if ( null != this.objectToWrap )
				return objectToWrap.ToString();
			return string.Empty;
		}
	}

	internal class PresetFilterPropertyDescriptor : PropertyDescriptor
	{
		private PropertyDescriptor baseProperty;
		private bool includeLookProperties = true;
		private bool includeBehaviorProperties = true;
		private bool includeOtherProperties = true;

		public PresetFilterPropertyDescriptor( PropertyDescriptor baseProperty, Attribute[] attributes, 
			bool includeLookProperties, bool includeBehaviorProperties, bool includeOtherProperties ) : 
			base( baseProperty.Name, attributes )
		{
			this.baseProperty = baseProperty;
			this.includeBehaviorProperties = includeBehaviorProperties;
			this.includeLookProperties = includeLookProperties;
			this.includeOtherProperties = includeOtherProperties;
		}

		public override void AddValueChanged(object component, EventHandler handler)
		{
			this.baseProperty.AddValueChanged(component, handler);
		}

		public override bool CanResetValue(object component)
		{
			return this.baseProperty.CanResetValue(component);
		}

		public override bool Equals(object obj)
		{
			if ( obj is PresetFilterPropertyDescriptor )
				return base.Equals( obj );
			else
				return this.baseProperty.Equals( obj );
		}

		public override PropertyDescriptorCollection GetChildProperties(object instance, Attribute[] filter)
		{
			return this.baseProperty.GetChildProperties(instance, filter);
		}

		public override object GetEditor(Type editorBaseType)
		{
			return this.baseProperty.GetEditor(editorBaseType);
		}

		public override int GetHashCode()
		{
			return this.baseProperty.GetHashCode();
		}

		public override object GetValue(object component)
		{
			object value = this.baseProperty.GetValue(component);

			// if we have a subobject that supports presets we need to filter that one as well
			if ( value is ISupportPresets )
				value = new PresetObjectWrapper( value as ISupportPresets, 
					includeLookProperties, includeBehaviorProperties, includeOtherProperties );

			return value;
		}

		public override void RemoveValueChanged(object component, EventHandler handler)
		{
			this.baseProperty.RemoveValueChanged(component, handler);
		}

		public override void ResetValue(object component)
		{
			this.baseProperty.ResetValue(component);
		}

		public override void SetValue(object component, object value)
		{
			if ( value is PresetObjectWrapper )
			{
				PresetObjectWrapper presetVal = value as PresetObjectWrapper;
				this.baseProperty.SetValue(component, presetVal.UnderlyingObject );
			}
			else
				this.baseProperty.SetValue(component, value);
		}

		public override bool ShouldSerializeValue(object component)
		{
			return this.baseProperty.ShouldSerializeValue( component );
		}

		public override Type ComponentType
		{
			get
			{
				return this.baseProperty.ComponentType;
			}
		}

		public override TypeConverter Converter
		{
			get
			{
				return this.baseProperty.Converter;
			}
		}

		public override bool IsLocalizable
		{
			get
			{
				return this.baseProperty.IsLocalizable;
			}
		}

		public override bool IsReadOnly
		{
			get
			{
				return this.baseProperty.IsReadOnly;
			}
		}

		public override Type PropertyType
		{
			get
			{
				return this.baseProperty.PropertyType;
			}
		}


		public override AttributeCollection Attributes
		{
			get
			{
				return baseProperty.Attributes;
			}
		}

		public override string Category
		{
			get
			{
				return baseProperty.Category;
			}
		}
		
		public override string Description
		{
			get
			{
				return baseProperty.Description;
			}
		}

		public override bool DesignTimeOnly
		{
			get
			{
				return baseProperty.DesignTimeOnly;
			}
		}
		
		public override string DisplayName
		{
			get
			{
				return baseProperty.DisplayName;
			}
		}
		
		public override bool IsBrowsable
		{
			get
			{
				return baseProperty.IsBrowsable;
			}
		}

		/// <summary>
		///  Returns a string value that describes the class represented by this instance.
		/// </summary>
		public override string ToString()
		{
			return this.baseProperty.ToString();
		}
	}
}
