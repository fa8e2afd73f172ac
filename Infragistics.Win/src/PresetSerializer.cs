using System;
using System.ComponentModel;
using System.Drawing;
using System.Reflection;
using System.IO;
using System.Runtime.Serialization;
using System.Runtime.Serialization.Formatters;
using System.Runtime.Serialization.Formatters.Binary;
using System.Runtime.Serialization.Formatters.Soap;
using System.Xml.Serialization;
using Microsoft.Win32;

using Infragistics.Shared;
using Infragistics.Shared.Serialization;
using Infragistics.Win.Serialization;

namespace Infragistics.Win 
{
	/// <summary>
	/// Used for restoring/saving appearances, tools, etc. for supporting objects.
	/// </summary>
	public class PresetSerializer 
	{
		private ObjectStreamer presetStreamer = null;

		#region Constructor

		/// <summary>
		/// Private constructor so one cannot use this class without a source.
		/// </summary>
		/// <param name="target">The source object to copy from.</param>
		/// <param name="presetType"> Type of preset property e.g. Appearance, Behavior.</param>
		private PresetSerializer( ISupportPresets target, PresetType presetType )
		{
			this.presetStreamer = GetPresetData( target, presetType );
		}

		/// <summary>
		/// Private constructor so one cannot use this class without a source.
		/// </summary>
		/// <param name="streamer">The source object to copy from.</param>
		private PresetSerializer( ObjectStreamer streamer )
		{
			this.presetStreamer = streamer;
		}

		#endregion Constructor

		#region Properties

		/// <summary>
		/// Returns the object type of the target
		/// </summary>
		public string TargetTypeName
		{
			get
			{
				return (string)this.presetStreamer.GetValue( "TargetTypeName" );
			}
		}

		/// <summary>
		/// Returns the preset type saved
		/// </summary>
		public PresetType PresetType
		{
			get
			{
				return (PresetType)Utils.ConvertEnum( this.presetStreamer.GetValue( "PresetType" ), PresetType.All );
			}
		}

		/// <summary>
		/// Returns the name of the preset
		/// </summary>
		public string PresetName
		{
			get 
			{ 
				return (string)this.presetStreamer.GetValue( "PresetName" );
			}
			set 
			{
				if ( value != (string)this.presetStreamer.GetValue( "PresetName" ) )
					this.presetStreamer.Dictionary[ "PresetName" ] = value;
			}
		}

		/// <summary>
		/// Returns the description of the preset
		/// </summary>
		public string PresetDescription
		{
			get 
			{ 
				return (string)this.presetStreamer.GetValue( "PresetDescription" );
			}
			set 
			{
				if ( value != (string)this.presetStreamer.GetValue( "PresetDescription" ) )
					this.presetStreamer.Dictionary[ "PresetDescription" ] = value;
			}
		}
		#endregion Properties

		#region SaveAs Methods

		/// <summary>
		/// Saves the properties of the supporting object as a binary preset to the specified stream. 
		/// The properties, the values of which can saved, is the list of properties specified by the target object 
		/// via the GetPresetProperties method.
		/// </summary>
		/// <param name="stream">System.IO.Stream where the bindary information will be saved.</param>
		/// <param name="target">An object supporting presets </param>
		public void SaveAsBinary( System.IO.Stream stream, ISupportPresets target )
		{
			SaveHelper( GetPresetData( target, this.PresetType, this.PresetName, this.PresetDescription ), stream, true );
		}

        /// <summary>
        /// Convenience method that saves the properties of the supporting object as a binary preset to the specified file. 
        /// A file is created if it does not exist. The properties, the values of which can saved, is the list of properties 
        /// specified by the target object via the GetPresetProperties method.
        /// </summary>
        /// <param name="filename">Name of file where the preset will be saved.</param>
        /// <param name="target">An object supporting presets</param>
        public void SaveAsBinary( string filename, ISupportPresets target )
		{
			FileStream stream = new FileStream( filename, FileMode.Create, FileAccess.Write );
			try 
			{
				SaveHelper( GetPresetData( target, this.PresetType, this.PresetName, this.PresetDescription ), stream, true );
			}
			finally 
			{
				stream.Close();
			}
		}

		/// <summary>
		/// Saves the properties of the supporting object as an xml preset to the specified stream. The properties, 
		/// the values of which can saved, is the list of properties specified by the target object via the GetPresetProperties method.
		/// </summary>
		/// <param name="stream">Stream where the xml preset will be saved</param>
		/// <param name="target">An object supporting presets</param>
		public void SaveAsXml( System.IO.Stream stream, ISupportPresets target )
		{
			SaveHelper( GetPresetData( target, this.PresetType, this.PresetName, this.PresetDescription ), stream, false );
		}

        /// <summary>
        /// Convenience method that saves the properties of the supporting object as an xml preset to the specified file. 
        /// A file is created if it does not exist. The properties, the values of which can saved, is the list of 
        /// properties specified by the target object via the GetPresetProperties method.
        /// </summary>
        /// <param name="filename">Name of file where preset will be saved.</param>
		/// <param name="target">An object supporting presets</param>
        public void SaveAsXml( string filename, ISupportPresets target )
		{
			FileStream stream = new FileStream( filename, FileMode.Create, FileAccess.Write );
			try 
			{
				SaveHelper( GetPresetData( target, this.PresetType, this.PresetName, this.PresetDescription ), stream, false );
			}
			finally 
			{
				stream.Close();
			}
		}

		#endregion SaveAs Methods

		#region Apply Method

		private void Apply(ISupportPresets target, ObjectStreamer presetStreamer, bool clear)
		{
			if ( clear )
				ClearPresets( target, this.PresetType );
			ApplyHelper( target, presetStreamer, clear );
	
		}

		private void ApplyHelper( ISupportPresets target, ObjectStreamer presetStreamer, bool clear )
		{
			// Let's make sure the properties are available.
			target.GetPresetProperties( this.PresetType );
			PropertyDescriptorCollection collection = TypeDescriptor.GetProperties( target );
			foreach ( object k in presetStreamer.Dictionary.Keys )
			{
				string n = k as string;
				PropertyDescriptor prop = collection[ n ];
				if ( prop != null )
				{
					object val = presetStreamer.GetValue( prop.Name );
					if ( val is ObjectStreamer )
					{
						ApplyHelper( (ISupportPresets)prop.GetValue( target ), (ObjectStreamer)val, clear );
					}
					else
					{
						// try to convert the values if necessary
						if ( prop.PropertyType == typeof( System.Drawing.Font ) )
						{
							FontConverter fConverter = new FontConverter();
							val = fConverter.ConvertFromInvariantString( (string)val );
						}
						// clone reference values.
						if ( val is ICloneable && val is string == false && prop.PropertyType.IsValueType == false )
							val = ( (ICloneable)val).Clone();
						if ( !prop.IsReadOnly )
						{
							val = Utils.ConvertValue( val, prop.PropertyType );
							prop.SetValue( target, val );
						}
					}
				}
			}			
		}

		/// <summary>
		/// Applies the properties of this PresetSerializer to the specified target.
		/// </summary>
		/// <param name="target">An object supporting presets</param>
		/// <param name="clear">True to reset the target's preset properties before applying.</param>
		public void Apply( ISupportPresets target, bool clear )
		{
			if ( target.GetPresetTargetTypeName() != this.TargetTypeName )
				throw new ArgumentException( SR.GetString("LE_ArgumentException_186", this.TargetTypeName ), "target" );
			else
				this.Apply( target, this.presetStreamer, clear );
		}

		/// <summary>
		/// Applies the properties of this PresetSerializer to the specified target.
		/// </summary>
		/// <param name="target">The target object that to receive the preset.</param>
		/// <exception cref="System.ArgumentException">target is not the type equivalent of GetPresetTargetTypeName, or:  target is null.</exception>
		public void Apply( ISupportPresets target )
		{
			this.Apply( target, true );
		}
		#endregion Apply Method

		#region "Static Methods"

		/// <summary>
		/// Convenience method to retrieve appearance, behavior and other properties that support the presets. 
		/// These include the properties that can be saved and loaded independently for programmatically 
		/// recreating the object from serialized presets. 
		/// </summary>
		/// <param name="source">The ISupportPresets source</param>
		/// <param name="presetType"> Type of preset property e.g. Appearance, Behavior.</param>
		public static PresetSerializer FromObject( ISupportPresets source, PresetType presetType )
		{
			return new PresetSerializer( source, presetType );
		}


		/// <summary>
		/// Convenience method to restore appearance, behavior and other properties of an object by 
		/// deserializing binary data in the specified stream to restore an object and its dependent 
		/// properties. 
		/// </summary>
		/// <param name="stream">Stream containing the serialized data for recreating the ISupportPresets object.</param>
		/// <returns>Newly created preset</returns>
		public static PresetSerializer FromBinary( System.IO.Stream stream )
		{
			return new PresetSerializer( PresetSerializer.LoadHelper( stream, true ) );
		}

		/// <summary>
		/// Convenience method to restore appearance, behavior and other properties of an object by 
		/// deserializing binary data in the specified file to restore an object and its dependent properties. 
		/// Depending on the method that is used to save the data, these might include all properties of an object 
		/// that can be serialized, without regard as to whether or not they have been changed from their 
		/// design-time settings.
		/// </summary>		
		/// <param name="filename">The fully-qualified path and name of the file containing the appearance, behavior 
		/// and other properties serialized as binary to restore.</param>
		///	<returns>Newly created preset</returns>
		public static PresetSerializer FromBinary( string filename )
		{
			System.IO.FileStream stream = new System.IO.FileStream( filename, FileMode.Open, FileAccess.Read );
			try 
			{
				return new PresetSerializer( PresetSerializer.LoadHelper( stream, true ) );
			}
			finally 
			{
				stream.Close();
			}
		}

		/// <summary>
		/// Convenience method to restore appearance, behavior and other properties of an object by 
		/// deserializing xml formatted data in the specified stream to restore an object and its dependent 
		/// properties. 
		/// </summary>
		/// <param name="stream">System.IO.Stream containing the xml data to restore.</param>
		///	<returns>Newly created preset</returns>
		public static PresetSerializer FromXml( System.IO.Stream stream )
		{
			return new PresetSerializer( PresetSerializer.LoadHelper( stream, false ) );
		}

		/// <summary>
		/// Convenience method to restore appearance, behavior and other properties of an object by 
		/// deserializing xml formatted data in the specified file to restore an object and its dependent 
		/// properties. 
		/// </summary>		
		/// <param name="filename">The fully-qualified path and name of the xml file containing the appearance, 
		/// behavior and other properties to restore.</param>
		///	<returns>Newly created preset</returns>
		public static PresetSerializer FromXml( string filename )
		{
			System.IO.FileStream stream = new System.IO.FileStream( filename, FileMode.Open, FileAccess.Read );
			try 
			{
				return new PresetSerializer( PresetSerializer.LoadHelper( stream, false ) );
			}
			finally 
			{
				stream.Close();
			}
		}

		/// <summary>
		/// Used to reset a supporting object's properties to their default value. This method will reset all preset properties
		/// except for the PresetProperties, unless, of course you've overridden the ShouldSerializeXXXXX method to account for 
		/// this.
		/// </summary>
		/// <param name="target">ISupportPresets object who's properties are to be cleared.</param>
		public static void ClearPresets( ISupportPresets target )
		{
			PresetSerializer.ClearPresets( target, PresetType.All );
		}

		/// <summary>
		/// Used to reset a supporting object's properties to their default value, based on the PresetType of the properties. 
		/// </summary>
		/// <param name="target">An object supporting presets</param>
		///	<param name="presetType">The properties corresponding to the PresetType are to be cleared. 
		/// Only a single PresetType may be specified.</param>		
		public static void ClearPresets( ISupportPresets target, PresetType presetType )
		{
			// get the set of properties which we support via the PresetProperties.
			string[] props = target.GetPresetProperties( presetType );
			PropertyDescriptorCollection allProperties = TypeDescriptor.GetProperties( target );
			// now reset the values for those properties found in the above set.
			foreach ( string p in props )
			{
				PropertyDescriptor prop = allProperties[ p ];
				if ( prop != null )
				{
					ISupportPresets supportsPresets = prop.GetValue( target ) as ISupportPresets;

					if ( prop != null && supportsPresets == null )
						prop.ResetValue( target );
					if ( supportsPresets != null )
						PresetSerializer.ClearPresets( supportsPresets, presetType );

				}
			}			
		}

		#endregion "Static Methods"

		#region Private helpers

		private static void SaveHelper( ObjectStreamer streamer, System.IO.Stream stream, bool saveAsBinary )
		{
			if ( saveAsBinary )
			{
				BinaryFormatter formatter = new BinaryFormatter( null, new StreamingContext( StreamingContextStates.Persistence ) );
				formatter.AssemblyFormat = FormatterAssemblyStyle.Simple;
				try 
				{
					formatter.Serialize( stream, streamer );
				}
				catch ( Exception exc )
				{
					throw new ApplicationException( SR.GetString("LE_V2_Exception_43"), exc );
				}
			}
			else
			{
				SoapFormatter sFmt = new SoapFormatter( null, new StreamingContext( StreamingContextStates.Persistence ) );
				sFmt.AssemblyFormat = FormatterAssemblyStyle.Simple;
				try 
				{
					sFmt.Serialize( stream, streamer );
				}
				catch ( Exception exc )
				{
					throw new ApplicationException( SR.GetString("LE_V2_Exception_43"), exc );
				}
			}
		}

		private static ObjectStreamer LoadHelper( System.IO.Stream stream, bool loadAsBinary )
		{
			ObjectStreamer val = null;
			IFormatter formatter = null;

			try 
			{
				if ( loadAsBinary )
				{
					BinaryFormatter f = new BinaryFormatter();
					f.AssemblyFormat = FormatterAssemblyStyle.Simple;
					formatter = f;
				}
				else
				{
					SoapFormatter f  = new SoapFormatter();
					f.AssemblyFormat = FormatterAssemblyStyle.Simple;
					formatter = f;;
				}

				formatter.Binder = new Infragistics.Win.Serialization.Binder();
				try 
				{
					val = formatter.Deserialize( stream ) as ObjectStreamer;
				}
				catch {}
				return val;
			}
			finally 
			{
			}
		}

		/// <summary>
		/// Returns an ObjectStreamer 
		/// </summary>
		///	<param name="target">An object supporting presets</param>
		/// <param name="presetType"> Type of preset property e.g. Appearance, Behavior.</param>
		/// <param name="presetName">The name of the preset</param>
		/// <param name="presetDescription">The description of the preset</param>
		/// <returns>An ObjectStreamer containing the targets appearance, behavior, etc.</returns>
		private static ObjectStreamer GetPresetData( ISupportPresets target, PresetType presetType, string presetName, string presetDescription )
		{
			ObjectStreamer pTarget = new ObjectStreamer();
			pTarget.Dictionary.Add( "PresetName", presetName );
			pTarget.Dictionary.Add( "PresetDescription", presetDescription );
			pTarget.Dictionary.Add( "TargetTypeName", target.GetPresetTargetTypeName() );
			pTarget.Dictionary.Add( "PresetType", presetType );

			// get the set of properties which we wish to add to the dictionary.
			string[] props = target.GetPresetProperties( presetType );
			PropertyDescriptorCollection allProperties = TypeDescriptor.GetProperties( target );
			// now add the values for those properties found in the above set.
			foreach ( string p in props )
			{
				if ( ! pTarget.Dictionary.Contains( p ) )
				{
					PropertyDescriptor prop = allProperties[ p ];
					if ( prop != null && prop.ShouldSerializeValue( target ) )
					{
						object val = prop.GetValue( target );
						if ( val is ISupportPresets )
						{
							ObjectStreamer pChildTarget = PresetSerializer.GetPresetData( (ISupportPresets)val, presetType );
							pTarget.Dictionary.Add( prop.Name, pChildTarget );
						}
						else if ( val is LinkedAppearance )
						{
							LinkedAppearance linkedApp = (LinkedAppearance)val;
							Appearance linkedClone = (Appearance)linkedApp.RootAppearance.Clone();											
							pTarget.Dictionary.Add( prop.Name, linkedClone );
						}
						else
						{
							if ( val is System.Drawing.Font )
							{
								FontConverter fConverter = new FontConverter();
								val = fConverter.ConvertToInvariantString((System.Drawing.Font)val);
							}

							pTarget.Dictionary.Add( prop.Name, val );
						}
					}
				}
			}
			return pTarget;
		}

		/// <summary>
		/// Returns an ObjectStreamer 
		/// </summary>
		///	<param name="target">An object supporting presets</param>
		/// <param name="presetType"> Type of preset property e.g. Appearance, Behavior.</param>
		/// <returns>An ObjectStreamer containing the targets appearance, behavior, etc.</returns>
		private static ObjectStreamer GetPresetData( ISupportPresets target, PresetType presetType )
		{
			return PresetSerializer.GetPresetData( target, presetType, null, null );
		}
		#endregion Private helpers
	}
}
