using System;
using System.Reflection;

namespace Infragistics.WebUI.Shared.Util
{
	/// <summary>
	/// Provides access to the ASP.NET AJAX script manager through reflection.
	/// </summary>
	public class ScriptManager
	{
		// holds the page, the script manager type and whether the request is an async post back
		private static object[] scriptMembers;

		private static void Init( System.Web.UI.Page page )
		{
			scriptMembers = null;
			bool scriptManagerFound = false;
			System.Type type = GetScriptManagerType( page );
			bool isInAsync = false;

			// without a script manager type (GetScriptManagerType finds none) the lookup below is
			// skipped and the async flag stays false.
			if( type != null )
			{
				MethodInfo info = type.GetMethod( "GetCurrent" );
				if ( null != info )
				{
					object obj = info.Invoke( null, new object[1] { page } );

					if( null != obj )
					{
						scriptManagerFound = true;
						PropertyInfo pInfo = obj.GetType().GetProperty( "IsInAsyncPostBack" );

						if( null != pInfo )
						{
							object objVal = pInfo.GetValue(obj, null);
							
							if ( objVal is bool )
								isInAsync = (bool) objVal;
						}
					}
				}
			}

			// and populate the array
			scriptMembers = new object[3]
				{
					page,
					scriptManagerFound ? type : null,
					isInAsync
				};
		}

		/// <summary>
		/// Returns the type for this control's use of ScriptManager from ASP.Ext
		/// </summary>
		/// <returns></returns>
		private static Type GetScriptManagerType( System.Web.UI.Page page )
		{
			// the lookup of the ASP.NET AJAX script manager is disabled
			return null;
		}

		/// <summary>
		/// Returns whether or not the current Request is an async request.
		/// </summary>
		/// <returns></returns>
		public bool IsInAsyncPostBack( System.Web.UI.Page page )
		{
			// Reuses the cached result only for the same page instance; any other page triggers a
			// fresh Init.
			if ( scriptMembers != null && scriptMembers[0] == page )
			{
				return (bool)scriptMembers[2];
			}
			
			// Can get a NullReferenceException at the end of a callback
			if (page == null)
				return false;

			Init(page);

			if ( scriptMembers == null )
				return false;

			return (bool) scriptMembers[2];
		}

		/// <summary>
		/// Checks if the current request is an async request
		/// </summary>
		/// <param name="control"></param>
		/// <returns></returns>
		public bool IsInsideUpdatePanelAndAsyncPostBack( System.Web.UI.Control control )
		{
			if( !IsInAsyncPostBack(control.Page) )
				return false;

			return IsInsideUpdatePanel(control);
		}

		/// <summary>
		/// Checks if the control is inside an update panel.
		/// </summary>
		/// <param name="control"></param>
		/// <returns></returns>
		public bool IsInsideUpdatePanel( System.Web.UI.Control control )
		{
			return false;
		}

		#region RegisterClientScriptResource
		/// <summary>
		/// Registers the client script resource.
		/// </summary>
		/// <param name="page"></param>
		/// <param name="control"></param>
		/// <param name="type"></param>
		/// <param name="resource"></param>
		public bool RegisterClientScriptResource( System.Web.UI.Page page, System.Web.UI.Control control, System.Type type, string resource )
		{
			System.Type t = GetScriptManagerType( page );
			if (null == t)
				return false;

			MethodInfo meth = t.GetMethod( "RegisterClientScriptResource", 
				new Type[] {typeof(System.Web.UI.Control), typeof(System.Type), typeof(string)} );
			
			if( null == meth)
				return false;

			meth.Invoke(null, new object[] { control, type, resource } );
			return true;
		}

		public bool RegisterClientScriptInclude( System.Web.UI.Page page, System.Web.UI.Control control, System.Type type, string key, string script )
		{
			System.Type t = GetScriptManagerType( page );
			if (null == t)
				return false;

			MethodInfo meth = t.GetMethod( "RegisterClientScriptInclude", 
				new Type[] {typeof(System.Web.UI.Control), typeof(System.Type), typeof(string), typeof(string)} );
			
			if( null == meth)
				return false;

			meth.Invoke(null, new object[] { control, type, key, script } );
			return true;
		}
		#endregion RegisterClientScriptResource

		#region RegisterStartupScript
		public bool RegisterStartupScript( System.Web.UI.Control control, System.Type type, string key, string script )
		{
			System.Type t = GetScriptManagerType( control.Page );
			if( null == t )
				return false;

			MethodInfo meth = t.GetMethod( "RegisterStartupScript", 
				new Type[] { typeof(System.Web.UI.Control), typeof(System.Type), typeof(string), typeof(string), typeof(bool) } );

			if ( null == meth )
				return false;

			// avoid specifying scripts in script blocks
			meth.Invoke(null, new object[] { control, type, key, script, false } );

			return true;
		}
		#endregion RegisterStartupScript
	}
}
