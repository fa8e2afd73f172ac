Imports GaldeVan.Shipper.Config
Imports GaldeVan.Shipper.CarrierAccess
Imports GaldeVan.Shipper.DataAccess
Imports GaldeVan.Shipper.DataAccess.ShipperService

' The start of the subject and the send/receive work item, the parts of the class that its
' other file calls.
Partial Public Class ShipperSubject

    ''' <summary>
    ''' Loads the offline data, starts the carriers that the configuration enables (a carrier
    ''' works only once initialized; a failure is reported as a carrier error), and tells the
    ''' observers to build their lookup data (the store tree). The host calls it once, after its
    ''' panes observe the subject.
    ''' </summary>
    Public Sub Start()
        LoadLocalData()
        For Each carrier As ICarrierInterface In Wrapper.FindCarriers
            Dim setting As CarrierSettings = ShipperConfiguration.Instance.CarrierSettings(carrier.Guid)
            If Not setting Is Nothing AndAlso setting.Enabled Then
                Try
                    carrier.Initialize()
                Catch ex As CarrierException
                    OnCarrierError(carrier.Guid, ex.Message)
                End Try
            End If
        Next carrier
        PrepareLookupTables()
    End Sub

    ''' <summary>
    ''' WaitCallback queued by SendReceiveShipments: state is the store name, or an empty string
    ''' for every configured store. The agent works on a copy of the local data (it disposes the
    ''' copy when it is done) and raises SendReceiveComplete, which merges the answers and ends
    ''' the synchronization.
    ''' </summary>
    Private Sub StartSendReceive(ByVal state As Object)
        Try
            Dim storename As String = Convert.ToString(state)
            Dim storenames As New ArrayList
            If storename = String.Empty Then
                For Each config As StoreConfig In ShipperConfiguration.Instance.Stores
                    storenames.Add(config.Name)
                Next config
            Else
                storenames.Add(storename)
            End If
            Dim source As ShipperDataset = CType(_shipperDataset.Copy(), ShipperDataset)
            _serviceAgent.SendReceiveTask(New WebServicesAgentBase.SendReceiveWork(CType(storenames.ToArray(GetType(String)), String()), source))
        Catch ex As Exception
            OnSynchronizationFinished()
            MyExceptionManager.Publish(ex)
        End Try
    End Sub

End Class
