/*
 * Holds one style set's name, CSS file name, CSS class prefix and its array of RoleInfo entries,
 * and lets callers look up a role by name through a read-only indexer.
 */
using System;

namespace Infragistics.WebUI.Shared.AppStyling
{
	/// <summary>
	/// Holds AppStyle info
	/// </summary>
	[Serializable]
	public sealed class AppStyleInfo
	{
		#region Members

		internal AppStyleInfo(string styleInfoName, string cssFileName, string cssPrefix, RoleInfo[] roleInfo)
		{
			StyleInfoName = styleInfoName;
			CssFileName	= cssFileName;
			CssPrefix = cssPrefix;
			this.RoleInfo = roleInfo;
		}

		public string StyleInfoName;
		public string CssFileName;
		public string CssPrefix;
		public RoleInfo[] RoleInfo;

		#endregion //Members
		#region Methods

		/// <summary>
		/// Returns the role for the specified role name.
		/// </summary>
        public RoleInfo this[string roleName]
        {
            // Linear search with an exact, case-sensitive match; with duplicate names the first
            // entry wins, and a null array or no match gives null.
            get
            {
                if ( RoleInfo == null )
                    return null;
                foreach ( RoleInfo ri in RoleInfo )
                {
                    if ( ri.RoleName == roleName )
                        return ri;
                }
                return null;
            }
        }

		#endregion //Methods
	}
}
