' Works out which grid cells a copy, cut, delete, paste, undo or redo acts on, and then carries
' the operation out. Selected cells, selected rows, or the active cell or row are gathered and
' sorted by CellComparer into row-then-visible-column order. They are laid into a row-major
' CellsCollection, which may hold Nothing gaps when the selection is not rectangular. A
' CellValuesCollection pairs each cell with a CellValueHolder; copy and cut turn the holders into
' display text and place them on the clipboard in three forms. Paste reads ClipboardData back,
' parsing plain text with ParserTSV when needed, expands a block from the top-left selected cell
' and hands the new values to the layout's ActionHistory, which also serves undo and redo.
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Web
Imports Infragistics.[Shared]

#Region "MultiCellOperationInfo class and associated MultiCellOperationContext class"

''' <summary>
''' Binds the multi-cell operations to one layout; every lookup of the grid, selection, active cell
''' and action history goes through m_layout.
''' </summary>
Public Class MultiCellOperationInfo

#Region "Member Variables"

	Private m_layout As UltraGridLayout = Nothing

#End Region 'Member Variables

#Region "Constructor"

	Friend Sub New(ByVal layout As UltraGridLayout)
		Me.m_layout = layout
	End Sub

#End Region 'Constructor

#Region "Internal properties"

	Friend ReadOnly Property Layout() As UltraGridLayout
		Get
			Return Me.m_layout
		End Get
	End Property

#End Region 'Internal properties

#Region "Private/Internal methods"

#Region "Cells collection related methods"

#Region "Cells helper methods"

#Region "CellQualifies"

	''' <summary>
	''' A cell takes part only when its row is not hidden after resolution and its column is not
	''' hidden. This applies to selected cells, to each cell of selected rows and to the active
	''' cell.
	''' </summary>
	Private Function CellQualifies(ByVal cell As UltraGridCell) As Boolean
		Return Not cell.Row.HiddenResolved AndAlso Not cell.Column.Hidden
	End Function

#End Region 'CellQualifies

#Region "ConvertToSparseTable"

	''' <summary>
	''' Lays the sorted cells into a row-major table of rowCount by columnCount, leaving Nothing
	''' where a row lacks a column that another row has. Rows are numbered by each change of row
	''' object, so sortedCells must already be ordered row first, as CellComparer does. Example: row
	''' A has cells in visible columns 1 and 3 and row B only in column 3. Then rowCount is 2,
	''' newColumns becomes [-1,0,-1,1], columnCount is 2, and the 4-slot table holds A1, A3,
	''' Nothing, B3.
	''' </summary>
	Private Function ConvertToSparseTable(ByVal sortedCells() As UltraGridCell, ByRef rowCount As Integer, ByRef columnCount As Integer, ByRef [error] As Exception) As UltraGridCell()

		rowCount = 0
		columnCount = 0
		[error] = Nothing

		' Keys are Point(visible column index, row ordinal); a later cell with the same key
		' overwrites the earlier one.
		Dim dict As New Hashtable(sortedCells.Length)
		Dim comparer As New CellComparer()
		Dim rowHash As UltraGridRow = Nothing

		For i As Integer = 0 To sortedCells.Length - 1
			Dim cell As UltraGridCell = sortedCells(i)
			' rowCount counts runs of the same row, which gives each cell a zero-based row
			' ordinal.
			If cell.Row IsNot rowHash Then
				rowCount += 1
				rowHash = cell.Row
			End If
			Dim newRow As Integer = rowCount - 1
			Dim newCol As Integer = comparer.GetAbsoluteLocation(cell.Column)

			dict(New Point(newCol, newRow)) = cell
		Next i

		' get columns that are present
		Dim xMin As Integer = 0
		Dim xMax As Integer = 0
		For Each point As Point In dict.Keys
			xMin = Math.Min(xMin, point.X)
			xMax = Math.Max(xMax, point.X)
		Next point

		' The array spans column offsets xMin through xMax inclusive; each occupied offset is
		' marked with 1 and the others stay -1.
		Dim newColumns(xMax + 1 - xMin - 1) As Integer
		GridUtils.InitializeArray(newColumns, -1)
		For Each point As Point In dict.Keys
			newColumns(point.X - xMin) = 1
		Next point

		' Replaces each mark with a compact index so gaps between visible columns vanish; for
		' example, offsets 1 and 3 become 0 and 1.
		columnCount = 0
		For i As Integer = 0 To newColumns.Length - 1
			If newColumns(i) > 0 Then
				newColumns(i) = columnCount
				columnCount += 1
			End If
		Next i

		' When every row has a cell in every present column, the sorted row-major order is taken
		' as the table layout and the input array is returned as is.
		If columnCount * rowCount = sortedCells.Length Then
			Return sortedCells
		End If

		' Sanity check. Something went wrong.
		If columnCount <= 0 OrElse rowCount <= 0 Then
			[error] = New Exception("Invalid selection.")
			Return Nothing
		End If

		' Slot index is row ordinal * columnCount + compact column index, the same formula
		' CellsCollection.Item reads with.
		Dim table(columnCount * rowCount - 1) As UltraGridCell
		For Each de As DictionaryEntry In dict
			Dim point As Point = CType(de.Key, Point)
			table(point.Y * columnCount + newColumns(point.X - xMin)) = CType(de.Value, UltraGridCell)
		Next de

		Return table
	End Function

#End Region 'ConvertToSparseTable

#Region "AddCellsHelper"

	''' <summary>
	''' Adds the cell only if CellQualifies; the row overload below adds each qualifying cell of a
	''' row whose SupportsCells is True.
	''' </summary>
	Private Sub AddCellsHelper(ByVal list As ArrayList, ByVal cell As UltraGridCell)
		If CellQualifies(cell) Then
			list.Add(cell)
		End If
	End Sub

	Private Sub AddCellsHelper(ByVal list As ArrayList, ByVal row As UltraGridRow)
		If row.SupportsCells Then
			For Each cell As UltraGridCell In row.Cells
				AddCellsHelper(list, cell)
			Next cell
		End If
	End Sub

#End Region 'AddCellsHelper

#End Region 'Cells helper methods

#Region "GetCellsForMultiCellOperation"

	''' <summary>
	''' Gathers candidate cells by priority. Selected cells win over selected rows, and only when
	''' neither exists does the active cell, then the active row, supply them. The result may be
	''' empty, which GetCellsCollection reports as an error; context is not read here.
	''' </summary>
	Private Function GetCellsForMultiCellOperation(ByVal context As MultiCellOperationContext, ByVal selection As Selected) As UltraGridCell()
		Dim cells As New ArrayList()

		' First see if there are any evidence that cells have been selected.
		' If so, just iterate thru all cells and add up all qualifying cells',
		' otherwise look for selected rows or active row or active cell.

		If selection.Cells.Count > 0 Then
			For Each cell As UltraGridCell In selection.Cells
				AddCellsHelper(cells, cell)
			Next cell
		ElseIf selection.Rows.Count > 0 Then
			For Each row As UltraGridRow In selection.Rows
				AddCellsHelper(cells, row)
			Next row
		Else
			' Neither rows, nor cells are present in the selection.

			' Check active row and cell.
			Dim activeRow As UltraGridRow = Me.Layout.ActiveRow
			Dim activeCell As UltraGridCell = Me.Layout.ActiveCell
			' An active cell that fails CellQualifies falls through to the active row.
			If activeCell IsNot Nothing AndAlso CellQualifies(activeCell) Then
				AddCellsHelper(cells, activeCell)
			ElseIf activeRow IsNot Nothing Then
				AddCellsHelper(cells, activeRow)
			End If
		End If

		Return CType(cells.ToArray(GetType(UltraGridCell)), UltraGridCell())
	End Function

#End Region 'GetCellsForMultiCellOperation

#Region "HasGroupByRowSelection"

	''' <summary>
	''' Returns the band the next operation will act on, using the same priority as
	''' GetCellsForMultiCellOperation: first selected cell, first selected row, active cell, active
	''' row. Returns Nothing when the grid has no allocated selection or none of these exist, and
	''' CanPerformMultiCellOperation treats Nothing as not allowed.
	''' </summary>
	Friend Function HasSelectionHelper() As UltraGridBand
		Dim selection As Selected = Me.GetSelectedHelper()
		If selection IsNot Nothing Then
			If selection.HasCells Then
				Return selection.Cells(0).Band
			End If
			If selection.HasRows Then
				Return selection.Rows(0).Band
			End If
			If Me.Layout.ActiveCell IsNot Nothing Then
				Return Me.Layout.ActiveCell.Band
			End If
			If Me.Layout.ActiveRow IsNot Nothing Then
				Return Me.Layout.ActiveRow.Band
			End If
		End If

		Return Nothing
	End Function

	''' <summary>
	''' True when group-by rows are selected, or when nothing is selected, no cell is active and the
	''' active row is a group-by row. Selected cells or rows, or an active cell, make it False
	''' before the active row is looked at.
	''' </summary>
	Friend ReadOnly Property HasGroupByRowSelection() As Boolean
		Get
			Dim selection As Selected = Me.GetSelectedHelper()
			If selection IsNot Nothing Then
				If selection.HasGroupByRows Then
					Return True
				End If
				If selection.HasCells OrElse selection.HasRows Then
					Return False
				End If
				If Me.Layout.ActiveCell IsNot Nothing Then
					Return False
				End If
				If Me.Layout.ActiveRow IsNot Nothing Then
					Return Me.Layout.ActiveRow.IsGroupByRow
				End If
			End If

			Return False
		End Get
	End Property

#End Region 'HasGroupByRowSelection

#Region "GetSelected"

	''' <summary>
	''' Returns the grid's Selected object only when the layout belongs to an UltraGrid whose
	''' selection has been allocated. Otherwise it returns Nothing rather than reading
	''' grid.Selected.
	''' </summary>
	Friend Function GetSelectedHelper() As Selected
		Dim grid As UltraGrid = TryCast(Me.Layout.Grid, UltraGrid)
		If grid Is Nothing OrElse Not grid.HasSelectedBeenAllocated Then
			Return Nothing
		End If

		Return grid.Selected
	End Function

#End Region 'GetSelected

#Region "ScrollAndSelect"

	''' <summary>
	''' Selects the given cells on the grid. If SelectNewSelection returns False and at least one
	''' live cell remains, the first cell is optionally activated and the active item is optionally
	''' scrolled into view.
	''' </summary>
	Friend Sub ScrollAndSelect(ByVal cells As System.Collections.IList, ByVal scrollIntoView As Boolean, ByVal activateFirstCell As Boolean)
		Dim grid As UltraGrid = TryCast(Me.Layout.Grid, UltraGrid)

		If Not grid Is Nothing Then

			' Make sure all those cells are not disposed. Use a copy of the list.
			'
			Dim newList As New ArrayList
			For Each cell As UltraGridCell In cells
				If Not cell.Disposed Then
					newList.Add(cell)
				End If
			Next
			cells = newList

			If Not grid.SelectNewSelection(cells) AndAlso cells.Count > 0 Then
				Dim firstCell As UltraGridCell = CType(cells(0), UltraGridCell)
				If activateFirstCell AndAlso Not firstCell Is Nothing Then
					firstCell.Activate()
				End If
				If scrollIntoView Then
					grid.ScrollActiveItemIntoView()
				End If
			End If
		End If
	End Sub

#End Region 'ScrollAndSelect

#End Region 'Cells collection related methods

#Region "GetCellsCollection"

	''' <summary>
	''' Builds the operation's cell table from the current selection. It returns Nothing without
	''' setting error when the grid has no allocated selection, so callers must check both the
	''' result and error.
	''' </summary>
	Friend Function GetCurrentSelection(ByVal context As MultiCellOperationContext, ByRef [error] As Exception) As CellsCollection
		[error] = Nothing

		Dim selection As Selected = Me.GetSelectedHelper()
		If selection Is Nothing Then
			Return Nothing
		End If

		Return Me.GetCellsCollection(context, selection, [error])
	End Function

	''' <summary>
	''' Works in two steps: collect qualifying cells by selection priority, then validate them and
	''' lay them out.
	''' </summary>
	Friend Function GetCellsCollection(ByVal context As MultiCellOperationContext, ByVal selection As Selected, ByRef [error] As Exception) As CellsCollection
		' First obtain all the cells that need to be operated on.
		Dim cells() As UltraGridCell = Me.GetCellsForMultiCellOperation(context, selection)

		' Now convert the list of cells in cells array to a sparse table.
		Return Me.GetCellsCollection(context, cells, [error])
	End Function

	''' <summary>
	''' Validates the cells and lays them into a CellsCollection. It fails with an error when the
	''' array is empty, when cells come from different rows collections, or, for anything but
	''' Delete, when the sorted layout has gaps. Sorting with CellComparer must come before
	''' ConvertToSparseTable, because row ordinals are counted from consecutive runs of the same
	''' row.
	''' </summary>
	Friend Function GetCellsCollection(ByVal context As MultiCellOperationInfo.MultiCellOperationContext, ByVal cells() As UltraGridCell, ByRef [error] As Exception) As CellsCollection
		If cells Is Nothing OrElse cells.Length = 0 Then
			[error] = New System.InvalidOperationException(SR.GetString("MultiCellOperation_Error_NoCellsSelected"))
			Return Nothing
		End If

		' Make sure all cells are from the same collection.
		If Not GridUtils.IsFromSameRowsCollection(cells) Then
			[error] = New System.InvalidOperationException(SR.GetString("MultiCellOperation_Error_CrossParentSelection"))
			Return Nothing
		End If

		' Sorts in place, by vertical position first and then by visible column order.
		Utilities.SortMerge(cells, New CellComparer())

		Dim rowCount As Integer
		Dim columnCount As Integer
		Dim table() As UltraGridCell = Me.ConvertToSparseTable(cells, rowCount, columnCount, [error])
		If Not [error] Is Nothing Then
			Return Nothing
		End If

		' Verify non-nullness only for non-delete operation. A single selected cell
		' that isn't the last active cell can still be deleted this way.
		'
		If MultiCellOperation.Delete <> context.operationBeingPerformed Then

			' Make sure there are no null entries in the table, meaning the selection is
			' all rectangular.

			Dim hasNonNullEntries As Boolean = 0 > Array.IndexOf(table, Nothing)
			If Not hasNonNullEntries Then
				[error] = New InvalidOperationException(SR.GetString("MultiCellOperation_Error_NonRectangularSelection"))
				Return Nothing
			End If
		End If

		Return New CellsCollection(Me.Layout, table, rowCount, columnCount)
	End Function

	''' <summary>
	''' Builds a rowCount by columnCount block starting at anchorCell, taking consecutive visible
	''' columns from the anchor's position and following visible data rows in the anchor's rows
	''' collection. It fails with a too-many-rows or too-many-columns error when the grid runs out.
	''' For example, asking for 3 columns from position 5 of 6 visible columns yields only 1 column
	''' and fails.
	''' </summary>
	Friend Function GetRectangularSelection(ByVal anchorCell As UltraGridCell, ByVal rowCount As Integer, ByVal columnCount As Integer, ByRef [error] As Exception) As CellsCollection
		[error] = Nothing
		Dim band As UltraGridBand = anchorCell.Band

		' Let's first figure out the left most visible column that we need to use.
		Dim comparer As New CellComparer()
		Dim startColAlpaPos As Integer = comparer.GetAbsoluteLocation(anchorCell.Column)
		' GetAbsoluteLocation yields -1 when the anchor's column is not among the band's visible
		' columns.
		If startColAlpaPos < 0 Then
			[error] = New Exception("Invalid current selection.")
			Return Nothing
		End If

		' Get the columns specified by the number of cells in the outlook mode.
		Dim columns As New ArrayList()
		Dim c As UltraGridColumn
		' Stops at the first position past the last visible column, where GetColumnAt returns
		' Nothing.
		For i As Integer = 0 To columnCount - 1
			c = comparer.GetColumnAt(band, startColAlpaPos + i)
			If c Is Nothing Then
				Exit For
			Else
				columns.Add(c)
			End If
		Next i

		' Get the rows specified by the number of cells in the outlook mode.

		Dim anchorRow As UltraGridRow = anchorCell.Row
		Dim rowsCollection As RowsCollection = anchorRow.ParentCollection

		Dim rows As New ArrayList(rowCount)
		rows.Add(anchorRow)

		' Walks GetNextVisibleRow from the anchor over data rows only, until enough rows are
		' collected or none remain.
		While rows.Count < rowCount AndAlso Not anchorRow Is Nothing
			anchorRow = rowsCollection.GetNextVisibleRow(anchorRow, IncludeRowTypes.DataRowsOnly)
			If Not anchorRow Is Nothing Then
				rows.Add(anchorRow)
			End If
		End While

		If rows.Count < rowCount Then
			[error] = New InvalidOperationException(SR.GetString("MultiCell_Paste_Error_TooManyRows", rowCount, rows.Count))
			Return Nothing
		End If

		If columns.Count < columnCount Then
			[error] = New InvalidOperationException(SR.GetString("MultiCell_Paste_Error_TooManyColumns", columnCount, columns.Count))
			Return Nothing
		End If

		' Now get the cells from the rows and columns arrays.
		Dim cells((rows.Count * columns.Count) - 1) As UltraGridCell
		Dim m As Integer = 0
		For Each row As UltraGridRow In rows
			For Each column As UltraGridColumn In columns
				cells(m) = row.Cells(column)
				m += 1
			Next column
		Next row

		Return New CellsCollection(Me.Layout, cells, rows.Count, columns.Count)
	End Function

#End Region 'GetCellsCollection

#Region "Clipboard related methods"

#Region "ClipboardHasSuitableData"
	''' <summary>
	''' Probe only: with justCheckForExistence the helper returns as soon as a ClipboardData or
	''' String format is present, without fetching or parsing the data.
	''' </summary>
	Friend ReadOnly Property ClipboardHasSuitableData() As Boolean
		Get
			Dim data As ClipboardData
			Dim e As Exception
			Return Me.GetDataFromClipboardHelper(True, data, e)
		End Get
	End Property
#End Region 'ClipboardHasSuitableData

#Region "GetDataFromClipboard"

	''' <summary>
	''' Reads the clipboard, preferring an in-process ClipboardData object and falling back to
	''' string text parsed by ParserTSV with the layout's separators. Returns True when data was
	''' found or, in probe mode, merely present. An empty string gives False, and error is only
	''' reset here, never set.
	''' </summary>
	Private Function GetDataFromClipboardHelper(ByVal justCheckForExistence As Boolean, ByRef data As ClipboardData, ByRef [error] As Exception) As Boolean
		data = Nothing
		[error] = Nothing

		Dim clipboardDataObject As IDataObject = Clipboard.GetDataObject()

		' First check to see if the data on the clipboard has the UltraGridClipboardData object.
		If clipboardDataObject.GetDataPresent(GetType(ClipboardData)) Then
			If justCheckForExistence Then
				Return True
			End If

			data = TryCast(clipboardDataObject.GetData(GetType(ClipboardData)), ClipboardData)
			If Not data Is Nothing Then
				Return True
			End If
		End If

		If clipboardDataObject.GetDataPresent(GetType(String)) Then
			If justCheckForExistence Then
				Return True
			End If

			Dim txt As String = TryCast(clipboardDataObject.GetData(GetType(String)), String)
			' ParserTSV.Parse may still return Nothing for text that yields no cells, in which
			' case True comes back with data Nothing, so callers must check data.
			If Not txt Is Nothing AndAlso txt.Length > 0 Then
				data = ParserTSV.Parse(txt, m_layout)
				Return True
			End If
		End If

		Return False
	End Function

	''' <summary>
	''' Returns Nothing when no suitable data exists; callers check the returned data, not only
	''' error.
	''' </summary>
	Friend Function GetDataFromClipboard(ByRef [error] As Exception) As ClipboardData
		Dim data As ClipboardData
		Me.GetDataFromClipboardHelper(False, data, [error])
		Return data
	End Function

#End Region 'GetDataFromClipboard

#Region "GetClipboardDataObject"
	''' <summary>
	''' Builds the clipboard payload for copy and cut. The BeforeMultiCellOperation event fires
	''' first with the raw values, and cancelling it returns Nothing, which
	''' PerformMultiCellOperation treats as nothing copied. The values are then converted to display
	''' text in place, so the same holders feed all three formats: a ClipboardData object, separated
	''' text and an HTML clipboard stream.
	''' </summary>
	Private Function GetClipboardDataObject(ByVal cellValues As CellValuesCollection, ByVal fireBeforeMultiCellOperationEvent As Boolean) As IDataObject
		Dim dataObject As New DataObject()

		Dim context As New MultiCellOperationContext(MultiCellOperation.Copy)

		Dim grid As UltraGrid = TryCast(Me.Layout.Grid, UltraGrid)
		If fireBeforeMultiCellOperationEvent AndAlso Not grid Is Nothing Then
			Dim ea As New BeforeMultiCellOperationEventArgs(context.operationBeingPerformed, cellValues)
			grid.FireEvent(GridEventIds.BeforeMultiCellOperation, ea)
			If ea.Cancel Then
				Return Nothing
			End If
		End If

		' Convert Ultragrid cell values to display text first.
		cellValues.ConvertToDisplayText(context)
		' Quickly add an UltraGridClipboardData object to the dataobject.
		' Although this is completely meaningless for other processes, it
		' will help speedup performing multi-cell operations within the same
		' process.
		dataObject.SetData(GetType(ClipboardData), CreateUltraGridClipboardData(cellValues))
		dataObject.SetData(GetTabSeparatedText(cellValues))
		dataObject.SetData(DataFormats.Html, GetHtmlText(cellValues))

		Return dataObject

	End Function
	''' <summary>
	''' Tests the bit with value 4 in the band's resolved AllowMultiCellOperations flags; the text
	''' and HTML writers use the result to decide on a header row.
	''' </summary>
	Friend Function IncludeColumnHeaders(ByVal band As UltraGridBand) As Boolean
		' Include column headers only if it's allowed.
		Return Not (0 = (4 And CInt(band.AllowMultiCellOperationsResolved)))
	End Function
#End Region 'GetClipboardDataObject

#Region "Get cell text methods"

#Region "Cell and header text helpers"

#Region "CreateUltraGridClipboardData"

	''' <summary>
	''' Packs the table into a serializable ClipboardData. It takes one key per column from the
	''' first row, then, in row-major order, each cell's underlying Value alongside its holder
	''' value, which after ConvertToDisplayText is display text. Reading cells(0, i) requires a cell
	''' in every slot of the first row.
	''' </summary>
	Friend Function CreateUltraGridClipboardData(ByVal cellValues As CellValuesCollection) As ClipboardData
		Dim cells As CellsCollection = cellValues.Cells
		Dim columnKeys(cells.ColumnCount - 1) As String

		' Get the column keys first.
		For i As Integer = 0 To cells.ColumnCount - 1
			columnKeys(i) = cells(0, i).Column.Key
		Next i

		Dim count As Integer = cells.RowCount * cells.ColumnCount
		Dim cellValuesArray(count - 1) As Object
		Dim cellTexts(count - 1) As Object

		Dim m As Integer = 0
		' For Each over CellsCollection skips Nothing slots, so m matches the row-major slot index
		' only for a table without gaps.
		For Each cell As UltraGridCell In cells
			cellValuesArray(m) = cell.Value
			cellTexts(m) = cellValues(cell).Value
			m += 1
		Next cell

		Return New ClipboardData(columnKeys, cellValuesArray, cellTexts, cells.RowCount, cells.ColumnCount)
	End Function

#End Region 'CreateUltraGridClipboardData

#Region "GetCellValues"

	''' <summary>
	''' Creates a holder for each cell, seeded with the cell's current Value and marked as a data
	''' value rather than display text.
	''' </summary>
	Friend Function GetCellValues(ByVal cells As CellsCollection) As CellValuesCollection
		Dim cellValues As New CellValuesCollection(cells)
		For Each cell As UltraGridCell In cellValues.Cells
			cellValues(cell).Initialize(cell.Value, False)
		Next cell

		Return cellValues
	End Function

#End Region 'GetCellValues

#Region "GetCellTextHelper"

	''' <summary>
	''' Turns a holder's value into text, using an empty string for Nothing, and wraps it in the
	''' delimiter through GridUtils.ApplyDelimiters.
	''' </summary>
	Friend Function GetCellTextHelper(ByVal cvh As CellValueHolder, ByVal delim As String) As String
		' Get current value.
		Dim value As Object = cvh.Value

		' Convert to string.
		Dim currText As String = If(value IsNot Nothing, value.ToString(), Nothing)

		' Set to empty string if text is null.
		If currText Is Nothing Then
			currText = String.Empty
		End If

		' Apply delimiters only if specified.
		currText = GridUtils.ApplyDelimiters(currText, delim)

		Return currText
	End Function

#End Region 'GetCellTextHelper

#Region "GetColumnHeaderText"
	''' <summary>
	''' The header caption is flattened to one line by GridUtils.ToSingleLine; a Nothing cell gives
	''' an empty string.
	''' </summary>
	Friend Function GetColumnHeaderText(ByVal cell As UltraGridCell, ByVal delim As String) As String
		Dim currText As String = If(Not cell Is Nothing, GridUtils.ToSingleLine(cell.Column.Header.Caption), String.Empty)

		' Apply delimiters only if specified.
		currText = GridUtils.ApplyDelimiters(currText, delim)

		Return currText
	End Function
#End Region 'GetColumnHeaderText

#End Region 'Cell and header text helpers

#Region "GetTabSeparatedText"

	''' <summary>
	''' Writes the table as text: an optional header row, then cells joined by the layout's cell
	''' separator and rows joined by its row separator, with each value wrapped in the cell
	''' delimiter. No row separator follows the last row, but one does follow the header row, so
	''' ParserTSV reading the text back sees the captions as an ordinary first row.
	''' </summary>
	Friend Function GetTabSeparatedText(ByVal cellValues As CellValuesCollection) As Object
		Dim strBuilder As New StringBuilder()

		Dim cells As CellsCollection = cellValues.Cells
		' Tab is the default cell separator in ultra-grid. So this text should go to clipboards cell.
		Dim rowSep As String = Me.Layout.ClipboardRowSeparatorResolved
		Dim cellSep As String = Me.Layout.ClipboardCellSeparatorResolved
		Dim cellDel As String = Me.Layout.ClipboardCellDelimiterResolved

		' The header test uses the band of the top-left cell, and the captions come from the first
		' row's cells, one per column.
		If Me.IncludeColumnHeaders(cells(0, 0).Band) Then

			For i As Integer = 0 To cells.ColumnCount - 1
				' Get the header text with delimiters.
				Dim txt As String = Me.GetColumnHeaderText(cells(0, i), cellDel)

				strBuilder.Append(txt)

				If i + 1 < cells.ColumnCount Then
					strBuilder.Append(cellSep)
				End If
			Next i

			' End the row.
			strBuilder.Append(rowSep)

		End If

		For i As Integer = 0 To cells.RowCount - 1

			For j As Integer = 0 To cells.ColumnCount - 1

				' Get the cell text with delimiters.
				Dim currText As String = Me.GetCellTextHelper(cellValues(cells(i, j)), cellDel)
				strBuilder.Append(currText)

				If j + 1 < cells.ColumnCount Then
					' Reads the separators from the layout again instead of using the locals; both
					' come from the same resolved properties.
					strBuilder.Append(m_layout.ClipboardCellSeparatorResolved)
				End If
			Next j
			' try not to append row ending after the last row
			If i + 1 < cells.RowCount Then
				strBuilder.Append(m_layout.ClipboardRowSeparatorResolved)
			End If
		Next i

		Return strBuilder.ToString()
	End Function

#End Region 'GetTabSeparatedText

#Region "GetHtmlText"
	''' <summary>
	''' Produces the HTML clipboard format as UTF-8 bytes in a MemoryStream. The header lists byte
	''' offsets of the HTML and of the fragment, which are only known after the body is written, so
	''' a header with zero offsets goes in first and is replaced at the end. Each offset is padded
	''' to ten digits, so the real header has exactly the placeholder's length and the measured
	''' offsets stay valid.
	''' </summary>
	Friend Function GetHtmlText(ByVal cellValues As CellValuesCollection) As Object
		Dim cbEncoding As Encoding = Encoding.UTF8
		Dim cells As CellsCollection = cellValues.Cells

		' Create header.
		Dim sb As New StringBuilder()
		Dim tempHeader As String = "Version:1.0" & vbCrLf & "StartHTML:{0:0000000000}" & vbCrLf & "EndHTML:{1:0000000000}" & vbCrLf & "StartFragment:{2:0000000000}" & vbCrLf & "EndFragment:{3:0000000000}" & vbCrLf

		Dim headerString As String = String.Format(tempHeader, 0, 0, 0, 0)

		sb.Append(headerString)
		' startHTML is the byte length of the header alone, which is where the html tag begins.
		Dim startHTML As Integer = cbEncoding.GetByteCount(sb.ToString())
		sb.AppendFormat("<html><head><meta http-equiv=""Content-Type"" content=""text/html;charset={0}"" ></head>" & vbCrLf, cbEncoding.WebName)
		sb.Append("<body>" & vbCrLf)
		' startFragment points at the start of the StartFragment comment line, measured in UTF-8
		' bytes so non-ASCII text counts at its encoded size.
		Dim startFragment As Integer = cbEncoding.GetByteCount(sb.ToString())
		sb.Append("<!--StartFragment-->" & vbCrLf)

		sb.Append("<table>")

		If Me.IncludeColumnHeaders(cells(0, 0).Band) Then

			sb.Append("<tr>")

			For i As Integer = 0 To cells.ColumnCount - 1
				' Get text next; without delimiters.
				Dim txt As String = Me.GetColumnHeaderText(cells(0, i), Nothing)
				' Captions and cell texts are HTML-encoded, without delimiters, so characters such
				' as < and & show literally in the table.
				txt = HttpUtility.HtmlEncode(txt)

				sb.Append("<th>").Append(txt).Append("</th>")
			Next i

			' End the row.
			sb.Append("</tr>")
		End If

		For i As Integer = 0 To cells.RowCount - 1

			sb.Append("<tr>")

			For j As Integer = 0 To cells.ColumnCount - 1

				Dim currText As String = Me.GetCellTextHelper(cellValues(cells(i, j)), Nothing)

				currText = HttpUtility.HtmlEncode(currText)

				sb.Append("<td>").Append(currText).Append("</td>")
			Next j

			sb.Append("</tr>")
		Next i

		sb.Append("</table>")

		sb.Append(vbCrLf & "<!--EndFragment-->")
		' endFragment is measured after the EndFragment comment, so the fragment range includes
		' both marker comments.
		Dim endFragment As Integer = cbEncoding.GetByteCount(sb.ToString())

		sb.Append(vbCrLf & "</body></html>")
		Dim endHTML As Integer = cbEncoding.GetByteCount(sb.ToString())

		' Create true header.
		Dim realHeader As String = String.Format(tempHeader, startHTML, endHTML, startFragment, _
			endFragment)
		' The replacement is limited to the first headerString.Length characters, so only the
		' placeholder at the start is touched.
		sb.Replace(headerString, realHeader, 0, headerString.Length)

		Return New IO.MemoryStream(cbEncoding.GetBytes(sb.ToString()))
	End Function

#End Region 'GetHtmlText

#End Region 'Get cell text methods

#End Region 'Clipboard related methods

#Region "GetMultiCellOperationRelatedState"

	''' <summary>
	''' Combines CanPerformMultiCellOperation for each of the six operations into UltraGridState
	''' flags, starting from no flags set.
	''' </summary>
	Friend Function GetMultiCellOperationRelatedState() As UltraGridState
		Dim state As UltraGridState = CType(0, UltraGridState)

		' Set the bitflags for all the multi-cell operations that can be performed.
		If Me.CanPerformMultiCellOperation(MultiCellOperation.Copy) Then
			state = state Or UltraGridState.CanCopy
		End If

		If Me.CanPerformMultiCellOperation(MultiCellOperation.Cut) Then
			state = state Or UltraGridState.CanCut
		End If

		If Me.CanPerformMultiCellOperation(MultiCellOperation.Delete) Then
			state = state Or UltraGridState.CanDeleteCells
		End If

		If Me.CanPerformMultiCellOperation(MultiCellOperation.Paste) Then
			state = state Or UltraGridState.CanPaste
		End If

		If Me.CanPerformMultiCellOperation(MultiCellOperation.Redo) Then
			state = state Or UltraGridState.CanRedo
		End If

		If Me.CanPerformMultiCellOperation(MultiCellOperation.Undo) Then
			state = state Or UltraGridState.CanUndo
		End If

		Return state
	End Function

#End Region 'GetMultiCellOperationRelatedState

#Region "CanPerformMultiCellOperation"

	''' <summary>
	''' Decides availability in two passes. Copy, Cut, Delete and Paste first need a band from
	''' HasSelectionHelper that allows the operation. Then Copy, Cut and Paste fail on a group-by
	''' selection, Delete needs selected cells and no selected rows, Paste also needs clipboard
	''' data, and Redo and Undo ask ActionHistory. Any other operation value returns False.
	''' </summary>
	Friend Function CanPerformMultiCellOperation(ByVal operation As MultiCellOperation) As Boolean

		' Determine on which band this operation will be performed on.
		Select Case operation

			Case MultiCellOperation.Copy, _
					MultiCellOperation.Cut, _
					MultiCellOperation.Delete, _
					MultiCellOperation.Paste

				' First get the band that the operation will be performed based on the
				' current selection and active row/cell.
				Dim band As UltraGridBand = Me.HasSelectionHelper()

				If band Is Nothing OrElse Not band.IsMultiCellOperationAllowed(operation) Then
					Return False
				End If
		End Select

		Select Case operation
			Case MultiCellOperation.Copy, MultiCellOperation.Cut
				If Me.HasGroupByRowSelection Then
					Return False
				End If

			Case MultiCellOperation.Delete
				Dim selection As Selected = Me.GetSelectedHelper()
				If selection Is Nothing OrElse selection.HasRows OrElse Not selection.HasCells Then
					Return False
				End If

			Case MultiCellOperation.Paste
				If Me.HasGroupByRowSelection Then
					Return False
				End If

				' Paste returns here, and its availability depends only on whether a usable
				' clipboard format is present.
				Return Me.ClipboardHasSuitableData

			Case MultiCellOperation.Redo
				If Not Me.Layout.ActionHistory.CanRedo() Then
					Return False
				End If

			Case MultiCellOperation.Undo
				If Not Me.Layout.ActionHistory.CanUndo() Then
					Return False
				End If

			Case Else
				Return False
		End Select

		Return True
	End Function

#End Region 'CanPerformMultiCellOperation

#Region "PerformMultiCellOperation"

	''' <summary>
	''' Runs an operation against the current selection and returns whether it took effect. Copy and
	''' cut put the cells on the clipboard; cut and delete then reset cell values through a recorded
	''' action. Paste writes clipboard values into a block anchored at the top-left selected cell,
	''' and undo and redo go to ActionHistory. Any error collected along the way is passed to the
	''' grid's error handling once, at the end.
	''' </summary>
	Friend Function PerformMultiCellOperation(ByVal operation As MultiCellOperation) As Boolean
		' Obtain selection first.
		Dim grid As UltraGrid = TryCast(Me.Layout.Grid, UltraGrid)
		' Unlike GetSelectedHelper, this reads grid.Selected without checking
		' HasSelectedBeenAllocated.
		Dim selection As Selected = If(Not grid Is Nothing, grid.Selected, Nothing)
		If selection Is Nothing Then
			Return False
		End If

		Dim context As New MultiCellOperationInfo.MultiCellOperationContext(operation)
		Dim [error] As Exception = Nothing
		Dim result As Boolean = False

		Select Case operation

			Case MultiCellOperation.Copy, MultiCellOperation.Cut, MultiCellOperation.Delete

				Dim cells As CellsCollection = Me.GetCurrentSelection(context, [error])
				' cellValues is Nothing only when cells is Nothing.
				Dim cellValues As CellValuesCollection = If(Not cells Is Nothing, Me.GetCellValues(cells), Nothing)

				If [error] Is Nothing Then
					' If this is a copy or cut operation then copy the selection onto the clipboard first.

					Dim dataObject As IDataObject = If(MultiCellOperation.Delete <> operation, _
						Me.GetClipboardDataObject(cellValues, True), Nothing)

					' For Delete, dataObject is Nothing, so nothing goes to the clipboard; a
					' cancelled BeforeMultiCellOperation event also leaves it Nothing and result
					' stays False.
					If Not dataObject Is Nothing Then
						Try
							' A clipboard failure is stored as the error, and Exit Select skips
							' the reset below, so a cut does not clear cells that were not copied.
							Utilities.CopyToClipboard(dataObject, True)
							result = True
						Catch e As Exception
							[error] = e
							Exit Select
						End Try
					End If

					' AndAlso binds tighter than OrElse, so Delete always enters, Cut enters only
					' after the copy succeeded, and Copy never enters.
					If result AndAlso Not dataObject Is Nothing AndAlso MultiCellOperation.Cut = operation OrElse _
								MultiCellOperation.Delete = operation Then
						' Holders are reset to the column default, DBNull.Value, and the change
						' goes through ActionHistory as a MultiCellValuesAction.
						If cellValues.ResetCellValues(New MultiCellOperationContext(MultiCellOperation.Delete)) Then
							result = Me.PerformMultiCellValueActionHelper(context, cellValues)
						End If
					End If
				End If

				' (end of case for Copy, Cut, Delete operations)

			Case MultiCellOperation.Paste

				Dim clipboardData As ClipboardData = Me.GetDataFromClipboard([error])
				If Not clipboardData Is Nothing AndAlso [error] Is Nothing Then
					' Get the current selection first.
					Dim cells As CellsCollection = Me.GetCurrentSelection(context, [error])

					' Paste needs a non-empty selection; only its top-left cell is used, and the
					' block size comes from the clipboard data.
					If [error] Is Nothing AndAlso cells.RowCount > 0 AndAlso cells.ColumnCount > 0 Then
						' Now get the cells as per the outlook copy/cut/paste etc... mode that
						' allows copying and pasting of rectangular ranges.
						Dim anchorCell As UltraGridCell = cells(0, 0)

						' For example, clipboard data of 2 rows by 3 columns anchored at row r and
						' visible column c gives row r plus the next visible data row, across
						' columns c through c+2.
						cells = Me.GetRectangularSelection(anchorCell, clipboardData.RowCount, _
							clipboardData.ColumnCount, [error])

						If Not cells Is Nothing AndAlso [error] Is Nothing Then
							Dim cellValues As CellValuesCollection = Me.GetCellValues(cells)
							If Not cellValues Is Nothing Then
								' Set the new value in all the cell-value holder objects.
								cellValues.SetValues(clipboardData)

								' Perform an action that sets new values in cell-value holder objects
								' back on the cells.
								result = Me.PerformMultiCellValueActionHelper(context, cellValues)
							End If
						End If
					End If
				End If


			Case MultiCellOperation.Redo
				result = Me.Layout.ActionHistory.Redo()


			Case MultiCellOperation.Undo
				result = Me.Layout.ActionHistory.Undo()


			Case Else
				Return False
		End Select

		' Errors from any branch are handled here; grid is not Nothing, because the selection
		' could only have been found through it.
		If Not [error] Is Nothing Then
			Dim errorInfo As New MultiCellOperationErrorInfo(operation, Nothing, [error], Nothing, False)
			grid.InternalHandleMultiCellOperationError(errorInfo, False)

		End If

		Return result
	End Function

	''' <summary>
	''' Wraps the new holder values in a MultiCellValuesAction and hands it, with the context, to
	''' the layout's ActionHistory; the returned flag becomes the operation's result.
	''' </summary>
	Private Function PerformMultiCellValueActionHelper(ByVal context As MultiCellOperationContext, ByVal newCellValues As CellValuesCollection) As Boolean
		Dim history As ActionHistory = Me.Layout.ActionHistory
		Dim action As ActionFactory.MultiCellValuesAction = New ActionFactory.MultiCellValuesAction(history, newCellValues)
		Dim result As Boolean = history.PerformAction(context, action)

		Return result
	End Function


#End Region 'PerformMultiCellOperation

#End Region 'Private/Internal methods

#Region "CellValueHolder class"

	''' <summary>
	''' Per-cell staging record: a value that may be either a data value or display text, a flag
	''' saying which, a conversion error message, an Ignore flag and a same-value marker, all used
	''' by ConvertToDataValue.
	''' </summary>
	Public Class CellValueHolder

#Region "Member Variables"

		Private m_value As Object
		Private m_isValueDisplayText As Boolean
		Private m_ignore As Boolean = False
		Private m_conversionError As String = Nothing
		Private m_hasSameValue As Boolean = False
#End Region 'Member Variables

#Region "Constructor"

		Public Sub New(ByVal value As Object, ByVal isValueDisplayText As Boolean)
			Me.m_value = value
			Me.m_isValueDisplayText = isValueDisplayText
		End Sub

#End Region 'Constructor

#Region "Public properties"

		Public Property Value() As Object
			Get
				Return Me.m_value
			End Get
			Set(ByVal value As Object)
				Me.m_value = value
			End Set
		End Property

		Public Property IsValueDisplayText() As Boolean
			Get
				Return Me.m_isValueDisplayText
			End Get
			Set(ByVal value As Boolean)
				Me.m_isValueDisplayText = value
			End Set
		End Property

#End Region 'Public properties

#Region "Non-browsable properties"

		Friend Property ConversionError() As String
			Get
				Return Me.m_conversionError
			End Get
			Set(ByVal value As String)
				Me.m_conversionError = value
			End Set
		End Property

		''' <summary>
		''' True once ConversionError holds a message; the ClearCellAndContinue action sets it back
		''' to Nothing.
		''' </summary>
		Friend ReadOnly Property HasConversionError() As Boolean
			Get
				Return Not Me.ConversionError Is Nothing
			End Get
		End Property

		Friend Property Ignore() As Boolean
			Get
				Return Me.m_ignore
			End Get
			Set(ByVal value As Boolean)
				Me.m_ignore = value
			End Set
		End Property

		Friend Property HasSameValue() As Boolean
			Get
				Return Me.m_hasSameValue
			End Get
			Set(ByVal value As Boolean)
				Me.m_hasSameValue = value
			End Set
		End Property
#End Region 'Non-browsable properties

#Region "Internal methods"

		''' <summary>
		''' Replaces the value and its kind together; ConversionError, Ignore and HasSameValue are
		''' left as they are.
		''' </summary>
		Friend Sub Initialize(ByVal val As Object, ByVal isDisplayText As Boolean)
			Me.m_value = val
			Me.m_isValueDisplayText = isDisplayText
		End Sub

#End Region 'Internal methods

	End Class 'CellValueHolder class

#End Region 'CellValueHolder class

#Region "CellsCollection class"

	''' <summary>
	''' Row-major table of cells with fixed row and column counts, where the slot for (row, column)
	''' is row * ColumnCount + column. Slots may hold Nothing for non-rectangular selections. Count
	''' and enumeration cover only the cells that are not Nothing, while CopyTo copies every slot,
	''' gaps included.
	''' </summary>
	Public Class CellsCollection
		Implements System.Collections.ICollection, System.Collections.IEnumerable

#Region "Member Variables"

		Private m_layout As UltraGridLayout
		Private table() As UltraGridCell
		Private m_rowCount As Integer
		Private m_columnCount As Integer
		Private nonNullCount As Integer

#End Region 'Member Variables

#Region "Constructor"

		Friend Sub New(ByVal layout As UltraGridLayout, ByVal table() As UltraGridCell, ByVal rowCount As Integer, ByVal columnCount As Integer)
			Me.m_layout = layout
			Me.table = table
			Me.m_rowCount = rowCount
			Me.m_columnCount = columnCount
			' Count is computed once here from the slots that are not Nothing.
			Me.nonNullCount = Me.table.Length - GridUtils.GetElemCount(Me.table, Nothing)
		End Sub

#End Region 'Constructor

#Region "Public properties"

		''' <summary>
		''' Only the flat index is checked, so a column index of ColumnCount or more reads into the
		''' next row; in a 2x3 table, Item(0, 3) returns the same cell as Item(1, 0).
		''' </summary>
		Public Default ReadOnly Property Item(ByVal row As Integer, ByVal column As Integer) As UltraGridCell
			Get
				Return table(row * Me.ColumnCount + column)
			End Get
		End Property

#End Region 'Public properties

#Region "Non browsable"

		Friend ReadOnly Property Layout() As UltraGridLayout
			Get
				Return Me.m_layout
			End Get
		End Property

#End Region 'Non-browsable

#Region "Cells collection properties"

		Public ReadOnly Property RowCount() As Integer
			Get
				Return Me.m_rowCount
			End Get
		End Property

		Public ReadOnly Property ColumnCount() As Integer
			Get
				Return Me.m_columnCount
			End Get
		End Property

#End Region 'Cells collection properties

#Region "ICollection overrides"

		Private Sub ICopyTo(ByVal array As System.Array, ByVal index As Integer) Implements System.Collections.ICollection.CopyTo
			Me.table.CopyTo(array, index)
		End Sub

		Private ReadOnly Property ICount() As Integer Implements System.Collections.ICollection.Count
			Get
				Return Me.nonNullCount
			End Get
		End Property

		Private ReadOnly Property IIsSynchronized() As Boolean Implements System.Collections.ICollection.IsSynchronized
			Get
				Return Me.table.IsSynchronized
			End Get
		End Property

		Private ReadOnly Property ISyncRoot() As Object Implements System.Collections.ICollection.SyncRoot
			Get
				Return Me.table
			End Get
		End Property

#End Region 'ICollection overrides

#Region "IEnumerable overrides"

		''' <summary>
		''' Enumerates the table in row-major order, skipping Nothing slots through the non-null
		''' criteria.
		''' </summary>
		Private Function IGetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
			Return New GridUtils.MeetsCriteriaEnumerator(Me.table.GetEnumerator(), _
				New GridUtils.NonNullCriteria())
		End Function

#End Region 'IEnumerable overrides

#Region "Clone"

		''' <summary>
		''' Copies the slot array, so the clone's table is separate from this one while the cells
		''' themselves are shared.
		''' </summary>
		Friend Function Clone() As CellsCollection
			Return New CellsCollection(Me.Layout, CType(Me.table.Clone(), UltraGridCell()), _
					Me.m_rowCount, Me.m_columnCount)
		End Function

#End Region 'Clone

#Region "FirstCell and LastCell"

		''' <summary>
		''' Returns the first slot that is not Nothing in row-major order, or Nothing for an
		''' all-empty table; LastCell scans backwards the same way.
		''' </summary>
		Friend ReadOnly Property FirstCell() As UltraGridCell
			Get
				Dim firstCell_ As UltraGridCell = Nothing
				For i As Integer = 0 To Me.table.Length - 1
					firstCell_ = Me.table(i)
					If Not firstCell_ Is Nothing Then
						Exit For
					End If
				Next i

				Return firstCell_
			End Get
		End Property

		Friend ReadOnly Property LastCell() As UltraGridCell
			Get
				Dim lastCell_ As UltraGridCell = Nothing
				For i As Integer = Me.table.Length - 1 To 0 Step -1
					lastCell_ = Me.table(i)
					If Not lastCell_ Is Nothing Then
						Exit For
					End If
				Next i

				Return lastCell_
			End Get
		End Property

#End Region 'FirstCell and LastCell

	End Class 'CellsCollection class

#End Region 'CellsCollection class

#Region "CellValuesCollection class"

	''' <summary>
	''' Maps each cell of a CellsCollection, gaps excluded, to its own CellValueHolder, keyed by
	''' cell in a Hashtable. Holders start empty and are filled by GetCellValues, SetValues or
	''' ResetCellValues, then converted with ConvertToDisplayText or ConvertToDataValue.
	''' </summary>
	Public Class CellValuesCollection

#Region "Member Variables"

		Private table As Hashtable = Nothing
		Private m_cells As CellsCollection = Nothing

#End Region 'Member Variables

#Region "Constructor"

		Friend Sub New(ByVal cells As CellsCollection)
			Me.m_cells = cells
			table = CreateTable(cells)
		End Sub

#End Region 'Constructor

#Region "SetValues"

		''' <summary>
		''' Copies clipboard data into holders over the overlap of the two blocks; for example, a
		''' 3x2 table receiving 2x4 data fills 2 rows by 2 columns. Texts are preferred over values,
		''' so pasted text is marked as display text, and holders outside the overlap are left
		''' unchanged.
		''' </summary>
		Friend Sub SetValues(ByVal [values] As ClipboardData)
			Dim xRowCount As Integer = Math.Min(m_cells.RowCount, [values].RowCount)
			Dim xColumnCount As Integer = Math.Min(m_cells.ColumnCount, [values].ColumnCount)

			For i As Integer = 0 To xRowCount - 1
				For j As Integer = 0 To xColumnCount - 1
					Dim cell As UltraGridCell = m_cells(i, j)
					If Not cell Is Nothing Then
						' Get the value. Try the text value first.
						Dim v As Object = Nothing
						Dim isDisplayText As Boolean = False

						If [values].HasCellTexts Then
							v = [values].GetCellText(i, j)
							isDisplayText = True
						ElseIf [values].HasCellValues Then
							v = [values].GetCellValue(i, j)
							isDisplayText = False
						End If

						Me(cell).Initialize(v, isDisplayText)
					End If
				Next j
			Next i
		End Sub

#End Region 'SetValues

#Region "Fill table"

		Private Function CreateTable(ByVal cells As CellsCollection) As Hashtable
			Dim newTable As New Hashtable()

			For Each cell As UltraGridCell In cells
				' Hashtable.Add throws on a duplicate key, so each cell can appear only once in
				' the table.
				newTable.Add(cell, New CellValueHolder(Nothing, False))
			Next cell

			Return newTable
		End Function

#End Region 'Fill table

#Region "Exists"

		Public Function Exists(ByVal cell As UltraGridCell) As Boolean
			Return Me.table.ContainsKey(cell)
		End Function

		''' <summary>
		''' Guard used by the indexer: asking for a cell outside the collection throws
		''' ArgumentException instead of returning Nothing.
		''' </summary>
		Private Sub ValidateCell(ByVal cell As UltraGridCell)
			If Not Me.Exists(cell) Then
				Throw New ArgumentException("Invalid cell. Cell does not exist in the collection.", "cell")
			End If
		End Sub

#End Region 'Exists

#Region "Indexer"

		Public Default ReadOnly Property Item(ByVal cell As UltraGridCell) As CellValueHolder
			Get
				Me.ValidateCell(cell)

				Return CType(Me.table(cell), CellValueHolder)
			End Get
		End Property

#End Region 'Indexer

#Region "Cells property"

		Friend ReadOnly Property Cells() As CellsCollection
			Get
				Return Me.m_cells
			End Get
		End Property

#End Region 'Cells property

#Region "Clone"

		''' <summary>
		''' The clone gets its own cells table and its own Hashtable, but the entries point to the
		''' same CellValueHolder objects, so a change to a holder is seen through both.
		''' </summary>
		Friend Function Clone() As CellValuesCollection
			Dim cvc As CellValuesCollection = CType(Me.MemberwiseClone(), CellValuesCollection)
			cvc.m_cells = Me.m_cells.Clone()

			cvc.table = New Hashtable()
			For Each de As DictionaryEntry In table
				cvc.table.Add(de.Key, de.Value)
			Next de

			Return cvc
		End Function

#End Region 'Clone

		''' <summary>
		''' Each cell resets to DBNull.Value; the cell argument is not read.
		''' </summary>
		Friend Function GetColumnDefaultValue(ByVal cell As UltraGridCell) As Object
			Return DBNull.Value
		End Function

		''' <summary>
		''' Turns display-text holders into data values, reporting read-only cells and failed
		''' conversions through the grid's multi-cell error handling; holders marked Ignore are
		''' skipped. Returns False when a handler picks Revert. Returns True with stopCellExclusive
		''' set to the cell at which a handler picked Stop, and otherwise returns True with it left
		''' Nothing.
		''' </summary>
		Friend Function ConvertToDataValue(ByVal context As MultiCellOperationContext, ByRef stopCellExclusive As UltraGridCell, _
				ByVal checkForReadOnlyCells As Boolean) As Boolean

			stopCellExclusive = Nothing
			Dim grid As UltraGrid = TryCast(Me.Cells.Layout.Grid, UltraGrid)

			' Keep track of those columns we have fired the error event for, so we don't
			' fire too many events.
			'
			Dim columnsAlreadyReported As New Hashtable()

			Dim lastCell As UltraGridCell = Me.Cells.LastCell

			For Each cell As UltraGridCell In Me.Cells
				Dim cvh As CellValueHolder = Me(cell)
				If Not cvh.Ignore Then

					Dim multiCellOpError As MultiCellOperationErrorInfo = Nothing

					' Initially allow edit and if it turns out to be done because of read-only-ness
					' then turn it off.
					Dim allowEdit As Boolean = True

					' Prepare to fire MultiCellOperationError event.
					'
					Dim fireError As Boolean = cell IsNot lastCell

					' First check for read-only-ness of the cell.
					'
					If checkForReadOnlyCells AndAlso Not cell.CanBeModified Then
						' A cell that cannot be modified gets a read-only message and is not
						' converted, since the conversion block below only runs while
						' multiCellOpError is Nothing.
						Dim conversionError As String = SR.GetString("Error_Cell_ReadOnly", GridUtils.ToSingleLine(cell.Column.Header.Caption))

						cvh.ConversionError = conversionError

						' Don't perform the paste operation if it's a readonly cell.
						If cell.Column.IsReadOnly Then

							' If we have encountered the read only cell for the same column then don't bother
							' allowing the edit for it.
							'
							If columnsAlreadyReported.ContainsKey(cell.Column) Then
								allowEdit = False
							Else
								columnsAlreadyReported(cell.Column) = Nothing
							End If

							' Only fire the error event when there are at least two columns.
							'
							fireError = fireError AndAlso Not Me.Cells.ColumnCount < 2
						End If

						' Report the read-only cell as an InvalidOperationException.
						'
						multiCellOpError = New MultiCellOperationErrorInfo(context.operationBeingPerformed, _
							cell, New InvalidOperationException(conversionError), Nothing, fireError)

						' Set the default action to continue. The error handler will reset it.
						multiCellOpError.Action = MultiCellOperationErrorInfo.ErrorAction.[Continue]
					End If

					' Now if the new value is a display text, then convert it.
					'
					If multiCellOpError Is Nothing AndAlso cvh.IsValueDisplayText AndAlso TypeOf cvh.Value Is String Then
						Dim newVal As String = CType(cvh.Value, String)
						Dim conversionError As String = Nothing

						Dim newDataValue As Object = Nothing

						' An empty string in a nullable column becomes DBNull.Value without
						' calling the column's converter.
						If 0 = newVal.Length AndAlso cell.Column.IsNullable Then
							newDataValue = DBNull.Value
						Else
							newDataValue = cell.Column.ConvertDisplayTextToDataValue(cell.Row, newVal, conversionError)

							' A converter that returns Nothing with no message for non-empty text
							' is treated as a failed conversion with a generic message.
							If newDataValue Is Nothing AndAlso conversionError Is Nothing AndAlso newVal.Length > 0 Then
								conversionError = SR.GetString("DataErrorCellUpdateInvalidDataValue")
							End If
						End If

						If Not conversionError Is Nothing Then
							Dim oldVal As Object = cell.Value

							' A failed conversion is forgiven when the text equals the current
							' value, or when the text is empty and the cell holds DBNull or
							' Nothing. For example, empty text in a non-nullable column whose cell
							' is DBNull.Value keeps DBNull and sets HasSameValue.
							If newVal.Equals(oldVal) OrElse (0 = newVal.Length AndAlso (DBNull.Value Is oldVal OrElse Nothing Is oldVal)) Then
								' If the new value is the same as the old value then don't throw an error. This is same as 
								' the cell behavior in the grid.
								'
								conversionError = Nothing
								cvh.HasSameValue = True
								newDataValue = oldVal
							Else
								conversionError = SR.GetString("MultiCellOperation_Error_ConversionError", newVal, conversionError)

								cvh.ConversionError = conversionError

								multiCellOpError = New MultiCellOperationErrorInfo(context.operationBeingPerformed, _
									cell, New InvalidOperationException(conversionError), Nothing, fireError)
							End If
						End If

						' On success the holder takes the data value, while IsValueDisplayText is
						' left True.
						If conversionError Is Nothing Then
							cvh.Value = newDataValue
						End If
					End If

					If Not multiCellOpError Is Nothing Then

						' We don't want to restore any given cell values so change the action to clear
						' if it's supposed to revert.
						'
						If Not cell.Column.IsNullable AndAlso MultiCellOperationErrorInfo.ErrorAction.ClearCellAndContinue = multiCellOpError.Action Then
							multiCellOpError.Action = MultiCellOperationErrorInfo.ErrorAction.[Continue]
						End If

						If Not grid Is Nothing Then
							grid.InternalHandleMultiCellOperationError(multiCellOpError, Not allowEdit)
						End If

						' After the handler runs, Continue keeps the holder as it is;
						' ClearCellAndContinue clears the error and sets DBNull.Value; Revert
						' abandons the whole conversion; Stop records the cell and ends the loop
						' early.
						Select Case multiCellOpError.Action
							Case MultiCellOperationErrorInfo.ErrorAction.[Continue]
								' Do nothing here.

							Case MultiCellOperationErrorInfo.ErrorAction.ClearCellAndContinue
								cvh.ConversionError = Nothing
								cvh.Value = Me.GetColumnDefaultValue(cell)

							Case MultiCellOperationErrorInfo.ErrorAction.Revert
								Return False

							Case MultiCellOperationErrorInfo.ErrorAction.Stop
								' If the action is to stop the operation, then stop at the next item
								' that comes after this cell.
								'
								stopCellExclusive = cell
								Return True
						End Select
					End If

				End If
			Next cell

			Return True
		End Function

		''' <summary>
		''' Replaces each data value with the column's cell text for that row and flags it as
		''' display text. Holders already holding text are skipped, so a second call changes
		''' nothing, and context is not read.
		''' </summary>
		Friend Sub ConvertToDisplayText(ByVal context As MultiCellOperationContext)
			For Each cell As UltraGridCell In Me.Cells
				Dim cellValueHolder As CellValueHolder = Me(cell)
				If Not cellValueHolder Is Nothing AndAlso Not cellValueHolder.IsValueDisplayText Then

					Dim displayText As String = cell.Column.GetCellText(cell.Row, cellValueHolder.Value)
					cellValueHolder.Value = displayText
					cellValueHolder.IsValueDisplayText = True
				End If
			Next cell
		End Sub

		''' <summary>
		''' Sets every holder to the column default as a data value and returns True in every case.
		''' </summary>
		Friend Function ResetCellValues(ByVal context As MultiCellOperationContext) As Boolean
			For Each cell As UltraGridCell In Me.Cells

				Dim cellValueHolder As CellValueHolder = Me(cell)
				cellValueHolder.Initialize(GetColumnDefaultValue(cell), False)

			Next cell
			Return True
		End Function

	End Class 'CellValuesCollection class

#End Region 'CellValuesCollection class

#Region "UltraGridClipboardData class"

	''' <summary>
	''' Serializable snapshot of a copied block: column keys, row-major data values, display texts
	''' and the block size. Either array may be Nothing; ParserTSV creates one with texts only.
	''' </summary>
	<Serializable()> _
	Friend Class ClipboardData

#Region "Member variables"

		Private m_columnKeys() As String = Nothing
		Private m_cellValues() As Object = Nothing
		Private m_cellTexts() As Object = Nothing
		Private m_rowCount As Integer = 0
		Private m_columnCount As Integer = 0

#End Region 'Member variables

#Region "Constructor"

		Friend Sub New(ByVal columnKeys() As String, ByVal cellValues() As Object, ByVal cellTexts() As Object, _
				ByVal rowCount As Integer, ByVal columnCount As Integer)
			Me.m_columnKeys = columnKeys
			Me.m_cellValues = cellValues
			Me.m_cellTexts = cellTexts
			Me.m_rowCount = rowCount
			Me.m_columnCount = columnCount
		End Sub

#End Region 'Constructor

#Region "Cell value and text methods"

		''' <summary>
		''' Uses the same row-major index as CellsCollection; in a 3-column block, (1, 2) is slot 5.
		''' </summary>
		Public Function GetCellValue(ByVal row As Integer, ByVal column As Integer) As Object
			Return Me.CellValues(row * m_columnCount + column)
		End Function

		Public Function GetCellText(ByVal row As Integer, ByVal column As Integer) As Object
			Return Me.CellTexts(row * m_columnCount + column)
		End Function

#End Region 'Cell value and text methods

#Region "Public properites"

		Public Property ColumnKeys() As String()
			Get
				Return Me.m_columnKeys
			End Get
			Set(ByVal value As String())
				Me.m_columnKeys = value
			End Set
		End Property

		Public Property CellValues() As Object()
			Get
				Return Me.m_cellValues
			End Get
			Set(ByVal value As Object())
				Me.m_cellValues = value
			End Set
		End Property


		Public Property CellTexts() As Object()
			Get
				Return Me.m_cellTexts
			End Get
			Set(ByVal value As Object())
				Me.m_cellTexts = value
			End Set
		End Property

#End Region 'Public properites

#Region "Non-browsable properites"

		Friend ReadOnly Property HasCellValues() As Boolean
			Get
				Return Not Me.m_cellValues Is Nothing
			End Get
		End Property

		Friend ReadOnly Property HasCellTexts() As Boolean
			Get
				Return Not Me.m_cellTexts Is Nothing
			End Get
		End Property

#End Region 'Non-browsable properites

#Region "Cell count properites"

		Public Property RowCount() As Integer
			Get
				Return Me.m_rowCount
			End Get
			Set(ByVal value As Integer)
				Me.m_rowCount = value
			End Set
		End Property

		Public Property ColumnCount() As Integer
			Get
				Return Me.m_columnCount
			End Get
			Set(ByVal value As Integer)
				Me.m_columnCount = value
			End Set
		End Property

#End Region 'Cell count properites

	End Class

#End Region 'UltraGridClipboardData class

#Region "CellComparer class"

	''' <summary>
	''' Orders cells for the sparse-table layout: vertical position through
	''' Selected.SelectionPositionSortComparer.CompareRow first, then the column's index among the
	''' band's visible columns. Positions and the visible-column list are cached per instance, so
	''' each comparer reflects the column layout at its first use, and each method in this file
	''' creates its own comparer.
	''' </summary>
	Friend Class CellComparer
		Implements System.Collections.IComparer

#Region "GetAbsoluteLocation"

		' Returns the visible column at the given position in the band's visible column order.
		'
		Friend Function GetColumnAt(ByVal band As UltraGridBand, ByVal location As Integer) As UltraGridColumn
			Dim columns() As UltraGridColumn = Me.GetOrderedVisibleColumns(band)
			' A location past the last visible column returns Nothing.
			If location >= columns.Length Then
				Return Nothing
			Else
				Return columns(location)
			End If
		End Function

		' Returns the index at which the column appears in the band's visible column order.
		'
		Friend Function GetAbsoluteLocation(ByVal column As UltraGridColumn) As Integer
			' Positions are cached per column in columnAbsoluteLocations, including -1 for a
			' column missing from the visible list, so repeated sort comparisons do not rebuild
			' the list.
			Dim firstLoc As Object = Nothing

			If Not Me.columnAbsoluteLocations Is Nothing Then
				firstLoc = Me.columnAbsoluteLocations(column)
				If Not firstLoc Is Nothing Then
					Return CInt(firstLoc)
				End If
			End If

			Dim columns() As UltraGridColumn = Me.GetOrderedVisibleColumns(column.Band)
			Dim index As Integer = Array.IndexOf(columns, column)

			If Me.columnAbsoluteLocations Is Nothing Then
				Me.columnAbsoluteLocations = New Hashtable()
			End If

			Me.columnAbsoluteLocations(column) = index

			Return index
		End Function

		Private columnAbsoluteLocations As Hashtable = Nothing

		Private lastBand As UltraGridBand = Nothing
		Private lastOrderedColumns() As UltraGridColumn = Nothing
		''' <summary>
		''' Only the last band's list is cached; a call for a different band rebuilds and replaces
		''' it. The list follows GetFirstVisibleCol and then GetRelatedVisibleCol with
		''' NavigateType.Next in the active column scroll region.
		''' </summary>
		Private Function GetOrderedVisibleColumns(ByVal band As UltraGridBand) As UltraGridColumn()
			If Me.lastBand Is band AndAlso Not Me.lastOrderedColumns Is Nothing Then
				Return Me.lastOrderedColumns
			End If

			Dim list As New ArrayList()
			Dim c As UltraGridColumn = band.GetFirstVisibleCol(band.Layout.ActiveColScrollRegion, True, True)
			Do While Not c Is Nothing
				list.Add(c)
				c = band.GetRelatedVisibleCol(c, NavigateType.Next, True, True)
			Loop

			Me.lastOrderedColumns = CType(list.ToArray(GetType(UltraGridColumn)), UltraGridColumn())
			Me.lastBand = band

			Return Me.lastOrderedColumns
		End Function

#End Region 'GetAbsoluteLocation

#Region "CompareHorizLocation"

		Friend Function CompareHorizLocation(ByVal x As UltraGridCell, ByVal y As UltraGridCell) As Integer
			Dim li As Integer = Me.GetAbsoluteLocation(x.Column)
			Dim ri As Integer = Me.GetAbsoluteLocation(y.Column)

			' Cells in the same column compare equal here.
			Dim c As Integer = li.CompareTo(ri)

			Return c
		End Function

#End Region 'CompareHorizLocation

#Region "CompareVertLocation"

		Friend Function CompareVertLocation(ByVal x As UltraGridCell, ByVal y As UltraGridCell) As Integer
			Return Selected.SelectionPositionSortComparer.CompareRow(x.Row, y.Row)
		End Function

#End Region 'CompareVertLocation

#Region "Compare"

		''' <summary>
		''' Row order wins, and columns only break ties between cells of the same row.
		''' </summary>
		Friend Function Compare(ByVal xx As UltraGridCell, ByVal yy As UltraGridCell) As Integer
			Dim c As Integer = Me.CompareVertLocation(xx, yy)

			If c <> 0 Then
				Return c
			End If

			Return CompareHorizLocation(xx, yy)
		End Function

#End Region 'Compare

#Region "Compare IComparer Method"

		Private Function CompareIComparer(ByVal xObj As Object, ByVal yObj As Object) As Integer Implements System.Collections.IComparer.Compare

			Dim x As UltraGridCell = CType(xObj, UltraGridCell)
			Dim y As UltraGridCell = CType(yObj, UltraGridCell)

			Return Me.Compare(x, y)

		End Function

#End Region 'Compare IComparer Method

	End Class 'CellComparer class

#End Region 'CellComparer class

#Region "MultiCellOperationContext class"

	''' <summary>
	''' Carries which operation is running into the helpers; GetCellsCollection reads it to allow
	''' gaps for Delete.
	''' </summary>
	Friend Class MultiCellOperationContext
		Friend operationBeingPerformed As MultiCellOperation

		Friend Sub New(ByVal operationBeingPerformed As MultiCellOperation)
			Me.operationBeingPerformed = operationBeingPerformed
		End Sub 'New
	End Class 'MultiCellOperationContext class

#End Region 'MultiCellOperationContext class

#Region "ParserTSV class"

	''' <summary>
	''' Turns separated clipboard text into ClipboardData holding only display texts, using the
	''' layout's resolved row separator, cell separator and cell delimiter. Rows shorter than the
	''' widest row leave Nothing in their missing slots.
	''' </summary>
	Friend Class ParserTSV
		Private data As ClipboardData = Nothing
		Private text As String = Nothing
		Private cellSeparator As String = Nothing
		Private rowSeparator As String = Nothing
		Private cellDelimiter As String = Nothing
		Private Sub New(ByVal text As String, ByVal cellSeparator As String, ByVal rowSeparator As String, _
				ByVal cellDelimiter As String)
			Me.text = text
			Me.cellSeparator = cellSeparator
			Me.rowSeparator = rowSeparator
			Me.cellDelimiter = cellDelimiter
		End Sub

		''' <summary>
		''' Trims whitespace and strips one delimiter from each end when both ends have one and the
		''' text is long enough to hold two. With a one-character quote delimiter, a quoted ab
		''' becomes ab, while a lone quote is left alone.
		''' </summary>
		Friend Function RemoveDelimiters(ByVal text As String) As String
			If Not text Is Nothing Then
				text = text.Trim()

				Dim delimiter As String = Me.cellDelimiter

				If text.Length >= 2 * delimiter.Length AndAlso _
							text.StartsWith(delimiter) AndAlso _
							text.EndsWith(delimiter) Then

					' Remove delimiters.
					text = text.Substring(delimiter.Length, text.Length - 2 * delimiter.Length)
				End If
			End If

			Return text
		End Function

		''' <summary>
		''' Nothing or empty text returns Nothing, and a missing or empty separator returns the
		''' whole text as one item. A one-character separator uses String.Split, which keeps empty
		''' trailing items. Longer separators go through an escaped Regex.Split that drops empty
		''' trailing items and returns Nothing if every item is empty.
		''' </summary>
		Private Function Split(ByVal text As String, ByVal separator As String) As String()
			If text Is Nothing OrElse separator Is Nothing OrElse 0 = separator.Length OrElse 0 = text.Length Then
				If Not text Is Nothing AndAlso text.Length > 0 Then
					Return New String() {text}
				End If
				Return Nothing
			End If

			If 1 = separator.Length Then
				Return text.Split(separator.Chars(0))
			End If

			' Escaping makes the separator match literally, so characters such as | or . are not
			' read as pattern syntax.
			separator = Regex.Escape(separator)

			Dim items() As String = Regex.Split(text, separator, RegexOptions.ExplicitCapture Or RegexOptions.Singleline)

			' Trim off null entries at the end.
			Dim nonNullElem As Integer = items.Length - 1

			While nonNullElem >= 0 AndAlso (Nothing Is items(nonNullElem) OrElse 0 = items(nonNullElem).Length)
				nonNullElem -= 1
			End While

			If nonNullElem < 0 Then
				items = Nothing
			ElseIf nonNullElem <> items.Length - 1 Then
				Dim newItems(nonNullElem) As String
				Array.Copy(items, 0, newItems, 0, newItems.Length)
				items = newItems
			End If

			Return items
		End Function

		''' <summary>
		''' Splits the text into rows and each row into cells, storing each cell's text under
		''' Point(column, row). columnCount is the widest row, so rows of 3 cells and 1 cell give a
		''' 2x3 block with two Nothing slots. When rowCount * columnCount is zero, data stays
		''' Nothing.
		''' </summary>
		Private Sub Parse()
			Me.data = Nothing

			Dim cells As New Hashtable()

			Dim rows() As String = Split(text, Me.rowSeparator)

			Dim columnCount As Integer = 0
			Dim rowCount As Integer = 0

			If Not rows Is Nothing Then
				rowCount = rows.Length

				For i As Integer = 0 To rows.Length - 1
					Dim row As String = rows(i)

					' Rows for which Split returns Nothing still count toward rowCount and end up
					' as all Nothing slots.
					Dim cellTexts() As String = If(Not row Is Nothing, Split(row, cellSeparator), Nothing)

					If Not cellTexts Is Nothing Then
						columnCount = Math.Max(columnCount, cellTexts.Length)

						For j As Integer = 0 To cellTexts.Length - 1
							cells(New Point(j, i)) = Me.RemoveDelimiters(cellTexts(j))
						Next j
					End If
				Next i
			End If

			If rowCount * columnCount > 0 Then
				Dim array(rowCount * columnCount - 1) As Object

				For i As Integer = 0 To rowCount - 1
					For j As Integer = 0 To columnCount - 1
						' The Hashtable indexer returns Nothing for a missing key, which fills the
						' gaps.
						array(i * columnCount + j) = cells(New Point(j, i))
					Next j
				Next i

				Me.data = New ClipboardData(Nothing, Nothing, array, rowCount, columnCount)
			End If
		End Sub


		''' <summary>
		''' Creates a one-shot parser with the layout's current separators and returns its result,
		''' which may be Nothing.
		''' </summary>
		Friend Shared Function Parse(ByVal text As String, ByVal layout As UltraGridLayout) As ClipboardData
			Dim parser As New ParserTSV(text, layout.ClipboardCellSeparatorResolved, layout.ClipboardRowSeparatorResolved, layout.ClipboardCellDelimiterResolved)
			parser.Parse()
			Return parser.data
		End Function

	End Class 'ParserTSV class

#End Region 'ParserTSV class

End Class 'MultiCellOperationInfo class

#End Region 'MultiCellOperationInfo class and associated MultiCellOperationContext class
