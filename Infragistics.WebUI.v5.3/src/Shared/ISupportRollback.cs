namespace Infragistics.WebUI.Shared
{
	/// <summary>
	/// Interface that support roll back operations.
	/// </summary>
	public interface ISupportRollback
	{
		/// <summary>
		/// Create the initial back up event.
		/// </summary>
		void CreateBackup();

		/// <summary>
		/// Commit the backup.
		/// </summary>
		void Commit();

		/// <summary>
		/// Rollback a backup.
		/// </summary>
		void Rollback();

		/// <summary>
		/// Returns a value indicating if the object made change since the last backup.
		/// </summary>
		bool HasChanges { get; }

	}
}
