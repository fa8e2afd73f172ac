#region Using directives
using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Text;
using System.Resources;
using System.Runtime.Serialization;
using System.Runtime.Serialization.Formatters.Soap;
using System.Security.Permissions;
using System.Windows.Forms;
using Infragistics.Shared;
using Infragistics.Shared.Serialization;
using Infragistics.Win;
using Infragistics.Win.Layout;
using Infragistics.Win.UltraWinTree.Design;

#endregion Using directives

namespace Infragistics.Win.UltraWinTree
{
    /// <summary>
    /// Settings that apply to the tree's columns.
    /// </summary>
    /// <remarks>
    /// <p class="body">The <b>UltraTreeColumnSettings</b> class contains settings that apply to the columns in the <b>UltraTree's</b> Nodes.</p>
    /// <seealso cref="UltraTreeColumnSet"/>
    /// </remarks>
	[ TypeConverter( typeof( ExpandableObjectConverter ) ) ]
	[Serializable()]
    public class UltraTreeColumnSettings : SubObjectBase, ISerializable, IDeserializationCallback
	{
		#region Private Members

		// Maps serialized property names to their ids.
		private static Hashtable propIdMapping = null;

		// The UltraTree associated with the object
		private UltraTree owningControl = null;

		private DefaultableBoolean allowSorting = DefaultableBoolean.Default;
		private GridBagLayoutAllowMoving allowColMoving = GridBagLayoutAllowMoving.Default;
		private LayoutSizing allowCellSizing = LayoutSizing.Default;
		private LayoutSizing allowLabelSizing = LayoutSizing.Default;
		// The appearance of a cell.
		private AppearanceHolder cellAppearanceHolder = null;
		private DefaultableBoolean cellWrapText = DefaultableBoolean.Default;
		private AppearanceHolder columnHeaderAppearanceHolder = null;
		private DefaultableBoolean columnHeaderWrapText = DefaultableBoolean.Default;
		private NodeLayoutLabelPosition labelPosition = NodeLayoutLabelPosition.Default;
		private NodeLayoutLabelStyle labelStyle = NodeLayoutLabelStyle.Default;
		private UltraTreeColumnSet rootColumnSet = null;
		private int rootColumnSetIndex = -1;
		private ShowBandNodes showBandNodes = ShowBandNodes.OnlyForSiblingBands;
		private DefaultableBoolean showSortIndicators = DefaultableBoolean.Default;
		// The column sets.
		private ColumnSetsCollection columnSets = null;
		private AutoFitColumns autoFitColumns = AutoFitColumns.None;
		private string nullText = string.Empty;
		private System.Drawing.Size columnHeaderImageSize = ColumnSettingsUltimateDefaults.ColumnHeaderImageSize;
		private UIElementBorderStyle borderStyleCell = UIElementBorderStyle.Default;
		private UIElementBorderStyle borderStyleColumnHeader = UIElementBorderStyle.Default;
		private GridBagLayoutAllowSpanSizing allowCellSpanSizing = GridBagLayoutAllowSpanSizing.Default;
		private GridBagLayoutAllowSpanSizing allowLabelSpanSizing = GridBagLayoutAllowSpanSizing.Default;

		private const NodeLayoutLabelStyle defaultLabelStyle = NodeLayoutLabelStyle.Separate;

		private const ShowBandNodes defaultShowBandNodes = UltraWinTree.ShowBandNodes.OnlyForSiblingBands;
		private bool autoGenerateColumnSets = true;
		private const bool defaultAutoGenerateColumnSets = true;

		private ColumnSettingsSettingsResolved settingsResolved = null;

		private Keys multiSortModifierKey = Keys.Shift;
		private const Keys defaultMultiSortModifierKey = Keys.Shift;
		private HeaderStyle headerStyle = HeaderStyle.Default;

		private ColumnAutoSizeMode columnAutoSizeMode = UltraWinTree.ColumnAutoSizeMode.Default;

		private AppearanceHolder activeCellAppearanceHolder = null;

		private AllowCellEdit allowCellEdit = UltraWinTree.AllowCellEdit.Default;

		private TabNavigation tabNavigation = UltraWinTree.TabNavigation.Default;

		private EmbeddableEditorManager embeddableEditorManager = null;

		private TipStyleCell tipStyleCell = UltraWinTree.TipStyleCell.Default;

		#endregion // Private Members

		#region Public Methods

		#region Constructor

		/// <summary>
        /// Constructor
        /// </summary>
		public UltraTreeColumnSettings( ) : base( )
		{
		}

		/// <summary>
        /// Constructor
        /// </summary>
		internal UltraTreeColumnSettings( UltraTree owningControl )
		{
			// Save a reference to the UltraTree associated with this object
			this.owningControl = owningControl;
		}
		#endregion Constructor

        #region ActiveCellAppearance

        /// <summary>
        /// Specifies the active cell's appearance.
        /// </summary>
		[ LocalizedDescription( "LD_P_UltraTreeColumnSettings_ActiveCellAppearance" ) ]
		[ LocalizedCategory( "LC_Appearance" ) ]
		public AppearanceBase ActiveCellAppearance
		{
			get
			{
				// The holder is created on first read, so merely reading this property allocates a
				// holder. HasActiveCellAppearance reports only whether an appearance is actually
				// held.
				if ( null == this.activeCellAppearanceHolder )
				{
					this.activeCellAppearanceHolder = new AppearanceHolder();
					this.activeCellAppearanceHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
				}

				// The appearances collection is attached lazily, once a control is known. An
				// instance that was created or deserialized before InitControl picks up the
				// collection on its next read.
				if ( null == this.activeCellAppearanceHolder.Collection && null != this.Control )
					this.activeCellAppearanceHolder.Collection = this.Control.Appearances;

				return this.activeCellAppearanceHolder.Appearance;
			}
			set
			{
				if ( null == this.activeCellAppearanceHolder )
				{
					this.activeCellAppearanceHolder = new AppearanceHolder();
					this.activeCellAppearanceHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
				}

				// This compares references. Assigning the same appearance object again neither
				// replaces it nor raises a notification.
				if ( value != this.activeCellAppearanceHolder.Appearance )
				{
					this.activeCellAppearanceHolder.Appearance = value;
					this.NotifyPropChange( PropertyIds.ActiveCellAppearance );
				}
			}
		}

		/// <summary>
        /// Indicates if ActiveCellAppearance property has been set.
        /// </summary>
        /// <value>
        /// Returns true if the ActiveCellAppearance property has been set
        /// </value>
		/// <remarks>
        /// <para class="body">
		/// <p class="body">The <b>HasActiveCellAppearance</b> property returns a Boolean value indicating whether the <b>Appearance</b> object for the ActiveCell has been created.</p>
        /// </para>
        /// </remarks>
		[ DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden ) ]
		[ Browsable( false ) ]
		public bool HasActiveCellAppearance
		{
			get
			{
				return null != this.activeCellAppearanceHolder
					&& this.activeCellAppearanceHolder.HasAppearance;
			}
		}
	
		#region ShouldSerialize & Reset
        /// <summary>
        /// Indicates whether the ActiveCellAppearance property needs to be serialized. 
        /// </summary>
        /// <returns>Returns true if the ActiveCellAppearance property needs to be serialized</returns>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		protected bool ShouldSerializeActiveCellAppearance()
		{
			// HasActiveCellAppearance is tested first, so the holder is never null when
			// ShouldSerialize is called on it.
			return this.HasActiveCellAppearance
				&& this.activeCellAppearanceHolder.ShouldSerialize( );
		}

        /// <summary>
        /// Resets the ActiveCellAppearance to its default value
        /// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetActiveCellAppearance( )
		{
			// Nothing is reset and no change is announced when no appearance was ever set.
			if ( this.HasActiveCellAppearance )
			{
				this.activeCellAppearanceHolder.Reset( );
				this.NotifyPropChange( PropertyIds.ActiveCellAppearance );
			}
		}

		#endregion // ShouldSerialize & Reset

		#endregion // ActiveCellAppearance

		#region AllowCellEdit

		/// <summary>
		/// Determines whether cells can be edited.
		/// </summary>
		[ LocalizedCategory( "LC_Behavior" ) ]
		[ LocalizedDescription( "LD_P_UltraTreeColumnSettings_AllowCellEdit" ) ]
		public AllowCellEdit AllowCellEdit
		{
			get
			{
				return this.allowCellEdit;
			}
			set
			{
				// Notification is raised only on an actual change. This pattern applies to every
				// simple property in this class.
				if ( value != this.allowCellEdit )
				{
					this.allowCellEdit = value;
					this.NotifyPropChange( PropertyIds.AllowCellEdit );
				}
			}
		}

		#region Reset Methods

		/// <summary>
		/// Returns true to indicate that the AllowCellEdit property needs to be serialized
		/// </summary>
		/// <returns></returns>
		[ EditorBrowsable( EditorBrowsableState.Advanced )]
		protected bool ShouldSerializeAllowCellEdit()
		{
			// Since AllowCellEdit.Default is the default value
			// don't let codegen generate code to restore it.
			// Caller can use Reset<PropertyName> methods for that
			return this.AllowCellEdit != AllowCellEdit.Default;
		}

		/// <summary>
		/// Resets the AllowCellEdit property to its default value (AllowCellEdit.Default)
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced )]
		public void ResetAllowCellEdit()
		{
			// Resetting goes through the setter, so a reset raises a notification only when the
			// value actually changes.
			this.AllowCellEdit = AllowCellEdit.Default;
		}

		#endregion // Reset Methods

		#endregion // AllowCellEdit
		
		#region AllowCellSizing

        /// <summary>
        /// Determines whether cells can be sized and how they shue other cells.
        /// </summary>
		[ LocalizedDescription( "LD_P_UltraTreeColumnSettings_AllowCellSizing" ) ]
		[ LocalizedCategory( "LC_Behavior" ) ]
		public LayoutSizing AllowCellSizing
		{
			get
			{
				return this.allowCellSizing;
			}
			set
			{
				if ( value != this.allowCellSizing )
				{
					this.allowCellSizing = value;
					this.NotifyPropChange( PropertyIds.AllowCellSizing );
				}
			}
		}

		#region Reset Methods

		/// <summary>
		/// Returns true to indicate that the AllowCellSizing property needs to be serialized
		/// </summary>
		/// <returns></returns>
		[ EditorBrowsable( EditorBrowsableState.Advanced )]
		protected bool ShouldSerializeAllowCellSizing()
		{
			// Since LayoutSizing.Default is the default value
			// don't let codegen generate code to restore it.
			// Caller can use Reset<PropertyName> methods for that
			return this.allowCellSizing != LayoutSizing.Default;
		}

		/// <summary>
		/// Resets the AllowCellSizing property to its default value (LayoutSizing.Default)
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced )]
		public void ResetAllowCellSizing()
		{
			this.AllowCellSizing = LayoutSizing.Default;
		}

		#endregion // Reset Methods

		#endregion // AllowCellSizing

		#region AllowCellSpanSizing
		/// <summary>
		/// Determines whether cells can be sized and how they shue other cells.
		/// </summary>
		[ LocalizedDescription( "LD_P_UltraTreeColumnSettings_AllowCellSpanSizing" ) ]
		[ LocalizedCategory( "LC_Behavior" ) ]
		public GridBagLayoutAllowSpanSizing AllowCellSpanSizing
		{
			get
			{
				return this.allowCellSpanSizing;
			}
			set
			{
				if ( value != this.allowCellSpanSizing )
				{
					this.allowCellSpanSizing = value;
					this.NotifyPropChange( PropertyIds.AllowCellSpanSizing );
				}
			}
		}

		#region Reset Methods

		/// <summary>
		/// Returns true to indicate that the AllowCellSpanSizing property needs to be serialized
		/// </summary>
		/// <returns></returns>
		[ EditorBrowsable( EditorBrowsableState.Advanced )]
		protected bool ShouldSerializeAllowCellSpanSizing()
		{
			// Since GridBagLayoutAllowSpanSizing.Default is the default value
			// don't let codegen generate code to restore it.
			// Caller can use Reset<PropertyName> methods for that
			return this.AllowCellSpanSizing != GridBagLayoutAllowSpanSizing.Default;
		}

		/// <summary>
		/// Resets the AllowCellSpanSizing property to its default value (GridBagLayoutAllowSpanSizing.Default)
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced )]
		public void ResetAllowCellSpanSizing()
		{
			this.AllowCellSpanSizing = GridBagLayoutAllowSpanSizing.Default;
		}

		#endregion // Reset Methods

		#endregion // AllowCellSpanSizing

		#region AllowColMoving

        /// <summary>
        /// Indicates whether columns can be moved.
        /// </summary>
		[ LocalizedDescription( "LD_P_UltraTreeColumnSettings_AllowColMoving" ) ]
		[ LocalizedCategory( "LC_Behavior" ) ]
		public GridBagLayoutAllowMoving AllowColMoving
		{
			get
			{
				return this.allowColMoving;
			}
			set
			{
				if ( value != this.allowColMoving )
				{
					this.allowColMoving = value;
					this.NotifyPropChange( PropertyIds.AllowColMoving );
				}
			}
		}

		#region Reset Methods

		/// <summary>
		/// Returns true to indicate that the AllowColMoving property needs to be serialized
		/// </summary>
		/// <returns></returns>
		[ EditorBrowsable( EditorBrowsableState.Advanced )]
		protected bool ShouldSerializeAllowColMoving()
		{
			// Since GridBagLayoutAllowMoving.Default is the default value
			// don't let codegen generate code to restore it.
			// Caller can use Reset<PropertyName> methods for that
			return this.allowColMoving != GridBagLayoutAllowMoving.Default;
		}

		/// <summary>
		/// Resets the AllowColMoving property to its default value (GridBagLayoutAllowMoving.Default)
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced )]
		public void ResetAllowColMoving()
		{
			this.AllowColMoving = GridBagLayoutAllowMoving.Default;
		}

		#endregion // Reset Methods

		#endregion // AllowColMoving

		#region AllowLabelSizing

		/// <summary>
		/// Determines whether labels can be sized and how they shue other cells.
		/// </summary>
		[ LocalizedDescription( "LD_P_UltraTreeColumnSettings_AllowLabelSizing" ) ]
		[ LocalizedCategory( "LC_Behavior" ) ]
		public LayoutSizing AllowLabelSizing
		{
			get
			{
				return this.allowLabelSizing;
			}
			set
			{
				if ( value != this.allowLabelSizing )
				{
					this.allowLabelSizing = value;
					this.NotifyPropChange( PropertyIds.AllowLabelSizing );
				}
			}
		}

		#region Reset Methods

		/// <summary>
		/// Returns true to indicate that the AllowLabelSizing property needs to be serialized
		/// </summary>
		/// <returns></returns>
		[ EditorBrowsable( EditorBrowsableState.Advanced )]
		protected bool ShouldSerializeAllowLabelSizing()
		{
			// Since LayoutSizing.Default is the default value
			// don't let codegen generate code to restore it.
			// Caller can use Reset<PropertyName> methods for that
			return this.allowLabelSizing != LayoutSizing.Default;
		}

		/// <summary>
		/// Resets the AllowLabelSizing property to its default value (LayoutSizing.Default)
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced )]
		public void ResetAllowLabelSizing()
		{
			this.AllowLabelSizing = LayoutSizing.Default;
		}

		#endregion // Reset Methods

		#endregion // AllowLabelSizing

		#region AllowLabelSpanSizing
		/// <summary>
		/// Determines whether labels can be sized and how they shue other cells.
		/// </summary>
		[ LocalizedDescription( "LD_P_UltraTreeColumnSettings_AllowLabelSpanSizing" ) ]
		[ LocalizedCategory( "LC_Behavior" ) ]
		public GridBagLayoutAllowSpanSizing AllowLabelSpanSizing
		{
			get
			{
				return this.allowLabelSpanSizing;
			}
			set
			{
				if ( value != this.allowLabelSpanSizing )
				{
					this.allowLabelSpanSizing = value;
					this.NotifyPropChange( PropertyIds.AllowLabelSpanSizing );
				}
			}
		}

		#region Reset Methods

		/// <summary>
		/// Returns true to indicate that the AllowLabelSpanSizing property needs to be serialized
		/// </summary>
		/// <returns></returns>
		[ EditorBrowsable( EditorBrowsableState.Advanced )]
		protected bool ShouldSerializeAllowLabelSpanSizing()
		{
			// Since GridBagLayoutAllowSpanSizing.Default is the default value
			// don't let codegen generate code to restore it.
			// Caller can use Reset<PropertyName> methods for that
			return this.AllowLabelSpanSizing != GridBagLayoutAllowSpanSizing.Default;
		}

		/// <summary>
		/// Resets the AllowLabelSpanSizing property to its default value (GridBagLayoutAllowSpanSizing.Default)
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced )]
		public void ResetAllowLabelSpanSizing()
		{
			this.AllowLabelSpanSizing = GridBagLayoutAllowSpanSizing.Default;
		}

		#endregion // Reset Methods

		#endregion // AllowLabelSpanSizing

		#region AllowSorting

        /// <summary>
        /// Indicated whether columns can be sorted.
        /// </summary>
		[ LocalizedDescription( "LD_P_UltraTreeColumnSettings_AllowSorting" ) ]
		[ LocalizedCategory( "LC_Behavior" ) ]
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

		#region Reset Methods

		/// <summary>
		/// Returns true to indicate that the AllowSorting property needs to be serialized
		/// </summary>
		/// <returns></returns>
		[ EditorBrowsable( EditorBrowsableState.Advanced )]
		protected bool ShouldSerializeAllowSorting()
		{
			// Since DefaultableBoolean.Default is the default value
			// don't let codegen generate code to restore it.
			// Caller can use Reset<PropertyName> methods for that
			return this.allowSorting != DefaultableBoolean.Default;
		}

		/// <summary>
		/// Resets the AllowSorting property to its default value (DefaultableBoolean.Default)
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced )]
		public void ResetAllowSorting()
		{
			this.AllowSorting = DefaultableBoolean.Default;
		}

		#endregion // Reset Methods

		#endregion // AllowSorting

		#region AutoFitColumns

		/// <summary>
        /// Determines whether columns should auto fit row.
        /// </summary>
		[ LocalizedDescription( "LD_P_UltraTreeColumnSettings_AutoFitColumns" ) ]
		[ LocalizedCategory( "LC_Behavior" ) ]
		public AutoFitColumns AutoFitColumns
		{
			get
			{
				return this.autoFitColumns;
			}
			set
			{
				if ( value != this.autoFitColumns )
				{
					this.autoFitColumns = value;
					this.NotifyPropChange( PropertyIds.AutoFitColumns );
				}
			}
		}

		#region Reset Methods
		
		/// <summary>
		/// Returns true if AutoFitColumns property needs to be serialized
		/// </summary>
		/// <returns></returns>
		[ EditorBrowsable( EditorBrowsableState.Advanced )]
		protected bool ShouldSerializeAutoFitColumns()
		{
			// The default here is AutoFitColumns.None rather than a Default member, matching the
			// field initializer and ResetAutoFitColumns.
			return this.autoFitColumns != AutoFitColumns.None;
		}

		/// <summary>
		/// Resets the AutoFitColumns property to its default value (UltraWinTree.AutoFitColumns.None)
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced )]
		public void ResetAutoFitColumns()
		{
			this.AutoFitColumns = AutoFitColumns.None;
		}

		#endregion // Reset Methods

		#endregion // AutoFitColumns

		#region AutoGenerateColumnSets

		/// <summary>
        /// Indicates whether UltraTree should automatically generate column sets.
        /// </summary>
		/// <remarks>
        /// <para class="body">
		/// <p class="body">
        /// This property lets you specify whether or not column sets are automatically created.</p>
		/// </para>
		/// </remarks>
		[ LocalizedDescription( "LD_P_UltraTreeColumnSettings_AutoGenerateColumnSets" ) ]
		[ LocalizedCategory( "LC_Behavior" ) ]
		[ DesignerSerializationVisibility( DesignerSerializationVisibility.Visible ) ]
		public bool AutoGenerateColumnSets
		{
			get
			{
				return this.autoGenerateColumnSets;
			}
			set
			{
				if ( value != this.autoGenerateColumnSets )
				{
					this.autoGenerateColumnSets = value;
					this.NotifyPropChange( PropertyIds.AutoGenerateColumnSets );
				}
			}
		}

		#region Reset Methods


		/// <summary>
		/// Returns true to indicate that data needs to be serialized.
		/// </summary>
		/// <returns>True if data needs to be serialzed.</returns>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public bool ShouldSerializeAutoGenerateColumnSets()
		{
			// The constant default is true, so only false is persisted.
			bool b = defaultAutoGenerateColumnSets;
			return this.autoGenerateColumnSets != b;
		}

		/// <summary>
        /// Resets this property back to its default value.
        /// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetAutoGenerateColumnSets()
		{
			this.AutoGenerateColumnSets = defaultAutoGenerateColumnSets;
		}

		#endregion // Reset Methods

		#endregion

		#region BorderStyleCell

		/// <summary>
        /// Gets or sets the border style of the column cells.
        /// </summary>
		[LocalizedCategory("LC_Behavior")]
		[LocalizedDescription("LD_P_UltraTreeColumnSettings_BorderStyleCell")]
		public UIElementBorderStyle BorderStyleCell
		{
			get
			{
				return this.borderStyleCell;
			}
			set
			{
				if (value != this.borderStyleCell)
				{
					this.borderStyleCell = value;
					this.NotifyPropChange(PropertyIds.BorderStyleCell);
				}
			}
		}

		#region ShouldSerialize/Reset

		/// <summary>
		/// Returns true if BorderStyleCell property should be persisted
		/// </summary>
		/// <returns></returns>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		protected bool ShouldSerializeBorderStyleCell()
		{
			return this.borderStyleCell != UIElementBorderStyle.Default;
		}

		/// <summary>
        /// Resets the BorderStyleCell to its default value
        /// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetBorderStyleCell()
		{
			this.BorderStyleCell = UIElementBorderStyle.Default;
		}

		#endregion // ShouldSerialize/Reset

		#endregion // BorderStyleCell

		#region BorderStyleColumnHeader

		/// <summary>
        /// Gets or sets the border style of the column headers.
        /// </summary>
		[LocalizedCategory("LC_Behavior")]
		[LocalizedDescription("LD_P_UltraTreeColumnSettings_BorderStyleColumnHeader")]
		public UIElementBorderStyle BorderStyleColumnHeader
		{
			get
			{
				return this.borderStyleColumnHeader;
			}
			set
			{
				if (value != this.borderStyleColumnHeader)
				{
					this.borderStyleColumnHeader = value;
					this.NotifyPropChange(PropertyIds.BorderStyleColumnHeader);
				}
			}
		}

		#region ShouldSerialize/Reset

		/// <summary>
		/// Returns true if BorderStyleColumnHeader property should be persisted
		/// </summary>
		/// <returns></returns>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		protected bool ShouldSerializeBorderStyleColumnHeader()
		{
			return this.borderStyleColumnHeader != UIElementBorderStyle.Default;
		}

		/// <summary>
        /// Resets the BorderStyleColumnHeader to its default value
        /// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetBorderStyleColumnHeader()
		{
			this.BorderStyleColumnHeader = UIElementBorderStyle.Default;
		}

		#endregion // ShouldSerialize/Reset

		#endregion // BorderStyleColumnHeader

        #region CellAppearance

		/// <summary>
        /// Specifies the appearance for cell objects for members of this ColumnSet.
        /// </summary>
		[ LocalizedDescription( "LD_P_UltraTreeColumnSettings_CellAppearance" ) ]
		[ LocalizedCategory( "LC_Appearance" ) ]
		public AppearanceBase CellAppearance
		{
			get
			{
				// The same lazy pattern as ActiveCellAppearance applies. The holder exists after
				// the first read, and the appearances collection is attached once a control
				// exists.
				if ( null == this.cellAppearanceHolder )
				{
					this.cellAppearanceHolder = new AppearanceHolder();
					this.cellAppearanceHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
				}

				// This uses the owning-control field directly. The Control property returns the
				// same field.
				if ( null == this.cellAppearanceHolder.Collection && null != this.owningControl )
					this.cellAppearanceHolder.Collection = this.owningControl.Appearances;

				return this.cellAppearanceHolder.Appearance;
			}
			set
			{
				if ( null == this.cellAppearanceHolder )
				{
					this.cellAppearanceHolder = new AppearanceHolder();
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
        /// Indicates if CellAppearance property has been set.
        /// </summary>
        /// <value>
        /// Returns true if the CellAppearance property has been set
        /// </value>
		/// <remarks>
        /// <para class="body">
		/// <p class="body">The <b>HasCellAppearance</b> property returns a Boolean value indicating whether the <b>Appearance</b> object for the Cells of the ColumnSet has been created.</p>
        /// </para>
        /// </remarks>
		[ DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden ) ]
		[ Browsable( false ) ]
		public bool HasCellAppearance
		{
			get
			{
				return ( null != this.cellAppearanceHolder )
					&& this.cellAppearanceHolder.HasAppearance;
			}
		}
	
		#region ShouldSerialize & Reset
        /// <summary>
        /// Indicates whether the CellAppearance property needs to be serialized. 
        /// </summary>
        /// <returns>Returns true if the CellAppearance property needs to be serialized</returns>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		protected bool ShouldSerializeCellAppearance()
		{
			return ( this.HasCellAppearance )
				&& this.cellAppearanceHolder.ShouldSerialize();
		}

        /// <summary>
        /// Resets the CellAppearance to its default value
        /// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetCellAppearance( )
		{
			if ( this.HasCellAppearance )
			{
				this.cellAppearanceHolder.Reset( );
				this.NotifyPropChange( PropertyIds.CellAppearance );
			}
		}

		#endregion // ShouldSerialize & Reset

		#endregion // CellAppearance

		#region CellWrapText

		/// <summary>
        /// Sets or gets a value that determines whether cells are allowed to wrap to multiple lines of text for this column set.
        /// </summary>
		[ LocalizedCategory( "LC_Behavior" ) ]
		[ LocalizedDescription( "LD_P_UltraTreeColumnSettings_CellWrapText" ) ]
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

		#region Reset Methods

		/// <summary>
		/// Returns true to indicate that the CellWrapText property needs to be serialized
		/// </summary>
		/// <returns></returns>
		[ EditorBrowsable( EditorBrowsableState.Advanced )]
		protected bool ShouldSerializeCellWrapText()
		{
			// Since DefaultableBoolean.Default is the default value
			// don't let codegen generate code to restore it.
			// Caller can use Reset<PropertyName> methods for that
			return this.cellWrapText != DefaultableBoolean.Default;
		}

		/// <summary>
		/// Resets the CellWrapText property to its default value (DefaultableBoolean.Default)
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced )]
		public void ResetCellWrapText()
		{
			this.CellWrapText = DefaultableBoolean.Default;
		}

		#endregion // Reset Methods

		#endregion // CellWrapText

		#region ColumnAutoSizeMode

		/// <summary>
		/// Gets or sets a value that determines the size of columns.
		/// </summary>
		[ LocalizedCategory( "LC_Behavior" ) ]
		[ LocalizedDescription( "LD_P_UltraTreeColumnSettings_ColumnAutoSizeMode" ) ]
		public ColumnAutoSizeMode ColumnAutoSizeMode
		{
			get
			{
				return this.columnAutoSizeMode;
			}
			set
			{
				if ( value != this.columnAutoSizeMode )
				{
					this.columnAutoSizeMode = value;
					this.NotifyPropChange( PropertyIds.ColumnAutoSizeMode );
				}
			}
		}

		// Reset methods

		/// <summary>
		/// Returns true to indicate that the ColumnAutoSizeMode property needs to be serialized
		/// </summary>
		/// <returns></returns>
		[ EditorBrowsable( EditorBrowsableState.Advanced )]
		protected bool ShouldSerializeColumnAutoSizeMode()
		{
			return this.columnAutoSizeMode != ColumnAutoSizeMode.Default;
		}

		/// <summary>
		/// Resets the ColumnAutoSizeMode property to its default value (ColumnAutoSizeMode.Default)
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced )]
		public void ResetColumnAutoSizeMode()
		{
			this.ColumnAutoSizeMode = UltraWinTree.ColumnAutoSizeMode.Default;
		}

		#endregion // ColumnAutoSizeMode

		#region ColumnHeaderAppearance

		/// <summary>
        /// Specifies the appearance for column header objects for members of this ColumnSet.
        /// </summary>
		[ LocalizedDescription( "LD_P_UltraTreeColumnSettings_ColumnHeaderAppearance" ) ]
		[ LocalizedCategory( "LC_Appearance" ) ]
		public AppearanceBase ColumnHeaderAppearance
		{
			get
			{
				// The holder is created on first access and is wired to report its changes through
				// SubObjectPropChangeHandler.
				if ( null == this.columnHeaderAppearanceHolder )
				{
					this.columnHeaderAppearanceHolder = new AppearanceHolder();
					this.columnHeaderAppearanceHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
				}

				if ( null == this.columnHeaderAppearanceHolder.Collection && null != this.owningControl )
					this.columnHeaderAppearanceHolder.Collection = this.owningControl.Appearances;

				return this.columnHeaderAppearanceHolder.Appearance;
			}
			set
			{
				if ( null == this.columnHeaderAppearanceHolder )
				{
					this.columnHeaderAppearanceHolder = new AppearanceHolder();
					this.columnHeaderAppearanceHolder.SubObjectPropChanged += this.SubObjectPropChangeHandler;
				}

				if ( value != this.columnHeaderAppearanceHolder.Appearance )
				{
					this.columnHeaderAppearanceHolder.Appearance = value;
					this.NotifyPropChange( PropertyIds.ColumnHeaderAppearance );
				}
			}
		}

		/// <summary>
        /// Indicates if ColumnHeaderAppearance property has been set.
        /// </summary>
        /// <value>
        /// Returns true if the ColumnHeaderAppearance property has been set
        /// </value>
		/// <remarks>
        /// <para class="body">
		/// <p class="body">The <b>HasColumnHeaderAppearance</b> property returns a Boolean value indicating whether the <b>Appearance</b> object for the column headers of the ColumnSet has been created.</p>
        /// </para>
        /// </remarks>
		[ DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden ) ]
		[ Browsable( false ) ]
		public bool HasColumnHeaderAppearance
		{
			get
			{
				return ( null != this.columnHeaderAppearanceHolder )
					&& this.columnHeaderAppearanceHolder.HasAppearance;
			}
		}
	
		#region ShouldSerialize & Reset
        /// <summary>
        /// Indicates whether the ColumnHeaderAppearance property needs to be serialized. 
        /// </summary>
        /// <returns>Returns true if the ColumnHeaderAppearance property needs to be serialized</returns>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		protected bool ShouldSerializeColumnHeaderAppearance()
		{
			// Only an existing holder that has an appearance with settings to persist is
			// serialized.
			return ( this.HasColumnHeaderAppearance )
				&& this.columnHeaderAppearanceHolder.ShouldSerialize();
		}

        /// <summary>
        /// Resets the ColumnHeaderAppearance to its default value
        /// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetColumnHeaderAppearance( )
		{
			if ( this.HasColumnHeaderAppearance )
			{
				this.columnHeaderAppearanceHolder.Reset( );
				this.NotifyPropChange( PropertyIds.ColumnHeaderAppearance );
			}
		}

		#endregion // ShouldSerialize & Reset

		#endregion // ColumnHeaderAppearance

		#region ColumnHeaderImageSize

		/// <summary>
		/// Gets or sets a value that determines the maximum size of the header image.
		/// </summary>
		/// <remarks>
        /// <para class="body">
		/// <p class="body"><b>ColumnHeaderImageSize</b> specifies the maximum size, in pixels, of the image used in column headers.</p>
		/// </para>
		/// </remarks>
		[ LocalizedCategory( "LC_Behavior" ) ]
		[ LocalizedDescription( "LD_P_UltraTreeColumnSettings_ColumnHeaderImageSize" ) ]
		public System.Drawing.Size ColumnHeaderImageSize
		{
			get
			{
				return this.columnHeaderImageSize;
			}
			set
			{
				if ( value != this.columnHeaderImageSize )
				{
					this.columnHeaderImageSize = value;
					this.NotifyPropChange( PropertyIds.ColumnHeaderImageSize );
				}
			}
		}

		#region Reset Methods

		/// <summary>
		/// Returns true to indicate that the ColumnHeaderImageSize property needs to be serialized
		/// </summary>
		/// <returns></returns>
		[ EditorBrowsable( EditorBrowsableState.Advanced )]
		protected bool ShouldSerializeColumnHeaderImageSize()
		{
			// The default size comes from ColumnSettingsUltimateDefaults. The field initializer,
			// this check and ResetColumnHeaderImageSize must all use that same value.
			return this.columnHeaderImageSize != ColumnSettingsUltimateDefaults.ColumnHeaderImageSize;
		}

		/// <summary>
		/// Resets the ColumnHeaderImageSize property to its default value (ColumnSettingsUltimateDefaults.ColumnHeaderImageSize)
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced )]
		public void ResetColumnHeaderImageSize()
		{
			this.ColumnHeaderImageSize = ColumnSettingsUltimateDefaults.ColumnHeaderImageSize;
		}

		#endregion // Reset Methods

		#endregion // ColumnHeaderImageSize

		#region ColumnHeaderWrapText

		/// <summary>
        /// Sets or gets a value that determines whether column headers are allowed to wrap to multiple lines of text for this column set.
        /// </summary>
		[ LocalizedDescription( "LD_P_UltraTreeColumnSettings_ColumnHeaderWrapText" ) ]
		[ LocalizedCategory( "LC_Behavior" ) ]
		public DefaultableBoolean ColumnHeaderWrapText
		{
			get
			{
				return this.columnHeaderWrapText;
			}
			set
			{
				if ( value != this.columnHeaderWrapText )
				{
					this.columnHeaderWrapText = value;
					this.NotifyPropChange( PropertyIds.ColumnHeaderWrapText );
				}
			}
		}

		#region Reset Methods

		/// <summary>
		/// Returns true to indicate that the ColumnHeaderWrapText property needs to be serialized
		/// </summary>
		/// <returns></returns>
		[ EditorBrowsable( EditorBrowsableState.Advanced )]
		protected bool ShouldSerializeColumnHeaderWrapText()
		{
			// Since DefaultableBoolean.Default is the default value
			// don't let codegen generate code to restore it.
			// Caller can use Reset<PropertyName> methods for that
			return this.columnHeaderWrapText != DefaultableBoolean.Default;
		}

		/// <summary>
		/// Resets the ColumnHeaderWrapText property to its default value (DefaultableBoolean.Default)
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced )]
		public void ResetColumnHeaderWrapText()
		{
			this.ColumnHeaderWrapText = DefaultableBoolean.Default;
		}

		#endregion // Reset Methods

		#endregion // ColumnHeaderWrapText

		#region ColumnSets

		/// <summary>
        /// Gets the collection of column sets.
        /// </summary>
		[ LocalizedDescription( "LD_P_UltraTreeColumnSettings_ColumnSets" ) ]
		[ LocalizedCategory( "LC_Behavior" ) ]
		[ Editor( typeof( TreeColumnSetsCollectionEditor ), typeof( System.Drawing.Design.UITypeEditor ) ) ]
		[ DesignerSerializationVisibility( DesignerSerializationVisibility.Content ) ]
		public ColumnSetsCollection ColumnSets
		{
			get
			{
				if ( null == this.columnSets )
				{
					// The collection is created with the current control, which may still be null.
					// InitControl passes the control on later.
					this.columnSets = new ColumnSetsCollection( this.Control );
					this.columnSets.SubObjectPropChanged += this.SubObjectPropChangeHandler;
				}

				return this.columnSets;
			}
		}

		/// <summary>
		/// Returns true to indicate that the ColumnSets property needs to be serialized
		/// </summary>
		/// <returns></returns>
		[ EditorBrowsable( EditorBrowsableState.Advanced )]
		public bool ShouldSerializeColumnSets()
		{
			// The field is tested rather than the property, so that a check on whether to
			// serialize never creates an empty collection.
			return this.columnSets != null && this.columnSets.ShouldSerialize();
		}

		/// <summary>
		/// Resets the ColumnSets property to its default value
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced )]
		public void ResetColumnSets()
		{
			if ( this.columnSets != null )
			{
				// The collection object is cleared but kept, so existing references and the
				// handler wired to it stay valid.
				this.columnSets.Clear();
				this.NotifyPropChange( PropertyIds.ColumnSets );
			}
		}

		internal bool HasColumnSets
		{
			get
			{
				// This means "has column sets worth persisting", not "the collection exists". An
				// empty collection counts as having none.
				return null != this.columnSets && this.columnSets.ShouldSerialize( );
			}
		}

		#endregion // ColumnSets

		#region Control

		/// <summary>
		/// Returns the owner UltraTree.
		/// </summary>
		[ Browsable( false ) ]
		[ DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden ) ]
		public UltraTree Control
		{
			get
			{
				return this.owningControl;
			}
		}

		#endregion // Control

		#region HeaderStyle

		/// <summary>
		/// Specifies whether column headers are displayed or if the first column 
		/// is used as a pseudo column header.
		/// </summary>
		[ LocalizedCategory( "LC_Behavior" ) ]
		[ LocalizedDescription( "LD_P_UltraTreeColumnSettings_HeaderStyle" ) ]
		public HeaderStyle HeaderStyle
		{
			get
			{
				return this.headerStyle;
			}
			set
			{
				if ( value != this.headerStyle )
				{
					this.headerStyle = value;
					this.NotifyPropChange( PropertyIds.HeaderStyle );
				}
			}
		}

		#region ShouldSerialize/Reset

		/// <summary>
		/// Returns true if HeaderStyle property should be persisted.
		/// </summary>
		/// <returns></returns>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		protected bool ShouldSerializeHeaderStyle( )
		{
			return HeaderStyle.Default != this.headerStyle;
		}

		/// <summary>
		/// Resets the HeaderStyle property to its default value.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetHeaderStyle( )
		{
			this.HeaderStyle = HeaderStyle.Default;
		}

        #endregion // ShouldSerialize/Reset

		#endregion // HeaderStyle

		#region LabelPosition

		/// <summary>
        /// Specifies the position of node label  within its main layout label region.
        /// </summary>
		[ LocalizedDescription( "LD_P_UltraTreeColumnSettings_LabelPosition" ) ]
		[ LocalizedCategory( "LC_Behavior" ) ]
		public NodeLayoutLabelPosition LabelPosition
		{
			get
			{
				return this.labelPosition;
			}
			set
			{
				if ( value != this.labelPosition )
				{
					this.labelPosition = value;
					this.NotifyPropChange( PropertyIds.LabelPosition );
				}
			}
		}

		#region Reset Methods

		/// <summary>
		/// Returns true to indicate that the LabelPosition property needs to be serialized
		/// </summary>
		/// <returns></returns>
		[ EditorBrowsable( EditorBrowsableState.Advanced )]
		protected bool ShouldSerializeLabelPosition()
		{
			return this.labelPosition != NodeLayoutLabelPosition.Default;
		}

		/// <summary>
		/// Resets the LabelPosition property to its default value (NodeLayoutLabelPosition.Default)
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced )]
		public void ResetLabelPosition()
		{
			this.LabelPosition = NodeLayoutLabelPosition.Default;
		}

		#endregion // Reset Methods

		#endregion // LabelPosition

		#region LabelStyle

		/// <summary>
        /// Gets or sets a value indicating the label style for this column set.
        /// </summary>
		[ LocalizedCategory( "LC_Behavior" ) ]
		[ LocalizedDescription("LD_P_UltraTreeColumnSettings_LabelStyle") ]
		public NodeLayoutLabelStyle LabelStyle
		{
			get
			{
				return this.labelStyle;
			}
			set
			{
				if ( value != this.labelStyle )
				{
					this.labelStyle = value;
					this.NotifyPropChange( PropertyIds.LabelStyle );
				}
			}
		}

		#region Reset Methods

		/// <summary>
		/// Returns true to indicate that the LabelStyle property needs to be serialized
		/// </summary>
		/// <returns></returns>
		[ EditorBrowsable( EditorBrowsableState.Advanced )]
		protected bool ShouldSerializeLabelStyle()
		{
			return this.labelStyle != NodeLayoutLabelStyle.Default;
		}

		/// <summary>
		/// Resets the LabelStyle property to its default value (NodeLayoutLabelStyle.Default)
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced )]
		public void ResetLabelStyle()
		{
			this.LabelStyle = NodeLayoutLabelStyle.Default;
		}

		#endregion // Reset Methods

		#endregion // LabelStyle

		#region MultiSortModifierKey

		/// <summary>
		/// Gets or sets the modifier key that has to be held down to sort by multiple columns.
		/// </summary>
		[ LocalizedDescription( "LD_P_UltraTreeColumnSettings_MultiSortModifierKey" ) ]
		[ LocalizedCategory( "LC_Behavior" ), DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden ), Browsable( false ) ]
		public Keys MultiSortModifierKey
		{
			get
			{
				return this.multiSortModifierKey;
			}
			set
			{
				if ( value != this.multiSortModifierKey )
				{
                    // Keys.Modifiers masks the Shift, Control and Alt bits, so the value must
                    // include at least one of them. Keys.Control | Keys.A is accepted, while a
                    // plain Keys.A throws. The test only runs when the value changes, so assigning
                    // the current value again never throws.
                    if ( ( Keys.Modifiers & value ) == 0 )
						throw new ArgumentException( Shared.SR.GetString("LD_Exception_UltraTreeNodeColumnSettings_MultiSortModifierKey") );

					this.multiSortModifierKey = value;
					this.NotifyPropChange( PropertyIds.MultiSortModifierKey );
				}
			}
		}

		#region ShouldSerialize/Reset

		/// <summary>
		/// Returns true if MultiSortModifierKey property should be persisted.
		/// </summary>
		/// <returns></returns>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		protected bool ShouldSerializeMultiSortModifierKey( )
		{
			// Shift is the default, so only a different modifier key is persisted.
			return defaultMultiSortModifierKey != this.multiSortModifierKey;
		}

		/// <summary>
		/// Resets the MultiSortModifierKey property to its default value.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetMultiSortModifierKey( )
		{
			// Resetting goes through the setter, and Shift passes its modifier check.
			this.MultiSortModifierKey = defaultMultiSortModifierKey;
		}

        #endregion // ShouldSerialize/Reset

		#endregion // MultiSortModifierKey

		#region NullText

        /// <summary>
        /// Gets or sets the null text for the column set.
        /// </summary>
		[ LocalizedCategory("LC_Behavior") ]
		[ LocalizedDescription("LD_P_UltraTreeColumnSettings_NullText") ]
		public string  NullText
		{
			get
			{
				// Null is normalised to an empty string on read, so callers never see null.
				// ResetNullText relies on this by assigning null.
				if ( this.nullText == null )
					this.nullText = string.Empty;

				return this.nullText;
			}
			set
			{
				if ( value != this.nullText )
				{
					// Assigning null when the text is empty still counts as a change, because null
					// differs from an empty string. The getter later turns the null back into an
					// empty string.
					this.nullText = value;
					this.NotifyPropChange( PropertyIds.NullText );
				}
			}
		}

		#region ShouldSerialize/Reset

		/// <summary>
		/// Returns true if NullText property should be persisted
		/// </summary>
		/// <returns></returns>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		protected bool ShouldSerializeNullText()
		{
			// Both null and an empty string count as the default and are not persisted.
			return ( this.nullText != null ) && ( this.nullText.Length > 0 );
		}

		/// <summary>
        /// Resets the NullText to its default value
        /// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetNullText()
		{
			// Assigning null resets the text. The getter reports it as an empty string.
			this.NullText = null;
		}

		#endregion // ShouldSerialize/Reset

		#endregion // NullText

		#region RootColumnSet

		/// <summary>
		/// Gets or sets the root column set.
		/// </summary>
		[ LocalizedDescription( "LD_P_UltraTreeColumnSettings_RootColumnSet" ) ]
		[ LocalizedCategory( "LC_Behavior" ) ]
		[ Editor( typeof( UltraTreeColumnSetTypeEditor ), typeof( System.Drawing.Design.UITypeEditor ) ) ]
		[ DesignerSerializationVisibility( DesignerSerializationVisibility.Visible ) ]
		public UltraTreeColumnSet RootColumnSet
		{
			get
			{
				// The root column set can arrive as an index into ColumnSets rather than as a
				// reference, for example from designer code that sets RootColumnSetIndex. The
				// index is turned into a reference on the first read, once column sets exist, and
				// -1 means there is no pending index. With an index of 2 and three column sets,
				// the third set becomes the root. With an index of 5 and three sets, the index is
				// dropped and the check below creates a fresh, stand-alone root set.
				if ( this.rootColumnSetIndex != -1 )
				{
					// HasColumnSets is tested first so that reading the root set never creates an
					// empty ColumnSets collection just to look it up.
					ColumnSetsCollection rootColumnSetParent = this.HasColumnSets ? this.ColumnSets : null;
					if ( null != rootColumnSetParent )
					{
						if ( this.rootColumnSetIndex >= 0 && this.rootColumnSetIndex < rootColumnSetParent.Count )
						{
							this.rootColumnSet = rootColumnSetParent[ this.rootColumnSetIndex ];
						}

						// The pending index is cleared only when a collection was found, whether
						// or not the index was in range. An index set before the column sets are
						// loaded therefore waits for a later read instead of being lost.
						this.rootColumnSetIndex = -1;
					}
				}

				// With no index and no assigned set, a stand-alone root set is created on first
				// read. Reading this property therefore never returns null.
				if ( null == this.rootColumnSet )
				{
					this.rootColumnSet = new UltraTreeColumnSet( this.Control );
					this.rootColumnSet.SubObjectPropChanged += this.SubObjectPropChangeHandler;
				}

				// A root set that was deserialized or assigned without a control gets the owning
				// control here, on first read. This only happens once this object itself has a
				// control.
				if ( null == this.rootColumnSet.Control )
					this.rootColumnSet.InitControl( this.Control );

				return this.rootColumnSet;
			}
			set
			{
				if ( value != this.rootColumnSet )
				{
					// The handler is moved from the old set to the new one. Otherwise changes in a
					// replaced set would still be raised through this object, and a set assigned
					// twice would report changes twice.
					if ( null != this.rootColumnSet )
						this.rootColumnSet.SubObjectPropChanged -= this.SubObjectPropChangeHandler;
					
					this.rootColumnSet = value;
					
					if ( null != this.rootColumnSet )
						this.rootColumnSet.SubObjectPropChanged += this.SubObjectPropChangeHandler;

					// An explicitly assigned set overrides any index that is still pending, so a
					// later read cannot swap it back for a collection member.
					this.rootColumnSetIndex = -1;
					this.NotifyPropChange( PropertyIds.RootColumnSet );
				}
			}
		}

		#region ShouldSerialize/Reset
		/// <summary>
		/// Returns true to indicate that the RootColumnSet property needs to be serialized
		/// </summary>
		/// <returns></returns>
		[ EditorBrowsable( EditorBrowsableState.Advanced )]
		protected bool ShouldSerializeRootColumnSet()
		{
			// When the root set is a member of ColumnSets, it is persisted through
			// RootColumnSetIndex and the ColumnSets content, not as a second copy. Calling the
			// RootColumnSet getter here can resolve a pending index, or create a stand-alone set
			// when none exists.
			if ( this.HasColumnSets && this.ColumnSets.Count > 0 && this.ColumnSets.Contains( this.RootColumnSet ) )
				return false;

			// This tests the field rather than the getter so that a stand-alone root set is only
			// persisted if one was actually created or assigned.
			return null != this.rootColumnSet;
		}

		/// <summary>
        /// Resets the RootColumnSet to its default value
        /// </summary>
		public void ResetRootColumnSet()
		{
			// The existing root set is reset in place rather than replaced, so anything holding a
			// reference keeps a valid object. The change is announced even when there was no root
			// set.
			if ( null != this.rootColumnSet )
				this.rootColumnSet.Reset();

			this.NotifyPropChange( PropertyIds.RootColumnSet );
		}
		#endregion // ShouldSerialize/Reset

		#region RootColumnSetIndex

		/// <summary>
		/// Specifies the index of the root column set. Root column set is stored as an index rather than a reference because that
		/// allows the root column set to be stored within the ColumnSets collection as well. If this index is -1, then the root column
		/// set is not in the ColumnSets collection.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Never ) ]
		[ DesignerSerializationVisibility( DesignerSerializationVisibility.Visible ), Browsable( false ) ]
		public int RootColumnSetIndex
		{
			get
			{
				// Once a reference exists, the index is derived from its current position in
				// ColumnSets, so reordering the collection is followed automatically. IndexOf
				// gives -1 for a stand-alone set. The ColumnSets getter creates an empty
				// collection if none exists yet.
				if ( null != this.rootColumnSet )
					return this.ColumnSets.IndexOf( this.rootColumnSet );

				// With no reference yet, the pending index is returned as it was stored. It is -1
				// when nothing is pending.
				return this.rootColumnSetIndex;
			}
			set
			{
				// The value is not range-checked here. An out-of-range index is discarded on the
				// next read of RootColumnSet once column sets exist.
				this.rootColumnSetIndex = value;
			}
		}

		/// <summary>
		/// Indicates if RootColumnSetIndex property has been set.
		/// </summary>
		/// <returns>Returns true if the RootColumnSetIndex property has been set</returns>
		[ EditorBrowsable( EditorBrowsableState.Never ) ]
		[ Browsable( false ) ]
		protected bool ShouldSerializeRootColumnSetIndex( )
		{
			// Only a non-negative index means the root set lives inside ColumnSets. At -1 the root
			// set is either persisted through RootColumnSet or is absent.
			return this.RootColumnSetIndex >= 0;
		}

        #endregion // RootColumnSetIndex

        #endregion // RootColumnSet

		#region ShowBandNodes

		/// <summary>
		/// Indicates when band nodes will be shown.
		/// </summary>
		[ LocalizedDescription( "LD_P_UltraTreeColumnSettings_ShowBandNodes" ) ]
		[ LocalizedCategory( "LC_Behavior" ) ]
		public ShowBandNodes ShowBandNodes
		{
			get
			{
				return this.showBandNodes;
			}
			set
			{
				if ( value != this.showBandNodes )
				{
					this.showBandNodes = value;
					this.NotifyPropChange( PropertyIds.ShowBandNodes );
				}
			}
		}

		#region Reset Methods

		/// <summary>
		/// Returns true to indicate that the ShowBandNodes property needs to be serialized
		/// </summary>
		/// <returns></returns>
		[ EditorBrowsable( EditorBrowsableState.Advanced )]
		protected bool ShouldSerializeShowBandNodes()
		{
			// The default here is OnlyForSiblingBands, not a Default member. The field
			// initializer, this check and the reset must stay in step.
			return this.showBandNodes != ShowBandNodes.OnlyForSiblingBands;
		}

		/// <summary>
		/// Resets the ShowBandNodes property to its default value (ShowBandNodes.OnlyForSiblingBands)
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced )]
		public void ResetShowBandNodes()
		{
			this.ShowBandNodes = ShowBandNodes.OnlyForSiblingBands;
		}

		#endregion // Reset Methods

		#endregion // ShowBandNodes

		#region ShowSortIndicators

        /// <summary>
        /// Indicates whether the header for the sorted column is displayed with a triangle indicating that it is sorted.
        /// </summary>
		[ LocalizedDescription( "LD_P_UltraTreeColumnSettings_ShowSortIndicators" ) ]
		[ LocalizedCategory( "LC_Behavior" ) ]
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

		#region Reset Methods

		/// <summary>
		/// Returns true to indicate that the ShowSortIndicators property needs to be serialized
		/// </summary>
		/// <returns></returns>
		[ EditorBrowsable( EditorBrowsableState.Advanced )]
		protected bool ShouldSerializeShowSortIndicators()
		{
			// Since DefaultableBoolean.Default is the default value
			// don't let codegen generate code to restore it.
			// Caller can use Reset<PropertyName> methods for that
			return this.showSortIndicators != DefaultableBoolean.Default;
		}

		/// <summary>
		/// Resets the ShowSortIndicators property to its default value (DefaultableBoolean.Default)
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced )]
		public void ResetShowSortIndicators()
		{
			this.ShowSortIndicators = DefaultableBoolean.Default;
		}

		#endregion // Reset Methods

		#endregion // ShowSortIndicators

		#region TabNavigation

		/// <summary>
		/// Gets or sets a value that determines how tab key is treated by the tree.
		/// </summary>
		[ LocalizedDescription("LD_P_UltraTreeColumnSettings_TabNavigation") ]
		[ LocalizedCategory("LC_Behavior") ]
		public TabNavigation TabNavigation
		{
			get
			{
				return this.tabNavigation;
			}
			set
			{
				if ( value != this.tabNavigation )
				{
					this.tabNavigation = value;
					this.NotifyPropChange( PropertyIds.TabNavigation );
				}
			}
		}

		/// <summary>
		/// Returns true if the property's value is not the same as ResetValue. Used by the designer serializer in deciding whether to persist this property.
		/// </summary>
		/// <returns>true if property should be persisted in code gen.</returns>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		protected bool ShouldSerializeTabNavigation()
		{
			return this.tabNavigation != UltraWinTree.TabNavigation.Default;
		}

		/// <summary>
		/// Reset the property value to default. Used by the designer serializer in resetting the property.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetTabNavigation()
		{
			this.TabNavigation = UltraWinTree.TabNavigation.Default;
		}
		
		internal TabNavigation TabNavigationResolved
		{
			get
			{
				// The resolved value comes from SettingsResolved, which is created on first use.
				return this.SettingsResolved.TabNavigation;
			}
		}

		#endregion // TabNavigation

		#region TipStyleCell

		/// <summary>
		/// Controls whether a column shows cell tooltips by default.
		/// </summary>
		[ LocalizedCategory( "LC_Behavior" ) ]
		[ LocalizedDescription( "LD_P_UltraTreeColumnSettings_TipStyleCell" ) ]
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
		/// Returns true if the property's value is not the same as ResetValue. Used by the designer 
		/// serializer in deciding whether to persist this property.
		/// </summary>
		/// <returns>true if property should be persisted in code gen.</returns>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		protected bool ShouldSerializeTipStyleCell( )
		{
			return this.tipStyleCell != UltraWinTree.TipStyleCell.Default;
		}

		/// <summary>
		/// Reset the property value to default. Used by the designer serializer in resetting the 
		/// property.
		/// </summary>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetTipStyleCell( )
		{
			this.TipStyleCell = UltraWinTree.TipStyleCell.Default;
		}

		#endregion // TipStyleCell

		#region DesignMode

		internal bool DesignMode
		{
			get
			{
				// Without an owning control, this object is never treated as being in design mode.
				return null != this.owningControl ? this.owningControl.IsDesignMode : false;
			}
		}

		#endregion // DesignMode

		#region SettingsResolved

		internal ColumnSettingsSettingsResolved SettingsResolved
		{
			get
			{
				// The resolver is created once, on first use, and keeps a reference to this
				// object.
				if ( null == this.settingsResolved )
					this.settingsResolved = new ColumnSettingsSettingsResolved( this );

				return this.settingsResolved;
			}
		}

		#endregion // SettingsResolved

		#region OutlookExpressDisplayColumnSet

		internal UltraTreeColumnSet OutlookExpressDisplayColumnSet
		{
			get
			{
				// When there is no control or the view style is not Outlook Express, the root set
				// is returned from the field without resolving a pending index or creating a set,
				// so the result may be null.
				if ( null == this.owningControl || !this.owningControl.IsViewStyleOutlookExpress )
					return this.rootColumnSet;

				// In Outlook Express style, the root set is used if it has columns. Otherwise the
				// resolved set of the top-level nodes is used if that has columns. Failing both,
				// the root set is returned even when it has no columns.
				UltraTreeColumnSet columnSet = this.RootColumnSet;
				
				if ( null != columnSet && columnSet.HasColumns )
					return columnSet;

				UltraTreeColumnSet resolved;
				resolved = this.owningControl.Nodes.ColumnSetResolved;

				if ( null != resolved && resolved.HasColumns )
					return resolved;

				return columnSet;
			}
		}

		#endregion // OutlookExpressDisplayColumnSet

		#region EditorManager

		internal EmbeddableEditorManager EditorManager
		{
			get
			{
				// The editor manager is created once, on first use, with this object as its owner.
				if ( null == this.embeddableEditorManager )
					this.embeddableEditorManager = new EmbeddableEditorManager( this );

				return this.embeddableEditorManager;
			}
		}

		#endregion // EditorManager

		#region Reset

		/// <summary>
		/// Resets all properties to their default values.
		/// </summary>
		public void Reset()
		{
			// Every property is returned to its default through its own Reset method, so each
			// change raises its notification. Each property added to this class needs a line here,
			// in ShouldSerialize and in GetObjectData.
			this.ResetActiveCellAppearance( );
			this.ResetAllowCellEdit( );
			this.ResetAllowCellSizing( );
			this.ResetAllowCellSpanSizing( );
			this.ResetAllowColMoving( );
			this.ResetAllowLabelSizing( );
			this.ResetAllowLabelSpanSizing( );
			this.ResetAllowSorting( );
			this.ResetAutoFitColumns( );
			this.ResetAutoGenerateColumnSets( );
			this.ResetBorderStyleCell( );
			this.ResetBorderStyleColumnHeader( );
			this.ResetCellAppearance( );
			this.ResetCellWrapText( );
			this.ResetColumnAutoSizeMode( );
			this.ResetColumnHeaderAppearance( );
			this.ResetColumnHeaderImageSize( );
			this.ResetColumnHeaderWrapText( );
			// Column sets are cleared before the root set is reset. A root set that is a member of
			// the collection is therefore dropped from the collection, but the instance itself is
			// still reset below.
			this.ResetColumnSets( );
			this.ResetHeaderStyle( );
			this.ResetLabelPosition( );
			this.ResetLabelStyle( );
			this.ResetMultiSortModifierKey( );
			this.ResetNullText( );
			this.ResetRootColumnSet( );
			this.ResetShowBandNodes( );
			this.ResetShowSortIndicators( );
			this.ResetTabNavigation( );
			this.ResetTipStyleCell( );

			// The tag belongs to the base class and is reset along with the properties of this
			// class.
			this.ResetTag( );
		}

		#endregion // Reset

		#region ShouldSerialize

		/// <summary>
		/// Returns true to indicate that data needs to be serialized.
		/// </summary>
		/// <returns>True if data needs to be serialzed.</returns>
		public bool ShouldSerialize()
		{
			// The evaluation stops at the first property that needs persisting. This must list the
			// same properties as Reset and GetObjectData.
			return this.ShouldSerializeActiveCellAppearance( )
				|| this.ShouldSerializeAllowCellEdit( )
				|| this.ShouldSerializeAllowCellSizing( )
				|| this.ShouldSerializeAllowCellSpanSizing( )
				|| this.ShouldSerializeAllowColMoving()
				|| this.ShouldSerializeAllowLabelSizing( )
				|| this.ShouldSerializeAllowLabelSpanSizing( )
				|| this.ShouldSerializeAllowSorting()
				|| this.ShouldSerializeAutoFitColumns()
				|| this.ShouldSerializeAutoGenerateColumnSets()
				|| this.ShouldSerializeBorderStyleCell()
				|| this.ShouldSerializeBorderStyleColumnHeader()
				|| this.ShouldSerializeCellAppearance()
				|| this.ShouldSerializeCellWrapText()
				|| this.ShouldSerializeColumnAutoSizeMode()
				|| this.ShouldSerializeColumnHeaderAppearance()
				|| this.ShouldSerializeColumnHeaderImageSize()
				|| this.ShouldSerializeColumnHeaderWrapText()
				|| this.ShouldSerializeColumnSets()
				|| this.ShouldSerializeHeaderStyle()
				|| this.ShouldSerializeLabelPosition()
				|| this.ShouldSerializeLabelStyle()
				|| this.ShouldSerializeMultiSortModifierKey()
				|| this.ShouldSerializeNullText()
				|| this.ShouldSerializeRootColumnSet()
				|| this.ShouldSerializeShowBandNodes()
				|| this.ShouldSerializeShowSortIndicators()
				|| this.ShouldSerializeTabNavigation( )
				|| this.ShouldSerializeTipStyleCell( )
				|| this.ShouldSerializeTag();
		}

		#endregion // ShouldSerialize

		#region ToString

		/// <summary>
		/// Converts the object to a string. Will be used to be display the object in the propertygrid when the object is collapsed.
		/// 	<returns>String representation of the object.</returns>
		/// </summary>
		public override string ToString()
		{
			// An empty string keeps the collapsed property-grid entry blank instead of showing the
			// type name.
			return string.Empty;
		}

        #endregion // ToString

		#region InitControl

		internal void InitControl( UltraTree owningControl )
		{
			// The control is passed on to the column sets. Appearances and the root set receive it
			// lazily, on their next read.
			this.owningControl = owningControl;

			if ( null != this.columnSets )
				this.columnSets.InitControl( owningControl );
		}

		#endregion // InitControl

		#endregion // Public Methods

		#region Internal Methods

		#region OnSubObjectPropChanged
		/// <summary>
		/// Method that is called when one of our sub objects fires notification that a property has changed.
		/// </summary>
        /// <param name="propChange">Object that describes the sub object property change notification</param>
		protected override void OnSubObjectPropChanged( PropChangeInfo propChange )
		{
			// A value of zero means "no id found". When a sub-object change cannot be matched to
			// one of this object's properties, no property-change notification is raised.
			PropertyIds propId = (PropertyIds)0;

			// The RootAppearance of each holder identifies the appearance that changed.
			if ( propChange.Source is  AppearanceBase && this.HasActiveCellAppearance 
				&& propChange.Source == this.activeCellAppearanceHolder.RootAppearance )
				propId = PropertyIds.ActiveCellAppearance;
			else if ( propChange.Source is  AppearanceBase && this.HasCellAppearance 
				&& propChange.Source == this.cellAppearanceHolder.RootAppearance )
				propId = PropertyIds.CellAppearance;
			else if ( propChange.Source is  AppearanceBase && this.HasColumnHeaderAppearance 
				&& propChange.Source == this.columnHeaderAppearanceHolder.RootAppearance )
				propId = PropertyIds.ColumnHeaderAppearance;
			else if ( propChange.PropId is PropertyIds )
				propId = (PropertyIds)propChange.PropId;

			if ( 0 != (int)propId )
				this.NotifyPropChange( propId, propChange );

			// The base class is always called, including when no id matched above.
			base.OnSubObjectPropChanged( propChange );
		}

		#endregion // OnSubObjectPropChanged

		#region GetObjectData

		/// <summary>
        /// Gets the serialization data.
        /// </summary>
        /// <param name="info">The <see cref="System.Runtime.Serialization.SerializationInfo">SerializationInfo</see></param>
        /// <param name="context">The <see cref="System.Runtime.Serialization.StreamingContext">StreamingContext</see></param>
        void ISerializable.GetObjectData(SerializationInfo info, StreamingContext context)
		{
			// Each property is written only when its ShouldSerialize method reports a non-default
			// value. The serialization constructor depends on this, because it pre-sets every
			// field to its default. The names used here must match the keys in propIdMapping.
			if( this.ShouldSerializeActiveCellAppearance() )
			{
				Utils.SerializeProperty( info, "ActiveCellAppearance", this.activeCellAppearanceHolder );
			}

			if( this.ShouldSerializeAllowCellEdit() )
			{
				Utils.SerializeProperty( info, "AllowCellEdit", this.AllowCellEdit );
			}

			if( this.ShouldSerializeAllowCellSizing() )
			{
				Utils.SerializeProperty( info, "AllowCellSizing", this.AllowCellSizing );
			}

			if( this.ShouldSerializeAllowCellSpanSizing() )
			{
				Utils.SerializeProperty( info, "AllowCellSpanSizing", this.AllowCellSpanSizing );
			}

			if( this.ShouldSerializeAllowColMoving() )
			{
				Utils.SerializeProperty( info, "AllowColMoving", this.AllowColMoving );
			}
            
			if( this.ShouldSerializeAllowLabelSizing() )
			{
				Utils.SerializeProperty( info, "AllowLabelSizing", this.AllowLabelSizing );
			}

			if( this.ShouldSerializeAllowLabelSpanSizing() )
			{
				Utils.SerializeProperty( info, "AllowLabelSpanSizing", this.AllowLabelSpanSizing );
			}

			if( this.ShouldSerializeAllowSorting() )
			{
				Utils.SerializeProperty( info, "AllowSorting", this.AllowSorting );
			}

			if( this.ShouldSerializeAutoFitColumns() )
			{
				Utils.SerializeProperty( info, "AutoFitColumns", this.AutoFitColumns );
			}
		
			if( this.ShouldSerializeAutoGenerateColumnSets() )
			{
				Utils.SerializeProperty( info, "AutoGenerateColumnSets", this.AutoGenerateColumnSets );
			}
            
			if( this.ShouldSerializeBorderStyleCell() )
			{
				Utils.SerializeProperty( info, "BorderStyleCell", this.borderStyleCell );
			}

			if( this.ShouldSerializeBorderStyleColumnHeader() )
			{
				Utils.SerializeProperty( info, "BorderStyleColumnHeader", this.borderStyleColumnHeader );
			}

			if( this.ShouldSerializeCellAppearance() )
			{
				Utils.SerializeProperty( info, "CellAppearance", this.cellAppearanceHolder );
			}
            
			if( this.ShouldSerializeCellWrapText() )
			{
				Utils.SerializeProperty( info, "CellWrapText", this.CellWrapText );
			}

			if( this.ShouldSerializeColumnAutoSizeMode() )
			{
				Utils.SerializeProperty( info, "ColumnAutoSizeMode", this.columnAutoSizeMode );
			}
            
			if( this.ShouldSerializeColumnHeaderAppearance() )
			{
				Utils.SerializeProperty( info, "ColumnHeaderAppearance", this.columnHeaderAppearanceHolder );
			}
            
			if( this.ShouldSerializeColumnHeaderImageSize() )
			{
				Utils.SerializeProperty( info, "ColumnHeaderImageSize", this.ColumnHeaderImageSize );
			}

			if( this.ShouldSerializeColumnHeaderWrapText() )
			{
				Utils.SerializeProperty( info, "ColumnHeaderWrapText", this.ColumnHeaderWrapText );
			}

			if( this.ShouldSerializeColumnSets() )
			{
				// Reading ColumnSets is safe here: ShouldSerializeColumnSets returns true only
				// when the collection already exists.
				Utils.SerializeProperty( info, "ColumnSets", this.ColumnSets );
			}

			if( this.ShouldSerializeHeaderStyle() )
			{
				Utils.SerializeProperty( info, "HeaderStyle", this.HeaderStyle );
			}

			if( this.ShouldSerializeLabelPosition() )
			{
				Utils.SerializeProperty( info, "LabelPosition", this.LabelPosition );
			}

			if( this.ShouldSerializeLabelStyle() )
			{
				Utils.SerializeProperty( info, "LabelStyle", this.LabelStyle );
			}

			if( this.ShouldSerializeMultiSortModifierKey() )
			{
				Utils.SerializeProperty( info, "MultiSortModifierKey", this.MultiSortModifierKey );
			}
            
			if( this.ShouldSerializeNullText() )
			{
				Utils.SerializeProperty( info, "NullText", this.NullText );
			}
            
			if( this.ShouldSerializeRootColumnSet() )
			{
				// This getter can resolve a pending index. The check above already excludes a root
				// set that is a member of ColumnSets.
				Utils.SerializeProperty( info, "RootColumnSet", this.RootColumnSet );
			}

			if( this.ShouldSerializeShowBandNodes() )
			{
				Utils.SerializeProperty( info, "ShowBandNodes", this.ShowBandNodes );
			}

			if( this.ShouldSerializeShowSortIndicators() )
			{
				Utils.SerializeProperty( info, "ShowSortIndicators", this.ShowSortIndicators );
			}

			if( this.ShouldSerializeTabNavigation( ) )
			{
				Utils.SerializeProperty( info, "TabNavigation", this.TabNavigation );
			}
				
			if ( this.ShouldSerializeTipStyleCell( ) )
				Utils.SerializeProperty( info, "TipStyleCell", this.TipStyleCell );

			if ( this.ShouldSerializeTag( ) )
				this.SerializeTag( info, "Tag" );


			// The virtual overload runs after every base property has been written, so derived
			// classes can add entries without colliding with these names.
			this.GetObjectData( info, context );
		}

		#endregion // GetObjectData

		#region Constructor

        /// <summary>
        /// Serialization constructor. Deserializes this instance.
        /// </summary>
        /// <param name="info">The <see cref="System.Runtime.Serialization.SerializationInfo">SerializationInfo</see></param>
        /// <param name="context">The <see cref="System.Runtime.Serialization.StreamingContext">StreamingContext</see></param>
        protected UltraTreeColumnSettings(SerializationInfo info, StreamingContext context)
		{
			#region Compatibility

			// The name-to-id table is built once, on the first deserialization, and is shared by
			// every instance. The string keys must match the names written in GetObjectData, and
			// the ids must match the case labels in the switch below. Renumbering an entry
			// misroutes its value, and a name with no entry is silently ignored.
			if ( null == propIdMapping )
			{
				// The capacity of 62 with a 0.5 load factor leaves spare room for the 30 names
				// added here.
				Hashtable propHash = new Hashtable( 62, 0.5f );

				propHash.Add("ActiveCellAppearance", 0 );
				propHash.Add("AllowCellEdit", 1 ); // 7/14/05
				propHash.Add("AllowCellSizing", 2 );
				propHash.Add("AllowCellSpanSizing", 3 );
				propHash.Add("AllowSorting", 4 );
				propHash.Add("AllowColMoving", 5 );
				propHash.Add("AllowLabelSizing", 6 );
				propHash.Add("AllowLabelSpanSizing", 7 );
				propHash.Add("AutoFitColumns", 8 );
				propHash.Add("AutoGenerateColumnSets", 9 );
				propHash.Add("BorderStyleCell", 10 );
				propHash.Add("BorderStyleColumnHeader", 11 );
				propHash.Add("CellAppearance", 12 );
				propHash.Add("CellWrapText", 13 );
				propHash.Add("ColumnAutoSizeMode", 14 );
				propHash.Add("ColumnHeaderAppearance", 15 );
				propHash.Add("ColumnHeaderImageSize", 16 );
				propHash.Add("ColumnHeaderWrapText", 17 );
				propHash.Add("ColumnSets", 18 );
				propHash.Add("HeaderStyle", 19 ); // 8/3/05 
				propHash.Add("LabelPosition", 20 );
				propHash.Add("LabelStyle", 21 );
				propHash.Add("MultiSortModifierKey", 22 ); // 8/11/05
				propHash.Add("NullText", 23 );
				propHash.Add("RootColumnSet", 24 );
				propHash.Add("ShowBandNodes", 25 );
				propHash.Add("ShowSortIndicators", 26 );
				propHash.Add("TabNavigation", 27 ); // 7/26/05
				propHash.Add( "TipStyleCell", 28 );
				propHash.Add("Tag", 29);

				propIdMapping = propHash;
			}
			#endregion Compatibility

			// A deserialized instance starts with no control. Code relying on the control, such as
			// appearance collections and the root set's control, must wait until InitControl
			// supplies one.
			this.owningControl = null;

			// Initialize enums to default instead of 0 if they start at default
			//
			this.allowSorting = DefaultableBoolean.Default;
			this.allowColMoving = GridBagLayoutAllowMoving.Default;
			this.allowCellSizing = LayoutSizing.Default;
			this.allowLabelSizing = LayoutSizing.Default;
			this.cellAppearanceHolder = null;
			this.cellWrapText = DefaultableBoolean.Default;
			this.columnHeaderAppearanceHolder = null;
			this.columnHeaderWrapText = DefaultableBoolean.Default;
			this.labelPosition = NodeLayoutLabelPosition.Default;
			this.labelStyle = NodeLayoutLabelStyle.Default;
			this.rootColumnSet = null;
			this.rootColumnSetIndex = -1;
			this.showBandNodes = UltraWinTree.ShowBandNodes.OnlyForSiblingBands;
			this.showSortIndicators = DefaultableBoolean.Default;
			this.columnSets = null;
			this.autoFitColumns = UltraWinTree.AutoFitColumns.None;
			this.nullText = string.Empty;
			this.columnHeaderImageSize = ColumnSettingsUltimateDefaults.ColumnHeaderImageSize;
			this.borderStyleCell = UIElementBorderStyle.Default;
			this.borderStyleColumnHeader = UIElementBorderStyle.Default;
			this.allowCellSpanSizing = GridBagLayoutAllowSpanSizing.Default;
			this.allowLabelSpanSizing = GridBagLayoutAllowSpanSizing.Default;
			
			// AutoGenerateColumnSets defaults to true. A stored entry for it therefore only ever
			// carries false.
			this.autoGenerateColumnSets = defaultAutoGenerateColumnSets;

			this.settingsResolved = null;

			// Shift is the default modifier. Like the other defaults, it is restored here because
			// a stored entry exists only when the key differed.
			this.multiSortModifierKey = defaultMultiSortModifierKey;

			this.headerStyle = HeaderStyle.Default;

			this.columnAutoSizeMode = UltraWinTree.ColumnAutoSizeMode.Default;

			this.activeCellAppearanceHolder = null;

			this.allowCellEdit = AllowCellEdit.Default;

			this.tabNavigation = UltraWinTree.TabNavigation.Default;

			this.embeddableEditorManager = null;

			this.tipStyleCell = UltraWinTree.TipStyleCell.Default;

			// Reset all the value holders to their default values.
			this.Reset();

			// Loop through each memeber of the serialization info. and deserialize it.
			foreach (SerializationEntry entry in info)
			{
				// Entries whose names are not in the table are skipped. Data carrying extra names,
				// such as entries added by a derived class's GetObjectData, does not break
				// loading.
				object propId = null != entry.Name ? propIdMapping[ entry.Name ] : null;

				if ( null == propId )
					continue;

				switch ( (int)propId )
				{
					#region Case

					case 0: // ActiveCellAppearance
						// A stored appearance holder replaces the field outright. Its change
						// handler is wired in OnDeserialization, not here.
						this.activeCellAppearanceHolder = (AppearanceHolder)Utils.DeserializeProperty( entry, typeof(AppearanceHolder), null );
						break;
					case 1: // AllowCellEdit
						// Each value read falls back to the current field. That field is already
						// the default, so a value that cannot be read leaves the default in place.
						this.allowCellEdit = (AllowCellEdit) Utils.DeserializeProperty( entry, typeof(AllowCellEdit), this.allowCellEdit );
						break;
					case 2: // AllowCellSizing
						this.allowCellSizing = (LayoutSizing)Utils.DeserializeProperty( entry, typeof(LayoutSizing), this.allowCellSizing );
						break;
					case 3: // AllowCellSpanSizing
						this.allowCellSpanSizing = (GridBagLayoutAllowSpanSizing)Utils.DeserializeProperty( entry, typeof(GridBagLayoutAllowSpanSizing), this.allowCellSpanSizing );
						break;
					case 4: // AllowSorting
						this.allowSorting = (DefaultableBoolean)Utils.DeserializeProperty( entry, typeof(DefaultableBoolean), this.allowSorting );
						break;
					case 5: // AllowColMoving
						this.allowColMoving = (GridBagLayoutAllowMoving)Utils.DeserializeProperty( entry, typeof(GridBagLayoutAllowMoving), this.allowColMoving );
						break;
					case 6: // AllowLabelSizing
						this.allowLabelSizing = (LayoutSizing)Utils.DeserializeProperty( entry, typeof(LayoutSizing), this.allowLabelSizing );
						break;
					case 7: // AllowLabelSpanSizing
						this.allowLabelSpanSizing = (GridBagLayoutAllowSpanSizing)Utils.DeserializeProperty( entry, typeof(GridBagLayoutAllowSpanSizing), this.allowLabelSpanSizing );
						break;
					case 8: // AutoFitColumns
						this.autoFitColumns = (AutoFitColumns)Utils.DeserializeProperty( entry, typeof(AutoFitColumns), this.autoFitColumns );
						break;
					case 9: // AutoGenerateColumnSets
						this.autoGenerateColumnSets = (bool)Utils.DeserializeProperty( entry, typeof(bool), this.autoGenerateColumnSets );
						break;
					case 10: // BorderStyleCell
						this.borderStyleCell = (UIElementBorderStyle)Utils.DeserializeProperty( entry, typeof(UIElementBorderStyle), this.borderStyleCell );
						break;
					case 11: // BorderStyleColumnHeader
						this.borderStyleColumnHeader = (UIElementBorderStyle)Utils.DeserializeProperty( entry, typeof(UIElementBorderStyle), this.borderStyleColumnHeader );
						break;
					case 12: // CellAppearance
						this.cellAppearanceHolder = (AppearanceHolder)Utils.DeserializeProperty( entry, typeof(AppearanceHolder), null );
						break;
					case 13: // CellWrapText
						this.cellWrapText = (DefaultableBoolean)Utils.DeserializeProperty( entry, typeof(DefaultableBoolean), this.cellWrapText );
						break;
					case 14: // ColumnAutoSizeMode
						this.columnAutoSizeMode = (ColumnAutoSizeMode) Utils.DeserializeProperty( entry, typeof(ColumnAutoSizeMode), this.columnAutoSizeMode );
						break;
					case 15: // ColumnHeaderAppearance
						this.columnHeaderAppearanceHolder = (AppearanceHolder)Utils.DeserializeProperty( entry, typeof(AppearanceHolder), this.columnHeaderAppearanceHolder );
						break;
					case 16: // ColumnHeaderImageSize
						this.columnHeaderImageSize = (System.Drawing.Size)Utils.DeserializeProperty( entry, typeof(System.Drawing.Size), this.columnHeaderImageSize );
						break;
					case 17: // ColumnHeaderWrapText
						this.columnHeaderWrapText = (DefaultableBoolean)Utils.DeserializeProperty( entry, typeof(DefaultableBoolean), this.columnHeaderWrapText );
						break;
					case 18: // ColumnSets
						// The collection is stored without a control and without a change handler.
						// Both are attached in OnDeserialization.
						this.columnSets = (ColumnSetsCollection)Utils.DeserializeProperty( entry, typeof(ColumnSetsCollection), this.columnSets );
						break;
					case 19: // HeaderStyle
						// HeaderStyle falls back to the constant HeaderStyle.Default rather than
						// the field. Both hold the same value at this point.
						this.headerStyle = (HeaderStyle) Utils.DeserializeProperty( entry, typeof(HeaderStyle), HeaderStyle.Default );
						break;
					case 20: // LabelPosition
						this.labelPosition = (NodeLayoutLabelPosition)Utils.DeserializeProperty( entry, typeof(NodeLayoutLabelPosition), this.labelPosition );
						break;
					case 21: // LabelStyle
						this.labelStyle = (NodeLayoutLabelStyle)Utils.DeserializeProperty( entry, typeof(NodeLayoutLabelStyle), this.labelStyle );
						break;
					case 22: // MultiSortModifierKey
						// The value is read straight into the field, bypassing the modifier-key
						// check in the MultiSortModifierKey setter.
						this.multiSortModifierKey = (Keys) Utils.DeserializeProperty( entry, typeof( Keys ), this.multiSortModifierKey );
						break;
					case 23: // NullText
						// A stored null is corrected by the NullText getter, which turns it into
						// an empty string on read.
						this.nullText = (string)Utils.DeserializeProperty( entry, typeof(string), this.nullText );
						break;
					case 24: // RootColumnSet
						// Only a stand-alone root set is ever written under this name. A root set
						// that belongs to ColumnSets is restored through RootColumnSetIndex
						// instead.
						this.rootColumnSet = (UltraTreeColumnSet)Utils.DeserializeProperty( entry, typeof(UltraTreeColumnSet), this.rootColumnSet );
						break;
					case 25: // ShowBandNodes
						this.showBandNodes = (ShowBandNodes)Utils.DeserializeProperty( entry, typeof(ShowBandNodes), this.showBandNodes );
						break;
					case 26: // ShowSortIndicators
						this.showSortIndicators = (DefaultableBoolean)Utils.DeserializeProperty( entry, typeof(DefaultableBoolean), this.showSortIndicators );
						break;
					case 27: // TabNavigation
						this.tabNavigation = (TabNavigation)Utils.DeserializeProperty( entry, typeof(TabNavigation), this.tabNavigation );
						break;
					case 28: // TipStyleCell
						this.tipStyleCell = (TipStyleCell)Utils.DeserializeProperty( entry, typeof(TipStyleCell), this.tipStyleCell );
						break;
					case 29: // Tag

						// The tag is read by name from the whole SerializationInfo rather than
						// from this entry, matching the way SerializeTag wrote it.
						this.DeserializeTag( info, "Tag" );
						break;

					#endregion Case
				}
			}
		}

		#region GetObjectData

		/// <summary>
		/// virtual method to add data to serialization information.
		/// </summary>
		/// <param name="info"></param>
		/// <param name="context"></param>
		protected virtual void GetObjectData(SerializationInfo info, StreamingContext context)
		{
		}

		#endregion // GetObjectData

		#endregion // Constructor

		#region OnDeserialization
		/// <summary>
		/// overrides this method to perform any fixup necessary after deserialization occurs.
		/// </summary>
		void IDeserializationCallback.OnDeserialization( object sender )
		{
			// Wire the SubObjectPropChanged event of lazy creation objects.
			//
			if ( null != activeCellAppearanceHolder )
                activeCellAppearanceHolder.SubObjectPropChanged			+= this.SubObjectPropChangeHandler;

			// Deserialized holders and collections come back without this object's handler
			// attached. Without this wiring, their later property changes would never reach
			// NotifyPropChange.
			if ( null != cellAppearanceHolder )
                cellAppearanceHolder.SubObjectPropChanged				+= this.SubObjectPropChangeHandler;

			if ( null != columnHeaderAppearanceHolder )
                columnHeaderAppearanceHolder.SubObjectPropChanged		+= this.SubObjectPropChangeHandler;

			if ( null != this.rootColumnSet )
				this.rootColumnSet.SubObjectPropChanged					+= this.SubObjectPropChangeHandler;

			if ( null != this.columnSets )
			{
				// The column sets receive whatever control this object holds now. A deserialized
				// instance still holds null here, so the sets get the real control later, when
				// InitControl is called on this object.
				this.columnSets.InitControl( this.owningControl );
				this.columnSets.SubObjectPropChanged					+= this.SubObjectPropChangeHandler;
			}

			// The virtual hook runs last, so overrides see fully wired sub-objects.
			this.OnDeserialization( );
		}

		/// <summary>
		/// Called after OnDeserialization is completed. This allows TypeEditor to take action after object state has been fixed-up and restored.
		/// </summary>
		protected virtual void OnDeserialization( )
		{
		}

		#endregion // OnDeserialization

		#region OnDispose
		/// <summary>
		/// called when the object is disposed
		/// </summary>
		protected override void OnDispose()
		{
			// The handlers are removed so that sub-objects which outlive this object stop
			// forwarding changes to it. The references are then dropped.
			if ( null != this.cellAppearanceHolder )
			{
				this.cellAppearanceHolder.SubObjectPropChanged			-= this.SubObjectPropChangeHandler;
				this.cellAppearanceHolder = null;
			}

			if ( null != this.columnHeaderAppearanceHolder )
			{
				this.columnHeaderAppearanceHolder.SubObjectPropChanged	-= this.SubObjectPropChangeHandler;
				this.columnHeaderAppearanceHolder = null;
			}

			if ( null != this.columnSets )
			{
				this.columnSets.SubObjectPropChanged					-= this.SubObjectPropChangeHandler;
				this.columnSets = null;
			}

			if ( null != this.rootColumnSet )
			{
				this.rootColumnSet.SubObjectPropChanged					-= this.SubObjectPropChangeHandler;
				this.rootColumnSet = null;
			}
		}

		#endregion // OnDispose
        
		#endregion // Internal Methods 
	}
}
