' Keeps the in-memory shipment dataset in step with the store web services and the carriers'
' inboxes and outboxes, and reports every change to UI listeners through events. Two timers drive
' the background work: refreshTimer calls RefreshData, which merges each store's carrier inbox and
' outbox, and sendReceiveTimer calls SendReceiveShipments, which refreshes first and then queues a
' service exchange whose result ReceiveShipments merges. Most methods that change data first
' marshal themselves onto the thread of the Parent control, so the dataset is edited on that
' thread. _refreshInProgress and _sendreceiveInProgress, guarded by a lock on sendReceiveTimer,
' stop a refresh and a send/receive from running at the same time.
Imports GaldeVan.Shipper.Config
Imports GaldeVan.Shipper.CarrierAccess
Imports GaldeVan.Shipper.DataAccess
Imports GaldeVan.Shipper.DataAccess.ShipperService

Imports System.ComponentModel
Imports System.Threading

Partial Public Class ShipperSubject
    Inherits Component
    Implements ISubject

#Region "Public Events"
    ' when SaveData is fired, it indicates that listeners should submit any active
    ' row edits (e.g. cells within a grid) to the data view that stores the data.
    Public Event SaveData(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' Raised when CurrentShipmentKeys is assigned and the selection was non-empty before or after;
    ''' it carries no data, so listeners read CurrentShipmentKeys.
    ''' </summary>
    Public Event ShipmentSelectionChanged(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' Carries the single shipment row that was moved, edited, resolved or removed; the row may
    ''' already be in the Deleted state when listeners receive it.
    ''' </summary>
    Public Event ShipmentChanged(ByVal sender As Object, ByVal e As ShipmentChangedEventArgs)
    ''' <summary>
    ''' Raised after PrepareCurrentView has applied the row filter, sort and row-state filter to
    ''' CurrentView.
    ''' </summary>
    Public Event ShipmentViewChanged(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' Raised once per merge, backfill, removal or send that changed at least one row, rather than
    ''' once per row.
    ''' </summary>
    Public Event ShipmentTableChanged(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' SynchronizationStarted and SynchronizationFinished bracket a send/receive; the methods that
    ''' raise them also set and clear _sendreceiveInProgress.
    ''' </summary>
    Public Event SynchronizationStarted(ByVal sender As Object, ByVal e As EventArgs)
    Public Event SynchronizationFinished(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' Raised on every assignment to IsOnline, even when the stored value did not change.
    ''' </summary>
    Public Event OnlineStatusChanged(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' ShipmentSortChanged and ShipmentFilterChanged are raised by SetGridSort and SetGridFilter
    ''' and carry no payload.
    ''' </summary>
    Public Event ShipmentSortChanged(ByVal sender As Object, ByVal e As EventArgs)
    Public Event ShipmentFilterChanged(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' Carries a progress text such as the store being sent to; an empty message means the
    ''' operation has ended and the status should be cleared.
    ''' </summary>
    Public Event StatusMessageChanged(ByVal sender As Object, ByVal e As StatusMessageChangedEventArgs)
    ''' <summary>
    ''' ServiceError reports web service send/receive failures keyed by store name, while
    ''' CarrierError reports carrier failures keyed by carrier GUID; both use ErrorEventArgs, whose
    ''' first argument is that source.
    ''' </summary>
    Public Event ServiceError As ErrorEventHandler
    ''' <summary>
    ''' Raised by MergeStoreConflicts only when its row-change counter shows that the conflict table
    ''' was touched.
    ''' </summary>
    Public Event ConflictTableChanged(ByVal sender As Object, ByVal e As EventArgs)
    Public Event CarrierError As ErrorEventHandler
    Public Event StoreChanged(ByVal sender As Object, ByVal e As StoreChangedEventArgs)
    ''' <summary>
    ''' Raised when PrintCount or PrintFormat actually changes value.
    ''' </summary>
    Public Event PrintFormatChanged(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' Raised for a single conflict row after one of the ResolveConflict methods has run.
    ''' </summary>
    Public Event ConflictChanged(ByVal sender As Object, ByVal e As ShipmentChangedEventArgs)
    ''' <summary>
    ''' Raised at the end of UpdateConfiguration, whether or not it succeeded, and by
    ''' PrepareLookupTables.
    ''' </summary>
    Public Event LookupDataChanged(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' Unlike the other error events, CriticalError handlers are always called on the raising
    ''' thread and are never posted to a control's thread.
    ''' </summary>
    Public Event CriticalError As ErrorEventHandler
    ''' <summary>
    ''' Carries the keys of the shipments and conflicts that one service progress report added,
    ''' deleted or changed, for a single store.
    ''' </summary>
    Public Event StoreDataChanged(ByVal sender As Object, ByVal e As StoreDataChangedEventArgs)

#End Region

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Designer constructor: Me.New runs InitializeComponent first, so both timers exist before the
    ''' component joins the container, and disposing the container then disposes this component too.
    ''' </summary>
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        Me.New()

        'Required for Windows.Forms Class Composition Designer support
        Container.Add(Me)

    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

    End Sub

    'Component overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container and both timers are released only on an explicit Dispose; the carrier
        ' disposal below runs whatever the value of disposing.
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
            If Not sendReceiveTimer Is Nothing Then
                sendReceiveTimer.Dispose()
            End If
            If Not refreshTimer Is Nothing Then
                refreshTimer.Dispose()
            End If
        End If
        ' Each carrier returned by Wrapper.FindCarriers must implement IDisposable, because
        ' DirectCast throws InvalidCastException otherwise.
        Dim arr() As CarrierAccess.ICarrierInterface = Wrapper.FindCarriers
        Dim car As IDisposable
        For i As Integer = 0 To arr.Length - 1
            car = DirectCast(arr(i), IDisposable)
            car.Dispose()
        Next i
        MyBase.Dispose(disposing)
    End Sub


#Region "Serialization"

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        '
        'sendReceiveTimer
        '
        Me.sendReceiveTimer = New System.Timers.Timer
        '
        'refreshTimer
        '
        Me.refreshTimer = New System.Timers.Timer
        CType(Me.sendReceiveTimer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.refreshTimer, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'sendreceiveTimer
        '
        Me.sendReceiveTimer.Interval = 15000
        '
        'refreshTimer
        '
        Me.refreshTimer.Interval = 30000
        CType(Me.sendReceiveTimer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.refreshTimer, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    ''' <summary>
    ''' InitializeComponent sets no SynchronizingObject on these timers, so their Elapsed handlers
    ''' run on thread-pool threads; sendReceiveTimer also serves as the lock object for the two
    ''' progress flags.
    ''' </summary>
    Friend WithEvents sendReceiveTimer As System.Timers.Timer
    Friend WithEvents refreshTimer As System.Timers.Timer

#End Region

#Region "Online Filed Variables"
    Private m_isDirty As Boolean = False
    Private m_newDataDate As Boolean = True
    Private _viewForCounts As DataView = Nothing
    ''' <summary>
    ''' Selects the table that PrepareCurrentView wraps: an empty string or "Shipments" for the
    ''' shipments table, "Conflicts" for the conflicts table; any other value leaves the existing
    ''' view in place and only reapplies its filter and sort.
    ''' </summary>
    Private _filterTable As String = String.Empty
    ''' <summary>
    ''' Declared WithEvents so that the handlers below receive the agent's SendReceiveProgress,
    ''' SendReceiveComplete and SendReceiveError events through Handles clauses; SendShipments also
    ''' calls the agent directly.
    ''' </summary>
    Private WithEvents _serviceAgent As New WebServicesAgent
    ''' <summary>
    ''' Both progress flags are read and written only inside SyncLock sendReceiveTimer. RefreshData
    ''' refuses to start while either flag is set, and SendReceiveShipments refuses to start while a
    ''' send/receive is running.
    ''' </summary>
    Private _refreshInProgress As Boolean = False
    Private _sendreceiveInProgress As Boolean = False
    ''' <summary>
    ''' Counts RowChanged and RowDeleted events on the conflict table while MergeStoreConflicts has
    ''' its handlers attached; reset to zero at the start of each merge.
    ''' </summary>
    Private _shipmentConflictsRowChangeCount As Integer
#End Region

#Region "Public Event Notification"

    ''' <summary>
    ''' Raises CarrierError with the carrier GUID as the source. Each subscriber is handled on its
    ''' own: handlers on disposed controls are skipped, handlers on controls with a window handle
    ''' are posted with BeginInvoke and run later on that control's thread, and all other handlers
    ''' run synchronously on the calling thread. Most of the raisers below follow this same pattern.
    ''' </summary>
    Protected Sub OnCarrierError(ByVal carrierGuid As String, ByVal message As String)
        Try
            If Not Me.CarrierErrorEvent Is Nothing Then
                Dim args As ErrorEventArgs = New ErrorEventArgs(carrierGuid, message)

                ' The invocation list is walked instead of raising the event once so that the
                ' thread decision can be made per subscriber; one disposed form does not stop the
                ' others from being notified.
                For Each del As ErrorEventHandler In Me.CarrierErrorEvent.GetInvocationList
                    If TypeOf del.Target Is Control Then
                        Dim targetControl As Control = CType(del.Target, Control)
                        If targetControl.IsDisposed Then
                            Continue For
                        End If
                        ' BeginInvoke needs a window handle and throws InvalidOperationException
                        ' without one, so handlers on controls whose handle is not yet created are
                        ' called directly.
                        If targetControl.IsHandleCreated Then
                            CType(del.Target, Control).BeginInvoke(del, New Object() {Me, args})
                        Else
                            del(Me, args)
                        End If
                    Else
                        del(Me, args)
                    End If
                Next del
            End If
        Catch ex As Exception
            ' A handler that throws while being called synchronously ends the loop here, so later
            ' subscribers are not notified; posted handlers fail on their own thread instead.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Raises ConflictChanged for one conflict row, wrapped in the same ShipmentChangedEventArgs
    ''' type that is used for shipments; dispatch is the same as in OnCarrierError.
    ''' </summary>
    Protected Sub OnConflictChanged(ByVal conflict As ShipperDataset.ShipmentConflictsRow)
        Try
            If Not Me.ConflictChangedEvent Is Nothing Then
                Dim args As New ShipmentChangedEventArgs(conflict)

                For Each del As ConflictChangedEventHandler In Me.ConflictChangedEvent.GetInvocationList
                    If TypeOf del.Target Is Control Then
                        Dim targetControl As Control = CType(del.Target, Control)
                        If targetControl.IsDisposed Then
                            Continue For
                        End If
                        If targetControl.IsHandleCreated Then
                            CType(del.Target, Control).BeginInvoke(del, New Object() {Me, args})
                        Else
                            del(Me, args)
                        End If
                    Else
                        del(Me, args)
                    End If
                Next del
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Dispatches ConflictTableChanged with EventArgs.Empty, using the per-subscriber thread rules
    ''' of OnCarrierError.
    ''' </summary>
    Protected Sub OnConflictTableChanged()
        Try
            If Not ConflictTableChangedEvent Is Nothing Then
                Dim args As EventArgs = EventArgs.Empty

                For Each del As ConflictTableChangedEventHandler In Me.ConflictTableChangedEvent.GetInvocationList
                    If TypeOf del.Target Is Control Then
                        Dim targetControl As Control = CType(del.Target, Control)
                        If targetControl.IsDisposed Then
                            Continue For
                        End If
                        If targetControl.IsHandleCreated Then
                            CType(del.Target, Control).BeginInvoke(del, New Object() {Me, args})
                        Else
                            del(Me, args)
                        End If
                    Else
                        del(Me, args)
                    End If
                Next del
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Raises CriticalError. Disposed controls are skipped, but every live handler, whether on a
    ''' control or not, runs synchronously on the raising thread, so a UI handler here runs on a
    ''' non-UI thread whenever the caller is on one.
    ''' </summary>
    Protected Sub OnCriticalError(ByVal source As String, ByVal message As String)
        Try
            If Not Me.CriticalErrorEvent Is Nothing Then
                Dim args As ErrorEventArgs = New ErrorEventArgs(source, message)

                For Each del As ErrorEventHandler In Me.CriticalErrorEvent.GetInvocationList
                    If TypeOf del.Target Is Control Then
                        Dim targetControl As Control = CType(del.Target, Control)
                        If targetControl.IsDisposed Then
                            Continue For
                        End If
                        del(Me, args)
                    Else
                        del(Me, args)
                    End If
                Next del
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' LookupDataChanged dispatch; called from UpdateConfiguration's Finally block and from
    ''' PrepareLookupTables.
    ''' </summary>
    Protected Sub OnLookupDataChanged()
        Try
            If Not LookupDataChangedEvent Is Nothing Then
                Dim args As EventArgs = EventArgs.Empty

                For Each del As LookupDataChangedEventHandler In Me.LookupDataChangedEvent.GetInvocationList
                    If TypeOf del.Target Is Control Then
                        Dim targetControl As Control = CType(del.Target, Control)
                        If targetControl.IsDisposed Then
                            Continue For
                        End If
                        If targetControl.IsHandleCreated Then
                            CType(del.Target, Control).BeginInvoke(del, New Object() {Me, args})
                        Else
                            del(Me, args)
                        End If
                    Else
                        del(Me, args)
                    End If
                Next del
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' OnlineStatusChanged dispatch, called by the IsOnline setter on every assignment.
    ''' </summary>
    Protected Sub OnOnlineStatusChanged()
        Try
            If Not OnlineStatusChangedEvent Is Nothing Then
                Dim args As EventArgs = EventArgs.Empty

                For Each del As OnlineStatusChangedEventHandler In Me.OnlineStatusChangedEvent.GetInvocationList
                    If TypeOf del.Target Is Control Then
                        Dim targetControl As Control = CType(del.Target, Control)
                        If targetControl.IsDisposed Then
                            Continue For
                        End If
                        If targetControl.IsHandleCreated Then
                            CType(del.Target, Control).BeginInvoke(del, New Object() {Me, args})
                        Else
                            del(Me, args)
                        End If
                    Else
                        del(Me, args)
                    End If
                Next del
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' PrintFormatChanged dispatch, shared by the PrintCount and PrintFormat setters.
    ''' </summary>
    Protected Sub OnPrintFormatChanged()
        Try
            If Not PrintFormatChangedEvent Is Nothing Then
                Dim args As EventArgs = EventArgs.Empty

                For Each del As PrintFormatChangedEventHandler In Me.PrintFormatChangedEvent.GetInvocationList
                    If TypeOf del.Target Is Control Then
                        Dim targetControl As Control = CType(del.Target, Control)
                        If targetControl.IsDisposed Then
                            Continue For
                        End If
                        If targetControl.IsHandleCreated Then
                            CType(del.Target, Control).BeginInvoke(del, New Object() {Me, args})
                        Else
                            del(Me, args)
                        End If
                    Else
                        del(Me, args)
                    End If
                Next del
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the other raisers, this calls every SaveData handler synchronously on the current
    ''' thread with no control checks, so SaveShipperData can rely on all grid edits being committed
    ''' before it serializes the dataset.
    ''' </summary>
    Protected Sub OnSaveData()
        Try
            If Not Me.SaveDataEvent Is Nothing Then
                Dim args As EventArgs = EventArgs.Empty

                For Each del As SaveDataEventHandler In Me.SaveDataEvent.GetInvocationList
                    del(Me, args)
                Next del
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Raises ServiceError, using the store name reported by the agent as the source.
    ''' </summary>
    Protected Sub OnServiceError(ByVal storename As String, ByVal message As String)
        Try
            If Not Me.ServiceErrorEvent Is Nothing Then
                Dim args As ErrorEventArgs = New ErrorEventArgs(storename, message)

                For Each del As ErrorEventHandler In Me.ServiceErrorEvent.GetInvocationList
                    If TypeOf del.Target Is Control Then
                        Dim targetControl As Control = CType(del.Target, Control)
                        If targetControl.IsDisposed Then
                            Continue For
                        End If
                        If targetControl.IsHandleCreated Then
                            CType(del.Target, Control).BeginInvoke(del, New Object() {Me, args})
                        Else
                            del(Me, args)
                        End If
                    Else
                        del(Me, args)
                    End If
                Next del
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' ShipmentSelectionChanged dispatch with no payload; listeners read CurrentShipmentKeys.
    ''' </summary>
    Protected Sub OnShipmentSelectionChanged()
        Try
            If Not Me.ShipmentSelectionChangedEvent Is Nothing Then
                Dim args As EventArgs = EventArgs.Empty

                For Each del As ShipmentSelectionChangedEventHandler In Me.ShipmentSelectionChangedEvent.GetInvocationList
                    If TypeOf del.Target Is Control Then
                        Dim targetControl As Control = CType(del.Target, Control)
                        If targetControl.IsDisposed Then
                            Continue For
                        End If
                        If targetControl.IsHandleCreated Then
                            CType(del.Target, Control).BeginInvoke(del, New Object() {Me, args})
                        Else
                            del(Me, args)
                        End If
                    Else
                        del(Me, args)
                    End If
                Next del
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Raises ShipmentChanged for one row. Posted handlers read the row later, when its state may
    ''' already have changed, for example after a deleted row has been accepted and detached.
    ''' </summary>
    Protected Sub OnShipmentChanged(ByVal shipment As ShipperDataset.ShipmentsRow)
        Try
            If Not Me.ShipmentChangedEvent Is Nothing Then
                Dim args As New ShipmentChangedEventArgs(shipment)

                For Each del As ShipmentChangedEventHandler In Me.ShipmentChangedEvent.GetInvocationList
                    If TypeOf del.Target Is Control Then
                        Dim targetControl As Control = CType(del.Target, Control)
                        If targetControl.IsDisposed Then
                            Continue For
                        End If
                        If targetControl.IsHandleCreated Then
                            CType(del.Target, Control).BeginInvoke(del, New Object() {Me, args})
                        Else
                            del(Me, args)
                        End If
                    Else
                        del(Me, args)
                    End If
                Next del
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' ShipmentFilterChanged dispatch, raised only by SetGridFilter.
    ''' </summary>
    Protected Sub OnShipmentFilterChanged()
        Try
            If Not Me.ShipmentFilterChangedEvent Is Nothing Then
                Dim args As EventArgs = EventArgs.Empty

                For Each del As ShipmentFilterChangedEventHandler In Me.ShipmentFilterChangedEvent.GetInvocationList
                    If TypeOf del.Target Is Control Then
                        Dim targetControl As Control = CType(del.Target, Control)
                        If targetControl.IsDisposed Then
                            Continue For
                        End If
                        If targetControl.IsHandleCreated Then
                            CType(del.Target, Control).BeginInvoke(del, New Object() {Me, args})
                        Else
                            del(Me, args)
                        End If
                    Else
                        del(Me, args)
                    End If
                Next del
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' ShipmentSortChanged dispatch, raised only by SetGridSort.
    ''' </summary>
    Protected Sub OnShipmentSortChanged()
        Try
            If Not ShipmentSortChangedEvent Is Nothing Then
                Dim args As EventArgs = EventArgs.Empty

                For Each del As ShipmentSortChangedEventHandler In Me.ShipmentSortChangedEvent.GetInvocationList
                    If TypeOf del.Target Is Control Then
                        Dim targetControl As Control = CType(del.Target, Control)
                        If targetControl.IsDisposed Then
                            Continue For
                        End If
                        If targetControl.IsHandleCreated Then
                            CType(del.Target, Control).BeginInvoke(del, New Object() {Me, args})
                        Else
                            del(Me, args)
                        End If
                    Else
                        del(Me, args)
                    End If
                Next del
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' ShipmentTableChanged dispatch; the merge and removal methods call it once per operation,
    ''' after their counters show a change.
    ''' </summary>
    Protected Sub OnShipmentTableChanged()
        Try
            If Not ShipmentTableChangedEvent Is Nothing Then
                Dim args As EventArgs = EventArgs.Empty

                For Each del As ShipmentTableChangedEventHandler In Me.ShipmentTableChangedEvent.GetInvocationList
                    If TypeOf del.Target Is Control Then
                        Dim targetControl As Control = CType(del.Target, Control)
                        If targetControl.IsDisposed Then
                            Continue For
                        End If
                        If targetControl.IsHandleCreated Then
                            CType(del.Target, Control).BeginInvoke(del, New Object() {Me, args})
                        Else
                            del(Me, args)
                        End If
                    Else
                        del(Me, args)
                    End If
                Next del
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' ShipmentViewChanged dispatch, raised by PrepareCurrentView once CurrentView has been
    ''' configured.
    ''' </summary>
    Protected Sub OnShipmentViewChanged()
        Try
            If Not ShipmentViewChangedEvent Is Nothing Then
                Dim args As EventArgs = EventArgs.Empty

                For Each del As ShipmentViewChangedEventHandler In Me.ShipmentViewChangedEvent.GetInvocationList
                    If TypeOf del.Target Is Control Then
                        Dim targetControl As Control = CType(del.Target, Control)
                        If targetControl.IsDisposed Then
                            Continue For
                        End If
                        If targetControl.IsHandleCreated Then
                            CType(del.Target, Control).BeginInvoke(del, New Object() {Me, args})
                        Else
                            del(Me, args)
                        End If
                    Else
                        del(Me, args)
                    End If
                Next del
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Raises StatusMessageChanged. The test here is InvokeRequired rather than IsHandleCreated, so
    ''' a handler whose control belongs to the current thread runs at once and only cross-thread
    ''' handlers are posted.
    ''' </summary>
    Protected Sub OnStatusMessageChanged(ByVal message As String)
        Try
            If Not StatusMessageChangedEvent Is Nothing Then
                Dim args As StatusMessageChangedEventArgs = New StatusMessageChangedEventArgs(message)

                For Each del As StatusMessageChangedEventHandler In Me.StatusMessageChangedEvent.GetInvocationList
                    If TypeOf del.Target Is Control Then
                        Dim targetControl As Control = CType(del.Target, Control)
                        If targetControl.IsDisposed Then
                            Continue For
                        End If
                        If targetControl.InvokeRequired Then
                            targetControl.BeginInvoke(del, New Object() {Me, args})
                            Continue For
                        End If
                    End If
                    del(Me, args)
                Next del
                ' On a thread outside the pool, normally the UI thread, DoEvents lets the new
                ' status text repaint before the long operation continues.
                If Not Thread.CurrentThread.IsThreadPoolThread Then
                    Application.DoEvents()
                End If
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Raises StoreChanged with the StoreConfig wrapped in StoreChangedEventArgs, using the
    ''' standard per-subscriber dispatch.
    ''' </summary>
    Protected Sub OnStoreChanged(ByVal config As StoreConfig)
        Try
            If Not Me.StoreChangedEvent Is Nothing Then
                Dim args As StoreChangedEventArgs = New StoreChangedEventArgs(config)

                For Each del As StoreChangedEventHandler In Me.StoreChangedEvent.GetInvocationList
                    If TypeOf del.Target Is Control Then
                        Dim targetControl As Control = CType(del.Target, Control)
                        If targetControl.IsDisposed Then
                            Continue For
                        End If
                        If targetControl.IsHandleCreated Then
                            CType(del.Target, Control).BeginInvoke(del, New Object() {Me, args})
                        Else
                            del(Me, args)
                        End If
                    Else
                        del(Me, args)
                    End If
                Next del
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Packs the five key collections from SendReceiveProgress into one StoreDataChangedEventArgs
    ''' for a single store. The parameter order is deleted, new and changed shipments, then deleted
    ''' and new conflicts, which callers must follow.
    ''' </summary>
    Protected Sub OnStoreDataChanged(ByVal storename As String, ByVal deletedShipments As ShipmentKeyCollection, ByVal newShipments As ShipmentKeyCollection, ByVal changedShipments As ShipmentKeyCollection, ByVal deletedConflicts As ShipmentKeyCollection, ByVal newConflicts As ShipmentKeyCollection)
        Try
            If Not StoreDataChangedEvent Is Nothing Then
                Dim args As StoreDataChangedEventArgs = New StoreDataChangedEventArgs(storename, deletedShipments, newShipments, changedShipments, deletedConflicts, newConflicts)

                For Each del As StoreDataChangedEventHandler In Me.StoreDataChangedEvent.GetInvocationList
                    If TypeOf del.Target Is Control Then
                        Dim targetControl As Control = CType(del.Target, Control)
                        If targetControl.IsDisposed Then
                            Continue For
                        End If
                        If targetControl.IsHandleCreated Then
                            CType(del.Target, Control).BeginInvoke(del, New Object() {Me, args})
                        Else
                            del(Me, args)
                        End If
                    Else
                        del(Me, args)
                    End If
                Next del
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Clears _sendreceiveInProgress before notifying, under the same lock that RefreshData and
    ''' SendReceiveShipments use, so a listener that reacts to the event can already start a new
    ''' refresh or send/receive.
    ''' </summary>
    Protected Sub OnSynchronizationFinished()
        SyncLock Me.sendReceiveTimer
            Me._sendreceiveInProgress = False
        End SyncLock
        Try
            If Not Me.SynchronizationFinishedEvent Is Nothing Then
                Dim args As EventArgs = EventArgs.Empty

                For Each del As SynchronizationFinishedEventHandler In Me.SynchronizationFinishedEvent.GetInvocationList
                    If TypeOf del.Target Is Control Then
                        Dim targetControl As Control = CType(del.Target, Control)
                        If targetControl.IsDisposed Then
                            Continue For
                        End If
                        If targetControl.IsHandleCreated Then
                            CType(del.Target, Control).BeginInvoke(del, New Object() {Me, args})
                        Else
                            del(Me, args)
                        End If
                    Else
                        del(Me, args)
                    End If
                Next del
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Sets _sendreceiveInProgress before notifying; from this point RefreshData and further
    ''' SendReceiveShipments calls return without doing anything until OnSynchronizationFinished
    ''' runs.
    ''' </summary>
    Protected Sub OnSynchronizationStarted()
        SyncLock Me.sendReceiveTimer
            Me._sendreceiveInProgress = True
        End SyncLock
        Try
            If Not Me.SynchronizationStartedEvent Is Nothing Then
                Dim args As EventArgs = EventArgs.Empty

                For Each del As SynchronizationStartedEventHandler In Me.SynchronizationStartedEvent.GetInvocationList
                    If TypeOf del.Target Is Control Then
                        Dim targetControl As Control = CType(del.Target, Control)
                        If targetControl.IsDisposed Then
                            Continue For
                        End If
                        If targetControl.IsHandleCreated Then
                            CType(del.Target, Control).BeginInvoke(del, New Object() {Me, args})
                        Else
                            del(Me, args)
                        End If
                    Else
                        del(Me, args)
                    End If
                Next del
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

#End Region

#Region "Online ISubject Methods"

#Region "Properties"

    ''' <summary>
    ''' The collection object is never replaced: the setter below clears and refills it, so
    ''' references handed out by the getter stay valid and see the new selection.
    ''' </summary>
    Private _currentShipmentKeys As ShipmentKeyCollection = ShipmentKeyCollection.Synchronized(New ShipmentKeyCollection)
    Public Property CurrentShipmentKeys() As ShipmentKeyCollection
        Get
            Return Me._currentShipmentKeys
        End Get    ' property object accessor
        Set(ByVal Value As ShipmentKeyCollection)
            ' A null assignment is rejected; to clear the selection, assign an empty
            ' ShipmentKeyCollection.
            If Value Is Nothing Then
                Throw New System.ArgumentNullException("Value")
            End If
            Dim oldCount As Integer = _currentShipmentKeys.Count

            Me._currentShipmentKeys.Clear()
            Me._currentShipmentKeys.AddRange(Value)

            ' The event fires unless the selection was empty both before and after. Replacing 0
            ' keys with 0 raises nothing, while replacing 3 keys with 0, or 0 with 2, raises
            ' ShipmentSelectionChanged.
            If oldCount > 0 OrElse _currentShipmentKeys.Count > 0 Then
                Me.OnShipmentSelectionChanged()
            End If

        End Set    ' property object accessor
    End Property    ' CurrentShipmentKeys

    Private _currentView As DataView = Nothing
    ''' <summary>
    ''' Built by PrepareCurrentView through SetViewFilter; it stays Nothing until then, or when the
    ''' chosen table is unavailable.
    ''' </summary>
    Public ReadOnly Property CurrentView() As DataView Implements ISubject.CurrentView
        Get
            Return _currentView
        End Get    ' property object accessor
    End Property    ' CurrentView



    Private _currentViewName As String = String.Empty
    ''' <summary>
    ''' Set only by SetViewFilter and stored exactly as given.
    ''' </summary>
    Public ReadOnly Property CurrentViewName() As String
        Get
            Return Me._currentViewName
        End Get    ' property object accessor
    End Property    ' CurrentViewName

    ''' <summary>
    ''' Returns Nothing until _shipperDataset has been assigned by LoadLocalData.
    ''' </summary>
    Public ReadOnly Property Conflicts() As ShipperDataset.ShipmentConflictsDataTable
        Get
            If _shipperDataset Is Nothing Then Return Nothing
            Return _shipperDataset.ShipmentConflicts

        End Get
    End Property


    ' return reference to the in-memory dataset
    Public ReadOnly Property Data() As ShipperDataset
        Get
            Return _shipperDataset
        End Get
    End Property


    ''' <summary>
    ''' The single in-memory dataset that every method works on; LoadLocalData replaces it as a
    ''' whole, and PrepareCurrentView then builds a new view because the table no longer matches.
    ''' </summary>
    Private _shipperDataset As ShipperDataset

    Public Property IsOnline() As Boolean
        Get
            ' The online flag lives in the shared configuration rather than in this object, so any
            ' code that changes ShipperConfiguration.Instance.WorkOnline is reflected here.
            Return ShipperConfiguration.Instance.WorkOnline
        End Get    ' property object accessor
        Set(ByVal Value As Boolean)
            Try
                ' Only switching online is questioned. With no network the user must confirm;
                ' otherwise Value becomes False, and the rest of the setter proceeds as if False
                ' had been assigned.
                If Value AndAlso Not Network.IsConnected() Then
                    If MessageBox.Show("No network connection was found. Are you sure you want to automatically send/receive shipments?", "Shipper", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                        Value = False
                    End If
                End If
                ' The configuration is written only when the value changes, but the timer state
                ' and the OnlineStatusChanged event are applied on every assignment.
                If Value <> ShipperConfiguration.Instance.WorkOnline Then
                    With ShipperConfiguration.Instance()
                        .WorkOnline = Value
                        .Save()
                    End With
                End If
                ' sendReceiveTimer runs only while online; refreshTimer is switched separately by
                ' UpdateConfiguration.
                Me.sendReceiveTimer.Enabled = Value


                Me.OnOnlineStatusChanged()
            Catch ex As Exception
                Throw
            End Try
        End Set    ' property object accessor
    End Property    ' IsOnline

    ''' <summary>
    ''' The control whose thread owns the dataset: the many InvokeRequired checks marshal work onto
    ''' it, and dialogs use it as their owner. When it is Nothing, methods run on whichever thread
    ''' calls them.
    ''' </summary>
    Private m_parent As Control
    Public Property Parent() As Control
        Get

            Return m_parent

        End Get
        Set(ByVal Value As Control)

            Try
                m_parent = Value
            Catch ex As Exception
                Throw
            End Try

        End Set
    End Property

    Public Property PrintCount() As Integer
        Get
            Return ShipperConfiguration.Instance.PrintCount
        End Get
        Set(ByVal Value As Integer)
            ' Values below -1 are clamped, so -5 is stored as -1; zero and positive values are
            ' kept as given.
            If Value < -1 Then Value = -1
            ' Saving and PrintFormatChanged happen only on a real change: assigning 2 twice saves
            ' once and notifies once.
            If ShipperConfiguration.Instance.PrintCount <> Value Then
                With ShipperConfiguration.Instance()
                    .PrintCount = Value
                    .Save()
                End With

                OnPrintFormatChanged()
                Return
            End If

        End Set
    End Property

    Public Property PrintFormat() As String
        Get
            Return ShipperConfiguration.Instance.PrintFormat
        End Get
        Set(ByVal Value As String)
            ' Compared with the stored format, so assigning the same string again neither saves
            ' nor notifies.
            If ShipperConfiguration.Instance.PrintFormat <> Value Then
                With ShipperConfiguration.Instance()
                    .PrintFormat = Value
                    .Save()
                End With

                OnPrintFormatChanged()
            End If

        End Set
    End Property

    Public ReadOnly Property Shipments() As ShipperDataset.ShipmentsDataTable
        Get
            If _shipperDataset Is Nothing Then Return Nothing
            Return _shipperDataset.Shipments
        End Get
    End Property

#End Region

#Region "Public Methods"
    ''' <summary>
    ''' Moves every selected shipment of the given store to the target stage. Keys from other stores
    ''' are ignored, with store names compared case-insensitively. For the inbox stage the carrier
    ''' must exist and be active, or nothing is moved at all. Rows already at the target stage with
    ''' the same processor are left alone, and rows that have vanished are dropped from the
    ''' selection.
    ''' </summary>
    Public Sub CommandMoveSelectedToFolder(ByVal storename As String, ByVal stage As ShipmentStages, ByVal carrierGuid As String)
        ' An empty store name would match no key, so the call returns immediately.
        If storename = String.Empty Then
            Return
        End If
        Dim carrier As ICarrierInterface = Nothing
        If stage = ShipmentStages.ShipmentReady Then
            carrier = Wrapper.Carrier(carrierGuid)
            If carrier Is Nothing OrElse Not carrier.IsActive Then
                Return
            End If
        End If
        ' The keys are copied to an array because CurrentShipmentKeys is modified inside the loop.
        Dim arr() As ShipmentKey = CurrentShipmentKeys.ToArray
        Dim row As ShipperDataset.ShipmentsRow = Nothing
        For Each key As ShipmentKey In arr
            If String.Compare(key.Storename, storename, True) = 0 Then
                row = Shipments.FindByStoreShipmentIDStoreNameShipmentIsBackorder(key.StoreShipmentID, key.Storename, key.ShipmentIsBackorder)
                ' Stale keys, whose row is gone, deleted or detached, are removed from the
                ' selection instead of being moved.
                If row Is Nothing OrElse row.RowState = DataRowState.Deleted OrElse row.RowState = DataRowState.Detached Then
                    CurrentShipmentKeys.Remove(key)
                ElseIf row.StageID <> stage OrElse String.Compare(row.ShipmentProcessor, carrierGuid, True) <> 0 Then
                    ' Taking a ready row out of its inbox can revert it to pending or delete it,
                    ' which is why the row is looked up again afterwards.
                    If row.StageID = ShipmentStages.ShipmentReady Then
                        RemoveShipmentFromInbox(row)
                    End If
                    ' reget the shipment to see if it is in the grid
                    row = Shipments.FindByStoreShipmentIDStoreNameShipmentIsBackorder(key.StoreShipmentID, key.Storename, key.ShipmentIsBackorder)

                    If row Is Nothing OrElse row.RowState = DataRowState.Deleted OrElse row.RowState = DataRowState.Detached Then
                        CurrentShipmentKeys.Remove(key)
                    ElseIf row.StageID = ShipmentStages.ShipmentPending Then
                        If stage = ShipmentStages.ShipmentReady Then

                            Dim form As MethodMappingWizard = Nothing
                            Try
                                ' The wizard is seeded with the store's carrier and method text
                                ' and with the target carrier, and it returns the translation the
                                ' user chose.
                                form = New MethodMappingWizard(row.ShipmentCarrier, row.ShipmentMethod, carrier)
                                If form.ShowDialog(m_parent) = DialogResult.OK Then
                                    Dim map As ShipmentMethodTranslation = form.GetMap()

                                    ' When the user asks to keep the mapping, it is added to this
                                    ' store's translations and saved, so later shipments with the
                                    ' same carrier and method are mapped without the wizard.
                                    If form.SaveMethodMapping Then
                                        Dim store As StoreConfig = ShipperConfiguration.Instance.Stores(storename)
                                        If Not store Is Nothing Then
                                            store.ShipmentMethodTranslations.Add(map)
                                            ShipperConfiguration.Instance.Save()
                                        End If
                                    End If

                                    Try
                                        AddShipmentToInbox(map, row)
                                    Catch e As InvalidOperationException
                                        ' the shipment could not be moved to the inbox; leave it where it is
                                    End Try


                                End If
                            Finally
                                If Not form Is Nothing Then
                                    form.Dispose()
                                    form = Nothing
                                End If
                            End Try
                        ElseIf stage = ShipmentStages.ShipmentOutbox Then
                            ' Moving to the outbox opens the ship dialog; CommandShipSelected
                            ' works over the whole current selection, not only this key.
                            CommandShipSelected()
                        End If
                    End If
                End If

            End If
        Next key

    End Sub

    ''' <summary>
    ''' Ships each selected shipment through one reused SimpleShip dialog. Repeat starts unchecked,
    ''' so the first shipment always shows the dialog; if the user checks Repeat, CommandShipOne
    ''' skips the dialog for the rest and reuses its last answers. A None or Cancel result stops the
    ''' whole loop and leaves the later keys unprocessed.
    ''' </summary>
    Public Sub CommandShipSelected()
        Dim frm As SimpleShip = Nothing
        Try
            frm = New SimpleShip
            frm.Repeat.Checked = False

            Dim keys() As ShipmentKey
            ' A snapshot of the keys, because Ignore results remove keys from CurrentShipmentKeys
            ' during the loop.
            keys = CurrentShipmentKeys.ToArray

            Dim status As DialogResult
            For i As Integer = 0 To keys.Length - 1
                Try
                    status = Me.CommandShipOne(keys(i), frm)
                    ' None is returned for a row that is neither pending nor ready, so the first
                    ' such shipment in the selection ends the run, just as Cancel does.
                    If status = DialogResult.None OrElse status = DialogResult.Cancel Then
                        Exit Sub
                    ElseIf status = DialogResult.Ignore Then
                        Dim row As ShipperDataset.ShipmentsRow
                        row = Me.Shipments.FindByStoreShipmentIDStoreNameShipmentIsBackorder(keys(i).StoreShipmentID, keys(i).Storename, keys(i).ShipmentIsBackorder)
                        If row Is Nothing OrElse row.RowState = DataRowState.Detached OrElse row.RowState = DataRowState.Deleted Then
                            CurrentShipmentKeys.Remove(keys(i))
                        End If
                    End If
                    ' for every 10 iterations, allow the system to process all messages on the queue
                    If i Mod 10 = 0 Then
                        ' i Mod 10 = 0 holds for i = 0, 10, 20 and so on, so messages are also
                        ' pumped right after the first shipment.
                        Application.DoEvents()
                    End If
                Catch e As System.Data.RowNotInTableException
                    ' tables were updated, row is no longer available
                End Try
            Next i
        Catch ex As Exception
            Throw
        Finally
            If Not frm Is Nothing Then
                frm.Dispose()
                frm = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Ships a single shipment and returns the dialog result as a status code: Abort for a null key
    ''' or form, Ignore when the row is gone, None when it is neither pending nor ready, and
    ''' otherwise the SimpleShip result. Yes records the shipment locally in the outbox; OK sends it
    ''' to the store service immediately.
    ''' </summary>
    Public Function CommandShipOne(ByVal key As ShipmentKey, ByVal frm As SimpleShip) As DialogResult
        If key Is Nothing Then
            Return DialogResult.Abort
        ElseIf frm Is Nothing Then
            Return DialogResult.Abort
        End If

        Dim row As ShipperDataset.ShipmentsRow
        row = Me.Shipments.FindByStoreShipmentIDStoreNameShipmentIsBackorder(key.StoreShipmentID, key.Storename, key.ShipmentIsBackorder)
        If row Is Nothing OrElse row.RowState = DataRowState.Deleted OrElse row.RowState = DataRowState.Detached Then
            Return DialogResult.Ignore
        ElseIf row.StageID <> ShipmentStages.ShipmentPending AndAlso row.StageID <> ShipmentStages.ShipmentReady Then
            Return DialogResult.None
        End If
        ' show shipping dialog
        If Not frm.Repeat.Checked Then
            ' With Repeat checked this block is skipped, so frm.DialogResult and the form fields
            ' still hold the previous shipment's answers and are applied to this one.
            frm.StoreName = row.StoreName
            frm.SetAddressRow(row)
            frm.Visible = False
            frm.ShowDialog()
        End If
        Dim tempCursor As Cursor
        ' The cursor is saved here and restored in the Finally block, so every return path,
        ' including Ignore, resets it.
        tempCursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor
        Try
            If frm.DialogResult = DialogResult.Yes OrElse frm.DialogResult = DialogResult.OK Then
                Try
                    ' Status messages are raised directly with RaiseEvent here, so handlers run
                    ' synchronously on this thread without the control checks of
                    ' OnStatusMessageChanged.
                    RaiseEvent StatusMessageChanged(Me, New StatusMessageChangedEventArgs("Moving shipment..."))
                    ' A ready row is first pulled from its carrier inbox, which may turn it back
                    ' to pending or delete it; the row is then looked up again.
                    If row.StageID = ShipmentStages.ShipmentReady Then
                        RemoveShipmentFromInbox(row)
                    End If

                    ' reget the shipment to see if it is in the grid
                    row = Me.Shipments.FindByStoreShipmentIDStoreNameShipmentIsBackorder(key.StoreShipmentID, key.Storename, key.ShipmentIsBackorder)

                    If row Is Nothing OrElse row.RowState = DataRowState.Deleted OrElse row.RowState = DataRowState.Detached Then
                        Return DialogResult.Ignore
                    End If

                    If frm.DialogResult = DialogResult.Yes Then
                        ' Yes path: AddShipmentToOutbox marks the row as outbox and accepts it,
                        ' storing the ship date as entered.
                        AddShipmentToOutbox(row, frm.SelectedMethod.Carrier, frm.SelectedMethod.Method, frm.ShipmentTrackingNumber.Text, CDate(frm.ShipmentShipDate.Value), frm.SendCustomerEmail.Checked, frm.MarkOrderPaid.Checked)
                    ElseIf frm.DialogResult = DialogResult.OK Then
                        ' OK path: the row is copied into a throwaway dataset and sent.
                        ' SendShipments edits the copy, and this row changes only through what the
                        ' service returns and MergeStoreShipments loads.
                        Dim singleShipment As New ShipperDataset
                        Try
                            singleShipment.Shipments.LoadDataRow(row.ItemArray, True)
                            ' On this path the ship date is converted to UTC before sending,
                            ' whereas the Yes path keeps it as entered.
                            Me.SendShipments(singleShipment, frm.SelectedMethod.Carrier, frm.SelectedMethod.Method, frm.ShipmentTrackingNumber.Text, CDate(frm.ShipmentShipDate.Value).ToUniversalTime, frm.SendCustomerEmail.Checked, frm.MarkOrderPaid.Checked)
                        Finally
                            If Not singleShipment Is Nothing Then
                                singleShipment.Dispose()
                                singleShipment = Nothing
                            End If
                        End Try
                    End If
                Finally
                    RaiseEvent StatusMessageChanged(Me, New StatusMessageChangedEventArgs(String.Empty))
                End Try
            End If
            ' In a Repeat run this is the result of the last dialog shown, so a Yes or OK applies
            ' to every remaining key.
            Return frm.DialogResult
        Finally
            Cursor.Current = tempCursor
        End Try
    End Function

    ''' <summary>
    ''' Copies the given shipments and their items, item attributes and gift wraps into a new
    ''' dataset. Rows are loaded with acceptChanges True, so everything in the result is Unchanged.
    ''' Keys whose row is missing, deleted or detached are skipped, and an empty array returns an
    ''' empty dataset.
    ''' </summary>
    Public Function FindItems(ByVal keys() As ShipmentKey) As ShipperDataset
        Try
            Dim dataset As ShipperDataset = New ShipperDataset
            For Each key As ShipmentKey In keys
                Dim row As ShipperDataset.ShipmentsRow = _shipperDataset.Shipments.FindByStoreShipmentIDStoreNameShipmentIsBackorder(key.StoreShipmentID, key.Storename, key.ShipmentIsBackorder)
                If Not row Is Nothing _
                AndAlso Not row.RowState = DataRowState.Deleted _
                AndAlso Not row.RowState = DataRowState.Detached Then
                    ' LoadDataRow takes the values through ItemArray into a separate row, so
                    ' editing the result does not touch _shipperDataset.
                    dataset.Shipments.LoadDataRow(row.ItemArray, True)
                    ' add the items for this shipment
                    Dim itemrows As ShipperDataset.ItemsRow() = row.GetItemsRows
                    For Each itemrow As ShipperDataset.ItemsRow In itemrows
                        dataset.Items.LoadDataRow(itemrow.ItemArray, True)
                        ' add all attributes for this item
                        Dim attribrows As ShipperDataset.ItemAttributesRow() = itemrow.GetItemAttributesRows()
                        For Each attribrow As ShipperDataset.ItemAttributesRow In attribrows
                            dataset.ItemAttributes.LoadDataRow(attribrow.ItemArray, True)
                        Next attribrow
                        ' add all gift wraps for this item
                        Dim giftwraps As ShipperDataset.ItemGiftWrapsRow() = itemrow.GetItemGiftWrapsRows()
                        For Each giftwrap As ShipperDataset.ItemGiftWrapsRow In giftwraps
                            dataset.ItemGiftWraps.LoadDataRow(giftwrap.ItemArray, True)
                        Next giftwrap
                    Next itemrow
                End If
            Next key
            Return dataset
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function GetConflictCount() As Integer
        Try
            ' ConflictNoError is formatted as its integer value because the filter is a DataTable
            ' expression compared against the stored number.
            Dim filterstring As String = String.Format("ConflictType<>{0}", CInt(ConflictType.ConflictNoError))
            ' Select with only a filter works on current rows, so deleted conflict rows are not
            ' counted.
            Return Conflicts.Select(filterstring).Length
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function GetShipmentCount(ByVal filterString As String) As Integer
        Try
            ' The caller supplies the DataTable expression: an empty string counts every current
            ' row, and a malformed expression makes Select throw.
            Return Shipments.Select(filterString).Length
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Resolves a conflict in favour of the local copy. When the server row has an order number,
    ''' the client's shipping fields are copied onto the server conflict row and both rows are
    ''' marked conflict-free. Without an order number there is nothing to reconcile against, and
    ''' ResolveConflictFavorServer handles the row instead.
    ''' </summary>
    Public Sub ResolveConflictFavorClient(ByVal server As ShipperDataset.ShipmentConflictsRow, ByVal client As ShipperDataset.ShipmentsRow)
        Try
            ' Both rows must be live. The Finally below still raises both change events when a
            ' guard exits, so listeners can receive Nothing or a deleted row.
            If server Is Nothing OrElse server.RowState = DataRowState.Deleted OrElse server.RowState = DataRowState.Detached Then
                Exit Sub
            End If
            If client Is Nothing OrElse client.RowState = DataRowState.Deleted OrElse client.RowState = DataRowState.Detached Then
                Exit Sub
            End If
            If Not server.IsOrderNumberNull Then
                ' then just reconcile shipping info from client to server
                client.ConflictType = ConflictType.ConflictNoError
                server.ConflictType = ConflictType.ConflictNoError

                ' The server row's void flag is cleared so the reconciled row no longer reports
                ' the order as void.
                server.OrderIsVoid = False
                server.ShipmentCarrier = client.ShipmentCarrier
                server.ShipmentIsPending = client.ShipmentIsPending
                server.ShipmentIsVoid = client.ShipmentIsVoid
                server.ShipmentMethod = client.ShipmentMethod
                server.ShipmentProcessor = client.ShipmentProcessor
                server.ShipmentService = client.ShipmentService
                server.ShipmentShipDate = client.ShipmentShipDate
                server.ShipmentTrackingNumber = client.ShipmentTrackingNumber
            Else
                ' the server has no order for this shipment
                ResolveConflictFavorServer(server, client)
            End If

        Finally
            ' When ResolveConflictFavorServer ran, these events fire a second time, after its own
            ' Finally has already raised them.
            Me.OnConflictChanged(server)
            Me.OnShipmentChanged(client)
        End Try
    End Sub

    ''' <summary>
    ''' Resolves a conflict in favour of the server. The local shipment is first withdrawn from
    ''' whichever carrier box it is in. For a full refund the server's values are copied onto the
    ''' local row and accepted; for any other conflict type the local shipment is removed entirely.
    ''' </summary>
    Public Sub ResolveConflictFavorServer(ByVal server As ShipperDataset.ShipmentConflictsRow, ByVal client As ShipperDataset.ShipmentsRow)
        Dim shipkey As ShipmentKey = Nothing
        Try
            If server Is Nothing OrElse server.RowState = DataRowState.Deleted OrElse server.RowState = DataRowState.Detached Then
                Exit Sub
            End If


            If client Is Nothing OrElse client.RowState = DataRowState.Deleted OrElse client.RowState = DataRowState.Detached Then
                Exit Sub
            End If

            ' The key is captured before the removal calls, which may delete and detach client, so
            ' that the row can be found again afterwards.
            shipkey = New ShipmentKey(client)

            If Not client.IsStageIDNull Then
                If client.StageID = ShipmentStages.ShipmentReady Then
                    RemoveShipmentFromInbox(client)
                ElseIf client.StageID = ShipmentStages.ShipmentOutbox Then
                    RemoveShipmentFromOutbox(client)
                End If
            End If


            ' find the shipment again under the same key

            client = Me.Shipments.FindByStoreShipmentIDStoreNameShipmentIsBackorder(shipkey.StoreShipmentID, shipkey.Storename, shipkey.ShipmentIsBackorder)
            If client Is Nothing OrElse client.RowState = DataRowState.Deleted OrElse client.RowState = DataRowState.Detached Then
                Exit Sub
            End If

            ' Only ShipmentRefundedInFull transfers data; every other conflict type deletes the
            ' local shipment below.
            If server.ConflictType = ConflictType.ShipmentRefundedInFull Then
                ' this server data should be transferred to the client
                Dim column As DataColumn
                For Each column In client.Table.Columns
                    ' StageID, auto-increment and primary-key columns are never copied, and
                    ' neither is any column that is null on either side, so keys and the workflow
                    ' stage stay intact and nulls never replace values.
                    If column.ColumnName <> "StageID" _
                    AndAlso Not column.AutoIncrement _
                    AndAlso Array.IndexOf(client.Table.PrimaryKey, column) = -1 _
                    AndAlso Not client.IsNull(column) _
                    AndAlso Not server.IsNull(column.ColumnName) Then
                        ' Decimals are compared by value, because ToString would treat 1.5 and
                        ' 1.50 as different; other types are compared by their string form.
                        If column.DataType Is GetType(Decimal) Then
                            If CType(client.Item(column), Decimal) <> CType(server.Item(column.ColumnName), Decimal) Then
                                client.Item(column) = server.Item(column.ColumnName)
                            End If
                        Else
                            If client.Item(column).ToString() <> server.Item(column.ColumnName).ToString() Then
                                client.Item(column) = server.Item(column.ColumnName)
                            End If
                        End If
                    End If
                Next column

                ' clear out the ConflictType
                client.ConflictText = String.Empty
                client.ConflictType = ConflictType.ConflictNoError
                ' AcceptChanges makes the server values the new baseline, so a later RejectChanges
                ' cannot bring the old values back.
                client.AcceptChanges()
            Else
                ' no shipment information is currently available, just delete the shipment
                If Not client.IsStageIDNull Then
                    ' RemoveShipment also takes the shipment out of its processor's inbox and
                    ' drops its conflict and update rows.
                    RemoveShipment(client)
                End If
            End If
        Finally
            If Not server Is Nothing Then
                OnConflictChanged(server)
            End If

            If Not client Is Nothing Then
                OnShipmentChanged(client)
            End If
        End Try
    End Sub

    Private Delegate Sub SaveShipperDataDelegate()

    ''' <summary>
    ''' Saves the dataset to local storage. Off the Parent's thread the call is posted with
    ''' BeginInvoke and returns at once, so callers do not wait for the save. Listeners first commit
    ''' pending grid edits through SaveData, and any failure is shown to the user as a warning
    ''' rather than rethrown.
    ''' </summary>
    Public Sub SaveShipperData()
        If Not Me.m_parent Is Nothing AndAlso Me.m_parent.InvokeRequired Then
            Me.m_parent.BeginInvoke(New SaveShipperDataDelegate(AddressOf Me.SaveShipperData), New Object() {})
            Return
        End If

        Try
            ' ask all listeners to push the cell edits (if any) to the data view on the IList
            OnSaveData()
            SerializationHelper.Serialize(_shipperDataset, ShipperConfiguration.PrivateAppDataPath)
        Catch ex As Exception
            ' The exception message is flattened onto one line before it is placed into the
            ' warning text.
            MessageBox.Show(m_parent, "An error occurred while trying to save a local copy of your shipment data. You will still be able to process shipments, but printed forms may be missing some data such as billing address. The error being reported is '" + ex.Message.Replace(Environment.NewLine, " ") + "'.", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Public Sub SetGridFilter(ByVal filters As String)

        OnShipmentFilterChanged()
    End Sub

    Public Sub SetGridSort(ByVal sortedColumns As String)
        OnShipmentSortChanged()
    End Sub

    ''' <summary>
    ''' The view name and table choice are stored before PrepareCurrentView runs, because that
    ''' method reads _filterTable to decide which table to wrap.
    ''' </summary>
    Public Sub SetViewFilter(ByVal viewName As String, ByVal filterTable As String, ByVal filterString As String)
        Try
            _currentViewName = viewName
            _filterTable = filterTable
            PrepareCurrentView(filterString)
        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Applies a new configuration to the shared one. Carrier enable and disable transitions are
    ''' handled first, against the old settings. All settings and stores are then copied in, removed
    ''' stores lose their shipments, and the configuration is saved. Ready shipments of carriers
    ''' whose CarrierReference changed are then pushed to their inboxes again, and the timers and
    ''' online state are reset. LookupDataChanged is raised at the end, even on failure.
    ''' </summary>
    Public Sub UpdateConfiguration(ByVal newconfig As ShipperConfiguration) Implements ISubject.UpdateConfiguration
        Try
            Dim original As ShipperConfiguration = ShipperConfiguration.Instance
            ' list of carriers who need shipments updated
            Dim updateList As New ArrayList

            ' determine if a carrier was disabled and remove all of their shipments
            For Each setting As CarrierSettings In original.CarrierSettings
                ' Only carriers that appear in the old settings are visited; the new settings are
                ' looked up by the same GUID.
                Dim carrier As CarrierAccess.ICarrierInterface = CarrierAccess.Wrapper.Carrier(setting.Guid)

                ' where carriers were disabled, remove their shipments
                If setting.Enabled And Not newconfig.CarrierSettings(setting.Guid).Enabled Then
                    ' Disabling: the carrier's ready shipments are withdrawn before CleanUp; a
                    ' CarrierException is reported as a critical error and the loop moves on to
                    ' the next carrier.
                    Try
                        RemoveShipments(carrier)
                        carrier.CleanUp()
                    Catch ex As CarrierException
                        Dim msg As String = String.Format("{0} was disabled, but the error shown below occurred during clean up.{2}{2}{1}", carrier.Name, ex.Message, System.Environment.NewLine)
                        OnCriticalError(carrier.Name, msg)
                    End Try

                ' where carriers were enabled attempt to initialize them
                ElseIf Not setting.Enabled And newconfig.CarrierSettings(setting.Guid).Enabled Then
                    ' Enabling: if Initialize fails, the carrier is cleaned up and marked disabled
                    ' in newconfig before newconfig's settings are copied into the original below,
                    ' so the saved configuration keeps it disabled.
                    Try
                        carrier.Initialize()
                        ' nothing more to do
                    Catch ex As CarrierException
                        carrier.CleanUp(False)
                        newconfig.CarrierSettings(setting.Guid).Enabled = False
                        Dim msg As String = String.Format("{0} has not been enabled. Please correct the error shown below before you try again.{2}{2}{1}", carrier.Name, ex.Message, Environment.NewLine)
                        OnCriticalError(carrier.Name, msg)
                    Catch ex As Exception
                        Throw
                    End Try
                End If

                ' check if the carrier reference of this carrier was changed
                Dim originalCarrierReferenceValue As String
                ' An unset option falls back to the carrier's declared default, so moving from the
                ' default X to an explicit X counts as no change.
                If setting.Options.IndexOfKey("CarrierReference") = -1 Then
                    originalCarrierReferenceValue = carrier.ExtraFields.Item("CarrierReference").DefaultValue
                Else
                    originalCarrierReferenceValue = setting.Options.Item("CarrierReference").Value
                End If
                Dim newCarrierReferenceValue As String
                If newconfig.CarrierSettings(setting.Guid).Options.IndexOfKey("CarrierReference") = -1 Then
                    newCarrierReferenceValue = carrier.ExtraFields.Item("CarrierReference").DefaultValue
                Else
                    newCarrierReferenceValue = newconfig.CarrierSettings(setting.Guid).Options.Item("CarrierReference").Value
                End If
                If originalCarrierReferenceValue <> newCarrierReferenceValue Then
                    updateList.Add(setting.Guid)
                End If
            Next setting

            ' updated application configuration settings
            ' general options
            With original
                ' Carrier settings are replaced as a whole by the new list, after the transition
                ' checks above have read the old values.
                .CarrierSettings.Clear()
                Dim conf As CarrierSettings
                For Each conf In newconfig.CarrierSettings
                    .CarrierSettings.Add(conf)
                Next conf
            End With

            With original
                .DisplayNewDataNotification = newconfig.DisplayNewDataNotification
                .DisplayErrorsAsToast = newconfig.DisplayErrorsAsToast
                .RefreshAutomatically = newconfig.RefreshAutomatically
                .ShowInkButtons = newconfig.ShowInkButtons
                .SyncInterval = newconfig.SyncInterval
                .WorkOnline = newconfig.WorkOnline
            End With

            ' add new stores
            ' delete removed stores
            Dim config As StoreConfig
            ' Stores are matched by Name: stores present in both configurations take the new
            ' StoreConfig, and new stores are added.
            For Each config In newconfig.Stores
                If original.Stores.Contains(config.Name) Then
                    original.Stores.Item(config.Name) = config
                Else
                    original.Stores.Add(config)
                End If
            Next config

            ' ToArray takes a snapshot because stores are removed while iterating; a removed
            ' store's shipments, conflicts and updates are dropped first.
            For Each config In original.Stores.ToArray
                If Not newconfig.Stores.Contains(config.Name) Then
                    RemoveShipments(config.Name)
                    original.Stores.Remove(config)
                End If
            Next config

            ' Saved once, after every setting has been copied; the updates below read the
            ' already-updated in-memory configuration.
            original.Save()

            ' if needed update all shipments assigned to changed carriers
            If updateList.Count > 0 Then
                ' Only ready shipments whose processor GUID is in updateList are sent to their
                ' carrier again with the new options.
                For Each shipment As ShipperDataset.ShipmentsRow In Me.Shipments
                    ' find all shipments in inbox that are assigned to a carrier whose carrier reference has changed
                    If shipment.StageID = ShipmentStages.ShipmentReady AndAlso updateList.IndexOf(shipment.ShipmentProcessor) > -1 Then
                        UpdateShipment(shipment)
                    End If
                Next shipment
            End If

            ' set tmr.interval
            Me.sendReceiveTimer.Interval = original.SyncIntervalMilliseconds

            ' set online
            Me.IsOnline = original.WorkOnline

            ' set refresh automatically
            Me.refreshTimer.Enabled = original.RefreshAutomatically

        Catch ex As Exception
            Throw
        Finally
            ' Raised in the Finally block, so listeners reload lookup data even when applying the
            ' configuration failed part-way through.
            OnLookupDataChanged()
        End Try
    End Sub

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Forwards the agent's send/receive failures as ServiceError, keyed by store name.
    ''' </summary>
    Private Sub _serviceAgent_SendReceiveError(ByVal sender As Object, ByVal e As WebServicesAgentBase.SendReceiveErrorEventArgs) Handles _serviceAgent.SendReceiveError
        Try

            OnServiceError(e.StoreName, e.Message)

        Catch ex As Exception
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' Runs on a timer thread; RefreshData returns immediately when a refresh or send/receive is
    ''' already running.
    ''' </summary>
    Private Sub refreshTimer_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles refreshTimer.Elapsed

        RefreshData()

    End Sub

    Private Sub sendReceiveTimer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles sendReceiveTimer.Elapsed
        ' update interval in case it changed
        Try
            ' The interval is read again on each tick, so a changed SyncInterval takes effect
            ' without restarting the timer.
            Me.sendReceiveTimer.Interval = ShipperConfiguration.Instance.SyncIntervalMilliseconds
        Catch ex As Exception
            ' If the configuration cannot be read, the interval falls back to five minutes, which
            ' is 300000 ms.
            Me.sendReceiveTimer.Interval = Convert.ToInt32(TimeSpan.FromMinutes(5).TotalMilliseconds)
        End Try

        ' An empty store name means every configured store.
        SendReceiveShipments(String.Empty)
    End Sub


    ' moves the pending shipments of a store to the carriers' inboxes where the store is configured to do so
    Private Sub PostProcessShipments(ByVal storename As String)

        Dim count As Integer = 0
        Try
            count = 0
            ' Select returns the store's pending rows as an array up front, so rows that
            ' AddShipmentToInboxAutomatically moves to ready do not disturb the loop.
            For Each shipment As ShipperDataset.ShipmentsRow In _shipperDataset.Shipments.Select(String.Format("StoreName='{0}' AND StageID={1}", storename, CInt(ShipmentStages.ShipmentPending)))
                AddShipmentToInboxAutomatically(shipment)
                count += 1
                ' Messages are pumped after every fifth shipment (5, 10, 15 and so on) and once
                ' more after the loop.
                If count Mod 5 = 0 Then
                    Application.DoEvents()
                End If
            Next shipment
            Application.DoEvents()
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Waits for a running refresh to finish, then refreshes the given store, or all stores for an
    ''' empty name, so the send/receive starts from current carrier data. It polls
    ''' _refreshInProgress every 500 ms for up to 60 seconds, which is about 120 polls, and pumps
    ''' messages between polls when not on a pool thread. If the refresh is still running after
    ''' that, a critical error is raised and no refresh is done.
    ''' </summary>
    Private Sub PrepareSendReceive(ByVal storename As String)

        Dim TIMEOUT As TimeSpan = TimeSpan.FromSeconds(60)
        Dim refreshStartedAt As DateTime = DateTime.Now
        Dim refresh As Boolean
        SyncLock (Me.sendReceiveTimer)
            refresh = _refreshInProgress
        End SyncLock
        Do While refresh

            ' wait until the running refresh has finished or the timeout expired
            If Not System.Threading.Thread.CurrentThread.IsThreadPoolThread Then
                Application.DoEvents()
            End If
            System.Threading.Thread.Sleep(500)
            SyncLock (Me.sendReceiveTimer)
                refresh = _refreshInProgress
            End SyncLock
            If refresh Then
                Dim now As DateTime = DateTime.Now
                ' The timeout is measured from entry, so a refresh still running 61 seconds later
                ' ends the wait.
                If now.Subtract(refreshStartedAt) > TIMEOUT Then
                    Exit Do
                End If
            End If
        Loop

        ' report a refresh that is still running, otherwise refresh the data
        If refresh Then
            OnCriticalError("Send/Receive", "The local data refresh took too long to complete.")
        Else
            ' SendReceiveShipments calls this before OnSynchronizationStarted, so
            ' _sendreceiveInProgress is still False here and RefreshData is allowed to run.
            RefreshData(storename)
        End If
    End Sub

    ''' <summary>
    ''' Public delegate used to post ReceiveShipments onto the Parent's thread.
    ''' </summary>
    Public Delegate Sub ReceiveShipmentsDelegate(ByVal storenames() As String, ByVal result As ShipperDataSet)

    ''' <summary>
    ''' Merges the data received from the web service into the local dataset for each store.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ReceiveShipments(ByVal storenames() As String, ByVal result As ShipperDataset)
        ' Results that arrive after the parent control has been disposed are dropped.
        If Not Me.m_parent Is Nothing AndAlso Me.m_parent.IsDisposed Then Exit Sub
        ' The hop to the UI thread returns before the Try block, so OnSynchronizationFinished runs
        ' only in the posted call, once the merge is done.
        If Not Me.m_parent Is Nothing AndAlso Me.m_parent.InvokeRequired Then
            Me.m_parent.BeginInvoke(New ReceiveShipmentsDelegate(AddressOf Me.ReceiveShipments), New Object() {storenames, result})
            Return
        End If
        Try
            ' if there is no data present there is no action to take
            If result Is Nothing Then Exit Sub
            ' These exits are inside the Try block, so the Finally still clears the send/receive
            ' flag when there is nothing to merge.
            If Not result.HasChanges() Then Exit Sub
            If storenames Is Nothing Then Exit Sub

            Dim storename As String
            ' The order per store matters: updates remove shipments first, conflicts are replaced,
            ' received shipments are loaded, the carrier inbox and outbox are merged back in,
            ' missing fields are backfilled, and only then are pending shipments moved to inboxes
            ' automatically.
            For Each storename In storenames
                MergeStoreUpdates(storename, result.ShipmentUpdates)
                MergeStoreConflicts(storename, result.ShipmentConflicts)
                MergeStoreShipments(storename, result)
                MergeInboxShipments(storename, GetInboxShipments(storename, False))
                MergeOutboxShipments(storename, GetOutboxShipments(storename, False))
                BackfillShipments(storename)
                PostProcessShipments(storename)
            Next

        Catch ex As Exception
            Throw
        Finally
            Me.OnSynchronizationFinished()
        End Try
    End Sub

    ''' <summary>
    ''' Completion handler. If ReceiveShipments throws before reaching its own Try, for instance
    ''' from BeginInvoke, the flag is cleared here; otherwise ReceiveShipments' own Finally has
    ''' already cleared it.
    ''' </summary>
    Private Sub SendReceiveComplete(ByVal sender As Object, ByVal e As WebServicesAgentBase.SendReceiveCompleteEventArgs) Handles _serviceAgent.SendReceiveComplete
        Try
            ReceiveShipments(e.Storenames, e.Result)
        Catch ex As Exception
            OnSynchronizationFinished()
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Turns one progress report into key collections for StoreDataChanged. Shipment rows are
    ''' classed by RowState as added, deleted or modified, and conflict rows only as added or
    ''' deleted. Nothing is raised when all five collections are empty; for example, 2 added
    ''' shipments and 1 deleted conflict give a count of 3 and one event.
    ''' </summary>
    Private Sub SendReceiveProgress(ByVal sender As Object, ByVal e As WebServicesAgentBase.SendReceiveProgressEventArgs) Handles _serviceAgent.SendReceiveProgress
        Dim changedShipments As ShipmentKeyCollection
        Dim newShipments As ShipmentKeyCollection
        Dim deletedShipments As ShipmentKeyCollection
        Dim newConflicts As ShipmentKeyCollection
        Dim deletedConflicts As ShipmentKeyCollection
        Dim count As Integer
        Dim shiprow As ShipperDataset.ShipmentsRow
        Dim conflictrow As ShipperDataset.ShipmentConflictsRow
        Try
            If Not e.Updates Is Nothing Then
                newShipments = New ShipmentKeyCollection
                deletedShipments = New ShipmentKeyCollection
                changedShipments = New ShipmentKeyCollection

                For Each shiprow In e.Updates.Shipments
                    Select Case shiprow.RowState
                        Case DataRowState.Added
                            newShipments.Add(New ShipmentKey(shiprow.StoreName, shiprow.StoreShipmentID, shiprow.ShipmentIsBackorder))
                        Case DataRowState.Deleted
                            ' Deleted rows expose only their Original version; reading their
                            ' current values would throw DeletedRowInaccessibleException.
                            deletedShipments.Add(New ShipmentKey(shiprow.Item("StoreName", DataRowVersion.Original), shiprow.Item("StoreShipmentID", DataRowVersion.Original), shiprow.Item("ShipmentIsBackorder", DataRowVersion.Original)))
                        Case DataRowState.Modified
                            changedShipments.Add(New ShipmentKey(shiprow.StoreName, shiprow.StoreShipmentID, shiprow.ShipmentIsBackorder))
                    End Select
                Next shiprow

                newConflicts = New ShipmentKeyCollection
                deletedConflicts = New ShipmentKeyCollection

                For Each conflictrow In e.Updates.ShipmentConflicts
                    Select Case conflictrow.RowState
                        Case DataRowState.Added
                            newConflicts.Add(New ShipmentKey(conflictrow.StoreName, conflictrow.StoreShipmentID, conflictrow.ShipmentIsBackorder))
                        Case DataRowState.Deleted
                            deletedConflicts.Add(New ShipmentKey(conflictrow.Item("StoreName", DataRowVersion.Original), conflictrow.Item("StoreShipmentID", DataRowVersion.Original), conflictrow.Item("ShipmentIsBackorder", DataRowVersion.Original)))
                    End Select
                Next conflictrow

                count = 0
                count += newShipments.Count
                count += deletedShipments.Count
                count += changedShipments.Count
                count += newConflicts.Count
                count += deletedConflicts.Count

                If count > 0 Then
                    OnStoreDataChanged(e.StoreName, deletedShipments, newShipments, changedShipments, deletedConflicts, newConflicts)
                End If
            End If
        Catch ex As Exception
            ' eat all exceptions inside the listener.
        End Try
    End Sub

    Private Delegate Sub SendReceiveShipmentsDelegate(ByVal storename As String)


    ''' <summary>
    ''' Starts a send/receive for one store, or for all stores when the name is empty. It runs on
    ''' the Parent's thread through Invoke and returns at once when a send/receive is already
    ''' running or no store is configured. When offline with no network it asks for confirmation,
    ''' then refreshes through PrepareSendReceive, sets the progress flag and queues
    ''' StartSendReceive on the thread pool. The result comes back through SendReceiveComplete.
    ''' </summary>
    Public Sub SendReceiveShipments(ByVal storename As String)
        If Not Me.m_parent Is Nothing AndAlso Me.m_parent.IsDisposed Then Exit Sub
        If Not Me.m_parent Is Nothing AndAlso Me.m_parent.InvokeRequired Then
            ' Invoke blocks the calling thread until the Parent's thread has run this method,
            ' including any confirmation dialog.
            Me.m_parent.Invoke(New SendReceiveShipmentsDelegate(AddressOf Me.SendReceiveShipments), storename)
            Exit Sub
        End If

        ' refuse to do two refreshes simultaneously
        SyncLock (Me.sendReceiveTimer)
            ' Only this check is locked; the flag itself is set later by OnSynchronizationStarted,
            ' after PrepareSendReceive.
            If Me._sendreceiveInProgress Then
                Exit Sub
            End If
        End SyncLock

        If ShipperConfiguration.Instance.Stores.Count <= 0 Then
            Exit Sub
        End If

        ' The confirmation is asked only in offline mode, with No as the default button.
        If Not ShipperConfiguration.Instance.WorkOnline AndAlso Not Network.IsConnected() Then
            If MessageBox.Show(m_parent, "No network connection was found. Are you sure you want to send/receive shipments?", "Shipper", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            End If
        End If

        Try
            Me.PrepareSendReceive(storename)
            Me.OnSynchronizationStarted()

            ThreadPool.QueueUserWorkItem(AddressOf Me.StartSendReceive, storename)
        Catch ex As Exception
            ' If preparing or queuing fails, the flag is cleared before rethrowing, so the next
            ' tick can try again.
            OnSynchronizationFinished()
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Counter only; MergeStoreConflicts attaches this handler before its merge and detaches it
    ''' afterwards.
    ''' </summary>
    Private Sub ShipmentConflictsRowChanged(ByVal sender As Object, ByVal e As ShipperDataset.ShipmentConflictsRowChangeEvent)
        _shipmentConflictsRowChangeCount += 1
    End Sub

    Private Delegate Sub MergeInboxShipmentsDelegate(ByVal storename As String, ByVal inboxShipments As ShipperDataset.ShipmentsDataTable)

    ''' <summary>
    ''' Reconciles one store's local ready shipments with the carriers' inbox contents. Local ready
    ''' rows that are absent from the inbox are reverted and, if still ready, set back to pending.
    ''' Inbox rows unknown locally are removed from the carrier, and matching rows take the inbox's
    ''' non-null values. Off the Parent's thread BeginInvoke returns at once, so callers do not wait
    ''' for the merge.
    ''' </summary>
    Private Sub MergeInboxShipments(ByVal storename As String, ByVal inboxShipments As ShipperDataset.ShipmentsDataTable)
        If Not Me.m_parent Is Nothing AndAlso Me.m_parent.InvokeRequired Then
            Me.m_parent.BeginInvoke(New MergeInboxShipmentsDelegate(AddressOf Me.MergeInboxShipments), New Object() {storename, inboxShipments})
            Return
        End If

        Dim changed As Integer = 0
        Try
            ' if there is no data present there is no action to take
            If inboxShipments Is Nothing Then Exit Sub
            Dim local As ShipperDataset.ShipmentsRow
            Dim inboxShipment As ShipperDataset.ShipmentsRow
            For Each local In _shipperDataset.Shipments.Select(String.Format("StoreName='{0}' AND StageID={1}", storename, CInt(ShipmentStages.ShipmentReady)))
                inboxShipment = inboxShipments.FindByStoreShipmentIDStoreNameShipmentIsBackorder(local.StoreShipmentID, local.StoreName, local.ShipmentIsBackorder)
                If inboxShipment Is Nothing Then
                    changed += 1
                    ' RejectChanges restores the last accepted version; only if that version was
                    ' also ready is the stage forced to pending and accepted, so a row whose
                    ' accepted stage was pending simply reverts.
                    local.RejectChanges()
                    If local.StageID = ShipmentStages.ShipmentReady Then
                        local.StageID = ShipmentStages.ShipmentPending
                        local.AcceptChanges()
                    End If
                End If
            Next

            ' merge all other inbox shipments into the dataset
            Dim filter As String = String.Format("StoreName='{0}'", storename)

            For Each inboxShipment In inboxShipments.Select(filter)
                local = _shipperDataset.Shipments.FindByStoreShipmentIDStoreNameShipmentIsBackorder(inboxShipment.StoreShipmentID, inboxShipment.StoreName, inboxShipment.ShipmentIsBackorder)
                If local Is Nothing Then
                    ' A shipment that the carrier holds but the dataset does not know is withdrawn
                    ' from the carrier rather than added locally.
                    RemoveShipmentFromInbox(inboxShipment)
                Else
                    local.BeginEdit()
                    Dim col As DataColumn
                    For Each col In _shipperDataset.Shipments.Columns
                        ' Only columns that exist in the inbox table and are non-null there are
                        ' copied, so carrier data never blanks a local value; values are compared
                        ' by their string form.
                        If inboxShipment.Table.Columns.Contains(col.ColumnName) _
                        AndAlso Not inboxShipment.IsNull(col.ColumnName) Then
                            If local.Item(col.ColumnName).ToString <> _
                            inboxShipment.Item(col.ColumnName).ToString Then
                                local.Item(col.ColumnName) = inboxShipment.Item(col.ColumnName)
                                changed += 1
                            End If
                        End If
                    Next col
                    ' changed counts across all rows of this merge, not per row.
                    If changed > 0 Then
                        local.EndEdit()
                    Else
                        local.CancelEdit()
                    End If
                End If
            Next inboxShipment

        Catch ex As Exception
            Throw
        Finally
            If changed > 0 Then
                OnShipmentTableChanged()
            End If
        End Try
    End Sub

    Private Delegate Sub MergeOutboxShipmentsDelegate(ByVal storename As String, ByVal outboxShipments As ShipperDataset.ShipmentsDataTable)

    ''' <summary>
    ''' Applies one outbox table to every configured store; the per-store overload picks out each
    ''' store's rows by StoreName.
    ''' </summary>
    Private Sub MergeOutboxShipments(ByVal outboxShipments As ShipperDataset.ShipmentsDataTable)
        Try
            Dim config As StoreConfig
            For Each config In ShipperConfiguration.Instance.Stores
                MergeOutboxShipments(config.Name, outboxShipments)
            Next config
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Merges one store's carrier outbox rows into the dataset. Unknown shipments are added, and
    ''' known ones take the outbox's non-null values; the ship-to attention and company fields are
    ''' then repaired if the merge swapped or duplicated them.
    ''' </summary>
    Private Sub MergeOutboxShipments(ByVal storename As String, ByVal outboxShipments As ShipperDataset.ShipmentsDataTable)
        If Not Me.m_parent Is Nothing AndAlso Me.m_parent.InvokeRequired Then
            Me.m_parent.BeginInvoke(New MergeOutboxShipmentsDelegate(AddressOf Me.MergeOutboxShipments), New Object() {storename, outboxShipments})
            Return
        End If
        Dim changed As Integer = 0

        Try
            ' if there is no data present there is no action to take
            If outboxShipments Is Nothing Then Exit Sub

            ' merge the outbox shipments into the dataset
            Dim filter As String = String.Format("StoreName='{0}'", storename)
            Dim shipment As ShipperDataset.ShipmentsRow

            For Each shipment In outboxShipments.Select(filter)
                Dim local As ShipperDataset.ShipmentsRow = _shipperDataset.Shipments.FindByStoreShipmentIDStoreNameShipmentIsBackorder(shipment.StoreShipmentID, shipment.StoreName, shipment.ShipmentIsBackorder)
                ' A new shipment is loaded with acceptChanges False, which leaves it in the Added
                ' state, and it counts as a change.
                If local Is Nothing Then
                    ' add the shipment to the local dataset
                    local = CType(_shipperDataset.Shipments.LoadDataRow(shipment.ItemArray, False), ShipperDataset.ShipmentsRow)
                    changed += 1
                Else
                    local.BeginEdit()
                    Dim col As DataColumn
                    For Each col In _shipperDataset.Shipments.Columns
                        If shipment.Table.Columns.Contains(col.ColumnName) _
                        AndAlso Not shipment.IsNull(col.ColumnName) Then

                            If local.Item(col.ColumnName).ToString <> _
                            shipment.Item(col.ColumnName).ToString Then
                                local.Item(col.ColumnName) = shipment.Item(col.ColumnName)
                                changed += 1
                            End If
                        End If
                    Next col

                    ' if attention and company were swapped compared to the original version,
                    ' restore them
                    If local.HasVersion(DataRowVersion.Original) AndAlso _
                    String.Compare(local("ShipToAttention", DataRowVersion.Original).ToString, local.ShipToCompany, True) = 0 AndAlso _
                    String.Compare(local("ShipToCompany", DataRowVersion.Original).ToString, local.ShipToAttention, True) = 0 Then
                        ' For example, with original attention A and company B, and incoming
                        ' attention B and company A, the case-insensitive test matches and both
                        ' fields are put back to A and B.
                        local.ShipToAttention = local("ShipToAttention", DataRowVersion.Original).ToString
                        local.ShipToCompany = local("ShipToCompany", DataRowVersion.Original).ToString
                    End If

                    ' if attention and company are now the same, restore the field that was
                    ' overwritten from the original version
                    If local.HasVersion(DataRowVersion.Original) _
                    AndAlso String.Compare(local.ShipToCompany, local.ShipToAttention, True) = 0 Then
                        ' Example: with original attention A and company B, the merge made company
                        ' A, so both read A. Attention still equals its original, so company is
                        ' restored to B; if company had instead kept its original value, attention
                        ' would be restored.
                        If String.Compare(local.ShipToAttention, local("ShipToAttention", DataRowVersion.Original).ToString, True) = 0 Then
                            local.Item("ShipToCompany") = local("ShipToCompany", DataRowVersion.Original)
                        ElseIf String.Compare(local.ShipToCompany, local("ShipToCompany", DataRowVersion.Original).ToString, True) = 0 Then
                            local.Item("ShipToAttention") = local("ShipToAttention", DataRowVersion.Original)
                        End If
                    End If

                    If changed > 0 Then
                        local.EndEdit()
                    Else
                        local.CancelEdit()
                    End If
                End If
            Next shipment

        Catch ex As Exception
            Throw
        Finally
            If changed > 0 Then
                OnShipmentTableChanged()
            End If
        End Try
    End Sub

    Private Delegate Sub MergeStoreConflictsDelegate(ByVal storename As String, ByVal conflicts As ShipperDataset.ShipmentConflictsDataTable)

    ' No action is taken if there is no data present.
    Private Sub MergeStoreConflicts(ByVal storename As String, ByVal conflicts As ShipperDataset.ShipmentConflictsDataTable)
        If Not Me.m_parent Is Nothing AndAlso Me.m_parent.InvokeRequired Then
            Me.m_parent.BeginInvoke(New MergeStoreConflictsDelegate(AddressOf MergeStoreConflicts), New Object() {storename, conflicts})
            Return
        End If

        Try
            ' if there is no data present there is no action to take
            If conflicts Is Nothing Then
                Exit Sub
            End If


            ' The counter is reset and the handlers attached only for this merge, so row changes
            ' made elsewhere do not trigger the conflict events.
            _shipmentConflictsRowChangeCount = 0
            AddHandler Me._shipperDataset.ShipmentConflicts.ShipmentConflictsRowChanged, New ShipperDataset.ShipmentConflictsRowChangeEventHandler(AddressOf ShipmentConflictsRowChanged)
            AddHandler Me._shipperDataset.ShipmentConflicts.ShipmentConflictsRowDeleted, New ShipperDataset.ShipmentConflictsRowChangeEventHandler(AddressOf ShipmentConflictsRowChanged)


            Dim filter As String = String.Format("StoreName='{0}'", storename)
            Dim stale As DataRow
            ' clear shipmentconflict table
            For Each stale In _shipperDataset.ShipmentConflicts.Select(filter)
                ' Each Delete fires RowDeleted, which the counter sees, so removing stale
                ' conflicts is enough on its own to raise the events.
                stale.Delete()
            Next stale

            ' clear the conflict status of the shipments
            Dim shipsfromdb As ShipperDataset.ShipmentsRow
            ' Only shipments whose ConflictType is set to something other than ConflictNoError are
            ' reset, and each one is accepted so the reset is not left as a pending change.
            For Each shipsfromdb In _shipperDataset.Shipments.Select(String.Format(filter & " AND ConflictType IS NOT NULL AND ConflictType<>{0}", CInt(ConflictType.ConflictNoError)))
                shipsfromdb.ConflictType = ConflictType.ConflictNoError
                shipsfromdb.ConflictText = String.Empty
                shipsfromdb.AcceptChanges()
            Next shipsfromdb

            ' now add the received conflicts for this store
            _shipperDataset.Merge(conflicts, False, MissingSchemaAction.Ignore)

            ' clear the received conflicts so they are not merged again
            conflicts.Clear()

        Catch ex As Exception
            Throw
        Finally
            ' RemoveHandler with a new delegate works because Visual Basic matches delegates by
            ' target and method, so the handlers added above are detached.
            RemoveHandler Me._shipperDataset.ShipmentConflicts.ShipmentConflictsRowChanged, New ShipperDataset.ShipmentConflictsRowChangeEventHandler(AddressOf ShipmentConflictsRowChanged)
            RemoveHandler Me._shipperDataset.ShipmentConflicts.ShipmentConflictsRowDeleted, New ShipperDataset.ShipmentConflictsRowChangeEventHandler(AddressOf ShipmentConflictsRowChanged)

            ' The conflict and shipment table events are raised together, and only when the
            ' counter saw at least one row event.
            If Me._shipmentConflictsRowChangeCount > 0 Then
                OnConflictTableChanged()
                OnShipmentTableChanged()
            End If

        End Try
    End Sub

    Private Delegate Sub MergeStoreShipmentsDelegate(ByVal storename As String, ByVal data As ShipperDataset)

    ''' <summary>
    ''' Applies a store's received changes to the dataset. Deletions come first, children before
    ''' parents: gift wraps, attributes, items, then shipments, each found through the Original
    ''' values of the received deleted row and removed for good. Current received shipments are then
    ''' loaded with their items, attributes and gift wraps. Accepting each received deleted row also
    ''' removes it from the received dataset.
    ''' </summary>
    Private Sub MergeStoreShipments(ByVal storename As String, ByVal data As ShipperDataset)
        If Not Me.m_parent Is Nothing AndAlso Me.m_parent.InvokeRequired Then
            Me.m_parent.BeginInvoke(New MergeStoreShipmentsDelegate(AddressOf Me.MergeStoreShipments), New Object() {storename, data})
            Return
        End If
        Dim changed As Integer
        Try
            changed = 0

            ' if there is no data present there is no action to take
            If data Is Nothing Then Exit Sub

            Dim shipment As ShipperDataset.ShipmentsRow
            Dim item As ShipperDataset.ItemsRow
            Dim attrib As ShipperDataset.ItemAttributesRow
            Dim giftwrap As ShipperDataset.ItemGiftWrapsRow

            Dim filter As String = String.Format("StoreName='{0}'", storename)

            'deleted giftwraps
            Dim gwtodelete As ShipperDataset.ItemGiftWrapsRow
            ' DataViewRowState.Deleted selects only the rows the service marked as deleted; their
            ' Original values identify the local row to drop.
            For Each gwtodelete In data.ItemGiftWraps.Select(filter, Nothing, DataViewRowState.Deleted)
                Dim gws As DataRow() = _shipperDataset.ItemGiftWraps.Select(String.Format("StoreName='{0}' AND GiftWrapID={1}", gwtodelete("StoreName", DataRowVersion.Original), gwtodelete("GiftWrapID", DataRowVersion.Original)))
                For Each sgw As DataRow In gws
                    ' Delete followed by AcceptChanges removes the row from the table outright
                    ' instead of leaving a pending deletion.
                    sgw.Delete()
                    sgw.AcceptChanges()
                    changed += 1
                Next sgw
                gwtodelete.AcceptChanges()
            Next gwtodelete


            ' deleted attributes
            Dim attrtodelete As ShipperDataset.ItemAttributesRow
            For Each attrtodelete In data.ItemAttributes.Select(filter, Nothing, DataViewRowState.Deleted)
                Dim attrs As DataRow() = _shipperDataset.ItemAttributes.Select(String.Format("StoreName='{0}' AND AttributeID={1}", attrtodelete("StoreName", DataRowVersion.Original), attrtodelete("AttributeID", DataRowVersion.Original)))
                For Each sattr As DataRow In attrs
                    sattr.Delete()
                    sattr.AcceptChanges()
                    changed += 1
                Next sattr
                attrtodelete.AcceptChanges()
            Next attrtodelete


            ' deleted items
            Dim itemtodelete As ShipperDataset.ItemsRow
            For Each itemtodelete In data.Items.Select(filter, Nothing, DataViewRowState.Deleted)
                Dim items As DataRow() = _shipperDataset.Items.Select(String.Format("StoreName='{0}' AND ItemID={1}", itemtodelete("StoreName", DataRowVersion.Original), itemtodelete("ItemID", DataRowVersion.Original)))
                For Each sitem As DataRow In items
                    sitem.Delete()
                    sitem.AcceptChanges()
                    changed += 1
                Next sitem
                itemtodelete.AcceptChanges()
            Next itemtodelete


            ' deleted shipments
            Dim shiptodelete As ShipperDataset.ShipmentsRow
            For Each shiptodelete In data.Shipments.Select(filter, String.Empty, DataViewRowState.Deleted)
                ' find the local version of the shipment
                Dim shipkey As New ShipmentKey(shiptodelete("StoreName", DataRowVersion.Original), shiptodelete("StoreShipmentID", DataRowVersion.Original), shiptodelete("ShipmentIsBackorder", DataRowVersion.Original))
                Dim shipment2delete As ShipperDataset.ShipmentsRow
                For Each shipment2delete In _shipperDataset.Shipments.Select(shipkey.ToString)
                    shipment2delete.Delete()
                    ' The child tables are accepted straight after the parent Delete so that child
                    ' rows left in the Deleted state are removed too; the parent is accepted only
                    ' if it really is in the Deleted state.
                    _shipperDataset.ItemAttributes.AcceptChanges()
                    _shipperDataset.ItemGiftWraps.AcceptChanges()
                    _shipperDataset.Items.AcceptChanges()
                    If shipment2delete.RowState = DataRowState.Deleted Then
                        shipment2delete.AcceptChanges()
                    End If
                    changed += 1
                Next shipment2delete
                shiptodelete.AcceptChanges()
            Next shiptodelete


            ' An empty sort keeps Select's default order, and CurrentRows takes the added,
            ' modified and unchanged received rows.
            For Each shipment In data.Shipments.Select(filter, String.Empty, DataViewRowState.CurrentRows)

                ' A constraint failure skips the rest of that shipment's loading but not the other
                ' shipments; rows already loaded for it stay in place.
                Try

                    ' add the current version of the shipment to the dataset
                    ShipperDatasetLibrary.LoadDataRow(_shipperDataset.Shipments, shipment, True)
                    ' Each loaded shipment counts as a change, even when its values matched.
                    changed += 1

                    For Each item In shipment.GetItemsRows()

                        ' add the associated items to the dataset
                        ShipperDatasetLibrary.LoadDataRow(_shipperDataset.Items, item, True)

                        For Each attrib In item.GetItemAttributesRows()
                            ' for each item, add the appropriate attributes
                            ShipperDatasetLibrary.LoadDataRow(_shipperDataset.ItemAttributes, attrib, True)

                        Next attrib

                        For Each giftwrap In item.GetItemGiftWrapsRows()
                            ' add appropriate giftwraps
                            ShipperDatasetLibrary.LoadDataRow(_shipperDataset.ItemGiftWraps, giftwrap, True)

                        Next giftwrap
                    Next item
                Catch e1 As InvalidConstraintException
                    ' new row violates a relation partner
                Catch e2 As ConstraintException
                    ' new row violates a restrict constraint with unique index
                End Try
            Next shipment


        Catch ex As Exception
            Throw
        Finally
            If changed > 0 Then
                OnShipmentTableChanged()
            End If
        End Try
    End Sub

    Private Delegate Sub MergeStoreUpdatesDelegate(ByVal storename As String, ByVal updates As ShipperDataset.ShipmentUpdatesDataTable)

    ' Removes the updated shipments of a store from the carriers' inboxes and from the local dataset.
    Private Sub MergeStoreUpdates(ByVal storename As String, ByVal updates As ShipperDataset.ShipmentUpdatesDataTable)
        If Not Me.m_parent Is Nothing AndAlso Me.m_parent.InvokeRequired Then
            Me.m_parent.BeginInvoke(New MergeStoreUpdatesDelegate(AddressOf Me.MergeStoreUpdates), New Object() {storename, updates})
            Return
        End If
        Dim changed As Integer = 0
        Try
            ' if there is no data present there is no action to take
            If updates Is Nothing Then
                Exit Sub
            End If

            Dim filter As String = String.Format("StoreName='{0}'", storename)
            Dim update As ShipperDataset.ShipmentUpdatesRow
            For Each update In updates.Select(filter)
                Dim carrier As CarrierAccess.ICarrierInterface
                ' Every active carrier is asked to drop the shipment, because the update row does
                ' not say which carrier holds it.
                For Each carrier In CarrierAccess.Wrapper.FindCarriers
                    If carrier.IsActive Then carrier.RemoveShipmentFromInbox(update)
                Next carrier

                ' The local copy is deleted and accepted, together with its accepted child tables,
                ' so it leaves the dataset entirely.
                Dim local As ShipperDataset.ShipmentsRow = _shipperDataset.Shipments.FindByStoreShipmentIDStoreNameShipmentIsBackorder(update.StoreShipmentID, update.StoreName, update.ShipmentIsBackorder)
                If Not local Is Nothing Then
                    changed += 1
                    local.Delete()
                    _shipperDataset.ItemAttributes.AcceptChanges()
                    _shipperDataset.ItemGiftWraps.AcceptChanges()
                    _shipperDataset.Items.AcceptChanges()
                    If local.RowState = DataRowState.Deleted Then
                        local.AcceptChanges()
                    End If
                End If

                ' remove the update from the dataset
                update.Delete()
            Next update

        Catch ex As Exception
            Throw
        Finally
            If changed > 0 Then
                OnShipmentTableChanged()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Removes everything that belongs to a store: its shipments in every active carrier, then its
    ''' conflict and update rows, then its shipments with their child rows.
    ''' </summary>
    Private Sub RemoveShipments(ByVal storename As String)
        If Not Me.m_parent Is Nothing AndAlso Me.m_parent.InvokeRequired Then
            Me.m_parent.BeginInvoke(New RemoveShipmentsDelegate(AddressOf Me.RemoveShipments), New Object() {storename})
            Return
        End If
        Try
            Dim carrier As CarrierAccess.ICarrierInterface
            For Each carrier In CarrierAccess.Wrapper.FindCarriers
                If carrier.IsActive Then carrier.RemoveShipments(storename)
            Next carrier

            Dim filter As String = String.Format("Storename='{0}'", storename)

            For Each row As DataRow In _shipperDataset.ShipmentConflicts.Select(filter)
                ' order matters here because there is an update trigger on dataset.
                _shipperDataset.ShipmentConflicts.RemoveShipmentConflictsRow(CType(row, ShipperDataset.ShipmentConflictsRow))
            Next row

            For Each row As DataRow In _shipperDataset.ShipmentUpdates.Select(filter)
                ' order matters here because there is an update trigger on dataset.
                _shipperDataset.ShipmentUpdates.RemoveShipmentUpdatesRow(CType(row, ShipperDataset.ShipmentUpdatesRow))
            Next row


            For Each row As DataRow In _shipperDataset.Shipments.Select(filter)
                row.Delete()
                _shipperDataset.ItemAttributes.AcceptChanges()
                _shipperDataset.ItemGiftWraps.AcceptChanges()
                _shipperDataset.Items.AcceptChanges()

                If row.RowState = DataRowState.Deleted Then
                    ' need to accept so that underlying tables accepted changes also will propagate
                    row.AcceptChanges()
                End If
            Next row
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Delegate Sub RemoveShipmentsDelegate(ByVal storename As String)

    Private Delegate Sub RemoveCarrierShipmentsDelegate(ByVal carrier As ICarrierInterface)

    ''' <summary>
    ''' Withdraws from the carrier's inbox every ready shipment that this carrier processes;
    ''' UpdateConfiguration uses it when a carrier is disabled.
    ''' </summary>
    Private Sub RemoveShipments(ByVal carrier As ICarrierInterface)
        If Not Me.m_parent Is Nothing AndAlso Me.m_parent.InvokeRequired Then
            Me.m_parent.BeginInvoke(New RemoveCarrierShipmentsDelegate(AddressOf Me.RemoveShipments), New Object() {carrier})
            Return
        End If
        ' The GUID is placed into the filter as text, matching the ShipmentProcessor value that
        ' AddShipmentToInbox stores.
        Dim filter As String = String.Format("StageID = {0} AND ShipmentProcessor = '{1}'", CInt(ShipmentStages.ShipmentReady), carrier.Guid)
        Dim shipment As ShipperDataset.ShipmentsRow
        For Each shipment In Me.Shipments.Select(filter)
            RemoveShipmentFromInbox(shipment)
        Next shipment
    End Sub

    ''' <summary>
    ''' Forwards a carrier's own error event as CarrierError.
    ''' </summary>
    Private Sub carrier_CarrierError(ByVal sender As Object, ByVal e As ErrorEventArgs)
        OnCarrierError(e.Source, e.Message)
    End Sub

    ''' <summary>
    ''' Interactive move of a pending shipment to a carrier inbox. The store's saved translation for
    ''' the shipment's carrier and method is used when its carrier exists and is enabled. Failing
    ''' that, the store's default carrier and service are used when MoveAllMethods is set and both
    ''' are filled in; otherwise the user picks a mapping in the wizard, which may also be saved for
    ''' the store.
    ''' </summary>
    Public Sub AddShipmentToInbox(ByVal shipment As ShipperDataset.ShipmentsRow)
        If shipment Is Nothing Then
            Throw New ArgumentNullException("shipment")
        End If
        Dim config As StoreConfig = ShipperConfiguration.Instance.Stores(shipment.StoreName)
        Dim carrier As ICarrierInterface


        ' A null carrier or method is looked up as an empty string.
        Dim name As String = String.Empty
        If Not shipment.IsShipmentCarrierNull Then
            name = shipment.ShipmentCarrier
        End If
        Dim method As String = String.Empty
        If Not shipment.IsShipmentMethodNull Then
            method = shipment.ShipmentMethod
        End If
        Dim mapping As ShipmentMethodTranslation = config.ShipmentMethodTranslations.Find(name, method)
        If Not mapping Is Nothing Then
            carrier = Wrapper.Carrier(mapping.Carrier)
            If Not carrier Is Nothing Then
                Dim setting As CarrierSettings = ShipperConfiguration.Instance.CarrierSettings(carrier.Guid)
                ' A translation that points to a disabled or unknown carrier is discarded, so the
                ' fallbacks below apply.
                If Not setting.Enabled Then
                    mapping = Nothing
                End If
            Else
                mapping = Nothing
            End If
        End If

        If mapping Is Nothing Then
            If config.AutoProcessShipments.MoveAllMethods AndAlso config.AutoProcessShipments.DefaultCarrierGuid <> String.Empty AndAlso config.AutoProcessShipments.DefaultServiceCode <> String.Empty Then
                mapping = New ShipmentMethodTranslation(shipment.ShipmentCarrier, shipment.ShipmentMethod, config.AutoProcessShipments.DefaultCarrierGuid, config.AutoProcessShipments.DefaultServiceCode)
                carrier = Wrapper.Carrier(mapping.Carrier)
                If Not carrier Is Nothing Then
                    Dim setting As CarrierSettings = ShipperConfiguration.Instance.CarrierSettings(carrier.Guid)
                    ' If the default carrier is missing or disabled, nothing happens and no wizard
                    ' is shown.
                    If setting.Enabled Then
                        Me.AddShipmentToInbox(mapping, shipment)
                    End If
                End If
            Else
                ' No carrier is preselected in the wizard here, unlike in
                ' CommandMoveSelectedToFolder.
                Dim form As MethodMappingWizard = New MethodMappingWizard(shipment.ShipmentCarrier, shipment.ShipmentMethod, Nothing)
                Try
                    If form.ShowDialog(m_parent) = DialogResult.OK Then
                        mapping = form.GetMap()

                        If form.SaveMethodMapping = True Then
                            config.ShipmentMethodTranslations.Add(mapping)
                            ShipperConfiguration.Instance.Save()
                        End If

                        Me.AddShipmentToInbox(mapping, shipment)
                    End If
                Finally
                    form.Dispose()
                End Try
            End If
        Else
            Me.AddShipmentToInbox(mapping, shipment)
        End If
    End Sub

    Private Delegate Sub AddShipmentToInboxDelegate(ByVal mapping As ShipmentMethodTranslation, ByVal shipment As ShipperDataset.ShipmentsRow)

    ''' <summary>
    ''' Performs the move to ready: sets the stage, processor and service, applies store defaults
    ''' for residential, insurance, weight and notification, builds the memo, rounds the value up
    ''' and passes the carrier's option values. The row must be pending. A carrier failure reverts
    ''' the row and is reported as CarrierError; other failures revert the row and rethrow.
    ''' </summary>
    Private Sub AddShipmentToInbox(ByVal mapping As ShipmentMethodTranslation, ByVal shipment As ShipperDataset.ShipmentsRow)
        If Not Me.m_parent Is Nothing AndAlso Me.m_parent.InvokeRequired Then
            Me.m_parent.BeginInvoke(New AddShipmentToInboxDelegate(AddressOf Me.AddShipmentToInbox), New Object() {mapping, shipment})
            Return
        End If
        If mapping Is Nothing Then
            Throw New ArgumentNullException("mappng")
        End If

        If shipment Is Nothing Then
            Throw New ArgumentNullException("shipment")
        End If

        If shipment.IsStageIDNull Then
            Throw New InvalidOperationException("shipment.StageID cannot be null.")
        End If
        ' Any other stage throws; CommandMoveSelectedToFolder relies on this to leave such rows
        ' where they are.
        If shipment.StageID <> ShipmentStages.ShipmentPending Then
            Throw New InvalidOperationException(String.Format("shipment.StageID must be ShipmentPending (found StageID={0}).", shipment.StageID))
        End If

        Try
            ' The edit is always ended in the Finally block, and ShipmentChanged is raised only if
            ' the row ends up changed.
            shipment.BeginEdit()
            Dim storeconfig As StoreConfig = ShipperConfiguration.Instance.Stores(shipment.StoreName)
            Dim carrier As ICarrierInterface = Wrapper.Carrier(mapping.Carrier)
            Dim setting As CarrierSettings = ShipperConfiguration.Instance.CarrierSettings(carrier.Guid)

            ' set ShipmentProcessor and service for current mapping
            shipment.StageID = ShipmentStages.ShipmentReady
            shipment.ShipmentProcessor = carrier.Guid

            ' An empty service in the translation means the store's own method name is used as the
            ' service.
            If mapping.Service = String.Empty Then
                shipment.ShipmentService = shipment.ShipmentMethod
            Else
                If Not carrier.Services()(mapping.Service) Is Nothing Then
                    shipment.ShipmentService = carrier.Services()(mapping.Service).Name
                End If
                shipment.ShipmentService = mapping.Service
            End If
            shipment.ShipToIsResidential = storeconfig.DefaultResidentialFlag
            shipment.ShipmentIsInsured = storeconfig.AutoProcessShipments.InsureShipment
            If setting.ScaleInUse Then
                ' if scale in use shipment weight is recorded separately, not from previous data
                shipment.ShipmentWeight = 0
            End If

            shipment.ShipNotificationIsRequested = storeconfig.AutoProcessShipments.NotifyRecipient
            ' Notification needs an address: a null or empty ShipToEmail turns it off even when
            ' the store asks for it.
            If shipment.IsShipToEmailNull OrElse shipment.ShipToEmail = String.Empty Then
                shipment.ShipNotificationIsRequested = False
            End If

            ' The contact name falls back to the company when attention is null or empty.
            If shipment.IsShipToAttentionNull OrElse shipment.ShipToAttention = String.Empty Then
                shipment.ShipNotificationContactName = shipment.ShipToCompany
            Else
                shipment.ShipNotificationContactName = shipment.ShipToAttention
            End If

            ' build the notification memo
            shipment.ShipNotificationMemo = Me.GetMemoText(storeconfig, shipment)

            shipment.ShipNotificationStore = storeconfig.StoreName
            shipment.ShipNotificationSupportEmail = storeconfig.StoreEmail


            If Not shipment.IsShipmentValueNull() Then
                ' Rounded up to a whole unit: 12.01 becomes 13, and 12.00 stays 12.
                shipment.ShipmentValue = Math.Ceiling(shipment.ShipmentValue)
            End If


            Dim options As New System.Collections.Specialized.NameValueCollection
            Dim field As ExtraField
            ' Every extra field the carrier declares is passed; a field without a stored option
            ' gets an empty string, not the field's default.
            For Each field In carrier.ExtraFields
                If setting.Options.ContainsKey(field.Name) Then
                    options.Add(field.Name, setting.Options(field.Name).Value)
                Else
                    options.Add(field.Name, String.Empty)
                End If
            Next field
            carrier.UpdateShipmentInInbox(shipment, options)
        Catch ex As CarrierException
            ' restore shipment to original state
            shipment.RejectChanges()
            ' Reported but not rethrown, so callers carry on with the row reverted.
            OnCarrierError(ex.CarrierGuid, ex.Message)
        Catch ex As Exception
            ' restore shipment to original state
            shipment.RejectChanges()
            Throw
        Finally
            If Not shipment Is Nothing Then
                ' end the edit
                shipment.EndEdit()
                ' there is no reason to take action on this shipment row unless something is changed
                If shipment.RowState <> DataRowState.Unchanged Then
                    Me.OnShipmentChanged(shipment)
                End If
            End If

        End Try
    End Sub


    ''' <summary>
    ''' Non-interactive variant, used after a receive. It moves a pending shipment only when the
    ''' store's AutoProcessShipments flags allow that case, a translation or complete default
    ''' mapping exists, and the carrier is enabled. Any failed condition returns silently, and no
    ''' dialog is ever opened.
    ''' </summary>
    Public Sub AddShipmentToInboxAutomatically(ByVal shipment As ShipperDataset.ShipmentsRow)
        If shipment.RowState = DataRowState.Deleted Then
            Return
        ElseIf shipment.RowState = DataRowState.Detached Then
            Return
        End If
        If shipment.StageID <> ShipmentStages.ShipmentPending Then
            Return
        End If
        Dim config As StoreConfig = ShipperConfiguration.Instance.Stores(shipment.StoreName)
        If config Is Nothing Then
            Return
        End If
        Dim move As Boolean = False

        ' Decision table: when ShipmentIsPending is False nothing moves. Otherwise a pending
        ' payment uses MovePendingBackorders or MovePendingOrders, and a paid order uses
        ' MovePaidBackorders or MovePaidOrders, chosen by ShipmentIsBackorder. For example, a paid
        ' backorder moves only if MovePaidBackorders is set.
        If shipment.ShipmentIsPending Then
            If shipment.PaymentIsPending Then
                If shipment.ShipmentIsBackorder Then
                    If config.AutoProcessShipments.MovePendingBackorders Then
                        move = True
                    End If
                Else
                    If config.AutoProcessShipments.MovePendingOrders Then
                        move = True
                    End If
                End If
            ElseIf shipment.ShipmentIsBackorder Then
                If config.AutoProcessShipments.MovePaidBackorders Then
                    move = True
                End If
            ElseIf config.AutoProcessShipments.MovePaidOrders Then
                move = True
            End If
        End If
        If Not move Then Return

        Dim mapping As ShipmentMethodTranslation = config.ShipmentMethodTranslations.Find(shipment.ShipmentCarrier, shipment.ShipmentMethod)
        If mapping Is Nothing Then
            If config.AutoProcessShipments.MoveAllMethods AndAlso config.AutoProcessShipments.DefaultCarrierGuid <> String.Empty AndAlso config.AutoProcessShipments.DefaultServiceCode <> String.Empty Then
                mapping = New ShipmentMethodTranslation(shipment.ShipmentCarrier, shipment.ShipmentMethod, config.AutoProcessShipments.DefaultCarrierGuid, config.AutoProcessShipments.DefaultServiceCode)
            Else
                Return
            End If
        End If
        Dim carrier As ICarrierInterface = Wrapper.Carrier(mapping.Carrier)
        If carrier Is Nothing Then
            Return
        End If
        Dim setting As CarrierSettings = ShipperConfiguration.Instance.CarrierSettings(carrier.Guid)
        If Not setting.Enabled Then
            Return
        End If
        Me.AddShipmentToInbox(mapping, shipment)
    End Sub

    Private Delegate Function AddShipmentToOutboxDelegate(ByVal shipment As ShipperDataset.ShipmentsRow, ByVal shipmentCarrier As String, ByVal shipmentMethod As String, ByVal shipmentTrackingNumber As String, ByVal shipmentDate As Date, ByVal sendCustomerEmail As Boolean, ByVal markOrderPaid As Boolean) As Integer

    ''' <summary>
    ''' Marks a shipment as shipped locally: stage outbox, the given carrier, method, tracking
    ''' number and date, processor and service cleared, the optional paid and notification flags,
    ''' then accepted. Returns 1 on success. Off the Parent's thread it runs synchronously through
    ''' Invoke and returns that result.
    ''' </summary>
    Public Function AddShipmentToOutbox(ByVal shipment As ShipperDataset.ShipmentsRow, _
                                        ByVal shipmentCarrier As String, _
                                        ByVal shipmentMethod As String, _
                                        ByVal shipmentTrackingNumber As String, _
                                        ByVal shipmentDate As Date, _
                                        ByVal sendCustomerEmail As Boolean, _
                                        ByVal markOrderPaid As Boolean _
                                        ) As Integer

        If Not Me.m_parent Is Nothing AndAlso Me.m_parent.InvokeRequired Then
            Try
                Return CInt(Me.m_parent.Invoke(New AddShipmentToOutboxDelegate(AddressOf Me.AddShipmentToOutbox), New Object() {shipment, shipmentCarrier, shipmentMethod, shipmentTrackingNumber, shipmentDate, sendCustomerEmail, markOrderPaid}))
            Catch ex As Exception
                Throw
            End Try
        End If
        ' Count the changes that are made during the transaction
        Dim count As Integer = 0

        If shipment.RowState = DataRowState.Deleted Then
            Throw New InvalidOperationException("shipment is deleted. Can not add a deleted shipment to the outbox.")
        ElseIf shipment.RowState = DataRowState.Detached Then
            Throw New InvalidOperationException("shipment is detached. Can not add a detached shipment to the outbox.")
        End If

        Try
            shipment.StageID = ShipmentStages.ShipmentOutbox ' 4: outbox
            shipment.ShipmentCarrier = shipmentCarrier
            shipment.ShipmentMethod = shipmentMethod
            shipment.ShipmentProcessor = String.Empty
            shipment.ShipmentService = String.Empty
            shipment.ShipmentTrackingNumber = shipmentTrackingNumber
            shipment.ShipmentShipDate = shipmentDate
            ' When these flags are False, the existing payment and notification values are left as
            ' they are; they are never set back.
            If markOrderPaid Then
                shipment.PaymentIsPending = False
            End If
            If sendCustomerEmail Then
                shipment.ShipNotificationIsRequested = True
            End If
            ' AcceptChanges makes the outbox state the baseline, so a later RejectChanges will not
            ' move the row back.
            shipment.AcceptChanges()
            count = 1
        Catch ex As Exception
            ' clear out the changes
            shipment.RejectChanges()
            ' On failure the row is reverted and count is reset, so no ShipmentChanged is raised.
            count = 0
            Throw
        Finally
            If count > 0 Then
                OnShipmentChanged(shipment)
            End If
        End Try
    End Function


    ''' <summary>
    ''' Collects every configured store's inbox shipments into one table.
    ''' </summary>
    Private Function GetInboxShipments(ByVal fill As Boolean) As ShipperDataset.ShipmentsDataTable
        Try
            Dim ds As New ShipperDataset
            Dim shiptable As ShipperDataset.ShipmentsDataTable
            Dim config As StoreConfig
            For Each config In ShipperConfiguration.Instance.Stores
                shiptable = Me.GetInboxShipments(config.Name, fill)
                If Not shiptable Is Nothing Then
                    ds.Merge(shiptable, True, MissingSchemaAction.Ignore)
                End If
            Next config
            Return ds.Shipments

        Catch ex As Exception
            Throw
        End Try
    End Function

    Private Delegate Sub BackfillShipmentsDelegate(ByVal storename As String)


    ''' <summary>
    ''' Queries each active carrier for the store's inbox and merges the results into a new dataset.
    ''' A carrier that throws CarrierException is reported and skipped, so the result may cover only
    ''' some carriers. When fill is True, each carrier table is backfilled before the merge.
    ''' </summary>
    Private Function GetInboxShipments(ByVal storename As String, ByVal fill As Boolean) As ShipperDataset.ShipmentsDataTable
        If storename = String.Empty Then
            Throw New ArgumentNullException("storename")
        End If
        Dim ds As New ShipperDataset
        Dim carrier As ICarrierInterface
        Dim shiptable As ShipperDataset.ShipmentsDataTable
        For Each carrier In Wrapper.FindCarriers
            If carrier.IsActive Then
                Try
                    shiptable = carrier.GetInboxShipments(storename)
                    If fill Then BackfillShipments(shiptable)
                    ds.Merge(shiptable)
                Catch ex As CarrierException
                    OnCarrierError(ex.CarrierGuid, ex.Message)
                Catch ex As Exception
                    Throw
                End Try
            End If
        Next carrier
        Return ds.Shipments

    End Function

    ''' <summary>
    ''' Collects every configured store's outbox shipments; each per-store table is disposed once it
    ''' has been merged.
    ''' </summary>
    Private Function GetOutboxShipments(ByVal fill As Boolean) As ShipperDataset.ShipmentsDataTable
        Try
            Dim ds As New ShipperDataset
            Dim shiptable As ShipperDataset.ShipmentsDataTable
            Dim config As StoreConfig
            For Each config In ShipperConfiguration.Instance.Stores
                Try
                    shiptable = Me.GetOutboxShipments(config.Name, fill)
                    If Not shiptable Is Nothing Then
                        ds.Merge(shiptable, True, MissingSchemaAction.Ignore)
                    End If
                Finally
                    If Not shiptable Is Nothing Then
                        shiptable.Dispose()
                    End If
                End Try
            Next config
            Return ds.Shipments
        Catch ex As Exception
            Throw
        End Try
    End Function

    ' Returns the outbox shipments of all active carriers for a store and removes them from the carriers.
    Private Function GetOutboxShipments(ByVal storename As String, ByVal fill As Boolean) As ShipperDataset.ShipmentsDataTable
        If storename = String.Empty Then
            Throw New ArgumentNullException("storename")
        End If
        Dim ds As New ShipperDataset
        Dim carrier As ICarrierInterface
        Dim shiptable As ShipperDataset.ShipmentsDataTable = Nothing
        For Each carrier In Wrapper.FindCarriers
            If carrier.IsActive Then
                Try
                    ' Reading the outbox is destructive. Each returned shipment is removed from
                    ' the carrier's inbox and outbox below, so the table is merged into the result
                    ' before the removal starts.
                    shiptable = carrier.GetOutboxShipments(storename)
                    If fill Then BackfillShipments(shiptable)
                    ds.Merge(shiptable)
                    ' remove the received shipments from the carrier's inbox and outbox
                    Try
                        ' BeginUpdate and EndUpdate bracket the per-row removals, and EndUpdate
                        ' runs in the Finally even if a removal throws.
                        carrier.BeginUpdate()
                        For Each shipment As ShipperDataset.ShipmentsRow In shiptable
                            carrier.RemoveShipmentFromInbox(shipment)
                            carrier.RemoveShipmentFromOutbox(shipment)
                        Next shipment
                    Finally
                        carrier.EndUpdate()
                    End Try
                Catch ex As CarrierException
                    ' report exception to observer.
                    OnCarrierError(ex.CarrierGuid, ex.Message)
                Catch ex As Exception
                    Throw
                Finally
                    If Not shiptable Is Nothing Then
                        shiptable.Dispose()
                    End If
                End Try
            End If
        Next carrier
        Return ds.Shipments

    End Function

    Private Delegate Sub RemoveShipmentDelegate(ByVal shipment As ShipperDataset.ShipmentsRow)

    ''' <summary>
    ''' Removes a shipment completely: from its processor's inbox when one is set, then its conflict
    ''' and update rows, then the shipment rows with its key and their children.
    ''' </summary>
    Private Sub RemoveShipment(ByVal shipment As ShipperDataset.ShipmentsRow)

        If Not Me.m_parent Is Nothing AndAlso Me.m_parent.InvokeRequired Then
            Me.m_parent.BeginInvoke(New RemoveShipmentDelegate(AddressOf Me.RemoveShipment), New Object() {shipment})
            Return
        End If
        Try
            If Not shipment.IsShipmentProcessorNull AndAlso shipment.ShipmentProcessor <> String.Empty Then
                Dim carrier As ICarrierInterface = Wrapper.Carrier(shipment.ShipmentProcessor)
                carrier.RemoveShipmentFromInbox(shipment)
            End If

            Dim shipkey As New ShipmentKey(shipment)
            Dim conflictrow As ShipperDataset.ShipmentConflictsRow
            ' The key's string form is used as the Select filter to find rows of the same
            ' shipment.
            For Each conflictrow In _shipperDataset.ShipmentConflicts.Select(shipkey.ToString)
                ' order matters here because there is an update trigger on dataset.
                _shipperDataset.ShipmentConflicts.RemoveShipmentConflictsRow(conflictrow)
            Next conflictrow

            Dim updaterow As ShipperDataset.ShipmentUpdatesRow
            For Each updaterow In _shipperDataset.ShipmentUpdates.Select(shipkey.ToString)
                ' order matters here because there is an update trigger on dataset.
                _shipperDataset.ShipmentUpdates.RemoveShipmentUpdatesRow(updaterow)
            Next updaterow

            ' try to remove shipment from dataset
            Dim shiprow As ShipperDataset.ShipmentsRow
            For Each shiprow In _shipperDataset.Shipments.Select(shipkey.ToString)
                shiprow.Delete()
                _shipperDataset.ItemAttributes.AcceptChanges()
                _shipperDataset.ItemGiftWraps.AcceptChanges()
                _shipperDataset.Items.AcceptChanges()
                shiprow.AcceptChanges()
            Next shiprow
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Delegate Sub RemoveShipmentFromCarrierInboxDelegate(ByVal shipment As ShipperDataset.ShipmentsRow)

    ''' <summary>
    ''' Withdraws a shipment from its processor's inbox; a missing or empty processor throws. If the
    ''' carrier fails, the local row is deleted instead, and a deleted row is then accepted together
    ''' with the child tables, which removes it from the dataset.
    ''' </summary>
    Public Sub RemoveShipmentFromCarrierInbox(ByVal shipment As ShipperDataset.ShipmentsRow)
        If Not Me.m_parent Is Nothing AndAlso Me.m_parent.InvokeRequired Then
            Me.m_parent.BeginInvoke(New RemoveShipmentFromCarrierInboxDelegate(AddressOf Me.RemoveShipmentFromCarrierInbox), New Object() {shipment})
            Return
        End If

        If shipment.IsShipmentProcessorNull Then
            Throw New ArgumentNullException("shipment.ShipmentProcessor")
        ElseIf shipment.ShipmentProcessor = String.Empty Then
            Throw New ArgumentNullException("shipment.ShipmentProcessor")
        End If

        Try
            Dim carrier As ICarrierInterface = Wrapper.Carrier(shipment.ShipmentProcessor)
            carrier.RemoveShipmentFromInbox(shipment)

        Catch ex As CarrierException
            shipment.Delete()
        Finally
            If Not shipment Is Nothing AndAlso shipment.RowState = DataRowState.Deleted Then
                _shipperDataset.ItemAttributes.AcceptChanges()
                _shipperDataset.ItemGiftWraps.AcceptChanges()
                _shipperDataset.Items.AcceptChanges()
                shipment.AcceptChanges()
            End If
        End Try
    End Sub

    Private Delegate Sub RemoveShipmentFromInboxDelegate(ByVal shipment As ShipperDataset.ShipmentsRow)

    ''' <summary>
    ''' Takes a ready shipment out of its carrier inbox and settles its local state. After the
    ''' carrier call the row is reverted to its last accepted version: it stays if that version is
    ''' pending, and a null stage becomes pending; otherwise it is deleted. For example, a pending
    ''' row moved to ready by AddShipmentToInbox has not been accepted yet, so it reverts to
    ''' pending, while a row accepted as ready is deleted.
    ''' </summary>
    Public Sub RemoveShipmentFromInbox(ByVal shipment As ShipperDataset.ShipmentsRow)
        If Not Me.m_parent Is Nothing AndAlso Me.m_parent.InvokeRequired Then
            Me.m_parent.BeginInvoke(New RemoveShipmentFromInboxDelegate(AddressOf Me.RemoveShipmentFromInbox), New Object() {shipment})
            Return
        End If

        If shipment.IsStageIDNull Then
            Throw New InvalidOperationException("shipment.StageID cannot be null.")
        End If
        If shipment.StageID <> ShipmentStages.ShipmentReady Then
            Throw New InvalidOperationException("shipment.StageID must be ShipmentReady.")
        End If

        Try
            ' On the Parent's thread this call runs directly, so the carrier removal has finished
            ' before the row is examined.
            RemoveShipmentFromCarrierInbox(shipment)
            If shipment.RowState <> DataRowState.Deleted AndAlso shipment.RowState <> DataRowState.Detached Then
                shipment.RejectChanges()
                If shipment.IsStageIDNull Then
                    shipment.StageID = ShipmentStages.ShipmentPending
                ElseIf shipment.StageID <> ShipmentStages.ShipmentPending Then
                    shipment.Delete()
                End If
            End If
        Catch ex As CarrierException
            shipment.Delete()
        Finally
            If Not shipment Is Nothing Then
                ' ShipmentChanged is raised before a deleted row is accepted, so synchronous
                ' handlers still see it in the Deleted state.
                OnShipmentChanged(shipment)
                If shipment.RowState = DataRowState.Deleted Then
                    _shipperDataset.ItemAttributes.AcceptChanges()
                    _shipperDataset.ItemGiftWraps.AcceptChanges()
                    _shipperDataset.Items.AcceptChanges()
                    shipment.AcceptChanges()
                End If
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Grid entry point: it resolves the grid row to its ShipmentsRow and acts only if the grid row
    ''' is still valid and the shipment is in the outbox stage.
    ''' </summary>
    Public Sub RemoveShipmentFromOutbox(ByVal row As Infragistics.Win.UltraWinGrid.UltraGridRow)
        Try
            If Not row Is Nothing AndAlso row.IsStillValid AndAlso Not row.ListObject Is Nothing AndAlso TypeOf row.ListObject Is System.Data.DataRowView AndAlso TypeOf DirectCast(row.ListObject, System.Data.DataRowView).Row Is ShipperDataset.ShipmentsRow Then
                Dim shipment As ShipperDataset.ShipmentsRow = CType(DirectCast(row.ListObject, System.Data.DataRowView).Row, ShipperDataset.ShipmentsRow)
                If shipment.StageID = ShipmentStages.ShipmentOutbox Then
                    RemoveShipmentFromOutbox(shipment)
                End If
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Delegate Sub RemoveShipmentFromOutboxDelegate(ByVal shipment As ShipperDataset.ShipmentsRow)

    ''' <summary>
    ''' Removes an outbox shipment and its conflict rows from the dataset; no carrier is contacted.
    ''' </summary>
    Public Sub RemoveShipmentFromOutbox(ByVal shipment As ShipperDataset.ShipmentsRow)
        If Not Me.m_parent Is Nothing AndAlso Me.m_parent.InvokeRequired Then
            Me.m_parent.BeginInvoke(New RemoveShipmentFromOutboxDelegate(AddressOf Me.RemoveShipmentFromOutbox), New Object() {shipment})
            Return
        End If
        Try
            If shipment.RowState <> DataRowState.Deleted AndAlso shipment.RowState <> DataRowState.Detached Then
                Dim shipkey As New ShipmentKey(shipment)
                Dim shiprow As ShipperDataset.ShipmentsRow
                For Each shiprow In Me.Shipments.Select(shipkey.ToString)
                    shiprow.Delete()
                Next
                Dim conflictrow As ShipperDataset.ShipmentConflictsRow
                For Each conflictrow In Me.Conflicts.Select(shipkey.ToString)
                    Me.Conflicts.RemoveShipmentConflictsRow(conflictrow)
                Next
            End If
        Catch ex As CarrierException
            shipment.Delete()
        Catch ex As Exception
            Throw
        Finally
            If Not shipment Is Nothing Then
                ' A deleted row is no longer Unchanged, so the event fires for every successful
                ' removal.
                If shipment.RowState <> DataRowState.Unchanged Then
                    OnShipmentChanged(shipment)
                End If
                Dim row As ShipperDataset.ShipmentsRow
                ' Every deleted shipment in the table is accepted here, not only this one, so
                ' deletions left pending by other methods are committed as well.
                For Each row In Me.Shipments.Select(String.Empty, String.Empty, DataViewRowState.Deleted)
                    _shipperDataset.ItemAttributes.AcceptChanges()
                    _shipperDataset.ItemGiftWraps.AcceptChanges()
                    _shipperDataset.Items.AcceptChanges()
                    If row.RowState = DataRowState.Deleted Then
                        row.AcceptChanges()
                    End If
                Next row
            End If
        End Try
    End Sub

    Private Delegate Function SendShipmentsDelegate(ByVal shipments As ShipperDataset, ByVal shipmentCarrier As String, ByVal shipmentMethod As String, ByVal shipmentTrackingNumber As String, ByVal shipmentDate As Date, ByVal sendCustomerEmail As Boolean, ByVal markOrderPaid As Boolean) As Integer

    ''' <summary>
    ''' Sends shipments to the store service, one call per store. The caller's rows are marked as
    ''' outbox with the given details and copied into a staging dataset, and the service's reply is
    ''' merged back with MergeStoreShipments and MergeStoreConflicts. Returns the number of rows
    ''' sent successfully. Off the Parent's thread it runs synchronously through Invoke.
    ''' </summary>
    Public Function SendShipments(ByVal shipments As ShipperDataset, _
                                  ByVal shipmentCarrier As String, _
                                  ByVal shipmentMethod As String, _
                                  ByVal shipmentTrackingNumber As String, _
                                  ByVal shipmentDate As Date, _
                                  ByVal sendCustomerEmail As Boolean, _
                                  ByVal markOrderPaid As Boolean _
                                  ) As Integer

        If Not Me.m_parent Is Nothing AndAlso Me.m_parent.InvokeRequired Then
            Return CInt(Me.m_parent.Invoke(New SendShipmentsDelegate(AddressOf Me.SendShipments), New Object() {shipments, shipmentCarrier, shipmentMethod, shipmentTrackingNumber, shipmentDate, sendCustomerEmail, markOrderPaid}))
        End If

        If shipments Is Nothing Then
            Throw New ArgumentNullException("shipments")
        End If

        Dim count As Integer = 0
        If shipments.Shipments Is Nothing Then
            Return count
        End If

        Try
            ' Get a list of stores that have data in shipments
            Dim storenames As New StringCollection
            ' Stores are collected in first-seen order without duplicates, so each store gets
            ' exactly one service call.
            For Each row As ShipperDataset.ShipmentsRow In shipments.Shipments
                If storenames.IndexOf(row.StoreName) = -1 Then storenames.Add(row.StoreName)
            Next row

            For Each storename As String In storenames

                OnStatusMessageChanged("Sending shipments to " & storename)
                Dim filter As String = String.Format("Storename='{0}'", storename)
                Dim stage As ShipperDataset = New ShipperDataset
                Try
                    For Each shipment As ShipperDataset.ShipmentsRow In shipments.Shipments.Select(filter)
                        shipment.StageID = ShipmentStages.ShipmentOutbox
                        shipment.ShipmentCarrier = shipmentCarrier
                        shipment.ShipmentMethod = shipmentMethod
                        shipment.ShipmentTrackingNumber = shipmentTrackingNumber
                        shipment.ShipmentShipDate = shipmentDate
                        If markOrderPaid Then
                            shipment.PaymentIsPending = False
                        End If
                        If sendCustomerEmail Then
                            shipment.ShipNotificationIsRequested = True
                        End If
                        ' The staging copy is loaded with acceptChanges True, while the caller's
                        ' row stays modified until the reply or a revert settles it.
                        stage.Shipments.LoadDataRow(shipment.ItemArray, True)
                        count += 1
                    Next shipment

                    ' retrieve the store configuration. This determines whether user wants UpdateCustomerAddress active.
                    Dim config As StoreConfig = ShipperConfiguration.Instance.Stores(storename)
                    Dim options As New SendReceiveOptions
                    If Not config Is Nothing Then
                        ' Without a StoreConfig, drop-shipper filters and address updating keep
                        ' the defaults of a new SendReceiveOptions; a payment status update is
                        ' always requested.
                        options.DropShipperFilters = config.GetDropShipperFilters()
                        options.UpdateCustomerAddress = config.AutoProcessShipments.UpdateCustomerAddress
                    End If
                    options.SendCustomerEmail = sendCustomerEmail
                    options.UpdatePaymentStatus = True
                    stage = _serviceAgent.SendShipments(storename, stage, options)
                    ' Nothing comes back when the call failed: the agent has reported it
                    ' (SendReceiveError), and this store's rows go back as they were.
                    If stage Is Nothing Then
                        For Each shipment As ShipperDataset.ShipmentsRow In shipments.Shipments.Select(filter)
                            shipment.RejectChanges()
                            ' Example: 3 rows for store A and 2 for store B; if B's call returns
                            ' Nothing, count drops from 5 to 3 and B's rows are reverted.
                            count -= 1
                        Next shipment
                        Continue For
                    End If
                    MergeStoreShipments(storename, stage)
                    MergeStoreConflicts(storename, stage.ShipmentConflicts)

                Catch ex As Exception
                    For Each shipment As ShipperDataset.ShipmentsRow In shipments.Shipments.Select(filter)
                        shipment.RejectChanges()
                        count -= 1
                    Next shipment
                    ' The failing store's rows are reverted before rethrowing, and later stores
                    ' are not sent.
                    Throw
                Finally
                    If Not stage Is Nothing Then
                        stage.Dispose()
                        stage = Nothing
                    End If
                End Try
            Next storename
            Return count
        Catch ex As NullReferenceException
            ' A NullReferenceException is rethrown after a diagnostic message listing the
            ' arguments and table counts has been published.
            Try
                Dim msg As String = "ShipperSubject.SendShipments NullReferenceException details" & Environment.NewLine
                msg = msg & "shipments.Shipments.Count=" & shipments.Shipments.Count & Environment.NewLine
                msg = msg & "shipments.ShipmentConflicts.Count=" & shipments.ShipmentConflicts.Count & Environment.NewLine
                msg = msg & "shipmentCarrier=" & shipmentCarrier & Environment.NewLine
                msg = msg & "shipmentMethod=" & shipmentMethod & Environment.NewLine
                msg = msg & "shipmentTrackingNumber=" & shipmentTrackingNumber & Environment.NewLine
                msg = msg & "shipmentDate=" & shipmentDate & Environment.NewLine
                msg = msg & "sendCustomerEmail=" & sendCustomerEmail & Environment.NewLine
                msg = msg & "markOrderPaid=" & markOrderPaid & Environment.NewLine
                MyExceptionManager.Publish(New ApplicationException(msg, ex))
            Catch ignore As Exception
                ' the publisher may not be configured, in which case this exception is ignored.
            End Try
            Throw
        Finally
            ' The status text is cleared and the table event is raised once for all stores, even
            ' while an exception is propagating.
            OnStatusMessageChanged(String.Empty)
            If count > 0 Then
                OnShipmentTableChanged()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Takes a grid's DataRowView and forwards only shipment rows.
    ''' </summary>
    Public Sub UpdateShipment(ByVal row As DataRowView)
        If TypeOf row.Row Is ShipperDataset.ShipmentsRow Then
            UpdateShipment(row.Row)
        End If
    End Sub

#End Region

#Region "Private Methods"

    ''' ---------------------------------------------------------------------------
    ''' <summary>
    ''' Updates a ready shipment in its carrier's inbox with the current carrier settings.
    ''' </summary>
    ''' ---------------------------------------------------------------------------
    Public Sub UpdateShipment(ByVal row As DataRow)
        Dim shipment As ShipperDataset.ShipmentsRow
        Try
            If TypeOf row Is ShipperDataset.ShipmentsRow Then
                shipment = CType(row, ShipperDataset.ShipmentsRow)
                ' Only ready shipments are in a carrier inbox; other stages are ignored.
                If shipment.IsStageIDNull OrElse shipment.StageID <> ShipmentStages.ShipmentReady Then
                    Exit Sub
                End If
                Try
                    Dim carrier As CarrierAccess.ICarrierInterface = Wrapper.Carrier(shipment.ShipmentProcessor)
                    If carrier Is Nothing Then
                        Exit Sub
                    End If
                    If carrier.ExtraFields Is Nothing Then
                        Exit Sub
                    End If
                    Dim options As New System.Collections.Specialized.NameValueCollection
                    Dim setting As CarrierSettings = ShipperConfiguration.Instance.CarrierSettings(carrier.Guid)
                    ' Missing settings give an empty options collection. Otherwise each extra
                    ' field gets its stored option or, unlike in AddShipmentToInbox, its declared
                    ' default.
                    If Not setting Is Nothing AndAlso Not setting.Options Is Nothing Then
                        Dim field As ExtraField
                        For Each field In carrier.ExtraFields
                            If setting.Options.ContainsKey(field.Name) Then
                                options.Add(field.Name, setting.Options.Item(field.Name).Value)
                            Else
                                options.Add(field.Name, field.DefaultValue)
                            End If
                        Next field
                    End If
                    carrier.UpdateShipmentInInbox(shipment, options)
                Catch ex As CarrierException
                    ' A carrier failure reverts the row and is rethrown, so UpdateConfiguration's
                    ' loop stops at the first failing shipment.
                    shipment.RejectChanges()
                    Throw
                End Try
            End If
        Finally
            If Not shipment Is Nothing Then
                ' Only a Modified row raises ShipmentChanged, so an unchanged or reverted row
                ' raises nothing.
                If shipment.RowState = DataRowState.Modified Then
                    OnShipmentChanged(shipment)
                End If
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Backfills every configured store in turn.
    ''' </summary>
    Private Sub BackfillShipments()
        Try
            Dim config As StoreConfig
            For Each config In ShipperConfiguration.Instance.Stores
                BackfillShipments(config.Name)
            Next config
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Fills missing shipment fields for one store through
    ''' ShipperDatasetLibrary.BackfillShipmentsRow and adds up its return values;
    ''' ShipmentTableChanged is raised only when the total is positive. The call is posted to the
    ''' Parent's thread when needed.
    ''' </summary>
    Private Sub BackfillShipments(ByVal storename As String)
        If storename = String.Empty Then
            Throw New ArgumentNullException("storename")
        End If

        Dim count As Integer
        If Not Me.m_parent Is Nothing AndAlso Me.m_parent.InvokeRequired Then
            Me.m_parent.BeginInvoke(New BackfillShipmentsDelegate(AddressOf Me.BackfillShipments), New Object() {storename})
            Return
        End If
        count = 0
        Try
            Dim filter As String = "StoreName='" & storename & "'"
            Dim shipment As ShipperDataset.ShipmentsRow
            For Each shipment In _shipperDataset.Shipments.Select(filter)
                count = count + ShipperDatasetLibrary.BackfillShipmentsRow(shipment)
            Next shipment
        Catch ex As Exception
            Throw
        Finally
            If count > 0 Then
                OnShipmentTableChanged()
            End If

        End Try
    End Sub

    ''' <summary>
    ''' Variant for a table that has not been merged yet, such as a carrier's inbox or outbox; it
    ''' raises no event because the rows are not in the dataset.
    ''' </summary>
    Private Sub BackfillShipments(ByVal shipments As ShipperDataset.ShipmentsDataTable)
        If shipments Is Nothing Then
            Throw New ArgumentNullException("shipments")
        End If

        For Each shipment As ShipperDataset.ShipmentsRow In shipments
            ShipperDatasetLibrary.BackfillShipmentsRow(shipment)
        Next shipment
    End Sub

    ''' <summary>
    ''' Resets the local data but keeps outbox shipments. The selection, all conflicts and all
    ''' updates are cleared, and every shipment not in the outbox stage, including those with no
    ''' stage, is removed; ready shipments are withdrawn from their carrier inbox first. The
    ''' selection is cleared directly, so no ShipmentSelectionChanged is raised.
    ''' </summary>
    Public Sub ClearData()
        Try
            ' remove user selection
            _currentShipmentKeys.Clear()

            ' delete all conflicts
            _shipperDataset.ShipmentConflicts.Clear()

            ' delete all updates
            _shipperDataset.ShipmentUpdates.Clear()


            ' Select() returns a snapshot array, so rows can be deleted and accepted inside the
            ' loop.
            For Each row As DataRow In _shipperDataset.Shipments.Select()
                Dim shipment As ShipperDataset.ShipmentsRow = CType(row, ShipperDataset.ShipmentsRow)

                If shipment.IsStageIDNull() OrElse shipment.StageID <> ShipmentStages.ShipmentOutbox Then
                    If Not shipment.IsStageIDNull AndAlso shipment.StageID = ShipmentStages.ShipmentReady Then
                        ' remove the shipment from its carrier's inbox
                        Dim carrier As ICarrierInterface = Wrapper.Carrier(shipment.ShipmentProcessor)
                        If Not carrier Is Nothing Then
                            carrier.RemoveShipmentFromInbox(shipment)
                        End If
                    End If
                    shipment.Delete()
                    If shipment.RowState = DataRowState.Deleted Then
                        shipment.AcceptChanges()
                    End If
                End If
            Next row
            ' The child tables are accepted once after the loop rather than once per shipment.
            _shipperDataset.ItemAttributes.AcceptChanges()
            _shipperDataset.ItemGiftWraps.AcceptChanges()
            _shipperDataset.Items.AcceptChanges()
            OnShipmentTableChanged()
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' For order 1001 and store name S this returns "Order 1001 has shipped from S".
    ''' </summary>
    Private Function GetMemoText(ByVal config As StoreConfig, ByVal shipment As ShipperDataset.ShipmentsRow) As String
        Return "Order " & shipment.OrderNumber & " has shipped from " & config.StoreName
    End Function

    ''' <summary>
    ''' Loads the dataset saved by SaveShipperData and adapts it to the current schema according to
    ''' its namespace. A result that is not a DataSet, or any exception while reading or converting,
    ''' yields an empty dataset, so an unreadable file starts the session with no data instead of
    ''' failing.
    ''' </summary>
    Private Function GetOfflineData() As ShipperDataset
        Try
            Dim data As New ShipperDataset


            Dim alldata As Object = SerializationHelper.Deserialize(ShipperConfiguration.PrivateAppDataPath())

            Dim ds As DataSet
            If alldata Is Nothing Then
                ds = Nothing
            ElseIf TypeOf alldata Is DataSet Then
                ds = CType(alldata, DataSet)
            Else
                ds = Nothing
            End If

            If Not ds Is Nothing Then
                Select Case ds.Namespace
                    ' First recognised namespace: the conflict columns are added and reset on all
                    ' three tables, saved conflicts are discarded, and the HasConflicts and
                    ' Conflict columns are dropped before the merge.
                    Case Is = "http://galdevan.net/ShipperDataset.xsd"

                        With ds.Tables("Shipments")
                            .Columns.Add("ConflictText", data.Shipments.Columns("ConflictText").DataType)
                            .Columns.Add("ConflictType", data.Shipments.Columns("ConflictType").DataType)
                        End With

                        With ds.Tables("ShipmentConflicts")
                            .Columns.Add("ConflictText", data.ShipmentConflicts.Columns("ConflictText").DataType)
                            .Columns.Add("ConflictType", data.ShipmentConflicts.Columns("ConflictType").DataType)
                        End With

                        With ds.Tables("ShipmentUpdates")
                            .Columns.Add("ConflictText", data.ShipmentUpdates.Columns("ConflictText").DataType)
                            .Columns.Add("ConflictType", data.ShipmentUpdates.Columns("ConflictType").DataType)
                        End With

                        ' set the conflict status for all the rows to false, and the conflict text
                        ' to an empty string
                        Dim row As DataRow
                        For Each row In ds.Tables("Shipments").Rows
                            row.Item("ConflictType") = ConflictType.ConflictNoError
                            row.Item("ConflictText") = String.Empty
                        Next row

                        ' empty out the conflicts table
                        ds.Tables("ShipmentConflicts").Rows.Clear()

                        ' set the conflict status for all the rows to false, and the conflict text
                        ' to an empty string
                        For Each row In ds.Tables("ShipmentUpdates").Rows
                            row.Item("ConflictType") = ConflictType.ConflictNoError
                            row.Item("ConflictText") = String.Empty
                        Next row

                        Dim table As DataTable = ds.Tables("Shipments")

                        If table.Columns.Contains("HasConflicts") Then
                            table.Columns.Remove("HasConflicts")
                        End If

                        If table.Columns.Contains("Conflict") Then
                            table.Columns.Remove("Conflict")
                        End If

                        table = ds.Tables("ShipmentConflicts")

                        If table.Columns.Contains("HasConflicts") Then
                            table.Columns.Remove("HasConflicts")
                        End If

                        If table.Columns.Contains("Conflict") Then
                            table.Columns.Remove("Conflict")
                        End If

                        table = ds.Tables("ShipmentUpdates")

                        If table.Columns.Contains("HasConflicts") Then
                            table.Columns.Remove("HasConflicts")
                        End If

                        If table.Columns.Contains("Conflict") Then
                            table.Columns.Remove("Conflict")
                        End If

                        ' MissingSchemaAction.Ignore drops any saved column that the current
                        ' schema lacks instead of adding it.
                        data.Merge(ds, False, MissingSchemaAction.Ignore)

                    ' Second recognised namespace: the BillTo, ShipTo and ShipFrom Name columns
                    ' are renamed to their Company counterparts in all three tables, so their
                    ' values merge into the current columns.
                    Case Is = "http://galdevan.net/1.1/ShipperDataset.xsd"
                        With ds.Tables("Shipments")
                            If .Columns.Contains("BillToName") Then
                                .Columns("BillToName").ColumnName = "BillToCompany"
                            End If
                            If .Columns.Contains("ShipToName") Then
                                .Columns("ShipToName").ColumnName = "ShipToCompany"
                            End If
                            If .Columns.Contains("ShipFromName") Then
                                .Columns("ShipFromName").ColumnName = "ShipFromCompany"
                            End If
                        End With
                        With ds.Tables("ShipmentConflicts")
                            If .Columns.Contains("BillToName") Then
                                .Columns("BillToName").ColumnName = "BillToCompany"
                            End If
                            If .Columns.Contains("ShipToName") Then
                                .Columns("ShipToName").ColumnName = "ShipToCompany"
                            End If
                            If .Columns.Contains("ShipFromName") Then
                                .Columns("ShipFromName").ColumnName = "ShipFromCompany"
                            End If
                        End With
                        With ds.Tables("ShipmentUpdates")
                            If .Columns.Contains("BillToName") Then
                                .Columns("BillToName").ColumnName = "BillToCompany"
                            End If
                            If .Columns.Contains("ShipToName") Then
                                .Columns("ShipToName").ColumnName = "ShipToCompany"
                            End If
                            If .Columns.Contains("ShipFromName") Then
                                .Columns("ShipFromName").ColumnName = "ShipFromCompany"
                            End If
                        End With
                        data.Merge(ds, False, MissingSchemaAction.Ignore)
                    Case Is = data.Namespace
                        ' if namespace matches the current namespace of the data set no action is needed
                        data.Merge(ds, False, MissingSchemaAction.Ignore)
                    ' An unknown namespace is merged as it is; columns that do not match are
                    ' ignored.
                    Case Else ' unknown namespace
                        data.Merge(ds, False, MissingSchemaAction.Ignore)
                End Select
            End If

            Return data
        Catch ex As Exception
            Return New ShipperDataset
        End Try
    End Function

    ''' <summary>
    ''' GetOfflineData returns an empty dataset on failure, so this normally assigns a usable
    ''' dataset.
    ''' </summary>
    Private Sub LoadLocalData()
        Try
            ' get the in-memory version of the data cache
            _shipperDataset = GetOfflineData()
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Points CurrentView at the chosen table and applies the filter. An existing view is kept when
    ''' it already wraps that table, so bound controls keep the same view object; a new view is
    ''' created only when none exists or the table has changed. The sort is fixed to stage,
    ''' processor and order number, and only current rows are shown.
    ''' </summary>
    Private Sub PrepareCurrentView(ByVal filterString As String)
        Try
            Select Case _filterTable
                Case String.Empty, "Shipments"
                    ' current view is ShipmentsView
                    If Shipments Is Nothing Then
                        _currentView = Nothing
                    ElseIf _currentView Is Nothing OrElse _currentView.Table IsNot Shipments Then
                        ' _currentView has not been set up or has been set up with an invalid table
                        _currentView = New DataView(Shipments)
                    End If
                Case "Conflicts"
                    ' current view is ConflictsView
                    If Conflicts Is Nothing Then
                        _currentView = Nothing
                    ElseIf _currentView Is Nothing OrElse _currentView.Table IsNot Conflicts Then
                        ' _currentView has not been set up or has been set up with an invalid table
                        _currentView = New DataView(Conflicts)
                    End If
            End Select
            If Not _currentView Is Nothing Then
                ' An empty filterString shows every current row.
                _currentView.RowFilter = filterString
                _currentView.Sort = "StageID, ShipmentProcessor, OrderNumber"
                _currentView.RowStateFilter = DataViewRowState.CurrentRows
                OnShipmentViewChanged()
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Only raises LookupDataChanged.
    ''' </summary>
    Private Sub PrepareLookupTables()
        Try


            OnLookupDataChanged()
        Catch ex As Exception
            Throw
        End Try
    End Sub

#End Region

#Region "Communication Methods"

    ''' <summary>
    ''' Refreshes all configured stores.
    ''' </summary>
    Public Sub RefreshData()
        RefreshData(String.Empty)
    End Sub

    ''' <summary>
    ''' Pulls each store's carrier inbox and outbox into the dataset and backfills it. It returns at
    ''' once if a refresh or send/receive is running; otherwise it claims _refreshInProgress under
    ''' the lock and releases it in the Finally block. An empty store name means every configured
    ''' store.
    ''' </summary>
    Private Sub RefreshData(ByVal storename As String)

        ' return if a refresh or send/receive is already running

        SyncLock (Me.sendReceiveTimer)

            If Me._sendreceiveInProgress OrElse Me._refreshInProgress Then
                Exit Sub
            Else
                Me._refreshInProgress = True
            End If
        End SyncLock

        Dim storenames As ArrayList

        Try

            ' merge the inbox and outbox shipments of the carriers into the local data store

            storenames = New ArrayList
            If storename = String.Empty Then
                Dim config As StoreConfig
                For Each config In ShipperConfiguration.Instance.Stores
                    storenames.Add(config.Name)
                Next config
            Else
                storenames.Add(storename)
            End If

            Dim name As String
            For Each name In storenames
                Try
                    OnStatusMessageChanged("Merging exported shipments for " & name)
                    ' The carrier queries run on the calling thread, and the merges post
                    ' themselves to the Parent's thread when needed; reading the outbox also
                    ' empties the carriers' outboxes.
                    Me.MergeInboxShipments(name, GetInboxShipments(name, False))
                    Me.MergeOutboxShipments(name, GetOutboxShipments(name, False))
                    BackfillShipments(name)
                Finally
                    ' Cleared per store in the Finally block, so a failing store leaves no stale
                    ' status text; the exception still ends the loop.
                    OnStatusMessageChanged(String.Empty)
                End Try
            Next name

        Finally
            SyncLock (Me.sendReceiveTimer)

                Me._refreshInProgress = False
            End SyncLock
        End Try
    End Sub
#End Region

#End Region

End Class
