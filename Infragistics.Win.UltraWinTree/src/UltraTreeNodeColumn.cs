#region Using directives
using System;
using System.Globalization;
using System.Drawing;
using System.Data;
using System.Drawing.Design;
using System.Collections;
using System.Text;
using System.Reflection;
using System.Security;
using System.Security.Permissions;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.ComponentModel.Design.Serialization;
using System.Windows.Forms;
using System.Runtime.Serialization;

using Infragistics.Win;
using Infragistics.Win.Design;
using Infragistics.Shared.Serialization;
using Infragistics.Win.Layout;
using Infragistics.Win.UltraWinDataSource;

using Infragistics.Shared;

#endregion // Using directives

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// Represents a column of an UltraTreeColumnSet.
	/// </summary>
	[Serializable]
	[ TypeConverter( typeof(UltraTreeNodeColumn.UltraTreeNodeColumnTypeConverter) ) ]
	public partial class UltraTreeNodeColumn : KeyedSubObjectBase, 
		ISerializable,
		IDeserializationCallback, ISelectableItem, IAdjustableLayoutItem,
		IValueListsCollectionProvider
	{
		private bool visible = true;
		private const bool defaultVisible                       = true;
		internal const Infragistics.Win.UltraWinTree.SortType defaultSortType						= Infragistics.Win.UltraWinTree.SortType.None;
		private const int  defaultMaxLength							= 0;		
		private const Infragistics.Win.UltraWinTree.Nullable defaultNullable						= Infragistics.Win.UltraWinTree.Nullable.Automatic;

		UltraTreeColumnSet columnSet = null;
		DefaultableBoolean allowSorting = DefaultableBoolean.Default;
		GridBagLayoutAllowMoving allowMoving = GridBagLayoutAllowMoving.Default;
		DefaultableBoolean canShowExpansionIndicator = DefaultableBoolean.Default;
		AppearanceHolder cellAppearanceHolder = null;
		DefaultableBoolean cellWrapText = DefaultableBoolean.Default;
		DefaultableBoolean showSortIndicators = DefaultableBoolean.Default;
		System.Collections.IComparer sortComparer = null;
		SortType sortType = SortType.None;
		UltraTreeNodeLayoutInfo layoutInfo = null;
		string nullText = string.Empty;
		private ColumnSettingsResolved settingsResolved = null;
		private HeaderLayoutItem headerLayoutItem = null;
		private CellLayoutItem cellLayoutItem = null;
		private string text = string.Empty;
		private ColumnMetrics metrics = null;
		UltraTreeNodeColumnEditorOwner editorOwner = null;
		UltraTreeNodeColumn clonedFromColumn = null;
		System.Type dataType = defaultDataType;
		private EmbeddableEditorBase editor = null;
		private Control editorControl = null;
		private string editorControlName = null;
		private string format = string.Empty;
		private IFormatProvider formatProvider = null;
		AppearanceHolder headerAppearanceHolder = null;
		private IValueList valueList = null;
		
		private bool isChaptered = false;
		/// <summary>
		/// Used to indicate that the column header is currently being span resized.
		/// </summary>
		private bool isSpanResizing = false;
		string mapToColumn = string.Empty;
		ColumnAutoSizeMode autoSizeMode = ColumnAutoSizeMode.Default;

		// Name of the control implementing IValueList that is used as the
		// value list of the column, resolved once the control is available.
		//
		private string valueListControlName = null;

		AppearanceHolder activeCellAppearanceHolder = null;

		private AllowCellEdit allowCellEdit = AllowCellEdit.Default;
		private bool enabled = true;
		private TipStyleCell tipStyleCell = TipStyleCell.Default;
		private int maxLength = defaultMaxLength;
		private Infragistics.Win.UltraWinTree.Nullable nullable = defaultNullable;

		/// <summary>
		/// Constructor.
		/// </summary>
		public UltraTreeNodeColumn( )    // base class ctor is invoked with key if assigned
		{
		}

		/// <summary>
		/// Constructor.
		/// </summary>
		/// <param name="columnSet"></param>
		/// <param name="key"></param>
		internal UltraTreeNodeColumn( UltraTreeColumnSet columnSet, string key ) : 
			base( key )
		{ 
			this.columnSet = columnSet;
		}

		/// <summary>
		/// Constructor.
		/// </summary>
		/// <param name="key"></param>
		internal UltraTreeNodeColumn( string key ) : 
			base( key )
		{ 
		}

		#region ActiveCellAppearance

		/// <summary>
		/// Returns or sets the appearance of the active cell in this column.
		/// </summary>
		[LocalizedDescription("LD_P_UltraTreeNodeColumn_ActiveCellAppearance")]
		[LocalizedCategory("LC_Appearance")]
		public AppearanceBase ActiveCellAppearance
		{
			get
			{
				if ( null == this.activeCellAppearanceHolder )
				{
					this.activeCellAppearanceHolder = new AppearanceHolder( );
					this.activeCellAppearanceHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
				}

				// The holder is attached to the control's appearance collection the first time it
				// is read while a control exists. Reading the property before the column joins a
				// tree leaves it unattached, and a later read attaches it.
				if ( null == this.activeCellAppearanceHolder.Collection && null != this.Control )
					this.activeCellAppearanceHolder.Collection = this.Control.Appearances;

				return this.activeCellAppearanceHolder.Appearance;
			}
			set
			{
				if ( null == this.activeCellAppearanceHolder )
				{
					this.activeCellAppearanceHolder = new AppearanceHolder( );
					this.activeCellAppearanceHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
				}

				// Setting the same appearance again raises no notification.
				if ( value != this.activeCellAppearanceHolder.Appearance )
				{
					this.activeCellAppearanceHolder.Appearance = value;
					this.NotifyPropChange( PropertyIds.ActiveCellAppearance );
				}
			}
		}

		/// <summary>
		/// Returns true if an ActiveCellAppearance object has been created.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public bool HasActiveCellAppearance
		{
			get
			{
				return null != this.activeCellAppearanceHolder && this.activeCellAppearanceHolder.HasAppearance;
			}
		}

		/// <summary>
		/// Returns true if the ActiveCellAppearance property should be persisted.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		protected bool ShouldSerializeActiveCellAppearance()
		{
			// A holder that exists but has only default settings is not written out.
			return this.HasActiveCellAppearance && this.activeCellAppearanceHolder.ShouldSerialize( );
		}

		/// <summary>
		/// Resets the ActiveCellAppearance property to its default value.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetActiveCellAppearance()
		{
			if ( this.HasActiveCellAppearance )
			{
				this.activeCellAppearanceHolder.Reset( );
				this.NotifyPropChange( PropertyIds.ActiveCellAppearance );
			}
		}

		#endregion // ActiveCellAppearance

		#region AllowCellEdit

		/// <summary>
		/// Returns or sets whether the cells of this column can be edited.
		/// </summary>
		[LocalizedDescription("LD_P_UltraTreeNodeColumn_AllowCellEdit")]
		[LocalizedCategory("LC_Behavior")]
		public AllowCellEdit AllowCellEdit
		{
			get
			{
				return this.allowCellEdit;
			}
			set
			{
				if ( value != this.allowCellEdit )
				{
					this.allowCellEdit = value;
					this.NotifyPropChange( PropertyIds.AllowCellEdit );
				}
			}
		}

		/// <summary>
		/// Returns true if the AllowCellEdit property should be persisted.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		protected bool ShouldSerializeAllowCellEdit()
		{
			return this.allowCellEdit != AllowCellEdit.Default;
		}

		/// <summary>
		/// Resets the AllowCellEdit property to its default value.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetAllowCellEdit()
		{
			this.AllowCellEdit = AllowCellEdit.Default;
		}

		#endregion // AllowCellEdit

		#region AllowMoving

		/// <summary>
		/// Returns or sets whether the column can be moved by the user.
		/// </summary>
		[LocalizedCategory("LC_Behavior")]
		[LocalizedDescription("LD_P_UltraTreeNodeColumn_AllowMoving")]
		public GridBagLayoutAllowMoving AllowMoving
		{
			get
			{
				return this.allowMoving;
			}
			set
			{
				if ( value != this.allowMoving )
				{
					this.allowMoving = value;
					this.NotifyPropChange( PropertyIds.AllowMoving );
				}
			}
		}

		/// <summary>
		/// Returns true if the AllowMoving property should be persisted.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		protected bool ShouldSerializeAllowMoving()
		{
			return this.allowMoving != GridBagLayoutAllowMoving.Default;
		}

		/// <summary>
		/// Resets the AllowMoving property to its default value.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetAllowMoving()
		{
			this.AllowMoving = GridBagLayoutAllowMoving.Default;
		}

		#endregion // AllowMoving

		#region AllowSorting

		/// <summary>
		/// Returns or sets whether the nodes can be sorted by this column.
		/// </summary>
		[LocalizedDescription("LD_P_UltraTreeNodeColumn_AllowSorting")]
		[LocalizedCategory("LC_Behavior")]
		public DefaultableBoolean AllowSorting
		{
			get
			{
				return this.allowSorting;
			}
			set
			{
				if ( value != this.allowSorting )
				{
					this.allowSorting = value;
					this.NotifyPropChange( PropertyIds.AllowSorting );
				}
			}
		}

		/// <summary>
		/// Returns true if the AllowSorting property should be persisted.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		protected bool ShouldSerializeAllowSorting()
		{
			return this.allowSorting != DefaultableBoolean.Default;
		}

		/// <summary>
		/// Resets the AllowSorting property to its default value.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetAllowSorting()
		{
			this.AllowSorting = DefaultableBoolean.Default;
		}

		#endregion // AllowSorting

		#region AutoSizeMode

		/// <summary>
		/// Returns or sets how the column is auto-sized.
		/// </summary>
		[LocalizedCategory("LC_Behavior")]
		[LocalizedDescription("LD_P_UltraTreeNodeColumn_AutoSizeMode")]
		public ColumnAutoSizeMode AutoSizeMode
		{
			get
			{
				return this.autoSizeMode;
			}
			set
			{
				if ( value != this.autoSizeMode )
				{
					this.autoSizeMode = value;
					this.NotifyPropChange( PropertyIds.AutoSizeMode );
				}
			}
		}

		/// <summary>
		/// Returns true if the AutoSizeMode property should be persisted.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		protected bool ShouldSerializeAutoSizeMode()
		{
			return this.autoSizeMode != ColumnAutoSizeMode.Default;
		}

		/// <summary>
		/// Resets the AutoSizeMode property to its default value.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetAutoSizeMode()
		{
			this.AutoSizeMode = ColumnAutoSizeMode.Default;
		}

		#endregion // AutoSizeMode

		#region CanShowExpansionIndicator

		/// <summary>
		/// Returns or sets whether the column can show the expansion indicator.
		/// </summary>
		[LocalizedDescription("LD_P_UltraTreeNodeColumn_CanShowExpansionIndicator")]
		[LocalizedCategory("LC_Behavior")]
		public DefaultableBoolean CanShowExpansionIndicator
		{
			get
			{
				return this.canShowExpansionIndicator;
			}
			set
			{
				if ( value != this.canShowExpansionIndicator )
				{
					this.canShowExpansionIndicator = value;
					this.NotifyPropChange( PropertyIds.CanShowExpansionIndicator );
				}
			}
		}

		/// <summary>
		/// Returns true if the CanShowExpansionIndicator property should be persisted.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		protected bool ShouldSerializeCanShowExpansionIndicator()
		{
			return this.canShowExpansionIndicator != DefaultableBoolean.Default;
		}

		/// <summary>
		/// Resets the CanShowExpansionIndicator property to its default value.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetCanShowExpansionIndicator()
		{
			this.CanShowExpansionIndicator = DefaultableBoolean.Default;
		}

		#endregion // CanShowExpansionIndicator

		#region CellAppearance

		/// <summary>
		/// Returns or sets the appearance of the cells in this column.
		/// </summary>
		[LocalizedCategory("LC_Appearance")]
		[LocalizedDescription("LD_P_UltraTreeNodeColumn_CellAppearance")]
		public AppearanceBase CellAppearance
		{
			get
			{
				if ( null == this.cellAppearanceHolder )
				{
					this.cellAppearanceHolder = new AppearanceHolder( );
					this.cellAppearanceHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
				}

				if ( null == this.cellAppearanceHolder.Collection && null != this.Control )
					this.cellAppearanceHolder.Collection = this.Control.Appearances;

				return this.cellAppearanceHolder.Appearance;
			}
			set
			{
				if ( null == this.cellAppearanceHolder )
				{
					this.cellAppearanceHolder = new AppearanceHolder( );
					this.cellAppearanceHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
				}

				if ( value != this.cellAppearanceHolder.Appearance )
				{
					this.cellAppearanceHolder.Appearance = value;
					this.NotifyPropChange( PropertyIds.CellAppearance );
				}
			}
		}

		/// <summary>
		/// Returns true if a CellAppearance object has been created.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public bool HasCellAppearance
		{
			get
			{
				return null != this.cellAppearanceHolder && this.cellAppearanceHolder.HasAppearance;
			}
		}

		/// <summary>
		/// Returns true if the CellAppearance property should be persisted.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		protected bool ShouldSerializeCellAppearance()
		{
			return this.HasCellAppearance && this.cellAppearanceHolder.ShouldSerialize( );
		}

		/// <summary>
		/// Resets the CellAppearance property to its default value.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetCellAppearance()
		{
			if ( this.HasCellAppearance )
			{
				this.cellAppearanceHolder.Reset( );
				this.NotifyPropChange( PropertyIds.CellAppearance );
			}
		}

		#endregion // CellAppearance

		#region CellWrapText

		/// <summary>
		/// Returns or sets whether the text in the cells of this column wraps.
		/// </summary>
		[LocalizedCategory("LC_Behavior")]
		[LocalizedDescription("LD_P_UltraTreeNodeColumn_CellWrapText")]
		public DefaultableBoolean CellWrapText
		{
			get
			{
				return this.cellWrapText;
			}
			set
			{
				if ( value != this.cellWrapText )
				{
					this.cellWrapText = value;
					this.NotifyPropChange( PropertyIds.CellWrapText );
				}
			}
		}

		/// <summary>
		/// Returns true if the CellWrapText property should be persisted.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		protected bool ShouldSerializeCellWrapText()
		{
			return this.cellWrapText != DefaultableBoolean.Default;
		}

		/// <summary>
		/// Resets the CellWrapText property to its default value.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetCellWrapText()
		{
			this.CellWrapText = DefaultableBoolean.Default;
		}

		#endregion // CellWrapText

		#region ColumnSet

		/// <summary>
		/// Returns the column set this column belongs to.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public UltraTreeColumnSet ColumnSet
		{
			get
			{
				return this.columnSet;
			}
		}

		#endregion // ColumnSet

		#region Control

		/// <summary>
		/// Returns the tree control this column is associated with.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public UltraTree Control
		{
			get
			{
				if ( null == this.columnSet )
					return null;

				return this.columnSet.Control;
			}
		}

		#endregion // Control

		#region DataType

		/// <summary>
		/// Returns or sets the data type of the column.
		/// </summary>
		[LocalizedCategory("LC_Behavior")]
		[Editor(typeof(DataTypeUITypeEditor), typeof(UITypeEditor))]
		[LocalizedDescription("LD_P_UltraTreeNodeColumn_DataType")]
		public System.Type DataType
		{
			get
			{
				return this.dataType;
			}
			set
			{
				if ( value != this.dataType )
				{
					this.dataType = value;
					this.NotifyPropChange( PropertyIds.DataType );
				}
			}
		}

		/// <summary>
		/// Returns true if the DataType property should be persisted.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		protected bool ShouldSerializeDataType()
		{
			return this.dataType != defaultDataType;
		}

		/// <summary>
		/// Resets the DataType property to its default value.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetDataType()
		{
			this.DataType = defaultDataType;
		}

		#endregion // DataType

		#region Editor

		/// <summary>
		/// Returns or sets the editor used by the cells of this column.
		/// </summary>
		[Browsable(false)]
		[LocalizedCategory("LC_Behavior")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[LocalizedDescription("LD_P_UltraTreeNodeColumn_Editor")]
		public EmbeddableEditorBase Editor
		{
			get
			{
				return this.editor;
			}
			set
			{
				if ( value != this.editor )
				{
					this.editor = value;
					this.NotifyPropChange( PropertyIds.Editor );
				}
			}
		}

		/// <summary>
		/// Returns true if the Editor property should be persisted.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		protected bool ShouldSerializeEditor()
		{
			return null != this.editor;
		}

		/// <summary>
		/// Resets the Editor property to its default value.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetEditor()
		{
			this.Editor = null;
		}

		/// <summary>
		/// Returns the resolved editor used by the cells of this column.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public EmbeddableEditorBase EditorResolved
		{
			get
			{
				return this.SettingsResolved.Editor;
			}
		}

		#endregion // Editor

		#region EditorControl

		/// <summary>
		/// Returns or sets a control that provides the editor for the cells of this column.
		/// </summary>
		[LocalizedDescription("LD_P_UltraTreeNodeColumn_EditorControl")]
		[TypeConverter(typeof(EmbeddableEditorBase.EmbeddableEditorControlConverter))]
		[LocalizedCategory("LC_Behavior")]
		public Control EditorControl
		{
			get
			{
				UltraTree ultraTree = this.Control;

				// The named control is looked up lazily. The lookup waits until the tree has
				// finished initialising and is not being disposed, because the named control may
				// not exist yet while loading.
				if ( null == this.editorControl && null != this.editorControlName && null != ultraTree
					&& ! ultraTree.Initializing && ! ((Control)ultraTree).Disposing && ! ultraTree.IsDisposed )
				{
					try
					{
						// The UI permission is asserted so the control search can walk the
						// container under partial trust. A SecurityException leaves the name in
						// place so a later call can retry.
						UIPermission permission = new UIPermission( UIPermissionWindow.AllWindows );
						permission.Assert( );

						Control container = ultraTree.EditorControlContainer;
						Control control = null;

						if ( null != container )
							control = Utilities.FindContainedControlByName( container, this.editorControlName );

						// The name is cleared after one lookup even when no matching control was
						// found, so a missing control is searched for only once.
						if ( control is IProvidesEmbeddableEditor )
							this.editorControl = control;

						this.editorControlName = null;
					}
					catch ( SecurityException )
					{
					}
				}

				return this.editorControl;
			}
			set
			{
				if ( value != this.editorControl )
				{
					// Only controls that provide an embeddable editor are accepted. Null clears
					// the setting.
					if ( null != value && ! ( value is IProvidesEmbeddableEditor ) )
						throw new ArgumentException( SR.GetString( "LER_Exception_ControlMustImplementIProvidesEmbeddableEditor" ) );

					this.editorControl = value;
					// Setting the control directly drops any pending name from deserialization, so
					// the stale name can no longer override it.
					this.editorControlName = null;
					this.NotifyPropChange( PropertyIds.EditorControl );
				}
			}
		}

		/// <summary>
		/// Returns true if the EditorControl property should be persisted.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		protected bool ShouldSerializeEditorControl()
		{
			return null != this.editorControl;
		}

		/// <summary>
		/// Resets the EditorControl property to its default value.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetEditorControl()
		{
			this.EditorControl = null;
		}

		#endregion // EditorControl

		#region Format

		/// <summary>
		/// Returns or sets the format used to display the cell values.
		/// </summary>
		[LocalizedCategory("LC_Behavior")]
		[LocalizedDescription("LD_P_UltraTreeNodeColumn_Format")]
		public string Format
		{
			get
			{
				if ( null == this.format )
					this.format = string.Empty;

				return this.format;
			}
			set
			{
				if ( value != this.format )
				{
					this.format = value;
					this.NotifyPropChange( PropertyIds.Format );
				}
			}
		}

		/// <summary>
		/// Returns true if the Format property should be persisted.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		protected bool ShouldSerializeFormat()
		{
			return null != this.format && this.format.Length > 0;
		}

		/// <summary>
		/// Resets the Format property to its default value.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetFormat()
		{
			this.Format = null;
		}

		#endregion // Format

		#region FormatProvider

		/// <summary>
		/// Returns or sets the format provider used to format and parse the cell values.
		/// </summary>
		[LocalizedCategory("LC_Behavior")]
		[TypeConverter(typeof(FormatProviderTypeConverter))]
		[Editor(typeof(FormatProviderEditor), typeof(UITypeEditor))]
		[LocalizedDescription("LD_P_UltraTreeNodeColumn_FormatProvider")]
		public IFormatProvider FormatProvider
		{
			get
			{
				return this.formatProvider;
			}
			set
			{
				if ( value != this.formatProvider )
				{
					this.formatProvider = value;
					this.NotifyPropChange( PropertyIds.FormatProvider );
				}
			}
		}

		/// <summary>
		/// Returns true if the FormatProvider property should be persisted.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		protected bool ShouldSerializeFormatProvider()
		{
			return null != this.formatProvider;
		}

		/// <summary>
		/// Resets the FormatProvider property to its default value.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetFormatProvider()
		{
			this.FormatProvider = null;
		}

		#endregion // FormatProvider

		#region HeaderAppearance

		/// <summary>
		/// Returns or sets the appearance of the column header.
		/// </summary>
		[LocalizedDescription("LD_P_UltraTreeNodeColumn_HeaderAppearance")]
		[LocalizedCategory("LC_Appearance")]
		public AppearanceBase HeaderAppearance
		{
			get
			{
				if ( null == this.headerAppearanceHolder )
				{
					this.headerAppearanceHolder = new AppearanceHolder( );
					this.headerAppearanceHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
				}

				if ( null == this.headerAppearanceHolder.Collection && null != this.Control )
					this.headerAppearanceHolder.Collection = this.Control.Appearances;

				return this.headerAppearanceHolder.Appearance;
			}
			set
			{
				if ( null == this.headerAppearanceHolder )
				{
					this.headerAppearanceHolder = new AppearanceHolder( );
					this.headerAppearanceHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
				}

				if ( value != this.headerAppearanceHolder.Appearance )
				{
					this.headerAppearanceHolder.Appearance = value;
					this.NotifyPropChange( PropertyIds.HeaderAppearance );
				}
			}
		}

		/// <summary>
		/// Returns true if a HeaderAppearance object has been created.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public bool HasHeaderAppearance
		{
			get
			{
				return null != this.headerAppearanceHolder && this.headerAppearanceHolder.HasAppearance;
			}
		}

		/// <summary>
		/// Returns true if the HeaderAppearance property should be persisted.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		protected bool ShouldSerializeHeaderAppearance()
		{
			return this.HasHeaderAppearance && this.headerAppearanceHolder.ShouldSerialize( );
		}

		/// <summary>
		/// Resets the HeaderAppearance property to its default value.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetHeaderAppearance()
		{
			if ( this.HasHeaderAppearance )
			{
				this.headerAppearanceHolder.Reset( );
				this.NotifyPropChange( PropertyIds.HeaderAppearance );
			}
		}

		#endregion // HeaderAppearance

		#region Index

		/// <summary>
		/// Returns the index of the column in its parent collection or -1 if it has none.
		/// </summary>
		[LocalizedCategory("LC_Behavior")]
		[MergableProperty(false)]
		[LocalizedDescription("LD_P_UltraTreeNodeColumn_Index")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public int Index
		{
			get
			{
				TreeColumnsCollection columns = this.ParentColumnsCollection;

				if ( null == columns )
					return -1;

				return columns.IndexOf( this );
			}
		}

		#endregion // Index

		#region IsChaptered

		/// <summary>
		/// Returns or sets whether the column represents a chaptered (child) list.
		/// </summary>
		[LocalizedDescription("LD_P_UltraTreeNodeColumn_IsChaptered")]
		[LocalizedCategory("LC_Behavior")]
		public bool IsChaptered
		{
			get
			{
				return this.isChaptered;
			}
			set
			{
				if ( this.isChaptered == value )
					return;

				this.isChaptered = value;
				this.NotifyPropChange( PropertyIds.IsChaptered );
			}
		}

		/// <summary>
		/// Resets the IsChaptered property to its default value.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetIsChaptered()
		{
			this.IsChaptered = false;
		}

		#endregion // IsChaptered

		/// <summary>
		/// Returns or sets the layout specific properties for a node.
		/// </summary>
		/// <remarks>
		/// Returns a <b>UltraTreeNodeLayoutInfo</b> object used to specify layout property settings for a node. The returned object can be set to a node's layout info object for reuse.  
		/// </remarks>
		[LocalizedDescription("LD_P_UltraTreeNodeColumn_LayoutInfo")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[LocalizedCategory("LC_Behavior")]
		public UltraTreeNodeLayoutInfo LayoutInfo
		{
			get
			{
				if ( null == this.layoutInfo )
				{
					this.layoutInfo = new UltraTreeNodeLayoutInfo( this );
					this.layoutInfo.SubObjectPropChanged += this.SubObjectPropChangeHandler;
				}

				return this.layoutInfo;
			}
		}
	
		/// <summary>
		/// Returns true if the LayoutInfo property should be persisted.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		protected bool ShouldSerializeLayoutInfo()
		{
			return null != this.layoutInfo && this.layoutInfo.ShouldSerialize();
		}

		/// <summary>
		/// Resets the LayoutInfo property to its default value.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetLayoutInfo()
		{
			if ( null != this.layoutInfo )
				this.layoutInfo.Reset( );
		}

		#region MapToColumn

		/// <summary>
		/// Returns or sets the name of the data column this column maps to.
		/// </summary>
		[MergableProperty(false)]
		[LocalizedDescription("LD_P_UltraTreeNodeColumn_MapToColumn")]
		[LocalizedCategory("LC_Behavior")]
		public string MapToColumn
		{
			get
			{
				if ( null == this.mapToColumn )
					this.mapToColumn = string.Empty;

				return this.mapToColumn;
			}
			set
			{
				if ( value != this.mapToColumn )
				{
					this.mapToColumn = value;
					this.NotifyPropChange( PropertyIds.MapToColumn );
				}
			}
		}

		/// <summary>
		/// Returns true if the MapToColumn property should be persisted.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		protected bool ShouldSerializeMapToColumn()
		{
			return null != this.mapToColumn && this.mapToColumn.Length > 0;
		}

		/// <summary>
		/// Resets the MapToColumn property to its default value.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetMapToColumn()
		{
			this.MapToColumn = string.Empty;
		}

		#endregion // MapToColumn

		#region MaxLength

		/// <summary>
		/// Returns or sets the maximum length of the text in the cells of this column. 0 means no limit.
		/// </summary>
		[LocalizedCategory("LC_Behavior")]
		[LocalizedDescription("LD_P_UltraTreeNodeColumn_MaxLength")]
		public int MaxLength
		{
			get
			{
				return this.maxLength;
			}
			set
			{
				if ( value != this.maxLength )
				{
					// Only the new value is checked. A negative value is rejected before it is
					// stored, and 0 means no limit.
					if ( value < 0 )
						throw new Exception( SR.GetString( "UltraTreeNodeColumn_Exception_MaxLength" ) );

					this.maxLength = value;
					this.NotifyPropChange( PropertyIds.MaxLength );
				}
			}
		}

		/// <summary>
		/// Returns true if the MaxLength property should be persisted.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		protected bool ShouldSerializeMaxLength()
		{
			return this.maxLength != defaultMaxLength;
		}

		/// <summary>
		/// Resets the MaxLength property to its default value.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetMaxLength()
		{
			this.MaxLength = defaultMaxLength;
		}

		#endregion // MaxLength

		#region Nullable

		/// <summary>
		/// Returns or sets whether the cells of this column accept null values.
		/// </summary>
		[LocalizedDescription("LD_P_UltraTreeNodeColumn_Nullable")]
		[LocalizedCategory("LC_Behavior")]
		public Nullable Nullable
		{
			get
			{
				return this.nullable;
			}
			set
			{
				if ( value != this.nullable )
				{
					this.nullable = value;
					this.NotifyPropChange( PropertyIds.Nullable );
				}
			}
		}

		/// <summary>
		/// Returns true if the Nullable property should be persisted.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		protected bool ShouldSerializeNullable()
		{
			return this.Nullable != defaultNullable;
		}

		/// <summary>
		/// Resets the Nullable property to its default value.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetNullable()
		{
			this.Nullable = defaultNullable;
		}

		#endregion // Nullable

		#region NullText

		/// <summary>
		/// Returns or sets the text displayed in cells with a null value.
		/// </summary>
		[LocalizedCategory("LC_Behavior")]
		[LocalizedDescription("LD_P_UltraTreeNodeColumn_NullText")]
		public string NullText
		{
			get
			{
				if ( null == this.nullText )
					this.nullText = string.Empty;

				return this.nullText;
			}
			set
			{
				if ( value != this.nullText )
				{
					this.nullText = value;
					this.NotifyPropChange( PropertyIds.NullText );
				}
			}
		}

		/// <summary>
		/// Returns true if the NullText property should be persisted.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		protected bool ShouldSerializeNullText()
		{
			return null != this.nullText && this.nullText.Length > 0;
		}

		/// <summary>
		/// Resets the NullText property to its default value.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetNullText()
		{
			this.NullText = string.Empty;
		}

		#endregion // NullText

		#region ParentColumnsCollection

		/// <summary>
		/// Returns the collection this column belongs to.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public TreeColumnsCollection ParentColumnsCollection
		{
			get
			{
				// A column set that has not created its columns yet gives null instead of forcing
				// the collection to be created.
				if ( null == this.columnSet || ! this.columnSet.HasColumns )
					return null;

				return this.columnSet.Columns;
			}
		}

		#endregion // ParentColumnsCollection

		#region ShowSortIndicators

		/// <summary>
		/// Returns or sets whether sort indicators are shown in the column header.
		/// </summary>
		[LocalizedDescription("LD_P_UltraTreeNodeColumn_ShowSortIndicators")]
		[LocalizedCategory("LC_Behavior")]
		public DefaultableBoolean ShowSortIndicators
		{
			get
			{
				return this.showSortIndicators;
			}
			set
			{
				if ( value != this.showSortIndicators )
				{
					this.showSortIndicators = value;
					this.NotifyPropChange( PropertyIds.ShowSortIndicators );
				}
			}
		}

		/// <summary>
		/// Returns true if the ShowSortIndicators property should be persisted.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		protected bool ShouldSerializeShowSortIndicators()
		{
			return this.showSortIndicators != DefaultableBoolean.Default;
		}

		/// <summary>
		/// Resets the ShowSortIndicators property to its default value.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetShowSortIndicators()
		{
			this.ShowSortIndicators = DefaultableBoolean.Default;
		}

		#endregion // ShowSortIndicators

		#region SortComparer

		/// <summary>
		/// Returns or sets a custom comparer used when sorting by this column.
		/// </summary>
		[LocalizedCategory("LC_Behavior")]
		[Browsable(false)]
		[LocalizedDescription("LD_P_UltraTreeNodeColumn_SortComparer")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public System.Collections.IComparer SortComparer
		{
			get
			{
				return this.sortComparer;
			}
			set
			{
				if ( this.sortComparer != value )
				{
					this.sortComparer = value;
					// The change is reported without sub-object info. Any comparer change may
					// require resorting.
					this.NotifyPropChange( PropertyIds.SortComparer, null );
				}
			}
		}

		/// <summary>
		/// Returns true if the SortComparer property should be persisted.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		protected bool ShouldSerializeSortComparer()
		{
			return null != this.sortComparer;
		}

		/// <summary>
		/// Resets the SortComparer property to its default value.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetSortComparer()
		{
			this.SortComparer = null;
		}

		#endregion // SortComparer

		#region SortType

		/// <summary>
		/// Returns or sets how the nodes are sorted by this column.
		/// </summary>
		[LocalizedDescription("LD_P_UltraTreeNodeColumn_SortType")]
		[LocalizedCategory("LC_Behavior")]
		public SortType SortType
		{
			get
			{
				return this.sortType;
			}
			set
			{
				if ( value != this.sortType )
				{
					// With a live control the column set performs the sort, which sets the sort
					// type itself. Without a live control, only the value is stored.
					if ( null != this.columnSet )
					{
						UltraTree ultraTree = this.Control;

						if ( null != ultraTree )
						{
							this.columnSet.Sort( this, value, ultraTree, false );
							return;
						}

						this.SetSortType( value, true );
					}
					else
					{
						this.SetSortType( value, true );
					}
				}
			}
		}

		/// <summary>
		/// Returns true if the SortType property should be persisted.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		protected bool ShouldSerializeSortType()
		{
			return this.sortType != defaultSortType;
		}

		/// <summary>
		/// Resets the SortType property to its default value.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetSortType()
		{
			this.SortType = defaultSortType;
		}

		/// <summary>
		/// Lets the column set record the sort state, with notify false, while it sorts, without
		/// starting a sort again through the SortType setter.
		/// </summary>
		internal void SetSortType( SortType newValue, bool notify )
		{
			this.sortType = newValue;

			if ( notify )
				this.NotifyPropChange( PropertyIds.SortType );
		}

		#endregion // SortType

		#region Text

		/// <summary>
		/// Returns or sets the caption of the column header.
		/// </summary>
		[LocalizedDescription("LD_P_UltraTreeNodeColumn_Text")]
		[LocalizedCategory("LC_Behavior")]
		public string Text
		{
			get
			{
				if ( null == this.text )
					this.text = string.Empty;

				return this.text;
			}
			set
			{
				if ( value != this.text )
				{
					this.text = value;
					this.NotifyPropChange( PropertyIds.Text );
				}
			}
		}

		/// <summary>
		/// Returns true if the Text property should be persisted.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		protected bool ShouldSerializeText()
		{
			return null != this.text && this.text.Length > 0;
		}

		/// <summary>
		/// Resets the Text property to its default value.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetText()
		{
			this.Text = string.Empty;
		}

		/// <summary>
		/// Returns the resolved caption of the column header.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public string TextResolved
		{
			get
			{
				return this.SettingsResolved.Text;
			}
		}

		#endregion // Text

		#region TipStyleCell

		/// <summary>
		/// Returns or sets whether tooltips are displayed for the cells of this column.
		/// </summary>
		[LocalizedDescription("LD_P_UltraTreeNodeColumn_TipStyleCell")]
		[LocalizedCategory("LC_Behavior")]
		public TipStyleCell TipStyleCell
		{
			get
			{
				return this.tipStyleCell;
			}
			set
			{
				if ( value != this.tipStyleCell )
				{
					this.tipStyleCell = value;
					this.NotifyPropChange( PropertyIds.TipStyleCell );
				}
			}
		}

		/// <summary>
		/// Returns true if the TipStyleCell property should be persisted.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		protected bool ShouldSerializeTipStyleCell()
		{
			return this.tipStyleCell != TipStyleCell.Default;
		}

		/// <summary>
		/// Resets the TipStyleCell property to its default value.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetTipStyleCell()
		{
			this.TipStyleCell = TipStyleCell.Default;
		}

		#endregion // TipStyleCell

		#region ValueList

		/// <summary>
		/// Returns or sets the value list used by the cells of this column.
		/// </summary>
		[LocalizedCategory("LC_Behavior")]
		[LocalizedDescription("LD_P_UltraTreeNodeColumn_ValueList")]
		[TypeConverter(typeof(IValueListTypeConverter))]
		[Editor(typeof(ValueListEditor), typeof(UITypeEditor))]
		public IValueList ValueList
		{
			get
			{
				UltraTree ultraTree = this.Control;

				// The value list control is resolved lazily by name, just like EditorControl, and
				// the name is dropped after the first lookup.
				if ( null == this.valueList && null != this.valueListControlName && null != ultraTree
					&& ! ultraTree.Initializing && ! ((Control)ultraTree).Disposing && ! ultraTree.IsDisposed )
				{
					try
					{
						UIPermission permission = new UIPermission( UIPermissionWindow.AllWindows );
						permission.Assert( );

						Control container = ultraTree.EditorControlContainer;
						Control control = null;

						if ( null != container )
							control = Utilities.FindContainedControlByName( container, this.valueListControlName );

						if ( control is IValueList )
							this.valueList = control as IValueList;

						this.valueListControlName = null;
					}
					catch ( SecurityException )
					{
					}
				}

				// A value list that is a disposed control is forgotten here, so callers never get
				// a dead control.
				if ( this.valueList is Control && ((Control)this.valueList).IsDisposed )
					this.valueList = null;

				return this.valueList;
			}
			set
			{
				// The pending name is dropped even when the value is unchanged. Assigning null
				// therefore clears a name that was loaded but never resolved.
				this.valueListControlName = null;

				if ( value != this.valueList )
				{
					this.valueList = value;
					this.NotifyPropChange( PropertyIds.ValueList );
				}
			}
		}

		/// <summary>
		/// Returns true if the ValueList property should be persisted.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		protected bool ShouldSerializeValueList()
		{
			return this.HasValueList;
		}

		/// <summary>
		/// Resets the ValueList property to its default value.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetValueList()
		{
			this.ValueList = null;
		}

		internal bool HasValueList
		{
			get
			{
				// A name still waiting to be resolved counts as a value list, so it is saved again
				// even though the control was never found.
				return null != this.valueList || null != this.valueListControlName;
			}
		}

		#endregion // ValueList

		#region Visible

		/// <summary>
		/// Returns or sets whether the column is visible.
		/// </summary>
		[LocalizedCategory("LC_Behavior")]
		[LocalizedDescription("LD_P_UltraTreeNodeColumn_Visible")]
		public bool Visible
		{
			get
			{
				return this.visible;
			}
			set
			{
				if ( value != this.visible )
				{
					this.visible = value;
					this.NotifyPropChange( PropertyIds.Visible );
				}
			}
		}

		/// <summary>
		/// Returns true if the Visible property should be persisted.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		protected bool ShouldSerializeVisible()
		{
			return this.visible != defaultVisible;
		}

		/// <summary>
		/// Resets the Visible property to its default value.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetVisible()
		{
			this.Visible = defaultVisible;
		}

		/// <summary>
		/// Returns the resolved visibility of the column.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public bool VisibleResolved
		{
			get
			{
				return this.SettingsResolved.Visible;
			}
		}

		#endregion // Visible

		#region Internal properties

		internal bool DesignMode
		{
			get
			{
				if ( null == this.columnSet || null == this.columnSet.Control )
					return false;

				return this.columnSet.Control.IsDesignMode;
			}
		}

		internal ColumnSettingsResolved SettingsResolved
		{
			get
			{
				// The resolved, layout and metrics helpers are created on first use and kept for
				// the column's lifetime. A clone shares them with its source.
				if ( null == this.settingsResolved )
					this.settingsResolved = new ColumnSettingsResolved( this );

				return this.settingsResolved;
			}
		}

		internal HeaderLayoutItem HeaderLayoutItem
		{
			get
			{
				if ( null == this.headerLayoutItem )
					this.headerLayoutItem = new HeaderLayoutItem( this );

				return this.headerLayoutItem;
			}
		}

		internal CellLayoutItem CellLayoutItem
		{
			get
			{
				if ( null == this.cellLayoutItem )
					this.cellLayoutItem = new CellLayoutItem( this );

				return this.cellLayoutItem;
			}
		}

		internal ColumnMetrics Metrics
		{
			get
			{
				if ( null == this.metrics )
					this.metrics = new ColumnMetrics( this );

				return this.metrics;
			}
		}

		internal UltraTreeNodeColumnEditorOwner EditorOwner
		{
			get
			{
				if ( null == this.editorOwner )
					this.editorOwner = new UltraTreeNodeColumnEditorOwner( this );

				return this.editorOwner;
			}
		}

		internal bool IsFirstVisibleItem
		{
			get
			{
				if ( null == this.ColumnSet )
					return false;

				return this.ColumnSet.VisibleColumns.First == this;
			}
		}

		internal bool IsLastVisibleItem
		{
			get
			{
				if ( null == this.ColumnSet )
					return false;

				return this.ColumnSet.VisibleColumns.Last == this;
			}
		}

		internal bool IsExpansionIndicatorColumn
		{
			get
			{
				return this.columnSet.ExpansionIndicatorColumn == this;
			}
		}

		internal UltraTreeNodeColumn ClonedFromColumn
		{
			get
			{
				return this.clonedFromColumn;
			}
		}

		internal void SetClonedFromColumn( UltraTreeNodeColumn column )
		{
			this.clonedFromColumn = column;
		}

		/// <summary>
		/// True when AllowCellEdit was set on this column, on the column set, or in the column
		/// set's column settings. Default at every level means it was never set.
		/// </summary>
		internal bool HasAllowCellEditPropertyBeenSet
		{
			get
			{
				if ( this.ShouldSerializeAllowCellEdit( ) )
					return true;

				if ( null != this.columnSet && AllowCellEdit.Default != this.columnSet.AllowCellEdit )
					return true;

				if ( null != this.columnSet && null != this.columnSet.ColumnSettings
					&& AllowCellEdit.Default != this.columnSet.ColumnSettings.AllowCellEdit )
					return true;

				return false;
			}
		}

		#endregion // Internal properties

		/// <summary>
		/// Resets all properties of the column to their default values.
		/// </summary>
		public void Reset( )
		{
			this.ResetActiveCellAppearance( );
			this.ResetAllowCellEdit();
			this.ResetAllowMoving();
			this.ResetAllowSorting();
			this.ResetAutoSizeMode();
			this.ResetCanShowExpansionIndicator();
			this.ResetCellAppearance();
			this.ResetCellWrapText();
			this.ResetDataType();
			this.ResetEditor();
			this.ResetEditorControl();
			this.ResetFormat();
			this.ResetFormatProvider();
			this.ResetHeaderAppearance();
			this.ResetIsChaptered();
			this.ResetKey();
			this.ResetLayoutInfo();
			this.ResetMapToColumn();
			this.ResetMaxLength();
			this.ResetNullable();
			this.ResetNullText();
			this.ResetShowSortIndicators();
			this.ResetSortComparer();
			this.ResetSortType();
			this.ResetText();
			this.ResetTipStyleCell();
			this.ResetValueList();
			this.ResetVisible();
			
			base.ResetTag();
		}

		/// <summary>
		/// Returns true if any property of the column needs to be serialized.
		/// </summary>
		/// <remarks>
		/// <para class="body">This method is called to determine whether the property values of the current object 
		/// need to be serialized.</para>
		/// </remarks>
		public bool ShouldSerialize( )
		{
			return this.ShouldSerializeActiveCellAppearance( )
				|| this.ShouldSerializeAllowCellEdit( )
				|| this.ShouldSerializeAllowMoving( )
				|| this.ShouldSerializeAllowSorting( )
				|| this.ShouldSerializeAutoSizeMode( )
				|| this.ShouldSerializeCanShowExpansionIndicator( )
				|| this.ShouldSerializeCellAppearance( )
				|| this.ShouldSerializeCellWrapText( )
				|| this.ShouldSerializeDataType( )
				|| this.ShouldSerializeEditor( )
				|| this.ShouldSerializeEditorControl( )
				|| this.ShouldSerializeFormat( )
				|| this.ShouldSerializeFormatProvider( )
				|| this.ShouldSerializeHeaderAppearance( )
				|| this.ShouldSerializeKey( )
				|| this.ShouldSerializeLayoutInfo( )
				|| this.ShouldSerializeMapToColumn( )
				|| this.ShouldSerializeMaxLength( )
				|| this.ShouldSerializeNullable( )
				|| this.ShouldSerializeNullText( )
				|| this.ShouldSerializeShowSortIndicators( )
				|| this.ShouldSerializeSortComparer( )
				|| this.ShouldSerializeSortType( )
				|| this.ShouldSerializeText( )
				|| this.ShouldSerializeTipStyleCell( )
				|| this.ShouldSerializeValueList( )
				|| this.ShouldSerializeVisible( )
				|| this.ShouldSerializeTag( );
		}

		/// <summary>
		/// Performs and autoresize of the column based on the AutoSizeMode specified.
		/// </summary>
		/// <param name="autoSizeMode">The ColumnAutoSizeMode to be used when resizing the specified column</param>
		public void PerformAutoResize( ColumnAutoSizeMode autoSizeMode )
		{
			columnSet.LayoutManager.PerformAutoResize( this, autoSizeMode );
		}

		/// <summary>
		/// Performs and autoresize of the column based on ColumnAutoSizeMode.VisibleNodes.
		/// </summary>
		public void PerformAutoResize( )
		{
			columnSet.LayoutManager.PerformAutoResize( this, ColumnAutoSizeMode.VisibleNodes );
		}

		#region ToString
		/// <summary>
		/// Returns a string representation of this object.
		/// </summary>
		/// <returns>A string representation of this object.</returns>
		public override string ToString( )
		{
			StringBuilder sb = new StringBuilder( );

			// Columns without a key are shown by index. The index is -1 when the column is not in
			// a collection.
			if ( this.Key == null || this.Key.Length == 0 )
				sb.AppendFormat( "Column #{0}", this.Index );
			else
				sb.AppendFormat( "Key: \"{0}\"", this.Key );

			return sb.ToString( );
		}
		#endregion // ToString 

		internal void InitColumnSet( UltraTreeColumnSet columnSet )
		{
			this.columnSet = columnSet;			
		}

		#region OnSubObjectPropChanged

		/// <summary>
		/// Notifies the object that a sub object has been changed. Here [SubObjectPropChanged] 
		/// is fired with the appropriate argument.
		/// </summary>
		/// <param name="propChange"></param>
		protected override void OnSubObjectPropChanged( PropChangeInfo propChange )
		{
			PropertyIds propId = 0;
			// Sources are matched by reference to each holder's root appearance so that a change
			// to a shared appearance is reported under the right property. The layout info is
			// matched as itself. Any other source whose property id belongs to this tree passes
			// through unchanged. propId 0 means nothing is reported here.
			if ( propChange.Source is AppearanceBase
				&& this.HasActiveCellAppearance && (object)propChange.Source == (object)this.activeCellAppearanceHolder.RootAppearance )
				propId = PropertyIds.ActiveCellAppearance;
			else if ( propChange.Source is AppearanceBase
				&& this.HasCellAppearance && (object)propChange.Source == (object)this.cellAppearanceHolder.RootAppearance )
				propId = PropertyIds.CellAppearance;
			else if ( propChange.Source is AppearanceBase
				&& this.HasHeaderAppearance && (object)propChange.Source == (object)this.headerAppearanceHolder.RootAppearance )
				propId = PropertyIds.HeaderAppearance;
			else if ( null != layoutInfo && (object)propChange.Source == (object)layoutInfo )
				propId = PropertyIds.LayoutInfo;
			else if ( propChange.PropId is PropertyIds )
				propId = (PropertyIds)propChange.PropId; 

			if ( 0 != propId )
				this.NotifyPropChange( propId, propChange );

			base.OnSubObjectPropChanged( propChange );
		}

		#endregion OnSubObjectPropChanged

		internal UltraTreeNodeColumn Clone( )
		{
			// A shallow copy: appearance holders, layout info and resolved settings are shared
			// with the source column. The source is recorded so the original can be found.
			UltraTreeNodeColumn column = this.MemberwiseClone( ) as UltraTreeNodeColumn;
			column.SetClonedFromColumn( this );
			return column;
		}

		/// <summary>
		/// Returns a DataColumn only when the node's siblings are bound to a DataView whose table
		/// has a column with the bound property's name. Any other list gives null.
		/// </summary>
		internal DataColumn GetDataColumn( UltraTreeNode node )
		{
			if ( null != node )
			{
				PropertyDescriptor pd = node.GetBoundPropertyDescriptor( this );
				if ( null != pd )
				{
					TreeNodesCollection siblings = node.ParentNodesCollection;
					IBindingList bindingList = null != siblings ? 
						siblings.DataList as IBindingList : null;
					DataView dv = null != bindingList ? bindingList as DataView : null;
					DataTable dataTable = null != dv ? dv.Table : null;
					if ( null != dataTable && dataTable.Columns.Contains( pd.Name ) )
					{
						DataColumn dtColumn = dataTable.Columns[ pd.Name ];
						return dtColumn;
					}
				}
			}

			return null;
		}
		
		internal bool IsNullable( UltraTreeNode node )
		{
			// Disallow is always false. Automatic asks the bound data: first an UltraDataSource
			// column, then the DataTable behind a DataView. Any other value, or no data source,
			// allows null.
			switch ( this.Nullable )
			{
				case Infragistics.Win.UltraWinTree.Nullable.Disallow:
					return false;
				case Infragistics.Win.UltraWinTree.Nullable.Automatic:
				{
					PropertyDescriptor pd = node.GetBoundPropertyDescriptor( this );
					if ( null != pd && pd is IUltraDataColumn )
					{
						IUltraDataColumn uc = pd as IUltraDataColumn;
						return uc.AllowDBNull;
					}
				
					DataColumn dtColumn = this.GetDataColumn( node );
					if ( null != dtColumn )
						return dtColumn.AllowDBNull;
                    
					break;
				}
			}

			return true;
		}		
		
		#region ISerializable Members

		void ISerializable.GetObjectData(SerializationInfo info, StreamingContext context)
		{
			if ( this.ShouldSerializeActiveCellAppearance( ) )
				Utils.SerializeProperty( info, "ActiveCellAppearance", this.activeCellAppearanceHolder );

			if ( ShouldSerializeAllowCellEdit() )
				Utils.SerializeProperty( info, "AllowCellEdit", this.AllowCellEdit );

			if ( ShouldSerializeAllowMoving() )
				Utils.SerializeProperty( info, "AllowMoving", this.AllowMoving );

			if ( ShouldSerializeAllowSorting() )
				Utils.SerializeProperty( info, "AllowSorting", this.AllowSorting );			
		
			if ( this.ShouldSerializeAutoSizeMode( ) )
				Utils.SerializeProperty( info, "AutoSizeMode", this.AutoSizeMode );

			if ( ShouldSerializeCanShowExpansionIndicator() )
				Utils.SerializeProperty( info, "CanShowExpansionIndicator", this.CanShowExpansionIndicator );

			if ( ShouldSerializeCellAppearance() )
				Utils.SerializeProperty( info, "CellAppearance", this.cellAppearanceHolder );

			if ( ShouldSerializeCellWrapText() )
				Utils.SerializeProperty( info, "CellWrapText", this.CellWrapText );				

			if ( ShouldSerializeDataType() )
				Utils.SerializeProperty( info, "DataType", this.DataType );

			if ( this.ShouldSerializeEditor( ) )
                Utils.SerializeProperty( info, "Editor", this.Editor );

			// A live editor control is saved by its current Name. Otherwise a name loaded earlier
			// but never resolved is saved again so it is not lost.
			if ( this.ShouldSerializeEditorControl( ) )
				Utils.SerializeProperty( info, "EditorControlName", this.EditorControl.Name );
			else if ( this.editorControlName != null && this.editorControlName.Length > 0 )
				Utils.SerializeProperty( info, "EditorControlName", this.editorControlName );

			if ( ShouldSerializeFormat() )
				Utils.SerializeProperty( info, "Format", this.Format );
	
			// A format provider whose type is not serializable is skipped, which would otherwise
			// make the whole save fail.
			if ( ShouldSerializeFormatProvider() && this.FormatProvider.GetType().IsSerializable )
				Utils.SerializeProperty( info, "FormatProvider", this.FormatProvider );

			if ( ShouldSerializeHeaderAppearance() )
				Utils.SerializeProperty( info, "HeaderAppearance", this.headerAppearanceHolder );
		
			if ( ShouldSerializeIsChaptered() )
				Utils.SerializeProperty( info, "IsChaptered", this.IsChaptered );

			if ( ShouldSerializeKey() )
				Utils.SerializeProperty( info, "Key", this.Key );

			if ( ShouldSerializeLayoutInfo() )
				Utils.SerializeProperty( info, "LayoutInfo", this.LayoutInfo );
			
			if ( ShouldSerializeMapToColumn() )
				Utils.SerializeProperty( info, "MapToColumn", this.MapToColumn );
		
			if ( ShouldSerializeMaxLength() )
				Utils.SerializeProperty( info, "MaxLength", this.MaxLength );
	
			if ( ShouldSerializeNullable() )
				Utils.SerializeProperty( info, "Nullable", this.Nullable );

			if ( ShouldSerializeNullText() )
				Utils.SerializeProperty( info, "NullText", this.NullText );
		
			if ( ShouldSerializeShowSortIndicators() )
				Utils.SerializeProperty( info, "ShowSortIndicators", this.ShowSortIndicators );

			if ( ShouldSerializeSortComparer() )
				Utils.SerializeProperty( info, "SortComparer", this.SortComparer );

			if ( ShouldSerializeSortType() )
				Utils.SerializeProperty( info, "SortType", this.SortType );

			if ( ShouldSerializeText() )
				Utils.SerializeProperty( info, "Text", this.Text );

			if ( ShouldSerializeTipStyleCell() )
				Utils.SerializeProperty( info, "TipStyleCell", this.TipStyleCell );

			// A value list that is a control is persisted by the name of the control.
			//
			if ( this.ShouldSerializeValueList( ) )
			{
				// A value list control is saved by its name and resolved again by name on load. A
				// value list that is not a control is not written.
				IValueList vl = this.ValueList;
				if ( vl is Control )
					Utils.SerializeProperty( info, "ValueListControlName", ((Control)vl).Name );
				else if ( null != this.valueListControlName )
					Utils.SerializeProperty( info, "ValueListControlName", this.valueListControlName );
			}

			if ( ShouldSerializeVisible() )
				Utils.SerializeProperty( info, "Visible", this.Visible );		

			if ( ShouldSerializeTag() )
				this.SerializeTag( info, "Tag" );

			// Derived classes add their own entries after the base entries.
			this.GetObjectData(info, context);
		}

		/// <summary>
		/// Constructor.
		/// </summary>
		/// <param name="info">Serialization info.</param>
		/// <param name="context">Serialization context.</param>
		protected UltraTreeNodeColumn(SerializationInfo info, StreamingContext context)
		{
			// These assignments repeat the field initialisers. The deserialization constructor of
			// this class does not run through the other constructors' field set-up in the same
			// way, so the defaults are set explicitly before any entry is read.
			this.columnSet = null;
			this.allowSorting = DefaultableBoolean.Default;
			this.allowMoving = GridBagLayoutAllowMoving.Default;
			this.canShowExpansionIndicator = DefaultableBoolean.Default;
			this.cellAppearanceHolder = null;
			this.dataType = defaultDataType;
			this.editor = null;
			this.editorControl = null;
			this.editorControlName = null;
			this.format = string.Empty;
			this.formatProvider = null;
			this.headerAppearanceHolder = null;
			this.valueList = null;
			this.visible = defaultVisible;
			this.cellWrapText = DefaultableBoolean.Default;
			this.showSortIndicators = DefaultableBoolean.Default;
			this.sortComparer = null;
			this.sortType = SortType.None;
			this.layoutInfo = null;
			this.nullText = string.Empty;
			this.settingsResolved = null;
			this.headerLayoutItem = null;
			this.cellLayoutItem = null;
			this.text = string.Empty;
			this.metrics = null;
			this.editorOwner = null;
			this.clonedFromColumn = null;
			this.isChaptered = false;
			this.isSpanResizing = false;
			this.mapToColumn = string.Empty;
			this.autoSizeMode = ColumnAutoSizeMode.Default;
			this.valueListControlName = null;
			this.activeCellAppearanceHolder = null;
			this.allowCellEdit = AllowCellEdit.Default;
			this.enabled = true;
			this.tipStyleCell = TipStyleCell.Default;
			this.maxLength = defaultMaxLength;
			this.nullable = defaultNullable;

			// Reset raises change notifications on a column with no column set. The entries below
			// then write the fields directly, so loading raises no further notifications.
			this.Reset( );
			
			foreach( SerializationEntry entry in info )
			{
				switch ( entry.Name )
				{
					case "ActiveCellAppearance":
						// Appearance holders are loaded without a change handler attached.
						// OnDeserialization attaches it once the whole graph exists.
						this.activeCellAppearanceHolder = 
							(AppearanceHolder) Utils.DeserializeProperty( entry,
							typeof( AppearanceHolder ), null );
						break;

					case "AllowCellEdit":
						this.allowCellEdit = (AllowCellEdit) Utils.DeserializeProperty(
							entry, 
							typeof( AllowCellEdit ), 
							this.allowCellEdit );
						break;

					case "AllowMoving":
						this.allowMoving = (Layout.GridBagLayoutAllowMoving) Utils.DeserializeProperty(
							entry, 
							typeof( GridBagLayoutAllowMoving ), 
							this.allowMoving );
						break;


					case "AllowSorting":
						this.allowSorting = (DefaultableBoolean) Utils.DeserializeProperty( 
							entry, 
							typeof( DefaultableBoolean ), 
							this.allowSorting );
					
						break;

					case "AutoSizeMode":
						this.autoSizeMode = (ColumnAutoSizeMode) Utils.DeserializeProperty( 
							entry, 
							typeof( ColumnAutoSizeMode ), 
							this.autoSizeMode );
						break;

					case "CanShowExpansionIndicator":
						this.canShowExpansionIndicator = (DefaultableBoolean) Utils.DeserializeProperty( 
							entry, 
							typeof( DefaultableBoolean ), 
							this.canShowExpansionIndicator );
					
						break;

					case "CellAppearance":
						this.cellAppearanceHolder = 
							(AppearanceHolder)Utils.DeserializeProperty(
							entry,
							typeof( AppearanceHolder ),
							null );
						break;

					case "CellWrapText":
						this.cellWrapText = (DefaultableBoolean)Utils.DeserializeProperty( 
							entry, 
							typeof( DefaultableBoolean ), 
							this.cellWrapText );
						break;

					case "DataType":
						this.dataType = (Type)Utils.DeserializeProperty(
							entry,
							typeof( Type ),
							this.dataType );
						break;

                    case "Editor":
                        this.editor = (EmbeddableEditorBase)Utils.DeserializeProperty(
                            entry,
                            typeof( EmbeddableEditorBase ),
                            this.editor );
                        break;

					case "EditorControlName":
						this.editorControlName = (string)Utils.DeserializeProperty(
							entry,
							typeof( string ),
							this.editorControlName );
					
						break;
					
					// Enabled is read if present, although it has no public property in this
					// class.
					case "Enabled":
						this.enabled = (bool)Utils.DeserializeProperty(
							entry,
							typeof( bool ),
							this.enabled );
						break;

					case "Format":
						this.format = (string)Utils.DeserializeProperty(
							entry,
							typeof( string ),
							this.format );
						break;

					case "FormatProvider":
						this.formatProvider = (IFormatProvider)Utils.DeserializeProperty(
							entry,
							typeof( IFormatProvider ),
							this.formatProvider );
						break;

					case "HeaderAppearance":
						this.headerAppearanceHolder = 
							(AppearanceHolder)Utils.DeserializeProperty(
							entry,
							typeof( AppearanceHolder ),
							null );
						break;

					case "IsChaptered":
						this.isChaptered = (bool)Utils.DeserializeProperty(
							entry,
							typeof( bool ),
							false );
						break;

					case "Key":
						this.Key = (string)Utils.DeserializeProperty(
							entry,
							typeof( string ),
							this.Key );
						break;

					case "LayoutInfo":
						this.layoutInfo = (UltraTreeNodeLayoutInfo)Utils.DeserializeProperty(
							entry,
							typeof( UltraTreeNodeLayoutInfo ),
							this.layoutInfo );
						break;

					case "MapToColumn":
						this.mapToColumn = (string)Utils.DeserializeProperty(
							entry,
							typeof( string ),
							this.mapToColumn );
						break;

					case "MaxLength":
						this.maxLength = (int)Utils.DeserializeProperty(
							entry,
							typeof( int ),
							this.maxLength );
						break;

					case "Nullable":
						this.nullable = (Nullable)Utils.DeserializeProperty(
							entry,
							typeof( Nullable ),
							this.nullable );
						break;

					case "NullText":
						this.nullText = (string)Utils.DeserializeProperty(
							entry,
							typeof( string ),
							this.nullText );
						break;
			

					case "ShowSortIndicators":
						this.showSortIndicators = (DefaultableBoolean)Utils.DeserializeProperty( 
							entry, 
							typeof( DefaultableBoolean ), 
							this.showSortIndicators );
					
						break;

					case "SortComparer":
						this.sortComparer = (IComparer)Utils.DeserializeProperty(
							entry,
							typeof( IComparer ),
							this.sortComparer );
						break;

					case "SortType":
						this.sortType = (SortType)Utils.DeserializeProperty(
							entry,
							typeof( SortType ),
							this.sortType );
						break;

					case "Text":
						this.text = (string)Utils.DeserializeProperty(
							entry,
							typeof( string ),
							this.text );
						break;

					case "TipStyleCell":
						this.tipStyleCell = (TipStyleCell)Utils.DeserializeProperty(
							entry,
							typeof( TipStyleCell ),
							this.tipStyleCell );
						break;

					case "ValueListControlName":
						this.valueListControlName = (string)Utils.DeserializeProperty(
							entry, typeof( string ), this.valueListControlName );
					
						break;

					case "Visible":
						this.visible = (bool)Utils.DeserializeProperty(
							entry,
							typeof( bool ),
							this.visible );
						break;

					case "Tag":
						// The tag is read through info by name rather than from entry, so the
						// tag's own deserialization handles its format.
						this.DeserializeTag( info, "Tag" );
						break;
				}
			}
		}

		/// <summary>
		/// Virtual GetObjectData so you can get the seriziable data.
		/// </summary>
		protected virtual void GetObjectData(SerializationInfo info, StreamingContext context)
		{
		}

		#endregion

		#region IDeserializationCallback

		/// <summary>
		/// Runs after the whole object graph is deserialized. The layout info is reattached to this
		/// column, and all loaded sub-objects get the change handler that the constructor did not
		/// attach.
		/// </summary>
		void IDeserializationCallback.OnDeserialization(object sender)
		{
			if ( null != this.layoutInfo )
			{
				this.layoutInfo.InitColumn( this );
				this.layoutInfo.SubObjectPropChanged += this.SubObjectPropChangeHandler;
			}

			if ( null != this.activeCellAppearanceHolder )
				this.activeCellAppearanceHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
			
			if ( null != this.cellAppearanceHolder )
				this.cellAppearanceHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;

			if ( null != this.headerAppearanceHolder )
				this.headerAppearanceHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;

			this.OnDeserialization( );
		}

		/// <summary>
		/// Virtual since Column is supposed to be sealed we need a virtual method call.
		/// </summary>
		protected virtual void OnDeserialization( )
		{
		}

		#endregion // IDeserializationCallback

		#region ISelectableElement Members

		bool ISelectableItem.IsSelected
		{
			get
			{
				// Always true: selection state is not kept per column. Only whether it may be
				// selected or dragged is decided, by AllowMoving.
				return true;
			}
		}

		bool ISelectableItem.IsSelectable
		{
			get
			{
				return this.SettingsResolved.AllowMoving;
			}
		}

		bool ISelectableItem.IsDraggable
		{
			// Dragging a column is allowed exactly when moving is allowed.
			get
			{
				// Columns can't be drag sorted, however they can be dragged using grid bag
				// layout drag-n-drop.
				//
				return this.SettingsResolved.AllowMoving;
			}
		}

		bool ISelectableItem.IsTabStop
		{
			get
			{
				return false;
			}
		}


		bool IAdjustableLayoutItem.SupportsLeftRightAdjustmentsFromPoint( Point point, bool header )
		{
			UltraTree ultraTree = this.Control;
			// The span mode and plain resize mode have separate flags, and header and cell have
			// separate flags. The check follows the control's current mode.
			if ( null != ultraTree && ultraTree.GridBagLayoutDragManager.IsInSpanResizeMode )
			{
				if ( header )
				{
					if ( !this.SettingsResolved.CanSpanResizeHeaderHorizontal )
						return false;
				}
				else
				{
					if ( !this.SettingsResolved.CanSpanResizeCellHorizontal )
						return false;
				}
			}
			else
			{
				if ( header )
				{
					if ( !this.SettingsResolved.CanResizeHeaderHorizontal )
						return false;
				}
				else
				{
					if ( !this.SettingsResolved.CanResizeCellHorizontal )
						return false;
				}
			}

			return true;
		}

		bool IAdjustableLayoutItem.SupportsUpDownAdjustmentsFromPoint( Point point, bool header )
		{
			UltraTree ultraTree = this.Control;
			if ( null != ultraTree && ultraTree.GridBagLayoutDragManager.IsInSpanResizeMode )
			{
				if ( header )
				{
					if ( !this.SettingsResolved.CanSpanResizeHeaderVertical )
						return false;
				}
				else
				{
					if ( !this.SettingsResolved.CanSpanResizeCellVertical )
						return false;
				}
			}
			else
			{
				if ( header )
				{
					if ( !this.SettingsResolved.CanResizeHeaderVertical )
						return false;
				}
				else
				{
					if ( !this.SettingsResolved.CanResizeCellVertical )
						return false;
				}
			}

			return true;
		}

		void IAdjustableLayoutItem.ApplyAdjustment( Point delta, UIElement dragElement )
		{
			// If in span resize mode then update the spans.
			//
			if ( this.isSpanResizing )
			{
				this.isSpanResizing = false;

				UltraTree ultraTree = this.Control;

				// The span drag manager works in client coordinates. The current mouse position is
				// used instead of delta because spans snap to layout cells rather than following a
				// pixel offset.
				Point point = ultraTree.PointToClient( System.Windows.Forms.Control.MousePosition );
				ultraTree.GridBagLayoutDragManager.ColumnSpanResizeDragEnd( 
					point, dragElement, this.HeaderLayoutItem, this.CellLayoutItem );
			}
			else
			{
				// In regular resize mode, the column's width is updated.
				//
				this.ColumnSet.LayoutManager.ResizeColumn( dragElement, delta );
			}
		}

		void IAdjustableLayoutItem.GetAdjustmentRange( Point point, out UIElementAdjustmentRangeParams range,
			UIElement element, LayoutItemResizeDirection resizeDirection )
		{
			this.LayoutInfo.GetAdjustmentRange( element, point, resizeDirection, out range );

			// In span resize mode, only the adjustment bar is displayed - that's why
			// the adjustment range cannot be empty. Override the range and just use the 
			// minimumSize property of the layoutInfo object.
			//
			if ( isSpanResizing )
			{
				range.leftRightAdjustmentBar = Rectangle.Empty;
				range.upDownAdjustmentBar = Rectangle.Empty;

				ILayoutItem layoutItem = null;
				if ( element is UltraTreeNodeCellUIElement )
					layoutItem = this.CellLayoutItem;
				else
					layoutItem = this.HeaderLayoutItem;

				// Doesn't matter the up and the down values since 
				// the adjustment bar will be displayed anyway. Just give it something to work with.
				//
				if ( null != layoutItem )
					// Since the min is negative, don't shrink past the starting height
					range.maxDeltaUp = Math.Min(0, layoutItem.MinimumSize.Height - element.Rect.Height);
			}
		}

		bool IAdjustableLayoutItem.CanStartAdjustment( MouseEventArgs e, bool allowSpanResize, 
			Orientation resizeDirection, UIElement element )
		{
			// If we are in edit mode then we should not be attempting a layout item adjustment.
			// And also we should disable span resizing mode as well.
			//
			UltraTree ultraTree = this.Control;
			// No resize or span drag may start while a cell is being edited.
			if ( null != ultraTree && ultraTree.IsCellInEditMode )
				return false;

			// In span resize mode a drag is accepted only when span resizing is allowed. The
			// column then records that it owns the span drag, so later delta, apply and abort
			// calls go to the drag manager.
			if ( null != ultraTree && ultraTree.GridBagLayoutDragManager.IsInSpanResizeMode )
			{
				if ( allowSpanResize )
				{
					this.isSpanResizing = true;
					bool horz = resizeDirection == Orientation.Horizontal;
					this.Control.GridBagLayoutDragManager.ColumnSpanResizeDragStart( this, horz, element );
				}
				else
					return false;	// Don't allow normal resizing if users presses on the header in span resize mode.
			}

			return true;
		}

		void IAdjustableLayoutItem.OnNewDeltaX( int newDeltaX, UIElement element )
		{
			if ( this.isSpanResizing )
			{
				UltraTree ultraTree = this.Control;

				Point point = ultraTree.PointToClient( System.Windows.Forms.Control.MousePosition );
				ultraTree.GridBagLayoutDragManager.ColumnSpanResizeDragMove( 
					point, element, this.HeaderLayoutItem, this.CellLayoutItem );
			}
		}

		void IAdjustableLayoutItem.OnNewDeltaY( int newDeltaX, UIElement element )
		{
			if ( this.isSpanResizing )
			{
				UltraTree ultraTree = this.Control;

				Point point = ultraTree.PointToClient( System.Windows.Forms.Control.MousePosition );
				ultraTree.GridBagLayoutDragManager.ColumnSpanResizeDragMove( 
					point, element, this.HeaderLayoutItem, this.CellLayoutItem );
			}
		}

		#endregion // ISelectableElement Members
		
		/// <summary>
		/// Returns the cursor for this column.  Null if no custom cursor.
		/// </summary>
		/// <param name="point">Client point in grid coordinates.</param>
		/// <param name="allowSpanResize">Indicates if span resizing is allowed or if just resizing.</param>
		/// <param name="resizeDirection">Resize direction when in span resize mode.</param>
		/// <returns></returns>
		Cursor IAdjustableLayoutItem.GetAdjustableCursor( Point point, bool allowSpanResize, 
			LayoutItemResizeDirection resizeDirection )
		{
			UltraTree ultraTree = this.Control;
			
			// When in span resize mode, the SelectableItemManager is setting the column's 
			// SelectedState to false. Since that's the state everything else relies on - we cannot
			// disable that functionality, so use this flag to allow resizing when in span resize mode.
			//
			if ( allowSpanResize && ultraTree != null && ultraTree.GridBagLayoutDragManager.IsInSpanResizeMode )
			{
				if ( resizeDirection == LayoutItemResizeDirection.Diagnonal )
					return null;

				if ( resizeDirection == LayoutItemResizeDirection.Vertical )
					return ultraTree.SpanResizeCursorVert;
				
				// When in span resize mode, return the span resize mode cursors.
				// 
				return ultraTree.SpanResizeCursorHorz;
			}

			return null;
		}

		void IAdjustableLayoutItem.OnElementAdjustmentAborted()
		{
			// Only a drag this column started is aborted in the drag manager. A plain resize needs
			// no cleanup.
			if ( this.isSpanResizing )
			{
				this.isSpanResizing = false;
				this.Control.GridBagLayoutDragManager.ColumnSpanResizeDragAbort(  );
			}
		}

		#region IValueListsCollectionProvider Members

		Control IValueListsCollectionProvider.Control
		{
			get
			{
				return this.Control;
			}
		}

		ValueListsCollection IValueListsCollectionProvider.ValueLists
		{
			get
			{
				// In column each has its own value list object, so no sense in having a 
				// value lists collection.
				//
				return null;
			}
		}

		#endregion

		#region Dispose

		/// <summary>
		/// Virtual method that is called at the beginning of Disposing.
		/// </summary>
		protected override void OnDispose()
		{	
			// The layout info is unhooked and disposed. The appearance holders are only unhooked
			// and released, because their appearances may belong to the control's shared
			// collection.
			if ( null != this.layoutInfo )
			{
				this.layoutInfo.SubObjectPropChanged -= this.SubObjectPropChangeHandler;
				this.layoutInfo.Dispose();
				this.layoutInfo = null;
			}

			if ( null != this.cellAppearanceHolder )
			{
				this.cellAppearanceHolder.SubObjectPropChanged -= this.SubObjectPropChangeHandler;
				this.cellAppearanceHolder = null;
			}

			if ( null != this.headerAppearanceHolder )
			{
				this.headerAppearanceHolder.SubObjectPropChanged -= this.SubObjectPropChangeHandler;
				this.headerAppearanceHolder = null;
			}
		}

		#endregion

		#region HookEditorEvents
		/// <summary>
		/// Handlers are added and removed as pairs. Delegates built from the same method compare
		/// equal, so removal with fresh delegates matches the earlier additions. Calling hook twice
		/// without an unhook in between would fire every event twice.
		/// </summary>
		internal void HookEditorEvents( EmbeddableEditorBase editor, bool hook )
		{
			if ( null == editor )
				return;

			if ( hook )
			{
				editor.BeforeEnterEditMode	+= new CancelEventHandler( OnEditor_BeforeEnterEditMode );
				editor.AfterEnterEditMode	+= new EventHandler( OnEditor_AfterEnterEditMode );
				editor.BeforeExitEditMode	+= new BeforeExitEditModeEventHandler( OnEditor_BeforeExitEditMode );
				editor.AfterExitEditMode	+= new EventHandler( OnEditor_AfterExitEditMode );
				editor.KeyDown				+= new KeyEventHandler( OnEditor_KeyDown );
				editor.KeyPress				+= new KeyPressEventHandler( OnEditor_KeyPress );
				editor.KeyUp				+= new KeyEventHandler( OnEditor_KeyUp );
				editor.ValueChanged			+= new EventHandler( OnEditor_ValueChanged );
			}
			else
			{
				editor.BeforeEnterEditMode	-= new CancelEventHandler( OnEditor_BeforeEnterEditMode );
				editor.AfterEnterEditMode	-= new EventHandler( OnEditor_AfterEnterEditMode );
				editor.BeforeExitEditMode	-= new BeforeExitEditModeEventHandler( OnEditor_BeforeExitEditMode );
				editor.AfterExitEditMode	-= new EventHandler( OnEditor_AfterExitEditMode );
				editor.KeyDown				-= new KeyEventHandler( OnEditor_KeyDown );
				editor.KeyPress				-= new KeyPressEventHandler( OnEditor_KeyPress );
				editor.KeyUp				-= new KeyEventHandler( OnEditor_KeyUp );
				editor.ValueChanged			-= new EventHandler( OnEditor_ValueChanged );
			}
		}
		#endregion HookEditorEvents

		#region OnEditor_KeyDown

		internal void OnEditor_KeyDown(object sender, KeyEventArgs e)
		{
			UltraTree ultraTree = this.Control;

			if ( null != ultraTree )
			{
				ultraTree.InternalOnKeyDown(e);
			}
		}
		#endregion // OnEditor_KeyDown

		#region OnEditor_KeyPress

		internal void OnEditor_KeyPress(object sender, KeyPressEventArgs e)
		{
			UltraTree ultraTree = this.Control;

			if ( null != ultraTree )
				ultraTree.InternalOnKeyPress( e );
		}
		#endregion // OnEditor_KeyPress

		#region OnEditor_KeyUp

		internal void OnEditor_KeyUp(object sender, KeyEventArgs e)
		{
			UltraTree ultraTree = this.Control;

			if ( null != ultraTree )
				ultraTree.InternalOnKeyUp( e );
		}
		#endregion // OnEditor_KeyUp

		private void OnEditor_ValueChanged(object sender, EventArgs e)
		{
			EmbeddableEditorBase editor = sender as EmbeddableEditorBase;
			UltraTree ultraTree = this.Control;

			if ( null != editor && null != ultraTree )
			{
				UltraTreeNode node = ultraTree.ActiveNode;
				UltraTreeNodeColumn column = ultraTree.ActiveCellColumn;

				// Setting this flag makes the next exit from edit mode validate and commit the
				// value.
				ultraTree.ActiveCellEditValueChanged = true;

				CellValueChangedEventArgs args = new CellValueChangedEventArgs( node, column, editor );
				ultraTree.FireEvent( TreeEventIds.CellValueChanged, args );
			}
		}

		internal void OnEditor_BeforeEnterEditMode(object sender, CancelEventArgs e)
		{
			EmbeddableEditorBase editor = sender as EmbeddableEditorBase;
			UltraTree ultraTree = this.Control;

			// Fire the BeforeCellEnterEditModeEvent
			if ( null != editor && null != ultraTree )
			{
				UltraTreeNode node = ultraTree.ActiveNode;
				UltraTreeNodeColumn column = ultraTree.ActiveCellColumn;

				BeforeCellEnterEditModeEventArgs args = new BeforeCellEnterEditModeEventArgs( node, column );
				ultraTree.FireEvent( TreeEventIds.BeforeCellEnterEditMode, args );

				e.Cancel = args.Cancel;
				if ( e.Cancel )
				{
					// When entering edit mode is cancelled, the handlers are detached here,
					// because AfterExitEditMode, which normally detaches them, will not run for
					// this edit.
					this.HookEditorEvents( editor, false );	
				}
				else
				{	
					// The change flag is cleared only when editing actually starts.
					// BeforeExitEditMode uses it to skip validation when nothing was typed.
					ultraTree.ActiveCellEditValueChanged = false;
				}
			}
		}

		internal void OnEditor_AfterEnterEditMode(object sender, EventArgs e)
		{
			EmbeddableEditorBase editor = sender as EmbeddableEditorBase;
			UltraTree ultraTree = this.Control;

			// Fire the AfterCellEnterEditMode event
			if ( null != editor && null != ultraTree )
			{
				UltraTreeNode node = ultraTree.ActiveNode;
				UltraTreeNodeColumn column = ultraTree.ActiveCellColumn;

				// Select the whole text when the cell click action asks for it.
				// 
				if ( CellClickAction.EditCellSelectText == node.CellClickActionResolved
					&& editor.SupportsSelectableText )
				{
					string text = editor.CurrentEditText;
					int length = null != text ? text.Length : 0;

					if ( length > 0 )
					{
						editor.SelectionStart  = 0;
						editor.SelectionLength = length;
					}
				}

				AfterCellEnterEditModeEventArgs args = new AfterCellEnterEditModeEventArgs( node, column );
				ultraTree.FireEvent( TreeEventIds.AfterCellEnterEditMode, args );
			}
		}

		internal void OnEditor_BeforeExitEditMode(object sender, BeforeExitEditModeEventArgs e)
		{
			EmbeddableEditorBase editor = sender as EmbeddableEditorBase;
			UltraTree ultraTree = this.Control;

			// Fire the BeforeCellExitEditModeEvent
			if ( null != editor && null != ultraTree )
			{
				UltraTreeNode node = ultraTree.ActiveNode;
				UltraTreeNodeColumn column = ultraTree.ActiveCellColumn;

				BeforeCellExitEditModeEventArgs args = new BeforeCellExitEditModeEventArgs( node, column, e.ApplyChanges );
				ultraTree.FireEvent( TreeEventIds.BeforeCellExitEditMode, args );

				e.Cancel = args.Cancel;
				
				// With no edit since entering edit mode, validation and committing are skipped
				// entirely. Only the Before event's cancel decision applies.
				if ( !ultraTree.ActiveCellEditValueChanged )
					return;
				
				if ( !e.Cancel && args.ApplyChanges )
				{
					string message = string.Empty;
					Exception exception = null;
					
					// IsValid is required in order to get the current editor's non-committed value
					object currentValue = editor.IsValid ? editor.Value : editor.CurrentEditText;                      
                    
					bool validValue = this.ValidateCellContents( editor, out exception, out message );
					// The null check runs only on values that already passed validation. This lets
					// invalidNull later pick the nullable-violation message rather than a
					// conversion message.
					bool invalidNull = validValue && ! node.VerifyNullCellValue( this, currentValue );

					if ( invalidNull )
						validValue = false;

					if ( validValue )
					{
						// if the value is null, replace it with DBNull.Value.
						node.VerifyNullCellValue( this, currentValue, out currentValue );

						// A setter failure, for example a constraint raised by the bound list, is
						// handled like a validation failure so the same error events fire.
						try
						{
							node.SetPendingCellValue( column, currentValue );
						}
						catch ( Exception ex )
						{
							validValue = false;
							exception = ex;
						}
					}

					if ( !validValue )
					{
						// Fire the CellValidationError event so that the user can decide what
						// they want to do with the invalid value.						
						CellValidationErrorEventArgs cveArgs = new CellValidationErrorEventArgs( node, column );
						ultraTree.FireEvent( TreeEventIds.CellValidationError, cveArgs );
						
						if ( cveArgs.RaiseDataErrorEvent )
						{
							// A copy of the value is passed to the event arguments, so
							// currentValue itself is never reassigned here.
							object currentValueLocal = currentValue;
							if ( invalidNull )
							{
								string cellText = this.TextResolved;

								// With no header caption, the column index stands in the message
								// so the user still learns which column is affected.
								if ( cellText.Length == 0 )
									cellText = this.Index.ToString( );

								message = SR.GetString( "ViolatesNullable_Error_Message", cellText );
							}

							DataErrorEventArgs dea = new DataErrorEventArgs( node, column, exception, currentValueLocal, message );
							ultraTree.FireEvent( TreeEventIds.DataError, dea );

							if ( dea.DisplayMessageBox )
							{
								MessageBox.Show( dea.ErrorTextResolved,
									SR.GetString("DataError_MessageBox_Title"),
									MessageBoxButtons.OK, MessageBoxIcon.Information );
							}
						}

						// The original value is read from the node without applying the pending
						// edit, so the editor shows what was there before editing began.
						if ( cveArgs.RestoreOriginalValue )
							editor.Value = node.GetCellValueHelper( column, false );

						if ( cveArgs.StayInEditMode )
						{
							if ( editor.SupportsSelectableText )
							{
								editor.SelectionStart = 0;
								editor.SelectionLength = editor.CurrentEditText.Length;
							}

							// Cancelling the exit keeps the editor open on the invalid text. The
							// whole text is selected first so the user can retype it at once.
							e.Cancel = true;                           

							// if the editor has focus, assume the control is no
							// longer valid
							//
							if ( editor.CanFocus )
								editor.Focus();

							// Dirty the child elements and refresh the control so that the
							// cell repaints with its current value.
							//
							if ( null != node && null != node.Control && null != node.Control.UIElement )
							{
								node.Control.UIElement.DirtyChildElements( false );
								node.Control.UIElement.VerifyChildElements();
								node.Control.Refresh();
							}
						}
					}
				}
			}
		}

		internal void OnEditor_AfterExitEditMode(object sender, EventArgs e)
		{			
			EmbeddableEditorBase editor = sender as EmbeddableEditorBase;
			UltraTree ultraTree = this.Control;

			// Fire the AfterCellExitEditModeEvent
			if ( null != editor && null != ultraTree )
			{
				UltraTreeNode node = ultraTree.ActiveNode;
				UltraTreeNodeColumn column = ultraTree.ActiveCellColumn;

				// The handlers are detached before the event fires. A new edit started from the
				// handler then attaches a fresh set without firing these twice.
				this.HookEditorEvents( editor, false );	

				AfterCellExitEditModeEventArgs args = new AfterCellExitEditModeEventArgs( node, column );
				ultraTree.FireEvent( TreeEventIds.AfterCellExitEditMode, args );
			}	
		}
		
		/// <summary>
		/// Returns false when the editor rejects the text or the conversion to the column's type
		/// fails. exception is set only when the editor itself threw.
		/// </summary>
		private bool ValidateCellContents(EmbeddableEditorBase editor, out Exception exception, out string message )
		{
			message = string.Empty;
			exception = null;

			UltraTree tree = this.Control;
			UltraTreeNode node = tree != null ? tree.ActiveNode : null;

			// if the value is valid, set it.
			object valueToChange = null;
			bool returnValue = true;

			try
			{
				if ( editor.IsValidValue( out message ) )
				{   
					valueToChange = editor.Value;
					// A null editor value becomes DBNull so the object-column path in
					// ConvertValueToDataType returns a non-null result and the value counts as
					// valid.
					valueToChange = valueToChange == null ? System.DBNull.Value : valueToChange;
				}
				else
				{    
					valueToChange = editor.CurrentEditText;
					returnValue = false;                
				}
			}
			catch ( DataFilterException )
			{
				throw;
			}
			catch ( Exception ex )
			{
				exception = ex;
			}

			// Now try to convert it to the native data type.
			if ( this.ConvertValueToDataType( node, valueToChange, out message ) == null )
				returnValue = false;

			return returnValue;

		}

		/// <summary>
		/// Returns null only when every conversion failed, and returns DBNull for null input on an
		/// object column. message is always assigned, and is empty unless a conversion threw.
		/// </summary>
		internal object ConvertValueToDataType( UltraTreeNode node, object valueToConvert, out string message )
		{
			message = string.Empty;

			// if the DataType is Object, don't bother.
			//
			if ( null != this.DataType && this.DataType == typeof( object ) )
			{
				if ( valueToConvert == null )
					return System.DBNull.Value;

				return valueToConvert;
			}

			bool errorOccurred = false;
			object newValue = null;

			PropertyDescriptor pd = null != node ? node.GetBoundPropertyDescriptor( this ) : null;

			// DBNull passes through unchanged whatever the target type, so null cells never reach
			// a converter.
			if ( valueToConvert is System.DBNull )
			{
				newValue = valueToConvert;
			}
			else if ( null == pd )
			{
				// When the cell is unbound, the column's DataType is the target. The culture-aware
				// ChangeType comes first, then the plain one. For example, "1,5" with a culture
				// whose decimal separator is a comma becomes 1.5 on the first try, while the
				// second try would use the current culture.
				if ( null != valueToConvert && valueToConvert.GetType() == this.dataType )
					newValue = valueToConvert;
				
				if ( null == newValue )
				{
					try
					{
						newValue = Convert.ChangeType( valueToConvert, this.dataType, this.FormatProvider );
					}
					catch ( Exception )
					{
						errorOccurred = true;
					}
				}
				if ( null == newValue )
				{
					try
					{
						newValue = Convert.ChangeType( valueToConvert, this.dataType );
					}
					catch ( Exception )
					{
						errorOccurred = true;
					}
				}
			}
			else
			{
				// An exact type match or an assignable instance is kept as is, so no converter
				// runs and no culture is applied to a value that already fits the bound property.
				if ( null != valueToConvert && valueToConvert.GetType() == pd.PropertyType )
					newValue = valueToConvert;
				else if ( null != valueToConvert && null != pd.PropertyType && pd.PropertyType.IsInstanceOfType( valueToConvert ) )
					newValue = valueToConvert;
				else
				{
					// The descriptor's converter is tried for string input, for a string column
					// type, or when the converter reports it can read the value's type. Any other
					// input skips straight to Convert.ChangeType. The format provider is passed as
					// a culture only when it is a CultureInfo; otherwise the converter gets null
					// for the culture.
					if ( valueToConvert is string || this.dataType == typeof( string ) || 
						(null != valueToConvert && pd.Converter.CanConvertFrom( valueToConvert.GetType() ) ) )
					{
						try
						{
							newValue = pd.Converter.ConvertFrom( null, this.FormatProvider as CultureInfo, valueToConvert );
						}
						catch ( Exception )
						{
							errorOccurred = true;
						}
					}
				}
				// When the bound descriptor's converter cannot handle the value, or throws, fall
				// back through progressively looser conversions. Each later step runs only while
				// newValue is still null, so the first conversion that succeeds wins.
				if ( null == newValue )
				{
					try
					{
						newValue = Convert.ChangeType( valueToConvert, this.dataType, this.FormatProvider );
					}
					catch( Exception )
					{
						errorOccurred = true;
					}
				}
				if ( null == newValue )
				{
					try
					{
						newValue = pd.Converter.ConvertFrom( valueToConvert );
					}
					catch( Exception )
					{	
						errorOccurred = true;
					}
				}
				if ( null == newValue )
				{
					try
					{
						newValue = Convert.ChangeType( valueToConvert, this.dataType );
					}
					catch ( Exception )
					{
						errorOccurred = true;
					}
				}
			}

			// errorOccurred stays set even if a later fallback succeeded. A message can therefore
			// come back together with a non-null value. Callers treat only a null return as
			// failure.
			if ( errorOccurred )
			{
				string from = null != valueToConvert ? valueToConvert.GetType().ToString() : "(null)";
				// The message names the bound property's type when there is one, because that is
				// the type the conversions above aimed at first.
				Type to = null != pd ? pd.PropertyType : this.DataType;

				message = SR.GetString( "DataErrorUnableToConvert", from, to );
			}

			return newValue;
		}

		static readonly System.Type defaultDataType = typeof( System.Object );

		#region UltraTreeNodeColumnTypeConverter

		/// <summary>
		/// Type Converter for the UltraTreeNodeColumn object.
		/// </summary>
		public sealed class UltraTreeNodeColumnTypeConverter : ExpandableObjectConverter
		{
			/// <summary>
			/// Returns whether this converter can convert the object to the specified type.
			/// </summary>
			/// <param name="context">Context</param>
			/// <param name="destinationType">A Type that represents the type you want to convert to</param>
			/// <returns>true if this converter can perform the conversion; otherwise, false.</returns>
			public override bool CanConvertTo(ITypeDescriptorContext context, Type destinationType)
			{
				if (destinationType == typeof(InstanceDescriptor) )
				{
					return true;
				}

				return base.CanConvertTo(context, destinationType);
			}

			/// <summary>
			/// Converts the given value object to the specified type, using the specified context and culture information.
			/// </summary>
			/// <param name="context">Context</param>
			/// <param name="culture">A CultureInfo. If null is passed, the current culture is assumed. </param>
			/// <param name="value">The Object to convert </param>
			/// <param name="destinationType">The Type to convert the value parameter to </param>
			/// <returns></returns>
			public override object ConvertTo(ITypeDescriptorContext context, System.Globalization.CultureInfo culture, object value, Type destinationType)
			{
				if (destinationType == null)
				{
					throw new ArgumentNullException( SR.GetString( "LE_ArgumentNullException_17" ) );
				}

				// For code generation the column is described by its public parameterless
				// constructor. Properties are then written separately, which is why the descriptor
				// is marked incomplete. Without such a constructor, the base conversion is used.
				if (destinationType == typeof(System.ComponentModel.Design.Serialization.InstanceDescriptor) && value is UltraTreeNodeColumn)
				{
					Type type = value.GetType();
					ConstructorInfo constructor = type.GetConstructor( new Type[] {} );
					if ( null != constructor ) 
					{
						return new InstanceDescriptor( constructor, new object[ ] {}, false );
					}
				}

				return base.ConvertTo(context, culture, value, destinationType);
			}
		}
		#endregion //UltraTreeNodeColumnTypeConverter
	}
}
