using System;

namespace Infragistics.Win.UltraWinTree.Serialization
{
	/// <summary>
	/// Maps types of this assembly, serialized by any version of it, to the version that is loaded.
	/// </summary>
	public class Binder : Infragistics.Win.Serialization.Binder
	{
		public Binder()
		{
		}

		public override Type BindToType( string assemblyName, string typeName )
		{
			// Only names from this product family are redirected. Null names and other assemblies
			// go to the base binder unchanged.
			if ( assemblyName == null || !assemblyName.StartsWith( "Infragistics.Win.UltraWinTree" ) )
				return base.BindToType( assemblyName, typeName );

			Type type = null;

			try
			{
				// Whatever version wrote the stream, the type is looked up in the assembly
				// actually loaded, so older saved layouts resolve to current types.
				assemblyName = typeof( UltraTree ).Assembly.FullName;
			}
			catch
			{
				assemblyName = AssemblyRef.BinderAssemblyName;
			}

			type = Type.GetType( string.Format( "{0}, {1}", typeName, assemblyName ) );

			// If the type is not found there, the base binder receives the rewritten assembly
			// name, not the one from the stream.
			if ( type == null )
				return base.BindToType( assemblyName, typeName );

			return type;
		}
	}
}
