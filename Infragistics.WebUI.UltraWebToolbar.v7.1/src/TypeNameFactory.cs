/*
 * Turns a toolbar item type into a short string for view state, and turns such a string back into
 * a new instance. Six known item types collapse to a marker character followed by their table
 * number. Any other type collapses to its assembly-qualified name, with common substrings replaced
 * by single symbol characters from xlat. Expand reverses either form, loads the type, and builds
 * it through its public parameterless constructor.
 */
namespace Infragistics.WebUI.UltraWebToolbar
{
	using System;
	using System.Text;
	using System.Reflection;
	using System.Runtime.Serialization;

	#region TypeNameFactory Class
	internal class TypeNameFactory
	{
		// b/w compatible expression evaluator,
		// partial, item may evaluate itself otherwise

		protected readonly string [][] xlat = 
			new string[][]{
				new string[2] { "Infragistics.WebUI.",	"↻" },
				new string[2] { "UltraWeb",				"↼" },
				new string[2] { "WebNavBar.",			"↽" },
				new string[2] { "NavButton",			"↾" },
				new string[2] { "Button",				"↿" },
				new string[2] { "Web",					"⇀" },	// should precede Web* remaps
				new string[2] { "PublicKeyToken",		"⇁" },
				new string[2] { ", ",					"⇂" },
				new string[2] { "Version=",				"⇃" },
				new string[2] { "Culture=neutral",		"⇄" },
				new string[2] { "Culture=",				"⇅" },
				new string[2] { "7dd5c3163f2cd0cb",		"⇆" },	// must follow PublicKeyToken and Culture remaps
			};

		protected struct LocalType
		{
			public int		typeNo;
			public Type		typeRef;

			public LocalType(int tn, Type tr) 
			{
				typeNo = tn;
				typeRef = tr;
			}
		}
		
		/// <summary>
		/// Each typeNo equals the entry's position in the array, which Expand(int) relies on when
		/// it indexes the array directly.
		/// </summary>
		protected readonly LocalType[] locals =
			new LocalType[]{
				new LocalType( 0, typeof(Infragistics.WebUI.UltraWebToolbar.TBTextBox)		),
				new LocalType( 1, typeof(Infragistics.WebUI.UltraWebToolbar.TBSeparator)	),
				new LocalType( 2, typeof(Infragistics.WebUI.UltraWebToolbar.TBLabel)		),
				new LocalType( 3, typeof(Infragistics.WebUI.UltraWebToolbar.TBCustom)		),
				new LocalType( 4, typeof(Infragistics.WebUI.UltraWebToolbar.TBButtonGroup)	),
				new LocalType( 5, typeof(Infragistics.WebUI.UltraWebToolbar.TBarButton)		)
			};

		protected Type Expand(int localType) { return locals[localType].typeRef; }

		/// <summary>
		/// The bool only tells this overload apart from the public Expand(string). Symbols are
		/// turned back into text in table order.
		/// </summary>
		protected string Expand(string foreignType, bool unused)
		{
			StringBuilder sb = new StringBuilder(foreignType);

			for (int i = 0, OKX = xlat.Length; i < OKX; ++i)
			{
				sb.Replace( xlat[i][1], xlat[i][0] );
			}
			
			return sb.ToString();
		}

		protected string Collapse(System.Type type, bool isLocal)
		{
			if (isLocal)
			{
				// A linear scan; a type not in the table gives null, so the public Collapse falls
				// back to the name form.
				for (int i = 0, OKX = locals.Length; i < OKX; ++i)
				{
					if (locals[i].typeRef == type)
						return "↺" + locals[i].typeNo.ToString();
				}
			}
			else
			{
				StringBuilder sb = new StringBuilder(type.AssemblyQualifiedName);

				for (int i = 0, OKX = xlat.Length; i < OKX; ++i)
				{
					// Replacement runs top to bottom, so the more specific entries come first; for
					// example, "Culture=neutral" becomes one symbol before the shorter "Culture="
					// entry could split it.
					sb.Replace( xlat[i][0], xlat[i][1] );
				}

				return sb.ToString();
			}

			return null;
		}

		public string Collapse(System.Type typeToVS)
		{
			string r = Collapse(typeToVS, true);

			return r ?? Collapse(typeToVS, false);
		}

		public object Expand(string vsToType)
		{
			Type ty = null;
			object o = null;
			ConstructorInfo co = null;

			if (vsToType[0] == '↺')
			{
				// Only the one character after the marker is read; for example, "↺3" gives 3 and
				// thus TBCustom, which covers the table's numbers 0 to 5.
				ty = Expand(vsToType[1]-'0');
			}
			else
			{
				string foreignName = Expand(vsToType, false);

				// Type.GetType returns null for an unknown name, and the method then returns null
				// instead of throwing.
				ty = System.Type.GetType(foreignName);
			}

            if (ty != null)
            {
                // A type without a public parameterless constructor also gives null.
                co = ty.GetConstructor(System.Type.EmptyTypes);
                if (co != null)
                {
					try
					{
						o = co.Invoke(new object[] { });
					}
					catch(System.NullReferenceException ex)
					{
						throw new SerializationException(string.Format(SR.GetString("LE_NoPublicDefaultCtor"),
							ty.FullName), ex);
					}
					catch(System.Reflection.TargetInvocationException ex)
					{
						// An exception thrown inside the constructor is rethrown on its own rather
						// than wrapped in the reflection exception.
						throw ex.InnerException;
					}
					catch(System.MemberAccessException ex)					
					{
						throw (ex);						
					}
                }
            }
            return o;
		}
	}
	#endregion
}
