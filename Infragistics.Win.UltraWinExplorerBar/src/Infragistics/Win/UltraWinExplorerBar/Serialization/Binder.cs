using System;

using Infragistics.Shared;

namespace Infragistics.Win.UltraWinExplorerBar.Serialization
{
	/// <summary>
	/// Maps serialized explorer bar types to the types of the currently loaded assembly.
	/// </summary>
	public class Binder : Infragistics.Win.Serialization.Binder
	{
		/// <summary>
		/// Maps a stream of serialized data to a <see cref="System.Type"/> object.
		/// </summary>
		/// <param name="assemblyName">Name of the assembly.</param>
		/// <param name="typeName">Name of the type.</param>
		/// <returns>The type of the object the formatter creates a new instance of.</returns>
		/// <remarks>
		/// <p class="body">The formatter uses <b>BindToType</b> to map assembly and type names 
		/// for the objects being deserialized.</p>
		/// </remarks>
		public override Type BindToType(string assemblyName, string typeName)
		{

			// Only names from the explorer bar library are redirected; everything else, including
			// a null name, goes to the base binder unchanged.
			if (assemblyName == null || !assemblyName.StartsWith("Infragistics.Win.UltraWinExplorerBar") )
				return base.BindToType(assemblyName, typeName);

			Type type = null;

            try
            {
                // Uses the loaded assembly's full name so data saved by another build binds to the
                // current one.
                assemblyName = typeof(UltraExplorerBar).Assembly.FullName;
            }
            catch(System.Security.SecurityException)
            {
                // Falls back to the fixed name when security rules block reading the assembly
                // name.
                assemblyName = AssemblyRef.BinderAssemblyName;
            }

			type = Type.GetType(string.Format("{0}, {1}", typeName, assemblyName));

			// The base binder gets the rewritten assembly name, not the stored one.
			if (type == null)
				return base.BindToType(assemblyName, typeName);

			return type;
		}
	}
}
