Imports GaldeVan.Shipper.Config
Imports GaldeVan.Shipper.DataAccess
Imports Infragistics.Win.UltraWinToolbars

''' <summary>
''' The main window: the store tree at the left, the shipments beside it and the print preview
''' (or, in the Conflicts view, the conflict pane) at the right, a status bar, and the menus and
''' context menus with the commands of the subject and the panes. One ShipperSubject, kept in
''' the form's components, is observed by every pane.
''' </summary>
Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This container owns Subject and the toolbars manager, since both are created with it, so the
    ''' form's Dispose releases them too.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents Subject As ShipperSubject
    Friend WithEvents Toolbars As UltraToolbarsManager
    Friend WithEvents StorePane1 As StorePane
    Friend WithEvents ShipmentsPane1 As ShipmentsPane
    Friend WithEvents PrintPreviewPane1 As PrintPreviewPane
    Friend WithEvents ConflictPane1 As ConflictPane
    Friend StoreSplitter As MySplitter
    Friend ShipmentsSplitter As MySplitter
    Friend StatusPanel As Panel
    Friend StatusMessage As Label
    Friend OnlineStatus As OnlineStatusControl

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components are released only on an explicit dispose. During finalization, when
        ' disposing is False, they are left alone.
        If disposing AndAlso Not components Is Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
        Subject = New ShipperSubject(components)
        Toolbars = New UltraToolbarsManager(components)
        StorePane1 = New StorePane
        ShipmentsPane1 = New ShipmentsPane
        PrintPreviewPane1 = New PrintPreviewPane
        ConflictPane1 = New ConflictPane
        StoreSplitter = New MySplitter
        ShipmentsSplitter = New MySplitter
        StatusPanel = New Panel
        StatusMessage = New Label
        OnlineStatus = New OnlineStatusControl
        SuspendLayout()

        Subject.Parent = Me
        StorePane1.Subject = Subject
        ShipmentsPane1.Subject = Subject
        PrintPreviewPane1.Subject = Subject
        ConflictPane1.Subject = Subject

        StorePane1.Dock = DockStyle.Left
        StorePane1.Width = 150
        StoreSplitter.Dock = DockStyle.Left
        ShipmentsPane1.Dock = DockStyle.Left
        ShipmentsPane1.Width = 260
        ShipmentsSplitter.Dock = DockStyle.Left
        PrintPreviewPane1.Dock = DockStyle.Fill
        ConflictPane1.Dock = DockStyle.Fill
        ConflictPane1.Visible = False

        StatusMessage.Dock = DockStyle.Fill
        StatusMessage.TextAlign = ContentAlignment.MiddleLeft
        OnlineStatus.Dock = DockStyle.Right
        OnlineStatus.Width = 110
        StatusPanel.Dock = DockStyle.Bottom
        StatusPanel.Height = 20
        StatusPanel.Controls.Add(StatusMessage)
        StatusPanel.Controls.Add(OnlineStatus)

        ' Docking runs from the last control added to the first.
        Controls.Add(PrintPreviewPane1)
        Controls.Add(ConflictPane1)
        Controls.Add(ShipmentsSplitter)
        Controls.Add(ShipmentsPane1)
        Controls.Add(StoreSplitter)
        Controls.Add(StorePane1)
        Controls.Add(StatusPanel)

        Text = Application.ProductName
        Size = New Size(900, 600)
        InitializeToolbars()
        ResumeLayout(False)
    End Sub

    Private Sub InitializeToolbars()
        ' BeginInit and EndInit bracket the whole setup, so the manager applies the tools, menus
        ' and context menus together at EndInit.
        CType(Toolbars, System.ComponentModel.ISupportInitialize).BeginInit()
        Dim menus() As String = {"File", "Edit", "Actions", "Tools", "Help"}
        ' items(i) holds the entries of menus(i). Both arrays must keep the same length and order,
        ' because the loop indexes both with i.
        Dim items()() As String = { _
            New String() {"Print Format", "Print", "Print Preview", "View Source", "Explore Print Formats", "Export", "Exit"}, _
            New String() {"Select All"}, _
            New String() {"Send/Receive", "Work Online", "Ship", "Move to Folder", "Refresh"}, _
            New String() {"Options", "Edit Ship From Addresses"}, _
            New String() {"Check for Updates", "About"}}
        Dim mainMenu As New UltraToolbar("MainMenu")
        mainMenu.IsMainMenuBar = True
        For i As Integer = 0 To menus.Length - 1
            Dim menu As New PopupMenuTool(menus(i))
            menu.SharedProps.Caption = "&" & menus(i)
            Toolbars.Tools.Add(menu)
            For Each key As String In items(i)
                ' Tools are shared by key, so each key is added to Toolbars.Tools only once and
                ' each menu then places an instance of it with AddTool. A key listed under two
                ' menus would still be one tool with one caption and shortcut.
                If Not Toolbars.Tools.Exists(key) Then
                    ' Print Format is a popup so it can drop down a list of formats. That list is
                    ' filled in BeforeToolDropdown and emptied again in AfterToolCloseup.
                    If key = "Print Format" Then
                        Toolbars.Tools.Add(New PopupMenuTool(key))
                    Else
                        Toolbars.Tools.Add(New ButtonTool(key))
                    End If
                    Toolbars.Tools(key).SharedProps.Caption = key
                End If
                ' AddTool by key needs the key to exist in Toolbars.Tools already, which is why
                ' the add above must come first.
                menu.Tools.AddTool(key)
            Next
            mainMenu.Tools.AddTool(menus(i))
        Next
        ' The shortcuts are set on the shared properties, so they hold wherever the tool appears,
        ' context menus included.
        Toolbars.Tools("Select All").SharedProps.Shortcut = Shortcut.CtrlA
        Toolbars.Tools("Send/Receive").SharedProps.Shortcut = Shortcut.F9
        Toolbars.Tools("Print").SharedProps.Shortcut = Shortcut.CtrlP

        ' The context menus reuse keys that the main-menu loop created, so they must be built
        ' after it.
        Dim storeMenu As New PopupMenuTool("StoreContext")
        Toolbars.Tools.Add(storeMenu)
        For Each key As String In New String() {"Send/Receive", "Refresh", "Edit Ship From Addresses"}
            storeMenu.Tools.AddTool(key)
        Next
        Dim shipmentMenu As New PopupMenuTool("ShipmentContext")
        Toolbars.Tools.Add(shipmentMenu)
        For Each key As String In New String() {"Ship", "Move to Folder", "Print", "Select All"}
            shipmentMenu.Tools.AddTool(key)
        Next
        Toolbars.Toolbars.AddRange(New UltraToolbar() {mainMenu})
        Toolbars.DockWithinContainer = Me
        ' Both panes' inner controls must already exist here. InitializeComponent creates the
        ' panes before it calls this method.
        Toolbars.SetContextMenuUltra(StorePane1.StoreTree1.Tree, "StoreContext")
        Toolbars.SetContextMenuUltra(ShipmentsPane1.ShipmentList1.Grid, "ShipmentContext")
        CType(Toolbars, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub

#Region " Window "

    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim config As ShipperConfiguration = ShipperConfiguration.Instance
        With config.Appearance
            ' A saved width or height of zero means no bounds were stored, so the default position
            ' and the 900 by 600 size stay.
            If .Width > 0 AndAlso .Height > 0 Then
                StartPosition = FormStartPosition.Manual
                Bounds = New Rectangle(.Left, .Top, .Width, .Height)
            End If
            ' A minimized state is never restored, so the window cannot open as only a taskbar
            ' button.
            If .WindowState <> FormWindowState.Minimized Then WindowState = .WindowState
            If .Panel1 > 0 Then StorePane1.Width = .Panel1
            If .Panel2 > 0 Then ShipmentsPane1.Width = .Panel2
        End With
        ' Start runs before the online state and the refresh timer are taken from the
        ' configuration. The timer runs only when RefreshAutomatically is set.
        Subject.Start()
        Subject.IsOnline = config.WorkOnline
        Subject.refreshTimer.Enabled = config.RefreshAutomatically
    End Sub

    Private Sub MainForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim config As ShipperConfiguration = ShipperConfiguration.Instance
        With config.Appearance
            .WindowState = WindowState
            ' Bounds are saved only in the Normal state, because a maximized window reports the
            ' screen size. This way the last normal bounds from an earlier close are kept.
            If WindowState = FormWindowState.Normal Then
                .Left = Left
                .Top = Top
                .Width = Width
                .Height = Height
            End If
            .Panel1 = StorePane1.Width
            .Panel2 = ShipmentsPane1.Width
        End With
        ' The configuration, including these window settings, is saved before the shipper data.
        config.Save()
        Subject.SaveShipperData()
    End Sub

#End Region

#Region " Commands "

    Private Sub Toolbars_ToolClick(ByVal sender As Object, ByVal e As ToolClickEventArgs) Handles Toolbars.ToolClick
        ' Any exception from a command is published and shown in a message box instead of escaping
        ' the event handler.
        Try
            RunCommand(e.Tool.Key, e.ListToolItem)
        Catch ex As Exception
            MyExceptionManager.Publish(ex, Me)
            MessageBox.Show(Me, ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' RunCommand has no error handling of its own, so a caller other than ToolClick receives a
    ''' command's exceptions directly.
    ''' </summary>
    Friend Sub RunCommand(ByVal key As String, ByVal item As ListToolItem)
        Select Case key
            Case "Print" : PrintPreviewPane1.Print()
            Case "Print Preview" : PrintPreviewPane1.PrintPreview()
            Case "View Source" : PrintPreviewPane1.ViewSource()
            Case "Explore Print Formats" : PrintPreviewPane1.ExplorePrintFormatsCommand()
            Case "Export" : ShipmentsPane1.Export()
            Case "Exit" : Close()
            ' The key combination is passed as if Ctrl+A had been pressed in the list.
            Case "Select All" : ShipmentsPane1.SelectAllRows(Keys.Control Or Keys.A)
            Case "Send/Receive" : Subject.SendReceiveShipments(String.Empty)
            ' This only flips the state. The menu caption is updated the next time the Actions
            ' menu drops down.
            Case "Work Online" : Subject.IsOnline = Not Subject.IsOnline
            Case "Ship" : Subject.CommandShipSelected()
            Case "Move to Folder" : MoveSelectedToFolder()
            Case "Refresh" : Subject.RefreshData()
            Case "Options" : ShowOptions()
            Case "Edit Ship From Addresses" : EditShipFromAddressesCommand()
            Case "Check for Updates" : Versions.CheckForUpdates(Me)
            Case "About"
                Using dlg As New About
                    dlg.ShowDialog(Me)
                End Using
            ' Every key not matched above ends here, including the list items of the Print Format
            ' popup. Only an item with a non-null key changes PrintFormat; any other unmatched key
            ' does nothing.
            Case Else
                ' an item of a print format list
                If Not item Is Nothing AndAlso Not item.Key Is Nothing Then
                    Subject.PrintFormat = item.Key
                End If
        End Select
    End Sub

    Private Sub MoveSelectedToFolder()
        Using dlg As New MoveToFolder
            dlg.Subject = Subject
            ' The move happens only when the dialog closes with OK. Cancel leaves the selection
            ' where it is.
            If dlg.ShowDialog(Me) = DialogResult.OK Then
                Subject.CommandMoveSelectedToFolder(dlg.StoreName, dlg.Stage, dlg.CarrierGuid)
            End If
        End Using
    End Sub

    Private Sub ShowOptions()
        Using dlg As New Options
            dlg.Subject = Subject
            dlg.Config = ShipperConfiguration.Instance
            If dlg.ShowDialog(Me) = DialogResult.OK Then
                Subject.UpdateConfiguration(dlg.Config)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Edits the addresses of the store of the first selected shipment, else of the first store.
    ''' </summary>
    Private Sub EditShipFromAddressesCommand()
        Dim storename As String = String.Empty
        ' For example, with shipments selected from two stores, the store of the first key is
        ' used. With nothing selected, the first configured store is used. With no stores at all,
        ' the name stays empty.
        If Subject.CurrentShipmentKeys.Count > 0 Then
            storename = Subject.CurrentShipmentKeys(0).Storename
        ElseIf ShipperConfiguration.Instance.Stores.Count > 0 Then
            storename = ShipperConfiguration.Instance.Stores(0).Name
        End If
        ' This also stops the dialog when the chosen store's name is itself empty.
        If storename = String.Empty Then
            MessageBox.Show(Me, "Please add a store in Options first.", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        Using dlg As New EditShipFromAddresses(storename)
            dlg.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' These branches prepare each menu just before it is shown.
    ''' </summary>
    Private Sub Toolbars_BeforeToolDropdown(ByVal sender As Object, ByVal e As BeforeToolDropdownEventArgs) Handles Toolbars.BeforeToolDropdown
        Select Case e.Tool.Key
            Case "Print Format"
                PrintPreviewPane1.LoadPrintFormatTemplates(e.Tool)
            Case "StoreContext"
                ' Before the store menu appears, StorePane1 is given the cursor position to find
                ' the node under it.
                StorePane1.GetNode(Control.MousePosition)
            Case "ShipmentContext"
                ' the row clicked becomes the selection unless it is part of it
                Dim row As Infragistics.Win.UltraWinGrid.UltraGridRow = ShipmentsPane1.GetRow(Control.MousePosition)
                ' A row is activated only when it is not already selected. Right-clicking inside a
                ' multi-row selection therefore keeps the whole selection as the target of Ship,
                ' Move to Folder and Print.
                If Not row Is Nothing AndAlso Not row.Selected Then row.Activate()
            Case "Actions"
                ' The caption names the action the tool will take: while online it reads Work
                ' Offline.
                If Subject.IsOnline Then
                    Toolbars.Tools("Work Online").SharedProps.Caption = "Work Offline"
                Else
                    Toolbars.Tools("Work Online").SharedProps.Caption = "Work Online"
                End If
        End Select
    End Sub

    Private Sub Toolbars_AfterToolCloseup(ByVal sender As Object, ByVal e As ToolDropdownEventArgs) Handles Toolbars.AfterToolCloseup
        If e.Tool.Key = "Print Format" Then
            ' The format items loaded on each dropdown are cleared on closeup, so the next
            ' dropdown rebuilds the list from scratch.
            PrintPreviewPane1.ClearPrintFormatTemplates(e.Tool)
        End If
    End Sub

    Private Sub ShipmentsPane1_DoubleClickShipment(ByVal sender As Object, ByVal e As EventArgs) Handles ShipmentsPane1.DoubleClickShipment
        ' A double-click goes through ToolClick so Ship gets the same error handling as the menu
        ' item. It passes no list item, which RunCommand ignores for Ship.
        Toolbars_ToolClick(Toolbars, New ToolClickEventArgs(Toolbars.Tools("Ship"), Nothing))
    End Sub

#End Region

#Region " Subject events "

    Private Sub Subject_StatusMessageChanged(ByVal sender As Object, ByVal e As StatusMessageChangedEventArgs) Handles Subject.StatusMessageChanged
        StatusMessage.Text = e.Message
    End Sub

    Private Sub Subject_OnlineStatusChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Subject.OnlineStatusChanged
        OnlineStatus.IsOnline = Subject.IsOnline
    End Sub

    Private Sub Subject_SynchronizationStarted(ByVal sender As Object, ByVal e As EventArgs) Handles Subject.SynchronizationStarted
        OnlineStatus.IsSynchronizing = True
    End Sub

    Private Sub Subject_SynchronizationFinished(ByVal sender As Object, ByVal e As EventArgs) Handles Subject.SynchronizationFinished
        OnlineStatus.IsSynchronizing = False
    End Sub

    Private Sub Subject_ServiceError(ByVal sender As Object, ByVal e As ErrorEventArgs) Handles Subject.ServiceError
        ShowError(e.Source, e.Message)
    End Sub

    Private Sub Subject_CarrierError(ByVal sender As Object, ByVal e As ErrorEventArgs) Handles Subject.CarrierError
        ' The error source is looked up as a carrier. If a carrier is found its name titles the
        ' message; if not, the raw source is shown.
        Dim carrier As CarrierAccess.ICarrierInterface = CarrierAccess.Wrapper.Carrier(e.Source)
        If carrier Is Nothing Then
            ShowError(e.Source, e.Message)
        Else
            ShowError(carrier.Name, e.Message)
        End If
    End Sub

    Private Sub Subject_CriticalError(ByVal sender As Object, ByVal e As ErrorEventArgs) Handles Subject.CriticalError
        ShowError(e.Source, e.Message)
    End Sub

    ''' <summary>
    ''' A toast when the configuration asks for errors as toasts, else a message box.
    ''' </summary>
    Private Sub ShowError(ByVal source As String, ByVal message As String)
        Dim title As String = Application.ProductName
        ' For example, a source of Sync gives the title "<product name> - Sync". An empty source
        ' leaves just the product name.
        If source <> String.Empty Then title = String.Format("{0} - {1}", title, source)
        If ShipperConfiguration.Instance.DisplayErrorsAsToast Then
            Toaster.Show(title, message)
        Else
            MessageBox.Show(Me, message, title, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub Subject_StoreDataChanged(ByVal sender As Object, ByVal e As StoreDataChangedEventArgs) Handles Subject.StoreDataChanged
        If ShipperConfiguration.Instance.DisplayNewDataNotification Then
            ' The toast is titled with the store name and carries the summary built by
            ' GetNewDataText.
            Toaster.Show(e.Storename, GetNewDataText(e))
        End If
    End Sub

    ''' <summary>
    ''' For example "5 shipments updated, 3 new shipments, 1 new conflict." (empty parts are left out).
    ''' </summary>
    Friend Shared Function GetNewDataText(ByVal e As StoreDataChangedEventArgs) As String
        Dim parts As New ArrayList
        AddCount(parts, e.ChangedShipments, "{0} shipment{1} updated")
        AddCount(parts, e.NewShipments, "{0} new shipment{1}")
        AddCount(parts, e.DeletedShipments, "{0} shipment{1} removed")
        AddCount(parts, e.DeletedConflicts, "{0} conflict{1} resolved")
        AddCount(parts, e.NewConflicts, "{0} new conflict{1}")
        ' For example, 5 changed, 3 new, no deleted shipments, no resolved and 1 new conflict give
        ' "5 shipments updated, 3 new shipments, 1 new conflict.". If every collection is empty or
        ' Nothing, the result is just ".".
        Return String.Join(", ", CType(parts.ToArray(GetType(String)), String())) & "."
    End Function

    Private Shared Sub AddCount(ByVal parts As ArrayList, ByVal keys As ShipmentKeyCollection, ByVal format As String)
        If Not keys Is Nothing AndAlso keys.Count > 0 Then
            ' The {1} slot gets an empty string for exactly one key and "s" otherwise. A
            ' collection that is Nothing or empty adds no part at all.
            parts.Add(String.Format(format, keys.Count, IIf(keys.Count = 1, "", "s")))
        End If
    End Sub


#End Region

End Class
