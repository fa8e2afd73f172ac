using System.Web;

namespace Infragistics.WebUI.UltraWebToolbar
{
	// INIT lifecycles
	internal enum InitLifecycle
	{
		/// <summary>
		/// Unknown is the default when no startup phase is known.
		/// </summary>
		Unknown,
		PreInit,
		PostInit
	}

	// AJAX POST states
	internal enum PostChange
	{
		/// <summary>
		/// None means no AJAX post state change, distinct from On and Off.
		/// </summary>
		None,
		On,
		Off
	}
}
