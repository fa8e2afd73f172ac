namespace Infragistics.WebUI.CalcEngine
{
	/// <summary>
	/// CalcEngine error result for locations or elements within reference.
	/// </summary>
	public enum UltraCalcErrorCode
	{
		/// <summary>Reference is not valid. Compilations failure or runtime scoping/reference error.</summary>
		Reference, 
		/// <summary>Value not valid.</summary>
		Value,	
		/// <summary>Div/0 issue.</summary>
		Div,
		/// <summary>Not-applicable - Formula evaluated, but aggregates result in-non-sensical result.</summary>
		NA,
		/// <summary>Number not valid type.</summary>
		Num,
	}
}
