' Builds a tree of folders so the user can choose where shipments go, and reports that choice.
' When a subject is assigned, BindData reads the store names from the subject's current shipment
' keys. It adds one node for each distinct store, and each store node gets an Inbox holding one
' node per carrier found, plus an Outbox. Stage, StoreName and CarrierGuid all read the full path
' of the first selected node, so each describes whatever is selected at the moment it is read. The
' accept button is enabled only while a node is selected.
Imports GaldeVan.Shipper.Config

Public Class MoveToFolder
    Implements IObserver

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

#Region "Data Binding"

    Private Sub BindData()
        ' The folder will contain a list of stores, carriers, and 
        ' the standard inbox, outbox, etc.
        Dim storeNames As New Config.StringCollection
        ' Several shipments can share a store, so the Contains check keeps one entry per name in
        ' first-seen order; keys from stores A, B, A give the list A, B.
        For Each key As ShipmentKey In Me._subject.CurrentShipmentKeys.ToArray
            If storeNames.Contains(key.Storename) = False Then
                storeNames.Add(key.Storename)
            End If
        Next

        Dim inboxNode, outboxNode, storeNode, carrierNode As Infragistics.Win.UltraWinTree.UltraTreeNode
        For Each store As String In storeNames
            storeNode = Nothing
            storeNode = Me.Folders.Nodes.Add(store)
            storeNode.LeftImages.Add(StoreTree.StoreImage)

            ' Inbox
            inboxNode = Nothing
            inboxNode = storeNode.Nodes.Add("Inbox")
            inboxNode.LeftImages.Add(StoreTree.InboxImage)

            ' Carrier folders start in the inbox
            For Each carrier As CarrierAccess.ICarrierInterface In CarrierAccess.Wrapper.FindCarriers
                carrierNode = Nothing
                carrierNode = inboxNode.Nodes.Add(carrier.Name)
                carrierNode.LeftImages.Add(carrier.SmallIcon)
                ' The carrier's Guid is kept in the node's Tag so that CarrierGuid can return it
                ' when this node is selected.
                carrierNode.Tag = carrier.Guid
            Next

            outboxNode = Nothing
            outboxNode = storeNode.Nodes.Add("Outbox")
            outboxNode.LeftImages.Add(StoreTree.OutboxImage)

            ' Expanding each store node shows its Inbox, carrier folders and Outbox without extra
            ' clicks.
            storeNode.ExpandAll()
        Next

    End Sub

#End Region

#Region "Properties"

#Region "Subject (Legacy)"

    ' Member variables
    ' This override ensures that we know when the subject is changing
    ' and when it is a good time to bind the data.
    Public Property Subject() As ISubject Implements IObserver.Subject
        Set(ByVal Value As ISubject)
            ' Don't need the subject and won't need it after
            ' the data has been bound.
            Me._subject = CType(Value, ShipperSubject)
            ' The tree is bound on each assignment that is not Nothing; assigning Nothing leaves
            ' the tree as it is.
            If Value Is Nothing = False Then
                Me.BindData()
            End If
        End Set
        Get
            Return Me._subject
        End Get
    End Property
    Private WithEvents _subject As ShipperSubject

#End Region

    Public ReadOnly Property CarrierGuid() As String
        Get
            ' Only carrier nodes hold a Guid in Tag, so any other selection yields an empty
            ' string.
            If Me.Stage = ShipmentStages.Carrier Then
                Return Convert.ToString(Me.Folders.SelectedNodes(0).Tag)
            End If
            Return String.Empty
        End Get
    End Property

    Public ReadOnly Property Stage() As ShipmentStages
        Get
            If Me.Folders.SelectedNodes.Count = 0 Then
                Return ShipmentStages.Inbox
            End If

            Dim fullpath As String = Me.Folders.SelectedNodes(0).FullPath
            ' Splitting on the tree's separator gives one segment for a store node, two for its
            ' Inbox or Outbox, and three for a carrier under Inbox; Stage tells the levels apart
            ' by that count.
            Dim pathSegments() As String = fullpath.Split(Me.Folders.PathSeparator)
            If pathSegments.Length > 1 Then
                If pathSegments.Length = 2 Then
                    Select Case pathSegments(1)
                        Case "Inbox"
                            Return ShipmentStages.Inbox
                        Case "Outbox"
                            Return ShipmentStages.Outbox
                    End Select
                Else
                    ' Folders added by carriers
                    Return ShipmentStages.Carrier
                End If
            Else
                ' A bare store node counts as that store's Inbox.
                Return ShipmentStages.Inbox
            End If

        End Get
    End Property

    Public ReadOnly Property StoreName() As String
        Get
            If Me.Folders.SelectedNodes.Count = 0 Then
                Return String.Empty
            End If

            ' The first segment of any node's path is its store node's text, so a carrier node two
            ' levels down still reports its store.
            Dim fullpath As String = Me.Folders.SelectedNodes(0).FullPath
            Dim pathSegments() As String = fullpath.Split(Me.Folders.PathSeparator)
            If pathSegments.Length > 0 Then
                Return pathSegments(0)
            Else
                Return String.Empty
            End If

        End Get
    End Property

#End Region

    Private Sub Folders_AfterSelect(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTree.SelectEventArgs) Handles Folders.AfterSelect
        Me.AcceptBtn.Enabled = Me.Folders.SelectedNodes.Count > 0
    End Sub
End Class
