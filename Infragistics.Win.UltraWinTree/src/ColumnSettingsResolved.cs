/*
 * Resolves the effective display, sizing, editing and appearance settings of one tree column by
 * walking a fixed chain of sources: the column itself or its layout info, its column set, the
 * control-wide column settings, and finally built-in defaults. Most properties read every level up
 * front, using a neutral value when the column set or control settings are missing, and return the
 * first value that is not that level's Default marker. The size properties combine layout
 * preferences, header metrics, insets and auto-fit widths, and PreferredCellSize and
 * PreferredLabelSize share GetSynchronizedColumnWidth when the label sits above or below the cell.
 * The appearance methods fill an AppearanceData by reference, merging layers from most to least
 * specific while requestedProps shrinks, and end with the ultimate-default methods. The edit
 * checks lay cell and node AllowEdit overrides over the resolved column chain.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

using Infragistics.Shared;
using Infragistics.Win;
using Infragistics.Win.Layout;

namespace Infragistics.Win.UltraWinTree
{
	#region ColumnSettingsResolved Class
	/// <summary>
	/// This class is used to get the resolved values for a column
	/// at runtime. 
	/// </summary>
	internal class ColumnSettingsResolved
	{
		#region Constants

		/// <summary>
		/// Last-resort values used only by the ultimate-default appearance methods, which apply
		/// them to properties that are still requested and still unset after every layer has been
		/// merged.
		/// </summary>
		private const HAlign defaultColumnHeaderTextHAlign = HAlign.Center;
		private const VAlign defaultColumnHeaderTextVAlign = VAlign.Middle;
		private const HAlign defaultImageHAlign = HAlign.Left;
		private const VAlign defaultImageVAlign = VAlign.Middle;		
		private const TextTrimming defaultTextTrimming = TextTrimming.EllipsisCharacter;
        private const SortType defaultSortType = SortType.Ascending;
		private const VAlign defaultCellTextVAlign = VAlign.Top;
		/// <summary>
		/// Fallback widths used by the size properties when the layout info gives a width of zero;
		/// defaultHeaderWidth applies only when header text wraps.
		/// </summary>
		internal const int defaultCellWidth = 100;
		internal const int defaultHeaderWidth = 100;

		#endregion Constants

		#region Member Vars

		/// <summary>
		/// The column being resolved; it is set once by the constructor, and every property reaches
		/// the column set, the control and the layout info through it.
		/// </summary>
		private UltraTreeNodeColumn column = null;

		/// <summary>
		/// Default colours used when no appearance layer supplies a back or fore colour for a cell
		/// or a column header.
		/// </summary>
		private static readonly Color defaultColumnHeaderBackColor = SystemColors.Control;
		private static readonly Color defaultColumnHeaderForeColor = SystemColors.WindowText;
		private static readonly Color defaultCellBackColor = SystemColors.Window;
		private static readonly Color defaultCellForeColor = SystemColors.WindowText;
		/// <summary>
		/// Cursor applied to cells by the ultimate defaults, but only while the cell is not in edit
		/// mode.
		/// </summary>
		static private readonly Cursor defaultCursor = Cursors.Default;

		// The appearance properties that are taken from the node appearances.
		// The image related properties are handled as a group.
		private static readonly AppearancePropFlags[] nodeAppearanceProps = new AppearancePropFlags[]
		{
			AppearancePropFlags.BackColor,
			AppearancePropFlags.BackColor2,
			AppearancePropFlags.BackColorAlpha,
			AppearancePropFlags.BackColorDisabled,
			AppearancePropFlags.BackColorDisabled2,
			AppearancePropFlags.BackGradientAlignment,
			AppearancePropFlags.BackGradientStyle,
			AppearancePropFlags.BackHatchStyle,
			AppearancePropFlags.ForeColor,
			AppearancePropFlags.ForeColorDisabled,
			AppearancePropFlags.ForegroundAlpha,
			AppearancePropFlags.Image |
			AppearancePropFlags.ImageBackground |
			AppearancePropFlags.ImageBackgroundDisabled |
			AppearancePropFlags.ImageBackgroundOrigin |
			AppearancePropFlags.ImageBackgroundStretchMargins |
			AppearancePropFlags.ImageBackgroundStyle
		};

		#endregion Member Vars

		#region Constructors

		/// <summary>
		/// The column is not checked here; every member dereferences it, so a null column fails on
		/// first use.
		/// </summary>
		internal ColumnSettingsResolved( UltraTreeNodeColumn column )
		{
			this.column = column;
		}

		#endregion Constructors

		#region Private Properties

		internal UltraTreeColumnSet ColumnSet
		{
			get
			{
				return this.column.ColumnSet;
			}
		}

		internal UltraTreeColumnSettings ColumnSettings
		{
			get 
			{ 
				// A column that is not attached to a control has no control-wide settings, so the
				// top of each resolution chain becomes null and callers substitute their built-in
				// fallback.
				if ( this.column.Control == null )
					return null;
				
				return this.column.Control.ColumnSettings; 
			}
		}

        internal UltraTree Control
        {
            get { return this.column.Control; }
        }

		#endregion Private Properties

		#region Internal Properties

		#region AllowCellSizing

		/// <summary>
		/// Layout info, then column set, then control settings; the first value other than None
		/// wins. Example: layout None and column set Horizontal gives Horizontal whatever the
		/// settings hold. If all three are None the result is None, so cells cannot be resized by
		/// default.
		/// </summary>
		internal LayoutSizing AllowCellSizing
		{
			get
			{
				LayoutSizing staticValue		= this.column.LayoutInfo.AllowCellSizing;
				LayoutSizing columnSetValue = this.ColumnSet != null		 ? this.ColumnSet.AllowCellSizing			 : LayoutSizing.None;						
				LayoutSizing columnSettingsValue = this.ColumnSettings != null  ? this.ColumnSettings.AllowCellSizing	: LayoutSizing.None;
		
				if ( LayoutSizing.None != staticValue )
					return staticValue;
				else if ( LayoutSizing.None != columnSetValue )
					return columnSetValue;
				else if ( LayoutSizing.None != columnSettingsValue )
					return columnSettingsValue;
				else
					return LayoutSizing.None;				
			}
		}

		#endregion AllowCellSizing

		#region AllowLabelSizing

		/// <summary>
		/// Same chain as AllowCellSizing, but when all three levels are None the result is
		/// Horizontal, so by default a label can be widened but not made taller.
		/// </summary>
		internal LayoutSizing AllowLabelSizing
		{
			get
			{
				LayoutSizing staticValue		= this.column.LayoutInfo.AllowLabelSizing;
				LayoutSizing columnSetValue		= this.ColumnSet != null		 ? this.ColumnSet.AllowLabelSizing			 : LayoutSizing.None;						
				LayoutSizing columnSettingsValue		= this.ColumnSettings != null  ? this.ColumnSettings.AllowLabelSizing	: LayoutSizing.None;
		
				if ( LayoutSizing.None != staticValue )
					return staticValue;
				else if ( LayoutSizing.None != columnSetValue )
					return columnSetValue;
				else if ( LayoutSizing.None != columnSettingsValue )
					return columnSettingsValue;
				else
					return LayoutSizing.Horizontal;				
			}
		}

		#endregion AllowLabelSizing

		#region CanResizeHeaderVertical

		/// <summary>
		/// True only for Both or Vertical; with every level None this is false, because
		/// AllowLabelSizing then resolves to Horizontal.
		/// </summary>
		internal bool CanResizeHeaderVertical
		{
			get
			{
				LayoutSizing labelSizing = this.AllowLabelSizing;

				return ( LayoutSizing.Both == labelSizing || LayoutSizing.Vertical == labelSizing );				
			}
		}

		#endregion CanResizeHeaderVertical

		#region CanResizeHeaderHorizontal

		internal bool CanResizeHeaderHorizontal
		{
			get
			{
				LayoutSizing labelSizing = this.AllowLabelSizing;

				return ( LayoutSizing.Both == labelSizing || LayoutSizing.Horizontal == labelSizing );				
			}
		}

		#endregion CanResizeHeaderHorizontal

		#region CanSpanResizeHeaderHorizontal

		/// <summary>
		/// Span-resize flags come from AllowLabelSpanSizing, which has no column-level value; its
		/// final fallback AllowSpanSizing matches neither HorzOnly, VertOnly nor HorzVert, so with
		/// all levels at default both span-resize checks are false.
		/// </summary>
		internal bool CanSpanResizeHeaderHorizontal
		{
			get
			{
				GridBagLayoutAllowSpanSizing allowSizing = this.AllowLabelSpanSizing;

				return ( GridBagLayoutAllowSpanSizing.HorzOnly == allowSizing || GridBagLayoutAllowSpanSizing.HorzVert == allowSizing );				
			}
		}

		#endregion CanSpanResizeHeaderHorizontal

		#region CanSpanResizeHeaderVertical

		internal bool CanSpanResizeHeaderVertical
		{
			get
			{
				GridBagLayoutAllowSpanSizing allowSizing = this.AllowLabelSpanSizing;

				return ( GridBagLayoutAllowSpanSizing.VertOnly == allowSizing || GridBagLayoutAllowSpanSizing.HorzVert == allowSizing );				
			}
		}

		#endregion CanSpanResizeHeaderVertical

		#region CanResizeCellHorizontal

		/// <summary>
		/// True for Both or Horizontal; with every level None, AllowCellSizing is None and this is
		/// false.
		/// </summary>
		internal bool CanResizeCellHorizontal
		{
			get
			{
				LayoutSizing cellSizing = this.AllowCellSizing;

				return ( LayoutSizing.Both == cellSizing || LayoutSizing.Horizontal == cellSizing );				
			}
		}

		#endregion CanResizeCellHorizontal

		#region CanResizeCellVertical

		internal bool CanResizeCellVertical
		{
			get
			{
				LayoutSizing cellSizing = this.AllowCellSizing;

				return ( LayoutSizing.Both == cellSizing || LayoutSizing.Vertical == cellSizing );				
			}
		}

		#endregion CanResizeCellVertical

		#region CanSpanResizeCellHorizontal

		/// <summary>
		/// Both cell span checks accept HorzVert; the horizontal one also accepts HorzOnly and the
		/// vertical one VertOnly.
		/// </summary>
		internal bool CanSpanResizeCellHorizontal
		{
			get
			{
				GridBagLayoutAllowSpanSizing allowSizing = this.AllowCellSpanSizing;

				return ( GridBagLayoutAllowSpanSizing.HorzOnly == allowSizing || GridBagLayoutAllowSpanSizing.HorzVert == allowSizing );				
			}
		}

		#endregion CanSpanResizeCellHorizontal

		#region CanSpanResizeCellVertical

		internal bool CanSpanResizeCellVertical
		{
			get
			{
				GridBagLayoutAllowSpanSizing allowSizing = this.AllowCellSpanSizing;

				return ( GridBagLayoutAllowSpanSizing.VertOnly == allowSizing || GridBagLayoutAllowSpanSizing.HorzVert == allowSizing );				
			}
		}

		#endregion CanSpanResizeCellVertical

		#region AllowMoving

		/// <summary>
		/// A missing column set or settings counts as Allow, so it never blocks moving. Disallow at
		/// any level reached gives false, Allow defers to the next level, and any other value ends
		/// the search with true. Example: column Allow, column set Disallow gives false regardless
		/// of the control settings.
		/// </summary>
		internal bool AllowMoving
		{
			get
			{
				GridBagLayoutAllowMoving staticAllowMoving = this.column.AllowMoving;
				GridBagLayoutAllowMoving columnSetAllowMoving = this.ColumnSet != null ? this.ColumnSet.AllowColMoving : GridBagLayoutAllowMoving.Allow;
				GridBagLayoutAllowMoving columnSettingsAllowMoving = this.ColumnSettings != null ? this.ColumnSettings.AllowColMoving : GridBagLayoutAllowMoving.Allow;

				switch ( staticAllowMoving)
				{
					case GridBagLayoutAllowMoving.Disallow:
						return false;

					case GridBagLayoutAllowMoving.Allow:
					{
						switch ( columnSetAllowMoving  )
						{
							case GridBagLayoutAllowMoving.Disallow:
								return false;

							case GridBagLayoutAllowMoving.Allow:
							{
								switch ( columnSettingsAllowMoving )
								{
									case GridBagLayoutAllowMoving.Disallow:
										return false;
									
									case GridBagLayoutAllowMoving.Allow:
										return true;							   
								}

								return true;
							}							
						}
						return true;
					}

				}
				return true;
			}			
		}

		#endregion AllowMoving

		#region AllowSorting

		/// <summary>
		/// The first level that is not Default decides: False gives false and True gives true. When
		/// all three levels are Default the column is sortable.
		/// </summary>
		internal bool AllowSorting
		{
			get
			{
				DefaultableBoolean staticAllowSorting = this.column.AllowSorting;
				DefaultableBoolean columnSetAllowSorting = this.ColumnSet != null ? this.ColumnSet.AllowSorting : DefaultableBoolean.Default;
				DefaultableBoolean columnSettingsAllowSorting = this.ColumnSettings != null ? this.ColumnSettings.AllowSorting : DefaultableBoolean.Default;

				switch ( staticAllowSorting)
				{
					case DefaultableBoolean.False:
						return false;

					case DefaultableBoolean.Default:
					{
						switch ( columnSetAllowSorting  )
						{
							case DefaultableBoolean.False:
								return false;

							case DefaultableBoolean.Default:
							{
								switch ( columnSettingsAllowSorting )
								{
									case DefaultableBoolean.False:
										return false;

									case DefaultableBoolean.Default:
									case DefaultableBoolean.True:
										return true;
								}

								return true;
							}							
						}

						return true;
					}

				}
				return true;
			}			
		}

		#endregion AllowSorting

		#region CanShowExpansionIndicator

		internal bool CanShowExpansionIndicator
		{
			get
			{
				// A column left at Default shows an expansion indicator only when its DataType is
				// string; True or any other value shows it for every type.
				switch(this.column.CanShowExpansionIndicator)
				{
					case DefaultableBoolean.False:
						return false;
					case DefaultableBoolean.Default:
						return this.column.DataType == typeof(string) ? true : false;
					default:
						return true;
				}
			}
		}

		#endregion CanShowExpansionIndicator

		#region CellWrapText

		/// <summary>
		/// The first non-Default level decides, as with AllowSorting, but when all three levels are
		/// Default the result is false, so cell text does not wrap unless some level asks for it.
		/// </summary>
		internal bool CellWrapText
		{
			get
			{
				DefaultableBoolean columnValue		= this.column.CellWrapText;
				DefaultableBoolean columnSetValue = this.ColumnSet != null ? this.ColumnSet.CellWrapText : DefaultableBoolean.Default;						
				DefaultableBoolean columnSettingsValue = this.ColumnSettings != null ? this.ColumnSettings.CellWrapText: DefaultableBoolean.Default;

				switch ( columnValue )
				{
					case DefaultableBoolean.False:
						return false;

					case DefaultableBoolean.Default:
					{
						switch ( columnSetValue  )
						{
							case DefaultableBoolean.False:
								return false;

							case DefaultableBoolean.Default:
							{
								switch ( columnSettingsValue )
								{
									case DefaultableBoolean.False:
										return false;

									case DefaultableBoolean.Default:
										return false;
								}

								// all DefaultableBoolean.False returns false
								// all DefaultableBoolean.True returns true
								// anything else is true
								return true;
							}							
						}

						// all static DefaultableBoolean.False returns false
						// all mixed with DefaultableBoolean.True returns true
						// all DefaultableBoolean.True returns true
						return true;
					}

				}
				return true;
			}
		}

		#endregion CellWrapText

		#region LabelVisible

		internal bool LabelVisible
		{
			get
			{
				// The label is hidden only when the resolved label position is None; the position
				// is read through the column's own resolved settings.
				return this.column.SettingsResolved.LabelPosition != NodeLayoutLabelPosition.None;				
			}
		}

		#endregion LabelVisible

		#region CellVisible

		internal bool CellVisible
		{
			get
			{
				// Cells are hidden only for LabelOnly; every other position, None included, keeps
				// the cell visible.
				return this.column.SettingsResolved.LabelPosition != NodeLayoutLabelPosition.LabelOnly;				
			}
		}

		#endregion CellVisible

		#region HeaderWrapText

		internal bool HeaderWrapText
		{
			get
			{
				// Only the control-wide settings are consulted: the column and column set have no
				// say here. A missing settings object or Default gives false, False gives false,
				// and any other value gives true.
				if ( this.ColumnSettings != null &&
					 this.ColumnSettings.ColumnHeaderWrapText != DefaultableBoolean.Default )
				{
					if ( this.ColumnSettings.ColumnHeaderWrapText != DefaultableBoolean.False )
						return true;
					else
						return false;
				}

				return false;				
			}
		}

		#endregion HeaderWrapText

		#region Editor

		internal EmbeddableEditorBase Editor
		{
			get
			{
				// An editor set directly on the column wins, then the editor offered by the
				// column's EditorControl when that control implements IProvidesEmbeddableEditor,
				// then the editor manager of the control settings. Without control settings and
				// without either source the result is null.
				EmbeddableEditorBase editor = this.column.Editor;
				IProvidesEmbeddableEditor provider = this.column.EditorControl as IProvidesEmbeddableEditor;

				EmbeddableEditorBase resolvedEditor = editor == null ? ( provider == null ? null : provider.Editor ) : editor;

				if ( resolvedEditor != null )
					return resolvedEditor;

				return ColumnSettings == null ? null : this.ColumnSettings.EditorManager.GetEditor( this.column );
			}
		}

		#endregion Editor

		#region Format

		internal string Format
		{
			get
			{
				return this.column.Format;				
			}
		}

		#endregion Format
	
		#region FormatProvider

		internal System.IFormatProvider FormatProvider
		{
			get
			{
				return this.column.FormatProvider;
			}
		}

		#endregion FormatProvider

		#region NullText

		internal string NullText
		{
			get
			{
				// Null and empty strings are both skipped, so a level only takes effect with at
				// least one character. Example: column empty, column set "(none)" gives "(none)".
				// When no level has text the result is an empty string, never null.
				string columnValue = this.column.NullText;
				string columnSetValue = this.ColumnSet != null ? this.ColumnSet.NullText : string.Empty;						
				string columnSettingsValue = this.ColumnSettings != null ? this.ColumnSettings.NullText: string.Empty;

				if ( columnValue != null && columnValue.Length > 0 )
					return columnValue;
				else if ( columnSetValue != null && columnSetValue.Length > 0 )
					return columnSetValue;
				else if ( columnSettingsValue != null && columnSettingsValue.Length > 0 )
					return columnSettingsValue;
				else
					return string.Empty;
			}
		}

		#endregion NullText
				
		#region ShowSortIndicators

		internal bool ShowSortIndicators
		{
			get
			{
				// A resolved SortType of None turns indicators off before the DefaultableBoolean
				// chain is consulted.
				if ( this.SortType == SortType.None )
					return false;

				DefaultableBoolean columnValue		= this.column.ShowSortIndicators;
				DefaultableBoolean columnSetValue = this.ColumnSet != null ? this.ColumnSet.ShowSortIndicators : DefaultableBoolean.Default;						
				DefaultableBoolean columnSettingsValue = this.ColumnSettings != null ? this.ColumnSettings.ShowSortIndicators: DefaultableBoolean.Default;

				// The first non-Default level decides; when all levels are Default the indicators
				// are shown.
				switch ( columnValue )
				{
					case DefaultableBoolean.False:
						return false;

					case DefaultableBoolean.Default:
					{
						switch ( columnSetValue  )
						{
							case DefaultableBoolean.False:
								return false;

							case DefaultableBoolean.Default:
							{
								switch ( columnSettingsValue )
								{
									case DefaultableBoolean.False:
										return false;

									case DefaultableBoolean.Default:
									case DefaultableBoolean.True:
										return true;
								}

								// all DefaultableBoolean.False returns false
								// all DefaultableBoolean.True returns true
								// anything else is true
								return true;
							}							
						}

						// all static DefaultableBoolean.False returns false
						// all mixed with DefaultableBoolean.True returns true
						// all DefaultableBoolean.True returns true
						return true;
					}

				}
				return true;
			}			
		}

		#endregion ShowSortIndicators

		#region SortType

		internal SortType SortType
		{
			get
			{
				// Default resolves to Ascending; None and any other explicit value pass through,
				// and None is what makes ShowSortIndicators return false.
				SortType val = this.column.SortType;

				if ( val != SortType.Default )
					return val;

				return SortType.Ascending;
			}
		}

		#endregion SortType

		#region Visible

		public bool Visible
		{
			get
			{
				// A chaptered column is never reported visible, whatever its own Visible value
				// says; VisibleIndex relies on this to return -1.
				if ( column.IsChaptered )
					return false;

				return column.Visible;
			}
		}

		#endregion Visible

		#region LabelPosition

		internal NodeLayoutLabelPosition LabelPosition
		{
			get
			{
				// Layout info first; when it is Default the column set's resolved position is
				// used, and only a column with no column set falls back to Top.
				NodeLayoutLabelPosition val = this.column.LayoutInfo.LabelPosition;

				if ( val != NodeLayoutLabelPosition.Default )
					return val;

				if ( this.ColumnSet != null )
					return this.ColumnSet.SettingsResolved.LabelPosition;

				return NodeLayoutLabelPosition.Top;
			}
		}

		#endregion LabelPosition

		#region LabelDeterminesWidth

		/// <summary>
		/// With the label above or below the cell, label and cell widths are tied together through
		/// GetSynchronizedColumnWidth; Left, Right, None and other positions leave them
		/// independent.
		/// </summary>
		internal bool LabelDeterminesWidth
		{
			get
			{
				NodeLayoutLabelPosition labelPosition = this.LabelPosition;

				return ( NodeLayoutLabelPosition.Top == labelPosition || NodeLayoutLabelPosition.Bottom == labelPosition );
			}
		}

		#endregion LabelDeterminesWidth

		#region Text

		internal string Text
		{
			get
			{
				// Caption falls back to the column key when the text is empty, and to an empty
				// string when the key is null too.
				string text = this.column.Text;
				
				if(text.Length > 0)
					return text;

				string key = this.column.Key;
				if(key == null)
					return string.Empty;

				return key;
			}
		}

		#endregion Text

		#region PreferredCellSize
		internal Size PreferredCellSize
		{
			get
			{
				// cellSize.Width is used only when the label does not set the width; otherwise the
				// width comes from the shared header-based width plus the label's left and right
				// insets.
				Size cellSize					= this.column.LayoutInfo.PreferredCellSize;

				Size headerCellSize		= this.PreferredLabelSize;
				
				int width  = cellSize.Width;
				int height = cellSize.Height;

				bool imposeHeaderWidthOnCell	= this.LabelDeterminesWidth;

				if ( imposeHeaderWidthOnCell )
				{
					Insets labelInsets = this.column.LayoutInfo.LabelInsets;

					// Example: label insets of 2 and 3, no preferred label width, no wrapping and
					// a default header width of 80 give 80 + 5 = 85, unless auto-fit returns a
					// positive width, which replaces it.
					width = this.GetSynchronizedColumnWidth(labelInsets.Left + labelInsets.Right);
				}
				else if ( width == 0 )
					width = defaultCellWidth;

				// A preferred height of zero means unspecified; the measured cell text height is
				// used instead.
				if ( height == 0 )
					height = this.column.Metrics.CellMetrics.CellTextHeight;

				Size minimumCellSize = this.MinimumCellSize;
				
				// The minimum cell size is applied last, so neither the synchronized width nor the
				// preferred size can end up below it.
				width	= Math.Max( width, minimumCellSize.Width );
				height	= Math.Max( height, minimumCellSize.Height );

				return new Size( width, height );
			}
		}

		#endregion PreferredCellSize

		#region PreferredLabelSize

		internal Size PreferredLabelSize
		{
			get
			{
				UltraTreeColumnSet columnSet = this.ColumnSet;

				Size cellSize					= this.column.LayoutInfo.PreferredCellSize;
				// Read but not used in the width or height decisions below.
				bool headersInSeparateArea		= columnSet != null && columnSet.SettingsResolved.HeadersInSeparateArea;

				Size headerLabelSize	= this.column.LayoutInfo.PreferredLabelSize;

				bool wrapHeaderText				=  this.HeaderWrapText;
				bool imposeCellWidthOnLabel		=  this.LabelDeterminesWidth;

				int width  = headerLabelSize.Width;
				int height = headerLabelSize.Height;
			
				Size defaultHeaderSize = this.column.Metrics.HeaderMetrics.DefaultHeaderSize;

				// When the label sets the column width, the header-based width plus the cell's
				// insets is used, mirroring PreferredCellSize, which adds the label's insets
				// instead.
				if ( imposeCellWidthOnLabel )
				{
					Insets cellInsets = this.column.LayoutInfo.CellInsets;

					width = GetSynchronizedColumnWidth(cellInsets.Left + cellInsets.Right);
				}
				
				// A width of zero means unspecified: wrapping headers start from
				// defaultHeaderWidth (100) and others from the measured default header width.
				if ( width == 0 )
					width = wrapHeaderText ? defaultHeaderWidth : defaultHeaderSize.Width; 

				// When header text wraps, GetHeaderSize measures the header at the chosen width
				// and may change the width as well as the height; without wrapping only the
				// default header height is taken.
				if ( height == 0)
				{
					if ( wrapHeaderText )
					{
						Size headerSize	= this.column.Metrics.HeaderMetrics.GetHeaderSize( width);
						width			= headerSize.Width;
						height			= headerSize.Height;
					}
					else
						height	= defaultHeaderSize.Height;			
				}

				// Auto-fit only overrides the width when the label does not set the width itself,
				// since the synchronized path already applies auto-fit; a result of zero or less
				// keeps the computed width.
				if ( !imposeCellWidthOnLabel &&
					 null != columnSet &&
					 columnSet.ColumnSettings != null && columnSet.ColumnSettings.SettingsResolved.AutoFitColumns )
				{
					int newWidth = columnSet.LayoutManager.GetColumnAutoFitWidth( this.column, true );
					width = newWidth > 0 ? newWidth : width;
				}
				
				// Example: a synchronized width of 40 with a minimum cell width of 50 and a
				// minimum label width of 30 becomes 50, the larger of the two minima.
				if ( imposeCellWidthOnLabel )
					width		= Math.Max( width, this.MinimumWidth );

				return new Size( width, height );
			}
		}


		/// <summary>
		/// Base width shared by cell and label: the label's preferred width, or a default when it
		/// is zero, plus the insets passed by the caller. Example: label width 0, no wrapping,
		/// default header width 80, insets 4 give 84. With auto-fit on and a positive auto-fit
		/// width such as 120, that width replaces the total and the insets are not added.
		/// </summary>
		internal int GetSynchronizedColumnWidth(int additionalInsetsWidth)
		{
			int width;
			bool wrapHeaderText				=  this.HeaderWrapText;
			UltraTreeColumnSet columnSet = this.ColumnSet;

			Size cellSize					= this.column.LayoutInfo.PreferredCellSize;

			Size headerLabelSize					= this.column.LayoutInfo.PreferredLabelSize;

			Size defaultHeaderSize = this.column.Metrics.HeaderMetrics.DefaultHeaderSize;

			width  = headerLabelSize.Width;

			if ( width == 0 )
				width = wrapHeaderText ? defaultHeaderWidth : defaultHeaderSize.Width; 
			
			width += additionalInsetsWidth;

			// Auto-fit is read from the column set's own ColumnSettings, not from the
			// control-level ColumnSettings property, so a column without a column set never
			// auto-fits here.
			if ( null != columnSet &&
				columnSet.ColumnSettings != null && columnSet.ColumnSettings.SettingsResolved.AutoFitColumns )
			{
				int newWidth = columnSet.LayoutManager.GetColumnAutoFitWidth( this.column, true );
				width = newWidth > 0 ? newWidth : width;
			}
			return width;
		}

		#endregion PreferredLabelSize

		#region Sizing Information

		#region MinimumCellSize
		internal Size MinimumCellSize
		{
			get
			{
				// A minimum width of zero or less falls back to the header metrics'
				// minimumColumnWidth constant; a height of zero or less falls back to the measured
				// cell text height.
				Size sizeMin = this.column.LayoutInfo.MinimumCellSize;

				int width = sizeMin.Width > 0 ? sizeMin.Width : Infragistics.Win.UltraWinTree.HeaderMetrics.minimumColumnWidth;
				int height = sizeMin.Height;

				if ( height <= 0 )
					height = this.column.Metrics.CellMetrics.CellTextHeight;

				return new Size( width, height );				
			}
		}

        #endregion MinimumCellSize

		#region MinimumLabelSize
		internal Size MinimumLabelSize
		{
			get
			{
				// Same rule as MinimumCellSize, except that a missing height falls back to the
				// default header height rather than the cell text height.
				Size sizeMin = this.column.LayoutInfo.MinimumLabelSize;

				int width = sizeMin.Width > 0 ? sizeMin.Width : Infragistics.Win.UltraWinTree.HeaderMetrics.minimumColumnWidth;
				int height = sizeMin.Height;

				if ( height <= 0 )
					height = this.column.Metrics.HeaderMetrics.DefaultHeaderSize.Height;

				return new Size( width, height );				
			}
		}

        #endregion MinimumLabelSize

		#region MinimumWidth
		/// <summary>
		/// The larger of the cell and label minimum widths; PreferredLabelSize clamps to it when
		/// the label and cell share a width.
		/// </summary>
		internal int MinimumWidth
		{
			get
			{
				int cellMinimumWidth	= this.MinimumCellSize.Width;
				int headerMinimumWidth	= this.MinimumLabelSize.Width;

				return Math.Max( cellMinimumWidth, headerMinimumWidth );
			}
		}

		#endregion MinimumWidth
		#endregion Sizing Information

		#region ColumnHeaderImageSize
		internal Size ColumnHeaderImageSize
		{
			get
			{
				// Size.Empty marks an unset column-set value; then the control settings are used,
				// or the shared ultimate defaults when the column is not in a control.
				Size columnSetValue			= this.ColumnSet != null		 ? this.ColumnSet.ColumnHeaderImageSize			 : Size.Empty;						
				Size columnSettingsValue	= this.ColumnSettings != null  ? this.ColumnSettings.ColumnHeaderImageSize		: ColumnSettingsUltimateDefaults.ColumnHeaderImageSize;

				if ( Size.Empty != columnSetValue )
					return columnSetValue;

				return columnSettingsValue;
			}
		}

		#endregion ColumnHeaderImageSize

		#region BorderStyleCell
		internal UIElementBorderStyle BorderStyleCell
		{
			get
			{
				// Column set, then control settings; only when the settings exist and hold Default
				// does the view style matter, since a missing settings object already gives Solid.
				UIElementBorderStyle columnSetValue		= this.ColumnSet != null		 ? this.ColumnSet.BorderStyleCell			 : UIElementBorderStyle.Default;						
				UIElementBorderStyle columnSettingsValue	= this.ColumnSettings != null  ? this.ColumnSettings.BorderStyleCell		: UIElementBorderStyle.Solid;

				// only columnSet
				if ( columnSetValue != UIElementBorderStyle.Default )
					return columnSetValue;

				// only settings
				if ( columnSettingsValue != UIElementBorderStyle.Default )
					return columnSettingsValue;

				// default - except Outlook
				UltraTree tree = this.Control;
				// The Outlook Express view style draws cells without borders; every other view
				// style gets Solid.
				if ( null != tree && tree.IsViewStyleOutlookExpress )
					return UIElementBorderStyle.None;

				return UIElementBorderStyle.Solid;
			}
		}

		#endregion BorderStyleCell

		#region BorderStyleColumnHeader
		internal UIElementBorderStyle BorderStyleColumnHeader
		{
			get
			{
				// Column set, then control settings, then RaisedSoft; a missing settings object
				// gives RaisedSoft directly.
				UIElementBorderStyle columnSetValue			= this.ColumnSet != null		 ? this.ColumnSet.BorderStyleColumnHeader			 : UIElementBorderStyle.Default;						
				UIElementBorderStyle columnSettingsValue	= this.ColumnSettings != null  ? this.ColumnSettings.BorderStyleColumnHeader		: UIElementBorderStyle.RaisedSoft;

				if ( UIElementBorderStyle.Default != columnSetValue )
					return columnSetValue;

				if ( UIElementBorderStyle.Default != columnSettingsValue )
					return columnSettingsValue;

				return UIElementBorderStyle.RaisedSoft;
			}
		}

		#endregion BorderStyleColumnHeader

		#region VisibleIndex
		internal int VisibleIndex
		{
			get
			{
				// -1 when the column has no column set or is hidden, chaptered columns included;
				// otherwise the column's position among the set's visible columns.
				if ( this.ColumnSet == null || !this.Visible )
					return -1;

				return this.ColumnSet.VisibleColumns.IndexOf( this.column );
			}
		}
		#endregion VisibleIndex
				
		#region AllowCellSpanSizing

		internal GridBagLayoutAllowSpanSizing AllowCellSpanSizing
		{
			get
			{
				// No column-level value exists: column set, then control settings, then
				// AllowSpanSizing, which the CanSpanResizeCell checks treat as neither horizontal
				// nor vertical.
				GridBagLayoutAllowSpanSizing val1 = this.ColumnSet != null ? this.ColumnSet.AllowCellSpanSizing : GridBagLayoutAllowSpanSizing.AllowSpanSizingDefault;
				GridBagLayoutAllowSpanSizing val2 = this.ColumnSettings != null ? this.ColumnSettings.AllowCellSpanSizing : GridBagLayoutAllowSpanSizing.AllowSpanSizingDefault;

				if ( GridBagLayoutAllowSpanSizing.AllowSpanSizingDefault != val1 )
					return val1;
				else if ( GridBagLayoutAllowSpanSizing.AllowSpanSizingDefault != val2 )
					return val2;
				else
					return GridBagLayoutAllowSpanSizing.AllowSpanSizing;

			}						
		}
		#endregion AllowCellSpanSizing

		#region AllowLabelSpanSizing

		internal GridBagLayoutAllowSpanSizing AllowLabelSpanSizing
		{
			get
			{
				// Same chain as AllowCellSpanSizing, applied to labels.
				GridBagLayoutAllowSpanSizing val1 = this.ColumnSet != null ? this.ColumnSet.AllowLabelSpanSizing : GridBagLayoutAllowSpanSizing.AllowSpanSizingDefault;
				GridBagLayoutAllowSpanSizing val2 = this.ColumnSettings != null ? this.ColumnSettings.AllowLabelSpanSizing : GridBagLayoutAllowSpanSizing.AllowSpanSizingDefault;

				if ( GridBagLayoutAllowSpanSizing.AllowSpanSizingDefault != val1 )
					return val1;
				else if ( GridBagLayoutAllowSpanSizing.AllowSpanSizingDefault != val2 )
					return val2;
				else
					return GridBagLayoutAllowSpanSizing.AllowSpanSizing;

			}						
		}

		#endregion AllowLabelSpanSizing
		#region HeaderStyle
		internal HeaderStyle HeaderStyle
		{
			get
			{
				// Column set, then control settings, then WindowsXPCommand; the header ultimate
				// defaults draw a gradient only when this resolves to WindowsXPCommand.
				HeaderStyle columnSetValue			= this.ColumnSet != null		 ? this.ColumnSet.HeaderStyle			 : HeaderStyle.Default;						
				HeaderStyle columnSettingsValue	= this.ColumnSettings != null  ? this.ColumnSettings.HeaderStyle		: HeaderStyle.WindowsXPCommand;

				if ( HeaderStyle.Default != columnSetValue )
					return columnSetValue;

				if ( HeaderStyle.Default != columnSettingsValue )
					return columnSettingsValue;

				return HeaderStyle.WindowsXPCommand;
			}
		}

		#endregion HeaderStyle
		#region AutoSizeMode
		internal ColumnAutoSizeMode AutoSizeMode
		{
			get
			{			
				// Column, column set, control settings; the first value other than Default wins,
				// and VisibleNodes is used when all three are Default.
				ColumnAutoSizeMode columnValue			= this.column.AutoSizeMode;
				ColumnAutoSizeMode columnSetValue		= this.ColumnSet != null ?			this.ColumnSet.ColumnAutoSizeMode		: ColumnAutoSizeMode.Default;						
				ColumnAutoSizeMode columnSettingsValue  = this.ColumnSettings != null  ?	this.ColumnSettings.ColumnAutoSizeMode	: ColumnAutoSizeMode.Default;

				if ( ColumnAutoSizeMode.Default != columnValue )
					return columnValue;
				
				if ( ColumnAutoSizeMode.Default != columnSetValue )
					return columnSetValue;

				if ( ColumnAutoSizeMode.Default != columnSettingsValue )
					return columnSettingsValue;

				return ColumnAutoSizeMode.VisibleNodes;
			}
		}

		#endregion AutoSizeMode
		#region AllowCellEdit

		/// <summary>
		/// Column-level chain used when neither the cell nor the node overrides editing. A missing
		/// settings object and an all-Default chain both give ActivateOnly, which the edit checks
		/// treat as not editable but enabled.
		/// </summary>
		private AllowCellEdit AllowCellEdit
		{
			get
			{
				AllowCellEdit columnValue		= this.column.AllowCellEdit;
				AllowCellEdit columnSetValue		= this.ColumnSet != null		 ? this.ColumnSet.AllowCellEdit			 : AllowCellEdit.Default;						
				AllowCellEdit columnSettingsValue	= this.ColumnSettings != null  ? this.ColumnSettings.AllowCellEdit		: AllowCellEdit.ActivateOnly;						

				if ( AllowCellEdit.Default != columnValue )
					return columnValue;

				if ( AllowCellEdit.Default != columnSetValue )
					return columnSetValue;

				if ( AllowCellEdit.Default != columnSettingsValue )
					return columnSettingsValue;

				return AllowCellEdit.ActivateOnly;
			}
		}
		#endregion AllowCellEdit

		#region DisplaysCellTooltips
		internal bool DisplaysCellTooltips
		{
			get
			{
				// The first level that is not Default decides, and only Show turns tooltips on.
				// Example: column Default, column set Hide gives false even if the settings say
				// Show. With every level Default the result is false.
				TipStyleCell columnValue		= this.column.TipStyleCell;
				TipStyleCell columnSetValue		= this.ColumnSet != null		 ? this.ColumnSet.TipStyleCell			 : TipStyleCell.Default;						
				TipStyleCell columnSettingsValue	= this.ColumnSettings != null  ? this.ColumnSettings.TipStyleCell		: TipStyleCell.Hide;						

				if ( TipStyleCell.Default != columnValue )
					return columnValue == TipStyleCell.Show;

				if ( TipStyleCell.Default != columnSetValue )
					return columnSetValue == TipStyleCell.Show;

				if ( TipStyleCell.Default != columnSettingsValue )
					return columnSettingsValue == TipStyleCell.Show;

                return false;
			}
		}
		#endregion DisplaysCellTooltips

		#endregion Internal Properties
 
 
		#region Public Methods
 
		#region ResolveCellAppearance

		#region ResolveActiveCellAppearance

		/// <summary>
		/// Merges active-cell appearances only when the control reports this node and data column
		/// as the active cell; otherwise appData and requestedProps are left untouched. A null
		/// dataColumn means this column.
		/// </summary>
		internal void ResolveActiveCellAppearance( UltraTreeNode node, UltraTreeNodeColumn dataColumn, ref AppearanceData appData, ref AppearancePropFlags requestedProps )
		{
			if ( node == null )
				return;

            dataColumn = dataColumn != null ? dataColumn : this.column;

			UltraTree tree = this.Control;

			// Column, then column set, then control settings, each merged only when it has set at
			// least one requested property.
			if ( tree != null &&
				 tree.IsActiveCell(node, dataColumn) )
			{
				// First, load in desired props from the individial column
				if ( this.column.HasActiveCellAppearance &&
					 this.column.ActiveCellAppearance.HavePropertiesBeenSet( requestedProps ) )
				{
					this.column.ActiveCellAppearance.MergeData( ref appData, ref requestedProps );					
				}

				// load desired props from the column set
				UltraTreeColumnSet columnSet = this.column.ColumnSet;
				if ( columnSet != null &&
					 columnSet.HasActiveCellAppearance &&
					 columnSet.ActiveCellAppearance.HavePropertiesBeenSet( requestedProps ) )
				{
					columnSet.ActiveCellAppearance.MergeData( ref appData, ref requestedProps );					
				}

				UltraTreeColumnSettings settings = this.ColumnSettings;
				if ( settings != null &&
					 settings.HasActiveCellAppearance &&
					 settings.ActiveCellAppearance.HavePropertiesBeenSet( requestedProps ) )
				{
					settings.ActiveCellAppearance.MergeData( ref appData, ref requestedProps );					
				}


			}
	 

		}

		#endregion ResolveActiveCellAppearance

		#region ResolveCellAppearance

		/// <summary>
		/// Overload for callers with no node: the per-cell, active-cell and node-appearance layers
		/// are skipped and only the column, column set, settings and ultimate defaults apply.
		/// </summary>
		internal void ResolveCellAppearance( ref AppearanceData appData, ref AppearancePropFlags requestedProps )
		{
			UltraTreeNode node = null;
			this.ResolveCellAppearance( node, ref appData, ref requestedProps );
		}
			
		/// <summary>
		/// Layers are merged from most to least specific: active cell, the cell's own appearance,
		/// state-dependent node appearances, then column, column set and settings cell appearances,
		/// then the non-state node appearances, and finally the ultimate defaults for whatever is
		/// still requested and unset.
		/// </summary>
		internal void ResolveCellAppearance( UltraTreeNode node, ref AppearanceData appData, ref AppearancePropFlags requestedProps )
		{
			// The display column may map to a different data column for the node; that data column
			// is used for the cell lookup and the active-cell checks, while the column-level
			// layers always use this column.
			UltraTreeNodeColumn dataColumn = this.column;

			if ( node != null )
			{
				// Determine the actual data column
				//
				dataColumn = node.GetDataColumnFromDisplayColumn(this.column);

				// Order of application
				// 0: Per-cell appearance, if instance
				this.ResolveActiveCellAppearance( node, dataColumn, ref appData, ref requestedProps );

				// 0: Per-cell appearance
                UltraTreeNodeCell cell = node.Cells.HasCell(dataColumn) ? node.Cells[dataColumn] : null;

				// HasAppearance is checked first so that reading the cell's Appearance is only
				// done when one exists.
				if ( null != cell && cell.HasAppearance)
				{
					cell.Appearance.MergeData( ref appData, ref requestedProps );
				}

				// 0: State specific node appearances
				this.ResolveCellAppearanceForNodeAppearances( node, dataColumn, ref appData, ref requestedProps, true );
			}

			// 1: From the column
			if ( this.column.HasCellAppearance &&
				 this.column.CellAppearance.HavePropertiesBeenSet( requestedProps ) )
			{
				this.column.CellAppearance.MergeData( ref appData, ref requestedProps );				
			}
 
			// 2: From the column set
			UltraTreeColumnSet columnSet = this.ColumnSet;
			if ( columnSet != null &&
				 columnSet.HasCellAppearance &&
				 columnSet.CellAppearance.HavePropertiesBeenSet( requestedProps ) )
			{
				columnSet.CellAppearance.MergeData( ref appData, ref requestedProps );
			}
			
			// 3: From the settings
			UltraTreeColumnSettings settings = this.ColumnSettings;
			if ( settings != null &&
				 settings.HasCellAppearance &&
				 settings.CellAppearance.HavePropertiesBeenSet( requestedProps ) )
			{
				settings.CellAppearance.MergeData( ref appData, ref requestedProps );				
			}

			// 4: From the node appearances
			if ( node != null )
			{
				// Second pass over the node appearances, this time the non-state overrides, placed
				// after the column layers so column settings outrank general node styling.
				this.ResolveCellAppearanceForNodeAppearances( node, dataColumn, ref appData, ref requestedProps, false );
			}

            UltraTree tree = this.column.Control;
            bool isActiveCell = null != tree && tree.IsActiveCell(node, dataColumn);
            // Edit mode only counts for the active cell; it stops the ultimate defaults from
            // setting the cursor, so the cursor request stays open for the caller.
            bool isInEditMode = isActiveCell && tree.IsCellInEditMode;

            this.ResolveCellAppearanceUltimateDefaults(ref appData, ref requestedProps, isInEditMode);
		}		
        #endregion ResolveCellAppearance

		#region ResolveCellAppearanceForNodeAppearance

		/// <summary>
		/// Node appearances may only contribute the colour, alpha, gradient and image properties
		/// listed in nodeAppearanceProps; text alignment, trimming and cursor stay with the column
		/// layers and defaults. The boolean selects the state-dependent pass or the override pass.
		/// </summary>
		private void ResolveCellAppearanceForNodeAppearances( UltraTreeNode node,
			UltraTreeNodeColumn dataColumn, ref AppearanceData appData, 
			ref AppearancePropFlags requestedProps,
			bool applyStateSpecificAppearances )
		{
            dataColumn = dataColumn != null ? dataColumn : this.column;

			// Check for a valid node
			//
			if ( node != null )
			{
				UltraTree ctrlTree = node.Control;

				// Only the colors and images requested by the caller are
				// taken from the node appearances.
				AppearancePropFlags propsResolved = 0;

				// propsResolved keeps only the requested bits from the allowed groups. Example:
				// requestedProps holding BackColor and TextHAlign gives propsResolved holding only
				// BackColor.
				foreach ( AppearancePropFlags props in nodeAppearanceProps )
					propsResolved |= requestedProps & props;

				if( applyStateSpecificAppearances )
				{
					// The hot-tracking appearance merges against the full requestedProps, while
					// the active, selected and expanded appearances use only the node-appearance
					// subset.
					if ( node.IsHotTracking )
					{
						node.ResolveHotTrackingNodeAppearance( ref appData, ref requestedProps);
					}
					if(node.IsActive)
					{
						node.ResolveActiveNodeAppearance( ref appData, ref propsResolved );
					}

					// Selection styling applies to a selected node when the control shows
					// selection even without focus, or currently contains focus.
					bool bShowFocusedSelectionAppearance = node.Selected && (ctrlTree != null) && ((false == ctrlTree.HideSelection) || ctrlTree.ContainsFocus );

					// Do not apply any selection formatting if this node is the ActiveCell
					if ( ctrlTree != null && ctrlTree.IsActiveCell( node, dataColumn ) )
						bShowFocusedSelectionAppearance = false;

					if ( bShowFocusedSelectionAppearance )
					{
						node.ResolveSelectedNodeAppearance( ref appData, ref propsResolved );
					}

					if( node.Expanded )
					{
						node.ResolveExpandedNodeAppearance( ref appData, ref propsResolved);
					}
				}
				else
				{
					// Override order runs from the node itself, to its child collection's
					// override, to the per-level override, to the control-wide override.
					if(node.HasOverride)
					{
						if( node.Override.HasNodeAppearance )
						{
							node.Override.NodeAppearance.MergeData(ref appData, ref propsResolved);
						}
					}

					if ( node.HasNodes )
					{
						if ( node.Nodes.HasOverride &&
							node.Nodes.Override.HasNodeAppearance )
						{
							node.Nodes.Override.NodeAppearance.MergeData(ref appData, ref propsResolved);

						}
					}

					if ( ctrlTree != null )
					{
						if ( ctrlTree.HasNodeLevelOverride( node.Level ) )
						{
							if ( ctrlTree.NodeLevelOverrides[node.Level].HasNodeAppearance )
							{
								ctrlTree.NodeLevelOverrides[node.Level].NodeAppearance.MergeData(ref appData, ref propsResolved);
							}
						}

						if ( ctrlTree.HasOverride )
						{
							if ( ctrlTree.Override.HasNodeAppearance )
							{
								ctrlTree.Override.NodeAppearance.MergeData(ref appData, ref propsResolved);
							}
						}
					}
				}

				// Remove whatever has been resolved by the node appearances
				//
				foreach ( AppearancePropFlags props in nodeAppearanceProps )
				{
					// A group whose bits are gone from propsResolved after the merges is treated
					// as resolved and removed from requestedProps, so later layers skip it. The
					// image flags form one group: if any of them is still in propsResolved, none
					// of them are removed.
					if ( ( propsResolved & props ) == 0 )
						requestedProps &= ~props;
				}
			}
		}

		#endregion ResolveCellAppearanceForNodeAppearance
		#region ResolveCellAppearanceForControlUltimateDefaults

		/// <summary>
		/// Fills each property that is still requested and has not been set by any layer, then
		/// clears its bit; properties already set keep their merged value.
		/// </summary>
		private void ResolveCellAppearanceUltimateDefaults( ref AppearanceData appData, 
			ref AppearancePropFlags requestedProps, bool isInEditMode )
		{
			UltraTreeNodeColumn dataColumn = this.column;

			AppearancePropFlags val = (AppearancePropFlags)0;															
			
			val = AppearancePropFlags.BackColor;
			if ( (requestedProps & val) == val &&
				!appData.HasPropertyBeenSet( val ) )
			{
				appData.BackColor = defaultCellBackColor;
				requestedProps &= ~val;
			}
            
			val = AppearancePropFlags.ForeColor;							
			if ( (requestedProps & val) == val &&
				!appData.HasPropertyBeenSet( val ) )
			{
				appData.ForeColor = defaultCellForeColor;
				requestedProps &= ~val;
			}
            
			// default if disabled
			val = AppearancePropFlags.ForeColorDisabled;							
			if ( (requestedProps & val) == val &&
				!appData.HasPropertyBeenSet( val ) )
			{
				// Disabled text falls back to the system gray text colour.
				appData.ForeColorDisabled = SystemColors.GrayText;
				requestedProps &= ~val;
			}

			val = AppearancePropFlags.TextHAlign;
			if ( (requestedProps & val) == val &&
				!appData.HasPropertyBeenSet( val ) )
			{
				// Example: an int column without a value list gets Right; the same column with a
				// value list, or a string, bool or DateTime column, gets Left. byte and the
				// unsigned types other than sbyte's signed range are not in the list, so they stay
				// Left.
				HAlign effectiveTextHAlign = HAlign.Left;
				Type dataType = dataColumn.DataType;


                if (dataColumn.ValueList == null && // ValueLists always get left aligned
					(      dataType == typeof(decimal)
					||      dataType == typeof(double)
					||      dataType == typeof(short)
					||      dataType == typeof(int)
					||      dataType == typeof(long)
					||      dataType == typeof(float)
					||      dataType == typeof(sbyte)
					)
                    )
				{
					effectiveTextHAlign = HAlign.Right;
				}

				appData.TextHAlign = effectiveTextHAlign;
				requestedProps &= ~val;
			}

			val = AppearancePropFlags.TextVAlign;							

			if ( (requestedProps & val) == val &&
				!appData.HasPropertyBeenSet( val ) )
			{
				appData.TextVAlign = defaultCellTextVAlign;
				requestedProps &= ~val;
			}

			val = AppearancePropFlags.ImageHAlign;							

			if ( (requestedProps & val) == val &&
				!appData.HasPropertyBeenSet( val )  )
			{
				appData.ImageHAlign = defaultImageHAlign;
				requestedProps &= ~val;
			}

			val = AppearancePropFlags.ImageVAlign;						

			if ( (requestedProps & val) == val &&
				!appData.HasPropertyBeenSet( val ) )
			{
				appData.ImageVAlign = defaultImageVAlign;
				requestedProps &= ~val;
			}

			val = AppearancePropFlags.TextTrimming;						

			if ( (requestedProps & val) == val &&
				!appData.HasPropertyBeenSet( val ) )
			{
				appData.TextTrimming = defaultTextTrimming;
				requestedProps &= ~val;
			}

			// Avoid the arrow/text cursor conflict when in edit mode
			//
            if ( !isInEditMode )
            {
                val = AppearancePropFlags.Cursor;
                if ( (requestedProps & val) == val &&
                    !appData.HasPropertyBeenSet( val ) )
                {
                    appData.Cursor = defaultCursor;
                    requestedProps &= ~val;
                }
            }
		}


		#endregion ResolveCellAppearanceForControlUltimateDefaults
		#endregion ResolveCellAppearance

		#region ResolveColumnHeaderAppearance
		/// <summary>
		/// Header appearance comes from the column, then the column set, then the control settings,
		/// each merged only when it sets a requested property; the ultimate defaults fill what
		/// remains.
		/// </summary>
		internal void ResolveColumnHeaderAppearance( ref AppearanceData appData, ref AppearancePropFlags requestedProps )
		{
			// 1: From the column
			if ( this.column.HasHeaderAppearance &&
				 this.column.HeaderAppearance.HavePropertiesBeenSet( requestedProps ) )
			{
				this.column.HeaderAppearance.MergeData( ref appData, ref requestedProps );		
			}				

			// 2: From the columnset
			UltraTreeColumnSet columnSet = this.ColumnSet;
			
			if ( columnSet != null &&
				 columnSet.HasColumnHeaderAppearance &&
				 columnSet.ColumnHeaderAppearance.HavePropertiesBeenSet( requestedProps ) )
			{
				columnSet.ColumnHeaderAppearance.MergeData( ref appData, ref requestedProps );
			}

			// 3: From the settings
			UltraTreeColumnSettings settings = this.ColumnSettings;
			
			if ( settings != null &&
				 settings.HasColumnHeaderAppearance &&
				 settings.ColumnHeaderAppearance.HavePropertiesBeenSet( requestedProps ) )
			{
				settings.ColumnHeaderAppearance.MergeData( ref appData, ref requestedProps );
			}

			this.ResolveColumnHeaderAppearanceUltimateDefaults( ref appData, ref requestedProps );
		}
		
		#region ResolveColumnHeaderAppearanceUltimateDefaults

		private void ResolveColumnHeaderAppearanceUltimateDefaults( ref AppearanceData appData, ref AppearancePropFlags requestedProps )
		{			
			// With the WindowsXPCommand header style the defaults form a vertical gradient from
			// ControlLightLight to Control; any other style gets a flat Control back colour and no
			// BackColor2 or gradient default.
			DefaultableBoolean pass2Ok = this.HeaderStyle == HeaderStyle.WindowsXPCommand ? DefaultableBoolean.True : DefaultableBoolean.False;

			AppearancePropFlags val = (AppearancePropFlags)0;
							
			val = AppearancePropFlags.BackColor;
			if ( (requestedProps & val) == val &&
				!appData.HasPropertyBeenSet( val ) )
			{
				Color backColor  = DefaultableBoolean.False != pass2Ok ? SystemColors.ControlLightLight : defaultColumnHeaderBackColor;
				appData.BackColor = backColor;
				requestedProps &= ~val;
			}

			if ( DefaultableBoolean.False != pass2Ok )
			{
				val = AppearancePropFlags.BackColor2;						
	
				if ( (requestedProps & val) == val &&
					!appData.HasPropertyBeenSet( val ) )
				{
					appData.BackColor2  = SystemColors.Control;
					requestedProps &= ~val;
				}							
			}

			if ( DefaultableBoolean.False != pass2Ok )
			{
				val = AppearancePropFlags.BackGradientStyle;							
				if ( (requestedProps & val) == val &&
					!appData.HasPropertyBeenSet( val ) )
				{
					appData.BackGradientStyle	= GradientStyle.Vertical;
					requestedProps &= ~val;
				}			
			}

			val = AppearancePropFlags.ForeColor;							
			if ( (requestedProps & val) == val &&
				!appData.HasPropertyBeenSet( val ) )
			{
				appData.ForeColor  = defaultColumnHeaderForeColor;
				requestedProps &= ~val;
			}

			val = AppearancePropFlags.TextHAlign;							
			if ( (requestedProps & val) == val &&
				!appData.HasPropertyBeenSet( val ) )
			{
				appData.TextHAlign = defaultColumnHeaderTextHAlign;
				requestedProps &= ~val;
			}

			val = AppearancePropFlags.TextVAlign;							
			if ( (requestedProps & val) == val &&
				!appData.HasPropertyBeenSet( val ) )
			{
				appData.TextVAlign = defaultColumnHeaderTextVAlign;
				requestedProps &= ~val;
			}

			val = AppearancePropFlags.ImageHAlign;							
			if ( (requestedProps & val) == val &&
				!appData.HasPropertyBeenSet( val ) )
			{
				appData.ImageHAlign = defaultImageHAlign;
				requestedProps &= ~val;
			}

			val = AppearancePropFlags.ImageVAlign;							
			if ( (requestedProps & val) == val &&
				!appData.HasPropertyBeenSet( val ) )
			{
				appData.ImageVAlign = defaultImageVAlign;
				requestedProps &= ~val;
			}
			
			val = AppearancePropFlags.TextTrimming;							
			if ( (requestedProps & val) == val &&
				!appData.HasPropertyBeenSet( val ) )
			{
				appData.TextTrimming = defaultTextTrimming;
				requestedProps &= ~val;

			}
		}

		
		#endregion ResolveColumnHeaderAppearanceUltimateDefaults
		#endregion ResolveColumnHeaderAppearance

 		#region GetEditor

		// Returns the resolved editor for the cell
		internal EmbeddableEditorBase GetEditor( UltraTreeNodeCell cell)
		{
			if ( cell != null )
			{
				if ( cell.Editor != null )
					return cell.Editor;

				if ( cell.EditorControl != null )
				{
					IProvidesEmbeddableEditor provides = cell.EditorControl as IProvidesEmbeddableEditor;

					// The as-cast gives null when the editor control does not implement
					// IProvidesEmbeddableEditor, and the column's editor is used in that case.
					if ( provides != null )
						return provides.Editor;
				}
			}

			// return column defaultable editor value
			return this.Editor;

		}
		#endregion GetEditor

		#region CanCellEnterEditMode
		/// <summary>
		/// Cell settings come first, then the node, then the resolved column chain. ReadOnly counts
		/// as able to enter edit mode just like Full; ActivateOnly and Disabled do not. Example:
		/// cell Default, node Disabled gives false before the column is consulted.
		/// </summary>
		internal bool CanCellEnterEditMode( UltraTreeNode node )
		{
			if ( node == null )
				return false;

            // Check the editor to ensure we can support the data type.
            //
            EmbeddableEditorBase editor = null;
            // The editor is checked against this column's DataType; an editor that cannot edit the
            // type blocks edit mode even when AllowEdit would permit it.
            UltraTreeNodeColumn dataColumn = node.GetDataColumnFromDisplayColumn(this.column);
            if (node.HasCells && node.Cells.HasCell(dataColumn))
            {
                editor = this.GetEditor(node.Cells[dataColumn]);

                if ((editor != null) && !editor.CanEditType(this.column.DataType))
                    return false;

                if (node.Cells[dataColumn].AllowEdit != AllowCellEdit.Default)
                {
                    // A cell-level value other than Default decides on its own, ignoring node and
                    // column settings.
                    if (node.Cells[dataColumn].AllowEdit == AllowCellEdit.Full || node.Cells[dataColumn].AllowEdit == AllowCellEdit.ReadOnly)
                        return true;
                    else
                        return false;
                }
            }
            else
            {
                // Without a cell for this data column, the column's resolved editor is checked
                // instead.
                editor = this.Editor;
                if ((editor != null) && !editor.CanEditType(this.column.DataType))
                    return false;
            }

			// If the node allows cell editing, we can enter edit mode
			//
			if(node.AllowCellEdit != AllowCellEdit.Default)
			{
                if (node.AllowCellEdit == AllowCellEdit.Full || node.AllowCellEdit == AllowCellEdit.ReadOnly)
					return true;
				else
					return false;
			}

			AllowCellEdit ace = this.AllowCellEdit;

            return (ace == AllowCellEdit.Full || ace == AllowCellEdit.ReadOnly);
		}
		#endregion CanCellEnterEditMode

		#region IsCellReadOnly
		/// <summary>
		/// The cell override comes first, then the node, then a read-only bound data column when
		/// the column's own AllowCellEdit is Default, and finally the resolved column chain. Only
		/// ReadOnly counts as read-only at every level; Disabled does not. A null node gives false.
		/// </summary>
		internal bool IsCellReadOnly( UltraTreeNode node)
		{
			if ( node == null )
				return false;

			// first cell override
			if ( node.HasCells && 
				node.Cells.HasCell(this.column) && 
				node.Cells[this.column].AllowEdit != AllowCellEdit.Default)
			{
				AllowCellEdit allowEdit = node.Cells[this.column].AllowEdit;

				if ( allowEdit == AllowCellEdit.ReadOnly)
					return true;
				else 
					return false;
			}

			// then node override
			if(node.AllowCellEdit != AllowCellEdit.Default)
			{
				if ( node.AllowCellEdit == AllowCellEdit.ReadOnly )
					return true;
				else
					return false;
			}

			//
			// If we get down here, then neither the cell settings
			// nor the node settings are != default, and therefore we should
			// use the actual datacolumn setting for the columns
			//
			if ( this.column.AllowCellEdit == AllowCellEdit.Default )
			{
				// An explicit AllowCellEdit on the column skips this check, so a column set to
				// Full stays editable even over a read-only data column.
				System.Data.DataColumn dataCol = this.column.GetDataColumn( node );
				if ( dataCol != null)
				{
					if ( dataCol.ReadOnly )
						return true;
				}
			}

			AllowCellEdit ace = this.AllowCellEdit;

			return ( ace == AllowCellEdit.ReadOnly);            
		}
		#endregion IsCellReadOnly

		#region IsCellEnabled
		/// <summary>
		/// A disabled control, a null node or a node that is not enabled makes the cell disabled
		/// before any AllowEdit value is read. After that, the first non-Default level among cell,
		/// node and column chain decides, and only Disabled disables.
		/// </summary>
		internal bool IsCellEnabled( UltraTreeNode node)
		{
			UltraTree treeCtrl = this.column.Control;

			if ( treeCtrl != null && !treeCtrl.Enabled )
				return false;

			if ( node == null || !node.EnabledResolved )
				return false;

			// first cell override
			if ( node.HasCells && 
				node.Cells.HasCell(this.column) && 
				node.Cells[this.column].AllowEdit != AllowCellEdit.Default)
			{
				AllowCellEdit allowEdit = node.Cells[this.column].AllowEdit;

				if ( allowEdit == AllowCellEdit.Disabled)
					return false;
				else 
					return true;
			}

			// then node override
			if(node.AllowCellEdit != AllowCellEdit.Default)
			{
				if ( node.AllowCellEdit == AllowCellEdit.Disabled )
					return false;
				else
					return true;
			}

			AllowCellEdit ace = this.AllowCellEdit;

			return ace != AllowCellEdit.Disabled;
		}
		#endregion IsCellEnabled

		#region CanActivateCell
		/// <summary>
		/// Activation follows the enabled state alone, so read-only and ActivateOnly cells can
		/// still be activated.
		/// </summary>
		internal bool CanActivateCell( UltraTreeNode node)
		{
			return this.IsCellEnabled( node );
		}
		#endregion CanActivateCell
 
		#endregion Public Methods
	}
	#endregion ColumnSettingsResolved Class
}
