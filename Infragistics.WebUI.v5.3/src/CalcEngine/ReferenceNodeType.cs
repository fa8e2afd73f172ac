namespace Infragistics.WebUI.CalcEngine
{
	/// <summary>
	/// Identifies the kind of node in a reference tree.
	/// </summary>
	public enum ReferenceNodeType
	{
		/// <summary>The node represents a control.</summary>
		Control = 0,
		/// <summary>The node groups named references.</summary>
		NamedReferencesGroup = 1,
		/// <summary>The node represents a named reference.</summary>
		NamedReference = 2,
		/// <summary>The node groups controls.</summary>
		ControlsGroup = 3,
		/// <summary>The node groups all named references.</summary>
		NamedReferencesAllGroup = 4,
		/// <summary>The node groups the unassigned named references.</summary>
		NamedReferencesUnassignedGroup = 5,
		/// <summary>The node groups the other named references.</summary>
		NamedReferencesOtherGroup = 6
	}
}
