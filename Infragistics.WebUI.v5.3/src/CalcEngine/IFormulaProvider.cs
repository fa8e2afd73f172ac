using System;

namespace Infragistics.WebUI.CalcEngine
{
	/// <summary>
	/// Interface for classes extending UIElementSettingsInfo to provide a static Formula property.
	/// </summary>
	/// <remarks>
	/// <para class="body"><b>IFormulaProvider</b> is extended by all UIElementSettingsInfo-derived classes (such as BandSettingsInfo 
	/// and ColumnSettingsInfo) to provide a static <see cref="Formula"/> property. Controls that need this capability implement 
	/// the setting's storage class as well as a class derived from this interface, which defines the <see cref="Formula"/> property. 
	/// This method of ensuring control points for the property is necessary when coming from a BC back-end and to keep inheritance
	/// features on .Net implementations.</para>
	/// </remarks>	
	public interface IFormulaProvider
	{
		/// <summary>This string name for the static Formula property.</summary>
		string Formula { get; set; }
		/// <summary>Reference into the <see cref="IUltraCalcManager"/> for the dynamic Formula property corresponding to the static version.</summary>
		IUltraCalcReference Reference { get; } // reference into calc engine for local formula
		/// <summary>When the value represents a cell that doesn't ship with an embedding host, the Participant property connects
		/// back to the object used to publish the local formula as a named cell in the calc manager.</summary>
		IUltraCalcParticipant Participant { get; }
		/// <summary>Because IFormulaProvider classes do not have a reverse path to their owning control, this property provides a pathway to the IUltraCalcManager.</summary>
		IUltraCalcManager CalcManager { get; }
	}

	/// <summary>
	/// IFormulaCovnerter interface defintion.
	/// </summary>
	/// <remarks>
	/// <para class="body"><b>IFormulaConverter</b> is responsible for performing conversions from .Net data types into UltraCalcValue of repose and vice-versa.</para>
	/// </remarks>
	public interface IFormulaValueConverter 
	{
		/// <summary>Convert from UltraCalcValue to object representation by implementing control type.</summary>
		object ConvertFromUltraCalcValue( UltraCalcValue calcValue, object context);
		/// <summary>Convert from implementing control type to UltraCalcValue (for use in the calc engine).</summary>
		UltraCalcValue ConvertToUltraCalcValue( object value, object context);
	}

	// Control points enumeration.
	/// <summary>
	/// Represents a bitfield value used for specifying into which reference collection in the <see cref="IUltraCalcManager"/> owned by
	/// <see cref="IFormulaProvider"/>, <see cref="IUltraCalcReference"/>, and <see cref="IUltraCalcFormula"/> reside within tiered
	/// control hierarchies that have more than one calc engine reference point.
	/// </summary>
	[FlagsAttribute]
	public enum ChildReferenceType
	{
		/// <summary>Identifies the reference collection within the <see cref="IFormulaProvider"/> and <see cref="IUltraCalcFormula"/> types 
		/// that identifies those references which contain positionally-based formulas.</summary>
		ReferencesWithFormulas  = 0x0001,
	}
}
