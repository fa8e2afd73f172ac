using System;
using System.Windows.Forms;
using Infragistics.Win;

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// Enumeration used to specify the view style used by the ultra tree.
	/// </summary>
    [Serializable()]
	public enum ViewStyle
	{
		/// <summary>
		/// Specifies that the ultra tree be displayed in a default view.
		/// </summary>
		Default = 0,

		/// <summary>
		/// Specifies that the ultra tree be displayed in a standard view.
		/// </summary>
		Standard = 1,

		/// <summary>
		/// Specifies that the ultra tree be displayed in the Outlook Express View.
		/// </summary>
		OutlookExpress = 2,

		/// <summary>
		/// Specifies that the ultra tree be displayed in a grid view.
		/// </summary>
		Grid = 3,

		/// <summary>
		/// Specifies that the ultra tree be displayed in a free form view.
		/// </summary>
		FreeForm = 4

	}
}
