' Binds the store options form to the store settings object and keeps its lists in step with the
' remote shipper service. BindData sets up two-way bindings and fills the drop-shipper list from
' the saved settings. BindDropShippers and BindMethods fetch fresh drop shippers and shipping
' methods through WebServicesAgent, but only after ValidateForm passes, and they use the
' credentials that GetCredentials and GetHttpProxyCredentials build. UpdateMethodsList marks which
' fetched methods already have a translation and lists the rest. DeDataBind copies the checked
' drop shippers back into the store, because that list has no binding; every step reads _store, so
' it must be set first.
Imports System.Data
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports GaldeVan.Shipper.CarrierAccess.Wrapper
Imports GaldeVan.Shipper.Config
Imports GaldeVan.Shipper.DataAccess

Partial Public Class StoreOptions
    Inherits System.Windows.Forms.Form

#Region " Private members "

#End Region

#Region " Private methods "

    ''' <summary>
    ''' Sets up all control bindings and seeds the lists once. Running it again would add the
    ''' placeholder rows again, and DataBindings.Add would fail because the properties are already
    ''' bound.
    ''' </summary>
    Private Sub BindData()
        Try
            Dim dropShipper As String
            Dim n As Integer

            ' populate the service and carrier lists
            With Me.Services
                ' Services gets only its placeholder row here; SetServiceCellValuelist later
                ' supplies per-carrier service lists to the grid.
                .Rows.Add(New Object() {"- select service -", String.Empty})
            End With
            With Me.Carriers
                ' The placeholder's value is String.Empty, so a DefaultCarrier left on it fails
                ' the carrier check in ValidateForm.
                .Rows.Add(New Object() {"- select carrier -", String.Empty})
                Dim c As CarrierAccess.ICarrierInterface
                For Each c In CarrierAccess.Wrapper.FindCarriers()
                    ' Each carrier row shows Name but stores Guid, which is the value
                    ' DefaultCarrier writes back to DefaultCarrierGuid.
                    .Rows.Add(New Object() {c.Name, c.Guid})
                Next
            End With

            ' general store properties
            Me.StoreName.DataBindings.Add("Text", _store, "Name")
            ' These simple bindings are two-way, so edits flow straight into _store without an
            ' explicit save step.
            Me.ServicePath.DataBindings.Add("Text", _store, "ServicePath")
            Me.ServiceUsername.DataBindings.Add("Text", _store, "ServiceUsername")
            Me.ServicePassword.DataBindings.Add("Text", _store, "ServicePassword")
            Me.ServiceSerialNumber.DataBindings.Add("Text", _store, "ServiceSerialNumber")
            Me.HttpPassword.DataBindings.Add("Text", _store, "HttpPassword")
            Me.HttpUsername.DataBindings.Add("Text", _store, "HttpUsername")
            Me.HttpUseCredentials.DataBindings.Add("Checked", _store, "HttpUseCredentials")
            Me.HttpProxyPassword.DataBindings.Add("Text", _store, "HttpProxyPassword")
            Me.HttpProxyUsername.DataBindings.Add("Text", _store, "HttpProxyUsername")
            Me.HttpProxyUseCredentials.DataBindings.Add("Checked", _store, "HttpProxyUseCredentials")
            Me.IncludeInSendReceiveAll.DataBindings.Add("Checked", _store, "IncludeInSendReceiveAll")

            ' drop shippers
            Me.IncludeAllDropShipments.DataBindings.Add("Value", _store, "IncludeAllDropShipments")
            Me.IncludeDirectShipments.DataBindings.Add("Checked", _store, "IncludeDirectShipments")
            Me.IncludeDropShipments.DataBindings.Add("Checked", _store, "IncludeDropShipments")
            ' The checked list has no binding, so the saved names are pushed in by hand.
            ' DeDataBind does the reverse when the form closes.
            For Each dropShipper In _store.IncludeDropShippers
                n = Me.IncludeDropShippers.FindStringExact(dropShipper)
                ' A saved shipper that is not yet listed is added. Items.Add returns its new
                ' index, which is at least 0, so the check below still marks it.
                If n = ListBox.NoMatches Then
                    n = Me.IncludeDropShippers.Items.Add(dropShipper)
                End If
                If n > ListBox.NoMatches Then
                    Me.IncludeDropShippers.SetItemChecked(n, True)
                End If
            Next

            Me.ApplyStyleToShipments.DataBindings.Add("Checked", _store, "ApplyStyleToShipments")
            Me.ShipmentStyle.DataBindings.Add("Text", _store, "ShipmentStyle")

            ' shipping methods - defaults
            Me.DefaultCarrier.DataBindings.Add("Value", _store.AutoProcessShipments, "DefaultCarrierGuid")
            Me.DefaultService.DataBindings.Add("Value", _store.AutoProcessShipments, "DefaultServiceCode")

            ' queue methods
            Me.QueueAllMethods.DataBindings.Add("Value", _store.AutoProcessShipments, "MoveAllMethods")
            Me.QueuePaidOrders.DataBindings.Add("Checked", _store.AutoProcessShipments, "MovePaidOrders")
            Me.QueuePendingOrders.DataBindings.Add("Checked", _store.AutoProcessShipments, "MovePendingOrders")
            Me.QueuePaidBackorders.DataBindings.Add("Checked", _store.AutoProcessShipments, "MovePaidBackorders")
            Me.QueuePendingBackorders.DataBindings.Add("Checked", _store.AutoProcessShipments, "MovePendingBackorders")

            ' insurance options
            Me.InsureShipment.DataBindings.Add("Checked", _store.AutoProcessShipments, "InsureShipment")
            Me.NotifyRecipient.DataBindings.Add("Checked", _store.AutoProcessShipments, "NotifyRecipient")

            ' ship options
            Me.DefaultResidentialFlag.DataBindings.Add("Checked", _store, "DefaultResidentialFlag")
            Me.SendCustomerEmail.DataBindings.Add("Checked", _store.AutoProcessShipments, "SendCustomerEmail")
            Me.UpdateCustomerAddress.DataBindings.Add("Checked", _store.AutoProcessShipments, "UpdateCustomerAddress")

            ' mapping grid
            Me.MethodMappings.DataSource = _store.ShipmentMethodTranslations

        Catch ex As Exception
            ' After publishing, the exception is rethrown so the caller learns that setup failed.
            ' DeDataBind and the fetch methods swallow theirs instead.
            MyExceptionManager.Publish(ex, Me)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the drop-shipper list with what the service reports, keeping check marks on names
    ''' that survive. The names kept are the ones present both locally and in the response.
    ''' </summary>
    Private Sub BindDropShippers()
        If ValidateForm() Then
            Try
                Me.Cursor = Cursors.WaitCursor
                Dim agent As WebServicesAgent = New WebServicesAgent
                ' A malformed service path throws here. The Catch below then ends the lookup and
                ' publishes the error.
                Dim url As New System.Uri(Me.ServicePath.Text)
                ' Either credential may be Nothing when no option is set, and it is passed on as
                ' is.
                Dim credentials As System.Net.ICredentials = GetCredentials()
                Dim proxyCredentials As System.Net.ICredentials = GetHttpProxyCredentials()
                ' The error handler is attached only for this one call, so agent errors raised
                ' here reach agent_SendReceiveError.
                AddHandler agent.SendReceiveError, AddressOf Me.agent_SendReceiveError
                Dim shippers As String() = agent.GetDropShippers(url.ToString(), credentials, proxyCredentials, Me.ServiceSerialNumber.Text, Me.ServiceUsername.Text, Me.ServicePassword.Text)
                RemoveHandler agent.SendReceiveError, AddressOf Me.agent_SendReceiveError
                If Not shippers Is Nothing AndAlso shippers.Length > 0 Then
                    Dim n As Integer
                    ' The loop walks backwards so RemoveAt does not shift items still to be
                    ' checked. Example: list {A, B, C} and response {B, D}: C is removed, then A;
                    ' B stays with its check mark, and the next loop adds D unchecked.
                    For n = Me.IncludeDropShippers.Items.Count - 1 To 0 Step -1
                        Dim dropShipper As String = Me.IncludeDropShippers.Items(n).ToString()
                        If Array.IndexOf(shippers, dropShipper) = -1 Then
                            Me.IncludeDropShippers.Items.RemoveAt(n)
                        End If
                    Next
                    For Each dropShipper As String In shippers
                        If Me.IncludeDropShippers.FindStringExact(dropShipper) = ListBox.NoMatches Then
                            Me.IncludeDropShippers.Items.Add(dropShipper)
                        End If
                    Next
                    ' This clears the highlight left by the rebuild. Check marks are a separate
                    ' state and stay as they are.
                    Me.IncludeDropShippers.ClearSelected()
                ElseIf Not shippers Is Nothing Then
                    ' An empty response clears the whole list. A failed request gives Nothing and
                    ' leaves the list and its restored check marks, so DeDataBind keeps the filter.
                    Me.IncludeDropShippers.Items.Clear()
                End If
                ' This message also appears when a failed request left an already empty list.
                If Me.IncludeDropShippers.Items.Count = 0 Then
                    MessageBox.Show("No drop shippers were found in the store.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                MyExceptionManager.Publish(ex, Me)
            Finally
                Me.Cursor = Cursors.Default
            End Try
        Else
            ' ValidateForm has already disabled AcceptAction and set any error marks by this
            ' point.
            MessageBox.Show("You can not retrieve information from this store until you have fully defined the connection to Shipper Service.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Reloads the active shipping methods into _methods, refreshes the unmapped list and offers to
    ''' delete translations whose method no longer exists.
    ''' </summary>
    Private Sub BindMethods()
        If ValidateForm() Then
            Try
                Cursor.Current = Cursors.WaitCursor
                Dim agent As New WebServicesAgent
                Dim url As New System.Uri(Me.ServicePath.Text)
                Dim credentials As System.Net.ICredentials = GetCredentials()
                Dim proxyCredentials As System.Net.ICredentials = GetHttpProxyCredentials()

                ' get the carriers and methods
                _methods.Clear()
                AddHandler agent.SendReceiveError, AddressOf Me.agent_SendReceiveError
                Dim methods() As ShipperService.ShippingMethod = agent.GetShippingMethods(url.ToString(), credentials, proxyCredentials, Me.ServiceSerialNumber.Text, Me.ServiceUsername.Text, Me.ServicePassword.Text)
                RemoveHandler agent.SendReceiveError, AddressOf Me.agent_SendReceiveError
                ' put all the shipping methods into the grid
                If Not methods Is Nothing Then
                    For Each method As ShipperService.ShippingMethod In methods
                        If method.Active Then
                            Dim row As DataRow = _methods.NewRow()
                            ' An empty carrier is shown as "Merchant". UpdateMethodsList turns
                            ' "Merchant" back into String.Empty before it looks up translations.
                            If method.Carrier = String.Empty Then
                                row("Carrier") = "Merchant"
                            Else
                                row("Carrier") = method.Carrier
                            End If
                            row("Method") = method.Method
                            _methods.Rows.Add(row)
                        End If
                    Next
                End If
                UpdateMethodsList()

                ' The first pass only detects a stale translation, so the user is asked once. The
                ' removal happens in the second pass.
                Dim extra As Boolean = False
                ' When no active methods came back, extra stays False and nothing is offered for
                ' removal.
                If _methods.Rows.Count > 0 Then
                    ' make sure there are no unused shipping methods in the mapping table
                    Dim smt As ShipmentMethodTranslation
                    For Each smt In _store.ShipmentMethodTranslations
                        Dim carrier As String = smt.StoreCarrier
                        If carrier = String.Empty Then
                            carrier = "Merchant"
                        End If
                        Dim method As String = smt.StoreMethod
                        ' Single quotes are doubled for the DataTable filter syntax. Example:
                        ' carrier O'Neil becomes 'O''Neil' inside "Carrier = '...'".
                        If _methods.Select(String.Format("Carrier = '{0}' and Method = '{1}'", Replace(carrier, "'", "''"), Replace(method, "'", "''"))).Length = 0 Then
                            extra = True
                            Exit For
                        End If
                    Next
                Else
                    MessageBox.Show(Me, "No shipping methods were found in the store.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                If extra Then
                    If MessageBox.Show(Me, "One or more shipping methods in the mapping table no longer exist in the store. Would you like to remove all the unused shipping methods?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                        Dim n As Integer
                        ' The loop runs in reverse so RemoveAt(n) does not shift translations not
                        ' yet checked. The test matches the one in the first pass.
                        For n = _store.ShipmentMethodTranslations.Count - 1 To 0 Step -1
                            Dim smt As ShipmentMethodTranslation = _store.ShipmentMethodTranslations(n)
                            Dim carrier As String = smt.StoreCarrier
                            If carrier = String.Empty Then
                                carrier = "Merchant"
                            End If
                            Dim method As String = smt.StoreMethod
                            If _methods.Select(String.Format("Carrier = '{0}' and Method = '{1}'", Replace(carrier, "'", "''"), Replace(method, "'", "''"))).Length = 0 Then
                                _store.ShipmentMethodTranslations.RemoveAt(n)
                            End If
                        Next
                    End If
                End If
            Catch ex As Exception
                MyExceptionManager.Publish(ex, Me)
            Finally
                ' The static Cursor.Current is reset here, while BindDropShippers sets Me.Cursor
                ' instead.
                Cursor.Current = Cursors.Default
            End Try
        Else
                MessageBox.Show(Me, "You can not retrieve information from this store until you have fully defined the connection to Shipper Service.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds _store.IncludeDropShippers from the checked items. It clears the list first, so
    ''' unchecked or removed names drop out; errors are published but not rethrown.
    ''' </summary>
    Private Sub DeDataBind()
        Try
            _store.IncludeDropShippers.Clear()
            Dim dropShipper As String
            For Each dropShipper In Me.IncludeDropShippers.CheckedItems
                _store.IncludeDropShippers.Add(dropShipper)
            Next
        Catch ex As Exception
            MyExceptionManager.Publish(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Integrated credentials win over a typed user name. A blank user name gives Nothing, which
    ''' means anonymous access.
    ''' </summary>
    Private Function GetCredentials() As System.Net.ICredentials
        Dim credentials As System.Net.ICredentials
        If Me.HttpUseCredentials.Checked Then
            credentials = System.Net.CredentialCache.DefaultCredentials
        ElseIf Me.HttpUsername.TextLength > 0 Then
            credentials = New MyNetworkCredential(Me.HttpUsername.Text, Me.HttpPassword.Text)
        End If
        Return credentials
    End Function

    ''' <summary>
    ''' Follows the same rule as GetCredentials, but for the HTTP proxy fields.
    ''' </summary>
    Private Function GetHttpProxyCredentials() As System.Net.ICredentials
        Dim credentials As System.Net.ICredentials
        If Me.HttpProxyUseCredentials.Checked Then
            credentials = System.Net.CredentialCache.DefaultCredentials
        ElseIf Me.HttpProxyUsername.TextLength > 0 Then
            credentials = New MyNetworkCredential(Me.HttpProxyUsername.Text, Me.HttpProxyPassword.Text)
        End If
        Return credentials
    End Function

    ''' <summary>
    ''' Builds an empty table with the Carrier, Method and Mapped columns that BindMethods and
    ''' UpdateMethodsList read and write.
    ''' </summary>
    Private Function GetMethodsTable() As DataTable
        Dim table As New DataTable
        table.Columns.Add("Carrier", GetType(String))
        table.Columns.Add("Method", GetType(String))
        table.Columns.Add("Mapped", GetType(Boolean))
        Return table
    End Function

    ''' <summary>
    ''' The label and its control are switched together so the pair always looks the same.
    ''' </summary>
    Private Sub SetDefaultCarrierEnabled(ByVal value As Boolean)
        Me.DefaultCarrierLabel.Enabled = value
        Me.DefaultCarrier.Enabled = value
    End Sub

    Private Sub SetDefaultServiceEnabled(ByVal value As Boolean)
        Me.DefaultServiceLabel.Enabled = value
        Me.DefaultService.Enabled = value
    End Sub

    ''' <summary>
    ''' Shows the ink button only where ink input is available; otherwise it is hidden.
    ''' </summary>
    Private Sub SetInkCommand(ByVal value As Boolean)
        If value Then
            Me.ink.ShowInkButton = Infragistics.Win.ShowInkButton.WhenInkAvailable
        Else
            Me.ink.ShowInkButton = Infragistics.Win.ShowInkButton.Never
        End If
    End Sub

    ''' <summary>
    ''' Called for a carrier cell in the mapping grid. It gives the row's Service cell the value
    ''' list named by the chosen carrier's value.
    ''' </summary>
    Private Sub SetServiceCellValuelist(ByVal cell As UltraGridCell)
        If cell.Text <> String.Empty Then
            Dim n As Integer = cell.ValueListResolved.SelectedItemIndex
            If n > -1 Then
                Dim carrier As String = CType(cell.ValueListResolved.GetValue(n), String)
                ' The placeholder or an empty-valued item leaves the Service cell untouched, so it
                ' keeps its earlier list and activation.
                If carrier <> String.Empty Then
                    ' set the service cell's valuelist
                    cell.Row.Cells("Service").ValueList = cell.Band.Layout.ValueLists(carrier)
                    ' change the cell's activation so the user can edit it
                    cell.Row.Cells("Service").Activation = Activation.AllowEdit
                    ' initialize the service cell to a default
                    cell.Row.Cells("Service").Value = "- select a service -"
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets Mapped on each row of _methods from the store's translations, then shows only the
    ''' unmapped rows, sorted by carrier and then method.
    ''' </summary>
    Private Sub UpdateMethodsList()
        Try
            Dim carrier As String
            Dim method As String
            Dim row As DataRow
            For Each row In _methods.Rows
                carrier = row("Carrier").ToString()
                ' The comparison ignores case, so "merchant" also maps to the empty carrier used
                ' in the translations.
                If String.Compare(carrier, "Merchant", True, Globalization.CultureInfo.InvariantCulture) = 0 Then
                    carrier = String.Empty
                End If
                method = row("Method").ToString()
                If _store.ShipmentMethodTranslations.Contains(carrier, method) Then
                    ' if this is a mapped method, make sure to mark it as such in the grid
                    row("Mapped") = True
                Else
                    row("Mapped") = False
                End If
            Next

            If _methods.Rows.Count = 0 Then
                Me.MethodList.DataSource = Nothing
            Else
                ' The view filters on the Mapped flags just set, so it must be built after the
                ' loop above.
                Dim view As New DataView(_methods, "Mapped = false", "Carrier, Method", DataViewRowState.CurrentRows)
                If view.Count = 0 Then
                    ' An empty view means every fetched method has a translation, so the list is
                    ' cleared after this notice.
                    MessageBox.Show(Me, "Every shipping method that you currently use in your store has been assigned to a carrier service.", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.MethodList.DataSource = Nothing
                Else
                    Me.MethodList.DataSource = view
                End If
            End If

            ' The selection is cleared so no stale row stays selected after the data source
            ' changes.
            Me.MethodList.SelectedRow = Nothing
        Catch ex As Exception
            ' The failure is wrapped with context and published, and the form stays open.
            MyExceptionManager.Publish(New ApplicationException("Can not update methods list.", ex))
        End Try
    End Sub

    ''' <summary>
    ''' Checks the required connection fields and the auto-queue defaults, sets AcceptAction to
    ''' match, and returns that same enabled state.
    ''' </summary>
    Private Function ValidateForm() As Boolean
        Dim store As String = Me.StoreName.Text.Trim()
        Dim serviceUrl As String = Me.ServicePath.Text.Trim()
        Dim serialNumber As String = Me.ServiceSerialNumber.Text.Trim()

        ' Whitespace-only entries fail here because the values were trimmed above.
        If store <> String.Empty AndAlso serviceUrl <> String.Empty AndAlso serialNumber <> String.Empty Then
            Dim message As String = String.Empty

            ' The default carrier and service are required only when QueueAllMethods is set. A
            ' Nothing value converts to False.
            If CType(Me.QueueAllMethods.Value, Boolean) Then
                Dim carrierGuid As String = CType(Me.DefaultCarrier.Value, String)
                ' In VB a Nothing string compares equal to String.Empty, so an unset value is
                ' treated as missing.
                If carrierGuid = String.Empty Then
                    message = "Please select a default carrier."
                    Me.ep.SetError(Me.DefaultCarrier, message)
                Else
                    Me.ep.SetError(Me.DefaultCarrier, String.Empty)
                    Dim carrierService As String = CType(Me.DefaultService.Value, String)
                    ' The service is checked only after a carrier is chosen, so a missing carrier
                    ' leaves any old service error mark in place.
                    If carrierService = String.Empty Then
                        message = "Please select a default service."
                        Me.ep.SetError(Me.DefaultService, message)
                    Else
                        Me.ep.SetError(Me.DefaultService, String.Empty)
                    End If
                End If
            End If

            If message = String.Empty Then
                Me.AcceptAction.Enabled = True
            Else
                Me.AcceptAction.Enabled = False
            End If
        Else
            Me.AcceptAction.Enabled = False
        End If

        ' Callers use this return value to decide whether a fetch may run.
        Return Me.AcceptAction.Enabled
    End Function

#End Region

End Class
