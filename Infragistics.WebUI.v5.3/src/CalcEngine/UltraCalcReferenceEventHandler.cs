namespace Infragistics.WebUI.CalcEngine
{
	/// <summary>
	/// Represents the method that handles UltraCalcReference events.
	/// </summary>
	/// <param name="sender">The source of the event.</param>
	/// <param name="e">A <see cref="UltraCalcReferenceEventArgs"/> that contains the event data.</param>
	public delegate void UltraCalcReferenceEventHandler(object sender, UltraCalcReferenceEventArgs e);
}
