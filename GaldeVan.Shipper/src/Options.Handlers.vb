' Runs the Options dialog, which edits a configuration object and the carriers and stores it
' holds. Config must be set before the form loads, because Load clamps its sync interval and then
' binds it through BindData. The store and carrier explorer bars are keyed so that each checked
' item's Key looks up the matching entry in _config.Stores, _config.CarrierSettings and
' Wrapper.Carrier. Every handler reads that key from group 0 of its list. Changing the selected
' store is refused until ValidateSelectedStore passes, and AreValid reruns the field Validating
' handlers by name so a store can be tested.
#Region " Option Statements "

Option Explicit On 
Option Strict On

#End Region

#Region " Imports Statements "

Imports GaldeVan.Shipper.Config
Imports GaldeVan.Shipper.DataAccess
Imports GaldeVan.Shipper.CarrierAccess

Imports Infragistics.Win
Imports Infragistics.Win.Ink
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinToolTip
Imports Infragistics.Win.UltraWinToolbars

#End Region

#Region " Options Class "

Partial Public Class Options
  Inherits Form
  Implements IObserver

#Region " Inherits Statements "


#End Region

#Region " Private Class Level Variables "

  ''' <summary>
  ''' Typed as ShipperSubject, although it is assigned through the ISubject-typed Subject property.
  ''' In this code its only use is clearing offline data.
  ''' </summary>
  Private WithEvents _subject As ShipperSubject

#End Region

#Region " Public Class Level Properties "

  ''' <summary>
  ''' The setter casts with CType, so an ISubject that is not a ShipperSubject raises
  ''' InvalidCastException, while Nothing is stored as Nothing.
  ''' </summary>
  Public Property Subject() As ISubject Implements IObserver.Subject
    Get
      Return _subject
    End Get
    Set(ByVal Value As ISubject)
      _subject = CType(Value, ShipperSubject)
    End Set
  End Property

  ''' <summary>
  ''' The setter keeps the result of Value.Clone() rather than Value itself, and the getter returns
  ''' that kept object, so callers read the edited settings back through this property. A Nothing
  ''' value fails on the Clone call.
  ''' </summary>
  Public Property Config() As ShipperConfiguration
    Get
      Return _config
    End Get
    Set(ByVal Value As ShipperConfiguration)
      _config = CType(Value.Clone(), ShipperConfiguration)
    End Set
  End Property

#End Region

#Region " Private Methods "

  ''' <summary>
  ''' Without a Config the InvalidOperationException is caught below and published, and the controls
  ''' are left unbound.
  ''' </summary>
  Private Sub Options_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
    Try
      If _config Is Nothing Then Throw New InvalidOperationException("Config property must be set prior to loading form.")

      'Make sure sync interval fits in upper range of control's possable values
      If _config.SyncInterval > CInt(SyncInterval.MaxValue) Then
        ' Clamps the stored value into the editor's range before binding, so the bound control
        ' never receives a value it would reject. For example, with a MaxValue of 600 and a stored
        ' 900, the configuration is rewritten to 600.
        _config.SyncInterval = CInt(SyncInterval.MaxValue)
      ElseIf _config.SyncInterval < CInt(SyncInterval.MinValue) Then
        _config.SyncInterval = CInt(SyncInterval.MinValue)
      End If

      'Set the toolbar from the configuration object - make sure this is set here because it WILL change when the toolbar is shown/hidden.
      ShowInkButtons.Checked = _config.ShowInkButtons

      'Hide the ink button if it is not available.
      ShowInkButtons.Visible = ink.IsInkRecognitionAvailable

      ' BindData adds data bindings to fixed control properties, and Windows Forms rejects a
      ' second binding on the same property. This call therefore belongs only in Load.
      BindData()

      Visible = True

    Catch ex As Exception
      ' Any failure during loading, including a missing Config, is published with this form as
      ' owner instead of propagating.
      MyExceptionManager.Publish(ex, Me)
    End Try
  End Sub

  ''' <summary>
  ''' Relies on a store being checked. When that store fails validation, its entry is dropped from
  ''' _config.Stores so that an unconfigured store is not kept.
  ''' </summary>
  Private Sub AcceptAction_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AcceptAction.Click
    If Not ValidateSelectedStore() Then
      'Make sure to remove any stores that have not been configured
      Dim key As String = StoreList.Groups.Item(0).CheckedItem.Key
      Dim store As StoreConfig = _config.Stores(key)
      _config.Stores.Remove(store)
    End If
  End Sub

  ''' <summary>
  ''' Committing the row as soon as the dropdown closes raises AfterRowUpdate, so the chosen value
  ''' reaches the configuration without the user leaving the row.
  ''' </summary>
  Private Sub CarrierOptions_AfterCellListCloseUp(ByVal sender As Object, ByVal e As CellEventArgs) Handles CarrierOptions.AfterCellListCloseUp
    e.Cell.Row.Update()
  End Sub

  ''' <summary>
  ''' The hidden Description cell drives the description box. Text beginning with an RTF header is
  ''' loaded as Rtf, and anything else is loaded as plain text. The other property is cleared first
  ''' so that content from the previous row does not remain.
  ''' </summary>
  Private Sub CarrierOptions_AfterRowActivate(ByVal sender As Object, ByVal e As EventArgs) Handles CarrierOptions.AfterRowActivate
    Dim descriptionText As String = CStr(CarrierOptions.ActiveRow.Cells("Description").Value)

    If descriptionText = String.Empty Then
      CarrierOptionDescription.Text = String.Empty
      CarrierOptionDescription.Rtf = String.Empty
    ElseIf descriptionText.StartsWith("{\rtf1") Then
      CarrierOptionDescription.Text = String.Empty
      CarrierOptionDescription.Rtf = descriptionText
    Else
      CarrierOptionDescription.Rtf = String.Empty
      CarrierOptionDescription.Text = descriptionText
    End If
  End Sub

  ''' <summary>
  ''' The hidden Name cell is the option key. For example, a row whose Name is "A" and whose Value
  ''' is "B" sets CarrierSettings(checked carrier).Options("A").Value to "B".
  ''' </summary>
  Private Sub CarrierOptions_AfterRowUpdate(ByVal sender As Object, ByVal e As RowEventArgs) Handles CarrierOptions.AfterRowUpdate
    'Get the common given
    Dim carrierKey As String = CarriersList.Groups(0).CheckedItem.Key
    Dim optionKey As String = e.Row.Cells("Name").Value.ToString()
    Dim value As String = e.Row.Cells("Value").Value.ToString()

    'Now just update this record in the config.
    _config.CarrierSettings(carrierKey).Options(optionKey).Value = value
  End Sub

  ''' <summary>
  ''' Rows are selected on click, and FriendlyName can be activated but not edited. Value defaults
  ''' to a validating dropdown, and InitializeRow switches single cells to free text.
  ''' </summary>
  Private Sub CarrierOptions_InitializeLayout(ByVal sender As Object, ByVal e As InitializeLayoutEventArgs) Handles CarrierOptions.InitializeLayout
    e.Layout.Bands(0).Override.CellClickAction = CellClickAction.RowSelect

    'Hide the name column
    e.Layout.Bands(0).Columns("Name").Hidden = True

    'Only allow the friendly name to be seen, but not edited.
    e.Layout.Bands(0).Columns("FriendlyName").AutoEdit = False
    e.Layout.Bands(0).Columns("FriendlyName").CellActivation = Activation.ActivateOnly
    e.Layout.Bands(0).Columns("FriendlyName").CellAppearance.TextVAlign = VAlign.Middle
    e.Layout.Bands(0).Columns("FriendlyName").Header.Caption = "Option"
    e.Layout.Bands(0).Columns("Value").CellAppearance.TextVAlign = VAlign.Middle

    'This assumes that this is a string
    e.Layout.Bands(0).Columns("Value").Style = ColumnStyle.DropDownValidate

    'Hide the description column
    e.Layout.Bands(0).Columns("Description").Hidden = True
  End Sub

  ''' <summary>
  ''' Looks up the ExtraField whose Name matches the row's hidden Name on the carrier that is
  ''' checked. Rows with no matching field keep the column defaults, and the loop returns at the
  ''' first match.
  ''' </summary>
  Private Sub CarrierOptions_InitializeRow(ByVal sender As Object, ByVal e As InitializeRowEventArgs) Handles CarrierOptions.InitializeRow
    Dim carrierKey As String = CarriersList.Groups.Item(0).CheckedItem.Key
    Dim carrier As ICarrierInterface = Wrapper.Carrier(carrierKey)
    Dim optionName As String = CStr(e.Row.Cells("Name").Value)

    For Each [option] As ExtraField In carrier.ExtraFields
      If optionName = [option].Name Then
        'This option should be a dropdown which means its choices must be configured as the value list
        If [option].Choices.Count > 0 Then
          Dim vl As New ValueList()

          Dim key As String
          For Each key In [option].Choices.AllKeys
            ' Each choice's value becomes the item's data value and its key becomes the displayed
            ' text, so the grid shows the key but stores Choices(key).
            vl.ValueListItems.Add([option].Choices(key), key)
          Next

          e.Row.Cells("Value").ValueList = vl
        Else
          e.Row.Cells("Value").Style = ColumnStyle.Edit
          e.Row.Cells("Value").Activation = Activation.AllowEdit
          ' This is set on the column rather than the cell, so it holds for every row of the Value
          ' column once any free-text option has been initialized.
          e.Row.Cells("Value").Column.CellClickAction = CellClickAction.EditAndSelectText
        End If

        Return
      End If
    Next
  End Sub

  ''' <summary>
  ''' Each check change on a carrier refreshes the carrier panel for the newly checked key.
  ''' </summary>
  Private Sub CarriersList_ItemCheckStateChanged(ByVal sender As Object, ByVal e As ItemEventArgs) Handles CarriersList.ItemCheckStateChanged
    BindSelectedCarrier()
  End Sub

  Private Sub ChangeStore_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ChangeStore.Click
    ChangeSelectedStore()
  End Sub

  ''' <summary>
  ''' Opens the service's configuration page in a browser. When the URL names an .asmx file, only
  ''' its directory is opened.
  ''' </summary>
  Private Sub ConfigurationPage_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles ConfigurationPage.LinkClicked
    If ServicePath.Text = String.Empty Then
      MessageBox.Show("Please enter the Shipper Service Url first.", Text, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
      Return
    End If

    Try
      Dim u As New UriBuilder(ServicePath.Text)
      If u.Path.ToLower.EndsWith(".asmx") Then
        u.Path = IO.Path.GetDirectoryName(u.Path)
      End If

      ExternalBrowser.Show(u.Uri.ToString)
    Catch
      MessageBox.Show("The configuration page can not be displayed. Please load the Shipper Service configuration " & _
                      "page in a browser.", Text, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
    End Try
  End Sub

  ''' <summary>
  ''' Does nothing when no subject has been assigned. Errors from ClearData are published rather
  ''' than thrown.
  ''' </summary>
  Private Sub DeleteOfflineData_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DeleteOfflineData.Click
    Try
      If _subject IsNot Nothing Then _subject.ClearData()
    Catch ex As Exception
      MyExceptionManager.Publish(ex, Me)
    End Try
  End Sub

  ''' <summary>
  ''' Writes straight into the settings of the checked carrier, which must exist in CarrierSettings
  ''' under that key.
  ''' </summary>
  Private Sub ElectronicScaleInUse_CheckStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ElectronicScaleInUse.CheckStateChanged
    Dim carrierKey As String = CarriersList.Groups.Item(0).CheckedItem.Key
    _config.CarrierSettings(carrierKey).ScaleInUse = ElectronicScaleInUse.Checked
  End Sub

  ''' <summary>
  ''' The carrier is marked Enabled only after Initialize succeeds. Both expected failures clean up
  ''' with CleanUp(False) and explain why, and any other exception is rethrown.
  ''' </summary>
  Private Sub EnableCarrier_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles EnableCarrier.CheckedChanged
    Dim carrierKey As String = CarriersList.Groups.Item(0).CheckedItem.Key
    Dim carrier As ICarrierInterface = Wrapper.Carrier(carrierKey)

    If EnableCarrier.Checked Then
      Try
        carrier.Initialize()
        _config.CarrierSettings(carrierKey).Enabled = True
      Catch ex As InvalidOperationException
        'This is how I can detect if OOB is enabled or not - if it fails - must be registered.
        carrier.CleanUp(False)

        ' {0} is the carrier name and {2} is a newline, so the error message {1} appears after a
        ' blank line.
        Dim msg As String = String.Format("{0} has not been enabled. Please correct the error shown below before you try again." & _
                          "{2}{2}{1}", carrier.Name, ex.Message, Environment.NewLine)

        MessageBox.Show(Me, msg, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
      Catch ex As CarrierException
        'Connection to carrier failed. Cleanup and shift focus to Carrier Options dialog
        carrier.CleanUp(False)

        Dim msg As String = String.Format("{0} has not been enabled. Please correct the error shown below before you try again." & _
                                          "{2}{2}{1}", carrier.Name, ex.Message, Environment.NewLine)

        MessageBox.Show(Me, msg, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
      Catch ex As Exception
        Throw
      End Try
    Else
      _config.CarrierSettings(carrierKey).Enabled = False
    End If

    ' The panel is rebound whether enabling succeeded, failed or was turned off.
    BindSelectedCarrier()
  End Sub

  ''' <summary>
  ''' Opens the folder in Explorer when it exists and reports a broken install when it does not. If
  ''' Explorer cannot be started, the path is shown so the user can find it manually.
  ''' </summary>
  Private Sub PrivateApplicationDataPath_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles PrivateApplicationDataPath.LinkClicked
    Try
      If IO.Directory.Exists(ShipperConfiguration.PrivateAppDataPath) Then
        Process.Start("explorer.exe", ShipperConfiguration.PrivateAppDataPath)
      Else
        Dim msg As String = "The private application data directory does not exist, which means that Shipper is " & _
                            "not installed correctly. Please repair or re-install Shipper as soon as possible."
        MessageBox.Show(Me, msg, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
      End If
    Catch ex As ComponentModel.Win32Exception
      Dim msg As String = "The private data file are stored in this directory: " & Environment.NewLine & _
                           Environment.NewLine & ShipperConfiguration.PrivateAppDataPath
      MessageBox.Show(Me, msg, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Try
  End Sub

  Private Sub ServicePassword_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ServicePassword.Validating
    ServicePassword.Text = ServicePassword.Text.Trim()
  End Sub

  Private Sub ServicePath_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ServicePath.Validating
    Dim msg As String = ""

    If ServicePath.Text.Trim() = String.Empty OrElse ServicePath.Text = ServicePath.NullText Then
      msg = "Please enter the web address to the Shipper Service directory"
      e.Cancel = True
    Else
      Try
        Dim u As New UriBuilder(ServicePath.Text)
        If IO.Path.GetExtension(u.Path) <> String.Empty Then 'if the user DOES supply the name of the web service file
          u.Path = IO.Path.GetDirectoryName(u.Path)           'Make sure to strip it off
        End If
        If Not u.Path.EndsWith("/") AndAlso Not u.Path.EndsWith("\") Then
          u.Path &= "/"
        End If
        ServicePath.Text = u.Uri.ToString()
      Catch ex As Exception
        msg = ex.Message
        e.Cancel = True
      End Try
    End If

    ' An empty message clears the error icon, so a value that passes also removes a previous
    ' error.
    ep.SetError(CType(sender, Control), msg)
  End Sub

  Private Sub ServiceSerialNumber_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ServiceSerialNumber.Validating
    Dim msg As String = ""

    ' Both blank input and the editor's NullText placeholder count as missing.
    If ServiceSerialNumber.Text.Trim() = String.Empty OrElse ServiceSerialNumber.Text = ServiceSerialNumber.NullText Then
      msg = "Please enter the Shipper Service serial number."
      e.Cancel = True
    Else
      ServiceSerialNumber.Text = ServiceSerialNumber.Text.Trim()
    End If

    ep.SetError(CType(sender, Control), msg)
  End Sub

  Private Sub ServiceUsername_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ServiceUsername.Validating
    ServiceUsername.Text = ServiceUsername.Text.Trim()
  End Sub

  ''' <summary>
  ''' Same flow as the private folder link, but an empty shared path is also treated as a broken
  ''' install.
  ''' </summary>
  Private Sub SharedApplicationDataPath_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles SharedApplicationDataPath.LinkClicked
    Try
      If ShipperConfiguration.SharedAppDataPath <> String.Empty AndAlso _
         IO.Directory.Exists(ShipperConfiguration.SharedAppDataPath) Then
        Process.Start("explorer.exe", ShipperConfiguration.SharedAppDataPath)
      Else
        Dim msg As String = "The shared application data directory does not exist, which means that Shipper is " & _
                            "not installed correctly. Please repair or re-install Shipper as soon as possible."
        MessageBox.Show(Me, msg, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
      End If
    Catch ex As System.ComponentModel.Win32Exception
      Dim msg As String = "The Shared data file are stored in this directory: " & Environment.NewLine & _
                           Environment.NewLine & ShipperConfiguration.SharedAppDataPath
      MessageBox.Show(Me, msg, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Try

  End Sub

  ''' <summary>
  ''' Applies the choice to toolbars opened from now on and records it in the configuration.
  ''' </summary>
  Private Sub ShowInkButtons_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ShowInkButtons.CheckedChanged
    'Set the toolbar params for all listing opens from now on.
    SetInkCommand(ShowInkButtons.Checked)

    'Also let the config object know that the user changed its live settings.
    _config.ShowInkButtons = ShowInkButtons.Checked
  End Sub

  ''' <summary>
  ''' Binds the store that was just checked. An uncheck event is ignored while another item is still
  ''' checked, and the panel is reset once nothing is checked.
  ''' </summary>
  Private Sub StoreList_ItemCheckStateChanged(ByVal sender As Object, ByVal e As ItemEventArgs) Handles StoreList.ItemCheckStateChanged
    If StoreList.Groups(0).CheckedItem IsNot Nothing Then
      If e.Item.Checked Then
        BindSelectedStore()
      End If
    Else
      ResetSelectedStore(False)
    End If
  End Sub

  Private Sub StoreList_ItemCheckStateChanging(ByVal sender As Object, ByVal e As CancelableItemEventArgs) Handles StoreList.ItemCheckStateChanging
    'Unless the user validates the currently selected store - they can not change it - no escape!
    e.Cancel = Not ValidateSelectedStore()
  End Sub

  Private Sub StoreList_ItemDoubleClick(ByVal sender As Object, ByVal e As ItemEventArgs) Handles StoreList.ItemDoubleClick
    ChangeSelectedStore()
  End Sub

  ''' <summary>
  ''' The Delete key removes the selected store, the same as the toolbar's Remove Store.
  ''' </summary>
  Private Sub StoreList_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles StoreList.KeyUp
    If e.KeyCode = Keys.Delete Then
      RemoveSelectedStore()
    End If
  End Sub

  ''' <summary>
  ''' Checks, in order, that a name is present, that the editor's own IsValid passes, and that the
  ''' name is unique among stores. The uniqueness check ignores case, so renaming "Main" to "main"
  ''' passes, but taking another store's existing name is cancelled. On success, the checked item's
  ''' Text and Key both change, so later lookups by CheckedItem.Key use the new name.
  ''' </summary>
  Private Sub StoreName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles StoreName.Validating
    Dim msg As String = ""

    If StoreName.Text.Trim() = String.Empty OrElse StoreName.Text = StoreName.NullText Then
      msg = "Please enter a name"
      e.Cancel = True
    Else
      StoreName.Text = StoreName.Text.Trim()

      If Not StoreName.IsValid() Then
        msg = StoreName.ErrorMessage
        e.Cancel = True
      ElseIf StoreList.Groups(0).CheckedItem IsNot Nothing Then
        Dim oldStoreName As String = StoreList.Groups(0).CheckedItem.Key
        Dim newStoreName As String = StoreName.Text

        'Do not allow duplicate store names
        If Not String.Compare(oldStoreName, newStoreName, True) = 0 _
         AndAlso _config.Stores.Contains(newStoreName) Then
          msg = "Please use a unique store name."
          e.Cancel = True
        Else
          'Make sure the explorer bar and the config dictionary and always show eachother
          StoreList.Groups(0).CheckedItem.Text = StoreName.Text
          StoreList.Groups(0).CheckedItem.Key = StoreName.Text
        End If
      End If
    End If

    ep.SetError(CType(sender, Control), msg)
  End Sub

  ''' <summary>
  ''' Gives live feedback while the user types but never cancels anything. Unlike Validating, it
  ''' compares with the current key case-sensitively.
  ''' </summary>
  Private Sub StoreName_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles StoreName.ValueChanged
    Dim msg As String = String.Empty

    If Not StoreName.IsValid() Then
      msg = StoreName.ErrorMessage
    ElseIf StoreList.Groups(0).CheckedItem IsNot Nothing AndAlso _
           Not StoreName.Text.Trim() = StoreList.Groups(0).CheckedItem.Key AndAlso _
           _config.Stores.Contains(StoreName.Text.Trim()) Then
      msg = "Please use a unique store name."
    End If

    ep.SetError(CType(sender, Control), msg)
  End Sub

  ''' <summary>
  ''' A new store is added only when the current one validates, so the user cannot leave an
  ''' incomplete store behind. Tool keys are matched exactly.
  ''' </summary>
  Private Sub StoresToolbarManager_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles StoresToolbarManager.ToolClick
    Dim key As String = e.Tool.Key
    Select Case key
      Case "Add Store"
        If ValidateSelectedStore() Then
          AddNewStore()
        End If
      Case "Remove Store"
        RemoveSelectedStore()
    End Select
  End Sub

  ''' <summary>
  ''' Reports the allowed range and puts back the last value the editor accepted.
  ''' </summary>
  Private Sub SyncInterval_ValidationError(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinEditors.ValidationErrorEventArgs) Handles SyncInterval.ValidationError
    Try
      ep.SetError(SyncInterval, String.Format("The interval must be between {0} and {1} seconds", SyncInterval.MinValue, SyncInterval.MaxValue))
      SyncInterval.Value = e.LastValidValue
    Catch ex As Exception
      MyExceptionManager.Publish(ex, Me)
    End Try
  End Sub

  ''' <summary>
  ''' For each control, looks for a non-public instance method named after the control plus
  ''' "_Validating" and invokes it with one shared CancelEventArgs. For example, StoreName maps to
  ''' StoreName_Validating. It stops at the first cancel and focuses that control. Controls without
  ''' such a method are skipped, so renaming only one of a control and its handler silently drops
  ''' that check.
  ''' </summary>
  Private Function AreValid(ByVal ParamArray controls() As Control) As Boolean
    Dim cea As New System.ComponentModel.CancelEventArgs

    For Each c As Control In controls
      Dim mi As Reflection.MethodInfo = Me.GetType().GetMethod(c.Name & "_Validating", _
        Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
      If mi IsNot Nothing Then
        mi.Invoke(Me, New Object() {c, cea})
        If cea.Cancel = True Then
          c.Focus()
          Return False
        End If
      End If
    Next
    Return True
  End Function

  ''' <summary>
  ''' Runs the five field validators in order and opens the test dialog only when every one passes.
  ''' The dialog works on the checked store's configuration entry and is disposed afterwards.
  ''' </summary>
  Private Sub TestStore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestStore.Click
    'Make sure that the name text box is trimmed and then made sure that is is not empty
    If Me.AreValid(StoreName, ServicePath, ServiceSerialNumber, ServiceUsername, ServicePassword) Then
      'Get the unique store key
      Dim key As String = StoreList.Groups.Item(0).CheckedItem.Key

      'Get the store config object
      Dim store As StoreConfig = _config.Stores(key)

      Using test As New StoreTest(store)
        test.ShowDialog(Me)
      End Using
    End If
  End Sub

#End Region

#Region " Private Support Methods "

  ''' <summary>
  ''' Chooses the first free default name: "My Store", then "My Store 2", "My Store 3", and so on.
  ''' For example, if "My Store" and "My Store 2" exist, the new store becomes "My Store 3".
  ''' </summary>
  Private Sub AddNewStore()
    Dim store As New StoreConfig()

    store.Name = "My Store"

    If _config.Stores.IndexOf(store.Name) > -1 Then
      Dim count As Integer = 2
      store.Name = "My Store " & count.ToString()
      While _config.Stores.IndexOf(store.Name) > -1
        count += 1
        store.Name = "My Store " & count.ToString()
      End While
    End If

    _config.Stores.Add(store)
    BindStores()

    ' Checking the new item raises the store list's check events, which bind the new store into
    ' the editing panel.
    StoreList.Groups(0).Items(store.Name).Checked = True
  End Sub

  ''' <summary>
  ''' Clears and rebuilds the carrier list. Each item is keyed by the carrier's Guid, which is the
  ''' key the other handlers pass to Wrapper.Carrier and CarrierSettings.
  ''' </summary>
  Private Sub BindCarriers()
    CarriersList.Groups(0).Items.Clear()

    Dim carrier As ICarrierInterface
    For Each carrier In Wrapper.FindCarriers
      Dim i As New UltraExplorerBarItem(carrier.Guid)

      'Configure the explorer bar
      i.Settings.AppearancesLarge.Appearance.Image = carrier.LargeIcon
      i.Settings.AppearancesSmall.Appearance.Image = carrier.SmallIcon
      i.Settings.Style = ItemStyle.StateButton

      i.Text = carrier.Name

      CarriersList.Groups(0).Items.Add(i)
    Next

    If CarriersList.Groups(0).Items.Count > 0 Then
      ' Checking the first carrier raises ItemCheckStateChanged, which binds that carrier's panel.
      CarriersList.Groups(0).Items(0).Checked = True
    End If
  End Sub

  ''' <summary>
  ''' Builds the lists first and then adds two-way bindings between the option controls and
  ''' properties of _config. A missing data directory is shown to the user, and other failures are
  ''' published.
  ''' </summary>
  Private Sub BindData()
    Try
      BindStores()

      BindCarriers()

      'Downlaod
      WorkOnline.DataBindings.Add("Checked", _config, "WorkOnline")
      SyncInterval.DataBindings.Add("Value", _config, "SyncInterval")
      DisplayNewDataNotification.DataBindings.Add("Checked", _config, "DisplayNewDataNotification")

      'General
      DisplayErrorsAsToast.DataBindings.Add("Checked", _config, "DisplayErrorsAsToast")
      tip.GetUltraToolTip(SharedApplicationDataPath).ToolTipText = ShipperConfiguration.SharedAppDataPath
      tip.GetUltraToolTip(PrivateApplicationDataPath).ToolTipText = ShipperConfiguration.PrivateAppDataPath
      RefreshAutomatically.DataBindings.Add("Checked", _config, "RefreshAutomatically")
    Catch ex As System.IO.DirectoryNotFoundException
      MessageBox.Show(Me, ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
    Catch ex As Exception
      MyExceptionManager.Publish(ex, Me)
    End Try
  End Sub

#End Region

End Class

#End Region
