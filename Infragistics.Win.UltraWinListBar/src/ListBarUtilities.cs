namespace Infragistics.Win.UltraWinListBar
{
	using System;
	using System.Windows.Forms;
	using System.Runtime.InteropServices;	
	using System.Security;
	using System.Security.Permissions;

	/// <summary>
	/// Helper methods used by the list bar.
	/// </summary>
	internal class ListBarUtilities
	{
		/// <summary>
		/// Returns whether the control ended up focused, not whether a focus call succeeded, since
		/// the fallback path gives no result of its own.
		/// </summary>
		internal static bool FocusControl( Control control )
		{
			try
			{
				return control.Focus();
			}
			catch ( SecurityException )
			{
				// Focusing through the control requires full trust, so fall back
				// to the api call.
				//
				try
				{
					// The native call is made only when the control reports it can take focus.
					if (control.CanFocus)
						NativeWindowMethods.SetFocusApi( control.Handle );
				}
				// if we don't have full trust, just let the rest of the app deal
				catch ( SecurityException )
				{
				}

			}

			return control.Focused;
		}
	}

	/// <summary>
	/// Skips the per-call stack walk for unmanaged code permission on the native SetFocus call.
	/// </summary>
	[System.Security.SuppressUnmanagedCodeSecurity]
		internal class NativeWindowMethods 
		{
		[DllImport("user32")]
		private static extern IntPtr SetFocus(IntPtr hWnd);
					
		internal static IntPtr SetFocusApi(IntPtr hWnd)
		{
			return NativeWindowMethods.SetFocus( hWnd );
		}
	}
}
