namespace Infragistics.WebUI.Shared
{
	/// <summary>
	/// Private interface implements WebActionControl methods.
	/// </summary>
	public interface IDataManager
	{		
		/// <summary>
		/// Notifies the <b>Item</b> that it needs to set itself up to track property changes. 
		/// This method is provided primarily to allow us to track data property 
		/// changes for embedded type persistable objects in the 'designer type' projects. 
		/// </summary>
		void TrackDataChanges();

		/// <summary>
		/// Indicates if this object has been notified that it should track data changes.
		/// </summary>
		bool IsTrackingDataChanges { get; }
	}
}
