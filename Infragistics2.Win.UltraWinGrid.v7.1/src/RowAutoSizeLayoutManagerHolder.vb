' Keeps, for one grid row, a private copy of the band's grid-bag row layout in which each column
' item is replaced by a per-row cell item, so the row can be sized from its own cell contents.
' VerifyCachedLayoutManager rebuilds that copy whenever the band's row layout cache version
' changes, reusing earlier cell items for columns that still exist. It also recomputes the cached
' preferred size whenever that size is empty. Each cell item reports a preferred height taken from
' an explicit override, from a lazily created RowAutoSizeCalculator for data rows, or from the
' filter row for filter rows. Any change to an override calls DirtyCachedSize, so the next read of
' RowLayoutManager or RowLayoutPreferredSize recomputes.
Imports System.Drawing
Imports System.Collections
Imports System.ComponentModel

Imports Infragistics.Win.Layout
Imports Infragistics.Win
Imports Infragistics.Shared


Friend Class RowAutoSizeLayoutManagerHolder
#Region "Instance Variables"

    Private row As UltraGridRow = Nothing       'The row

    'row layout manager cached on the band---it gets 
    'copied into this field if necessary, based on the row layout cache
    Private m_rowLayoutManager As LayoutManagerBase = Nothing

    'calculated from and cached only against m_rowLayoutManager
    Private cachedRowLayoutPreferredSize As Size = Size.Empty
    ''' <summary>
    ''' Compared with band.RowLayoutCacheVersion on every verification; any mismatch rebuilds
    ''' m_rowLayoutManager and empties the cached preferred size.
    ''' </summary>
    Private verifiedRowLayoutVersion As Integer = -1
    ''' <summary>
    ''' Created lazily by CachedRowAutoSizeCalculator and set back to Nothing when the layout items
    ''' are rebuilt from the band, so border, spacing and max-lines settings are read again.
    ''' </summary>
    Private m_rowAutoSizeCalculator As RowAutoSizeCalculator = Nothing
#End Region

#Region "RowAutoSizeCalculator Class"
    ''' <summary>
    ''' Computes ideal cell sizes for a single row, reading band-level settings once at
    ''' construction; it remembers the last cell font and its line height so consecutive cells with
    ''' the same font skip the font height calculation.
    ''' </summary>
    Friend Class RowAutoSizeCalculator

        Private lastCellAppearance As AppearanceData
        Private lastlastCellAppearanceLineHeight As Integer
        Private band As UltraGridBand
        Private layout As UltraGridLayout
        Private row As UltraGridRow = Nothing
        Private cellBorderThickness As Integer = 0
        Private cellSpacing As Integer = 0
        Private autoMaxLines As Integer = 0

        Public Sub New(ByVal row As UltraGridRow)
            Me.row = row
            Me.band = row.BandInternal
            Me.layout = Me.band.Layout
            Me.cellBorderThickness = layout.GetBorderThickness(row.BorderStyleCellResolved)
            Me.cellSpacing = band.CellSpacingResolved

            Dim sizing As RowSizing = band.RowSizingResolved
            ' Only AutoFixed and AutoFree sizing cap a cell's height by a line count; 0 turns the
            ' cap off in GetIdealCellSize.
            Me.autoMaxLines = If(RowSizing.AutoFixed = sizing OrElse RowSizing.AutoFree = sizing, band.RowSizingAutoMaxLinesResolved, 0)

            Me.lastCellAppearance = New AppearanceData
            ' A negative line height means none has been computed yet, which forces a calculation
            ' for the first capped cell.
            Me.lastlastCellAppearanceLineHeight = -1
        End Sub

        ''' <summary>
        ''' Chaptered columns return Size.Empty with no border padding; otherwise the editor's size,
        ''' its height optionally capped to autoMaxLines lines, plus the top and bottom border.
        ''' </summary>
        Friend Function GetIdealCellSize(ByVal column As UltraGridColumn) As System.Drawing.Size
            Dim idealCellSize As System.Drawing.Size = System.Drawing.Size.Empty

            If column.IsChaptered Then
                Return idealCellSize
            End If

            ' Both borders are taken off the cell width: with MinWidth 50, cell width 100 and
            ' border 1 this gives Max(50, 98) = 98.
            Dim minimumEditorWidth As Integer = System.Math.Max(column.MinWidth, column.CellSizeResolved.Width - 2 * Me.cellBorderThickness)
            Dim editor As EmbeddableEditorBase = column.GetEditor(row)
            ' With no editor the height stays 0 before the line cap and border padding are
            ' applied.
            If editor IsNot Nothing Then
                idealCellSize = editor.GetSize(CType(row.GetEditorOwnerInfo(column), EmbeddableEditorOwnerBase), row, False, True, False, minimumEditorWidth)
            End If

            If Me.autoMaxLines > 0 Then
                Dim cellAppearance As New AppearanceData
                Dim flags As AppearancePropFlags = CType(65011720L, AppearancePropFlags)
                row.ResolveCellAppearance(column, cellAppearance, flags)

                ' The line height is recalculated only on first use or when this cell's font
                ' differs from the last one seen.
                If Me.lastlastCellAppearanceLineHeight < 0 OrElse Not Me.lastCellAppearance.IsSameFont(cellAppearance) Then
                    Me.lastCellAppearance = cellAppearance
                    Me.lastlastCellAppearanceLineHeight = Me.layout.CalculateFontHeight(cellAppearance)
                End If
                ' Example: autoMaxLines 3, line height 15 and an editor height of 60 give Min(60,
                ' 45) = 45; with border 1 the next line makes it 47.
                idealCellSize.Height = System.Math.Min(idealCellSize.Height, Me.autoMaxLines * Me.lastlastCellAppearanceLineHeight)
            End If
            idealCellSize.Height += 2 * Me.cellBorderThickness
            Return idealCellSize
        End Function
    End Class
#End Region

#Region "CellLayoutItem Class"
    ''' <summary>
    ''' Stands in for a column inside the row's own layout: minimum size and visibility come
    ''' straight from the column, while the preferred height is worked out for this row.
    ''' </summary>
    Friend Class CellLayoutItem
        Implements ILayoutItem


        Private m_row As UltraGridRow = Nothing
        Private m_column As UltraGridColumn = Nothing
        Private lmHolder As RowAutoSizeLayoutManagerHolder = Nothing

        Private m_preferredSizeOverride As Size = Size.Empty
        ''' <summary>
        ''' Set to the column's current version in the constructor, so a PreferredCellSize height
        ''' that already exists is not copied into the override until the version changes.
        ''' </summary>
        Private verifiedRowLayoutColumnInfo_PreferredCellSizeVersion As Integer = -1

        Friend Sub New(ByVal lmHolder As RowAutoSizeLayoutManagerHolder, ByVal column As UltraGridColumn)
            GridUtils.ValidateNull(lmHolder)
            GridUtils.ValidateNull(column)
            Me.lmHolder = lmHolder
            Me.m_row = Me.lmHolder.row
            Me.m_column = column
            Me.verifiedRowLayoutColumnInfo_PreferredCellSizeVersion = Me.Column.RowLayoutColumnInfo.preferredCellSizeHeightVersion
        End Sub

        Friend ReadOnly Property Row() As UltraGridRow
            Get
                Return m_row
            End Get
        End Property

        Friend ReadOnly Property Column() As UltraGridColumn
            Get
                Return m_column
            End Get
        End Property

        Friend ReadOnly Property ColumnAsLayoutItem() As ILayoutItem
            Get
                Return m_column
            End Get
        End Property

        Friend Property PreferredSizeOverride() As Size
            Get
                Dim columnInfo As RowLayoutColumnInfo = Me.Column.RowLayoutColumnInfo

                'if the VerifiedRowLayoutColumnInfo_PreferredCellSizeVersion is not the current PreferredCellSizeVersion....
                If Me.verifiedRowLayoutColumnInfo_PreferredCellSizeVersion <> columnInfo.preferredCellSizeHeightVersion Then
                    'update our cached VerifiedRowLayoutColumnInfo_PreferredCellSizeVersion...
                    Me.verifiedRowLayoutColumnInfo_PreferredCellSizeVersion = columnInfo.preferredCellSizeHeightVersion

                    '...and since the Column's PreferSizeProviderSize has changed, update our cached 
                    'rowLayoutPreferredSizeProviderSize so PreferredSize calcs are correct
                    Me.m_preferredSizeOverride.Width = 0
                    Me.m_preferredSizeOverride.Height = columnInfo.PreferredCellSize.Height
                    ' The getter can change the override, so it also dirties the holder's cached
                    ' size and invalidates the row, even though it is called as a read.
                    Me.lmHolder.DirtyCachedSize()
                End If

                Return Me.m_preferredSizeOverride
            End Get
            Set(ByVal value As Size)
                ' Only a real change dirties the holder, so assigning Size.Empty to an already
                ' empty override, as ClearManuallySetItemPreferredSizes does, causes no extra
                ' invalidation.
                If Me.m_preferredSizeOverride <> value Then
                    Me.m_preferredSizeOverride = value
                    Me.lmHolder.DirtyCachedSize()
                End If
            End Set
        End Property

#Region "ILayoutItem Members"

        ''' <summary>
        ''' Starts from the column's own preferred size, then applies the override width, returns
        ''' early for label-only columns, and picks the height from the override, the auto-size
        ''' calculator or the filter row, in that order.
        ''' </summary>
        Public ReadOnly Property PreferredSize() As System.Drawing.Size Implements ILayoutItem.PreferredSize
            Get
                Dim columnPreferredSize As Size = Me.ColumnAsLayoutItem.PreferredSize

                'If a explict width is set then it takes precedence
                If Me.PreferredSizeOverride.Width > 0 Then
                    columnPreferredSize.Width = Me.PreferredSizeOverride.Width
                End If

                'if only the label is shown the column's size is used as is
                If LabelPosition.LabelOnly = Me.Column.RowLayoutColumnInfo.LabelPositionResolved Then
                    Return columnPreferredSize
                End If

                'If a explict height is set then it takes precedence
                If Me.PreferredSizeOverride.Height > 0 Then
                    columnPreferredSize.Height = Me.PreferredSizeOverride.Height

                    'otherwise, if it's data row we need to compute the row's height
                ElseIf m_row.IsDataRow Then
                    ' For data rows the ideal height replaces the column's height outright, so it
                    ' can be smaller than the column's preferred height.
                    Dim idealCellSize As Size = Me.lmHolder.CachedRowAutoSizeCalculator.GetIdealCellSize(Me.Column)
                    columnPreferredSize.Height = idealCellSize.Height

                    'otherwise, if it's a filter row then we need to compute the row's height
                ElseIf m_row.IsFilterRow Then
                    Dim filterRow As UltraGridFilterRow = CType(m_row, UltraGridFilterRow)
                    Dim filterRowHeight As Integer = filterRow.GetIdealFilterCellHeight(Me.m_column)
                    ' Filter rows take the larger of the two heights, so the filter cell can make
                    ' the row taller but never shorter than the column.
                    columnPreferredSize.Height = System.Math.Max(columnPreferredSize.Height, filterRowHeight)
                End If

                Return columnPreferredSize
            End Get
        End Property

        Public ReadOnly Property MinimumSize() As System.Drawing.Size Implements ILayoutItem.MinimumSize
            Get
                Return Me.ColumnAsLayoutItem.MinimumSize
            End Get
        End Property

        Public ReadOnly Property IsVisible() As Boolean Implements ILayoutItem.IsVisible
            Get
                Return Me.ColumnAsLayoutItem.IsVisible
            End Get
        End Property

#End Region 'ILayoutItem Members

    End Class
#End Region

#Region "Constructor"
    Public Sub New(ByVal row As UltraGridRow)
        Me.row = row
    End Sub
#End Region ' Constructor

    Private Sub VerifyCachedLayoutManager()
        Dim band As UltraGridBand = Me.row.BandInternal

        ' The band checks its own cache first so RowLayoutCacheVersion is current before it is
        ' compared below.
        band.VerifyRowLayoutCache()

        'if the row layout manager on this row doesn't match the version number on the band...
        If Me.verifiedRowLayoutVersion <> band.RowLayoutCacheVersion AndAlso Not band.dontVerifyRowLayoutCache Then
            Dim columnToCell As Hashtable = Nothing

            ' Existing cell items are keyed by column so columns that survive the rebuild keep the
            ' same CellLayoutItem, including any PreferredSizeOverride set on it.
            If Me.m_rowLayoutManager IsNot Nothing Then
                columnToCell = New Hashtable(Me.m_rowLayoutManager.LayoutItems.Count)

                ' Reuse if this was already created for the column in the case that the override doesn't contain everything.  
                For Each layoutItem As ILayoutItem In Me.m_rowLayoutManager.LayoutItems
                    If TypeOf layoutItem Is CellLayoutItem Then
                        columnToCell.Item(CType(layoutItem, CellLayoutItem).Column) = layoutItem
                    End If
                Next
            End If

            'get a disposable copy to the band's rowlayout manager
            Dim newRowMngr As GridBagLayoutManager = band.CreateGridBagLayoutManager()
            ' Assigned before the band manager is checked, so if the band has no row layout
            ' manager the holder keeps this new, empty manager.
            Me.m_rowLayoutManager = newRowMngr

            Dim rowMngr As GridBagLayoutManager = CType(band.RowLayoutManager, GridBagLayoutManager)
            Dim constraint As Object
            Dim cell As CellLayoutItem

            If rowMngr IsNot Nothing Then
                For Each layoutItem As ILayoutItem In rowMngr.LayoutItems
                    constraint = rowMngr.LayoutItems.GetConstraint(layoutItem)
                    ' Only column items are replaced by cell items; any other layout item is added
                    ' as the same object with the band's constraint.
                    If TypeOf layoutItem Is UltraGridColumn Then
                        'Check to see if there is a cell item left over from the last cache
                        cell = If(columnToCell IsNot Nothing, CType(columnToCell.Item(layoutItem), CellLayoutItem), Nothing)

                        ' New Column? If so, add and save cell
                        If cell Is Nothing Then
                            cell = New CellLayoutItem(Me, CType(layoutItem, UltraGridColumn))
                        End If
                        newRowMngr.LayoutItems.Add(cell, constraint)
                    Else
                        newRowMngr.LayoutItems.Add(layoutItem, constraint)
                    End If
                Next

                ' clear cached size since we have new layout items
                Me.m_rowAutoSizeCalculator = Nothing
            End If

            ' Emptying the size makes the block below recompute it with the new items.
            Me.cachedRowLayoutPreferredSize = Size.Empty

            Me.verifiedRowLayoutVersion = band.RowLayoutCacheVersion
        End If

        If Me.cachedRowLayoutPreferredSize.IsEmpty Then
            Dim bandRowLayoutManager As GridBagLayoutManager = CType(band.RowLayoutManager, GridBagLayoutManager)
            Dim autoSizeRowLayoutManager As GridBagLayoutManager = CType(Me.m_rowLayoutManager, GridBagLayoutManager)
            If bandRowLayoutManager IsNot Nothing AndAlso autoSizeRowLayoutManager IsNot Nothing Then
                ' Copies the band's column widths, up to the shorter array's length, so the
                ' calculation below starts from the band's widths.
                Array.Copy(bandRowLayoutManager.ColumnWidths, autoSizeRowLayoutManager.ColumnWidths, Math.Min(bandRowLayoutManager.ColumnWidths.Length, autoSizeRowLayoutManager.ColumnWidths.Length))
            End If
            ' Size.Empty marks "not computed", so this runs after any rebuild or DirtyCachedSize
            ' call.
            Me.cachedRowLayoutPreferredSize = Me.m_rowLayoutManager.CalculatePreferredSize(band.GetCachedLayoutContainerCalcSize(), Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Builds the calculator on first use; VerifyCachedLayoutManager drops it after a rebuild so
    ''' the next use makes a fresh one.
    ''' </summary>
    Private ReadOnly Property CachedRowAutoSizeCalculator() As RowAutoSizeCalculator
        Get
            If Me.m_rowAutoSizeCalculator Is Nothing Then
                Me.m_rowAutoSizeCalculator = New RowAutoSizeCalculator(Me.row)
            End If
            Return Me.m_rowAutoSizeCalculator
        End Get
    End Property

    Friend ReadOnly Property RowLayoutManager() As LayoutManagerBase
        Get
            Me.VerifyCachedLayoutManager()

            Return Me.m_rowLayoutManager
        End Get
    End Property

    Friend ReadOnly Property RowLayoutPreferredSize() As Size
        Get
            Me.VerifyCachedLayoutManager()

            Return Me.cachedRowLayoutPreferredSize
        End Get
    End Property

    ''' <summary>
    ''' Each override reset dirties the holder only if that cell had an override; the final
    ''' DirtyCachedSize runs in every case, even with no layout manager.
    ''' </summary>
    Friend Sub ClearManuallySetItemPreferredSizes()
        If Me.m_rowLayoutManager IsNot Nothing Then
            Dim cell As CellLayoutItem
            For Each layoutItem As ILayoutItem In Me.m_rowLayoutManager.LayoutItems
                cell = TryCast(layoutItem, CellLayoutItem)
                If cell IsNot Nothing Then
                    cell.PreferredSizeOverride = Size.Empty
                End If
            Next
        End If

        Me.DirtyCachedSize()
    End Sub

    ''' <summary>
    ''' Empties the cached size, invalidates the row's layout manager if one exists and invalidates
    ''' the row in all regions, so the next size read triggers a recalculation.
    ''' </summary>
    Friend Sub DirtyCachedSize()
        Me.cachedRowLayoutPreferredSize = Size.Empty
        If Me.m_rowLayoutManager IsNot Nothing Then
            m_rowLayoutManager.InvalidateLayout()
        End If
        Me.row.InvalidateItemAllRegions(True)
    End Sub
End Class
