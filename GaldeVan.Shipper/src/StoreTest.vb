' Tests one store's web service settings on a background thread and saves what it learns into the
' store configuration. Loading the form queues a thread-pool work item. That work builds the
' service URI and picks user and proxy credentials. It then calls the agent in a fixed order:
' connectivity and initialization, version information, store information, and drop shippers. Each
' step runs only if the one before it succeeded. Status text and the final button caption are
' passed back to the UI thread through Invoke.
Imports GaldeVan.Shipper.Config
Imports GaldeVan.Shipper.DataAccess

Public Class StoreTest
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Private so the form can only be built through the constructor that takes a store.
    ''' </summary>
    Private Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    Private _store As StoreConfig
    ''' <summary>
    ''' Created once and reused by SetTestStatus for every status update.
    ''' </summary>
    Private _testStatusDelegate As New TestStatusDelegate(AddressOf TestStatus)

    Public Sub New(ByVal store As StoreConfig)
        ' Runs InitializeComponent through the private constructor before the store is assigned.
        Me.new()

        _store = store
    End Sub

    Private Sub StoreTest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Display the testing form
        Me.Text = String.Format("Testing {0}...", _store.Name)

        ' Starts only after Load, so the controls that later receive status updates already exist.
        StartTest()
    End Sub

#Region " Test Store Commands "

    Private Sub StartTest()
        ' Runs the test off the UI thread so the form stays responsive; the state argument is
        ' never used.
        Threading.ThreadPool.QueueUserWorkItem(AddressOf Me.TestStoreCommand)
    End Sub
    Private Delegate Sub TestCompleteDelegate()

    Private Sub TestComplete()
        ' Reached through Invoke from the Finally block of TestStoreCommand, so the caption
        ' changes whether the test passed or failed.
        ActionButton.Text = "OK"
    End Sub
    Private Delegate Sub TestStatusDelegate(ByVal message As String)

    Private Sub TestStatus(ByVal message As String)
        StatusMessage.Text = message
    End Sub
    Private Sub SetTestStatus(ByVal message As String)
        Try
            ' Blocks the worker until the label is updated. InvalidOperationException, raised for
            ' example once the form has closed, is ignored so the worker can continue.
            Me.Invoke(_testStatusDelegate, message)
        Catch ex As InvalidOperationException
        End Try
    End Sub

    'Tests store connection 
    '  and creation of invoice history table.
    Private Sub TestStoreCommand(ByVal state As Object)
        Try
            'Complete URI
            Dim uriBuilder As New UriBuilder(_store.ServicePath)
            ' The check ignores case. An address ending in "/shop/Service.asmx" is cut back to the
            ' directory that contains the .asmx file.
            If uriBuilder.Path.ToLower.EndsWith(".asmx") Then
                uriBuilder.Path = IO.Path.GetDirectoryName(uriBuilder.Path)
            End If

            'Determine if the web service agent should use credentials
            Dim webServicesUserCredentials As System.Net.ICredentials
            ' Default credentials take priority over a user name. If neither is set, the variable
            ' stays Nothing and is passed to the agent that way. The proxy credentials below
            ' follow the same rule.
            If _store.HttpUseCredentials Then
                webServicesUserCredentials = System.Net.CredentialCache.DefaultCredentials
            Else
                If _store.HttpUsername.Length > 0 Then
                    webServicesUserCredentials = New MyNetworkCredential(_store.HttpUsername, _store.HttpPassword)
                End If
            End If

            Dim webServicesProxyCredentials As System.Net.ICredentials
            If _store.HttpProxyUseCredentials Then
                webServicesProxyCredentials = System.Net.CredentialCache.DefaultCredentials
            Else
                If _store.HttpProxyUsername.Length > 0 Then
                    webServicesProxyCredentials = New MyNetworkCredential(_store.HttpProxyUsername, _store.HttpProxyPassword)
                End If
            End If

            'Test connection with initialization (creates invoice history table).
            Try
                SetTestStatus("Sending initial request...")
                ' A False result ends the test early. Both Finally blocks still run, clearing the
                ' status and setting the button caption.
                If Not _agent.TestConnectivity( _
                 uriBuilder.Uri.ToString, _
                 webServicesUserCredentials, _
                 webServicesProxyCredentials) Then
                    'Initialization failed.
                    Exit Sub
                End If
            Finally
                ' Clears the status on success and on early exit alike.
                SetTestStatus(String.Empty)
            End Try

            'Get the web services version
            SetTestStatus("Testing Shipper Service...")
            Dim versionInformation As ShipperService.VersionInformation
            versionInformation = _agent.GetVersionInformation( _
             uriBuilder.Uri.ToString, _
             webServicesUserCredentials, _
             webServicesProxyCredentials)
            ' A missing version result counts as failure, and "Test failed." stays on screen.
            If versionInformation Is Nothing Then
                SetTestStatus("Test failed.")
                Exit Sub
            End If
            ' The first value written back to the configuration. Later steps add the product name
            ' and version.
            _store.ServiceVersion = versionInformation.ServiceVersion
            SetTestStatus(String.Format("Found web service version {0}. ", _store.ServiceVersion))

            'Get store information
            Dim storeInformation As ShipperService.StoreInformation
            storeInformation = _agent.GetStoreInformation( _
             uriBuilder.Uri.ToString, _
             webServicesUserCredentials, _
             webServicesProxyCredentials)
            ' No status is set here, so the version message stays visible.
            If storeInformation Is Nothing Then
                Exit Sub
            Else
                _store.ServiceType = storeInformation.ProductName
                _store.StoreVersion = storeInformation.ProductVersion
            End If

            'Test service supports drop shipper synchronization.
            Dim dropShippers As String() = _agent.GetDropShippers( _
             uriBuilder.Uri.ToString, _
             webServicesUserCredentials, _
             webServicesProxyCredentials, _
             _store.ServiceSerialNumber, _
             _store.ServiceUsername, _
             _store.ServicePassword)
        Catch ex As NotSupportedException
            ' This exception and UriFormatException both point to a malformed address, so both
            ' show the same guidance.
            MessageBox.Show(ex.Message & _
             " The web service address should appear like a normal web site" & _
             " address and start with ""http://"" or ""https://"". For example," & _
             " ""http://www.domain.com"" or ""https://www.domain.com""", _
             Application.ProductName, _
             MessageBoxButtons.OK, _
             MessageBoxIcon.Information)
        Catch ex As UriFormatException
            MessageBox.Show(ex.Message & _
             " The web service address should appear like a normal web site" & _
             " address and start with ""http://"" or ""https://"". For example," & _
             " ""http://www.domain.com"" or ""https://www.domain.com""", _
             Application.ProductName, _
             MessageBoxButtons.OK, _
             MessageBoxIcon.Information)
        Catch ex As ApplicationException
            MessageBox.Show(ex.Message, "Shipper", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Catch ex As Exception
            ' Any other exception is passed to MyExceptionManager together with this form.
            MyExceptionManager.Publish(ex, Me)
        Finally
            Try
                ' Always runs last, even after Exit Sub, so the caption changes to "OK" once
                ' testing ends.
                Me.Invoke(New TestCompleteDelegate(AddressOf TestComplete))
            Catch ex As InvalidOperationException
                'Do nothing form was likely closed.
            End Try
        End Try
    End Sub
#End Region

    Private WithEvents _agent As New WebServicesAgent

    ''' <summary>
    ''' Shows send and receive errors that the agent reports through this event.
    ''' </summary>
    Private Sub agent_SendReceiveError(ByVal sender As Object, ByVal e As WebServicesAgentBase.SendReceiveErrorEventArgs) Handles _agent.SendReceiveError
        MessageBox.Show(e.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
End Class
