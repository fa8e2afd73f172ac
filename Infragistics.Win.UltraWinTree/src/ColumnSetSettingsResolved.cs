/*
 * Works out the effective layout settings for a single column set. Each value is taken from the
 * column set first, then from the tree-wide column settings, and finally from a fixed fallback. A
 * null ColumnSettings is treated as if every setting were Default. When ColumnSettings is in
 * design mode, moving and span sizing are locked. LabelPosition builds on LabelStyle through
 * HeadersInSeparateArea, so the resolved style can override the resolved position.
 */
using Infragistics.Win.Layout;

namespace Infragistics.Win.UltraWinTree
{
    /// <summary>
    /// Helper class for accessing resolved values for the settings of a column set.
    /// </summary>
    internal class ColumnSetSettingsResolved
    {
        /// <summary>
        /// This is the column set whose own values take priority. Most resolvers dereference it
        /// directly, so they need it to be non-null. Only NodeTextColumn checks it for null.
        /// </summary>
        private UltraTreeColumnSet columnSet = null;

        /// <summary>
        /// Constructor(Column Set)
        /// </summary>
        /// <param name="columnSet"></param>
        internal ColumnSetSettingsResolved(UltraTreeColumnSet columnSet)
        {
            this.columnSet = columnSet;
        }

        /// <summary>
        /// The ColumnSet object that this helper class resolves properties for.
        /// </summary>
        internal UltraTreeColumnSet ColumnSet
        {
            get
            {
                return this.columnSet;
            }
        }

        /// <summary>
        /// The configured ColumnSettings object from the UltraTree, which represents the global node column settings.
        /// </summary>
        internal UltraTreeColumnSettings ColumnSettings
        {
            get
            {
                // These are the second-tier values. If this returns null, the resolvers treat each
                // value as Default and fall through to their fixed fallback.
                return this.columnSet.ColumnSettings;
            }
        }

        /// <summary>
        /// Resolved LabelStyle
        /// </summary>
        internal NodeLayoutLabelStyle LabelStyle
        {
            get
            {
                NodeLayoutLabelStyle columnSetValue = columnSet.LabelStyle;
                NodeLayoutLabelStyle settingsValue = (this.ColumnSettings == null ? NodeLayoutLabelStyle.Default : this.ColumnSettings.LabelStyle);

                // The column set's value wins over the tree settings. For example, if the column
                // set is Default and the settings say Together, the result is Together. If both
                // are Default, the result is Separate.
                if (columnSetValue != NodeLayoutLabelStyle.Default)
                    return columnSetValue;
                if (settingsValue != NodeLayoutLabelStyle.Default)
                    return settingsValue;

                return NodeLayoutLabelStyle.Separate;
            }
        }

        /// <summary>
        /// Resolved LabelPosition
        /// </summary>
        internal NodeLayoutLabelPosition LabelPosition
        {
            get
            {
                // This is read first because the separate-area rule below is applied after the
                // normal column-set, settings and fallback chain.
                bool inSeparateArea = this.HeadersInSeparateArea;

                NodeLayoutLabelPosition columnSetValue = columnSet.LabelPosition;
                NodeLayoutLabelPosition settingsValue = (this.ColumnSettings == null ? NodeLayoutLabelPosition.Default : this.ColumnSettings.LabelPosition);
                NodeLayoutLabelPosition resolvedValue = NodeLayoutLabelPosition.Default;

                if (columnSetValue != NodeLayoutLabelPosition.Default)
                    resolvedValue = columnSetValue;
                else if (settingsValue != NodeLayoutLabelPosition.Default)
                    resolvedValue = settingsValue;
                else
                    // we have to pick something, so top is our arbitrary default
                    resolvedValue = NodeLayoutLabelPosition.Top;

                // headers must be top or none when in separate area.
                if (inSeparateArea && resolvedValue != NodeLayoutLabelPosition.None)
                {
                    // For example, if the style resolves to Separate and the position resolves to
                    // Left, the position is forced to Top. A resolved None stays None, so headers
                    // can still be hidden in the separate area.
                    resolvedValue = NodeLayoutLabelPosition.Top;
                }

                if (resolvedValue != NodeLayoutLabelPosition.Default)
                    return resolvedValue;

                return NodeLayoutLabelPosition.Top;
            }
        }

        /// <summary>
        /// True if the column headers are to be shown in their own separate area.
        /// </summary>
        internal bool HeadersInSeparateArea
        {
            get
            {
                // Only an explicit or default-resolved Separate style counts here. A Default style
                // at both levels resolves to Separate, so headers go to the separate area unless
                // some level sets another style.
                return this.LabelStyle == NodeLayoutLabelStyle.Separate;
            }
        }

        /// <summary>
        /// Resolved AllowColMoving
        /// </summary>
        internal GridBagLayoutAllowMoving AllowColMoving
        {
            get
            {
                // Design mode is checked before any configured value, so it returns Locked even
                // when the column set explicitly allows moving.
                if (this.ColumnSettings != null && this.ColumnSettings.DesignMode)
                    return GridBagLayoutAllowMoving.Locked;

                GridBagLayoutAllowMoving columnSetValue = columnSet.AllowColMoving;
                GridBagLayoutAllowMoving settingsValue = (this.ColumnSettings == null ? GridBagLayoutAllowMoving.Default : this.ColumnSettings.AllowColMoving);

                if (columnSetValue != GridBagLayoutAllowMoving.Default)
                    return columnSetValue;
                if (settingsValue != GridBagLayoutAllowMoving.Default)
                    return settingsValue;

                // If neither level sets a value, moving is allowed with the AroundPairs behaviour.
                return GridBagLayoutAllowMoving.AroundPairs;
            }
        }

        /// <summary>
        /// Resolved AllowCellSpanSizing
        /// </summary>
        internal GridBagLayoutAllowSpanSizing AllowCellSpanSizing
        {
            get
            {
                // As with AllowColMoving, design mode takes priority and locks cell span sizing
                // whatever the column set says.
                if (this.ColumnSettings != null && this.ColumnSettings.DesignMode)
                    return GridBagLayoutAllowSpanSizing.Locked;

                GridBagLayoutAllowSpanSizing columnSetValue = columnSet.AllowCellSpanSizing;
                GridBagLayoutAllowSpanSizing settingsValue = (this.ColumnSettings == null ? GridBagLayoutAllowSpanSizing.Default : this.ColumnSettings.AllowCellSpanSizing);

                if (columnSetValue != GridBagLayoutAllowSpanSizing.Default)
                    return columnSetValue;
                if (settingsValue != GridBagLayoutAllowSpanSizing.Default)
                    return settingsValue;

                // If neither level sets a value, cell span sizing falls back to FreeForm.
                return GridBagLayoutAllowSpanSizing.FreeForm;
            }
        }

        /// <summary>
        /// Resolved AllowLabelSpanSizing
        /// </summary>
        internal GridBagLayoutAllowSpanSizing AllowLabelSpanSizing
        {
            get
            {
                // Label span sizing is locked in design mode in the same way, ahead of the column
                // set and settings values.
                if (this.ColumnSettings != null && this.ColumnSettings.DesignMode)
                    return GridBagLayoutAllowSpanSizing.Locked;

                GridBagLayoutAllowSpanSizing columnSetValue = columnSet.AllowLabelSpanSizing;
                GridBagLayoutAllowSpanSizing settingsValue = (this.ColumnSettings == null ? GridBagLayoutAllowSpanSizing.Default : this.ColumnSettings.AllowLabelSpanSizing);

                if (columnSetValue != GridBagLayoutAllowSpanSizing.Default)
                    return columnSetValue;
                if (settingsValue != GridBagLayoutAllowSpanSizing.Default)
                    return settingsValue;

                return GridBagLayoutAllowSpanSizing.FreeForm;
            }
        }

        /// <summary>
        /// Resolved NodeTextColumn
        /// </summary>
        internal UltraTreeNodeColumn NodeTextColumn
        {
            get
            {
                // The result is null when there is no column set, or when no text column is set
                // and the Columns collection is empty. An explicitly set text column wins over the
                // first column.
                if (this.ColumnSet == null)
                    return null;

                if (this.ColumnSet.NodeTextColumn != null)
                    return this.ColumnSet.NodeTextColumn;

                if (this.ColumnSet.Columns.Count == 0)
                    return null;

                // With no explicit text column, the first column in the collection serves as the
                // node text column, so reordering Columns changes the result.
                return this.ColumnSet.Columns[0];
            }
        }
    }
}
