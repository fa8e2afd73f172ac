' Binds the carrier and store settings pages of the options form to the configuration held in
' _config. Selecting a carrier looks it up through CarrierAccess, creates its settings with
' default option values when none exist yet, and fills the options grid. Selecting a store binds
' five text boxes directly to the chosen StoreConfig, so edits in those boxes write into the
' configuration. ResetSelectedStore runs before each new binding because it removes the old
' bindings and blanks the fields. The store list can be rebuilt, edited through the StoreOptions
' dialog, pruned after a confirmation, and checked by reusing the fields' Validating handlers.
Option Strict On
Option Explicit On 

Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports GaldeVan.Shipper.Config
Imports GaldeVan.Shipper.CarrierAccess
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win
Imports System.Windows.Forms

Partial Public Class Options
    Inherits System.Windows.Forms.Form
    Implements IObserver

#Region " Member declarations "

    ' Member variables

#End Region

#Region " Carrier Settings Tab "
    Private Sub BindSelectedCarrier()

        ' With no carrier checked, the page keeps whatever it last showed.
        If Me.CarriersList.Groups(0).CheckedItem Is Nothing Then
            Exit Sub
        End If

        ' Carrier items are keyed by the carrier's Guid, which is also the key of its settings in
        ' the configuration.
        Dim CarrierGuid As String = Me.CarriersList.Groups(0).CheckedItem.Key
        Dim Carrier As ICarrierInterface
        Carrier = Shipper.CarrierAccess.Wrapper.Carrier(CarrierGuid)
        Dim settings As CarrierSettings = Me._config.CarrierSettings.Item(CarrierGuid)

        ' A carrier seen for the first time gets settings with one option per extra field, each
        ' set to that field's default value, and the settings are stored in the configuration at
        ' once.
        If settings Is Nothing Then
            settings = New CarrierSettings(CarrierGuid)
            For Each eField As ExtraField In Carrier.ExtraFields
                settings.Options.Add(New CarrierOption(eField.Name, eField.DefaultValue))
            Next
            ' Add storeSettings to settings
            Me._config.CarrierSettings.Add(settings)
        End If

        ' Enable integration
        Me.EnableCarrier.Enabled = True
        Me.EnableCarrier.Text = "Turn on integration with " & Carrier.Name
        ' Checked is assigned only when it differs from the stored value, so reselecting a carrier
        ' with matching settings leaves the check box alone.
        If Me.EnableCarrier.Checked <> settings.Enabled Then
            Me.EnableCarrier.Checked = settings.Enabled
        End If

        ' Enable scale
        Me.ElectronicScaleInUse.Enabled = Me.EnableCarrier.Checked
        If Me.ElectronicScaleInUse.Checked <> settings.ScaleInUse Then
            Me.ElectronicScaleInUse.Checked = settings.ScaleInUse
        End If

        ' Enable carrier options
        Me.CarrierOptions.Enabled = Me.EnableCarrier.Checked

        ' bind carrier options
        Me.CarrierOptionValues.Rows.Clear()
        For Each eField As ExtraField In Carrier.ExtraFields
            ' This is to be made immune to changes in CarrierAccess
            If Me._config.CarrierSettings.Item(CarrierGuid).Options.IndexOfKey(eField.Name) = -1 Then
                Me._config.CarrierSettings.Item(CarrierGuid).Options.Add(New CarrierOption(eField.Name, eField.DefaultValue))
            End If
            ' Each grid row holds the field's name, friendly name, current value and description,
            ' in that order.
            Me.CarrierOptionValues.Rows.Add(New Object() { _
                eField.Name, _
                eField.FriendlyName, _
                Me._config.CarrierSettings.Item(CarrierGuid).Options.Item(eField.Name).Value, _
                eField.Description})
        Next

    End Sub
#End Region

#Region "stores Tab"
    Private Sub BindSelectedStore()
        If Me.StoreList.Groups(0).CheckedItem Is Nothing Then
            Me.ResetSelectedStore(False)
            Exit Sub
        End If

        ' Resetting first removes the bindings left by the previously selected store; WinForms
        ' rejects a second binding to the same control property.
        Me.ResetSelectedStore(True)
        Dim StoreName As String = Me.StoreList.Groups(0).CheckedItem.Key
        ' The store's key in the list is its Name, and that key is used to look the store up in
        ' the configuration.
        Dim s As StoreConfig = Me._config.Stores(StoreName)

        ' Bind the data to the ui
        Me.StoreName.DataBindings.Add("Text", s, "Name")
        Me.ServicePath.DataBindings.Add("Text", s, "ServiceUrl")
        Me.ServiceSerialNumber.DataBindings.Add("Text", s, "ServiceSerialNumber")
        Me.ServiceUsername.DataBindings.Add("Text", s, "ServiceUsername")
        Me.ServicePassword.DataBindings.Add("Text", s, "ServicePassword")

        ' Enable the remove button...
        Me.StoresToolbarManager.Tools("Remove Store").SharedProps.Enabled = True
        ' The tooltip names the store so the user can see which one the Remove tool deletes.
        Me.StoresToolbarManager.Tools("Remove Store").SharedProps.ToolTipText = "Remove " & StoreName & " "

    End Sub

    Private Sub BindStores()

        Me.StoreList.Groups(0).Items.Clear()
        Dim item As UltraExplorerBarItem
        Dim status As String

        For Each s As StoreConfig In Me._config.Stores
            ' In a VB string "\n" is a backslash and an n. Regex.Unescape turns each one in the
            ' format string into a line break for the tooltip.
            status = String.Format(Regex.Unescape("Store name: {0}\nService Version: {1}\nCart: {2}\nCart Version: {3}"), _
                s.StoreName, s.ServiceVersion, s.ServiceType, s.StoreVersion)
            ' The store's Name serves as both the item's key and its text, which the other store
            ' methods rely on to find it in the configuration.
            item = New UltraExplorerBarItem(s.Name)
            item.Settings.Style = Infragistics.Win.UltraWinExplorerBar.ItemStyle.StateButton
            item.Text = s.Name
            item.ToolTipText = status
            Me.StoreList.Groups(0).Items.Add(item)
        Next

        ' Checking the first item gives the page a store to edit; with an empty list the fields
        ' are blanked and disabled instead.
        If Me.StoreList.Groups(0).Items.Count > 0 Then
            ' select the first item for edit
            Me.StoreList.Groups(0).Items(0).Checked = True
        Else
            ' gotta be kidding me!
            Me.ResetSelectedStore(False)
        End If

    End Sub

    Private Sub ChangeSelectedStore()
        Dim optionsDialog As StoreOptions

        ' get current selected storename and config
        Try
            If Not Me.StoreList.Groups(0).CheckedItem Is Nothing Then
                Dim StoreName As String = StoreList.Groups(0).CheckedItem.Key
                Dim currentStore As StoreConfig = Me._config.Stores(StoreName)
                ' Provide the current store to the store options dialog
                optionsDialog = New StoreOptions(Me._config, currentStore, False)
                If optionsDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    ' The edited config replaces the entry under the old name. The item's key and
                    ' text then take the possibly new name before the fields are rebound.
                    Me._config.Stores(StoreName) = optionsDialog.Config
                    Me.StoreList.Groups(0).CheckedItem.Text = optionsDialog.Config.Name
                    Me.StoreList.Groups(0).CheckedItem.Key = optionsDialog.Config.Name
                    Me.BindSelectedStore()
                End If
            Else
                Me.ResetSelectedStore(False)
            End If

        Catch ex As Exception
            ' Any failure while opening or applying the dialog is published rather than thrown to
            ' the caller.
            MyExceptionManager.Publish(ex, Me)
        Finally
            ' optionsDialog stays Nothing when no store was checked or the constructor failed, so
            ' Dispose runs only for a dialog that was created.
            If optionsDialog Is Nothing = False Then
                optionsDialog.Dispose()
            End If
        End Try
    End Sub

    Private Sub RemoveSelectedStore()
        If Me.StoreList.Groups(0).CheckedItem Is Nothing Then
            Return
        End If

        Dim StoreName As String = Me.StoreList.Groups(0).CheckedItem.Key
        Dim selectedStore As StoreConfig = Me._config.Stores(StoreName)

        If MessageBox.Show("Are you sure you want to remove the '" & StoreName & "' store?", "Store Manager", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If
        ' Rebuilding the list afterwards checks the first remaining store, or blanks and disables
        ' the fields when none remain.
        Me._config.Stores.Remove(selectedStore)
        Me.BindStores()
    End Sub

    Private Sub ResetSelectedStore(ByVal enabled As Boolean)
        ' remove any errors
        Me.ep.SetError(Me.StoreName, String.Empty)
        Me.ep.SetError(Me.ServicePath, String.Empty)
        Me.ep.SetError(Me.ServiceSerialNumber, String.Empty)
        Me.ep.SetError(Me.ServiceUsername, String.Empty)
        Me.ep.SetError(Me.ServicePassword, String.Empty)

        ' clear and restore the bindings; each is set to write no more first, as Mono leaves a
        ' cleared binding attached to its control
        For Each c As Control In New Control() {Me.StoreName, Me.ServicePath, Me.ServiceSerialNumber, Me.ServiceUsername, Me.ServicePassword}
            For Each b As Binding In c.DataBindings
                b.DataSourceUpdateMode = DataSourceUpdateMode.Never
            Next
            ' Bindings are removed before the boxes are blanked below, so clearing the text does
            ' not write empty values into the store's settings.
            c.DataBindings.Clear()
        Next

        Me.StoreName.Text = String.Empty
        Me.ServicePath.Text = String.Empty
        Me.ServiceSerialNumber.Text = String.Empty
        Me.ServiceUsername.Text = String.Empty
        Me.ServicePassword.Text = String.Empty

        ' toggle controls on/off
        Me.ChangeStore.Enabled = enabled
        Me.StoreName.Enabled = enabled
        Me.ServicePath.Enabled = enabled
        Me.ServiceSerialNumber.Enabled = enabled
        Me.ServiceUsername.Enabled = enabled
        Me.ServicePassword.Enabled = enabled

        ' Remove, Change and Test are disabled together with the fields, so these tools only act
        ' while a store is checked.
        Me.StoresToolbarManager.Tools("Remove Store").SharedProps.Enabled = enabled
        Me.TestStore.Enabled = enabled
    End Sub

    Private Sub SetInkCommand(ByVal value As Boolean)
        If value Then
            ' The ink button shows only where ink input is available; False hides it at all times.
            Me.ink.ShowInkButton = Infragistics.Win.ShowInkButton.WhenInkAvailable
        Else
            Me.ink.ShowInkButton = Infragistics.Win.ShowInkButton.Never
        End If
    End Sub

    Private Function ValidateSelectedStore() As Boolean

        If Me.StoreList.Groups(0).CheckedItem Is Nothing Then
            ' With no store checked there is nothing to check, so the page counts as valid.
            Return True
        End If

        ' One CancelEventArgs is shared by the handler calls. That works because the method
        ' returns as soon as any handler sets Cancel.
        Dim args As New System.ComponentModel.CancelEventArgs
        Me.StoreName_Validating(Me.StoreName, args)
        If args.Cancel Then
            Return False
        End If

        Me.ServicePath_Validating(Me.ServicePath, args)
        If args.Cancel Then
            Return False
        End If

        ' A path that is blank or still shows the box's NullText prompt fails here even when its
        ' Validating handler did not cancel.
        If Me.ServicePath.Text.Trim = String.Empty OrElse Me.ServicePath.Text = Me.ServicePath.NullText Then
            Return False
        End If

        Me.ServiceSerialNumber_Validating(Me.ServiceSerialNumber, args)
        If args.Cancel Then
            Return False
        End If

        ' The serial number gets the same blank and NullText check. Username and password pass
        ' with no check in this method.
        If Me.ServiceSerialNumber.Text.Trim = String.Empty OrElse Me.ServiceSerialNumber.Text = Me.ServiceSerialNumber.NullText Then
            Return False
        End If

        Return True

    End Function

#End Region

End Class
