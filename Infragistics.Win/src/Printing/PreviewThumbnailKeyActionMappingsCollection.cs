using System;
using Infragistics.Shared;

namespace Infragistics.Win.Printing
{
	/// <summary>
	/// A collection of <see cref="PreviewThumbnailKeyActionMapping"/> instances.
	/// </summary>
	public class PreviewThumbnailKeyActionMappingsCollection : KeyActionMappingsBase
	{
		/// <summary>
		/// Initializes a new <see cref="PreviewThumbnailKeyActionMappingsCollection"/>
		/// </summary>
		public PreviewThumbnailKeyActionMappingsCollection() : base( 10 )
		{
		}
		/// <summary>
		/// Loads the default mappings into the collection.
		/// </summary>
		public override void LoadDefaultMappings()
		{
			// Each entry gives the key, the action, the required and disallowed control states,
			// then the disallowed and required modifier keys. Two entries share PageUp, PageDown,
			// Up and Down, and their modifier masks keep them apart: the plain one disallows Alt,
			// Ctrl and Shift, while the other requires Ctrl and Shift together.
			PreviewThumbnailKeyActionMapping[] mappingList = new PreviewThumbnailKeyActionMapping[]
				{
					new PreviewThumbnailKeyActionMapping( System.Windows.Forms.Keys.PageUp , UltraPrintPreviewThumbnailAction.ScrollPageUp , 0 , UltraPrintPreviewThumbnailStates.Pages, SpecialKeys.Alt | SpecialKeys.Ctrl | SpecialKeys.Shift , 0 ),
					new PreviewThumbnailKeyActionMapping( System.Windows.Forms.Keys.PageUp , UltraPrintPreviewThumbnailAction.ScrollToTop , 0 , UltraPrintPreviewThumbnailStates.Pages, 0 , SpecialKeys.Ctrl | SpecialKeys.Shift ),
					new PreviewThumbnailKeyActionMapping( System.Windows.Forms.Keys.PageDown , UltraPrintPreviewThumbnailAction.ScrollPageDown , 0 , UltraPrintPreviewThumbnailStates.Pages, SpecialKeys.Alt | SpecialKeys.Ctrl | SpecialKeys.Shift , 0 ),
					new PreviewThumbnailKeyActionMapping( System.Windows.Forms.Keys.PageDown , UltraPrintPreviewThumbnailAction.ScrollToBottom , 0 , UltraPrintPreviewThumbnailStates.Pages, 0 , SpecialKeys.Ctrl | SpecialKeys.Shift ),
					new PreviewThumbnailKeyActionMapping( System.Windows.Forms.Keys.Home , UltraPrintPreviewThumbnailAction.ScrollToTop , 0 , UltraPrintPreviewThumbnailStates.Pages, 0 , 0 ),
					new PreviewThumbnailKeyActionMapping( System.Windows.Forms.Keys.End , UltraPrintPreviewThumbnailAction.ScrollToBottom , 0 , UltraPrintPreviewThumbnailStates.Pages, 0 , 0 ),
					new PreviewThumbnailKeyActionMapping( System.Windows.Forms.Keys.Up , UltraPrintPreviewThumbnailAction.ScrollUp , 0 , UltraPrintPreviewThumbnailStates.Pages, SpecialKeys.Alt | SpecialKeys.Ctrl | SpecialKeys.Shift , 0 ),
					new PreviewThumbnailKeyActionMapping( System.Windows.Forms.Keys.Up , UltraPrintPreviewThumbnailAction.ScrollToTop , 0 , UltraPrintPreviewThumbnailStates.Pages, 0 , SpecialKeys.Ctrl | SpecialKeys.Shift ),
					new PreviewThumbnailKeyActionMapping( System.Windows.Forms.Keys.Down , UltraPrintPreviewThumbnailAction.ScrollDown , 0 , UltraPrintPreviewThumbnailStates.Pages, SpecialKeys.Alt | SpecialKeys.Ctrl | SpecialKeys.Shift , 0 ),
					new PreviewThumbnailKeyActionMapping( System.Windows.Forms.Keys.Down , UltraPrintPreviewThumbnailAction.ScrollToBottom , 0 , UltraPrintPreviewThumbnailStates.Pages, 0 , SpecialKeys.Ctrl | SpecialKeys.Shift ),
					new PreviewThumbnailKeyActionMapping( System.Windows.Forms.Keys.Left , UltraPrintPreviewThumbnailAction.ScrollToPreviousPage , 0 , UltraPrintPreviewThumbnailStates.Pages , SpecialKeys.Alt | SpecialKeys.Ctrl | SpecialKeys.Shift, 0 ),
					new PreviewThumbnailKeyActionMapping( System.Windows.Forms.Keys.Right , UltraPrintPreviewThumbnailAction.ScrollToNextPage , 0 , UltraPrintPreviewThumbnailStates.Pages , SpecialKeys.Alt | SpecialKeys.Ctrl | SpecialKeys.Shift, 0 ),
				};

			// Mappings are added in array order, so where several mappings could match the same
			// key, the earlier one comes first in the collection.
			foreach ( PreviewThumbnailKeyActionMapping mapping in mappingList )
				this.Add( mapping );
		}
		/// <summary>
		/// Gets or sets the PreviewThumbnailKeyActionMapping at the 
		/// specified index.
		/// </summary>
		public PreviewThumbnailKeyActionMapping this[int index]
		{
			get
			{
				// Mappings are loaded on demand, so every accessor first makes sure the defaults
				// are present before it touches the list.
				this.VerifyMappingsAreLoaded();
				return (PreviewThumbnailKeyActionMapping)this.GetItem( index );
			}
			set
			{
				// The setter replaces the entry in the underlying list directly, so the value is
				// not checked against the mapping type here.
				this.VerifyMappingsAreLoaded();
				this.List[index] = value;
			}
		}

		/// <summary>
		/// Returns an enumerator that can iterate through the collection.
		/// </summary>
		public PreviewThumbnailKeyActionMappingEnumerator GetEnumerator()
		{
			// The enumerator walks the live collection, so the defaults must be loaded before it
			// is created or enumeration could see an empty list.
			this.VerifyMappingsAreLoaded();
			return new PreviewThumbnailKeyActionMappingEnumerator( this );
		}

		/// <summary>
		/// Returns a boolean indicating whether the specified UltraPrintPreviewThumbnailAction command identifier is allowed for 
		/// the given state (defined by <see cref="UltraPrintPreviewThumbnailStates"/>).
		/// </summary>
		/// <param name="actionCode">The ActionCode to check</param>
		/// <param name="currentState">A value representing the current state of the UltraPrintPreviewThumbnail.</param>
		/// <returns>A boolean indicating whether the specified action is allowed.</returns>
		public bool IsActionAllowed( UltraPrintPreviewThumbnailAction actionCode, UltraPrintPreviewThumbnailStates currentState )
		{
			// The state enum is cast to int before it reaches the base check, so only flags that
			// fit in the lower 32 bits can take part in the test.
			return base.IsActionAllowed( actionCode, (int)currentState );
		}

		/// <summary>
		/// Copies the elements of the collection into an existing array of type PreviewThumbnailKeyActionMapping, 
		/// starting at the destination array index index.
		/// </summary>
		/// <param name="array">The array the collection will be copied to.</param>
		/// <param name="index">The index in the destination array at which the collection element will start to be copied at</param>
		new public void CopyTo( PreviewThumbnailKeyActionMapping[] array, int index )
		{
			// The defaults are loaded before copying, so the destination array receives the
			// default mappings even when nothing has read the collection yet.
			this.VerifyMappingsAreLoaded();
			base.CopyTo( array, index );
		}

		/// <summary>
		/// Creates a new ActionStateMappingsCollection that is initialized with defaults.
		/// </summary>
		protected override ActionStateMappingsCollection CreateActionStateMappingsCollection()
		{
			// Every action here requires the Default state. The page-stepping actions also need
			// the scroll-to-top or scroll-to-bottom flag, so stepping back needs the top direction
			// enabled and stepping forward needs the bottom direction enabled.
			ActionStateMapping[] mappings = new ActionStateMapping[] 
			{
				new ActionStateMapping( UltraPrintPreviewThumbnailAction.ScrollPageUp		, 0, 
					(long)UltraPrintPreviewThumbnailStates.Default ),
				new ActionStateMapping( UltraPrintPreviewThumbnailAction.ScrollPageDown	, 0, 
					(long)UltraPrintPreviewThumbnailStates.Default ),
				new ActionStateMapping( UltraPrintPreviewThumbnailAction.ScrollToTop		, 0, 
					(long)UltraPrintPreviewThumbnailStates.Default ),
				new ActionStateMapping( UltraPrintPreviewThumbnailAction.ScrollToBottom		, 0, 
					(long)UltraPrintPreviewThumbnailStates.Default ),
				new ActionStateMapping( UltraPrintPreviewThumbnailAction.ScrollUp			, 0, 
					(long)UltraPrintPreviewThumbnailStates.Default ),
				new ActionStateMapping( UltraPrintPreviewThumbnailAction.ScrollDown			, 0, 
					(long)UltraPrintPreviewThumbnailStates.Default ),
				new ActionStateMapping( UltraPrintPreviewThumbnailAction.ScrollPageLeft		, 0, 
					(long)UltraPrintPreviewThumbnailStates.Default ),
				new ActionStateMapping( UltraPrintPreviewThumbnailAction.ScrollPageRight	, 0, 
					(long)UltraPrintPreviewThumbnailStates.Default ),
				new ActionStateMapping( UltraPrintPreviewThumbnailAction.ScrollToLeft		, 0, 
					(long)UltraPrintPreviewThumbnailStates.Default ),
				new ActionStateMapping( UltraPrintPreviewThumbnailAction.ScrollToRight		, 0, 
					(long)UltraPrintPreviewThumbnailStates.Default ),
				new ActionStateMapping( UltraPrintPreviewThumbnailAction.ScrollLeft			, 0, 
					(long)UltraPrintPreviewThumbnailStates.Default ),
				new ActionStateMapping( UltraPrintPreviewThumbnailAction.ScrollRight		, 0, 
					(long)UltraPrintPreviewThumbnailStates.Default ),
				new ActionStateMapping( UltraPrintPreviewThumbnailAction.ScrollToFirstPage	, 0, 
					(long)UltraPrintPreviewThumbnailStates.Default | (long)UltraPrintPreviewThumbnailStates.IsScrollToTopEnabled ),
				new ActionStateMapping( UltraPrintPreviewThumbnailAction.ScrollToLastPage	, 0, 
					(long)UltraPrintPreviewThumbnailStates.Default | (long)UltraPrintPreviewThumbnailStates.IsScrollToBottomEnabled ),
				new ActionStateMapping( UltraPrintPreviewThumbnailAction.ScrollToPreviousPage	, 0, 
					(long)UltraPrintPreviewThumbnailStates.Default | (long)UltraPrintPreviewThumbnailStates.IsScrollToTopEnabled ),
				new ActionStateMapping( UltraPrintPreviewThumbnailAction.ScrollToNextPage , 0, 
					(long)UltraPrintPreviewThumbnailStates.Default | (long)UltraPrintPreviewThumbnailStates.IsScrollToBottomEnabled ),
				new ActionStateMapping( UltraPrintPreviewThumbnailAction.ZoomIn				, 0, 
					(long)UltraPrintPreviewThumbnailStates.Default), 
				new ActionStateMapping( UltraPrintPreviewThumbnailAction.ZoomOut			, 0, 
					(long)UltraPrintPreviewThumbnailStates.Default),
			};
			// An action left out of this table has no state rule in the returned collection.
			return new ActionStateMappingsCollection( mappings );
		}
		/// <summary>
		/// Non-inclusive enumerator for a PreviewThumbnailKeyActionMappingCollection.
		/// </summary>
		public class PreviewThumbnailKeyActionMappingEnumerator : DisposableObjectEnumeratorBase
		{
			/// <summary>
			/// Initializes a new <see cref="PreviewThumbnailKeyActionMappingEnumerator"/>
			/// </summary>
			public PreviewThumbnailKeyActionMappingEnumerator( PreviewThumbnailKeyActionMappingsCollection mappings )
				: base( mappings )
			{

			}

			/// <summary>
			/// Gets the current item in the collection.
			/// </summary>
			public new PreviewThumbnailKeyActionMapping Current
			{
				get
				{
					// This cast assumes the owning collection holds only thumbnail mappings; any
					// other item type throws InvalidCastException here.
					return (PreviewThumbnailKeyActionMapping)base.Current;
				}
			}
		}
	}
}
