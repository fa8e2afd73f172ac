namespace Infragistics.WebUI.CalcEngine
{
	/// <summary>
	/// Indicates which reference form to retrieve.
	/// </summary>
	public enum ResolveReferenceType
	{
		/// <summary>
		/// Reference is cell of interest, and we are seeking it parent.
		/// </summary>
		LeftHandSide, 
		/// <summary>
		/// Reference is cell of interest, and we are seeking its child.
		/// </summary>
		RightHandSide
	}
}
