Imports System.IO
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid

''' <summary>
''' The shipments grid: shows the subject's current view, tells the subject which shipments are
''' selected, how the view is sorted and filtered, and which rows were edited; commits edits when
''' the subject saves its data; drags the selected rows to the store tree; and removes Outbox
''' shipments with the Delete key.
''' </summary>
Public Class ShipmentList
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Raised only for a double-click on a cell whose row index is zero or more.
    ''' </summary>
    Public Event DoubleClickShipment(ByVal sender As Object, ByVal e As EventArgs)

    Friend WithEvents Grid As UltraGrid
    ''' <summary>
    ''' WithEvents moves the subject event handlers to each new subject as it is assigned.
    ''' </summary>
    Private WithEvents _subject As ShipperSubject
    ''' <summary>
    ''' True while DataSource is being set, so ReportSelection ignores the selection changes the
    ''' grid raises during rebinding.
    ''' </summary>
    Private _binding As Boolean = False
    ''' <summary>
    ''' Drag threshold box centred on the last left press over a row; Rectangle.Empty means no drag
    ''' is pending.
    ''' </summary>
    Private _dragStart As Rectangle = Rectangle.Empty

    ''' <summary>
    ''' The columns shown, in this order, with their captions; the others are hidden.
    ''' </summary>
    Private Shared ReadOnly ShownColumns(,) As String = { _
        {"StoreName", "Store"}, {"OrderNumber", "Order"}, {"OrderDate", "Date"}, _
        {"ShipToCompany", "Company"}, {"ShipToAttention", "Attention"}, {"ShipToCity", "City"}, _
        {"ShipToState", "State"}, {"ShipmentMethod", "Method"}, _
        {"ShipmentTrackingNumber", "Tracking Number"}, {"ConflictText", "Conflict"}}

    Public Sub New()
        MyBase.New()
        Grid = New UltraGrid
        Grid.Dock = DockStyle.Fill
        ' Clicks select whole rows and several may be selected, which feeds both ReportSelection
        ' and the drag.
        Grid.DisplayLayout.Override.SelectTypeRow = SelectType.Extended
        Grid.DisplayLayout.Override.CellClickAction = CellClickAction.RowSelect
        Grid.DisplayLayout.Override.AllowUpdate = DefaultableBoolean.False
        Grid.DisplayLayout.Override.AllowRowFiltering = DefaultableBoolean.False
        Grid.DisplayLayout.Override.RowSelectors = DefaultableBoolean.False
        Grid.DisplayLayout.AutoFitStyle = AutoFitStyle.ExtendLastColumn
        Grid.ReadOnly = True
        Controls.Add(Grid)
    End Sub

    Public Property Subject() As ISubject
        Get
            Return _subject
        End Get
        Set(ByVal Value As ISubject)
            ' CType throws for an ISubject that isn't a ShipperSubject; Nothing passes, and
            ' BindData then clears the grid.
            _subject = CType(Value, ShipperSubject)
            BindData()
        End Set
    End Property

    Public Property ShowFilters() As Boolean
        Get
            Return Grid.DisplayLayout.Override.AllowRowFiltering = DefaultableBoolean.True
        End Get
        Set(ByVal Value As Boolean)
            If Value Then
                Grid.DisplayLayout.Override.AllowRowFiltering = DefaultableBoolean.True
            Else
                Grid.DisplayLayout.Override.AllowRowFiltering = DefaultableBoolean.False
            End If
        End Set
    End Property

#Region " Binding "

    ''' <summary>
    ''' Shows the current view (a new view object is bound again; a new filter or sort on the same
    ''' view shows by itself) and reports the selection that results.
    ''' </summary>
    Private Sub BindData()
        If _subject Is Nothing Then
            Grid.DataSource = Nothing
            Return
        End If
        ' A reference check: the same view object is never rebound, but the selection is still
        ' reported below.
        If Not Grid.DataSource Is _subject.CurrentView Then
            _binding = True
            Try
                ' Finally clears the flag even when binding throws, so selection reporting doesn't
                ' stay off.
                Grid.DataSource = _subject.CurrentView
            Finally
                _binding = False
            End Try
        End If
        ReportSelection()
    End Sub

    Private Sub _subject_ShipmentViewChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _subject.ShipmentViewChanged
        BindData()
    End Sub

    Private Sub _subject_ShipmentTableChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _subject.ShipmentTableChanged
        BindData()
    End Sub

    Private Sub _subject_SaveData(ByVal sender As Object, ByVal e As EventArgs) Handles _subject.SaveData
        ' EndEdit commits a pending cell edit, and Update writes the active row out, which raises
        ' AfterRowUpdate and so reaches the subject's UpdateShipment.
        Grid.EndEdit()
        If Not Grid.ActiveRow Is Nothing Then
            Grid.ActiveRow.Update()
        End If
    End Sub

    Private Sub Grid_InitializeLayout(ByVal sender As Object, ByVal e As InitializeLayoutEventArgs) Handles Grid.InitializeLayout
        Dim columns As ColumnsCollection = e.Layout.Bands(0).Columns
        ' Everything is hidden first, so columns not listed in ShownColumns, including any added
        ' to the data later, stay hidden.
        For Each column As UltraGridColumn In columns
            column.Hidden = True
        Next
        For i As Integer = 0 To ShownColumns.GetUpperBound(0)
            If columns.Exists(ShownColumns(i, 0)) Then
                With columns(ShownColumns(i, 0))
                    .Hidden = False
                    .Header.Caption = ShownColumns(i, 1)
                    ' Position is the table index, so the order follows ShownColumns even when
                    ' some listed columns are absent; ConflictText gets position 9.
                    .Header.VisiblePosition = i
                End With
            End If
        Next
    End Sub

#End Region

#Region " Selection, sort, edits "

    ''' <summary>
    ''' The keys of the selected rows become the subject's current shipments.
    ''' </summary>
    Private Sub ReportSelection()
        ' Skipped during rebinding, so only selections the grid settles on after binding are
        ' reported.
        If _subject Is Nothing OrElse _binding Then Return
        Dim keys As New ShipmentKeyCollection
        For Each row As UltraGridRow In Grid.Selected.Rows
            ' Rows whose list object isn't a DataRowView add no key.
            If TypeOf row.ListObject Is DataRowView Then
                keys.Add(New ShipmentKey(DirectCast(row.ListObject, DataRowView).Row))
            End If
        Next
        ' Equal means the same keys in the same order, so the subject is assigned only on a real
        ' change; the same keys in another order still count as one.
        If Not keys.Equals(_subject.CurrentShipmentKeys) Then
            _subject.CurrentShipmentKeys = keys
        End If
    End Sub

    Private Sub Grid_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Grid.SelectionChanged
        ReportSelection()
    End Sub

    Private Sub Grid_Sorted(ByVal sender As Object, ByVal e As EventArgs) Handles Grid.Sorted
        If Not _subject Is Nothing AndAlso Not _subject.CurrentView Is Nothing Then
            ' The view's Sort string, as it stands after the grid has sorted, is handed to the
            ' subject.
            _subject.SetGridSort(_subject.CurrentView.Sort)
        End If
    End Sub

    Private Sub Grid_AfterRowUpdate(ByVal sender As Object, ByVal e As RowEventArgs) Handles Grid.AfterRowUpdate
        If Not _subject Is Nothing AndAlso TypeOf e.Row.ListObject Is DataRowView Then
            _subject.UpdateShipment(DirectCast(e.Row.ListObject, DataRowView))
        End If
    End Sub

    Private Sub Grid_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles Grid.CellDoubleClick
        If e.RowIndex >= 0 Then
            RaiseEvent DoubleClickShipment(Me, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Delete removes the selected Outbox shipments (the subject ignores rows in other stages).
    ''' </summary>
    Private Sub Grid_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Grid.KeyDown
        If e.KeyCode = Keys.Delete AndAlso Not _subject Is Nothing Then
            For Each row As UltraGridRow In Grid.Selected.Rows
                ' Every selected row is passed; marking the key handled stops further Delete
                ' handling of this key press.
                _subject.RemoveShipmentFromOutbox(row)
            Next
            e.Handled = True
        End If
    End Sub

#End Region

#Region " Drag "

    Private Sub Grid_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Grid.MouseDown
        ' Only a left press on a row arms a drag; any other press disarms it.
        If e.Button = MouseButtons.Left AndAlso Grid.HitTest(e.X, e.Y).RowIndex >= 0 Then
            Dim size As Size = SystemInformation.DragSize
            ' The system drag size centred on the press: with a 4×4 size at (100, 50) the box is x
            ' 98 to 102, y 48 to 52, and the drag starts once the pointer leaves it.
            _dragStart = New Rectangle(e.X - size.Width \ 2, e.Y - size.Height \ 2, size.Width, size.Height)
        Else
            _dragStart = Rectangle.Empty
        End If
    End Sub

    Private Sub Grid_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Grid.MouseMove
        If e.Button = MouseButtons.Left AndAlso Not _dragStart.IsEmpty AndAlso Not _dragStart.Contains(e.X, e.Y) Then
            ' Cleared before DoDragDrop so one press starts at most one drag; DoDragDrop returns
            ' only when the drag ends.
            _dragStart = Rectangle.Empty
            Dim rows As SelectedRowsCollection = Grid.Selected.Rows
            If rows.Count > 0 Then
                ' The data object is the grid's SelectedRowsCollection itself, so a drop target
                ' must accept that type.
                Grid.DoDragDrop(rows, DragDropEffects.Move)
            End If
        End If
    End Sub

#End Region

#Region " Commands "

    ''' <summary>
    ''' The row under a point given in screen coordinates, or Nothing.
    ''' </summary>
    Public Function GetRowFromPoint(ByVal point As Point) As UltraGridRow
        ' HitTest works in grid client coordinates, so the screen point is converted first.
        Dim client As Point = Grid.PointToClient(point)
        Dim index As Integer = Grid.HitTest(client.X, client.Y).RowIndex
        ' Guards the HitTest index before indexing Rows; misses and out-of-range results give
        ' Nothing.
        If index >= 0 AndAlso index < Grid.Rows.Count Then
            Return Grid.Rows(index)
        End If
        Return Nothing
    End Function

    Public Sub SelectAllRows(ByVal keys As Keys)
        Grid.SelectAll()
    End Sub

    ''' <summary>
    ''' Writes the shown columns of the rows in view, as a tab-separated table that spreadsheet
    ''' programs open.
    ''' </summary>
    Public Sub Export(ByVal fileName As String)
        Dim columns As New ArrayList
        For i As Integer = 0 To ShownColumns.GetUpperBound(0)
            ' A listed column is kept only if the view's table has it; with no subject or view no
            ' column qualifies, and the file gets an empty header line.
            If Not _subject Is Nothing AndAlso Not _subject.CurrentView Is Nothing AndAlso _subject.CurrentView.Table.Columns.Contains(ShownColumns(i, 0)) Then
                columns.Add(i)
            End If
        Next
        ' False overwrites any existing file; Encoding.UTF8 writes a byte-order mark first.
        Using writer As New StreamWriter(fileName, False, System.Text.Encoding.UTF8)
            Dim line As New ArrayList
            For Each i As Integer In columns
                line.Add(ShownColumns(i, 1))
            Next
            writer.WriteLine(String.Join(ControlChars.Tab, CType(line.ToArray(GetType(String)), String())))
            ' Returning inside Using still disposes the writer, so the header line reaches the
            ' file.
            If _subject Is Nothing OrElse _subject.CurrentView Is Nothing Then Return
            ' Enumerating the DataView yields its rows in the view's current sort and filter.
            For Each row As DataRowView In _subject.CurrentView
                line.Clear()
                For Each i As Integer In columns
                    ' Tabs and line breaks become spaces so each row stays on one line with the
                    ' same number of fields as the header; CrLf is replaced before Lf so a Windows
                    ' break becomes one space, and DBNull converts to an empty string.
                    line.Add(Convert.ToString(row(ShownColumns(i, 0))).Replace(ControlChars.Tab, " "c).Replace(ControlChars.CrLf, " ").Replace(ControlChars.Lf, " "c))
                Next
                writer.WriteLine(String.Join(ControlChars.Tab, CType(line.ToArray(GetType(String)), String())))
            Next
        End Using
    End Sub

#End Region

End Class
