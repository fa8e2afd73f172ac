/*
 * Describes one styling role of a style set: its name, a numeric BaseRoleName, a CSS selector, a
 * priority and whether it is supported, which starts as true.
 */
using System;

namespace Infragistics.WebUI.Shared.AppStyling
{
	/// <summary>
	/// Holds role specific information for a StyleSet
	/// </summary>
	[Serializable]
	public sealed class RoleInfo
	{
		#region Members
	
		private string   roleName;
		private int		 baseRoleName;
		private int		 priority;
		private string   selector;
		private bool	 supported = true;

		internal RoleInfo( string roleName, int baseRoleName, string selector, int priority)
		{
			RoleName		= roleName;
			BaseRoleName	= baseRoleName;
			this.selector   = selector;
			Priority		= priority;
		}

		public string RoleName
		{ 
			get { return roleName; }			
			set { roleName = value; }
		}
		public int BaseRoleName
		{ 
			get { return baseRoleName; }
			set { baseRoleName = value; }
		}
		public int Priority
		{ 
			get { return priority; }
			set { priority = value; }
		}
		public string Selector
		{ 
			get { return selector; }
			set { selector = value; }
		}
		public bool Supported
		{ 
			get { return supported; }
			set { supported = value; }
		}
		#endregion //Members

		#region Methods

		/// <summary>
		/// Clones a <see cref="RoleInfo"/> object.
		/// </summary>
		/// <returns>Returns a shallow clone of this object.</returns>
		public RoleInfo Clone()
		{
			// Copies the four constructor values and then Supported; every field is a string or a
			// value type, so the clone can be changed without affecting the original.
			RoleInfo ri			= new RoleInfo(RoleName,BaseRoleName, Selector, Priority);
			ri.Supported		= Supported;
			return ri;
		}
		#endregion //Methods
	}
}
