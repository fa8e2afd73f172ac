/*
 * Supplies the print preview control's default key-to-action bindings and its action-state table
 * on top of KeyActionMappingsBase. LoadDefaultMappings adds a fixed list of
 * PreviewControlKeyActionMapping entries, and the protected CreateActionStateMappingsCollection
 * override builds an ActionStateMappingsCollection that pairs each action with state bits.
 * IsActionAllowed hands an action and a current state to the base class check. The indexer,
 * GetEnumerator and CopyTo each call VerifyMappingsAreLoaded before touching stored items, and the
 * indexer and nested enumerator cast items back to PreviewControlKeyActionMapping.
 */
using System;
using Infragistics.Shared;

namespace Infragistics.Win.Printing
{
	/// <summary>
	/// A collection of <see cref="PreviewControlKeyActionMapping"/> instances.
	/// </summary>
	public class PreviewControlKeyActionMappingsCollection : KeyActionMappingsBase
	{
		/// <summary>
		/// Initializes a new <see cref="PreviewControlKeyActionMappingsCollection"/>
		/// </summary>
		public PreviewControlKeyActionMappingsCollection() : base( 10 )
		{
		}
		/// <summary>
		/// Loads the default mappings into the collection.
		/// </summary>
		public override void LoadDefaultMappings()
		{
			// Fifteen entries, each with key, action, 0, state bits and two SpecialKeys arguments.
			// Several keys appear twice and differ only in those two arguments: PageUp gives
			// ScrollPageUp with Alt|Ctrl|Shift in the fifth argument and none in the sixth, and
			// ScrollToTop with none in the fifth and Ctrl|Shift in the sixth. Home and End pass
			// zero for both. Space is the only entry whose state is Pages|MouseActionHand rather
			// than Pages alone.
			PreviewControlKeyActionMapping[] mappingList = new PreviewControlKeyActionMapping[]
				{
					new PreviewControlKeyActionMapping( System.Windows.Forms.Keys.PageUp , UltraPrintPreviewControlAction.ScrollPageUp , 0 , UltraPrintPreviewControlStates.Pages, SpecialKeys.Alt | SpecialKeys.Ctrl | SpecialKeys.Shift , 0 ),
					new PreviewControlKeyActionMapping( System.Windows.Forms.Keys.PageUp , UltraPrintPreviewControlAction.ScrollToTop , 0 , UltraPrintPreviewControlStates.Pages, 0 , SpecialKeys.Ctrl | SpecialKeys.Shift ),
					new PreviewControlKeyActionMapping( System.Windows.Forms.Keys.PageDown , UltraPrintPreviewControlAction.ScrollPageDown , 0 , UltraPrintPreviewControlStates.Pages, SpecialKeys.Alt | SpecialKeys.Ctrl | SpecialKeys.Shift , 0 ),
					new PreviewControlKeyActionMapping( System.Windows.Forms.Keys.PageDown , UltraPrintPreviewControlAction.ScrollToBottom , 0 , UltraPrintPreviewControlStates.Pages, 0 , SpecialKeys.Ctrl | SpecialKeys.Shift ),
					new PreviewControlKeyActionMapping( System.Windows.Forms.Keys.Home , UltraPrintPreviewControlAction.ScrollToTop , 0 , UltraPrintPreviewControlStates.Pages, 0 , 0 ),
					new PreviewControlKeyActionMapping( System.Windows.Forms.Keys.End , UltraPrintPreviewControlAction.ScrollToBottom , 0 , UltraPrintPreviewControlStates.Pages, 0 , 0 ),
					new PreviewControlKeyActionMapping( System.Windows.Forms.Keys.Up , UltraPrintPreviewControlAction.ScrollUp , 0 , UltraPrintPreviewControlStates.Pages, SpecialKeys.Alt | SpecialKeys.Ctrl | SpecialKeys.Shift , 0 ),
					new PreviewControlKeyActionMapping( System.Windows.Forms.Keys.Up , UltraPrintPreviewControlAction.ScrollToTop , 0 , UltraPrintPreviewControlStates.Pages, 0 , SpecialKeys.Ctrl | SpecialKeys.Shift ),
					new PreviewControlKeyActionMapping( System.Windows.Forms.Keys.Down , UltraPrintPreviewControlAction.ScrollDown , 0 , UltraPrintPreviewControlStates.Pages, SpecialKeys.Alt | SpecialKeys.Ctrl | SpecialKeys.Shift , 0 ),
					new PreviewControlKeyActionMapping( System.Windows.Forms.Keys.Down , UltraPrintPreviewControlAction.ScrollToBottom , 0 , UltraPrintPreviewControlStates.Pages, 0 , SpecialKeys.Ctrl | SpecialKeys.Shift ),
					new PreviewControlKeyActionMapping( System.Windows.Forms.Keys.Add , UltraPrintPreviewControlAction.ZoomIn , 0 , UltraPrintPreviewControlStates.Pages , 0, SpecialKeys.Ctrl ),
					new PreviewControlKeyActionMapping( System.Windows.Forms.Keys.Subtract , UltraPrintPreviewControlAction.ZoomOut , 0 , UltraPrintPreviewControlStates.Pages , 0, SpecialKeys.Ctrl ),
					new PreviewControlKeyActionMapping( System.Windows.Forms.Keys.Space , UltraPrintPreviewControlAction.ScrollPageDown , 0 , UltraPrintPreviewControlStates.Pages | UltraPrintPreviewControlStates.MouseActionHand, SpecialKeys.Alt | SpecialKeys.Ctrl | SpecialKeys.Shift , 0 ),
					new PreviewControlKeyActionMapping( System.Windows.Forms.Keys.Left , UltraPrintPreviewControlAction.ScrollToPreviousPage , 0 , UltraPrintPreviewControlStates.Pages , SpecialKeys.Alt | SpecialKeys.Ctrl | SpecialKeys.Shift, 0 ),
					new PreviewControlKeyActionMapping( System.Windows.Forms.Keys.Right , UltraPrintPreviewControlAction.ScrollToNextPage , 0 , UltraPrintPreviewControlStates.Pages , SpecialKeys.Alt | SpecialKeys.Ctrl | SpecialKeys.Shift, 0 ),
				};

			// Entries are added one at a time in array order, so the collection keeps that order.
			// For example, the PageUp/ScrollPageUp entry comes before PageUp/ScrollToTop.
			foreach ( PreviewControlKeyActionMapping mapping in mappingList )
				this.Add( mapping );
		}
		/// <summary>
		/// Gets or sets the PreviewControlKeyActionMapping at the 
		/// specified index.
		/// </summary>
		public PreviewControlKeyActionMapping this[int index]
		{
			// Reads go through GetItem rather than List directly.
			get
			{
				// Runs before the lookup so the item returned comes from the collection after the
				// check, not before it.
				this.VerifyMappingsAreLoaded();
				// The cast throws InvalidCastException if the slot holds an object that is not a
				// PreviewControlKeyActionMapping.
				return (PreviewControlKeyActionMapping)this.GetItem( index );
			}
			// The setter replaces an existing slot at the given index rather than appending a new
			// entry.
			set
			{
				// Runs the same check as the getter before overwriting, so both paths see the
				// collection in the same state.
				this.VerifyMappingsAreLoaded();
				// Writes straight into List, so the typed property is what limits stored values to
				// PreviewControlKeyActionMapping.
				this.List[index] = value;
			}
		}

		/// <summary>
		/// Returns an enumerator that can iterate through the collection.
		/// </summary>
		public PreviewControlKeyActionMappingEnumerator GetEnumerator()
		{
			// Checked before the enumerator is created, so enumeration starts only after
			// VerifyMappingsAreLoaded has run.
			this.VerifyMappingsAreLoaded();
			// Returns the typed enumerator, so foreach over this collection yields
			// PreviewControlKeyActionMapping without a cast at the call site.
			return new PreviewControlKeyActionMappingEnumerator( this );
		}

		/// <summary>
		/// Returns a boolean indicating whether the specified UltraPrintPreviewControlAction command identifier is allowed for 
		/// the given state (defined by <see cref="UltraPrintPreviewControlStates"/>).
		/// </summary>
		/// <param name="actionCode">The ActionCode to check</param>
		/// <param name="currentState">A value representing the current state of the UltraPrintPreviewControl.</param>
		/// <returns>A boolean indicating whether the specified action is allowed.</returns>
		public bool IsActionAllowed( UltraPrintPreviewControlAction actionCode, UltraPrintPreviewControlStates currentState )
		{
			// The state enum is converted to int before delegating, and the result is whatever the
			// base check returns for that action and state.
			return base.IsActionAllowed( actionCode, (int)currentState );
		}

		/// <summary>
		/// Copies the elements of the collection into an existing array of type PreviewControlKeyActionMapping, 
		/// starting at the destination array index index.
		/// </summary>
		/// <param name="array">The array the collection will be copied to.</param>
		/// <param name="index">The index in the destination array at which the collection element will start to be copied at</param>
		new public void CopyTo( PreviewControlKeyActionMapping[] array, int index )
		{
			// Checked first so the copy reflects the collection after VerifyMappingsAreLoaded has
			// run.
			this.VerifyMappingsAreLoaded();
			// The typed parameter narrows which arrays callers can pass; the actual copying is
			// left to the base CopyTo, which this method hides with new.
			base.CopyTo( array, index );
		}

		/// <summary>
		/// Creates a new ActionStateMappingsCollection that is initialized with defaults.
		/// </summary>
		protected override ActionStateMappingsCollection CreateActionStateMappingsCollection()
		{
			// Twenty-one entries, each with 0 as the second argument and Default included in the
			// state bits, which are cast to long before being OR-ed. PreviousView adds
			// IsPreviousViewAvailable and NextView adds IsNextViewAvailable. ScrollToFirstPage and
			// ScrollToPreviousPage add SaveInViewStackDisabled|IsScrollToTopEnabled, while
			// ScrollToLastPage and ScrollToNextPage add
			// SaveInViewStackDisabled|IsScrollToBottomEnabled.
			ActionStateMapping[] mappings = new ActionStateMapping[] 
			{
				new ActionStateMapping( UltraPrintPreviewControlAction.ScrollPageUp		, 0, 
					(long)UltraPrintPreviewControlStates.Default ),
				new ActionStateMapping( UltraPrintPreviewControlAction.ScrollPageDown	, 0, 
					(long)UltraPrintPreviewControlStates.Default ),
				new ActionStateMapping( UltraPrintPreviewControlAction.ScrollToTop		, 0, 
					(long)UltraPrintPreviewControlStates.Default ),
				new ActionStateMapping( UltraPrintPreviewControlAction.ScrollToBottom	, 0, 
					(long)UltraPrintPreviewControlStates.Default ),
				new ActionStateMapping( UltraPrintPreviewControlAction.ScrollUp			, 0, 
					(long)UltraPrintPreviewControlStates.Default ),
				new ActionStateMapping( UltraPrintPreviewControlAction.ScrollDown		, 0, 
					(long)UltraPrintPreviewControlStates.Default ),
				new ActionStateMapping( UltraPrintPreviewControlAction.ScrollPageLeft	, 0, 
					(long)UltraPrintPreviewControlStates.Default ),
				new ActionStateMapping( UltraPrintPreviewControlAction.ScrollPageRight	, 0, 
					(long)UltraPrintPreviewControlStates.Default ),
				new ActionStateMapping( UltraPrintPreviewControlAction.ScrollToLeft		, 0, 
					(long)UltraPrintPreviewControlStates.Default ),
				new ActionStateMapping( UltraPrintPreviewControlAction.ScrollToRight	, 0, 
					(long)UltraPrintPreviewControlStates.Default ),
				new ActionStateMapping( UltraPrintPreviewControlAction.ScrollLeft		, 0, 
					(long)UltraPrintPreviewControlStates.Default ),
				new ActionStateMapping( UltraPrintPreviewControlAction.ScrollRight		, 0, 
					(long)UltraPrintPreviewControlStates.Default ),
				new ActionStateMapping( UltraPrintPreviewControlAction.ZoomIn			, 0, 
					(long)UltraPrintPreviewControlStates.Default), 
				new ActionStateMapping( UltraPrintPreviewControlAction.ZoomOut			, 0, 
					(long)UltraPrintPreviewControlStates.Default),
				new ActionStateMapping( UltraPrintPreviewControlAction.PreviousView		, 0, 
					(long)UltraPrintPreviewControlStates.Default | (long)UltraPrintPreviewControlStates.IsPreviousViewAvailable),
				new ActionStateMapping( UltraPrintPreviewControlAction.NextView		 	, 0, 
					(long)UltraPrintPreviewControlStates.Default | (long)UltraPrintPreviewControlStates.IsNextViewAvailable),
				new ActionStateMapping( UltraPrintPreviewControlAction.ClearViewHistory	, 0, 
					(long)UltraPrintPreviewControlStates.Default),
				new ActionStateMapping( UltraPrintPreviewControlAction.ScrollToFirstPage, 0, 
					(long)UltraPrintPreviewControlStates.Default|(long)UltraPrintPreviewControlStates.SaveInViewStackDisabled|(long)UltraPrintPreviewControlStates.IsScrollToTopEnabled),
				new ActionStateMapping( UltraPrintPreviewControlAction.ScrollToLastPage, 0, 
					(long)UltraPrintPreviewControlStates.Default|(long)UltraPrintPreviewControlStates.SaveInViewStackDisabled|(long)UltraPrintPreviewControlStates.IsScrollToBottomEnabled),
				new ActionStateMapping( UltraPrintPreviewControlAction.ScrollToPreviousPage, 0, 
					(long)UltraPrintPreviewControlStates.Default|(long)UltraPrintPreviewControlStates.SaveInViewStackDisabled|(long)UltraPrintPreviewControlStates.IsScrollToTopEnabled),
				new ActionStateMapping( UltraPrintPreviewControlAction.ScrollToNextPage, 0, 
					(long)UltraPrintPreviewControlStates.Default|(long)UltraPrintPreviewControlStates.SaveInViewStackDisabled|(long)UltraPrintPreviewControlStates.IsScrollToBottomEnabled)
			};
			// A fresh collection is built from the array on every call, so each call returns its
			// own instance.
			return new ActionStateMappingsCollection( mappings );
		}
		/// <summary>
		/// Non-inclusive enumerator for a PreviewControlKeyActionMappingCollection.
		/// </summary>
		public class PreviewControlKeyActionMappingEnumerator : DisposableObjectEnumeratorBase
		{
			/// <summary>
			/// Initializes a new <see cref="PreviewControlKeyActionMappingEnumerator"/>
			/// </summary>
			public PreviewControlKeyActionMappingEnumerator( PreviewControlKeyActionMappingsCollection mappings )
				: base( mappings )
			{

			}

			/// <summary>
			/// Gets the current item in the collection.
			/// </summary>
			public new PreviewControlKeyActionMapping Current
			{
				// Hides the untyped base Current so callers get the mapping type directly.
				get
				{
					// The cast throws InvalidCastException if the base enumerator yields an item
					// of another type.
					return (PreviewControlKeyActionMapping)base.Current;
				}
			}
		}
	}
}
