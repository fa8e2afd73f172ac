namespace Infragistics.WebUI.CalcEngine
{
	/// <summary>
	/// Represents a compiled formula in the control hierarchy
	/// </summary>
	/// <remarks>
	/// <para class="body">After formula creation, <see cref="IUltraCalcManager"/> maintains a collection of IUltraCalcFormula references
	/// that indicate which references each formula is using. These collections are used to recreate dependency trees after
	/// any action takes place that breaks the scope (e.g. line inserted, data refreshed, etc.).</para>
	/// </remarks>	
	public interface IUltraCalcFormula
	{
		/// <summary>Original, un-compiled formula string. This can be a reference expression or binary operation. To adjust for ultrawebgrid implementation, formulas are specificed without leading
		/// or enclosing '=' characters.</summary>
		string FormulaString { get; } 
		/// <summary>Property indicating whether or not compilation suffered from a problem with the syntax of the formula.</summary>
		bool HasSyntaxError{ get; }		
		/// <summary>Property that indiciates the referenced location is subject to volatile calculation (e.g. 'NOW(), OFFSET(), etc.)</summary>
		bool HasAlwaysDirty { get; }
		/// <summary>If HasSyntaxError is true, this represents the error condition and location in formula string.</summary>
		string SyntaxError { get; }  // if error occured, this is syntax error message.
		/// <summary>Origin reference used to evaluate the formula if no other reference is specified at the time of evaluation.</summary>
		IUltraCalcReference BaseReference { get; } // just for convenience, gets you back to formula's owning control. Not necessary left around after compile.
		/// <summary>Evaluate the formula using specified reference context.</summary>
		UltraCalcValue Evaluate( IUltraCalcReference reference);
		/// <summary>IUltraCalcReferences to the references this formula uses.</summary>
		IUltraCalcReferenceCollection References { get; }
	}	
}
