using System;
using System.Reflection;

using Infragistics.Shared.Serialization;
using Infragistics.Win;

namespace Infragistics.Win.Serialization
{
	/// <summary>
	/// This class maps the types in classes to their actual types.
	/// It is to be used when version tolerant serialization is used in advanced situations.
	/// </summary>
	/// <seealso cref="Infragistics.Shared.Serialization.Binder"/>
	/// <seealso cref="Infragistics.Shared.Serialization.VersionTolerantFormatter"/>
	public class Binder : Infragistics.Shared.Serialization.Binder
	{
        /// <summary>
        /// Finds the actual type from the assembly name and type name
        /// </summary>
        /// <param name="assemblyName">The current assembly name as read from the stream</param>
        /// <param name="typeName">The current type name as read from the stream</param>
        /// <returns>The type</returns>
        /// <remarks> Types from this library are looked up in the current assembly, so that data
        /// written by an older version is redirected to the current version. If the type cannot be
        /// found there, or belongs to another assembly, the base binder resolves it.
        /// </remarks>
		public override Type BindToType	(string assemblyName, string typeName)
		{
            // Don't redirect types from other assemblies...just find the type
            // and return it
            if (assemblyName == null  || 
                !assemblyName.StartsWith("Infragistics.Win"))
                return base.BindToType (assemblyName, typeName);

			// Names starting with the library prefix are pointed at the loaded assembly, so data
			// saved by another version finds the current types.
			Type t = null;
			try
			{
                // The loaded assembly's full name is used so the lookup hits the version in
                // memory.
                assemblyName = typeof(Infragistics.Win.Appearance).Assembly.FullName;
			}
			catch 
			{
				// If the full name cannot be read, the plain assembly name is used instead.
				assemblyName = AssemblyRef.BinderAssemblyName;
			}

			// Keep the format of the name passed to GetType generic (type name followed
			// by the assembly name); more specific formats have been seen to resolve
			// to different Type instances for the same full type name.
			//
			t = Type.GetType(typeName+", "+assemblyName);

			// If the redirected lookup fails, the base binder tries again with the redirected
			// assembly name.
			if (t == null)
			{
				// if we failed to get the type, try to find the type
				// in the current assembly.
				//
				return base.BindToType (assemblyName, typeName);
			}
			else
			{
				// otherwise directly return the type. This could be different from the passed in
				// assembly name on purpose if we redirected the assembly name.
				//
				return t;
			}
		}
	}
}
