namespace Infragistics.Win.UltraWinListBar
{
	using System;
	using Infragistics.Win;

	#region ItemEventHandler

	/// <summary>
	/// ItemEventHandler
	/// </summary>
	public delegate void ItemEventHandler(object sender, ItemEventArgs e);

	#endregion ItemEventHandler
		
	#region GroupEventHandler

	/// <summary>
	/// GroupEventHandler
	/// </summary>
	public delegate void GroupEventHandler(object sender, GroupEventArgs e);
	#endregion GroupEventHandler

	#region BeforeDefaultContextMenuClickEventHandler
	/// <summary>
	/// Event Handler for the BeforeDefaultContextMenuClick event.
	/// </summary>
	/// <param name="sender">Object that fired the event.</param>
	/// <param name="e">BeforeDefaultContextMenuClickArgs that contains the event data</param>
	public delegate void BeforeDefaultContextMenuClickEventHandler(object sender, BeforeDefaultContextMenuClickArgs e);
	#endregion

	#region AfterDefaultContextMenuClickEventHandler
	/// <summary>
	/// Event Handler for the AfterDefaultContextMenuClick event.
	/// </summary>
	/// <param name="sender">Object that fired the event.</param>
	/// <param name="e">AfterDefaultContextMenuClickArgs that contains the event data</param>
	public delegate void AfterDefaultContextMenuClickEventHandler(object sender, AfterDefaultContextMenuClickArgs e);
	#endregion

}
