using Infragistics.Shared;
using Infragistics.Win;
using System;

using System.ComponentModel;
using System.ComponentModel.Design;
using System.Drawing.Design;
using System.Drawing;

namespace Infragistics.Win.UltraWinEditors
{
	#region UltraTimeZoneEditor

	[Designer(typeof(UltraComboEditorDesigner), typeof(IDesigner))]
	[LicenseProvider(typeof(UltraLicenseProvider))]
	[UltraLicense("UltraTimeZoneEditor")]
    [LocalizedDescription("LD_UltraTimeZoneEditor")]
    [ToolboxBitmap(typeof(UltraTimeZoneEditor))]
	[DefaultProperty("Text")]
	[DefaultEvent("ValueChanged")]
	public class UltraTimeZoneEditor : UltraComboEditor, IUltraLicensedComponent, IProvidesEmbeddableEditor
	{
		#region Private Vars

		private Infragistics.Shared.UltraLicense license = null;

		#endregion Private Vars 

		#region Constructor
		public UltraTimeZoneEditor()
		{
			// A missing license file is swallowed so that the control can still be built; license
			// then stays null.
			try
			{
				this.license = LicenseManager.Validate(typeof(UltraTimeZoneEditor), this) as Infragistics.Shared.UltraLicense;
			}
			catch (System.IO.FileNotFoundException)
			{
			}
		}
		#endregion Constructor

		#region TimeZoneEditor
		protected internal virtual Infragistics.Win.TimeZoneEditor TimeZoneEditor
		{
			get
			{
				// The cast relies on CreateEditorWithText always building a TimeZoneEditor; any
				// other editor type would make this null.
				return this.EditorWithCombo as Infragistics.Win.TimeZoneEditor;
			}
		}
		#endregion TimeZoneEditor

		#region ValueList

		/// <summary>
		/// Returns the value list being used by the internal editorwithcombo
		/// </summary>
		protected internal override ValueList ValueList
		{
			get
			{
				// The base ValueList is replaced by the editor's internal list, so items always
				// come from the time zone editor and not from a data source.
				return this.TimeZoneEditor.InternalValueList;
			}
		}

		#endregion ValueList

		#region TimeZoneEditorCopy

		internal TimeZoneEditor TimeZoneEditorCopy
		{
			get
			{
				// This is the editor handed out through IProvidesEmbeddableEditor, which is a
				// separate object from the one behind EditorWithCombo.
				return this.ProvidedEditor as TimeZoneEditor;
			}
		}

		#endregion TimeZoneEditorCopy

		#region Base Class Overrides

		#region DefaultDropDownListWidth
		/// <summary>
		/// -1 lets the drop-down width follow the base default rather than a fixed pixel width.
		/// </summary>
		protected internal override int DefaultDropDownListWidth { get { return -1; } }
		#endregion									// DefaultDropDownListWidth

		#region DefaultHasMRUList
		protected internal override bool DefaultHasMRUList { get { return false; } }
		#endregion //DefaultHasMRUList

		#region DefaultMaxMRUItems
		protected internal override int DefaultMaxMRUItems { get { return 5; } }
		#endregion //DefaultMaxMRUItems

		#region DefaultMaxDropDownItems
		protected internal override int DefaultMaxDropDownItems { get { return 15; } }
		#endregion //DefaultMaxDropDownItems

		#region DefaultDropDownStyle

		protected internal override DropDownStyle DefaultDropDownStyle
		{
			get
			{
				// DropDown allows typing into the text area as well as picking from the list.
				return DropDownStyle.DropDown;
			}
		}

		#endregion // DefaultDropDownStyle

		#region ShowFontTypeIndicator

		private const bool defaultShowFontTypeIndicator = true;

		#endregion										// ShowFontTypeIndicator

		#region ShowSymbolsInFont

		private const bool defaultShowTimeZonesInFont = true;

		#endregion //ShowSymbolsInFont

		#region Items

		/// <summary>
		/// Returns the collection of value list items that determine the values supported by the editor.
		/// </summary>
		/// <remarks>
		/// <p class="body">The <b>Items</b> collection determines the values supported by the editor. If <b>ValidationStrategy</b> is set to <b>Items</b>,
		/// only values from this collection will be accepted by the editor.</p>
		/// </remarks>
		[Browsable( false )]
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		public override ValueListItemsCollection Items
		{
			get
			{
				// This is hidden from the designer and from serialization because the items are
				// generated from system zones and would be rebuilt anyway.
				return base.Items; 
			}
		}	

		#endregion //Items

		#endregion //Base Class Overrides

		#region OnEnter

		/// <summary>
		/// Called when the control is entered; selects all text when the control is always in edit mode.
		/// </summary>
		/// <param name="e">Event Args.</param>
		protected override void OnEnter(EventArgs e)
		{
			base.OnEnter( e );

			// Only when always in edit mode is the text box live on entry, so selecting all text
			// makes sense only then.
			if ( this.AlwaysInEditMode )
			{
				this.EditorWithCombo.TextBox.SelectAll();
			}
		}

		#endregion OnEnter

		#region RefreshList
		public override void RefreshList()
		{
			this.TimeZoneEditor.RefreshList();
		}	
		#endregion									// RefreshList

		/// <summary>
		/// called during initialization of the controls.
		/// </summary>
		protected override void OnCreateControl()
		{
			base.OnCreateControl();

			this.RefreshList();

			// cachedSelectedIndex of -1 means no item was chosen, so the editor falls back to the
			// local zone; an index set before creation is left as is.
			if ( this.cachedSelectedIndex == -1 )
			{
				// The list must already be filled by RefreshList above, otherwise the lookup runs
				// against an empty list and the text becomes empty.
				Infragistics.Win.TimeZoneInfo info = this.TimeZoneEditor.FindByStandardName(TimeZone.CurrentTimeZone.StandardName);
				// If the local standard name matches no listed zone, the text is cleared rather
				// than left with stale content.
				string text = info != null ? info.DisplayName : string.Empty;

				this.Text = text;
			}
		}
		/// <summary>
		/// Invoked via ISupportInitialize.BeginInit, which for controls implies the InitializeComponent method.
		/// Allows the implementing class to participate in initialization with at the beginning of the InitializeComponents method.
		/// </summary>		
		protected override void OnBeginInit()
		{
			base.OnBeginInit();

			// The list is filled at the start of initialization so that properties set by
			// InitializeComponent can resolve against real items.
			this.RefreshList();
		}

		#region IProvidesEmbeddableEditor Members

		Infragistics.Win.EmbeddableEditorBase IProvidesEmbeddableEditor.Editor
		{
			get
			{
				IProvidesEmbeddableEditor provider = this;
				// provider is this and so never null, so the copy provided for embedding is always
				// returned.
				return (null != provider) ? this.TimeZoneEditorCopy : null;
			}
		}

		#endregion

		#region IUltraLicensedComponent Members

		Infragistics.Shared.UltraLicense Infragistics.Shared.IUltraLicensedComponent.License
		{
			get { return license; }
		}

		#endregion

		#region FindString / FindStringExact


		/// <summary>
		/// Finds (does not select) the first item whose value matches the specified text.
		/// </summary>
		/// <param name="s">The text to search for. Normal wildcard affects are supported, ie '?' matches any
		/// single character, '*' matches zero or more characters.</param>
		/// <returns>The index of the found item, or -1 if an item could not be found.</returns>
		public override int FindString(string s)
		{
			// The list may still be empty before the control is created, so it is filled first;
			// otherwise every search returns -1.
			if (this.TimeZoneEditor.InternalValueList.ValueListItems.Count == 0)
				this.RefreshList();

			int index = -1;

			// GetValue reports the match position through index; if nothing is found, the index
			// keeps its starting value of -1.
			this.TimeZoneEditor.ValueList.GetValue(s, ref index);
			return index;
		}

		/// <summary>
		/// Finds (does not select) the first item whose value matches the specified text that appears in the list after the specified
		/// starting index
		/// </summary>
		/// <param name="s">The text to search for. Normal wildcard affects are supported, ie '?' matches any
		/// single character, '*' matches zero or more characters.</param>
		/// <param name="startIndex">The index at which to begin the search.</param>
		/// <returns>The index of the found item, or -1 if an item could not be found.</returns>
		public override int FindString(string s, int startIndex)
		{
			if (this.TimeZoneEditor.InternalValueList.ValueListItems.Count == 0)
				this.RefreshList();

			// The search begins from startIndex, so a caller passing the last hit's index can step
			// through further matches.
			int index = startIndex;

			this.TimeZoneEditor.ValueList.GetValue(s, ref index);
			return index;
		}

		/// <summary>
		/// Finds (does not select) the first item whose value matches the specified text exactly.
		/// </summary>
		/// <param name="s">The text to search for. The comparison is case insensitive.</param>		
		/// <returns>The index of the found item, or -1 if an item could not be found.</returns>
		public override int FindStringExact(string s)
		{
			if (this.TimeZoneEditor.InternalValueList.ValueListItems.Count == 0)
				this.RefreshList();

			int index = -1;   
			object foundValue = null;
			foundValue = this.TimeZoneEditor.ValueList.GetValue(s, ref index);

			// A null value or an index of -1 both mean GetValue found nothing, and either one
			// gives -1.
			if (foundValue == null || index == -1)			
				return -1;

			else
			{
				// GetValue can match loosely, so the exact case of the display text is checked
				// again here; a hit that differs only in case returns -1.
				if (s.Equals(this.TimeZoneEditor.InternalValueList.ValueListItems[index].DisplayText))
					return index;
				else
					return -1;
			}
		}

		/// <summary>
		/// Finds (does not select) the first item whose value matches the specified text exactly in the items after the specified stating index.
		/// </summary>
		/// <param name="s">The text to search for. The comparison is case insensitive.</param>
		/// <param name="startIndex">The index at which to begin the search.</param>
		/// <returns>The index of the found item, or -1 if an item could not be found.</returns>
		public override int FindStringExact(string s, int startIndex)
		{
			if (this.TimeZoneEditor.InternalValueList.ValueListItems.Count == 0)
				this.RefreshList();

			int index = startIndex;
			object foundValue = null;
			foundValue = this.TimeZoneEditor.ValueList.GetValue(s, ref index);

			if (foundValue == null || index == -1)
				return -1;
			else
			{
				if (s.Equals(this.TimeZoneEditor.InternalValueList.ValueListItems[index].DisplayText))
					return index;
				else
					return -1;
			}
		}
		#endregion //FindString / FindStringExact

		#region FindByStandardName
		/// <summary>
		/// Returns null through the inner editor when no zone has that standard name, as the use in
		/// OnCreateControl expects.
		/// </summary>
		public TimeZoneInfo FindByStandardName(string standardName)
		{
			return this.TimeZoneEditor.FindByStandardName(standardName);
		}
		#endregion //FindByStandardName

		#region OnSubObjectPropChanged

		/// <summary>
		/// Called when a property has been changed on an object that is contained by the parent and is -ChangeEvents-enabled.
		/// </summary>
		/// <param name="propChangeInfo"></param>
		protected override void OnSubObjectPropChanged(PropChangeInfo propChangeInfo)
		{
            // Only a font change on the value list's appearance rebuilds the items, so that
            // entries drawn in the font are measured again; other changes go straight to the base.
            if ( propChangeInfo.Source is ValueList &&
                null != propChangeInfo.Trigger &&
                (AppearancePropIds)propChangeInfo.Trigger.PropId == AppearancePropIds.Font)
			{
                // refresh the list for the new font
                this.TimeZoneEditor.RefreshList();
			}

			// The base runs after the refresh so that its handling sees the rebuilt items.
			base.OnSubObjectPropChanged(propChangeInfo);
		}

        #endregion //OnSubObjectPropChanged

        #region CreateEditorWithText

        protected override EditorWithText CreateEditorWithText()
        {
            // The editor type is fixed here; the TimeZoneEditor property depends on it.
            return new TimeZoneEditor();
        }

		/// <summary>
        /// Factory method for creating the internal EditorWithText.
        /// </summary>
        /// <returns>EditorWithText.</returns>
		protected override EditorWithText CreateEditorWithText(EmbeddableEditorOwnerBase owner)
		{
			return new TimeZoneEditor(owner);
        }
		#endregion CreateEditorWithText

		#region Hidden properties

		#region InitializeDataItem

		/// <summary>
		/// Binding-related members are hidden because the items never come from a data source.
		/// </summary>
		[Browsable(false)]
		[EditorBrowsableAttribute(EditorBrowsableState.Never)]
		public new event InitializeDataItemHandler InitializeDataItem
		{
			add
			{
				base.InitializeDataItem += value;
			}
			remove
			{
				base.InitializeDataItem -= value;
			}
		}

		#endregion //InitializeDataItem

		#region ValueMember
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[EditorBrowsableAttribute(EditorBrowsableState.Never)]
		public new string ValueMember
		{
			get
			{
				return base.ValueMember;
			}
			set
			{
				base.ValueMember = value;
			}
		}	
		#endregion //ValueMember	

		#region DisplayMember
		[Browsable(false)]
		[EditorBrowsableAttribute(EditorBrowsableState.Never)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public new string DisplayMember
		{
			get { return base.DisplayMember; }
			set { base.DisplayMember = value; }
		}	
		#endregion //DisplayMember		

		#region DataMember
		[Browsable(false)]
		[EditorBrowsableAttribute(EditorBrowsableState.Never)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public new string DataMember
		{
			get
			{
				return base.DataMember;
			}
			set
			{
				base.DataMember = value;
			}
		}	
		#endregion //DataMember	

		#region DataSource

		[Browsable(false)]
		[EditorBrowsableAttribute(EditorBrowsableState.Never)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public new object DataSource
		{
			get
			{
				return base.DataSource;
			}
			set
			{
				base.DataSource = value;
			}
		}

		#endregion //DataSource

		#endregion //Hidden properties

	}	
	#endregion UltraTimeZoneEditor
}
