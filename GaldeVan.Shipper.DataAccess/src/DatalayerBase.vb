' Wraps one ODBC connection and a set of data adapters as a designer component that reads, writes
' and deletes shipment rows in Inbox and Outbox tables for a named store. InitializeComponent
' wires the Inbox, InboxShipment and Outbox adapters to select commands that share Connection.
' Insert, update and delete commands, and the select parameters these methods fill by name, are
' not created here; a derived class must configure them before the matching methods run. Each
' method that touches the database locks on Connection, opens it only if it was closed and
' restores that state afterwards, so calls bracketed by BeginUpdate and EndUpdate reuse one open
' connection. Rows are converted between a combined ShipperKey text and the ShipmentIsBackorder
' and StoreShipmentID columns by GetShipperKey on the way out and by RowChangedHandler on the way
' in, and every caught failure goes through HandleException, which never returns normally.
Imports System.Data.Odbc

''' <summary>
''' Inherits Component so an instance can live in a designer container; the container constructor
''' registers it there, so disposing the container reaches the Dispose override below.
''' </summary>
Public Class DatalayerBase
    Inherits System.ComponentModel.Component

#Region " Component Designer generated code "

    ''' <summary>
    ''' Chains to the private constructor first so all adapters and commands exist before the
    ''' instance is added to the container. Container must not be Nothing, because the Add call
    ''' dereferences it.
    ''' </summary>
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        Container.Add(Me)
    End Sub

    ''' <summary>
    ''' Private, so outside code can only create instances through the container constructor or the
    ''' protected key constructor; both chain here to build the ODBC objects.
    ''' </summary>
    Private Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

    End Sub

    'Component overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Owned objects are released only on an explicit Dispose call; a finalizer call with
        ' disposing False goes straight to the base class.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
            ' Each adapter and the connection is disposed and then set to Nothing, so a second
            ' Dispose call finds nothing left to release.
            If Not (Me.InboxAdapter Is Nothing) Then
                Me.InboxAdapter.Dispose()
                Me.InboxAdapter = Nothing
            End If
            If Not (Me.InboxShipmentAdapter Is Nothing) Then
                Me.InboxShipmentAdapter.Dispose()
                Me.InboxShipmentAdapter = Nothing
            End If
            If Not (Me.OutboxAdapter Is Nothing) Then
                Me.OutboxAdapter.Dispose()
                Me.OutboxAdapter = Nothing
            End If
            If Not (Me.OutboxShipmentAdapter Is Nothing) Then
                Me.OutboxShipmentAdapter.Dispose()
                Me.OutboxShipmentAdapter = Nothing
            End If
            If Not (Me.Connection Is Nothing) Then
                Me.Connection.Dispose()
                Me.Connection = Nothing
            End If
            ' Errors thrown while disposing a command builder are swallowed so the rest of the
            ' teardown and the base Dispose still run; the field is cleared either way.
            If Not (_inboxBuilder Is Nothing) Then
                Try
                    _inboxBuilder.Dispose()
                Catch
                Finally
                    _inboxBuilder = Nothing
                End Try
            End If
            If Not (_outboxBuilder Is Nothing) Then
                Try
                    _outboxBuilder.Dispose()
                Catch
                Finally
                    _outboxBuilder = Nothing
                End Try
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Component Designer
    ' It can be modified using the Component Designer.  
    ' Do not modify it using the code editor.
    Protected Friend WithEvents Connection As System.Data.Odbc.OdbcConnection
    ''' <summary>
    ''' Adapters and commands are Protected Friend WithEvents so derived classes can attach insert,
    ''' update and delete commands and parameters, and so OutboxAdapter_FillError can bind through
    ''' its Handles clause.
    ''' </summary>
    Protected Friend WithEvents InboxAdapter As System.Data.Odbc.OdbcDataAdapter
    Protected Friend WithEvents InboxShipmentAdapter As System.Data.Odbc.OdbcDataAdapter
    Protected Friend WithEvents OutboxAdapter As System.Data.Odbc.OdbcDataAdapter
    Protected Friend WithEvents OutboxShipmentAdapter As System.Data.Odbc.OdbcDataAdapter
    ''' <summary>
    ''' Only these three select commands are created; OutboxShipmentAdapter has none, and this class
    ''' uses only its DeleteCommand.
    ''' </summary>
    Protected Friend WithEvents InboxSelectCommand As System.Data.Odbc.OdbcCommand
    Protected Friend WithEvents InboxShipmentSelectCommand As System.Data.Odbc.OdbcCommand
    Protected Friend WithEvents OutboxSelectCommand As System.Data.Odbc.OdbcCommand
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.InboxAdapter = New System.Data.Odbc.OdbcDataAdapter
        Me.InboxSelectCommand = New System.Data.Odbc.OdbcCommand
        Me.Connection = New System.Data.Odbc.OdbcConnection
        Me.InboxShipmentAdapter = New System.Data.Odbc.OdbcDataAdapter
        Me.InboxShipmentSelectCommand = New System.Data.Odbc.OdbcCommand
        Me.OutboxAdapter = New System.Data.Odbc.OdbcDataAdapter
        Me.OutboxSelectCommand = New System.Data.Odbc.OdbcCommand
        Me.OutboxShipmentAdapter = New System.Data.Odbc.OdbcDataAdapter
        '
        'InboxAdapter
        '
        Me.InboxAdapter.SelectCommand = Me.InboxSelectCommand
        '
        'InboxSelectCommand
        '
        Me.InboxSelectCommand.Connection = Me.Connection
        '
        'InboxShipmentAdapter
        '
        Me.InboxShipmentAdapter.SelectCommand = Me.InboxShipmentSelectCommand
        '
        'InboxShipmentSelectCommand
        '
        Me.InboxShipmentSelectCommand.Connection = Me.Connection
        '
        'OutboxAdapter
        '
        Me.OutboxAdapter.SelectCommand = Me.OutboxSelectCommand
        '
        'OutboxSelectCommand
        '
        Me.OutboxSelectCommand.Connection = Me.Connection

    End Sub

#End Region

    ''' <summary>
    ''' Derived classes pass the AppSettings key that holds their DSN. A key of Nothing compares
    ''' equal to String.Empty in VB and raises ArgumentNullException just like an empty key.
    ''' </summary>
    Protected Sub New(ByVal key As String)
        Me.New()
        If key = String.Empty Then
            Throw New ArgumentNullException("key")
        End If
        _dsn = System.Configuration.ConfigurationSettings.AppSettings(key)
        ' A missing setting comes back as Nothing, which also equals String.Empty here, so both a
        ' missing and an empty value raise InvalidOperationException naming the key.
        If _dsn = String.Empty Then
            Throw New InvalidOperationException(String.Format("AppSettings({0}) is missing", key))
        End If
    End Sub

    ''' <summary>
    ''' Raises DataError to each subscriber separately. Handlers whose target is a Windows Forms
    ''' control are queued onto that control's thread with BeginInvoke and are skipped once the
    ''' control is disposed, so a closed form is never called; every other handler runs
    ''' synchronously on the calling thread.
    ''' </summary>
    Protected Sub OnDataError(ByVal message As String)
        ' DataErrorEvent is the delegate field VB generates for the DataError event; it is Nothing
        ' while no handler is attached.
        If (Me.DataErrorEvent Is Nothing = False) Then
            ' One argument object, carrying Dsn and the message, is shared by all handlers.
            Dim args As New ErrorEventArgs(Me.Dsn, message)
            Dim errorHandler As ErrorEventHandler
            For Each handler As [Delegate] In Me.DataErrorEvent.GetInvocationList()
                errorHandler = CType(handler, ErrorEventHandler)
                If TypeOf errorHandler.Target Is System.Windows.Forms.Control Then
                    If CType( _
                                errorHandler.Target, System.Windows.Forms.Control _
                            ).IsDisposed = False _
                    Then
                        ' BeginInvoke returns at once; the handler runs later on the control's
                        ' thread, so exceptions it throws do not reach this caller.
                        DirectCast(errorHandler.Target, System.Windows.Forms.Control).BeginInvoke(errorHandler, New Object() {Me, args})
                    End If
                Else
                    ' Handlers run in invocation order, and an exception thrown here stops the
                    ' remaining handlers from being called.
                    errorHandler(Me, args)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Raised only through OnDataError, which derived classes call with their own message.
    ''' </summary>
    Public Event DataError As ErrorEventHandler

    ''' <summary>
    ''' Bounds that UpdateShipmentInInbox clamps DateTime columns into before writing; the upper
    ''' bound is midnight at the start of the last day DateTime can represent.
    ''' </summary>
    Private MAXODBCDATETIME As DateTime = DateTime.MaxValue.Date
    Private MINODBCDATETIME As DateTime = DateTime.Parse("1/1/1753")
    ''' <summary>
    ''' Bounds that UpdateShipmentInInbox clamps Decimal columns into; a value outside them is
    ''' replaced by the nearer bound.
    ''' </summary>
    Private MAXODBCDECIMAL As Decimal = 79228162514264200000000000000D
    Private MINODBCDECIMAL As Decimal = -79228162514264200000000000000D


#Region "Private variables"
    ''' <summary>
    ''' Private, so derived classes can read it only through Dsn.
    ''' </summary>
    Private _dsn As String = String.Empty
#End Region

#Region "Protected variables"
    ''' <summary>
    ''' Starts True and changes only through SetAdaptersAreValid; this class does not read it except
    ''' to report it through AdaptersAreValid.
    ''' </summary>
    Protected _adaptersAreValid As Boolean = True
#End Region

#Region "Shared variables"
    ''' <summary>
    ''' Command builders held by this instance: derived classes assign them through the properties
    ''' below, and Dispose disposes them.
    ''' </summary>
    Private _inboxBuilder As OdbcCommandBuilder
    Private _outboxBuilder As OdbcCommandBuilder
    ''' <summary>
    ''' Connection state saved by BeginUpdate and read by EndUpdate. Its initial value Nothing
    ''' converts to 0, which is ConnectionState.Closed.
    ''' </summary>
    Private _updateState As Data.ConnectionState = Nothing
#End Region

    ''' <summary>
    ''' Reports the flag set through SetAdaptersAreValid; it stays True until a derived class sets
    ''' it otherwise.
    ''' </summary>
    Public ReadOnly Property AdaptersAreValid() As Boolean
        Get
            Return _adaptersAreValid
        End Get
    End Property

    ''' <summary>
    ''' The DSN text read from AppSettings by the key constructor; empty for instances built through
    ''' the container constructor.
    ''' </summary>
    Public ReadOnly Property Dsn() As String
        Get
            Return _dsn
        End Get
    End Property

    ''' <summary>
    ''' Setting a builder here ties its lifetime to this component, since Dispose disposes whatever
    ''' the field holds.
    ''' </summary>
    Protected Property InboxBuilder() As OdbcCommandBuilder
        Get
            Return _inboxBuilder
        End Get
        Set(ByVal value As OdbcCommandBuilder)
            _inboxBuilder = value
        End Set
    End Property

    Protected Property OutboxBuilder() As OdbcCommandBuilder
        Get
            Return _outboxBuilder
        End Get
        Set(ByVal value As OdbcCommandBuilder)
            _outboxBuilder = value
        End Set
    End Property

    ''' <summary>
    ''' Opens the shared connection for a batch of calls and remembers whether it was closed. While
    ''' the connection stays open, each data method finds it open and leaves it open, so the batch
    ''' does not reopen it per call. Calls must be paired with EndUpdate, and a nested pair
    ''' overwrites the single saved state.
    ''' </summary>
    Public Overridable Sub BeginUpdate()
        SyncLock Connection
            Try
                _updateState = Connection.State
                If _updateState = ConnectionState.Closed Then
                    Connection.Open()
                End If
            Catch ex As Exception
                ' HandleException never returns normally, so a failed open reaches the caller as
                ' the exception it throws.
                HandleException(ex)
            End Try
        End SyncLock
    End Sub

    ''' <summary>
    ''' Closes the connection only when the state saved by BeginUpdate was Closed, so a connection
    ''' that was already open before the batch stays open.
    ''' </summary>
    Public Overridable Sub EndUpdate()
        SyncLock Connection
            Try
                If _updateState = ConnectionState.Closed Then
                    Connection.Close()
                    _updateState = ConnectionState.Closed
                End If
            Catch ex As Exception
                HandleException(ex)
            End Try
        End SyncLock
    End Sub

    ''' <summary>
    ''' Runs the Inbox select once (with null parameters, so no rows are read) to prove that the
    ''' data source, the table and its columns can be reached. A failure throws a DataException.
    ''' </summary>
    Public Overridable Sub TestInbox()
        TestSelectCommand(InboxSelectCommand)
    End Sub

    ''' <summary>
    ''' Same probe as TestInbox, run against OutboxSelectCommand.
    ''' </summary>
    Public Overridable Sub TestOutbox()
        TestSelectCommand(OutboxSelectCommand)
    End Sub

    ''' <summary>
    ''' Every parameter is overwritten with DBNull, so afterwards the command's parameter values are
    ''' cleared and the next caller must set them again. The finally block closes the reader before
    ''' the connection, and closes the connection only if it was closed on entry.
    ''' </summary>
    Private Sub TestSelectCommand(ByVal command As OdbcCommand)
        SyncLock Connection
            Dim state As ConnectionState = Connection.State
            Dim reader As OdbcDataReader = Nothing
            Try
                If state = ConnectionState.Closed Then Connection.Open()
                For Each parameter As OdbcParameter In command.Parameters
                    parameter.Value = DBNull.Value
                Next
                ' Only the execution matters and the reader is never read; a driver error in
                ' reaching the table or its columns surfaces here and is converted by
                ' HandleException.
                reader = command.ExecuteReader()
            Catch ex As Exception
                HandleException(ex)
            Finally
                If Not reader Is Nothing Then reader.Close()
                If state = ConnectionState.Closed Then Connection.Close()
            End Try
        End SyncLock
    End Sub

    ''' <summary>
    ''' Reads the inbox row for one store shipment, identified by store name, store shipment ID and
    ''' backorder flag, through InboxShipmentAdapter. Its select command must already carry
    ''' parameters named ss_StoreName, ss_StoreShipmentID and ss_ShipmentIsBackorder; looking up a
    ''' missing name throws inside the Try and is converted by HandleException. Rows that
    ''' ShipperDatasetLibrary.ValidateShipmentsRow rejects are dropped, so the result can be empty.
    ''' </summary>
    Public Overridable Function GetInboxShipment(ByVal storename As String, ByVal storeShipmentID As String, ByVal shipmentIsBackorder As Boolean) As DataAccess.ShipperService.ShipperDataset.ShipmentsDataTable
        ' Nothing compares equal to String.Empty in VB, so a null store name is rejected here
        ' before Trim would dereference it; the second test rejects names made only of white
        ' space.
        If storename = String.Empty Then
            Throw New ArgumentNullException("storename")
        End If
        If storename.Trim = String.Empty Then
            Throw New ArgumentNullException("storename")
        End If
        ' The lock serialises use of the shared adapter, its parameter values and the connection
        ' across threads.
        SyncLock Connection
            Dim shipments As DataAccess.ShipperService.ShipperDataset.ShipmentsDataTable

            Try
                ' Create a new table.
                shipments = New DataAccess.ShipperService.ShipperDataset.ShipmentsDataTable
                ' Set the default values for the tables that might not be filled
                ' by each derived adapter.
                shipments.StageIDColumn.DefaultValue = Config.ShipmentStages.Inbox
                ' The handler fills ShipmentIsBackorder and StoreShipmentID from the ShipperKey
                ' columns as Fill adds each row. It is detached in the finally block so the
                ' returned table keeps no reference to this instance.
                AddHandler shipments.RowChanged, AddressOf Me.RowChangedHandler

                InboxShipmentAdapter.SelectCommand.Parameters("ss_StoreName").Value = storename
                InboxShipmentAdapter.SelectCommand.Parameters("ss_StoreShipmentID").Value = storeShipmentID
                InboxShipmentAdapter.SelectCommand.Parameters("ss_ShipmentIsBackorder").Value = shipmentIsBackorder
                ' Set the additional properties.
                InboxShipmentAdapter.AcceptChangesDuringFill = False
                ' With AcceptChangesDuringFill False the filled rows stay in the Added state;
                ' MissingSchemaAction.Add lets columns the typed table lacks be added instead of
                ' failing the fill.
                InboxShipmentAdapter.MissingSchemaAction = MissingSchemaAction.Add
                ' Fill the table.
                InboxShipmentAdapter.Fill(shipments)
                ' Select with an empty filter returns a snapshot array of all rows, so deleting
                ' rows inside the loop does not disturb the iteration.
                Dim shipmentRows() As Data.DataRow = shipments.Select(String.Empty)
                Dim shipmentRow As DataAccess.ShipperService.ShipperDataset.ShipmentsRow
                ' Loop through the array, delete invalid rows.
                For idx As Integer = 0 To shipmentRows.Length - 1 Step 1
                    shipmentRow = shipmentRows(idx)
                    ' Because the rows are still Added, Delete removes a rejected row from the
                    ' table at once instead of leaving it marked Deleted.
                    If ShipperDatasetLibrary.ValidateShipmentsRow(shipmentRow, storename) = False Then
                        shipmentRow.Delete()
                        ' Derived classes that support multiple records of this name must check for other
                        ' rows with the same filename and return if another row exists.
                    End If
                Next idx
                ' return the SqlTable
                shipments.AcceptChanges()
                ' Surviving rows were marked Unchanged by AcceptChanges, so the caller receives a
                ' table with no pending changes.
                Return shipments
            Catch ex As Exception
                ' The table is disposed before HandleException throws, so a caller never receives
                ' a half-filled table.
                If Not shipments Is Nothing Then shipments.Dispose()
                HandleException(ex)
            Finally
                Try
                    ' Cancel is best effort; its errors are swallowed so cleanup cannot replace
                    ' the result or the exception already in flight.
                    InboxShipmentAdapter.SelectCommand.Cancel()
                Catch
                End Try
                Try
                    If Not shipments Is Nothing Then
                        RemoveHandler shipments.RowChanged, AddressOf Me.RowChangedHandler
                    End If
                Catch
                End Try
            End Try
        End SyncLock
    End Function

    ''' <summary>
    ''' Same flow as GetInboxShipment but through InboxAdapter and filtered only by store name, so
    ''' it can return many rows; the select command must carry a parameter named ss_StoreName.
    ''' </summary>
    Public Overridable Function GetInboxShipments(ByVal storename As String) As DataAccess.ShipperService.ShipperDataset.ShipmentsDataTable
        If storename = String.Empty Then
            Throw New ArgumentNullException("storename")
        End If
        If storename.Trim = String.Empty Then
            Throw New ArgumentNullException("storename")
        End If
        SyncLock Connection
            Dim shipments As DataAccess.ShipperService.ShipperDataset.ShipmentsDataTable

            Try
                ' Create a new table.
                shipments = New DataAccess.ShipperService.ShipperDataset.ShipmentsDataTable
                ' Set the default values for the tables that might not be filled
                ' by each derived adapter.
                shipments.StageIDColumn.DefaultValue = Config.ShipmentStages.Inbox
                AddHandler shipments.RowChanged, AddressOf Me.RowChangedHandler

                InboxAdapter.SelectCommand.Parameters("ss_StoreName").Value = storename
                ' Set the additional properties.
                InboxAdapter.AcceptChangesDuringFill = False
                InboxAdapter.MissingSchemaAction = MissingSchemaAction.Add
                ' Fill the table.
                InboxAdapter.Fill(shipments)
                Dim shipmentRows() As Data.DataRow = shipments.Select(String.Empty)
                Dim shipmentRow As DataAccess.ShipperService.ShipperDataset.ShipmentsRow
                ' Loop through the array, delete invalid rows.
                For idx As Integer = 0 To shipmentRows.Length - 1 Step 1
                    shipmentRow = shipmentRows(idx)
                    ' Each row is checked against the requested store name; only rejected rows are
                    ' removed and the rest are returned.
                    If ShipperDatasetLibrary.ValidateShipmentsRow(shipmentRow, storename) = False Then
                        shipmentRow.Delete()
                        ' Derived classes that support multiple records of this name must check for other
                        ' rows with the same filename and return if another row exists.
                    End If
                Next idx
                ' return the SqlTable
                shipments.AcceptChanges()
                Return shipments
            Catch ex As Exception
                If Not shipments Is Nothing Then shipments.Dispose()
                HandleException(ex)
            Finally
                Try
                    InboxAdapter.SelectCommand.Cancel()
                Catch
                End Try
                Try
                    If Not shipments Is Nothing Then
                        RemoveHandler shipments.RowChanged, AddressOf Me.RowChangedHandler
                    End If
                Catch
                End Try
            End Try
        End SyncLock
    End Function

    ''' <summary>
    ''' Reads every outbox row for a store through OutboxAdapter. Unlike the inbox reads, rows are
    ''' not validated, and the typed table's constraints are relaxed first so incomplete rows and
    ''' repeated keys still load.
    ''' </summary>
    Public Overridable Function GetOutboxShipments(ByVal storename As String) As DataAccess.ShipperService.ShipperDataset.ShipmentsDataTable
        If storename = String.Empty Then
            Throw New ArgumentNullException("storename")
        End If
        If storename.Trim = String.Empty Then
            Throw New ArgumentNullException("storename")
        End If
        SyncLock Connection
            Dim shipments As DataAccess.ShipperService.ShipperDataset.ShipmentsDataTable

            Try
                ' Create a new table.
                shipments = New DataAccess.ShipperService.ShipperDataset.ShipmentsDataTable
                ' Set the default values for the tables that might not be filled
                ' by each derived adapter.
                shipments.StageIDColumn.DefaultValue = Config.ShipmentStages.Outbox
                ' Rows the source leaves without a pending flag get False instead of null.
                shipments.ShipmentIsPendingColumn.DefaultValue = False
                ' Clearing the primary key and allowing nulls on every column lets Fill load
                ' duplicate or incomplete rows instead of raising ConstraintException.
                shipments.PrimaryKey = Nothing
                For Each column As Data.DataColumn In shipments.Columns
                    column.AllowDBNull = True
                Next
                AddHandler shipments.RowChanged, AddressOf Me.RowChangedHandler

                OutboxAdapter.SelectCommand.Parameters("ss_StoreName").Value = storename
                ' Set the additional properties.
                OutboxAdapter.AcceptChangesDuringFill = True
                ' AcceptChangesDuringFill True leaves loaded rows Unchanged. Rows that fail
                ' conversion during the fill are skipped through OutboxAdapter_FillError instead
                ' of aborting it.
                OutboxAdapter.MissingSchemaAction = MissingSchemaAction.Add
                ' Fill the table.
                OutboxAdapter.Fill(shipments)
                shipments.AcceptChanges()
                ' return the SqlTable
                Return shipments
            Catch ex As Exception
                If Not shipments Is Nothing Then shipments.Dispose()
                HandleException(ex)
            Finally
                Try
                    OutboxAdapter.SelectCommand.Cancel()
                Catch
                End Try
                Try
                    If Not shipments Is Nothing Then
                        RemoveHandler shipments.RowChanged, AddressOf Me.RowChangedHandler
                    End If
                Catch
                End Try
            End Try
        End SyncLock
    End Function

    ''' <summary>
    ''' Deletes the inbox row matching a DataRow by running InboxShipmentAdapter.DeleteCommand once
    ''' and returning its affected-row count. Parameters are bound by SourceColumn: ShipperKey gets
    ''' the whole key from GetShipperKey, ShipperKey1 and ShipperKey2 split that key at
    ''' ShipperKey1's Size, and any other source column is copied from the row. A parameter whose
    ''' source column is not in the row, including one with an empty SourceColumn, raises
    ''' ArgumentException before the connection is touched.
    ''' </summary>
    Public Overridable Function RemoveShipmentFromInbox(ByVal row As Data.DataRow) As Integer
        ' Validate provided input.
        If row Is Nothing Then
            Throw New ArgumentNullException("row")
        End If
        ' InitializeComponent creates no delete command, so this method works only after a derived
        ' class has assigned one.
        If InboxShipmentAdapter.DeleteCommand Is Nothing Then
            Throw New NotSupportedException("Inbox delete command is null. Call RemoveShipmentFromInbox from derived class.")
        End If
        Dim shipperKey1 As String = String.Empty
        Dim shipperKey2 As String = String.Empty
        For Each parameter As Odbc.OdbcParameter In InboxShipmentAdapter.DeleteCommand.Parameters
            Select Case parameter.SourceColumn
                Case "ShipperKey"
                    parameter.Value = GetShipperKey(row)
                ' Example: with a ShipperKey1 Size of 4 and the key 1AB12345, ShipperKey1 gets
                ' 1AB1 and ShipperKey2 gets 2345; a key that fits leaves ShipperKey2 empty. The
                ' ShipperKey2 parameter must come after ShipperKey1 in the collection, because it
                ' takes only what has already been split off.
                Case "ShipperKey1"
                    shipperKey1 = GetShipperKey(row)
                    If shipperKey1.Length > parameter.Size Then
                        shipperKey2 = shipperKey1.Substring(parameter.Size)
                        shipperKey1 = shipperKey1.Substring(0, parameter.Size)
                    End If
                    parameter.Value = shipperKey1
                Case "ShipperKey2"
                    parameter.Value = shipperKey2
                Case Else
                    If row.Table.Columns.Contains(parameter.SourceColumn) Then
                        parameter.Value = row(parameter.SourceColumn)
                    Else
                        Throw New ArgumentException(String.Format("Invalid row does not contain column {0}.", parameter.SourceColumn))
                    End If
            End Select
        Next
        ' Row values are bound before the lock is taken, but the command runs under it; the
        ' connection is opened only if it was closed and is closed again afterwards.
        SyncLock Connection
            ' Get the state.
            Dim state As ConnectionState = InboxShipmentAdapter.DeleteCommand.Connection.State
            Try
                ' Open the connection if it is not already open.
                If state = ConnectionState.Closed Then
                    InboxShipmentAdapter.DeleteCommand.Connection.Open()
                End If
                ' The result is the number of rows the driver reports deleted, or 0 when no row
                ' matched.
                Return InboxShipmentAdapter.DeleteCommand.ExecuteNonQuery()
            Catch ex As Exception
                ' HandleException never returns normally, so this Catch has no path that falls
                ' through to a return.
                HandleException(ex)
            Finally
                Try
                    InboxShipmentAdapter.DeleteCommand.Cancel()
                Catch
                End Try
                ' Close the connection if it was not open.
                If state = ConnectionState.Closed Then
                    InboxShipmentAdapter.DeleteCommand.Connection.Close()
                End If
            End Try
        End SyncLock
    End Function

    ''' <summary>
    ''' Outbox counterpart of RemoveShipmentFromInbox, using OutboxShipmentAdapter.DeleteCommand,
    ''' which a derived class must assign. Parameters with an empty SourceColumn keep whatever value
    ''' they already hold, so the delete command may carry fixed parameters.
    ''' </summary>
    Public Overridable Function RemoveShipmentFromOutbox(ByVal row As DataRow) As Integer
        ' Validate provided input.
        If row Is Nothing Then
            Throw New ArgumentNullException("row")
        End If
        If OutboxShipmentAdapter.DeleteCommand Is Nothing Then
            Throw New NotSupportedException("Outbox delete command is null. Call RemoveShipmentFromOutbox from derived class.")
        End If
        Dim shipperKey1 As String = String.Empty
        Dim shipperKey2 As String = String.Empty
        For Each parameter As Odbc.OdbcParameter In OutboxShipmentAdapter.DeleteCommand.Parameters
            ' Only change the value if the parameter is specified in the query.
            If parameter.SourceColumn <> String.Empty Then
                Select Case parameter.SourceColumn
                    Case "ShipperKey"
                        parameter.Value = GetShipperKey(row)
                    Case "ShipperKey1"
                        shipperKey1 = GetShipperKey(row)
                        If shipperKey1.Length > parameter.Size Then
                            shipperKey2 = shipperKey1.Substring(parameter.Size)
                            shipperKey1 = shipperKey1.Substring(0, parameter.Size)
                        End If
                        parameter.Value = shipperKey1
                    Case "ShipperKey2"
                        parameter.Value = shipperKey2
                    Case Else
                        If row.Table.Columns.Contains(parameter.SourceColumn) Then
                            parameter.Value = row(parameter.SourceColumn)
                        Else
                            Throw New ArgumentException(String.Format("Invalid row does not contain column {0}.", parameter.SourceColumn))
                        End If
                End Select
            End If
        Next
        SyncLock Connection
            ' Get the state.
            Dim State As ConnectionState = OutboxShipmentAdapter.DeleteCommand.Connection.State
            Try
                ' Open the connection if it is not already open.
                If State = ConnectionState.Closed Then Connection.Open()
                Return OutboxShipmentAdapter.DeleteCommand.ExecuteNonQuery
            Catch ex As Exception
                HandleException(ex)
            Finally
                Try
                    OutboxShipmentAdapter.DeleteCommand.Cancel()
                Catch
                End Try
                ' Close the connection if it was not open.
                If State = ConnectionState.Closed Then OutboxShipmentAdapter.DeleteCommand.Connection.Close()
            End Try
        End SyncLock
    End Function

    ''' <summary>
    ''' Clears a store's rows from both tables and returns the sum of the two deletion counts, inbox
    ''' first; for example 3 inbox rows and 2 outbox rows return 5. The two deletes are separate
    ''' commands, so a failure in the inbox delete throws before the outbox is touched and the
    ''' outbox rows remain.
    ''' </summary>
    Public Overridable Function RemoveShipments(ByVal storename As String) As Integer
        Dim rows As Integer
        ' Validate input.
        If storename = String.Empty Then
            Throw New ArgumentNullException("storename")
        End If
        If storename.Trim = String.Empty Then
            Throw New ArgumentNullException("storename")
        End If
        rows = RemoveShipmentsFromInbox(storename)
        rows += RemoveShipmentsFromOutbox(storename)
        Return rows
    End Function

    ''' <summary>
    ''' Deletes every Inbox row for the store with a one-off command on Connection and returns the
    ''' number of rows removed. ODBC placeholders are positional, so the ? is filled by the single
    ''' parameter regardless of its name.
    ''' </summary>
    Public Overridable Function RemoveShipmentsFromInbox(ByVal storename As String) As Integer
        Dim cmd As Odbc.OdbcCommand
        ' Validate input.
        If storename = String.Empty Then
            Throw New ArgumentNullException("storename")
        End If
        If storename.Trim = String.Empty Then
            Throw New ArgumentNullException("storename")
        End If
        SyncLock Connection
            Dim state As ConnectionState = Connection.State
            Try
                If state = ConnectionState.Closed Then Connection.Open()
                ' The command is created after the open and inside the Try; in the finally block
                ' cmd is Nothing only if opening the connection failed.
                cmd = New Odbc.OdbcCommand("DELETE FROM Inbox WHERE (ss_StoreName = ?)", Connection)
                cmd.Parameters.Add(New Odbc.OdbcParameter("@ss_StoreName", Odbc.OdbcType.NVarChar, 255)).Value = storename
                Return cmd.ExecuteNonQuery()
            Catch ex As Exception
                HandleException(ex)
            Finally
                If Not (cmd Is Nothing) Then
                    Try
                        cmd.Cancel()
                    Catch
                    End Try
                    cmd.Dispose()
                End If
                ' The connection is closed only if it was closed on entry, so an open batch from
                ' BeginUpdate stays open.
                If state = ConnectionState.Closed Then Connection.Close()
            End Try
        End SyncLock
    End Function

    ''' <summary>
    ''' Outbox counterpart of RemoveShipmentsFromInbox with the same open, execute and restore
    ''' sequence.
    ''' </summary>
    Public Overridable Function RemoveShipmentsFromOutbox(ByVal storename As String) As Integer
        Dim cmd As Odbc.OdbcCommand
        ' Validate input.
        If storename = String.Empty Then
            Throw New ArgumentNullException("storename")
        End If
        If storename.Trim = String.Empty Then
            Throw New ArgumentNullException("storename")
        End If
        SyncLock Connection
            Dim state As ConnectionState = Connection.State
            Try
                If state = ConnectionState.Closed Then Connection.Open()
                cmd = New Odbc.OdbcCommand("DELETE FROM Outbox WHERE (ss_StoreName = ?)", Connection)
                cmd.Parameters.Add(New Odbc.OdbcParameter("@ss_StoreName", Odbc.OdbcType.NVarChar, 255)).Value = storename
                Return cmd.ExecuteNonQuery()
            Catch ex As Exception
                HandleException(ex)
            Finally
                If Not (cmd Is Nothing) Then
                    Try
                        cmd.Cancel()
                    Catch
                    End Try
                    cmd.Dispose()
                End If
                If state = ConnectionState.Closed Then Connection.Close()
            End Try
        End SyncLock
    End Function

    ''' <summary>
    ''' Builds the combined key text: 1 or 0 for ShipmentIsBackorder followed by StoreShipmentID.
    ''' Example: backorder True and ID A17 give 1A17; a null flag counts as False and gives 0A17; a
    ''' null ID gives only 1 or 0. RowChangedHandler splits this form back apart. The row must have
    ''' both columns, since IsNull on a missing column throws.
    ''' </summary>
    Protected Overridable Function GetShipperKey(ByVal row As Data.DataRow) As String
        Dim shipperKey As String = String.Empty
        ' ShipperKey = CONVERT(ShipmentIsBackorder, String) & ShipmentID
        If row.IsNull("ShipmentIsBackorder") Then
            shipperKey = Convert.ToInt32(False).ToString
        Else
            shipperKey = Convert.ToInt32(Convert.ToBoolean( _
                row("ShipmentIsBackorder") _
                )).ToString
        End If
        If row.IsNull("StoreShipmentID") Then
            Return shipperKey
        End If
        Return (shipperKey & row("StoreShipmentID").ToString)
    End Function

    ''' <summary>
    ''' Converts a caught exception into a DataException with a user-facing message and never
    ''' returns normally. Tests run in order and the first match throws, so the Odbc
    ''' NullReferenceException test must stay ahead of the general one. Messages include the
    ''' connection string when Connection has a non-empty one. Only exceptions that match no test
    ''' are published through MyExceptionManager before the generic DataException is thrown.
    ''' </summary>
    Protected Sub HandleException(ByVal ex As Exception)
        ' ToString includes the stack trace, so a NullReferenceException raised anywhere inside
        ' the Odbc classes matches here and is reported as a broken ODBC setup.
        If TypeOf ex Is NullReferenceException AndAlso ex.ToString.IndexOf("Odbc") > -1 Then
            If Me.Connection Is Nothing OrElse Me.Connection.ConnectionString = String.Empty Then
                Throw New DataException("No connection can be made to the import/export data for this carrier. Please repair or re-install Shipper to correct the ODBC connection information. [null reference]", ex)
            Else
                Throw New DataException(String.Format("No connection can be made to the import/export data for this carrier. Please repair or re-install Shipper to correct the ODBC connection information. [{0}, null reference]", Me.Connection.ConnectionString), ex)
            End If
        End If
        ' Other NullReferenceExceptions are wrapped here only when there is no usable connection
        ' string; otherwise they fall through to the generic case.
        If TypeOf ex Is NullReferenceException Then
            If Me.Connection Is Nothing OrElse Me.Connection.ConnectionString = String.Empty Then
                Throw New DataException("No connection can be made to the import/export data for this carrier. Please repair or re-install Shipper to correct the database connection information. [null reference]", ex)
            End If
        End If
        ' An ArgumentException whose message contains Invalid Handle is reported as a connection
        ' problem.
        If TypeOf ex Is ArgumentException AndAlso ex.Message.IndexOf("Invalid Handle") > -1 Then
            If Me.Connection Is Nothing OrElse Me.Connection.ConnectionString = String.Empty Then
                Throw New DataException("No connection can be made to the import/export data for this carrier. Please repair or re-install Shipper to correct the ODBC connection information. [invalid handle]", ex)
            Else
                Throw New DataException(String.Format("No connection can be made to the import/export data for this carrier. Please repair or re-install Shipper to correct the ODBC connection information. [{0}, invalid handle]", Me.Connection.ConnectionString), ex)
            End If
        End If
        ' ConstraintException comes from DataTable rules rather than the driver and is reported as
        ' an update failure.
        If TypeOf ex Is ConstraintException Then
            If Me.Connection Is Nothing OrElse Me.Connection.ConnectionString = String.Empty Then
                Throw New DataException("The import/export data for this carrier can not be updated. [constraint]", ex)
            Else
                Throw New DataException(String.Format("The import/export data for this carrier can not be updated. [{0}, constraint]", Me.Connection.ConnectionString), ex)
            End If
        End If
        ' The OdbcException tests match fragments of the driver's message text, so they depend on
        ' the driver's wording and language; a message matching none of them reaches the generic
        ' case.
        If TypeOf ex Is OdbcException Then
            If ex.Message.IndexOf("Record is too large.") > -1 Then
                Throw New DataException("The shipment information is too long to store in the database. Please try reducing the total length of information.")
            End If
        End If
        ' Lock and in-use messages ask the user to retry; the exclusively-locked and unknown-state
        ' variants also tell them to restart the application.
        If TypeOf ex Is OdbcException Then
            If ex.Message.IndexOf("Could not update; currently locked") > -1 Then
                If Me.Connection Is Nothing OrElse Me.Connection.ConnectionString = String.Empty Then
                    Throw New DataException("The database used to exchange data with this carrier is locked by another user or application. If the only other application using the database is the carrier's software, then please try again. If you are editing the database with a third application then wait until you have finished editing before you try again. [locked]", ex)
                Else
                    Throw New DataException(String.Format("The database used to exchange data with this carrier is locked by another user or application. If the only other application using the database is the carrier's software, then please try again. If you are editing the database with a third application then wait until you have finished editing before you try again. [{0}, locked]", Me.Connection.ConnectionString), ex)
                End If
            End If
        End If
        If TypeOf ex Is OdbcException Then
            If ex.Message.IndexOf("exclusively locked") > -1 Then
                If Me.Connection Is Nothing OrElse Me.Connection.ConnectionString = String.Empty Then
                    Throw New DataException("The database used to exchange data with this carrier is locked by another user or application. If the only other application using the database is the carrier's software, then please try again. If you are editing the database with a third application then wait until you have finished editing and then restart Shipper. [locked]", ex)
                Else
                    Throw New DataException(String.Format("The database used to exchange data with this carrier is locked by another user or application. If the only other application using the database is the carrier's software, then please try again. If you are editing the database with a third application then wait until you have finished editing and then restart Shipper. [{0}, locked]", Me.Connection.ConnectionString), ex)
                End If
            End If
        End If
        If TypeOf ex Is OdbcException Then
            If ex.Message.IndexOf("opened exclusively") > -1 Then
                If Me.Connection Is Nothing OrElse Me.Connection.ConnectionString = String.Empty Then
                    Throw New DataException("The database used to exchange data with this carrier is locked by another user or application. If the only other application using the database is the carrier's software, then please try again. If you are editing the database with a third application then wait until you have finished editing and then restart Shipper. [locked]", ex)
                Else
                    Throw New DataException(String.Format("The database used to exchange data with this carrier is locked by another user or application. If the only other application using the database is the carrier's software, then please try again. If you are editing the database with a third application then wait until you have finished editing and then restart Shipper. [{0}, locked]", Me.Connection.ConnectionString), ex)
                End If
            End If
        End If
        If TypeOf ex Is OdbcException Then
            If ex.Message.IndexOf("The database has been placed in a state by an unknown user that prevents it from being opened or locked.") > -1 Then
                If Me.Connection Is Nothing OrElse Me.Connection.ConnectionString = String.Empty Then
                    Throw New DataException("The database used to exchange data with this carrier is locked by another user or application. If the only other application using the database is the carrier's software, then please try again. If you are editing the database with a third application then wait until you have finished editing and then restart Shipper. [locked]", ex)
                Else
                    Throw New DataException(String.Format("The database used to exchange data with this carrier is locked by another user or application. If the only other application using the database is the carrier's software, then please try again. If you are editing the database with a third application then wait until you have finished editing and then restart Shipper. [{0}, locked]", Me.Connection.ConnectionString), ex)
                End If
            End If
        End If
        If TypeOf ex Is OdbcException Then
            If ex.Message.IndexOf("file already in use.") > -1 Then
                If Me.Connection Is Nothing OrElse Me.Connection.ConnectionString = String.Empty Then
                    Throw New DataException("The database used to exchange data with this carrier is being used by another user or application. If the only other application using the database is the carrier's software, then please try again. If you are editing the database with a third application then wait until you have finished editing before you try again. [in use]", ex)
                Else
                    Throw New DataException(String.Format("The database used to exchange data with this carrier is being used by another user or application. If the only other application using the database is the carrier's software, then please try again. If you are editing the database with a third application then wait until you have finished editing before you try again. [{0}, in use]", Me.Connection.ConnectionString), ex)
                End If
            End If
        End If
        If TypeOf ex Is OdbcException Then
            ' Missing file, missing DSN and SQLSetConnectAttr failures point the user to repairing
            ' or reinstalling the installation.
            If ex.Message.IndexOf("Could not find file") > -1 Then
                If Me.Connection Is Nothing OrElse Me.Connection.ConnectionString = String.Empty Then
                    Throw New DataException("The database used to exchange data with the carrier is missing or corrupted. Please close both Shipper and the carrier's product, then repair the Shipper installation. [missing]", ex)
                Else
                    Throw New DataException(String.Format("The database used to exchange data with the carrier is missing or corrupted. Please close both Shipper and the carrier's product, then repair the Shipper installation. [{0}, missing]", Me.Connection.ConnectionString), ex)
                End If
            End If
        End If
        If TypeOf ex Is OdbcException Then
            If ex.Message.IndexOf("Data source name not found") > -1 Then
                If Me.Connection Is Nothing OrElse Me.Connection.ConnectionString = String.Empty Then
                    Throw New DataException("The database used to exchange data with the carrier is not installed correctly. Please close both Shipper and the carrier's product, then repair or re-install Shipper. [missing dsn]", ex)
                Else
                    Throw New DataException(String.Format("The database used to exchange data with the carrier is not installed correctly. Please close both Shipper and the carrier's product, then repair or re-install Shipper. [{0}, missing dsn]", Me.Connection.ConnectionString), ex)
                End If
            End If
        End If
        If TypeOf ex Is OdbcException Then
            If ex.Message.IndexOf("Driver's SQLSetConnectAttr failed") > -1 Then
                If Me.Connection Is Nothing OrElse Me.Connection.ConnectionString = String.Empty Then
                    Throw New DataException("The database used to exchange data with the carrier is not installed correctly. Please close both Shipper and the carrier's product, then repair or re-install Shipper. [corrupted dsn]", ex)
                Else
                    Throw New DataException(String.Format("The database used to exchange data with the carrier is not installed correctly. Please close both Shipper and the carrier's product, then repair or re-install Shipper. [{0}, corrupted dsn]", Me.Connection.ConnectionString), ex)
                End If
            End If
        End If
        If TypeOf ex Is OdbcException Then
            ' A disk or network error carries the same corrupted dsn tag as the SQLSetConnectAttr
            ' case, with its own message text.
            If ex.Message.IndexOf("Disk or network error.") > -1 Then
                Dim message As String = "The database used to exchange data with the carrier is not available because of a disk or network error. If the database is stored on a network drive, please make sure the network drive is connected. If the database is stored on a local hard disk, please check the hard disk for errors."
                If Me.Connection Is Nothing OrElse Me.Connection.ConnectionString = String.Empty Then
                    Throw New DataException(message & " [corrupted dsn]", ex)
                Else
                    Throw New DataException(String.Format(message & " [{0}, corrupted dsn]", Me.Connection.ConnectionString), ex)
                End If
            End If
        End If
        ' Reached only when no test above has thrown.
        MyExceptionManager.Publish(ex)
        Throw New DataException(String.Format("The import/export data for this carrier is not available. [{0}]", Me.Connection.ConnectionString), ex)
    End Sub

    ''' <summary>
    ''' Setting Continue makes Fill skip the row that failed and keep loading the rest, so
    ''' GetOutboxShipments returns the rows that could be converted instead of failing; derived
    ''' classes may override this.
    ''' </summary>
    Protected Overridable Sub OutboxAdapter_FillError(ByVal sender As Object, ByVal e As System.Data.FillErrorEventArgs) Handles OutboxAdapter.FillError
        e.Continue = True
    End Sub

    ''' <summary>
    ''' Inverse of GetShipperKey for rows being added. It reads ShipperKey, lets ShipperKey1 replace
    ''' it when present, appends ShipperKey2, then takes the first character as the backorder digit
    ''' and the rest as StoreShipmentID. Example: ShipperKey1 0AB and ShipperKey2 12 give 0AB12, so
    ''' ShipmentIsBackorder becomes False and StoreShipmentID AB12. Any non-zero digit means True,
    ''' and a first character that is not a digit makes Convert.ToInt32 throw inside the Fill that
    ''' raised the event.
    ''' </summary>
    Protected Overridable Sub RowChangedHandler(ByVal sender As Object, ByVal e As Data.DataRowChangeEventArgs)
        If e.Action = Data.DataRowAction.Add Then
            Dim shipperKey As String = String.Empty
            If e.Row.Table.Columns.Contains("ShipperKey") AndAlso e.Row.IsNull("ShipperKey") = False Then
                shipperKey = Convert.ToString(e.Row("ShipperKey"))
            End If
            If e.Row.Table.Columns.Contains("ShipperKey1") AndAlso e.Row.IsNull("ShipperKey1") = False Then
                shipperKey = Convert.ToString(e.Row("ShipperKey1"))
            End If
            If e.Row.Table.Columns.Contains("ShipperKey2") AndAlso e.Row.IsNull("ShipperKey2") = False Then
                shipperKey += Convert.ToString(e.Row("ShipperKey2"))
            End If
            If shipperKey.Length > 0 Then
                ' Writing columns here raises RowChanged again with Action Change, which this
                ' handler ignores, so it does not recurse.
                e.Row("ShipmentIsBackorder") = Convert.ToBoolean(Convert.ToInt32(shipperKey.Substring(0, 1)))
            End If
            If shipperKey.Length > 1 Then
                e.Row("StoreShipmentID") = shipperKey.Substring(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lets derived classes record the result of their adapter setup, which AdaptersAreValid then
    ''' reports.
    ''' </summary>
    Protected Sub SetAdaptersAreValid(ByVal status As Boolean)
        _adaptersAreValid = status
    End Sub

    ''' <summary>
    ''' Inserts or updates one inbox row from a ShipmentsRow and returns the affected-row count, or
    ''' 0 when nothing differs. It binds InboxShipmentAdapter's select parameters from the row or
    ''' from the extra values, fills the matching rows, and then either adds a copy of the shipment
    ''' or merges its non-null values into the first row found. Key, carrier reference, merge
    ''' values, limits and stage are settled on that row before Update writes it. The ShipmentID
    ''' stored in the database is copied back into the caller's row.
    ''' </summary>
    Protected Overridable Function UpdateShipmentInInbox(ByVal shipment As DataAccess.ShipperService.ShipperDataset.ShipmentsRow, ByVal carrierReference As String, ByVal ParamArray values() As Odbc.OdbcParameter) As Integer
        ' Validate provided input.
        If shipment Is Nothing Then
            Throw New ArgumentNullException("shipment")
        End If
        ' Both commands are required because Update may issue either one, depending on whether a
        ' matching row already exists.
        If InboxShipmentAdapter.InsertCommand Is Nothing Then
            Throw New NotSupportedException("Inbox insert command is null. Call UpdateShipmentInInbox from derived class.")
        End If
        If InboxShipmentAdapter.UpdateCommand Is Nothing Then
            Throw New NotSupportedException("Inbox update command is null. Call UpdateShipmentInInbox from derived class.")
        End If
        Dim shipperKey1 As String = String.Empty
        Dim shipperKey2 As String = String.Empty
        ' Binding follows RemoveShipmentFromInbox, except that a source column absent from the row
        ' may instead be supplied by an entry of values whose ParameterName equals it; a match on
        ' neither raises ArgumentException.
        For Each parameter As Odbc.OdbcParameter In InboxShipmentAdapter.SelectCommand.Parameters
            Select Case parameter.SourceColumn
                Case "ShipperKey"
                    parameter.Value = GetShipperKey(shipment)
                Case "ShipperKey1"
                    shipperKey1 = GetShipperKey(shipment)
                    If shipperKey1.Length > parameter.Size Then
                        shipperKey2 = shipperKey1.Substring(parameter.Size)
                        shipperKey1 = shipperKey1.Substring(0, parameter.Size)
                    End If
                    parameter.Value = shipperKey1
                Case "ShipperKey2"
                    parameter.Value = shipperKey2
                Case Else
                    If shipment.Table.Columns.Contains(parameter.SourceColumn) Then
                        parameter.Value = shipment(parameter.SourceColumn)
                    Else
                        Dim found As Boolean = False
                        ' Only the first value with a matching name is used.
                        For Each valueParameter As OdbcParameter In values
                            If parameter.SourceColumn = valueParameter.ParameterName Then
                                parameter.Value = valueParameter.Value
                                found = True
                                Exit For
                            End If
                        Next
                        If found = False Then
                            Throw New ArgumentException(String.Format("Invalid row does not contain column {0}.", parameter.SourceColumn))
                        End If
                    End If
            End Select
        Next
        Dim cmd As Odbc.OdbcCommand
        SyncLock Connection
            Dim shipments As DataAccess.ShipperService.ShipperDataset.ShipmentsDataTable
            Try
                ' Create a new table.
                shipments = New DataAccess.ShipperService.ShipperDataset.ShipmentsDataTable
                ' Set the default values for the tables that might not be filled
                ' by each derived adapter.
                shipments.StageIDColumn.DefaultValue = Config.ShipmentStages.Inbox
                AddHandler shipments.RowChanged, AddressOf Me.RowChangedHandler
                ' This time the fill accepts changes, so fetched rows start Unchanged and only the
                ' edits below count for GetChanges and Update.
                InboxShipmentAdapter.AcceptChangesDuringFill = True
                InboxShipmentAdapter.MissingSchemaAction = MissingSchemaAction.Add
                InboxShipmentAdapter.Fill(shipments)
                Dim shipmentRow As Data.DataRow
                ' Check for an existing row to update.
                If shipments.Count = 0 Then
                    ' Add new row.
                    Try
                        ' If this row already exists the following line will throw an exception.
                        RemoveHandler shipments.RowChanged, AddressOf RowChangedHandler
                        ' The handler is detached while the copy is added so it cannot overwrite
                        ' ShipmentIsBackorder and StoreShipmentID from key values in the copy; the
                        ' Finally reattaches it. The new row is Added, so Update will run the
                        ' insert command for it.
                        shipmentRow = shipments.Rows.Add(shipment.ItemArray)
                    Finally
                        AddHandler shipments.RowChanged, AddressOf RowChangedHandler
                    End Try
                Else
                    ' Update existing row.
                    shipmentRow = shipments.Rows(0)
                    ' When several rows match, only the first one is updated.
                    Dim table As Data.DataTable = shipmentRow.Table
                    ' Update with contents of parameter row.
                    For Each sourceColumn As Data.DataColumn In shipment.Table.Columns
                        ' Only update a column if the source value is not DBNull.
                        If table.Columns.Contains(sourceColumn.ColumnName) AndAlso sourceColumn.AutoIncrement = False AndAlso _
                            shipment.IsNull(sourceColumn.ColumnName) = False Then
                            ' Values are compared as text so an equal value is not reassigned,
                            ' which keeps an unchanged row out of GetChanges.
                            If shipmentRow.IsNull(sourceColumn.ColumnName) Then
                                shipmentRow(sourceColumn.ColumnName) = shipment(sourceColumn.ColumnName)
                            ElseIf shipmentRow(sourceColumn.ColumnName).ToString <> shipment(sourceColumn.ColumnName).ToString Then
                                shipmentRow(sourceColumn.ColumnName) = shipment(sourceColumn.ColumnName)
                            End If
                        End If
                    Next
                End If
                ' Key columns are filled from the caller's shipment only when the stored row has
                ' none, so a key already in the database is kept. ShipperKey2 again depends on
                ' coming after ShipperKey1 in the parameter list.
                shipperKey1 = String.Empty
                shipperKey2 = String.Empty
                For Each parameter As OdbcParameter In InboxShipmentAdapter.SelectCommand.Parameters
                    Select Case parameter.SourceColumn
                        Case "ShipperKey"
                            If shipmentRow.IsNull("ShipperKey") OrElse shipmentRow("ShipperKey").ToString = String.Empty Then
                                shipmentRow("ShipperKey") = GetShipperKey(shipment)
                            End If
                        Case "ShipperKey1"
                            shipperKey1 = GetShipperKey(shipment)
                            If shipperKey1.Length > parameter.Size Then
                                shipperKey2 = shipperKey1.Substring(parameter.Size)
                                shipperKey1 = shipperKey1.Substring(0, parameter.Size)
                            End If
                            If shipmentRow.IsNull("ShipperKey1") OrElse shipmentRow("ShipperKey1").ToString = String.Empty Then
                                shipmentRow("ShipperKey1") = shipperKey1
                            End If
                        Case "ShipperKey2"
                            If shipmentRow.IsNull("ShipperKey2") OrElse shipmentRow("ShipperKey2").ToString = String.Empty Then
                                shipmentRow("ShipperKey2") = shipperKey2
                            End If
                    End Select
                Next
                ' The carrier reference is OrderNumber when carrierReference is empty or Nothing,
                ' otherwise the value of the column it names; if that column is null the reference
                ' becomes empty. Example: carrierReference naming a column that holds Z9 makes
                ' CarrierReference Z9.
                Dim cRef As String = String.Empty
                If carrierReference = String.Empty Then
                    cRef = shipmentRow("OrderNumber").ToString
                ElseIf Not shipments(0).IsNull(carrierReference) Then
                    cRef = shipmentRow(carrierReference).ToString
                End If
                If shipmentRow.IsNull("CarrierReference") OrElse shipmentRow("CarrierReference").ToString <> cRef Then
                    shipmentRow("CarrierReference") = cRef
                End If

                ' add any merge values
                If Not values Is Nothing Then
                    ' Merge values overwrite matching columns whatever the shipment row supplied;
                    ' a value whose name matches no column is ignored here, though the select
                    ' binding may already have used it.
                    For Each parameter As Odbc.OdbcParameter In values
                        If shipmentRow.Table.Columns.Contains(parameter.ParameterName) Then
                            If shipmentRow.IsNull(parameter.ParameterName) OrElse shipmentRow(parameter.ParameterName).ToString <> parameter.Value.ToString Then
                                shipmentRow(parameter.ParameterName) = parameter.Value
                            End If
                        End If
                    Next
                End If

                'check lengths of the required values
                Dim column As Data.DataColumn
                ' Limits come from the UpdateCommand parameters even when the row will be
                ' inserted, and only columns bound to one of them are checked. Strings are cut
                ' to the parameter's Precision: with Precision 50, a 60-character value keeps
                ' its first 50 characters. A driver that reports no Precision (0) for text
                ' leaves the value whole. Dates and decimals are clamped into the bounds below
                ' rather than rejected.
                For Each parameter As Odbc.OdbcParameter In InboxShipmentAdapter.UpdateCommand.Parameters
                    If shipmentRow.Table.Columns.Contains(parameter.SourceColumn) Then
                        column = shipmentRow.Table.Columns(parameter.SourceColumn)
                        If Not shipmentRow.IsNull(column) Then
                            ' Column types are matched by comparing their full type names as text.
                            Select Case column.DataType.ToString
                                Case GetType(String).ToString
                                    If parameter.Precision > 0 AndAlso shipmentRow.Item(column).ToString.Length > parameter.Precision Then
                                        shipmentRow.Item(column) = shipmentRow.Item(column).ToString.Substring(0, parameter.Precision)
                                    End If
                                Case GetType(DateTime).ToString
                                    If CDate(shipmentRow.Item(column)) > MAXODBCDATETIME Then
                                        shipmentRow.Item(column) = MAXODBCDATETIME
                                    ElseIf CDate(shipmentRow.Item(column)) < MINODBCDATETIME Then
                                        shipmentRow.Item(column) = MINODBCDATETIME
                                    End If
                                Case GetType(Decimal).ToString
                                    ' The decimal value of a "real" number stored in the database.
                                    If CDec(shipmentRow.Item(column)) > MAXODBCDECIMAL Then
                                        shipmentRow.Item(column) = MAXODBCDECIMAL
                                    ElseIf CDec(shipmentRow.Item(column)) < MINODBCDECIMAL Then
                                        shipmentRow.Item(column) = MINODBCDECIMAL
                                    End If
                            End Select
                        End If
                    End If
                Next
                ' Set the stage ID last in case Shipper was manipulated
                ' between the time it read the row and the time an update
                ' needed to be performed.
                If CType(shipmentRow.Item("StageID"), Integer) <> Config.ShipmentStages.Inbox Then
                    shipmentRow.Item("StageID") = Config.ShipmentStages.Inbox
                End If
                ' GetChanges returns Nothing when no row was added or modified; then nothing is
                ' written and 0 is returned.
                If shipments.GetChanges Is Nothing OrElse shipments.GetChanges.Rows.Count = 0 Then
                    Return 0
                End If
                Dim affectedRows As Integer = 0
                Try
                    ' Update issues the insert command for an Added row and the update command for
                    ' a Modified one; a swallowed DBConcurrencyException leaves the count at 0.
                    affectedRows = InboxShipmentAdapter.Update(shipments)
                Catch ex As DBConcurrencyException
                    ' Expected if the row being updated was removed
                    ' while Shipper was working on it.
                End Try
                ' The table is refilled after a successful write, or whenever the caller's row has
                ' no ShipmentID yet, to read the ShipmentID stored in the database.
                If affectedRows > 0 OrElse shipment.IsShipmentIDNull = True Then
                    ' This is a new row and the ShipmentID must be retrieved from the database.
                    shipments.Rows.Clear()
                    InboxShipmentAdapter.Fill(shipments)
                    ' The caller's row is made to agree with the stored row: the ID is copied when
                    ' the caller had none, cleared when the stored row has none, and replaced when
                    ' they differ.
                    If shipment.IsShipmentIDNull = False OrElse shipments(0).IsShipmentIDNull = False Then
                        If shipment.IsShipmentIDNull AndAlso shipments(0).IsShipmentIDNull = False Then
                            shipment.ShipmentID = shipments(0).ShipmentID
                        ElseIf shipment.IsShipmentIDNull = False AndAlso shipments(0).IsShipmentIDNull Then
                            shipment.SetShipmentIDNull()
                        ElseIf shipment.ShipmentID <> shipments(0).ShipmentID Then
                            shipment.ShipmentID = shipments(0).ShipmentID
                        End If
                    End If
                End If
                ' Check to see if the carrier reference was changed by the
                ' merge values of the update query.
                If carrierReference = String.Empty Then
                    ' The reference is recomputed from the refreshed row, since the write may have
                    ' changed its source columns. Example: if OrderNumber now reads 1002 while
                    ' CarrierReference still holds 1001, the UPDATE below writes 1002.
                    cRef = shipments(0)("OrderNumber").ToString
                ElseIf Not shipments(0).IsNull(carrierReference) Then
                    cRef = shipments(0)(carrierReference).ToString
                End If
                If shipments(0).IsNull("CarrierReference") OrElse shipments(0)("CarrierReference").ToString <> cRef Then
                    shipments(0)("CarrierReference") = cRef
                    ' This separate command writes only ss_CarrierReference, keyed by store name
                    ' and ShipmentID, and its affected count replaces the one from Update as the
                    ' return value. The change to shipments(0) just above is never sent by the
                    ' adapter, so this command is what stores it.
                    cmd = New Odbc.OdbcCommand("UPDATE Inbox SET ss_CarrierReference = ? " & _
                        "WHERE ((ss_StoreName = ?) AND (ss_ShipmentID = ?))", Connection)
                    ' Set the additional options.
                    cmd.Parameters.Add(New Odbc.OdbcParameter("@ss_CarrierReference", Odbc.OdbcType.NVarChar, 50, "CarrierReference")).Value = cRef
                    ' Use the database column name to specify the actual value.
                    cmd.Parameters.Add(New Odbc.OdbcParameter("@ss_StoreName", Odbc.OdbcType.NVarChar, 255, "StoreName")).Value = shipments(0)("StoreName")
                    cmd.Parameters.Add(New Odbc.OdbcParameter("@ss_ShipmentID", Odbc.OdbcType.NVarChar, 50, "ShipmentID")).Value = shipments(0)("ShipmentID")
                    ' Opened only if closed and restored in the finally block, inside the outer
                    ' lock.
                    Dim state As ConnectionState = Connection.State
                    Try
                        ' Open the connection if it is not already open.
                        If state = ConnectionState.Closed Then Connection.Open()
                        affectedRows = cmd.ExecuteNonQuery
                    Catch ex As DBConcurrencyException
                        ' Expected if the row being updated was removed
                        ' while Shipper was working on it.
                    Finally
                        If cmd Is Nothing = False Then
                            Try
                                cmd.Cancel()
                            Catch
                            End Try
                            cmd.Dispose()
                        End If
                        If state = ConnectionState.Closed Then Connection.Close()
                    End Try
                End If
                ' Returns the count from the last write performed: the adapter Update, or the
                ' carrier reference UPDATE when that ran.
                Return affectedRows
            Catch ex As Exception
                ' Failures from the refill or the carrier reference UPDATE are converted here too;
                ' the finally block still releases the table.
                HandleException(ex)
            Finally
                Try
                    ' Cancelling both adapter commands is best effort and its errors are ignored.
                    InboxShipmentAdapter.SelectCommand.Cancel()
                    InboxShipmentAdapter.UpdateCommand.Cancel()
                Catch
                End Try
                ' The working table is disposed on success as well, because only the count and the
                ' ShipmentID copied into the caller's row leave this method.
                If Not shipments Is Nothing Then
                    RemoveHandler shipments.RowChanged, AddressOf RowChangedHandler
                    shipments.Dispose()
                End If
            End Try
        End SyncLock
    End Function

End Class
