' Coordinates a send/receive of shipment data with a remote shipping web service across several
' stores, and wraps single service calls. SendReceiveTask lets only one run proceed at a time,
' guarded by a shared flag under the lock of the shared store list. It splits the source dataset
' by store name and queues one SendReceiveStoreTask per store on the thread pool, each on a new
' agent instance. It then polls until every queued store has reported back or the longest
' configured timeout plus one minute has passed. Each store task posts its changes, filters and
' backfills the returned rows and raises a completion event, which StoreTaskComplete merges into
' the shared result while reporting progress; the other functions each open a proxy, make one
' call, pass failures to HandleException and dispose the proxy.
Imports System.ComponentModel
Imports System.Threading
Imports GaldeVan.Shipper.DataAccess.ShipperService
Imports GaldeVan.Shipper.Config

Public Class WebServicesAgent
    Inherits WebServicesAgentBase

#Region " SendReceive "

    ''' <summary>
    ''' Takes Object so it matches the WaitCallback signature; state must be a SendReceiveWork with
    ''' a non-null Storenames and a Source holding the pending rows. If a run is already in progress
    ''' it returns without raising SendReceiveComplete; otherwise the Finally raises it on every
    ''' path, including failures and timeouts, with whatever has been merged so far.
    ''' </summary>
    Public Sub SendReceiveTask(ByVal state As Object)
        ' Declared outside the Try blocks so the Finally can pick the store list for the
        ' completion event and dispose the work item.
        Dim work As SendReceiveWork = Nothing

        Try

            'allow only one send/receive thread to enter, by using a static flag
            'that can only be manipulated using thread synthronization mechanisms
            SyncLock _sendreceiveStores.SyncRoot
                ' The flag is tested and set under the same lock that StoreTaskComplete and
                ' StoreTaskError take, so a second caller arriving during a run returns at once
                ' and raises no events.
                If _sendreceiveInProgress Then
                    Return
                Else
                    _sendreceiveInProgress = True
                End If
            End SyncLock

        Catch ex As Exception
            ' If taking the lock fails the flag was never set, so there is nothing to reset, and
            ' the method returns without raising completion.
            MyExceptionManager.Publish(ex)
            Return
        End Try

        Try
            ' A failed check here is published by the general Catch below; the Finally then raises
            ' completion with an empty store array when work or its Storenames is Nothing.
            If state Is Nothing Then
                Throw New ArgumentNullException("state")
            End If
            If Not TypeOf state Is SendReceiveWork Then
                Throw New ArgumentException("Invalid state passed to SendReceiveTask")
            End If
            work = CType(state, SendReceiveWork)
            If work.Storenames Is Nothing Then
                Throw New ArgumentNullException("work.Storenames")
            End If
            ' Resets the shared run state. It is shared rather than per instance because each
            ' store is processed by a separate agent instance that reports back into these fields.
            _sendreceiveStores.Clear()
            _sendreceiveResult = New ShipperDataset()
            _sendreceiveCount = 0

            Dim storename As String
            Dim changes As ShipperDataset
            Dim expression As String
            Dim agent As WebServicesAgent
            Dim storetask As WaitCallback
            Dim timeout As TimeSpan

            ' Starting at MinValue makes the first store's timeout the maximum. With an empty
            ' Storenames the loop and the wait below are both skipped.
            Dim longesttimeout As TimeSpan = TimeSpan.MinValue

            For Each storename In work.Storenames
                changes = New ShipperDataset()
                ' Single quotes are doubled for DataColumn expression syntax; for example a store
                ' named O'Neil gives the filter StoreName='O''Neil'.
                expression = "StoreName='" + Replace(storename, "'", "''") + "'"
                ' Only current rows of Shipments are taken. Merging copies the matching rows of
                ' each table into a new per-store dataset, leaving Source untouched.
                changes.Merge(work.Source.Shipments.Select(expression, String.Empty, DataViewRowState.CurrentRows))
                changes.Merge(work.Source.ShipmentConflicts.Select(expression))
                changes.Merge(work.Source.Items.Select(expression))
                changes.Merge(work.Source.ItemGiftWraps.Select(expression))
                changes.Merge(work.Source.ItemAttributes.Select(expression))
                ' Each store gets its own agent, but the handlers are bound to this instance, and
                ' they work on shared fields anyway.
                agent = New WebServicesAgent()
                AddHandler agent.SendReceiveStoreWorkComplete, AddressOf StoreTaskComplete
                AddHandler agent.SendReceiveError, AddressOf StoreTaskError
                Dim storework As New SendReceiveStoreWork(storename, changes)
                storetask = New WaitCallback(AddressOf agent.SendReceiveStoreTask)
                SyncLock _sendreceiveStores.SyncRoot
                    ' Queuing and recording the store happen under one lock. Without that, a store
                    ' that finished quickly could reach StoreTaskComplete before its name was
                    ' added, be ignored, and keep the wait loop running until timeout. A store
                    ' that cannot be queued is never tracked.
                    If ThreadPool.QueueUserWorkItem(storetask, storework) Then
                        _sendreceiveStores.Add(storename)
                        _sendreceiveCount += 1
                    End If
                End SyncLock

                Try
                    ' Any failure reading this store's configured timeout, such as a missing store
                    ' entry, falls back to two minutes.
                    timeout = ShipperConfiguration.Instance().Stores(storename).ServiceTimeout
                Catch
                    timeout = TimeSpan.FromMinutes(2)
                End Try
                If timeout > longesttimeout Then longesttimeout = timeout

            Next storename

            Dim start As Date = Date.Now
            ' Adds one minute of grace; for example stores with 2 and 5 minute timeouts give a
            ' limit of 6 minutes from this point.
            longesttimeout = longesttimeout.Add(TimeSpan.FromMinutes(1))

            ' Polls every half second until StoreTaskComplete has removed every tracked store.
            ' Passing the limit throws SendReceiveTimeoutException, which goes to HandleException
            ' with no store name. Stores still running are not stopped; their later notifications
            ' are dropped while the flag is clear.
            While _sendreceiveStores.Count > 0
                Dim current As Date = Date.Now
                If current.Subtract(start) > longesttimeout Then
                    Throw New SendReceiveTimeoutException()
                End If

                Thread.Sleep(500)
            End While

        Catch ex As SendReceiveTimeoutException
            HandleException(ex, String.Empty)

        Catch ex As Exception
            MyExceptionManager.Publish(ex)
        Finally
            'signal that we are done
            SyncLock _sendreceiveStores.SyncRoot
                ' The flag is cleared under the lock before completion is raised, so a late store
                ' notification arriving after this point is ignored.
                _sendreceiveInProgress = False
            End SyncLock

            If work IsNot Nothing AndAlso work.Storenames IsNot Nothing Then
                ' The event gets every requested store name, whether or not it finished, together
                ' with the merged result.
                OnSendReceiveComplete(work.Storenames.ToArray(), _sendreceiveResult)
            Else
                OnSendReceiveComplete(New String() {}, New ShipperDataset())
            End If

            If work IsNot Nothing Then
                work.Dispose()
                work = Nothing
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Runs on a thread-pool thread for a single store. On failure it clears Updates so nothing is
    ''' merged and reports through HandleException. In every case the Finally raises
    ''' SendReceiveStoreWorkComplete, which removes the store from the coordinator's wait list.
    ''' </summary>
    Private Sub SendReceiveStoreTask(ByVal state As Object)

        Dim work As SendReceiveStoreWork

        Try

            If state Is Nothing Then
                Throw New ArgumentNullException("state")
            End If
            If Not TypeOf state Is SendReceiveStoreWork Then
                Throw New ArgumentException("Invalid state passed to SendReceiveStoreTask")
            End If
            work = CType(state, SendReceiveStoreWork)
            ' An empty store name is rejected with ArgumentNullException, as are the other
            ' empty-string checks in this class.
            If work.Storename = String.Empty Then
                Throw New ArgumentNullException("work.Storename")
            End If
            If work.Updates Is Nothing Then
                Throw New ArgumentNullException("work.Updates")
            End If

            If ShipperConfiguration.Instance() Is Nothing Then
                Throw New ApplicationException("Can not get the application configuration")
            End If

            ' The store indexer may give Nothing for an unknown name, which is reported with the
            ' store name in the message.
            Dim config As StoreConfig = ShipperConfiguration.Instance().Stores(work.Storename)
            If config Is Nothing Then
                Throw New ApplicationException(String.Format("Can not get the configuration for store '{0}'", work.Storename))
            End If

            If config.ServiceSerialNumber = String.Empty Then
                Throw New ApplicationException(String.Format("No Shipper Service serial number was found for store '{0}'. Please use Tools -> Options -> Change to add the serial number.", work.Storename))
            End If

            Dim info As StoreInformation
            Try
                ' Any failure is wrapped so the message names the store; the original exception is
                ' kept as the inner exception.
                info = GetStoreInformation(work.Storename)
            Catch ex As Exception
                Throw New ApplicationException(String.Format("Can not retrieve store information for store '{0}'.", work.Storename), ex)
            End Try
            ' When no information comes back, Updates is cleared and the task ends early; the
            ' Finally still raises completion, so the store stops blocking the wait loop but
            ' contributes nothing.
            If info Is Nothing Then
                work.Updates = Nothing
                Return
            Else
                ' Refreshes this store's configuration entry with the name, email and product
                ' details reported by the service.
                config.StoreName = info.Name

                'update the config with version info
                config.StoreEmail = info.Email
                config.ServiceType = info.ProductName
                config.StoreVersion = info.ProductVersion

            End If

            ' Options come from the store's auto-process settings; a shipment style is sent only
            ' when ApplyStyleToShipments is set.
            Dim options As New SendReceiveOptions()
            options.SendCustomerEmail = config.AutoProcessShipments.SendCustomerEmail
            options.UpdateCustomerAddress = config.AutoProcessShipments.UpdateCustomerAddress
            options.UpdatePaymentStatus = config.AutoProcessShipments.UpdatePaymentStatus
            options.DropShipperFilters = config.GetDropShipperFilters()
            If config.ApplyStyleToShipments Then
                options.Style = config.ShipmentStyle
            End If

            'set the defaults for all new rows
            work.Updates.Shipments.StageIDColumn.DefaultValue = ShipmentStages.Confirming
            work.Updates.Shipments.StoreNameColumn.DefaultValue = work.Storename
            work.Updates.Items.StoreNameColumn.DefaultValue = work.Storename
            work.Updates.ItemGiftWraps.StoreNameColumn.DefaultValue = work.Storename
            work.Updates.ItemAttributes.StoreNameColumn.DefaultValue = work.Storename

            'actual post to web service
            work.Updates = SendReceiveShipments(work.Storename, work.Updates, options)

            ' The service may return Nothing, in which case there is nothing to validate and
            ' nothing is merged.
            If work.Updates IsNot Nothing Then

                If work.Updates.Shipments IsNot Nothing Then
                    ' Select() takes a snapshot array so that deleting rows does not disturb the
                    ' loop. Rows that fail validation for this store are deleted (an Added row is
                    ' removed outright, others are marked Deleted); rows that pass are backfilled.
                    ' The tables below follow the same pattern.
                    Dim shipmentrows() As DataRow = work.Updates.Shipments.Select()
                    For Each shipmentrow As ShipperDataset.ShipmentsRow In shipmentrows
                        If ShipperDatasetLibrary.ValidateShipmentsRow(shipmentrow, work.Storename) Then
                            ShipperDatasetLibrary.BackfillShipmentsRow(shipmentrow)
                        Else
                            shipmentrow.Delete()
                        End If
                    Next shipmentrow
                End If

                If work.Updates.ShipmentConflicts IsNot Nothing Then
                    Dim conflictrows() As DataRow = work.Updates.ShipmentConflicts.Select()
                    For Each conflictrow As ShipperDataset.ShipmentConflictsRow In conflictrows
                        If ShipperDatasetLibrary.ValidateShipmentConflictsRow(conflictrow, work.Storename) Then
                            ShipperDatasetLibrary.BackfillShipmentConflictsRow(conflictrow)
                        Else
                            conflictrow.Delete()
                        End If
                    Next conflictrow
                End If

                ' ShipmentUpdates is not among the tables copied out of the source in
                ' SendReceiveTask, so these rows come only from the service response.
                If work.Updates.ShipmentUpdates IsNot Nothing Then
                    Dim statusrows() As DataRow = work.Updates.ShipmentUpdates.Select()
                    For Each statusrow As ShipperDataset.ShipmentUpdatesRow In statusrows
                        If ShipperDatasetLibrary.ValidateShipmentUpdatesRow(statusrow, work.Storename) Then
                            ShipperDatasetLibrary.BackfillShipmentUpdatesRow(statusrow)
                        Else
                            statusrow.Delete()
                        End If
                    Next statusrow
                End If

                If work.Updates.Items IsNot Nothing Then
                    Dim itemrows() As DataRow = work.Updates.Items.Select()
                    For Each itemrow As ShipperDataset.ItemsRow In itemrows
                        If ShipperDatasetLibrary.ValidateItemsRow(itemrow, work.Storename) Then
                            ShipperDatasetLibrary.BackfillItemsRow(itemrow)
                        Else
                            itemrow.Delete()
                        End If
                    Next itemrow
                End If

                If work.Updates.ItemGiftWraps IsNot Nothing Then
                    Dim giftwraprows() As DataRow = work.Updates.ItemGiftWraps.Select()
                    For Each giftwraprow As ShipperDataset.ItemGiftWrapsRow In giftwraprows
                        If ShipperDatasetLibrary.ValidateItemGiftWrapsRow(giftwraprow, work.Storename) Then
                            ShipperDatasetLibrary.BackfillItemGiftWrapsRow(giftwraprow)
                        Else
                            giftwraprow.Delete()
                        End If
                    Next giftwraprow
                End If

                If work.Updates.ItemAttributes IsNot Nothing Then
                    Dim attributerows() As DataRow = work.Updates.ItemAttributes.Select()
                    For Each attributerow As ShipperDataset.ItemAttributesRow In attributerows
                        If ShipperDatasetLibrary.ValidateItemAttributesRow(attributerow, work.Storename) Then
                            ShipperDatasetLibrary.BackfillItemAttributesRow(attributerow)
                        Else
                            attributerow.Delete()
                        End If
                    Next attributerow
                End If

            End If 'changes returned

        Catch ex As Exception
            ' The inner Try swallows any failure while reporting, so no exception escapes the
            ' thread-pool callback, which would end the process.
            Try
                If work IsNot Nothing Then
                    ' Clears the partial result so the completion handler merges nothing for a
                    ' failed store.
                    work.Updates = Nothing
                    HandleException(ex, work.Storename)
                Else
                    HandleException(ex, "(unknown)")
                End If
            Catch
            End Try
        Finally
            ' Runs on success, early return and failure alike, so the coordinator hears from every
            ' store that reached this point.
            OnSendReceiveStoreWorkComplete(work)
        End Try

    End Sub

    ''' <summary>
    ''' Handles one store's completion on that store's worker thread. Everything happens under the
    ''' shared lock because several stores can finish at once and all merge into the same result.
    ''' </summary>
    Private Sub StoreTaskComplete(ByVal sender As Object, ByVal e As SendReceiveStoreWorkCompleteEventArgs)

        Try
            SyncLock _sendreceiveStores.SyncRoot
                'ignore notifications if we are not in progress
                If Not _sendreceiveInProgress Then Return
                'the store must be in the list
                If e.Work IsNot Nothing AndAlso e.Work.Storename <> String.Empty AndAlso _sendreceiveStores.Contains(e.Work.Storename) Then

                    'merge into result
                    If e.Work.Updates IsNot Nothing Then
                        ' Merges returned rows into the single shared result for the run.
                        _sendreceiveResult.Merge(e.Work.Updates)
                    End If

                    'Calculate percentage complete
                    Dim percentComplete As Double = Convert.ToDouble(CDec(_sendreceiveCount - _sendreceiveStores.Count + 1) * 100 / _sendreceiveCount)

                    'raise event
                    OnSendReceiveProgress(percentComplete, e.Work.Storename, e.Work.Updates)

                    ' Removal comes after the progress calculation, which counts this store as
                    ' done. Removing the last store lets the wait loop in SendReceiveTask finish.
                    _sendreceiveStores.Remove(e.Work.Storename)

                End If
            End SyncLock
        Catch ex As Exception
            MyExceptionManager.Publish(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Forwards a store's error only while a run is active. It takes the same lock as progress
    ''' handling, so error and progress events are not raised at the same time, and subscribers run
    ''' while that lock is held.
    ''' </summary>
    Private Sub StoreTaskError(ByVal sender As Object, ByVal e As SendReceiveErrorEventArgs)

        Try
            SyncLock _sendreceiveStores.SyncRoot
                'ignore notifications if we are not in progress
                If Not _sendreceiveInProgress Then Return

                'raise event
                OnSendReceiveError(e.StoreName, e.Message)

            End SyncLock
        Catch ex As Exception
            MyExceptionManager.Publish(ex)
        End Try

    End Sub

#End Region

#Region " Service "

    ''' <summary>
    ''' True while a SendReceiveTask run is active; read and written only under the store list's
    ''' lock.
    ''' </summary>
    Private Shared _sendreceiveInProgress As Boolean = False
    ''' <summary>
    ''' Names of stores queued and not yet completed. Its SyncRoot is the lock for all of this
    ''' shared state.
    ''' </summary>
    Private Shared _sendreceiveStores As New System.Collections.Specialized.StringCollection()
    ''' <summary>
    ''' Dataset into which each finished store's returned rows are merged; replaced at the start of
    ''' each run.
    ''' </summary>
    Private Shared _sendreceiveResult As ShipperDataset = Nothing
    ''' <summary>
    ''' Number of stores queued in the current run, used as the denominator of the progress
    ''' percentage.
    ''' </summary>
    Private Shared _sendreceiveCount As Integer = 0
    Private Shared _syncroot As New Object()

#End Region

#Region " Web Services "

    ''' <summary>
    ''' Builds the proxy from the stored configuration for the named store and makes one call.
    ''' Exceptions go to HandleException with the store name; if that returns, the result is
    ''' whatever was assigned before the failure. The proxy is disposed in every case.
    ''' </summary>
    Function GetStoreInformation(ByVal storename As String) As StoreInformation

        If storename = String.Empty Then Throw New ArgumentNullException("storename")

        Dim result As StoreInformation
        Dim proxy As ShipperService.ShipperService

        Try
            proxy = GetProxy(storename)
            result = proxy.GetStoreInformation()
        Catch ex As Exception
            HandleException(ex, storename)
        Finally
            If proxy IsNot Nothing Then
                proxy.Dispose()
                proxy = Nothing
            End If
        End Try

        Return result

    End Function

    ''' <summary>
    ''' Same call as the overload above, but the proxy comes from an explicit address and
    ''' credentials, so no saved store configuration is needed. Errors report the address and
    ''' credentials with an empty service user name.
    ''' </summary>
    Function GetStoreInformation(ByVal basepath As String, ByVal credentials As System.Net.ICredentials, ByVal httpProxyCredentials As System.Net.ICredentials) As StoreInformation

        If basepath = String.Empty Then Throw New ArgumentNullException("basepath")

        Dim result As StoreInformation
        Dim proxy As ShipperService.ShipperService

        Try
            proxy = GetProxy(basepath, credentials, httpProxyCredentials)
            result = proxy.GetStoreInformation()
        Catch ex As Exception
            HandleException(ex, basepath, credentials, String.Empty)
        Finally
            If proxy IsNot Nothing Then
                proxy.Dispose()
                proxy = Nothing
            End If
        End Try

        Return result

    End Function

    ''' <summary>
    ''' Requests the service address once with the given credentials. A failure is reported
    ''' through SendReceiveError and gives False.
    ''' </summary>
    Public Overloads Function TestConnectivity(ByVal basepath As String, ByVal credentials As System.Net.ICredentials, ByVal httpProxyCredentials As System.Net.ICredentials) As Boolean

        If basepath = String.Empty Then Throw New ArgumentNullException("basepath")

        Try
            ' A new service client is handed to the other TestConnectivity overload on each call;
            ' any exception becomes False after being reported.
            TestConnectivity(New MyShipperService(), basepath, credentials, httpProxyCredentials)
            Return True
        Catch ex As Exception
            HandleException(ex, basepath, credentials, String.Empty)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Follows the same proxy, call, report and dispose pattern as GetStoreInformation, here for
    ''' version details from a configured store.
    ''' </summary>
    Function GetVersionInformation(ByVal storename As String) As VersionInformation

        If storename = String.Empty Then Throw New ArgumentNullException("storename")

        Dim result As VersionInformation
        Dim proxy As ShipperService.ShipperService

        Try
            proxy = GetProxy(storename)
            result = proxy.GetVersionInformation()
        Catch ex As Exception
            HandleException(ex, storename)
        Finally
            If proxy IsNot Nothing Then
                proxy.Dispose()
                proxy = Nothing
            End If
        End Try

        Return result

    End Function

    ''' <summary>
    ''' Address-and-credentials form of the version query; errors report the address rather than a
    ''' store name.
    ''' </summary>
    Function GetVersionInformation(ByVal basepath As String, ByVal credentials As System.Net.ICredentials, ByVal httpProxyCredentials As System.Net.ICredentials) As VersionInformation

        If basepath = String.Empty Then Throw New ArgumentNullException("basepath")

        Dim result As VersionInformation
        Dim proxy As ShipperService.ShipperService

        Try
            proxy = GetProxy(basepath, credentials, httpProxyCredentials)
            result = proxy.GetVersionInformation()
        Catch ex As Exception
            HandleException(ex, basepath, credentials, String.Empty)
        Finally
            If proxy IsNot Nothing Then
                proxy.Dispose()
                proxy = Nothing
            End If
        End Try

        Return result

    End Function

    Function GetDropShippers(ByVal storename As String) As String()

        If storename = String.Empty Then Throw New ArgumentNullException("storename")

        Dim result() As String
        Dim proxy As ShipperService.ShipperService

        Try
            proxy = GetProxy(storename)
            result = proxy.GetDropShippers()
        Catch ex As Exception
            HandleException(ex, storename)
        Finally
            If proxy IsNot Nothing Then
                proxy.Dispose()
                proxy = Nothing
            End If
        End Try

        Return result

    End Function

    ''' <summary>
    ''' Also passes a serial number and service user name and password to GetProxy; on failure the
    ''' user name, not the password, goes to HandleException.
    ''' </summary>
    Function GetDropShippers(ByVal basepath As String, ByVal credentials As System.Net.ICredentials, ByVal httpProxyCredentials As System.Net.ICredentials, ByVal serialNumber As String, ByVal serviceUsername As String, ByVal servicePassword As String) As String()

        If basepath = String.Empty Then Throw New ArgumentNullException("basepath")

        Dim result() As String
        Dim proxy As ShipperService.ShipperService

        Try
            proxy = GetProxy(basepath, credentials, httpProxyCredentials, serialNumber, serviceUsername, servicePassword)
            result = proxy.GetDropShippers()
        Catch ex As Exception
            HandleException(ex, basepath, credentials, serviceUsername)
        Finally
            If proxy IsNot Nothing Then
                proxy.Dispose()
                proxy = Nothing
            End If
        End Try

        Return result

    End Function

    ''' <summary>
    ''' The name is passed to the service unchecked; only the store name is validated.
    ''' </summary>
    Function GetShipperAddress(ByVal storename As String, ByVal name As String) As ShippingAddress

        If storename = String.Empty Then Throw New ArgumentNullException("storename")

        Dim result As ShippingAddress
        Dim proxy As ShipperService.ShipperService

        Try
            proxy = GetProxy(storename)
            result = proxy.GetShipperAddress(name)
        Catch ex As Exception
            HandleException(ex, storename)
        Finally
            If proxy IsNot Nothing Then
                proxy.Dispose()
                proxy = Nothing
            End If
        End Try

        Return result

    End Function

    ''' <summary>
    ''' Returns the service's shipping methods for a configured store, using the same proxy lifetime
    ''' and error handling as the calls above.
    ''' </summary>
    Function GetShippingMethods(ByVal storename As String) As ShippingMethod()

        If storename = String.Empty Then Throw New ArgumentNullException("storename")

        Dim result() As ShippingMethod
        Dim proxy As ShipperService.ShipperService

        Try
            proxy = GetProxy(storename)
            result = proxy.GetShippingMethods()
        Catch ex As Exception
            HandleException(ex, storename)
        Finally
            If proxy IsNot Nothing Then
                proxy.Dispose()
                proxy = Nothing
            End If
        End Try

        Return result

    End Function

    ''' <summary>
    ''' Address-and-credentials form that also supplies serial number and service login, like the
    ''' matching GetDropShippers overload.
    ''' </summary>
    Function GetShippingMethods(ByVal basepath As String, ByVal credentials As System.Net.ICredentials, ByVal httpProxyCredentials As System.Net.ICredentials, ByVal serialNumber As String, ByVal serviceUsername As String, ByVal servicePassword As String) As ShippingMethod()

        If basepath = String.Empty Then Throw New ArgumentNullException("basepath")

        Dim result() As ShippingMethod
        Dim proxy As ShipperService.ShipperService

        Try
            proxy = GetProxy(basepath, credentials, httpProxyCredentials, serialNumber, serviceUsername, servicePassword)
            result = proxy.GetShippingMethods()
        Catch ex As Exception
            HandleException(ex, basepath, credentials, serviceUsername)
        Finally
            If proxy IsNot Nothing Then
                proxy.Dispose()
                proxy = Nothing
            End If
        End Try

        Return result

    End Function

    ''' <summary>
    ''' Passes shipments and options to the service as given and returns its dataset untouched;
    ''' unlike SendReceiveStoreTask, no returned rows are validated or backfilled.
    ''' </summary>
    Function SendShipments(ByVal storename As String, ByVal shipments As ShipperDataset, ByVal options As SendReceiveOptions) As ShipperDataset

        If storename = String.Empty Then Throw New ArgumentNullException("storename")

        Dim proxy As ShipperService.ShipperService
        Dim result As ShipperDataset

        Try
            proxy = GetProxy(storename)
            result = proxy.SendShipments(shipments, options)
        Catch ex As Exception
            HandleException(ex, storename)
        Finally
            If proxy IsNot Nothing Then
                proxy.Dispose()
                proxy = Nothing
            End If
        End Try

        Return result

    End Function

    ''' <summary>
    ''' Called by SendReceiveStoreTask, whose work item takes the dataset returned here in place of
    ''' the changes it sent.
    ''' </summary>
    Function SendReceiveShipments(ByVal storename As String, ByVal changes As ShipperDataset, ByVal options As SendReceiveOptions) As ShipperDataset

        If storename = String.Empty Then Throw New ArgumentNullException("storename")

        Dim proxy As ShipperService.ShipperService
        Dim result As ShipperDataset

        Try
            proxy = GetProxy(storename)
            result = proxy.SendReceiveShipments(changes, options)
        Catch ex As Exception
            HandleException(ex, storename)
        Finally
            If proxy IsNot Nothing Then
                proxy.Dispose()
                proxy = Nothing
            End If
        End Try

        Return result

    End Function

    ''' <summary>
    ''' Returns nothing; a failure surfaces only through HandleException, with the proxy disposed
    ''' either way.
    ''' </summary>
    Sub UpdateShipperAddress(ByVal storename As String, ByVal address As ShippingAddress)

        If storename = String.Empty Then Throw New ArgumentNullException("storename")

        Dim proxy As ShipperService.ShipperService

        Try
            proxy = GetProxy(storename)
            proxy.UpdateShipperAddress(address)
        Catch ex As Exception
            HandleException(ex, storename)
        Finally
            If proxy IsNot Nothing Then
                proxy.Dispose()
                proxy = Nothing
            End If
        End Try

    End Sub

#End Region

End Class
