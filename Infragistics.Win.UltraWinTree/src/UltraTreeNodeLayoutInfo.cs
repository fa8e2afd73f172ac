using System;
using System.Collections;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Shared;
using System.Runtime.Serialization;
using Infragistics.Shared.Serialization;
using System.ComponentModel;
using Infragistics.Win.Layout;

namespace Infragistics.Win.UltraWinTree
{
    /// <summary>
    /// Represents the layout for a single node in a UltraTreeColumn's UltraTreeColumnSet.LayoutManager.
    /// </summary>
    [Serializable()]
    [TypeConverter(typeof(System.ComponentModel.ExpandableObjectConverter))]
    public class UltraTreeNodeLayoutInfo : SubObjectBase, ISerializable, IDeserializationCallback, ILayoutItem, IGridBagConstraint
    {
        #region Constants related to spanning and weight properties

        /// <summary>
        /// Specified a cell or label span of -1.
        /// </summary>
        /// <seealso cref="UltraTreeNodeLayoutInfo.SpanX" />
        /// <seealso cref="UltraTreeNodeLayoutInfo.SpanY" />
        /// <seealso cref="UltraTreeNodeLayoutInfo.LabelSpan" />
        /// <seealso cref="UltraTreeColumnSet.DefaultNodeLayoutInfo"/>
        public const int Relative = -1;

        /// <summary>
        /// Specified a cell or label span of 0.
        /// </summary>
        /// <seealso cref="UltraTreeNodeLayoutInfo.SpanX" />
        /// <seealso cref="UltraTreeNodeLayoutInfo.SpanY" />
        /// <seealso cref="UltraTreeNodeLayoutInfo.LabelSpan" />
        /// <seealso cref="UltraTreeColumnSet.DefaultNodeLayoutInfo"/>
        public const int Remainder = 0;

        /// <summary>
        /// The default label span.
        /// </summary>
        private const int defaultLabelSpan = 1;

        /// <summary>
        /// The default origin value.
        /// </summary>
        private const int defaultOrigin = -1;

        /// <summary>
        /// The default span value.
        /// </summary>
        private const int defaultSpan = -2;

        /// <summary>
        /// The default weight value.
        /// </summary>
        private const float defaultWeight = 0;

        #endregion // Constants related to spanning and weight properties

        #region Serialization property ids

        private const int propId_AllowCellSizing = 0;
        private const int propId_AllowLabelSizing = 1;
        private const int propId_CellInsets = 2;
        private const int propId_LabelInsets = 3;
        private const int propId_LabelPosition = 4;
        private const int propId_LabelSpan = 5;
        private const int propId_MinimumCellSize = 6;
        private const int propId_MinimumLabelSize = 7;
        private const int propId_OriginX = 8;
        private const int propId_OriginY = 9;
        private const int propId_PreferredCellSize = 10;
        private const int propId_PreferredLabelSize = 11;
        private const int propId_SpanX = 12;
        private const int propId_SpanY = 13;
        private const int propId_WeightX = 14;
        private const int propId_WeightY = 15;
        private const int propId_Tag = 16;

        /// <summary>
        /// This is built once, on first deserialization, and shared by all instances.
        /// </summary>
        private static Hashtable serializationHash = null;

        #endregion // Serialization property ids

        #region Class Data Members

        /// <summary>
        /// This stays null after the public constructor and after deserialization until InitColumn
        /// is called. Members that reach the column, such as LabelSpanResolved, LayoutPositionInfo,
        /// SetLabelSize and IsVisible, fail before then.
        /// </summary>
        private UltraTreeNodeColumn owningColumn = null;
        private LayoutSizing allowCellSizing = LayoutSizing.Default;
        private LayoutSizing allowLabelSizing = LayoutSizing.Default;
        private Insets cellInsets = null;
        private Insets labelInsets = null;
        private NodeLayoutLabelPosition labelPosition = NodeLayoutLabelPosition.Default;
        private int labelSpan = defaultLabelSpan;
        private Size minimumCellSize = Size.Empty;
        private Size minimumLabelSize = Size.Empty;
        private int originX = defaultOrigin;
        private int originY = defaultOrigin;
		private Size preferredCellSize = Size.Empty;
		private Size preferredLabelSize = Size.Empty;
        private int spanX = defaultSpan;
        private int spanY = defaultSpan;
        private float weightX = defaultWeight;
        private float weightY = defaultWeight;

        private LayoutPositionInfo cachedLayoutPositionInfo = null;

        /// <summary>
        /// This single instance is shared by every layout info and handed out by GetResolvedInsets
        /// and IGridBagConstraint.Insets. Changing it would change the insets everywhere.
        /// </summary>
        internal static readonly Insets emptyInsets = new Insets(0, 0, 0, 0);

        #endregion // Class Data Members

        #region Constructors

        /// <summary>
        /// Initializes a new <see cref="UltraTreeNodeLayoutInfo"/>.
        /// </summary>
        public UltraTreeNodeLayoutInfo()
        {
        }

        /// <summary>
        /// Initializes a new <see cref="UltraTreeNodeLayoutInfo"/> for the specified <see cref="UltraTreeNodeColumn"/>.
        /// </summary>
        internal UltraTreeNodeLayoutInfo(UltraTreeNodeColumn owningColumn)
        {
            this.owningColumn = owningColumn;
        }

        #endregion Constructors

        #region AllowCellSizing

        /// <summary>
        /// Determines if the UltraTreeNodeColumn is allowed to have its cell size modified.
        /// </summary>
        [LocalizedDescription("LD_P_UltraTreeNodeLayoutInfo_AllowCellSizing")]
        [LocalizedCategory("LC_Behavior")]
        public LayoutSizing AllowCellSizing
        {
            get
            {
                return this.allowCellSizing;
            }
            set
            {
                // Every setter compares before assigning, so setting an equal value raises no
                // notification. Reset methods rely on this.
                if ( value != this.allowCellSizing )
                {
                    this.allowCellSizing = value;
                    this.NotifyPropChange(PropertyIds.AllowCellSizing);
                }
            }
        }

        /// <summary>
        /// Determines if the <see cref="AllowCellSizing"/> is serialized at design-time.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        protected bool ShouldSerializeAllowCellSizing()
        {
            return this.allowCellSizing != LayoutSizing.Default;
        }

        /// <summary>
        /// Resets the value of <see cref="AllowCellSizing"/> to its default value.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public void ResetAllowCellSizing()
        {
            this.AllowCellSizing = LayoutSizing.Default;
        }

        #endregion //AllowCellSizing

        #region AllowLabelSizing

        /// <summary>
        /// Determines if the UltraTreeNodeColumn is allowed to have its label size modified.
        /// </summary>
        [LocalizedDescription("LD_P_UltraTreeNodeLayoutInfo_AllowLabelSizing")]
        [LocalizedCategory("LC_Behavior")]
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
                    this.NotifyPropChange(PropertyIds.AllowLabelSizing);
                }
            }
        }

        /// <summary>
        /// Determines if the <see cref="AllowLabelSizing"/> is serialized at design-time.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        protected bool ShouldSerializeAllowLabelSizing()
        {
            return this.allowLabelSizing != LayoutSizing.Default;
        }

        /// <summary>
        /// Resets the value of <see cref="AllowLabelSizing"/> to its default value.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public void ResetAllowLabelSizing()
        {
            this.AllowLabelSizing = LayoutSizing.Default;
        }

        #endregion //AllowLabelSizing

        #region CellInsets

        /// <summary>
        /// Returns the cell <see cref="Insets"/>
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        [LocalizedDescription("LD_P_UltraTreeNodeLayoutInfo_CellInsets")]
        [LocalizedCategory("LC_Behavior")]
        public Insets CellInsets
        {
            get
            {
                // The insets are created on first access. The subscription is attached here so
                // that edits inside the insets reach OnSubObjectPropChanged and are reported as a
                // LayoutInfo change.
                if (this.cellInsets == null)
                {
                    this.cellInsets = new Insets();
                    this.cellInsets.SubObjectPropChanged += new SubObjectPropChangeEventHandler(this.SubObjectPropChangeHandler);
                }

                return this.cellInsets;
            }
        }

        /// <summary>
        /// Determines if the <see cref="CellInsets"/> are serialized at design-time.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        protected bool ShouldSerializeCellInsets()
        {
            // The check reads the field directly, so asking whether to serialize never creates the
            // insets.
            return this.cellInsets != null && this.cellInsets.ShouldSerialize();
        }

        /// <summary>
        /// Resets the value of <see cref="CellInsets"/> to its default value.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public void ResetCellInsets()
        {
            // If the insets were never created, they are already at their defaults and nothing is
            // reset.
            if ( this.cellInsets != null )
                this.cellInsets.Reset();
        }

        #endregion //CellInsets

        #region Column

        /// <summary>
        /// Returns the owner of this layout item.
        /// </summary>
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public UltraTreeNodeColumn Column
        {
            get
            {
                return this.owningColumn;
            }
        }

        #endregion // Column

        #region LabelInsets

        /// <summary>
        /// Returns the label <see cref="Insets"/>
        /// </summary>
        [LocalizedDescription("LD_P_UltraTreeNodeLayoutInfo_LabelInsets")]
        [LocalizedCategory("LC_Behavior")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public Insets LabelInsets
        {
            get
            {
                // Same lazy creation and change hook as CellInsets.
                if (this.labelInsets == null)
                {
                    this.labelInsets = new Insets();
                    this.labelInsets.SubObjectPropChanged += new SubObjectPropChangeEventHandler(this.SubObjectPropChangeHandler);
                }

                return this.labelInsets;
            }
        }

        /// <summary>
        /// Determines if the <see cref="LabelInsets"/> are serialized at design-time.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        protected bool ShouldSerializeLabelInsets()
        {
            // The field is read directly so an untouched LabelInsets stays null.
            return this.labelInsets != null && this.labelInsets.ShouldSerialize();
        }

        /// <summary>
        /// Resets the value of <see cref="LabelInsets"/> to its default value.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public void ResetLabelInsets()
        {
            if ( this.labelInsets != null )
                this.labelInsets.Reset();
        }

        #endregion //LabelInsets

        #region LabelPosition

        /// <summary>
        /// Determines the position of the node's label relative to its cells ( between the cell set boundaries ).
        /// </summary>
        [LocalizedDescription("LD_P_UltraTreeNodeLayoutInfo_LabelPosition")]
        [LocalizedCategory("LC_Behavior")]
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
                    this.NotifyPropChange(PropertyIds.LabelPosition);
                }
            }
        }

        /// <summary>
        /// Determines if the <see cref="LabelPosition"/> is serialized at design-time.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        protected bool ShouldSerializeLabelPosition()
        {
            return this.labelPosition != NodeLayoutLabelPosition.Default;
        }

        /// <summary>
        /// Resets the value of <see cref="LabelPosition"/> to its default value.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public void ResetLabelPosition()
        {
            this.LabelPosition = NodeLayoutLabelPosition.Default;
        }

        #endregion //LabelPosition
        
        #region LabelSpan

        /// <summary>
        /// Determines how many cell positions the node's label will span—if the UltraTreeNodeColumn's UltraTreeColumnSet has
        /// more than one row/column respectively.
        /// </summary>
        /// <seealso cref="UltraTreeColumnSet.SpanX"/>
        /// <seealso cref="UltraTreeColumnSet.SpanY"/>
        [LocalizedDescription("LD_P_UltraTreeNodeLayoutInfo_LabelSpan")]
        [LocalizedCategory("LC_Behavior")]
        public int LabelSpan
        {
            get
            {
                return this.labelSpan;
            }
            set
            {
                if ( value != this.labelSpan )
                {
                    this.labelSpan = value;
                    this.NotifyPropChange(PropertyIds.LabelSpan);
                }
            }
        }

        /// <summary>
        /// Determines if the <see cref="LabelSpan"/> is serialized at design-time.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        protected bool ShouldSerializeLabelSpan()
        {
            return this.labelSpan != defaultLabelSpan;
        }

        /// <summary>
        /// Resets the value of <see cref="LabelSpan"/> to its default value.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public void ResetLabelSpan()
        {
            this.LabelSpan = defaultLabelSpan;
        }

        /// <summary>
        /// This needs a non-null owning column with a non-null ColumnSet, because it dereferences
        /// both without checks.
        /// </summary>
        internal int LabelSpanResolved
        {
            get
            {
                // The label position comes from the column set's resolved settings, not from this
                // object's own LabelPosition.
                NodeLayoutLabelPosition labelPosition = this.owningColumn.ColumnSet.SettingsResolved.LabelPosition;
                int span = 0;

                // A label on the left or right runs along the row, so it is limited by the
                // horizontal span. Top and bottom labels are limited by the vertical span. Any
                // other position leaves span at 0.
                if (labelPosition == NodeLayoutLabelPosition.Left || labelPosition == NodeLayoutLabelPosition.Right)
                {
                    span = this.SpanX;
                }
                else if (labelPosition == NodeLayoutLabelPosition.Top || labelPosition == NodeLayoutLabelPosition.Bottom)
                {
                    span = this.SpanY;
                }

                // A non-positive span (0 Remainder or -1 Relative) gives no bound, so LabelSpan is
                // used as is. For example, with a Left label, SpanX 2 and LabelSpan 3, the result
                // is 2. With SpanX 0 it is 3.
                if (span <= 0) return this.LabelSpan;
                return Math.Min(span, this.LabelSpan);
            }
        }
        #endregion //LabelSpan

        #region MinimumCellSize

        /// <summary>
        /// Determines the minimum allowable <see cref="Size"/> of an 
        /// <see cref="UltraTreeNodeColumn"/> cell.
        /// </summary>
        /// <seealso cref="UltraTreeNodeColumn.PreferredCellSize"/>
        /// <seealso cref="UltraTreeColumnSet.MinimumCellSize"/>
        /// <seealso cref="UltraTreeColumnSet.PreferredCellSize"/>
        [LocalizedCategory("LC_Behavior")]
        [LocalizedDescription("LD_P_UltraTreeNodeLayoutInfo_MinimumCellSize")]
        public Size MinimumCellSize
        {
            get
            {
                return this.minimumCellSize;
            }
            set
            {
                if (value != this.minimumCellSize)
                {
                    this.minimumCellSize = value;
                    this.NotifyPropChange(PropertyIds.MinimumCellSize);
                }
            }
        }

        /// <summary>
        /// Returns true if the <see cref="MinimumCellSize"/> should be serialized 
        /// at design-time
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        protected bool ShouldSerializeMinimumCellSize()
        {
            return this.minimumCellSize != Size.Empty;
        }
        
        /// <summary>
        /// Resets the <see cref="MinimumCellSize"/> to its default value
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public void ResetMinimumCellSize()
        {
            this.MinimumCellSize = Size.Empty;
        }

        #endregion //MinimumCellSize

        #region MinimumLabelSize

        /// <summary>
        /// Determines the minimum allowable <see cref="Size"/> of an 
        /// <see cref="UltraTreeNodeColumn"/> label.
        /// </summary>
        /// <seealso cref="UltraTreeNodeColumn.PreferredLabelSize"/>
        /// <seealso cref="UltraTreeColumnSet.MinimumLabelSize"/>
        /// <seealso cref="UltraTreeColumnSet.PreferredLabelSize"/>
        [LocalizedCategory("LC_Behavior")]
        [LocalizedDescription("LD_P_UltraTreeNodeLayoutInfo_MinimumLabelSize")]
        public Size MinimumLabelSize
        {
            get
            {
                return this.minimumLabelSize;
            }
            set
            {
                if (value != this.minimumLabelSize)
                {
                    this.minimumLabelSize = value;
                    this.NotifyPropChange(PropertyIds.MinimumLabelSize);
                }
            }
        }

        /// <summary>
        /// Returns true if the <see cref="MinimumLabelSize"/> should be serialized 
        /// at design-time
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        protected bool ShouldSerializeMinimumLabelSize()
        {
            return this.minimumLabelSize != Size.Empty;
        }
        
        /// <summary>
        /// Resets the <see cref="MinimumLabelSize"/> to its default value
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public void ResetMinimumLabelSize()
        {
            this.MinimumLabelSize = Size.Empty;
        }

        #endregion //MinimumLabelSize

        #region OriginX

        /// <summary>
        /// Determines the column position at which the UltraTreeNodeColumn's label and cell will be displayed.
        /// </summary>
        [LocalizedDescription("LD_P_UltraTreeNodeLayoutInfo_OriginX")]
        [LocalizedCategory("LC_Behavior")]
        public int OriginX
        {
            get
            {
                return this.originX;
            }
            set
            {
                if ( value != this.originX )
                {
                    this.originX = value;
                    this.NotifyPropChange(PropertyIds.OriginX);
                }
            }
        }

        /// <summary>
        /// Determines if the <see cref="OriginX"/> is serialized at design-time.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        protected bool ShouldSerializeOriginX()
        {
            return this.originX != defaultOrigin;
        }

        /// <summary>
        /// Resets the value of <see cref="OriginX"/> to its default value.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public void ResetOriginX()
        {
            this.OriginX = defaultOrigin;
        }

        /// <summary>
        /// Returns the resolved origin.
        /// </summary>
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public int OriginXResolved
        {
            get
            {
                // An explicitly set origin is returned as is. Only the -1 default asks the layout
                // manager, which can trigger a layout verification.
                if (this.originX != defaultOrigin)
                    return this.originX;

                LayoutPositionInfo positionInfo = this.LayoutPositionInfo;

                return positionInfo.OriginX;
            }
        }

        #endregion //OriginX

        #region OriginY

        /// <summary>
        /// Determines the row position at which the UltraTreeNodeColumn's label and cell will be displayed.
        /// </summary>
        [LocalizedDescription("LD_P_UltraTreeNodeLayoutInfo_OriginY")]
        [LocalizedCategory("LC_Behavior")]
        public int OriginY
        {
            get
            {
                return this.originY;
            }
            set
            {
                if ( value != this.originY )
                {
                    this.originY = value;
                    this.NotifyPropChange(PropertyIds.OriginY);
                }
            }
        }

        /// <summary>
        /// Determines if the <see cref="OriginY"/> is serialized at design-time.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        protected bool ShouldSerializeOriginY()
        {
            return this.originY != defaultOrigin;
        }

        /// <summary>
        /// Resets the value of <see cref="OriginY"/> to its default value.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public void ResetOriginY()
        {
            this.OriginY = defaultOrigin;
        }

        /// <summary>
        /// Returns the resolved origin.
        /// </summary>
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public int OriginYResolved
        {
            get
            {
                // Same rule as OriginXResolved. Only the -1 default defers to the computed
                // position.
                if (this.originY != defaultOrigin)
                    return this.originY;

                UltraTreeColumnSet set = this.Column.ColumnSet;
                LayoutPositionInfo positionInfo = this.LayoutPositionInfo;

                return positionInfo.OriginY;
            }
        }

        #endregion OriginY

        #region PreferredCellSize

        /// <summary>
		/// Determines the initial <see cref="Size"/> of an <see cref="UltraTreeColumn"/>'s cells when they are allowed to size themselves.
        /// </summary>
        /// <remarks>
		/// Use the <see cref="MinimumCellSize"/> property to constrain how small the column's cells can be sized.
        /// </remarks>
		/// <seealso cref="PreferredLabelSize"/>
        /// <seealso cref="UltraTreeColumnSet.PreferredCellSize"/>
		/// <seealso cref="UltraTreeColumnSet.MinimumCellSize"/>
        [LocalizedDescription("LD_P_UltraTreeNodeLayoutInfo_PreferredCellSize")]
        [LocalizedCategory("LC_Behavior")]
        public Size PreferredCellSize
        {
            get
            {
                return this.preferredCellSize;
            }
            set
            {
                if (value != this.preferredCellSize)
                {
                    // The check runs only when the value differs. A rejected value throws before
                    // anything is stored or reported, so the old size stays. Size.Empty (0x0)
                    // passes and means "not set".
                    if (value.Width < 0 || value.Height < 0)
                        throw new ArgumentException(SR.GetString("UltraTreeNodeLayoutInfo_Exception_InvalidSize"));

                    this.preferredCellSize = value;
                    this.NotifyPropChange(PropertyIds.PreferredCellSize);
                }
            }
        }

        /// <summary>
        /// Returns true if the <see cref="PreferredCellSize"/> should be serialized 
        /// at design-time
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        protected bool ShouldSerializePreferredCellSize()
        {
            return this.preferredCellSize != Size.Empty;
        }

        /// <summary>
        /// Resets the <see cref="PreferredCellSize"/> to its default value
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public void ResetPreferredCellSize()
        {
            this.PreferredCellSize = Size.Empty;
        }

        #endregion //PreferredCellSize

        #region PreferredLabelSize

        /// <summary>
		/// Determines the initial <see cref="Size"/> of an <see cref="UltraTreeColumn"/>'s label when it is allowed to size itself.
        /// </summary>
        /// <remarks>
		/// Use the <see cref="MinimumLabelSize"/> property to constrain how small the column's labels can be sized.
        /// </remarks>
		/// <seealso cref="PreferredCellSize"/>
		/// <seealso cref="UltraTreeColumnSet.PreferredLabelSize"/>
		/// <seealso cref="UltraTreeColumnSet.MinimumLabelSize"/>
        [LocalizedCategory("LC_Behavior")]
        [LocalizedDescription("LD_P_UltraTreeNodeLayoutInfo_PreferredLabelSize")]
        public Size PreferredLabelSize
        {
            get
            {
                return this.preferredLabelSize;
            }
            set
            {
                if (value != this.preferredLabelSize)
                {
                    // Same rule as PreferredCellSize: negative widths or heights are refused, and
                    // the stored size is unchanged.
                    if (value.Width < 0 || value.Height < 0)
                        throw new ArgumentException(SR.GetString("UltraTreeNodeLayoutInfo_Exception_InvalidSize"));

                    this.preferredLabelSize = value;
                    this.NotifyPropChange(PropertyIds.PreferredLabelSize);
                }
            }
        }

        /// <summary>
        /// Returns true if the <see cref="PreferredLabelSize"/> should be serialized 
        /// at design-time
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        protected bool ShouldSerializePreferredLabelSize()
        {
            return this.preferredLabelSize != Size.Empty;
        }

        /// <summary>
        /// Resets the <see cref="PreferredLabelSize"/> to its default value
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public void ResetPreferredLabelSize()
        {
            this.PreferredLabelSize = Size.Empty;
        }

        #endregion //PreferredLabelSize

        #region SpanX

        /// <summary>
        /// Determines how many column positions the UltraTreeNodeColumn's 
        /// label and cell will span.
        /// </summary>
        /// <remarks>
        /// <para class="body">
        /// The value of this property can be one of following:
        /// <ul>
        /// <li><b>0</b> - The label/cell will span to the last column.</li>
        /// <li><b>-1</b> - The label/cell will span the count of columns represented in the <see cref="OriginX"/> property.</li>
        /// <li><b>Greater than 0</b> - The number of columns that the label/cells spans.</li>
        /// </ul>
        /// </para>
        /// </remarks>
        [LocalizedDescription("LD_P_UltraTreeNodeLayoutInfo_SpanX")]
        [LocalizedCategory("LC_Behavior")]
        public int SpanX
        {
            get
            {
                // The sentinel -2 means "never set". The getter reports 2 for it, but
                // ShouldSerializeSpanX still sees the stored -2, so an unset span is not persisted
                // as 2. SpanXResolved also treats -2 as unset and asks the layout manager instead.
                if (this.spanX == defaultSpan)
                {
                    return 2;
                }

                return this.spanX;
            }
            set
            {
                if ( value != this.spanX )
                {
                    this.spanX = value;
                    this.NotifyPropChange(PropertyIds.SpanX);
                }
            }
        }

        /// <summary>
        /// Determines if the <see cref="SpanX"/> is serialized at design-time.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        protected bool ShouldSerializeSpanX()
        {
            return this.spanX != defaultSpan;
        }

        /// <summary>
        /// Resets the value of <see cref="SpanX"/> to its default value.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public void ResetSpanX()
        {
            // This goes through the setter with -2. Afterwards the field is back at the sentinel
            // while the getter reports 2.
            this.SpanX = defaultSpan;
        }

        /// <summary>
        /// An explicit value wins, including 0 (Remainder) and -1 (Relative). Only the -2 sentinel
        /// falls through to the position computed by the layout manager.
        /// </summary>
        internal int SpanXResolved
        {
            get
            {
                if (this.spanX != defaultSpan)
                    return this.spanX;

                LayoutPositionInfo positionInfo = LayoutPositionInfo;

                return positionInfo.SpanX;
            }
        }

        #endregion //SpanX

        #region SpanY
		
		/// <summary>
        /// Determines how many row positions the UltraTreeNodeColumn's 
        /// label and cell will span.
		/// </summary>
		/// <remarks>
        /// <para class="body">
        /// The value of this property can be one of following:
        /// <ul>
        /// <li><b>0</b> - The label/cell will span to the last row.</li>
        /// <li><b>-1</b> - The label/cell will span the count of rows represented in the <see cref="OriginY"/> property.</li>
        /// <li><b>Greater than 0</b> - The number of rows that the label/cells spans.</li>
        /// </ul>
        /// </para>
		/// </remarks>
        [LocalizedCategory("LC_Behavior")]
        [LocalizedDescription("LD_P_UltraTreeNodeLayoutInfo_SpanY")]
        public int SpanY
        {
            get
            {
                // Same sentinel handling as SpanX. An unset vertical span reads as 2 but is stored
                // as -2.
                if (this.spanY == defaultSpan)
                {
                    return 2;
                }

                return this.spanY;
            }
            set
            {
                if ( value != this.spanY )
                {
                    this.spanY = value;
                    this.NotifyPropChange(PropertyIds.SpanY);
                }
            }
        }
        
        /// <summary>
        /// Determines if the <see cref="SpanY"/> is serialized at design-time.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        protected bool ShouldSerializeSpanY()
        {
            return this.spanY != defaultSpan;
        }

        /// <summary>
        /// Resets the value of <see cref="SpanY"/> to its default value.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public void ResetSpanY()
        {
            this.SpanY = defaultSpan;
        }

        /// <summary>
        /// As with SpanXResolved, only the -2 sentinel defers to the computed layout position.
        /// </summary>
        internal int SpanYResolved
        {
            get
            {
                if (this.spanY != defaultSpan)
                    return this.spanY;

                LayoutPositionInfo positionInfo = LayoutPositionInfo;

                return positionInfo.SpanY;
            }
        }

        #endregion //SpanY

        #region WeightX

        /// <summary>
		/// Determines the amount of extra space allocated to the UltraTreeColumn when there is any left over horizontal space.
        /// </summary>
        [LocalizedCategory("LC_Behavior")]
        [LocalizedDescription("LD_P_UltraTreeNodeLayoutInfo_WeightX")]
        public float WeightX
        {
            get
            {
                return this.weightX;
            }
            set
            {
                if ( value != this.weightX )
                {
                    this.weightX = value;
                    this.NotifyPropChange(PropertyIds.WeightX);
                }
            }
        }

        /// <summary>
        /// Determines if the <see cref="WeightX"/> is serialized at design-time.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        protected bool ShouldSerializeWeightX()
        {
            return this.weightX != defaultWeight;
        }

        /// <summary>
        /// Resets the value of <see cref="WeightX"/> to its default value.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public void ResetWeightX()
        {
            this.WeightX = defaultWeight;
        }

        #endregion //WeightX

        #region WeightY

        /// <summary>
		/// Determines the amount of extra space allocated to the UltraTreeColumn when there is any left over vertical space.
        /// </summary>
        [LocalizedDescription("LD_P_UltraTreeNodeLayoutInfo_WeightY")]
        [LocalizedCategory("LC_Behavior")]
        public float WeightY
        {
            get
            {
                return this.weightY;
            }
            set
            {
                if ( value != this.weightY )
                {
                    this.weightY = value;
                    this.NotifyPropChange(PropertyIds.WeightY);
                }
            }
        }

        /// <summary>
        /// Determines if the <see cref="WeightY"/> is serialized at design-time.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        protected bool ShouldSerializeWeightY()
        {
            return this.weightY != defaultWeight;
        }

        /// <summary>
        /// Resets the value of <see cref="WeightY"/> to its default value.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Advanced)]
        public void ResetWeightY()
        {
            this.WeightY = defaultWeight;
        }

        #endregion //WeightY

        #region LayoutPositionInfo

        /// <summary>
        /// This always returns a non-null object. The cache starts at origin -1 and span 2 and is
        /// then refreshed by the layout manager, which is expected to write back through
        /// SetLayoutPositionInfo. Column must be set, or this line throws.
        /// </summary>
        internal LayoutPositionInfo LayoutPositionInfo
        {
            get
            {
                // Creating the cache before verification means SetLayoutPositionInfo can be called
                // during VerifyNodeLayoutPositionInfo and still find an instance.
                if ( this.cachedLayoutPositionInfo == null )
                {
                    this.cachedLayoutPositionInfo = new LayoutPositionInfo(defaultOrigin, 
                                                                           defaultOrigin,
                                                                           2,
                                                                           2);
                }

                UltraTreeColumnSet set = this.Column.ColumnSet;

                // Without a column set nothing is verified, and the placeholder origin and span
                // values are returned.
                if (set != null)
                    set.LayoutManager.VerifyNodeLayoutPositionInfo();

                return this.cachedLayoutPositionInfo;
            }
        }

        /// <summary>
        /// Called by the layout manager to store the computed origin and span. It creates the cache
        /// if needed, so the order of calls does not matter.
        /// </summary>
        internal void SetLayoutPositionInfo(int originX,
                                            int originY,
                                            int spanX,
                                            int spanY)
        {
            if (this.cachedLayoutPositionInfo == null)
            {
                this.cachedLayoutPositionInfo = new LayoutPositionInfo(defaultOrigin,
                                                                       defaultOrigin,
                                                                       2,
                                                                       2);
            }

            // The four values are written separately, so a reader in between could see a mixed
            // position.
            this.cachedLayoutPositionInfo.OriginX = originX;
            this.cachedLayoutPositionInfo.OriginY = originY;
            this.cachedLayoutPositionInfo.SpanX = spanX;
            this.cachedLayoutPositionInfo.SpanY = spanY;
        }

        #endregion //LayoutPositionInfo

        #region Misc

        /// <summary>
        /// Resets all properties to their default values.
        /// </summary>
        public void Reset()
        {
            // Each reset goes through the public setters or insets Reset, so only values that
            // actually change raise notifications.
            this.ResetAllowCellSizing();
            this.ResetAllowLabelSizing();
            this.ResetCellInsets();
            this.ResetLabelInsets();
            this.ResetLabelPosition();
            this.ResetLabelSpan();
            this.ResetMinimumCellSize();
            this.ResetMinimumLabelSize();
            this.ResetOriginX();
            this.ResetOriginY();
            this.ResetPreferredCellSize();
            this.ResetPreferredLabelSize();
            this.ResetSpanX();
            this.ResetSpanY();
            this.ResetWeightX();
            this.ResetWeightY();
            this.ResetTag();
        }

        /// <summary>
        /// Determines if any properties should be serialized.
        /// </summary>
        public bool ShouldSerialize()
        {
            // This short-circuits at the first non-default property. It gives the same answer as
            // checking each one, so the order here does not matter.
            return    this.ShouldSerializeAllowCellSizing()
                   || this.ShouldSerializeAllowLabelSizing()
                   || this.ShouldSerializeCellInsets()
                   || this.ShouldSerializeLabelInsets()
                   || this.ShouldSerializeLabelPosition()
                   || this.ShouldSerializeLabelSpan()
                   || this.ShouldSerializeMinimumCellSize()
                   || this.ShouldSerializeMinimumLabelSize()
                   || this.ShouldSerializeOriginX()
                   || this.ShouldSerializeOriginY()
                   || this.ShouldSerializePreferredCellSize()
                   || this.ShouldSerializePreferredLabelSize()
                   || this.ShouldSerializeSpanX()
                   || this.ShouldSerializeSpanY()
                   || this.ShouldSerializeWeightX()
                   || this.ShouldSerializeWeightY()
                   || this.ShouldSerializeTag();
        }      
        
        /// <summary>
        /// Returns <see cref="String.Empty"/>
        /// </summary>
        public override string ToString()
        {
            // An empty string keeps the expandable property grid row free of text.
            return string.Empty;
        }

        /// <summary>
        /// The owner is reassigned with no notification and without clearing the cached layout
        /// position.
        /// </summary>
        internal void InitColumn(UltraTreeNodeColumn owningColumn)
        {
            this.owningColumn = owningColumn;
        }

        /// <summary>
        /// Applies a user resize of the label. The current resolved preferred size is read first so
        /// that a one-way resize keeps the other dimension. For example, with the current size
        /// 80x20 and newSize 120x35, Horizontal gives 120x20, Vertical gives 80x35, and Diagnonal
        /// gives 120x35.
        /// </summary>
        internal void SetLabelSize(Size newSize, LayoutItemResizeDirection resizeDirection)
        {
            Size labelSize = this.owningColumn.SettingsResolved.PreferredLabelSize;

            Size preferredLabelSize = (resizeDirection == LayoutItemResizeDirection.Diagnonal) ?
                new Size(newSize.Width, newSize.Height)
                : ((resizeDirection == LayoutItemResizeDirection.Horizontal) ? new Size(newSize.Width, labelSize.Height) : new Size(labelSize.Width, newSize.Height));

            // Assigning through the property raises the change notification and rejects negative
            // sizes.
            this.PreferredLabelSize = preferredLabelSize;

            // Only width changes are mirrored. When headers sit in a separate area, the cell takes
            // the label's new width and keeps its own resolved height.
            if (resizeDirection == LayoutItemResizeDirection.Diagnonal
                || resizeDirection == LayoutItemResizeDirection.Horizontal)
            {
                if (this.owningColumn.ColumnSet != null &&
                    this.owningColumn.ColumnSet.SettingsResolved.HeadersInSeparateArea)
                {
                    // The cell height is read after the label was set, from the column's resolved
                    // settings.
                    Size _preferredCellSize = new Size(preferredLabelSize.Width, 
                        owningColumn.SettingsResolved.PreferredCellSize.Height);

                    this.PreferredCellSize = _preferredCellSize;
                }
            }
        }

        /// <summary>
        /// This mirrors SetLabelSize for cells. For example, with the current cell size 80x20 and
        /// newSize 50x40, Horizontal gives 50x20 and Vertical gives 80x40.
        /// </summary>
        internal void SetCellSize(Size newSize, LayoutItemResizeDirection resizeDirection)
        {
            Size _preferredCellSize =
                this.owningColumn.SettingsResolved.PreferredCellSize;

            Size preferredCellSize = (resizeDirection == LayoutItemResizeDirection.Diagnonal) ?
                new Size(newSize.Width, newSize.Height)
                : ((resizeDirection == LayoutItemResizeDirection.Horizontal) ? new Size(newSize.Width, _preferredCellSize.Height) : new Size(_preferredCellSize.Width, newSize.Height));

            this.PreferredCellSize = preferredCellSize;

            if (resizeDirection == LayoutItemResizeDirection.Diagnonal
                || resizeDirection == LayoutItemResizeDirection.Horizontal)
            {
                // With headers in a separate area, the label width follows the cell width, so a
                // horizontal or diagonal cell resize also resizes the label.
                if (this.owningColumn.ColumnSet != null &&
                    this.owningColumn.ColumnSet.SettingsResolved.HeadersInSeparateArea)
                {
                    Size _preferredLabelSize = new Size(preferredCellSize.Width, 
                        owningColumn.SettingsResolved.PreferredLabelSize.Height);

                    this.PreferredLabelSize = _preferredLabelSize;
                }
            }

        }

        /// <summary>
        /// Header items map to the column's resolved minimum label size and cell items to its
        /// resolved minimum cell size. Any other item type has no minimum and gets Size.Empty.
        /// </summary>
        internal static Size GetResolvedMinimumSize(ILayoutItem layoutItem)
        {
            TreeViewLayoutManager.HeaderLayoutItem headerItem =
                layoutItem as TreeViewLayoutManager.HeaderLayoutItem;
            TreeViewLayoutManager.CellLayoutItem cellItem =
                layoutItem as TreeViewLayoutManager.CellLayoutItem;

            if (headerItem != null)
                return headerItem.OwningColumn.SettingsResolved.MinimumLabelSize;
            else if (cellItem != null)
                return cellItem.OwningColumn.SettingsResolved.MinimumCellSize;
            else
                return Size.Empty;
        }

        /// <summary>
        /// Falls back to the shared zero insets when the item gives none.
        /// </summary>
        internal static Insets GetResolvedInsets(ILayoutItem layoutItem)
        {
            // The cast result is used without a null check, so the item must implement
            // IGridBagConstraint.
            IGridBagConstraint constraint = layoutItem as IGridBagConstraint;

            Insets insets = UltraTreeNodeLayoutInfo.emptyInsets;

            // If this method returns the shared instance, callers must not modify it.
            if (constraint.Insets != null)
            {
                insets = constraint.Insets;
            }

            return insets;
        }
        #endregion //Misc       
        
        #region SubObject Support

        /// <summary>
        /// <see cref="SubObjectBase.OnSubObjectPropChanged"/>
        /// </summary>
        protected override void OnSubObjectPropChanged(PropChangeInfo propChangeInfo)
        {
			// Changes from the insets are forwarded to the owner as a LayoutInfo change, carrying
			// the original change information.
			this.NotifyPropChange(PropertyIds.LayoutInfo, propChangeInfo);
        }

		#endregion // SubObject Support

		#region Serialization

		/// <summary>
		/// Only non-default values are written, so a default object serializes to no entries and
		/// reads back as defaults. The names written here must stay in step with the constructor's
		/// table.
		/// </summary>
		void ISerializable.GetObjectData(SerializationInfo info, StreamingContext context)
		{
			if ( this.ShouldSerializeAllowCellSizing() )
				Utils.SerializeProperty( info, "AllowCellSizing", this.AllowCellSizing );

			if ( this.ShouldSerializeAllowLabelSizing() )
				Utils.SerializeProperty( info, "AllowLabelSizing", this.AllowLabelSizing );

			if ( this.ShouldSerializeCellInsets() )
				Utils.SerializeProperty( info, "CellInsets", this.CellInsets );

			if ( this.ShouldSerializeLabelInsets() )
				Utils.SerializeProperty( info, "LabelInsets", this.LabelInsets );

			if ( this.ShouldSerializeLabelPosition() )
				Utils.SerializeProperty( info, "LabelPosition", this.LabelPosition );

			if ( this.ShouldSerializeLabelSpan() )
				Utils.SerializeProperty( info, "LabelSpan", this.LabelSpan );

			if ( this.ShouldSerializeMinimumCellSize() )
				Utils.SerializeProperty( info, "MinimumCellSize", this.MinimumCellSize );

			if ( this.ShouldSerializeMinimumLabelSize() )
				Utils.SerializeProperty( info, "MinimumLabelSize", this.MinimumLabelSize );

			if ( this.ShouldSerializeOriginX() )
				Utils.SerializeProperty( info, "OriginX", this.OriginX );

			if ( this.ShouldSerializeOriginY() )
				Utils.SerializeProperty( info, "OriginY", this.OriginY );

			if ( this.ShouldSerializePreferredCellSize() )
				Utils.SerializeProperty( info, "PreferredCellSize", this.PreferredCellSize );

			if ( this.ShouldSerializePreferredLabelSize() )
				Utils.SerializeProperty( info, "PreferredLabelSize", this.PreferredLabelSize );

			if ( this.ShouldSerializeSpanX() )
				Utils.SerializeProperty( info, "SpanX", this.SpanX );

			if ( this.ShouldSerializeSpanY() )
				Utils.SerializeProperty( info, "SpanY", this.SpanY );

			if ( this.ShouldSerializeWeightX() )
				Utils.SerializeProperty( info, "WeightX", this.WeightX );

			if ( this.ShouldSerializeWeightY() )
				Utils.SerializeProperty( info, "WeightY", this.WeightY );

			if ( this.ShouldSerializeTag() )
				this.SerializeTag( info, "Tag" );

            // Derived classes add their data after the base entries and must avoid the names used
            // above.
            this.GetObjectData(info, context);
		}

		/// <summary>
		/// Deserialization constructor
		/// </summary>
		protected UltraTreeNodeLayoutInfo( SerializationInfo info, StreamingContext context )
		{
			// Initialize property coded values if not done so already.
			//
			if ( UltraTreeNodeLayoutInfo.serializationHash == null )
			{
				// Keys must match the names written in GetObjectData exactly. A name missing here
				// is silently ignored when read back.
				Hashtable propertyHash = new Hashtable(36, 0.5f);

				propertyHash.Add( "AllowCellSizing", propId_AllowCellSizing );
				propertyHash.Add( "AllowLabelSizing", propId_AllowLabelSizing );
				propertyHash.Add( "CellInsets", propId_CellInsets );
				propertyHash.Add( "LabelInsets", propId_LabelInsets );
				propertyHash.Add( "LabelPosition", propId_LabelPosition );
				propertyHash.Add( "LabelSpan", propId_LabelSpan );
				propertyHash.Add( "MinimumCellSize", propId_MinimumCellSize );
				propertyHash.Add( "MinimumLabelSize", propId_MinimumLabelSize );
				propertyHash.Add( "OriginX", propId_OriginX);
				propertyHash.Add( "OriginY", propId_OriginY );
				propertyHash.Add( "PreferredCellSize", propId_PreferredCellSize );
				propertyHash.Add( "PreferredLabelSize", propId_PreferredLabelSize );
				propertyHash.Add( "SpanX", propId_SpanX );
				propertyHash.Add( "SpanY", propId_SpanY );
				propertyHash.Add( "WeightX", propId_WeightX );
				propertyHash.Add( "WeightY", propId_WeightY );
				propertyHash.Add( "Tag", propId_Tag );

				UltraTreeNodeLayoutInfo.serializationHash = propertyHash;
			}

			// The fields are put back to their defaults before Reset. Because the setters then see
			// no change, Reset raises no notifications during construction.
			this.allowCellSizing = LayoutSizing.Default;
			this.allowLabelSizing = LayoutSizing.Default;
			// The insets are left null here and later replaced by deserialized objects. Those are
			// not hooked until OnDeserialization.
			this.cellInsets = null;
			this.labelInsets = null;
			this.labelPosition = NodeLayoutLabelPosition.Default;
			this.labelSpan = defaultLabelSpan;
			this.minimumCellSize = Size.Empty;
			this.minimumLabelSize = Size.Empty;
			this.originX = defaultOrigin;
			this.originY = defaultOrigin;
			this.preferredCellSize = Size.Empty;
			this.preferredLabelSize = Size.Empty;
			this.spanX = defaultSpan;
			this.spanY = defaultSpan;
			this.weightX = defaultWeight;
			this.weightY = defaultWeight;
            this.cachedLayoutPositionInfo = null;
            // A deserialized instance has no owner until InitColumn is called.
            this.owningColumn = null;

			this.Reset();

			foreach ( SerializationEntry entry in info )
			{
				// Entries that are unnamed or unknown, including any added by a derived
				// GetObjectData, are skipped.
				object propId = entry.Name != null ? UltraTreeNodeLayoutInfo.serializationHash[ entry.Name ] : null;

				if ( propId == null )
					continue;

				// Each value falls back to the current field, which is its default here, if
				// DeserializeProperty cannot read the entry.
				switch( (int)propId )
				{
					case propId_AllowCellSizing:
						this.allowCellSizing = (LayoutSizing) Utils.DeserializeProperty( entry, typeof(LayoutSizing), this.allowCellSizing );
						break;
					case propId_AllowLabelSizing:
						this.allowLabelSizing = (LayoutSizing) Utils.DeserializeProperty( entry, typeof(LayoutSizing), this.allowLabelSizing );
						break;
					case propId_CellInsets:
						this.cellInsets = (Insets) Utils.DeserializeProperty( entry, typeof(Insets), this.cellInsets );
						break;
					case propId_LabelInsets:
						this.labelInsets = (Insets) Utils.DeserializeProperty( entry, typeof(Insets), this.labelInsets );
						break;
					case propId_LabelPosition:
						this.labelPosition = (NodeLayoutLabelPosition) Utils.DeserializeProperty( entry, typeof(NodeLayoutLabelPosition), this.labelPosition );
						break;
					case propId_LabelSpan:
						this.labelSpan = (int) Utils.DeserializeProperty( entry, typeof(int), this.labelSpan );
						break;
					case propId_MinimumCellSize:
						this.minimumCellSize = (Size) Utils.DeserializeProperty( entry, typeof(Size), this.minimumCellSize );
						break;
					case propId_MinimumLabelSize:
						this.minimumLabelSize = (Size) Utils.DeserializeProperty( entry, typeof(Size), this.minimumLabelSize );
						break;
					case propId_OriginX:
						this.originX = (int) Utils.DeserializeProperty( entry, typeof(int), this.originX );
						break;
					case propId_OriginY:
						this.originY = (int) Utils.DeserializeProperty( entry, typeof(int), this.originY );
						break;
					case propId_PreferredCellSize:
						this.preferredCellSize = (Size) Utils.DeserializeProperty( entry, typeof(Size), this.preferredCellSize );
						break;
					case propId_PreferredLabelSize:
						// The fallback passed here is the preferred cell size rather than the
						// label field. It only matters when DeserializeProperty returns its
						// default argument.
						this.preferredLabelSize = (Size) Utils.DeserializeProperty( entry, typeof(Size), this.preferredCellSize );
						break;
					case propId_SpanX:
						this.spanX = (int) Utils.DeserializeProperty( entry, typeof(int), this.spanX );
						break;
					case propId_SpanY:
						this.spanY = (int) Utils.DeserializeProperty( entry, typeof(int), this.spanY );
						break;
					case propId_WeightX:
						this.weightX = (float) Utils.DeserializeProperty( entry, typeof(float), this.weightX );
						break;
					case propId_WeightY:
						this.weightY = (float) Utils.DeserializeProperty( entry, typeof(float), this.weightY );
						break;
					case propId_Tag:
						// Tag is read by name from the whole SerializationInfo, not from the
						// current entry.
						this.DeserializeTag( info, "Tag" );
						break;
				}
			}
        }

        /// <summary>
        /// This method is called in response to the <see cref="ISerializable.GetObjectData"/> on the class and serves as the hook for
        /// a derived class to add custom data to the serialized object.
        /// </summary>
        protected virtual void GetObjectData(SerializationInfo info, StreamingContext context)
        {
        }

		/// <summary>
		/// Called when the object is deserialized
		/// </summary>
		void IDeserializationCallback.OnDeserialization( object sender )
		{
			// Insets created by deserialization never pass through the lazy getters, so the change
			// hook is attached here instead. Without it, later edits to the insets would not be
			// reported.
			if ( this.cellInsets != null )
				this.cellInsets.SubObjectPropChanged += new SubObjectPropChangeEventHandler(this.SubObjectPropChangeHandler);

			if ( this.labelInsets != null )
				this.labelInsets.SubObjectPropChanged += new SubObjectPropChangeEventHandler(this.SubObjectPropChangeHandler);

            // The derived hook runs after the insets are hooked up.
            this.OnDeserialization();
        }

        /// <summary>
        /// This method is called in response to <see cref="IDeserializationCallback.OnDeserialization"/> and 
        /// serves as the hook for a derived class that needs to perform some custom logic on deserialization.
        /// </summary>
        protected virtual void OnDeserialization()
        {
        }

		#endregion // Serialization

        #region OnDispose
        
        /// <summary>
        /// See <see cref="SubObjectBase.OnDispose"/> for additional details.
        /// </summary>
        protected override void OnDispose()
        {
            // Unhooking before disposing stops a disposed insets object from notifying this one.
            // The fields are cleared so that a later access creates fresh insets.
            if ( null != this.cellInsets )
            {
                this.cellInsets.SubObjectPropChanged -= new SubObjectPropChangeEventHandler(this.SubObjectPropChangeHandler);
                this.cellInsets.Dispose();
                this.cellInsets = null;
            }
            if ( null != this.labelInsets )
            {
                this.labelInsets.SubObjectPropChanged -= new SubObjectPropChangeEventHandler(this.SubObjectPropChangeHandler);
                this.labelInsets.Dispose();
                this.labelInsets = null;
            }
        }        
        #endregion // OnDispose
        
        #region ILayoutItem Members

        /// <summary>
        /// Visibility follows the column's resolved settings, so Column must be non-null here.
        /// </summary>
        bool ILayoutItem.IsVisible
        {
            get
            {
                return this.Column.SettingsResolved.Visible;
            }
        }

        /// <summary>
        /// This object reports no size of its own. Minimum sizes for headers and cells come from
        /// GetResolvedMinimumSize.
        /// </summary>
        Size ILayoutItem.MinimumSize
        {
            get
            {
                return Size.Empty;
            }
        }

        Size ILayoutItem.PreferredSize
        {
            get
            {
                return Size.Empty;
            }
        }

        #endregion //ILayoutItem Members

        #region IGridBagConstraint Members

        /// <summary>
        /// Fixed values: centred and filled both ways for every column.
        /// </summary>
        AnchorType IGridBagConstraint.Anchor
        {
            get
            {
                return AnchorType.Center;
            }
        }

        FillType IGridBagConstraint.Fill
        {
            get
            {
                return FillType.Both;
            }
        }

        /// <summary>
        /// This always reports zero insets to the grid-bag layout, whatever CellInsets and
        /// LabelInsets hold. Those are read through other paths.
        /// </summary>
        Insets IGridBagConstraint.Insets
        {
            get
            {
                return emptyInsets;
            }

        }

        /// <summary>
        /// The grid-bag constraints expose the raw properties, not the resolved ones. An unset
        /// origin reads -1 and an unset span reads 2.
        /// </summary>
        int IGridBagConstraint.OriginX
        {
            get
            {
                return this.OriginX;
            }
        }

        int IGridBagConstraint.OriginY
        {
            get
            {
                return this.OriginY;
            }
        }

        int IGridBagConstraint.SpanX
        {
            get
            {
                return this.SpanX;
            }
        }

        int IGridBagConstraint.SpanY
        {
            get
            {
                return this.SpanY;
            }
        }

        float IGridBagConstraint.WeightX
        {
            get
            {
                return this.WeightX;
            }
        }

        float IGridBagConstraint.WeightY
        {
            get
            {
                return this.WeightY;
            }
        }
        #endregion // IGridBagConstraint Members
	}
}
