using System;

namespace Infragistics.WebUI.CalcEngine
{
	/// <summary>
	/// IUltraCalcReference specifies the communication and reference holding interface for the <see cref="UltraCalcManager"/>.
	/// </summary>
	/// <remarks>
	/// <para class="body"><b>IUltraCalcManager</b>maintains and evaluated IUltraCalcReferences, which provide scoped addressability
	/// to underlying data elements and tiered hierarchies derived from controls hierarchies. It provides a named reference holder
	/// placed above the parser that can be defined to be either relative to the root of the institution control (v3.0) or global
	/// to all controls in the host (v3.1).</para>
	/// <para class="body">owned by a host implementation (e.g. ultrawebgrid). The implementation makes available
	/// three-level hierarchy (<see cref="IFormulaProvider"/>, IUltraCalcReference, <see cref="IUltraCalcFormula"/>) that allows 
	/// derived reference implementations (e.g., <b>UltraCalcReference</b>) to provide accessibility and functionality across an
	/// expanding ultragrid control hierachy. Not only can a cell formula's scope be confined to the control that owns it
	/// but it can also extended into no-visible areas (in hosts that support this type of activity) so that references do not need to
	/// exposed to a host's surface area (e.g. averaging a range of cells in a row that an end-user is not privy to). It incorporates 
	/// an underlying, pre-existing addressing method in terms of navigating the IUltraReferences' objects by using a string addressing
	/// convention. String addressing avoids naming collection or cell validation problems all together in terms of referring to the 
	/// enormous number of cells and rows/collection that exist in ultra controls. E.g. Rows[4].Cells[“Description”]. This feature relies 
	/// on a reasonable convention whereby a root row holding address (e.g. Rows(…)) holds the implementation informalities of determining 
	/// what's workable as an addressable object. E.g. Rows(1), Rows_1, _Row_1, Child[1], Rows(“ID”), Rows[“ID”]. Moving on to addressing 
	/// nested structures up to the control hierarchy requires linking the current formula with a parent element in the tree (NamingContainer). 
	/// By establishing this linkage, we can simply use syntax like (Row_1.^.^.^) to move upwards in the hierarchy. This notation works 
	/// very well because it is consistent with other naming conventions (like the DOS move-level-up syntax) used in other UI’s. The beauty 
	/// of the naming convention is that once linkages have been established from the root node to all child nodes (by using a naming 
	/// container-based reference (Page.NamingContainer)) the formula lexer (that now operates at the root node scope that all other nodes can get to 
	/// by using operators like '.' and '^') needs to build an AST tree of all symbols relative to the hierarchical position in the tree 
	/// that the formula is coming from. Once this works the cell, column and row formula for a cell looks like
	///(No scope specified. Root'ed. Another dimension is NCA.) The root node also tells you what element is desired.
	/// Cell_4.^.^.Cell_4 == Column_4.Cell_4 == Row_4.Cell_4
	/// Here is the cascaded formula name for the the Cell linkages. It is essentially a skeleton which can now have the formula text ‘pasted into it’.
	/// Cell_4 = Row_4.[Description] (Regular control reference)
	/// Column_4 = Band.Rows.[Description] (Summary / formula node referenced.)
	/// Cell_4.^.^.Cell_4 = Column_4.Cell_4 (referenced band)
	/// Row_4.^.Column_4.^.^.^.Cell_4(referenced band)
	/// Row_4.Cell_4 (not necessarily the cell’s affiliated row)
	///Column_4.Cell_2 = Column_4.^.^.^.Column_4.Cell_2
	///Cell_4.AbsoluteName = “//Root/UltraGridBand/MyBand1/[Rows][1]/[Cell_4]”
	///If you look at the reference class it is really easy to create a relative reference like “^.^.RH_maxCell” (holds no responsibility of syntax). 
	///This gives you a little bit of a clue in how each backend object is supporting the Cell_4 hierarchy. Also realize I haven’t taken apart the 
	///IOwnerReference syntax which is the final syntax scheme used by the control or the formula binding interface, but here it is. 
	///E.g. [UltraCalcReference.]AbsoluteName[=”//UltraGridBand/MyBand1/[Rows][1]/[Cell_4]”]</para>
	///</remarks>
    /// <example>See: <see cref="UltraCalcManager"/> for basic host relationships with the <see cref="IUltraCalcManager"/> interface.</example>
    public interface IUltraCalcReference
	{
		/// <summary>String naming location within the control hierarchy (always relative to the control root element e.g. '\Band_1\Rows_14\Cells_4')</summary>
		string AbsoluteName { get; }
		/// <summary>String name for <b>this</b> element (not its parents().</summary>
		string ElementName { get; }
		/// <summary>
		/// Get/set property for the current calcuted location represents.
		/// </summary>
		UltraCalcValue Value { get; set; }
        /// <summary>Property evaluated to produce a readonly normal-formula value for the location. If no formula is specifies for the location, <b>null</b> is returned.</summary>
        IUltraCalcFormula Formula { get; }
		/// <summary>Set when the reference location has a spatial-based formula that is to be evaluated on-screen. A non-blocking call is made when this
        /// case is true because spatial-based formulas inherit the local evaluation and storage context for hosted .Net types and because calc engine evaluation
        /// is not the end result of the evaluation providing local storage availability to be leveraged.</summary>
		bool RecalcVisible { get; set; }	
        /// <summary>Set when formula (typically spatial) is waiting for browser rendering for final column width calculations.</summary>
		bool RecalcDeferred { get; set; } 
        /// <summary>Set when the reference location is aware of it's scope. Typically, column and row collections under a row element are indexble, but NamedCellCollections are not indexable.</summary>
		bool HasRelativeIndex { get; } 
        /// <summary>Set when the reference location contains the verbiage of the string name. Typically used for formulas that have multiple references that span a formulas scope.</summary>
		bool HasScopeAll { get; } 
        /// <summary>Not used.</summary>
		bool HasAbsoluteIndex { get; }
		/// <summary>Read-only property that returns a .Net context that the reference is being used for. Causes the calc engine to determine behavior that relies on cross-platform context. </summary>
		object Context { get; }  // localized context for cell
		/// <summary>Creates a localized .Net type reference to use within the calc engine. Normally invoked by <see cref="IUltraCalcParticipant"/>s.</summary>
		IUltraCalcReference CreateReference(string referenceString);
		/// <summary>Creates a reference with a range specification (e.g. A2:A3).</summary>
		IUltraCalcReference CreateRange(string fromReference, string toReference);
		/// <summary>Converts a reference to it's RHS equivalent (e.g. for child elements that do not require full dimensionality).</summary>
		IUltraCalcReference ResolveReference(IUltraCalcReference reference, ResolveReferenceType referenceType);
		/// <summary>Marks the References collection at the location corresponding with calc locations to use relative indexing in the formula expression (e.g. Grid1.Elements(1)). Active only when ^ operator is used in the formulas string definition location.</summary>
		void MarkRelativeIndices(IUltraCalcReference inReference);
		/// <summary>Collection of relative indices referenced in the target calc element location.</summary>
		IUltraCalcReferenceCollection References{ get; }
		/// <summary>
		/// Evaluates the current reference scope against the formula's evaluation range and see if this reference is in the evaluation scope.
		/// </summary>
		bool ContainsReference(IUltraCalcReference inReference);
		/// <summary>
		/// Evaluates the current reference scope against the formula's evaluation range and see if the formula's evaluation range is in this reference's scope.
		/// </summary>
		bool IsSubsetReference(IUltraCalcReference inReference);
		/// <summary>Dummy claim that indicates the element is or is not a collection type.</summary>
		bool IsEnumerable { get; }
		/// <summary>Dummy claim that indicates the element is or is not a data row type.</summary>
		bool IsDataReference { get; }
		/// <summary>Read-only property that indicates the collection that contains this reference. Only valid for elements that have that construction (e.g. cells on a row can retrive their host row, but rows can't rereieve their host collection because it is now universal (0 or 1.)</summary>
		IUltraCalcReference Parent { get; }
        /// <summary>Helper method to determine if a reference is related by-family to another reference.</summary>
        /// <param name="reference">IUltraCalcReference to any reference element in the hierarchy.</param>
        /// <returns></returns>
		bool IsSiblingReference(IUltraCalcReference reference);

        /// <summary>Returns a flag indicating whether the reference object has been disposed.</summary>
        bool IsDisposedReference { get; }
        /// <summary>Provides the calc-engine results for a context-specific query of an elements references and the references they contain.</summary>
        /// <param name="referenceType">ResolveReferenceType.LeftHandSide if node of interestis parent, ResolveReferenceType.RightHandSide if a child.</param>
        /// <returns></returns>
        IUltraCalcReference[] GetChildReferences(ChildReferenceType referenceType);

        /// <summary>Provides a string representation of the elements absolute name stripping out any non-indexing mechanism for absolute element name algorithms. </summary>
        string NormalizedAbsoluteName { get; }
	}
}
