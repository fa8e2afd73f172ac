namespace Infragistics.WebUI.CalcEngine
{
	/// <summary>
	/// Parent calc engine object class. Owns the parser, compiled formulas and all root references in a host.
	/// </summary>
	/// <remarks>
	/// <para class="body">IUltraCalcManager is created by the host implementation and provided to all <see cref="IFormulaProvider"/>, 
	/// <see cref="IUltraCalcParticipant"/>, <see cref="IUltraCalcFormula"/> and <see cref="IUltraCalcReference"/> 
	/// implementing descendants. It is the only interface visible outside the control hierarchy for a host. It also serves 
	/// as the centralized point for formula dynamism and error reporting.</para></remarks>
	public interface IUltraCalcManager
	{

		/// <summary>
		/// Ensures that all dirty values located along the current dependency path of the specified reference are evaluated.
		/// </summary>
		bool EnsureCalculated(IUltraCalcReference reference, bool wait );

        /// <summary>Creates an IUltraCalcFormula based on specifed reference and formula string. Depending on implementation, additional
        /// parameters can be passed to contextually style the reference. (e.g. original cell reference as context style for context-specific
        /// references that are defined later (when the equivalent of the LHS cell is deleted, and subsequently added again back into a gird,
        /// the original reference is preserved).</summary>
		IUltraCalcFormula CompileFormula(IUltraCalcReference baseReference, string formula);

        /// <summary>
        /// Same as non-optional method, but when suppressSyntaxErrorEvent is set to true, it allows a formula to be created but have exceptions
        /// to be returned. This can occur in many situations indicating non referenciability of the formula when the calc engine infrastructure
        /// is not fully connected.
        /// </summary>
        /// <param name="baseReference">An IUltraCalcReference derivation that supports the IUltraCalcReference interface that provides formula context within the calc engine</param>
        /// <param name="formula">A string representation of the desired formula</param>
        /// <param name="suppressSyntaxErrorEvent">Set to true to suppress any exceptions requiring reference collection to be deferred</param>
        /// <returns></returns>
        IUltraCalcFormula CompileFormula(IUltraCalcReference baseReference, string formula, bool suppressSyntaxErrorEvent);

        /// <summary>Adds formula to the manages collection, and registers with parser if necessary.</summary>
		void AddFormula(IUltraCalcFormula formula);

        /// <summary>Removes formula from the managed collection. It will be recompiled later when it is re-added.</summary>
		void RemoveFormula(IUltraCalcFormula formula);

        /// <summary>Dirties all formulas that depend on the specified reference. Recursively dirties entire dependency tree. Evaluation is typically deferred.</summary>
		void NotifyValueChanged(IUltraCalcReference reference);

        /// <summary>Removes a normal reference from the IUltraCalcManagers collections</summary>
		void RemoveReference(IUltraCalcReference reference);

        /// <summary>Removes a row reference from the IUltraCalcManagers collections</summary>
		void RemoveRowReference(IUltraCalcReference reference);

        /// <summary>Registers a spearate reference with the manager collections</summary>
		void AddReference(IUltraCalcReference reference);

        /// <summary>Registers a row reference with the manager collections</summary>
        void AddRowReference(IUltraCalcReference reference);

        /// <summary>Called to indicate a visible references collection has been sorted</summary>
        void RowsCollectionReferenceSorted(IUltraCalcReference reference);

        /// <summary>Called to indicate a visible references collection has been resynched</summary>
		void RowsCollectionReferenceResynched(IUltraCalcReference reference);

        /// <summary>Called to indicate a visible references collection has changed</summary>
		void RowsCollectionVisibilityChanged(IUltraCalcReference reference);

        /// <summary>Retrieves a top-level, non-visible reference to the CalcEngineRootReference using absolute naming. When using
        ///scoped references (relative names that allow forumulas to be independent of membership in specific collections)
        ///this can match more than one reference in the collection depending on the scope of the request (e.g. GetReference("A2")
        ///would produce two subsequent nested references for the settings object at each level if the formula was scoped to
        ///Rows and Columns collections).</summary>
		IUltraCalcReference GetReference(string name);		
		/// <summary>Adds a control to the 'owns' collection of the CalcManager</summary>
		void AddParticipant(IUltraCalcParticipant participant);
		/// <summary>Removes a control from the CalcManager's 'owns' collection.</summary>
		void RemoveParticipant(IUltraCalcParticipant participant);
		/// <summary>Setting for cells and control types that opts to register a callback for error handling within the host framework when a calc engine exception occurs.</summary>
        FormulaCalculationErrorEventArgs RaiseFormulaError(IUltraCalcReference reference, object errorValue, UltraCalcErrorValue calcErrorValue);

		/// <summary>
		/// Event provides control over dirty message propagation at the topmost level.
		/// </summary>
		event UltraCalcReferenceEventHandler CalcEngineDirtyValue;

		/// <summary>
		/// Event provides control over value notification flow.
		/// </summary>
		event UltraCalcReferenceEventHandler CalcEngineRecalcValue;
		
	}

	/// <summary>
	/// Interface portal the <see cref="IUltraCalcManager"/> uses to register casll if formula errors occur and to deliver information to
	/// the host application as to how and where the error occured and what the host should do about it.
	/// </summary>
	public interface IUltraCalcParticipant
	{
		/// <summary>Shows the IUltraCalcManager the root reference ownediated.</summary>
		IUltraCalcManager CalcManager { get; set; }
		/// <summary>The root reference owned</summary>
		IUltraCalcReference RootReference{ get; }
		/// <summary>ReferenceNode tree produces with information specific to embedding host implementation.</summary>
		ReferenceNode GetDesignerReferences(IFormulaProvider formulaProvider);
        /// <summary>Returns a value indicating that this participant can filter calc settings</summary>
		bool SuppressCalcSettings { get; }
        /// <summary>Informs the participant is should dispose its current calc method reference and create a new one to use as its root reference</summary>
        void RecreateReference();
	}
}
