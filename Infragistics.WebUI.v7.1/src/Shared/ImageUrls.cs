using System;

namespace Infragistics.WebUI.Shared
{
	/// <summary>
	/// Container for URLs pointing to Image files located in our installation directory.
	/// </summary>
	public class ImageUrls
	{
		/// <summary>
		/// Relative url to Progress Indicator image.
		/// </summary>
		private const string IMG_progressIndicator = "ig_progressIndicator.gif";
		/// <summary>
		/// This constant is not used by getProgressIndicatorImage, which returns only the file
		/// name.
		/// </summary>
		private const string imageDirectoryDefault = "/ig_common/Images/";

		static ImageUrls()
		{
		}

		#region Public Methods

		/// <summary>
		/// Returns a Relative URL of "Progress Indicator" a busy processing image.
		/// </summary>
		/// <param name="p">The parent.</param>
		/// <returns>A string.</returns>
		public static string getProgressIndicatorImage(System.Web.UI.Page p)
		{
			// Returns the file name alone, whatever page is passed in, so the caller must add the
			// image directory.
			return IMG_progressIndicator;
		}

		#endregion //Public Methods
	}
}
