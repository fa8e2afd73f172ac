' Implements the event handlers of a modal store-settings dialog that edits a cloned store
' configuration across Service, Send/Receive, Process, Inbox, Outbox and Methods tabs. The
' constructor stores the shared configuration and a working copy of the store, Load binds and
' validates, and most field handlers normalise their input, set an error-provider message and call
' ValidateForm again. Accept and Cancel set _isValid, which the Closing handler reads to decide
' the final DialogResult; callers read the edited copy back through Config. The Methods tab builds
' store-method-to-carrier-service mapping rows from a lazily bound method list, using value lists
' that InitializeLayout keys by carrier Guid.
Imports System.IO
Imports System.Xml.XPath
Imports System.Xml.Xsl
Imports System.Configuration.Install
Imports System.Globalization
Imports System.Drawing
Imports System.Math
Imports Microsoft.Win32
Imports GaldeVan.Shipper.Config
Imports GaldeVan.Shipper.CarrierAccess
Imports GaldeVan.Shipper.DataAccess
Imports ShipmentEvents = GaldeVan.Shipper.DataAccess
Imports Microsoft.Ink
Imports System.ComponentModel
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid

Partial Public Class StoreOptions
    Inherits System.Windows.Forms.Form

#Region "Member Variables"

#End Region

#Region " Constructors "

    Public Sub New(ByVal config As ShipperConfiguration, ByVal store As StoreConfig, ByVal isNew As Boolean)
        ' Runs the parameterless constructor first, so the controls exist before any field below
        ' is assigned.
        Me.New()

        If config Is Nothing Then
            Throw New ArgumentNullException("config")
        End If

        If store Is Nothing Then
            Throw New ArgumentNullException("store")
        End If

        _config = config
        ' Edits go to the object returned by Clone, never to the caller's instance, so a cancelled
        ' dialog leaves the passed store as it was.
        _store = CType(store.Clone(), StoreConfig)
        _isNew = isNew
    End Sub

#End Region

#Region "Public Properties"

    ''' <summary>
    ''' Returns the working copy, which holds the edits once the dialog has closed.
    ''' </summary>
    Public ReadOnly Property Config() As StoreConfig
        Get
            Return _store
        End Get
    End Property

#End Region

    ''' <summary>
    ''' _isValid starts False and is set only by the Accept and Cancel buttons. Any other way of
    ''' closing ends with a Cancel result. An Accept that fails ValidateForm also ends as
    ''' Cancel. Mono raises Closing for the OK button before its Click, so an OK result is
    ''' validated here too.
    ''' </summary>
    Private Sub StoreOptions_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If Not _isValid AndAlso Not (Me.DialogResult = DialogResult.OK AndAlso Me.ValidateForm()) Then
            Me.DialogResult = DialogResult.Cancel
        End If
    End Sub

    Private Sub StoreOptions_HelpRequested(ByVal sender As Object, ByVal e As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ' Suppresses the default help when the help provider has no help for the control that
        ' raised the request.
        Dim ctl As Control = CType(sender, Control)

        If Not Me.help.GetShowHelp(ctl) Then
            e.Handled = True
        End If
    End Sub

    Private Sub StoreOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ShowInkButtons.Checked = _config.ShowInkButtons
        ' The ink checkbox is shown only where ink recognition is available, but its checked state
        ' is still loaded from the shared configuration.
        Me.ShowInkButtons.Visible = Me.ink.IsInkRecognitionAvailable

        Me.BindData()
        ' Runs after BindData so the first validation sees the bound values rather than empty
        ' controls.
        Me.ValidateForm()

        Me.StoreName.Select()
        Me.StoreName.Focus()
    End Sub

    Private Sub AcceptAction_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AcceptAction.Click
        ' The result is kept for the Closing handler; DeDataBind then runs whether or not
        ' validation passed.
        _isValid = Me.ValidateForm()

        Me.DeDataBind()
    End Sub

    Private Sub ApplyStyleToShipments_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ApplyStyleToShipments.CheckedChanged
        Me.ShipmentStyleLabel.Enabled = Me.ApplyStyleToShipments.Checked
        Me.ShipmentStyle.Enabled = Me.ApplyStyleToShipments.Checked
    End Sub

    Private Sub CancelAction_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelAction.Click
        ' Marking Cancel as valid makes Closing leave the DialogResult alone instead of validating
        ' the form.
        _isValid = True
    End Sub

    Private Sub ConfigurationPage_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ConfigurationPage.LinkClicked
        ' Only an exactly empty box is caught here; whitespace or malformed text reaches
        ' UriBuilder and lands in the Catch below.
        If Me.ServicePath.Text = String.Empty Then
            MessageBox.Show("Please enter the Shipper Service Url first.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Else
            Try
                Dim uribuild As New UriBuilder(Me.ServicePath.Text)

                ' Case-insensitive check: a path such as /shipper/service.asmx is cut back to its
                ' directory, so the browser opens the service folder rather than the web service
                ' file.
                If uribuild.Path.ToLower().EndsWith(".asmx") Then
                    uribuild.Path = System.IO.Path.GetDirectoryName(uribuild.Path)
                End If

                ExternalBrowser.Show(uribuild.Uri.ToString())
            Catch
                ' Any failure, whether parsing the URL or launching the browser, ends in this one
                ' generic message.
                MessageBox.Show("The configuration page can not be displayed. Please load the Shipper Service configuration page in a browser.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            End Try
        End If
    End Sub

#Region "Agent Events"

    ''' <summary>
    ''' Shows a send/receive error as an information box captioned with the application's product
    ''' name.
    ''' </summary>
    Private Sub agent_SendReceiveError(ByVal sender As Object, ByVal e As WebServicesAgentBase.SendReceiveErrorEventArgs)
        MessageBox.Show(e.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

#End Region

#Region " Methods Tab "

    Private Sub DefaultCarrier_InitializeLayout(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles DefaultCarrier.InitializeLayout
        e.Layout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn

        e.Layout.Bands(0).Columns("Name").Header.Caption = "Carrier Name"
        ' The Guid column is hidden but stays in the grid; ValueChanged reads DefaultCarrier.Value
        ' as a carrier Guid.
        e.Layout.Bands(0).Columns("Guid").Hidden = True
    End Sub

    Private Sub DefaultCarrier_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultCarrier.ValueChanged
        ' CStr of Nothing is Nothing, which VB compares equal to String.Empty, so a cleared
        ' selection also takes the disable branch.
        Dim carrierGuid As String = CStr(Me.DefaultCarrier.Value)

        If carrierGuid = String.Empty Then
            Me.SetDefaultServiceEnabled(False)
        Else
            ' The services list is rebuilt only when the Guid resolves to a carrier; otherwise the
            ' previous rows stay in place.
            Dim carrier As ICarrierInterface = Wrapper.Carrier(carrierGuid)

            If carrier IsNot Nothing Then
                Me.Services.Rows.Clear()
                ' The placeholder row has an empty code, so setting DefaultService to String.Empty
                ' below selects it.
                Me.Services.Rows.Add(New String() {"- select service -", String.Empty})

                For Each service As CarrierService In carrier.Services
                    Me.Services.Rows.Add(New String() {service.Name, service.Code})
                Next
            End If

            Me.SetDefaultServiceEnabled(True)
            Me.DefaultService.Value = String.Empty

            Me.ValidateForm()
        End If
    End Sub

    Private Sub DefaultService_InitializeLayout(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles DefaultService.InitializeLayout
        e.Layout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn

        e.Layout.Bands(0).Columns("Name").Header.Caption = "Service Name"
        e.Layout.Bands(0).Columns("Code").Hidden = True
    End Sub

    Private Sub DefaultService_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultService.ValueChanged
        Dim serviceCode As String = CStr(Me.DefaultService.Value)
        Dim carrierGuid As String = CStr(Me.DefaultCarrier.Value)

        ' An empty code is the placeholder and needs no lookup; any other code must belong to the
        ' carrier currently chosen.
        If serviceCode <> String.Empty Then
            Dim carrier As ICarrierInterface = Wrapper.Carrier(carrierGuid)
            Dim found As Boolean = False

            If carrier IsNot Nothing Then
                For Each service As CarrierService In carrier.Services
                    If serviceCode = service.Code Then
                        Me.ValidateForm()
                        found = True
                        Exit For
                    End If
                Next
            End If

            If Not found Then
                ' A code unknown to the current carrier, or any code when the carrier cannot be
                ' resolved, is reset to the empty placeholder.
                Me.DefaultService.Value = String.Empty
            End If
        End If

        ' Validation runs on every path, including after the reset above.
        Me.ValidateForm()
    End Sub

    Private Sub HttpProxyUseCredentials_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HttpProxyUseCredentials.CheckedChanged
        ' The username and password fields are enabled only while the checkbox is cleared.
        Me.HttpProxyUsername.Enabled = Not Me.HttpProxyUseCredentials.Checked
        Me.HttpProxyPassword.Enabled = Not Me.HttpProxyUseCredentials.Checked
    End Sub

    Private Sub HttpUseCredentials_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HttpUseCredentials.CheckedChanged
        ' As with the proxy settings, the explicit credential fields are enabled only while the
        ' checkbox is cleared.
        Me.HttpUsername.Enabled = Not Me.HttpUseCredentials.Checked
        Me.HttpPassword.Enabled = Not Me.HttpUseCredentials.Checked
    End Sub

    Private Sub IncludeAllDropShipments_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles IncludeAllDropShipments.ValueChanged
        ' Picking individual drop shippers makes sense only when not all drop shipments are
        ' included.
        Me.IncludeDropShippers.Enabled = Not CBool(IncludeAllDropShipments.Value)
    End Sub

    Private Sub IncludeDropShipments_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles IncludeDropShipments.CheckedChanged
        Me.IncludeAllDropShipments.Enabled = Me.IncludeDropShipments.Checked
        ' Uses the Enabled value just set above, so the list is enabled only when drop shipments
        ' are included and "all" is off; And evaluates both sides.
        Me.IncludeDropShippers.Enabled = Me.IncludeAllDropShipments.Enabled And Not CBool(Me.IncludeAllDropShipments.Value)
    End Sub

    Private Sub IncludeDropShippers_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles IncludeDropShippers.ItemCheck
        ' Clears the selection highlight whenever an item's check state is toggled.
        Me.IncludeDropShippers.ClearSelected()
    End Sub

    Private Sub MethodList_BeforeDropDown(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MethodList.BeforeDropDown
        ' The method list is bound lazily on first drop-down; if binding still leaves no data
        ' source, the drop-down is cancelled rather than opening empty.
        If Me.MethodList.DataSource Is Nothing Then
            Me.BindMethods()
            If Me.MethodList.DataSource Is Nothing Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub MethodList_RowSelected(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.RowSelectedEventArgs) Handles MethodList.RowSelected
        If e.Row IsNot Nothing Then
            Dim carrier As String = e.Row.Cells("Carrier").Value.ToString()

            ' A "Merchant" carrier (any letter case) is stored as an empty StoreCarrier; e.g.
            ' "merchant" becomes "" and "UPS" stays "UPS".
            If String.Compare(carrier, "Merchant", True, CultureInfo.InvariantCulture) = 0 Then
                carrier = String.Empty
            End If

            Dim method As String = e.Row.Cells("Method").Value.ToString()

            If method <> String.Empty Then
                ' Adds a new mapping row and activates its Carrier cell, so the user picks a
                ' carrier next; a row with an empty method adds nothing.
                Dim mapping As UltraGridRow = Me.MethodMappings.DisplayLayout.Bands(0).AddNew()

                mapping.Cells("StoreCarrier").Value = carrier
                mapping.Cells("StoreMethod").Value = method
                mapping.Cells("Carrier").Activate()
            End If

            ' return focus to the mappings grid
            Me.MethodMappings.Select()
        End If
    End Sub

    Private Sub MethodList_InitializeLayout(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles MethodList.InitializeLayout
        e.Layout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ExtendLastColumn

        e.Layout.Bands(0).Columns("Carrier").Header.VisiblePosition = 0
        e.Layout.Bands(0).Columns("Method").Header.VisiblePosition = 1
        e.Layout.Bands(0).Columns("Method").Width = e.Layout.Bands(0).Columns("Method").CalculateAutoResizeWidth(Infragistics.Win.UltraWinGrid.PerformAutoSizeType.VisibleRows, True)
        ' Mapped stays in the data but is not shown.
        e.Layout.Bands(0).Columns("Mapped").Hidden = True
    End Sub

    Private Sub MethodMappings_AfterCellListCloseUp(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles MethodMappings.AfterCellListCloseUp
        ' Carrier changes reach SetServiceCellValuelist both on drop-down close-up and on cell
        ' update, so the Service cell follows the chosen carrier either way.
        If e.Cell.Column.Key = "Carrier" Then
            Me.SetServiceCellValuelist(e.Cell)
        End If
    End Sub

    Private Sub MethodMappings_AfterCellUpdate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles MethodMappings.AfterCellUpdate
        If e.Cell.Column.Key = "Carrier" Then
            Me.SetServiceCellValuelist(e.Cell)
        End If
    End Sub

    Private Sub MethodMappings_AfterRowsDeleted(ByVal sender As Object, ByVal e As System.EventArgs) Handles MethodMappings.AfterRowsDeleted
        ' Deleting mappings refreshes the method list.
        Me.UpdateMethodsList()
    End Sub

    Private Sub MethodMappings_AfterRowInsert(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.RowEventArgs) Handles MethodMappings.AfterRowInsert
        ' A new row's Service cell is disabled and shows a prompt until a carrier is chosen.
        e.Row.Cells("Service").Activation = Infragistics.Win.UltraWinGrid.Activation.Disabled
        e.Row.Cells("Service").Value = "<-- select a carrier"
    End Sub

    Private Sub MethodMappings_AfterRowUpdate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.RowEventArgs) Handles MethodMappings.AfterRowUpdate
        ' A row is removed without a prompt when its Service text is empty or still holds either
        ' placeholder, so only rows with a real service survive an edit.
        If e.Row.Cells("Service").Text = String.Empty OrElse e.Row.Cells("Service").Text.IndexOf("<-- select a carrier") > -1 OrElse e.Row.Cells("Service").Text.IndexOf("- select a service -") > -1 Then
            e.Row.Delete(False)
        End If

        ' Clearing the selection lets the same method be picked again after a mapping is edited.
        Me.MethodList.SelectedRow = Nothing
    End Sub

    Private Sub MethodMappings_ClickCellButton(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles MethodMappings.ClickCellButton
        If e.Cell.Column.Key = "Delete" Then
            ' Uses the parameterless Delete, unlike the Delete(False) call in AfterRowUpdate.
            e.Cell.Row.Delete()
        End If
    End Sub

    Private Sub MethodMappings_InitializeLayout(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles MethodMappings.InitializeLayout
        Try
            ' "Carriers" maps each carrier's Guid to its display name. Each carrier also gets its
            ' own value list named by its Guid, whose items use the service name as both value and
            ' text, so mapping rows store service names rather than codes.
            Dim carriersList As ValueList = e.Layout.ValueLists.Add("Carriers")

            For Each carrier As ICarrierInterface In Wrapper.FindCarriers()
                carriersList.ValueListItems.Add(carrier.Guid, carrier.Name)

                Dim servicesList As ValueList = e.Layout.ValueLists.Add(carrier.Guid)

                For Each service As CarrierService In carrier.Services
                    servicesList.ValueListItems.Add(service.Name, service.Name)
                Next
            Next

            e.Layout.Bands(0).Columns("StoreMethod").Header.Caption = "Method in Store"

            e.Layout.Bands(0).Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect

            ' OldMethod and NewMethod are hidden only when the bound data has them.
            If e.Layout.Bands(0).Columns.IndexOf("OldMethod") > -1 Then
                e.Layout.Bands(0).Columns("OldMethod").Hidden = True        ' this column exists though is not visible
            End If

            If e.Layout.Bands(0).Columns.IndexOf("NewMethod") > -1 Then
                e.Layout.Bands(0).Columns("NewMethod").Hidden = True        ' this column exists though is not visible
            End If

            ' StoreCarrier is filled in MethodList_RowSelected and stays with the row as data.
            e.Layout.Bands(0).Columns("StoreCarrier").Hidden = True      ' this column exists and is used as data in the grid though is not visible

            Dim column As UltraGridColumn

            ' An unbound button column holding the delete image; InitializeRow fills its value for
            ' each row.
            column = e.Layout.Bands(0).Columns.Add("Delete")

            column.ButtonDisplayStyle = Infragistics.Win.UltraWinGrid.ButtonDisplayStyle.Always
            column.Header.Caption = String.Empty
            column.Header.ToolTipText = "Click on the X to delete the assignment."
            column.DataType = GetType(System.Drawing.Bitmap)
            column.Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Button
            ' The column is exactly as wide as the delete image.
            column.Width = Me._deleteImage.Width

            e.Layout.Bands(0).Columns("StoreMethod").Header.VisiblePosition = 0
            e.Layout.Bands(0).Columns("Carrier").Header.VisiblePosition = 1
            e.Layout.Bands(0).Columns("Service").Header.VisiblePosition = 2

            e.Layout.Bands(0).Columns("StoreMethod").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
            e.Layout.Bands(0).Columns("StoreMethod").Width = e.Layout.Bands(0).Columns("StoreMethod").CalculateAutoResizeWidth(Infragistics.Win.UltraWinGrid.PerformAutoSizeType.VisibleRows, True)
            ' Carrier is a drop-down restricted to the "Carriers" list, so the cell value is a
            ' carrier Guid, which is also the name of that carrier's services value list.
            e.Layout.Bands(0).Columns("Carrier").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownList
            e.Layout.Bands(0).Columns("Carrier").ValueList = e.Layout.ValueLists("Carriers")
            e.Layout.Bands(0).Columns("Carrier").Width = e.Layout.Bands(0).Columns("Carrier").CalculateAutoResizeWidth(Infragistics.Win.UltraWinGrid.PerformAutoSizeType.VisibleRows, True)
            e.Layout.Bands(0).Columns("Service").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.DropDownList
        Catch ex As Exception
        End Try
    End Sub

    Private Sub MethodMappings_InitializeRow(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeRowEventArgs) Handles MethodMappings.InitializeRow
        ' Runs for each row, including new rows, so every row gets the delete image in its button
        ' cell.
        e.Row.Cells("Delete").Value = Me._deleteImage
    End Sub

    Private Sub QueueAllMethods_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles QueueAllMethods.ValueChanged
        ' Default carrier is enabled only when all methods are queued; default service also needs
        ' a carrier: queue on with carrier enables both, queue on without carrier enables only the
        ' carrier, and queue off disables both.
        Dim enableDefault As Boolean = CBool(Me.QueueAllMethods.Value)

        Me.SetDefaultCarrierEnabled(enableDefault)

        If enableDefault Then
            If CStr(Me.DefaultCarrier.Value) = String.Empty Then
                Me.SetDefaultServiceEnabled(False)
            Else
                Me.SetDefaultServiceEnabled(True)
            End If
        Else
            Me.SetDefaultServiceEnabled(False)
        End If

        Me.ValidateForm()
    End Sub

    Private Sub RefreshDropShippers_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles RefreshDropShippers.LinkClicked
        ' Rebinds the drop-shipper list on demand.
        Me.BindDropShippers()
    End Sub

#End Region

#Region " Service Tab "

    Private Sub ServicePassword_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles ServicePassword.Validating
        ' Only trims the password; it has no error case and never cancels.
        Me.ServicePassword.Text = Me.ServicePassword.Text.Trim()
    End Sub

    Private Sub ServiceSerialNumber_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles ServiceSerialNumber.Validating
        Dim errorMessage As String = ""

        ' Empty input or text equal to NullText sets an error but does not cancel, so focus can
        ' still leave the field.
        If Me.ServiceSerialNumber.Text.Trim() = String.Empty OrElse Me.ServiceSerialNumber.Text = Me.ServiceSerialNumber.NullText Then
            errorMessage = "Please enter the Shipper Service serial number."
        Else
            Me.ServiceSerialNumber.Text = Me.ServiceSerialNumber.Text.Trim()

            ValidateForm()
        End If

        Me.ep.SetError(CType(sender, Control), errorMessage)
    End Sub

    Private Sub ServicePath_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles ServicePath.Validating
        Dim errorMessage As String = ""

        ' As with the serial number, a missing path sets an error without cancelling.
        If Me.ServicePath.Text.Trim() = String.Empty OrElse Me.ServicePath.Text = Me.ServicePath.NullText Then
            errorMessage = "Please enter the web address of the Shipper Service directory"
        Else
            Try
                Dim uribuild As New UriBuilder(Me.ServicePath.Text)

                If Path.GetExtension(uribuild.Path) <> String.Empty Then
                    uribuild.Path = Path.GetDirectoryName(uribuild.Path)
                End If

                ' Either separator is accepted because GetDirectoryName may return a
                ' backslash-separated path.
                If Not uribuild.Path.EndsWith("/") AndAlso Not uribuild.Path.EndsWith("\") Then
                    uribuild.Path &= "/"
                End If

                Me.ServicePath.Text = uribuild.Uri.ToString()

                ValidateForm()
            Catch ex As Exception
                errorMessage = ex.Message
                ' Unparseable text cancels validation, keeping focus in the field with the
                ' exception message shown.
                e.Cancel = True
            End Try
        End If

        Me.ep.SetError(CType(sender, Control), errorMessage)
    End Sub

    Private Sub ServiceUsername_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles ServiceUsername.Validating
        ' Only trims the username; no error case.
        Me.ServiceUsername.Text = Me.ServiceUsername.Text.Trim()
    End Sub

#End Region

#Region "Settings Tab"

    Private Sub Settings_SelectedTabChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTabControl.SelectedTabChangedEventArgs) Handles Settings.SelectedTabChanged
        ' Moves focus to the first field of the newly selected tab; keys not listed leave focus
        ' where it was.
        Select Case Me.Settings.SelectedTab.Key
            Case "Service"
                Me.StoreName.Focus()

            Case "SendReceive"
                Me.IncludeInSendReceiveAll.Focus()

            Case "Process"
                Me.QueuePaidOrders.Focus()

            Case "Inbox"
                Me.DefaultResidentialFlag.Focus()

            Case "Outbox"
                Me.UpdateCustomerAddress.Focus()

            Case "Methods"
                Me.MethodList.Focus()

        End Select
    End Sub

    Private Sub ShipmentStyleLabel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ShipmentStyleLabel.LinkClicked
        If Me.ShipmentStyle.Text = String.Empty Then
            MessageBox.Show("Please enter the XSLT Url first.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Else
            Try
                ' UriBuilder normalises the text into a full URL before it is passed to the
                ' browser; parse or launch failures show the message below.
                Dim builder As New UriBuilder(Me.ShipmentStyle.Text)

                ExternalBrowser.Show(builder.Uri.ToString())
            Catch
                MessageBox.Show("The XSLT stylesheet can not be displayed. Please try loading the XSLT Url in a browser to verify that the file exists.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            End Try
        End If
    End Sub

    Private Sub ShipmentStyle_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles ShipmentStyle.Validating
        Dim errorMessage As String = ""

        ' The stylesheet URL is optional: empty text passes with no error, while anything else
        ' must parse and is rewritten in its normalised form.
        If Me.ShipmentStyle.Text <> String.Empty Then
            Try
                Dim builder As New UriBuilder(Me.ShipmentStyle.Text)

                Me.ShipmentStyle.Text = builder.Uri.ToString()
            Catch ex As Exception
                errorMessage = ex.Message
                e.Cancel = True
            End Try
        End If

        Me.ep.SetError(CType(sender, Control), errorMessage)
    End Sub

    Private Sub ShowInkButtons_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShowInkButtons.CheckedChanged
        ' The setting is written to the shared configuration, not to the cloned store, so it takes
        ' effect whether the dialog is accepted or cancelled.
        Me.SetInkCommand(Me.ShowInkButtons.Checked)

        _config.ShowInkButtons = Me.ShowInkButtons.Checked
    End Sub

    Private Sub StoreName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles StoreName.TextChanged
        ' Keeps the window caption in step with the name as it is typed.
        Me.Text = "Store Settings - " & Me.StoreName.Text
    End Sub

    Private Sub StoreName_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles StoreName.Validating
        Dim errorMessage As String = ""

        ' Unlike the service fields, a missing name cancels validation, so focus cannot leave the
        ' box.
        If Me.StoreName.Text.Trim() = String.Empty OrElse Me.StoreName.Text = Me.StoreName.NullText Then
            errorMessage = "Please enter a name"
            e.Cancel = True
        Else
            Me.StoreName.Text = Me.StoreName.Text.Trim()

            If Not Me.StoreName.IsValid Then
                errorMessage = Me.StoreName.ErrorMessage
                e.Cancel = True
            ElseIf Me._isNew AndAlso CType(Me.Owner, Options).Config.Stores.Contains(Me.StoreName.Text) Then
                errorMessage = "Please use a unique name"
                e.Cancel = True
            Else
                Me.ValidateForm()
            End If
        End If

        Me.ep.SetError(CType(sender, Control), errorMessage)
    End Sub

    Private Sub StoreName_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles StoreName.ValueChanged
        ' Gives error feedback while typing; unlike Validating it does not trim, check for empty
        ' text or cancel.
        Dim errorMessage As String = String.Empty

        If Not Me.StoreName.IsValid Then
            errorMessage = Me.StoreName.ErrorMessage
        ElseIf Me._isNew AndAlso CType(Me.Owner, Options).Config.Stores.Contains(Me.StoreName.Text) Then
            errorMessage = "Please use a unique name"
        End If

        Me.ep.SetError(CType(sender, Control), errorMessage)
    End Sub

#End Region

    Private Sub TestService_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TestService.Click
        ' Tests the working copy; the Using block disposes the test dialog once it closes.
        Using test As New StoreTest(Me._store)
            test.ShowDialog(Me)
        End Using
    End Sub

End Class
