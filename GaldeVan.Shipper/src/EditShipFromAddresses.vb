' Shows and edits the ship-from address of one store and of each of its drop-ship vendors, through
' a web service agent. Loading the form queues a background fetch of the vendor list. Clicking a
' list item clears the fields and queues a fetch of that address. Save copies the text boxes into
' the shared _address field and queues an update. Worker methods run on the thread pool and change
' the UI only through wrappers that check InvokeRequired, and their Finally blocks re-enable the
' controls that the queuing command disabled.
Imports Infragistics.Win
Imports System.Threading
Imports GaldeVan.Shipper.Config
Imports GaldeVan.Shipper.DataAccess
Imports GaldeVan.Shipper.DataAccess.WebServicesAgentBase


Public Class EditShipFromAddresses

    ''' <summary>
    ''' In VB, Nothing compares equal to String.Empty, so both a null and an empty store name throw
    ''' here, after InitializeComponent has already run through Me.New().
    ''' </summary>
    Public Sub New(ByVal storename As String)

        Me.New()

        If storename = String.Empty Then Throw New ArgumentNullException("storename")

        _storename = storename

	End Sub

    ''' <summary>
    ''' Being private, this constructor forces callers through the store-name overload while still
    ''' doing the designer setup.
    ''' </summary>
    Private Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ' OBJECT SCOPE VARIABLES

    Private _address As Shipper.DataAccess.ShipperService.ShippingAddress
    ''' <summary>
    ''' Store name passed as the first argument to every agent call and appended to the window
    ''' title.
    ''' </summary>
    Private _storename As String


    ' EVENT HANDLERS

    Private Sub EditShipFromAddresses_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The checkbox takes its state from saved configuration and is hidden when ink recognition
        ' is unavailable.
        ShowInkButtons.Checked = ShipperConfiguration.Instance.ShowInkButtons
        ShowInkButtons.Visible = ink.IsInkRecognitionAvailable
        BindData()
    End Sub

    Private Sub CloseButton_Click( _
                        ByVal sender As Object, _
                        ByVal e As System.EventArgs) _
                    Handles CloseButton.Click
        Me.Close()
    End Sub

    Private Sub SaveButton_Click( _
                        ByVal sender As Object, _
                        ByVal e As System.EventArgs) _
                    Handles SaveButton.Click
        UpdateShipperCommand()
    End Sub

    Private Sub Shippers_ItemClick( _
                        ByVal sender As Object, _
                        ByVal e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) _
                    Handles Shippers.ItemClick
        ' The key is either "_store_" for the main address or the vendor string itself, and it
        ' becomes the work-item state for GetShipFromAddress.
        RefreshShipperCommand(e.Item.Key)
    End Sub

    Private Sub ShowInkButtons_CheckedChanged( _
                        ByVal sender As Object, _
                        ByVal e As System.EventArgs) _
                        Handles ShowInkButtons.CheckedChanged
        ' Applies the ink setting at once, then persists it so the next Load starts with the same
        ' state.
        SetInkCommand(ShowInkButtons.Checked)
        ' And save the setting
        ShipperConfiguration.Instance.ShowInkButtons = ShowInkButtons.Checked
        ShipperConfiguration.Instance.Save()
    End Sub

    Private Sub StoresToolbarsManager_ToolClick(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles StoresToolbarsManager.ToolClick
        ' Only the "Refresh" tool is handled; clicks on any other tool key do nothing.
        Select Case e.Tool.Key

            Case "Refresh"
                RefreshShippersCommand()

        End Select

    End Sub

    ''' <summary>
    ''' Subscribed only around each single agent call, so it reports errors from that call alone,
    ''' showing the agent's message.
    ''' </summary>
    Private Sub AgentErrorHandler(ByVal sender As Object, ByVal e As Shipper.DataAccess.WebServicesAgentBase.SendReceiveErrorEventArgs)
        MessageBox.Show( _
                        e.Message, _
                        Application.ProductName, _
                        MessageBoxButtons.OK, _
                        MessageBoxIcon.Information)
    End Sub


    'GUI APPLICATION METHODS

    Private Sub BindData()
        ' Text is appended rather than set, so this relies on BindData running only once, from
        ' Load.
        Text &= " for " & _storename
        RefreshShippersCommand()
    End Sub

    Private Sub ClearAddressFields()
        ' Replacing _address with a fresh blank object means a Save made before any fetch
        ' completes writes the text boxes into this new object.
        _address = GetEmptyAddress()
        ReadFromAddress(_address)
    End Sub

    Private Sub FillShipperList(ByVal vendors() As String)
        ' This is reached from a pool thread, and Invoke re-enters this same method on the UI
        ' thread and waits for it to finish.
        If InvokeRequired Then
            Invoke(New FillShipperListDelegate(AddressOf FillShipperList), New Object() {vendors})
        Else
            '
            ' Add the main store address
            '
            Dim item As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarItem
            ' The "_store_" key is mapped to an empty vendor name in GetShipFromAddress, which
            ' selects the store's own address.
            item = Shippers.Groups(0).Items.Add("_store_", _storename)
            item.Settings.AppearancesSmall.Appearance = Shippers.Appearances("Store")
            item.ToolTipText = "Click to edit your store's main address"
            '
            ' And another separator
            '
            item = Shippers.Groups(0).Items.Add("_sep1_", "sep1")
            item.Settings.Style = Infragistics.Win.UltraWinExplorerBar.ItemStyle.Separator
            '
            ' Add the vendor list 
            '
            If Not vendors Is Nothing Then
                For Each vendor As String In vendors
                    item = Shippers.Groups(0).Items.Add(vendor, vendor)
                    item.ToolTipText = String.Format("Click to edit {0}'s address", vendor)
                Next
            End If
            '
            '		Setting the focus fixes the bug that let users drop-ship from another
            '		vendor ONLY if they clicked on the store's own account FIRST.
            '
            FirstName.Select()
        End If
    End Sub

    ''' <summary>
    ''' Every field is set to an empty string rather than left as Nothing, so ReadFromAddress blanks
    ''' each text box.
    ''' </summary>
    Private Function GetEmptyAddress() As Shipper.DataAccess.ShipperService.ShippingAddress
        Dim address As New Shipper.DataAccess.ShipperService.ShippingAddress
        address.FirstName = String.Empty
        address.MiddleInitial = String.Empty
        address.LastName = String.Empty
        address.CompanyName = String.Empty
        address.Street1 = String.Empty
        address.Street2 = String.Empty
        address.City = String.Empty
        address.State = String.Empty
        address.PostalCode = String.Empty
        address.Country = String.Empty
        address.PhoneNumber = String.Empty
        address.FaxNumber = String.Empty
        address.EmailAddress = String.Empty
        Return address
    End Function

    ''' <summary>
    ''' Runs on a pool thread, with state being the clicked item's key.
    ''' </summary>
    Private Sub GetShipFromAddress(ByVal state As Object)
        Try
            SetCursor(Cursors.WaitCursor)
            Dim name As String = state.ToString
            If name = "_store_" Then name = String.Empty
            Dim agent As New WebServicesAgent()
            AddHandler agent.SendReceiveError, AddressOf AgentErrorHandler
            ' When no address comes back, a blank one is built with the vendor name as company.
            ' For example, vendor "V100" with no stored address shows an empty form with Company
            ' "V100", and the store entry shows an empty company.
            _address = agent.GetShipperAddress(_storename, name)
            RemoveHandler agent.SendReceiveError, AddressOf AgentErrorHandler
            If _address Is Nothing Then
                _address = GetEmptyAddress()
                _address.CompanyName = name
            End If
            ReadFromAddress(_address)
        Catch
        Finally
            ' The Finally block re-enables the list and the panel that RefreshShipperCommand
            ' disabled, even when the Catch swallows an exception.
            SetAddressPanelEnabled(True)
            SetShippersEnabled(True)
            SetCursor(Cursors.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on a pool thread, started by RefreshShippersCommand.
    ''' </summary>
    Private Sub GetShipperList(ByVal state As Object)
        Try
            SetCursor(Cursors.WaitCursor)
            ' Get the shipper list
            Dim agent As New WebServicesAgent()
            AddHandler agent.SendReceiveError, AddressOf AgentErrorHandler
            ' Array.Sort with no comparer orders the names by the current culture's string
            ' comparison.
            Dim list() As String = agent.GetDropShippers(_storename)
            RemoveHandler agent.SendReceiveError, AddressOf AgentErrorHandler
            ' And sort it by vendor number, not really intuitive, but good enough
            If Not list Is Nothing Then System.Array.Sort(list)
            ' And populate the form
            FillShipperList(list)
            ' Job's done
        Catch
        Finally
            ' Only the Refresh tool is re-enabled here. The address panel stays disabled until an
            ' item is clicked and its fetch finishes.
            SetRefreshShipperListEnabled(True)
            SetCursor(Cursors.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Callable from any thread, and it copies all thirteen fields into their text boxes.
    ''' </summary>
    Private Sub ReadFromAddress(ByVal address As Shipper.DataAccess.ShipperService.ShippingAddress)
        If InvokeRequired Then
            Invoke(New ReadFromAddressDelegate(AddressOf ReadFromAddress), New Object() {address})
        Else
            FirstName.Text = address.FirstName
            MiddleInitial.Text = address.MiddleInitial
            LastName.Text = address.LastName
            Company.Text = address.CompanyName
            Street1.Text = address.Street1
            Street2.Text = address.Street2
            City.Text = address.City
            State.Text = address.State
            PostalCode.Text = address.PostalCode
            Country.Text = address.Country
            PhoneNumber.Text = address.PhoneNumber
            FaxNumber.Text = address.FaxNumber
            EmailAddress.Text = address.EmailAddress
        End If
    End Sub

    ''' <summary>
    ''' Runs on the UI thread. The controls are disabled and the fields cleared before the work is
    ''' queued, so a second click cannot start an overlapping fetch, and stale edits are not shown
    ''' under the new selection.
    ''' </summary>
    Private Sub RefreshShipperCommand(ByVal name As String)
        ' Disable my buttons so people dont click the same button twice
        SetShippersEnabled(False)
        SetAddressPanelEnabled(False)
        ' And clear my fields so that the user doesn't accidentally retain pending 
        ' changes to an oblivious address discard scenario ;-)
        ClearAddressFields()
        ' Queue the list population
        ThreadPool.QueueUserWorkItem(AddressOf GetShipFromAddress, name)
    End Sub

    ''' <summary>
    ''' The items are cleared here on the UI thread because FillShipperList only appends to group 0.
    ''' </summary>
    Private Sub RefreshShippersCommand()
        ' Disable my buttons so people dont click the same button twice
        SetRefreshShipperListEnabled(False)
        SetAddressPanelEnabled(False)
        ' Clear the list and my address fields
        Shippers.Groups(0).Items.Clear()
        ClearAddressFields()
        ' Queue the list population
        ThreadPool.QueueUserWorkItem(AddressOf GetShipperList)
    End Sub

    ''' <summary>
    ''' True maps to Always and False maps to Never.
    ''' </summary>
    private Sub SetInkCommand(ByVal value As Boolean)
        If Value Then
            ink.ShowInkButton = Infragistics.Win.ShowInkButton.Always
        Else
            ink.ShowInkButton = Infragistics.Win.ShowInkButton.Never
        End If
    End Sub


    'THREAD-SAFE CALLABLE PROPERTY WRAPPERS
    '
    '	Note:		Delegates _must_ be private and/or specific to this class 
    '				(to prevent cross-collaboration between objects and/or lockups) 
    '				to be kosher in a thread-safe context.
    '

    Private Delegate Sub SetCursorDelegate(ByVal newcursor As Cursor)
    ''' <summary>
    ''' Each wrapper follows the same pattern. It re-invokes itself through a private delegate on
    ''' the UI thread when called from a worker, and otherwise sets the property directly.
    ''' </summary>
    Private Sub SetCursor(ByVal newcursor As Cursor)
        If InvokeRequired Then
            Invoke(New SetCursorDelegate(AddressOf SetCursor), New Object() {newcursor})
        Else
            Cursor = newcursor
        End If
    End Sub

    ''' <summary>
    ''' This single Boolean delegate type serves all three enable setters.
    ''' </summary>
    Private Delegate Sub SetButtonEnabledDelegate(ByVal value As Boolean)
    Private Sub SetRefreshShipperListEnabled(ByVal value As Boolean)
        If InvokeRequired Then
            Invoke(New SetButtonEnabledDelegate(AddressOf SetRefreshShipperListEnabled), New Object() {value})
        Else
            ' The "Refresh" key must match the tool key handled in
            ' StoresToolbarsManager_ToolClick.
            StoresToolbarsManager.Tools("Refresh").SharedProps.Enabled = value
        End If
    End Sub

    Private Sub SetAddressPanelEnabled(ByVal value As Boolean)
        If InvokeRequired Then
            Invoke(New SetButtonEnabledDelegate(AddressOf SetAddressPanelEnabled), New Object() {value})
        Else
            AddressPanel.Enabled = value
        End If
    End Sub

    Private Sub SetShippersEnabled(ByVal value As Boolean)
        If InvokeRequired Then
            Invoke(New SetButtonEnabledDelegate(AddressOf SetShippersEnabled), New Object() {value})
        Else
            Shippers.Enabled = value
        End If
    End Sub

    Private Delegate Sub FillShipperListDelegate(ByVal vendors() As String)


    ' PERSISTENCE FUNCTIONS


    Private Delegate Sub ReadFromAddressDelegate(ByVal address As Shipper.DataAccess.ShipperService.ShippingAddress)

    ''' <summary>
    ''' The unused parameter exists because QueueUserWorkItem requires a WaitCallback signature. It
    ''' sends whatever _address holds when the worker runs.
    ''' </summary>
    Private Sub UpdateAddress(ByVal notused As Object)
        Try
            SetCursor(Cursors.WaitCursor)
            Dim agent As New WebServicesAgent()
            AddHandler agent.SendReceiveError, AddressOf AgentErrorHandler
            agent.UpdateShipperAddress(_storename, _address)
            RemoveHandler agent.SendReceiveError, AddressOf AgentErrorHandler
        Catch
        Finally
            ' And re-enable the buttons
            SetAddressPanelEnabled(True)
            ' Only the address panel and the cursor are restored, matching what
            ' UpdateShipperCommand changed.
            SetCursor(Cursors.Default)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the UI thread. The text boxes are copied into _address before queuing because
    ''' WriteToAddress reads controls and must not run on the pool thread.
    ''' </summary>
    Private Sub UpdateShipperCommand()
        ' Disable my buttons so people dont click the same button twice
        SetAddressPanelEnabled(False)
        ' Get the address form and save its state
        If Not (_address Is Nothing) Then
        Else
            ' When _address is Nothing, for example if a fetch returned Nothing before the blank
            ' fallback was applied, a blank object is created so that WriteToAddress has something
            ' to fill.
            _address = GetEmptyAddress()
        End If
        WriteToAddress(_address)
        ' Queue the address save
        ThreadPool.QueueUserWorkItem(AddressOf UpdateAddress)
        ' and the update is done in a separate thread
    End Sub

    ''' <summary>
    ''' Overwrites all thirteen fields of the given object in place, so the shared _address itself
    ''' carries the edited values to UpdateAddress.
    ''' </summary>
    Private Sub WriteToAddress(ByVal address As Shipper.DataAccess.ShipperService.ShippingAddress)
        address.FirstName = FirstName.Text
        address.MiddleInitial = MiddleInitial.Text
        address.LastName = LastName.Text
        address.CompanyName = Company.Text
        address.Street1 = Street1.Text
        address.Street2 = Street2.Text
        address.City = City.Text
        address.State = State.Text
        address.PostalCode = PostalCode.Text
        address.Country = Country.Text
        address.PhoneNumber = Phonenumber.Text
        address.FaxNumber = faxnumber.Text
        address.EmailAddress = emailaddress.Text
    End Sub

End Class
