' Shows the stores as a tree that the ShipperSubject filters and counts against. Tree.Nodes(0) is
' the root for all stores and Tree.Nodes(1) is the conflicts node. RebuildTree puts a node under
' the root for each store, holding an Inbox folder, one folder for each enabled carrier and an
' Outbox folder. Events from the subject refresh the bold and expanded state through UpdateCounts;
' a lookup-data change rebuilds the tree first. Selecting a node sends a view filter to the
' subject, and dropping grid rows on a folder asks the subject to move them, so Subject must be
' set before the tree is used.
Option Explicit On 
Imports GaldeVan.Shipper.Config
Imports GaldeVan.Shipper.CarrierAccess
Imports Infragistics.Win.UltraWinTree

Public Class StoreTree
    Inherits System.Windows.Forms.UserControl
    Implements IObserver

    'filter and display shipments
    'respond to user's command by sending to viewer/subject
    'viewer/subject tells when to update itself

    Public Shared StoreImage As Bitmap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("GaldeVan.Shipper.house.png"), False)
    ''' <summary>
    ''' The images are loaded once from embedded resources and shared by every instance; SpaceImage
    ''' pads carrier folders so their carrier icon sits one slot further right.
    ''' </summary>
    Public Shared SpaceImage As Bitmap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("GaldeVan.Shipper.spacer4.png"), False)
    Public Shared InboxImage As Bitmap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("GaldeVan.Shipper.inbox.png"), False)
    Public Shared OutboxImage As Bitmap = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("GaldeVan.Shipper.outbox.png"), False)

    ''' <summary>
    ''' WithEvents connects the Handles clauses below, so assigning a new subject unhooks the old
    ''' subject's events and hooks the new one's.
    ''' </summary>
    Private WithEvents _subject As ShipperSubject

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Property Subject() As ISubject Implements IObserver.Subject
        Get
            Return _subject
        End Get
        Set(ByVal Value As ISubject)
            Try
                ' Nothing clears the field; a subject that is not a ShipperSubject makes CType
                ' throw, so the error is published and the previous subject stays attached.
                _subject = CType(Value, ShipperSubject)
            Catch ex As Exception
                MyExceptionManager.Publish(ex)
            End Try
        End Set
    End Property

    Private Sub _subject_ConflictTableChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _subject.ConflictTableChanged
        Try
            UpdateCounts()
        Catch ex As Exception
            MyExceptionManager.Publish(ex)
        End Try
    End Sub

    Private Sub _subject_ConflictChanged(ByVal sender As Object, ByVal e As ShipmentChangedEventArgs) Handles _subject.ConflictChanged
        Try
            UpdateCounts()
        Catch ex As Exception
            MyExceptionManager.Publish(ex)
        End Try
    End Sub

    Private Sub _subject_LookupDataChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _subject.LookupDataChanged
        Try
            ' The rebuild runs first because UpdateCounts reads the Filter of the folder nodes
            ' that RebuildTree creates.
            RebuildTree()
            UpdateCounts()
        Catch ex As Exception
            MyExceptionManager.Publish(ex)
        End Try
    End Sub

    Private Sub _subject_ShipmentTableChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _subject.ShipmentTableChanged
        Try
            UpdateCounts()
        Catch ex As Exception
            MyExceptionManager.Publish(ex)
        End Try
    End Sub

    Private Sub _subject_ShipmentChanged(ByVal sender As Object, ByVal e As ShipmentChangedEventArgs) Handles _subject.ShipmentChanged
        Try
            UpdateCounts()
        Catch ex As Exception
            MyExceptionManager.Publish(ex)
        End Try
    End Sub

    Private Sub Tree_AfterSelect(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTree.SelectEventArgs) Handles Tree.AfterSelect
        Try
            ' Any selection other than the root or the conflicts node is treated as a store or
            ' folder node, and the cast below depends on that.
            If Not _subject Is Nothing AndAlso Not e.NewSelections Is Nothing AndAlso e.NewSelections.Count <> 0 Then
                Dim Node As UltraTreeNode = e.NewSelections(0)
                If Node Is Tree.Nodes(1) Then
                    ' The conflicts view shows only rows whose ConflictType differs from the
                    ' integer value of Conflicts.Ok.
                    _subject.SetViewFilter("Conflicts", "Conflicts", String.Format("ConflictType<>{0}", CType(Conflicts.Ok, Integer)))
                ElseIf Node Is Tree.Nodes(0) Then
                    _subject.SetViewFilter("All Stores", "Shipments", Nothing)
                Else
                    Dim Path As String
                    Dim AccountNode As StoreTreeNode
                    AccountNode = CType(Node, StoreTreeNode)
                    ' FullPath starts with the root text and separator, which are stripped to form
                    ' the view title, e.g. root "R", separator "\" and path "R\Main\Inbox" give
                    ' "Main\Inbox".
                    Path = AccountNode.FullPath.Substring(Tree.Nodes(0).Text.Length + Tree.PathSeparator.Length)
                    _subject.SetViewFilter(Path, "Shipments", AccountNode.Filter)
                End If
            End If
        Catch ex As Exception
            MyExceptionManager.Publish(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Takes screen coordinates and makes the node under them active, so later commands act on it;
    ''' over empty space it returns Nothing and leaves the active node unchanged.
    ''' </summary>
    Public Function GetNode(ByVal position As Drawing.Point) As UltraTreeNode
        Dim node As UltraTreeNode = Tree.GetNodeFromPoint(PointToClient(position))
        If node Is Nothing Then
            Return Nothing
        Else
            Tree.ActiveNode = node
            Return node
        End If
    End Function

    ''' <summary>
    ''' Expects coordinates relative to Tree, and returns Nothing for empty space or for any hit
    ''' that is not a StoreTreeNode.
    ''' </summary>
    Private Function StoreNodeAt(ByVal pos As Drawing.Point) As StoreTreeNode
        Dim hit As UltraTreeNode = Tree.GetNodeFromPoint(pos)
        If TypeOf hit Is StoreTreeNode Then
            Return CType(hit, StoreTreeNode)
        End If
        Return Nothing
    End Function

    Private Sub RebuildTree()
        Dim folderNode As StoreTreeNode

        Dim Root As UltraTreeNode = Tree.Nodes(0)
        ' Clearing the root's children discards every earlier store and folder node along with its
        ' counts; the conflicts node is a sibling of the root and is untouched.
        Root.Nodes.Clear()

        Dim storeNode As StoreTreeNode
        Dim carrier As ICarrierInterface

        For Each store As StoreConfig In ShipperConfiguration.Instance.Stores.Sorted
            storeNode = New StoreTreeNode(store.Name)
            storeNode.Carrier = String.Empty
            ' A store node's filter covers all of that store's shipments, e.g. store Main gives
            ' Storename='Main'.
            storeNode.Filter = String.Format("Storename='{0}'", store.Name)
            storeNode.Store = store.Name

            storeNode.Expanded = False
            Root.Nodes.Add(storeNode)

            storeNode.LeftImages.Add(StoreImage)

            folderNode = New StoreTreeNode(String.Format("{0}~Inbox", store.Name), "Inbox")
            folderNode.Carrier = String.Empty
            ' The filter adds the stage as an integer; the Outbox filter below differs from this
            ' one only in the stage.
            folderNode.Filter = String.Format("Storename='{0}' AND StageID={1}", store.Name, CInt(ShipmentStages.Inbox))
            folderNode.Stage = ShipmentStages.Inbox
            folderNode.Store = store.Name
            folderNode.LeftImages.Add(InboxImage)
            folderNode.UnreadSize = New System.Drawing.Size(30, 16)
            storeNode.Nodes.Add(folderNode)

            For Each carrier In Wrapper.FindCarriers
                ' Only enabled carriers get a ready-to-ship folder (a carrier never set up has no settings).
                If Not ShipperConfiguration.Instance.CarrierSettings.Item(carrier.Guid) Is Nothing AndAlso ShipperConfiguration.Instance.CarrierSettings.Item(carrier.Guid).Enabled = True Then
                    folderNode = New StoreTreeNode(String.Format("{0}~{1}", store.Name, carrier.Guid), carrier.Name)
                    folderNode.Carrier = carrier.Guid
                    ' Ready-to-ship shipments are also split by ShipmentProcessor, so each one is
                    ' counted under the folder of its own carrier's Guid.
                    folderNode.Filter = String.Format("Storename='{0}' AND StageID={1} AND ShipmentProcessor='{2}'", store.Name, CInt(ShipmentStages.ReadyToShip), carrier.Guid)
                    folderNode.Stage = ShipmentStages.ReadyToShip
                    folderNode.Store = store.Name
                    folderNode.LeftImages.Add(SpaceImage)
                    folderNode.LeftImages.Add(carrier.FolderIcon)
                    folderNode.UnreadSize = New System.Drawing.Size(30, 16)
                    storeNode.Nodes.Add(folderNode)
                End If
            Next

            folderNode = New StoreTreeNode(String.Format("{0}~Outbox", store.Name), "Outbox")
            folderNode.Carrier = String.Empty
            folderNode.Filter = String.Format("Storename='{0}' AND StageID={1}", store.Name, CInt(ShipmentStages.Outbox))
            folderNode.Stage = ShipmentStages.Outbox
            folderNode.Store = store.Name
            folderNode.LeftImages.Add(OutboxImage)
            folderNode.UnreadSize = New System.Drawing.Size(30, 16)
            storeNode.Nodes.Add(folderNode)
        Next

        Root.Expanded = True
        ' Selection goes back to the root, because any folder node that was selected was removed
        ' by the clear.
        Root.Selected = True
    End Sub

    Private Sub UpdateCounts()
        ' Does nothing while the subject has no current view; _subject must already be set, or
        ' this line throws and the calling handler publishes the error.
        If Not _subject.CurrentView Is Nothing Then
            Dim i As Integer
            Dim folderNode As StoreTreeNode
            ' Each store's total is the sum of its folder counts, e.g. Inbox 2, carrier 0 and
            ' Outbox 1 give 3, which bolds and expands the store; a total of 0 collapses it and
            ' restores the default font.
            For Each node As StoreTreeNode In Tree.Nodes(0).Nodes
                i = 0
                For Each folderNode In node.Nodes
                    folderNode.UnreadCount = _subject.GetShipmentCount(folderNode.Filter)
                    i = i + folderNode.UnreadCount
                Next
                If i > 0 Then
                    node.Override.NodeAppearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                    node.Expanded = True
                Else
                    node.Override.NodeAppearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.Default
                    node.Expanded = False
                End If
            Next
            ' The conflicts node is bold whenever the subject reports at least one conflict.
            If _subject.GetConflictCount > 0 Then
                Tree.Nodes(1).Override.NodeAppearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
            Else
                Tree.Nodes(1).Override.NodeAppearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.Default
            End If
        End If
    End Sub

    Private Sub Tree_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Tree.DragDrop
        Dim pos As Drawing.Point = Tree.PointToClient(New Drawing.Point(e.X, e.Y))
        ' Drops on empty space, on the root (level 0) or on a store node (level 1) are refused; a
        ' folder node gives its store, stage and carrier so the subject can move the selected
        ' shipments there.
        Dim Node As StoreTreeNode = StoreNodeAt(pos)
        If Node Is Nothing Then
            e.Effect = DragDropEffects.None
        ElseIf Node.Level < 2 Then
            e.Effect = DragDropEffects.None
        Else
            _subject.CommandMoveSelectedToFolder(Node.Store, Node.Stage, Node.Carrier)
        End If
    End Sub

    Private Sub Tree_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Tree.DragOver
        Dim pos As Drawing.Point = Tree.PointToClient(New Drawing.Point(e.X, e.Y))
        Dim Node As StoreTreeNode = StoreNodeAt(pos)
        If Node Is Nothing Then
            e.Effect = DragDropEffects.None
        ElseIf Node.Level < 2 Then
            e.Effect = DragDropEffects.None
        Else
            ' See if the dragged records match the node we are dragging over...
            Dim selRows As Infragistics.Win.UltraWinGrid.SelectedRowsCollection = CType(e.Data.GetData(GetType(Infragistics.Win.UltraWinGrid.SelectedRowsCollection)), Infragistics.Win.UltraWinGrid.SelectedRowsCollection)
            If Not selRows Is Nothing AndAlso selRows.Count > 0 Then
                Dim cell As Infragistics.Win.UltraWinGrid.UltraGridCell = selRows(0).Cells("StoreName")
                Dim storeName As String = Convert.ToString(cell.Value)
                ' Store names are compared case-insensitively, e.g. rows from "main" may go onto a
                ' folder of store "Main", but not onto a folder of another store.
                If String.Compare(storeName, Node.Store, True) <> 0 Then
                    e.Effect = DragDropEffects.None
                    Return
                End If
                ' Every dragged row must match the first row's store, and no row may already be in
                ' the Outbox stage; a single failing row refuses the whole drag.
                For Each row As Infragistics.Win.UltraWinGrid.UltraGridRow In selRows
                    cell = row.Cells("StoreName")
                    If String.Compare(storeName, Convert.ToString(cell.Value), True) <> 0 Then
                        e.Effect = DragDropEffects.None
                        Return
                    End If
                    cell = row.Cells("StageID")
                    If CInt(cell.Value) = CInt(ShipmentStages.Outbox) Then
                        e.Effect = DragDropEffects.None
                        Return
                    End If
                Next
            End If
            ' Reached when every check passed or the data carried no grid rows.
            e.Effect = DragDropEffects.Move
        End If
    End Sub

End Class
