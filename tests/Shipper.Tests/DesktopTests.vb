Imports System.Data.Odbc
Imports System.IO
Imports System.Windows.Forms
Imports GaldeVan.Shipper
Imports GaldeVan.Shipper.Config
Imports GaldeVan.Shipper.DataAccess.ShipperService
Imports Infragistics.Win.UltraWinTree

''' <summary>
''' The desktop program's jobs, through ShipperSubject as the main window joins it (tries start at
''' the window, behind the licence check). Each job runs in its own AppDomain with its own
''' settings file and user profile, so the other tests and the user keep theirs.
''' </summary>
Public Class DesktopTests

    ''' <summary>
    ''' FreshDomain.Run calls the job by name in a new AppDomain, so each string passed here must
    ''' match a public method of DesktopJobs exactly. The "Desktop.Tests.settings" file keeps these
    ''' jobs' settings apart from those of other test classes.
    ''' </summary>
    Private Shared Sub Run(ByVal job As String)
        FreshDomain.Run(GetType(DesktopJobs), job, "Desktop.Tests.settings")
    End Sub

    <Fact>
    Public Sub WindowShowsStoreFoldersAndOfflineShipments()
        Run("WindowShowsStoreFoldersAndOfflineShipments")
    End Sub

    <Fact>
    Public Sub ChoosingAFolderFiltersTheShipments()
        Run("ChoosingAFolderFiltersTheShipments")
    End Sub

    <Fact>
    Public Sub ChoosingAShipmentShowsItsPackingSlip()
        Run("ChoosingAShipmentShowsItsPackingSlip")
    End Sub

    <Fact>
    Public Sub StoreAddedInOptionsShowsInTheTree()
        Run("StoreAddedInOptionsShowsInTheTree")
    End Sub

    <Fact>
    Public Sub ShipmentMarkedShippedMovesToTheOutbox()
        Run("ShipmentMarkedShippedMovesToTheOutbox")
    End Sub

    <Fact>
    Public Sub MovingAShipmentToACarrierWritesItsInbox()
        Run("MovingAShipmentToACarrierWritesItsInbox")
    End Sub

    <Fact>
    Public Sub SendReceiveErrorShowsAsAToast()
        Run("SendReceiveErrorShowsAsAToast")
    End Sub

    ' The store's service: the BVC5 service behind the test's licence, as Bvc5Tests runs it.
    <Fact>
    Public Sub ReceivedShipmentsShowInTheStoresInbox()
        ' The service address is passed through an environment variable because the job runs in
        ' another AppDomain. Environment variables belong to the whole process, so UseService
        ' inside the job reads this same value. Serve() runs here, in the test's own domain,
        ' before the job starts.
        Environment.SetEnvironmentVariable("DESKTOP_TESTS_SERVICE", Bvc5Tests.Runner().Serve())
        Run("ReceivedShipmentsShowInTheStoresInbox")
    End Sub

    <Fact>
    Public Sub RefusedSendNowIsReportedOnce()
        ' The same hand-over as above. The job appends "refused/" to this address.
        Environment.SetEnvironmentVariable("DESKTOP_TESTS_SERVICE", Bvc5Tests.Runner().Serve())
        Run("RefusedSendNowIsReportedOnce")
    End Sub

    <Fact>
    Public Sub MovingShipmentsToAFolderWritesTheCarriersInbox()
        Run("MovingShipmentsToAFolderWritesTheCarriersInbox")
    End Sub

    <Fact>
    Public Sub ResolvedConflictLeavesTheConflictsList()
        Run("ResolvedConflictLeavesTheConflictsList")
    End Sub

    <Fact>
    Public Sub FolderShowsOnlyItsShipmentsAfterTheConflicts()
        Run("FolderShowsOnlyItsShipmentsAfterTheConflicts")
    End Sub

End Class

''' <summary>
''' Jobs run inside the fresh AppDomain. As a MarshalByRefObject, CreateInstanceAndUnwrap hands back
''' a proxy, so the window, the configuration and the data stay in that domain. Each public job
''' starts with Open, drives the window, and ends with Close. Every helper reads the _window field
''' that Open sets.
''' </summary>
Public Class DesktopJobs
    Inherits MarshalByRefObject

    ''' <summary>
    ''' This is the only store Open configures, and Folder looks for folder nodes only under it.
    ''' </summary>
    Private Const Store As String = "Desk Store"
    ''' <summary>
    ''' This carrier key is used both for CarrierSettings and for Wrapper.Carrier lookups, and it
    ''' appears again in the method translation so that Ground shipments map to this carrier.
    ''' </summary>
    Private Const FedEx As String = "14E04115-637D-40b4-B31F-DE6642D82F33"
    Private _window As MainForm

    ''' <summary>
    ''' One store; offline data with two shipments in its Inbox and one in its Outbox; the window
    ''' opened on them. withFedEx: FedEx enabled (the window's start initializes it) and the
    ''' store's Ground method mapped to its Ground service.
    ''' </summary>
    Private Sub Open(Optional ByVal withFedEx As Boolean = False)
        ' The configuration is saved and the offline data is written before MainForm is created,
        ' so both are in place when the window starts.
        Dim config As ShipperConfiguration = ShipperConfiguration.Instance
        ' Clearing the stores and carrier settings leaves exactly one store, whatever an earlier
        ' job saved in the same profile.
        config.Stores.Clear()
        config.CarrierSettings.Clear()
        Dim settings As New StoreConfig
        settings.Name = Store
        config.Stores.Add(settings)
        If withFedEx Then
            ' as the Options dialog keeps it: enabled, each option at the carrier's default
            Dim carrier As New CarrierSettings(FedEx)
            carrier.Enabled = True
            For Each field As GaldeVan.Shipper.CarrierAccess.ExtraField In GaldeVan.Shipper.CarrierAccess.Wrapper.Carrier(FedEx).ExtraFields
                carrier.Options.Add(New CarrierOption(field.Name, field.DefaultValue))
            Next
            config.CarrierSettings.Add(carrier)
            ' This maps the store's "Ground" method, which every row below uses, to the carrier's
            ' "Ground" service.
            settings.ShipmentMethodTranslations.Add(New ShipmentMethodTranslation(String.Empty, "Ground", FedEx, "Ground"))
        End If
        ' The packing-slip format is taken from the test's base folder.
        ' ChoosingAShipmentShowsItsPackingSlip reads the page this format renders.
        config.PrintFormat = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Print Formats", "Packing Slips.xsl")
        config.Save()

        Dim data As New ShipperDataset
        ' Three rows are made: IDs "1" and "2" go to the Inbox and "3" to the Outbox. That gives
        ' the "Inbox (2)" and "Outbox (1)" counts the jobs assert, with order numbers ORD-1 to
        ' ORD-3 and companies Acme 1 to Acme 3.
        For i As Integer = 1 To 3
            Dim row As ShipperDataset.ShipmentsRow = data.Shipments.NewShipmentsRow()
            row.StoreName = Store
            row.StoreShipmentID = CStr(i)
            row.ShipmentIsBackorder = False
            row.StageID = If(i = 3, ShipmentStages.Outbox, ShipmentStages.Inbox)
            row.OrderNumber = "ORD-" & i
            row.ShipmentMethod = "Ground"
            row.ShipToCompany = "Acme " & i
            row.ShipToCity = "Springfield"
            row.ShipmentWeight = 2.5
            row.ShipmentValue = 40D
            row.ConflictType = ConflictType.NoConflict
            data.Shipments.AddShipmentsRow(row)
        Next
        ' AcceptChanges marks every row as unchanged before the set is written out.
        data.AcceptChanges()
        SerializationHelper.Serialize(data, ShipperConfiguration.PrivateAppDataPath())

        _window = New MainForm
        _window.Show()
        ' The Outbox node appearing shows that the tree has been built for the store. Pump stops
        ' after 20 seconds without failing, so a window that never loads shows up later as Nothing
        ' or as a failed assertion.
        Pump(Function() Folder("Outbox") IsNot Nothing)
    End Sub

    ''' <summary>
    ''' Every job ends here, so the window is closed and disposed before FreshDomain unloads the
    ''' domain.
    ''' </summary>
    Private Sub Close()
        _window.Close()
        _window.Dispose()
    End Sub

    ''' <summary>
    ''' This runs the message loop every 20 ms until done returns True or 20 seconds pass. It never
    ''' throws on a timeout, so callers assert afterwards. The last DoEvents handles messages queued
    ''' by the final change before the caller reads the UI.
    ''' </summary>
    Private Shared Sub Pump(ByVal done As Func(Of Boolean))
        Dim start As DateTime = DateTime.Now
        Do Until done() OrElse DateTime.Now.Subtract(start).TotalSeconds > 20
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Application.DoEvents()
    End Sub

    Private Function StoreNode(ByVal name As String) As UltraTreeNode
        ' Nodes(0) is the root node that the drop test treats as All Stores, and store nodes are
        ' its children, matched on exact text. Returns Nothing when no store node matches, which
        ' Pump conditions rely on.
        For Each node As UltraTreeNode In _window.StorePane1.StoreTree1.Tree.Nodes(0).Nodes
            If node.Text = name Then Return node
        Next
        Return Nothing
    End Function

    ''' <summary>The store's folder of this name (shown with its count after it).</summary>
    Private Function Folder(ByVal name As String) As UltraTreeNode
        ' Returns Nothing while the store node is missing, so it can be used inside Pump
        ' conditions during loading.
        Dim node As UltraTreeNode = StoreNode(Store)
        If node Is Nothing Then Return Nothing
        For Each child As UltraTreeNode In node.Nodes
            ' Matches either the bare name or the name followed by " (". For example, "Outbox"
            ' finds "Outbox (1)" but not "Outboxes".
            If child.Text = name OrElse child.Text.StartsWith(name & " (") Then Return child
        Next
        Return Nothing
    End Function

    Private ReadOnly Property Grid() As Infragistics.Win.UltraWinGrid.UltraGrid
        Get
            ' The shipments pane's grid. Jobs read its rows through ListObject as DataRowView.
            Return _window.ShipmentsPane1.ShipmentList1.Grid
        End Get
    End Property

    Public Sub WindowShowsStoreFoldersAndOfflineShipments()
        Open()
        Assert.Equal("Inbox (2)", Folder("Inbox").Text)
        Assert.Equal("Outbox (1)", Folder("Outbox").Text)
        ' "All Stores" is the view before any tree node has been selected.
        Assert.Equal("All Stores", _window.Subject.CurrentViewName)
        Assert.Equal(3, Grid.Rows.Count)
        Close()
    End Sub

    Public Sub ChoosingAFolderFiltersTheShipments()
        Open()
        ' Selecting a folder filters the grid. The view name joins the store name with the
        ' folder's text, count included.
        Folder("Outbox").Selected = True
        Pump(Function() Grid.Rows.Count = 1)
        Assert.Equal(Store & " / Outbox (1)", _window.Subject.CurrentViewName)
        Assert.Equal(1, Grid.Rows.Count)
        Assert.Equal("ORD-3", CType(Grid.Rows(0).ListObject, DataRowView)("OrderNumber"))
        Close()
    End Sub

    Public Sub ChoosingAShipmentShowsItsPackingSlip()
        Open()
        ' In the unfiltered view, Rows(1) is expected to hold shipment "2", which the assertion on
        ' CurrentShipmentKeys checks.
        Grid.ClearSelection()
        Grid.Rows(1).Selected = True
        ' FindControl returns the first browser control found depth-first in the preview pane. The
        ' Pump waits until its rendered text contains "Packing Slip".
        Dim page As Control = FindControl(_window.PrintPreviewPane1, GetType(AxSHDocVw.AxWebBrowser))
        Pump(Function() page.Text.Contains("Packing Slip"))
        Assert.Equal("2", _window.Subject.CurrentShipmentKeys(0).StoreShipmentID)
        Assert.Contains("Order ORD-2", page.Text)
        Assert.Contains("Acme 2", page.Text)
        Close()
    End Sub

    Public Sub StoreAddedInOptionsShowsInTheTree()
        Open()
        ' What the Options dialog hands back: an edited copy of the configuration.
        Dim edited As ShipperConfiguration = CType(ShipperConfiguration.Instance.Clone(), ShipperConfiguration)
        Dim added As New StoreConfig
        added.Name = "Second Store"
        edited.Stores.Add(added)
        _window.Subject.UpdateConfiguration(edited)
        Pump(Function() StoreNode("Second Store") IsNot Nothing)
        Assert.NotNull(StoreNode("Second Store"))
        Assert.True(ShipperConfiguration.Instance.Stores.Contains("Second Store"))
        Close()
    End Sub

    Public Sub ShipmentMarkedShippedMovesToTheOutbox()
        Open()
        ' Rows are found by the three-part key of shipment ID, store name and backorder flag, as
        ' Open filled them.
        Dim row As ShipperDataset.ShipmentsRow = _window.Subject.Shipments.FindByStoreShipmentIDStoreNameShipmentIsBackorder("1", Store, False)
        ' Moving shipment "1" should change the counts from Inbox 2 / Outbox 1 to Inbox 1 / Outbox
        ' 2, and the row should carry tracking number "1Z999".
        _window.Subject.AddShipmentToOutbox(row, "UPS", "Ground", "1Z999", DateTime.Today, False, False)
        Pump(Function() Folder("Outbox").Text = "Outbox (2)")
        Assert.Equal("Outbox (2)", Folder("Outbox").Text)
        Assert.Equal("Inbox (1)", Folder("Inbox").Text)
        Assert.Equal("1Z999", row.ShipmentTrackingNumber)
        Close()
    End Sub

    Public Sub MovingAShipmentToACarrierWritesItsInbox()
        Open(True)
        ' The carrier folder appears only after the window has started with the carrier enabled by
        ' Open(True).
        Pump(Function() Folder("FedEx Ship Manager") IsNot Nothing)
        Dim carrier As GaldeVan.Shipper.CarrierAccess.ICarrierInterface = GaldeVan.Shipper.CarrierAccess.Wrapper.Carrier(FedEx)
        Assert.True(carrier.IsActive)
        ' Clearing the carrier's shipments for this store before and after the job keeps
        ' CountInFedExInbox counting only this job's moves, even across runs.
        carrier.RemoveShipments(Store)

        Dim row As ShipperDataset.ShipmentsRow = _window.Subject.Shipments.FindByStoreShipmentIDStoreNameShipmentIsBackorder("2", Store, False)
        _window.Subject.AddShipmentToInbox(row)
        Pump(Function() Folder("FedEx Ship Manager").Text = "FedEx Ship Manager (1)")
        ' StageID holds the stage as an Integer, so the enum is converted before comparing.
        Assert.Equal(CInt(ShipmentStages.ShipmentReady), row.StageID)
        Assert.Equal("FedEx Ship Manager (1)", Folder("FedEx Ship Manager").Text)
        Assert.Equal(1, CountInFedExInbox())
        carrier.RemoveShipments(Store)
        Close()
    End Sub

    Public Sub SendReceiveErrorShowsAsAToast()
        ' The store has no service serial number, so the exchange fails before it leaves.
        Open()
        ' With no serial number configured, the failure is expected as a toast whose title names
        ' the store.
        _window.RunCommand("Send/Receive", Nothing)
        Pump(Function() FindToast() IsNot Nothing)
        Dim shown As Toast = FindToast()
        Assert.NotNull(shown)
        Assert.Contains(Store, shown.Title.Text)
        Assert.Contains("serial number", shown.Message.Text)
        Close()
    End Sub

    ''' <summary>The store's service at path under the address the test hands over.</summary>
    Private Sub UseService(ByVal path As String)
        ' Must run after Open, since it edits the store Open created. It appends the path ("bvc5/"
        ' or "refused/") to the address the test passed in, then saves so the exchange uses these
        ' values.
        Dim settings As StoreConfig = ShipperConfiguration.Instance.Stores(Store)
        settings.ServicePath = Environment.GetEnvironmentVariable("DESKTOP_TESTS_SERVICE") & path
        settings.ServiceSerialNumber = "BVC5-TEST-0001"
        settings.ServiceUsername = "admin"
        settings.ServicePassword = "admin5"
        ShipperConfiguration.Instance.Save()
    End Sub

    ''' <summary>
    ''' Collects the order numbers of the grid's rows in display order.
    ''' </summary>
    Private Function Orders() As List(Of String)
        Dim result As New List(Of String)
        For i As Integer = 0 To Grid.Rows.Count - 1
            result.Add(CStr(CType(Grid.Rows(i).ListObject, DataRowView)("OrderNumber")))
        Next
        Return result
    End Function

    Public Sub ReceivedShipmentsShowInTheStoresInbox()
        Open()
        UseService("bvc5/")
        _window.RunCommand("Send/Receive", Nothing)
        ' The job waits twice: once after Send/Receive in the All Stores view, and again after
        ' selecting the Inbox, which refills the grid. The count check compares the folder text
        ' with however many rows the service delivered.
        Pump(Function() Orders().Contains("1001"))
        Folder("Inbox").Selected = True
        Pump(Function() Orders().Contains("1001"))
        Assert.Contains("1001", Orders())
        Assert.Contains("1002", Orders())
        Assert.Equal(String.Format("Inbox ({0})", Grid.Rows.Count), Folder("Inbox").Text)
        Close()
    End Sub

    Public Sub RefusedSendNowIsReportedOnce()
        Open()
        UseService("refused/")
        Grid.ClearSelection()
        Grid.Rows(0).Selected = True
        ' Send Now! in the Ship dialog.
        Dim click As New Timer With {.Interval = 200}
        AddHandler click.Tick, Sub()
                                   For Each form As SimpleShip In Application.OpenForms.OfType(Of SimpleShip)().ToArray()
                                       CType(form.Controls.Find("SendNow", True)(0), Button).PerformClick()
                                   Next
                               End Sub
        click.Start()
        _window.RunCommand("Ship", Nothing)
        click.Stop()
        Pump(Function() FindToast() IsNot Nothing)
        Dim toasts As New List(Of Toast)(Application.OpenForms.OfType(Of Toast)())
        ' Exactly one toast must be open, so the refusal is reported once. Shipment "1" must stay
        ' in the Inbox stage, leaving the count at 2.
        Assert.Equal(1, toasts.Count)
        Assert.Contains(Store, toasts(0).Title.Text)
        Assert.Contains("You are not licensed to run Shipper Service.", toasts(0).Message.Text)
        Assert.Equal("Inbox (2)", Folder("Inbox").Text)
        Assert.Equal(CInt(ShipmentStages.Inbox), _window.Subject.Shipments.FindByStoreShipmentIDStoreNameShipmentIsBackorder("1", Store, False).StageID)
        Close()
    End Sub

    ''' <summary>
    ''' Answers the dialogs of Move to Folder as a user does: the folder of the path under the store
    ''' and OK; in the mapping wizard, the first service of the carrier and OK.
    ''' </summary>
    Private Sub MoveSelectedTo(ByVal ParamArray path() As String)
        ' Each tick answers at most one dialog and then returns. MoveToFolder and a later
        ' MethodMappingWizard are therefore handled on separate ticks while RunCommand blocks. The
        ' path keys walk down from the store node, so ("Inbox", "FedEx Ship Manager") selects the
        ' carrier folder under Inbox.
        Dim answer As New Timer With {.Interval = 100}
        AddHandler answer.Tick, Sub(sender As Object, e As EventArgs)
                                    For Each form As Form In Application.OpenForms
                                        If TypeOf form Is MoveToFolder Then
                                            Dim node As UltraTreeNode = CType(form, MoveToFolder).Folders.Nodes(Store)
                                            For Each key As String In path
                                                node = node.Nodes(key)
                                            Next
                                            node.Selected = True
                                            CType(form, MoveToFolder).AcceptBtn.PerformClick()
                                            Return
                                        ElseIf TypeOf form Is MethodMappingWizard AndAlso form.Visible Then
                                            ' the service picked from the list, as a click commits it
                                            Dim wizard As MethodMappingWizard = CType(form, MethodMappingWizard)
                                            wizard.Services.SelectedIndex = 0
                                            ' Setting SelectedIndex does not raise
                                            ' SelectionChangeCommitted, so the protected
                                            ' OnSelectionChangeCommitted is invoked through
                                            ' reflection to raise it as a user's pick would.
                                            GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(wizard.Services, New Object() {EventArgs.Empty})
                                            wizard.ConfirmAction.PerformClick()
                                            Return
                                        End If
                                    Next
                                End Sub
        answer.Start()
        _window.RunCommand("Move to Folder", Nothing)
        ' Dispose stops the timer once the command has returned.
        answer.Dispose()
    End Sub

    ''' <summary>
    ''' Builds keys from the grid's selected rows, for comparison with Subject.CurrentShipmentKeys.
    ''' </summary>
    Private Function Highlighted() As ShipmentKeyCollection
        Dim keys As New ShipmentKeyCollection
        For Each row As Infragistics.Win.UltraWinGrid.UltraGridRow In Grid.Selected.Rows
            keys.Add(New ShipmentKey(CType(row.ListObject, DataRowView).Row))
        Next
        Return keys
    End Function

    Private Function CountInFedExInbox() As Integer
        ' Counts this store's rows in the carrier's Inbox table through the ODBC data source. The
        ' "?" placeholder is positional, so the parameter's name plays no part.
        Using connection As New OdbcConnection("DSN=Shipper for FedEx")
            connection.Open()
            Using command As New OdbcCommand("SELECT COUNT(*) FROM Inbox WHERE ss_StoreName = ?", connection)
                command.Parameters.AddWithValue("p0", Store)
                Return Convert.ToInt32(command.ExecuteScalar())
            End Using
        End Using
    End Function

    Public Sub MovingShipmentsToAFolderWritesTheCarriersInbox()
        Open(True)
        Pump(Function() Folder("FedEx Ship Manager") IsNot Nothing)
        GaldeVan.Shipper.CarrierAccess.Wrapper.Carrier(FedEx).RemoveShipments(Store)
        ' as a store hands them: each shipment names its carrier
        For Each row As ShipperDataset.ShipmentsRow In _window.Subject.Shipments
            row.ShipmentCarrier = "UPS"
        Next
        Folder("Inbox").Selected = True
        Pump(Function() Grid.Rows.Count = 2)
        ' With two Inbox rows selected, moving them to the carrier folder should give a count of
        ' 2. Moving one back to the Inbox should leave 1.
        Grid.SelectAll()
        Pump(Function() _window.Subject.CurrentShipmentKeys.Count = 2)
        MoveSelectedTo("Inbox", "FedEx Ship Manager")
        Assert.Equal(2, CountInFedExInbox())
        Folder("FedEx Ship Manager").Selected = True
        Pump(Function() Grid.Rows.Count = 2)
        Grid.ClearSelection()
        Grid.Rows(0).Selected = True
        Pump(Function() _window.Subject.CurrentShipmentKeys.Count = 1)
        MoveSelectedTo("Inbox")
        Assert.Equal(1, CountInFedExInbox())
        ' the row left highlighted is the one the commands act on
        Pump(Function() Highlighted().Equals(_window.Subject.CurrentShipmentKeys))
        Assert.Equal(1, Highlighted().Count)
        Assert.True(Highlighted().Equals(_window.Subject.CurrentShipmentKeys))
        ' a drop on the All Stores node moves nothing
        Dim tree As UltraTree = _window.StorePane1.StoreTree1.Tree
        ' The root node's bounds give a screen point 2 pixels inside it, where the drop is aimed.
        Dim allStores As Drawing.Rectangle = CType(tree, TreeView).Nodes(0).Bounds
        Dim at As Drawing.Point = tree.PointToScreen(New Drawing.Point(allStores.X + 2, allStores.Y + 2))
        Dim drop As New DragEventArgs(Nothing, 0, at.X, at.Y, DragDropEffects.Move, DragDropEffects.Move)
        ' OnDragDrop is protected, so it is invoked through reflection with a drop that offers
        ' Move and carries no data. It must set Effect to None and leave the carrier count at 1.
        GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(tree, New Object() {drop})
        Assert.Equal(DragDropEffects.None, drop.Effect)
        Assert.Equal(1, CountInFedExInbox())
        ' Removes this store's shipments from the carrier again so later runs start from zero.
        GaldeVan.Shipper.CarrierAccess.Wrapper.Carrier(FedEx).RemoveShipments(Store)
        Close()
    End Sub

    Public Sub ResolvedConflictLeavesTheConflictsList()
        Open()
        ' A conflict row is added for shipment "2" and the local row is marked as conflicting.
        ' Nodes(1) is the top-level node that FolderShowsOnlyItsShipmentsAfterTheConflicts waits
        ' to see named "Conflicts". Choosing the local version must drop the row, leaving an empty
        ' list.
        Dim conflict As ShipperDataset.ShipmentConflictsRow = _window.Subject.Conflicts.NewShipmentConflictsRow()
        conflict.StoreName = Store
        conflict.StoreShipmentID = "2"
        conflict.ShipmentIsBackorder = False
        conflict.OrderNumber = "ORD-2"
        conflict.ConflictType = ConflictType.MissingOrChangedData
        conflict.ConflictText = "The order changed in the store."
        _window.Subject.Conflicts.AddShipmentConflictsRow(conflict)
        With _window.Subject.Shipments.FindByStoreShipmentIDStoreNameShipmentIsBackorder("2", Store, False)
            ' the shipping fields the local version hands to the store's
            .ConflictType = ConflictType.MissingOrChangedData
            .ShipmentCarrier = "UPS" : .ShipmentIsPending = True : .ShipmentIsVoid = False : .ShipmentProcessor = ""
            .ShipmentService = "" : .ShipmentShipDate = DateTime.Today : .ShipmentTrackingNumber = ""
        End With
        _window.StorePane1.StoreTree1.Tree.Nodes(1).Selected = True
        Pump(Function() Grid.Rows.Count = 1)
        Grid.Rows(0).Selected = True
        Pump(Function() _window.ConflictPane1.LocalPanel.Visible)
        _window.ConflictPane1.LocalPanel.SelectVersion.PerformClick()
        Pump(Function() Grid.Rows.Count = 0)
        Assert.Equal(0, Grid.Rows.Count)
        Close()
    End Sub

    Public Sub FolderShowsOnlyItsShipmentsAfterTheConflicts()
        Open()
        ' Showing Conflicts first checks that choosing the Inbox afterwards filters by folder
        ' again and shows its 2 rows.
        _window.StorePane1.StoreTree1.Tree.Nodes(1).Selected = True
        Pump(Function() _window.Subject.CurrentViewName = "Conflicts")
        Folder("Inbox").Selected = True
        Pump(Function() Grid.Rows.Count = 2)
        Assert.Equal(2, Grid.Rows.Count)
        Close()
    End Sub

    ''' <summary>
    ''' Returns the first Toast among the open forms, or Nothing.
    ''' </summary>
    Private Shared Function FindToast() As Toast
        For Each form As Form In Application.OpenForms
            If TypeOf form Is Toast Then Return CType(form, Toast)
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Depth-first search: each child is tested, then its descendants, before the next sibling.
    ''' </summary>
    Private Shared Function FindControl(ByVal parent As Control, ByVal type As Type) As Control
        For Each child As Control In parent.Controls
            If type.IsInstanceOfType(child) Then Return child
            Dim found As Control = FindControl(child, type)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

End Class

Partial Public Class DesktopTests

    <Fact>
    Public Sub ShippedConflictWithoutAServiceShowsBothVersions()
        Run("ShippedConflictWithoutAServiceShowsBothVersions")
    End Sub

    ' The offline data as the window saves it, into a folder that is gone.
    <Fact>
    Public Sub FailedSaveOfTheOfflineDataIsReported()
        ' The test never creates this folder under the temp folder, so Serialize is expected to
        ' throw DirectoryNotFoundException.
        Dim folder As String = Path.Combine(Path.GetTempPath(), "Shipper.Tests", "no such folder")
        Assert.Throws(Of DirectoryNotFoundException)(Sub() SerializationHelper.Serialize(New ShipperDataset, folder))
    End Sub

    ' A store named like the tree's own folders.
    <Fact>
    Public Sub StoreNamedLikeTheConflictsFolderShowsItsShipments()
        Run("StoreNamedLikeTheConflictsFolderShowsItsShipments")
    End Sub

End Class

Partial Public Class DesktopJobs

    ''' <summary>
    ''' The store's version has the carrier key as processor and a tracking number but no service.
    ''' The store panel must show "Shipped" with method "FEDEX / ", meaning carrier, slash and an
    ''' empty service. The local row is still pending, so its panel shows "Not Shipped".
    ''' </summary>
    Public Sub ShippedConflictWithoutAServiceShowsBothVersions()
        Open()
        ' the store's version: shipped with FedEx, no service given
        Dim conflict As ShipperDataset.ShipmentConflictsRow = _window.Subject.Conflicts.NewShipmentConflictsRow()
        conflict.StoreName = Store
        conflict.StoreShipmentID = "2"
        conflict.ShipmentIsBackorder = False
        conflict.ConflictType = ConflictType.MissingOrChangedData
        conflict.ConflictText = "The order shipped in the store."
        conflict.ShipmentIsPending = False : conflict.OrderIsVoid = False : conflict.ShipmentIsVoid = False
        conflict.ShipmentProcessor = FedEx : conflict.ShipmentTrackingNumber = "7946"
        _window.Subject.Conflicts.AddShipmentConflictsRow(conflict)
        With _window.Subject.Shipments.FindByStoreShipmentIDStoreNameShipmentIsBackorder("2", Store, False)
            .ConflictType = ConflictType.MissingOrChangedData
            .ShipmentIsPending = True : .ShipmentIsVoid = False : .ShipmentTrackingNumber = ""
        End With
        _window.StorePane1.StoreTree1.Tree.Nodes(1).Selected = True
        Pump(Function() Grid.Rows.Count = 1)
        Grid.Rows(0).Selected = True
        Pump(Function() _window.ConflictPane1.StorePanel.ShippingStatus = "Shipped")
        Assert.Equal("FEDEX / ", _window.ConflictPane1.StorePanel.ShipmentMethod)
        Assert.Equal("Not Shipped", _window.ConflictPane1.LocalPanel.ShippingStatus)
        Close()
    End Sub

    ''' <summary>
    ''' The row is added to the live shipments before the configuration update, so the new store has
    ''' a shipment as soon as its node appears. Its name begins like the Conflicts node, yet
    ''' selecting it must show its one row under a view named after the store.
    ''' </summary>
    Public Sub StoreNamedLikeTheConflictsFolderShowsItsShipments()
        Open()
        ' a second store with an offline shipment, added as the Options dialog hands it back
        Dim row As ShipperDataset.ShipmentsRow = _window.Subject.Shipments.NewShipmentsRow()
        row.StoreName = "Conflicts Depot"
        row.StoreShipmentID = "1"
        row.ShipmentIsBackorder = False
        row.StageID = ShipmentStages.Inbox
        row.OrderNumber = "ORD-9"
        row.ConflictType = ConflictType.NoConflict
        _window.Subject.Shipments.AddShipmentsRow(row)
        Dim edited As ShipperConfiguration = CType(ShipperConfiguration.Instance.Clone(), ShipperConfiguration)
        Dim added As New StoreConfig
        added.Name = "Conflicts Depot"
        edited.Stores.Add(added)
        _window.Subject.UpdateConfiguration(edited)
        Pump(Function() StoreNode("Conflicts Depot") IsNot Nothing)
        StoreNode("Conflicts Depot").Selected = True
        Pump(Function() Grid.Rows.Count = 1)
        Assert.Equal("Conflicts Depot", _window.Subject.CurrentViewName)
        Assert.Equal("ORD-9", CType(Grid.Rows(0).ListObject, DataRowView)("OrderNumber"))
        Close()
    End Sub

End Class
