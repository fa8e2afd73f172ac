' Connects the shipper to an external USPS shipping program as a carrier, exchanging shipment rows
' through an import table (inbox) and an export table (outbox) reached via
' GalaxyDatalayer.Instance. The static constructor builds shared state once: the service list, one
' extra field and three icons, which the read-only properties hand out. Initialize must succeed
' before any inbox, outbox or update call, because it alone sets _IsActive after checking the
' database client, the ODBC driver and DSN, and both tables. Each data method checks _IsActive,
' forwards to the data layer, translates service values through _Services and wraps DataException
' in CarrierException.
Imports System.IO
Imports System.Collections.Specialized
Imports GaldeVan.Shipper.CarrierAccess
Imports GaldeVan.Shipper.DataAccess
Imports GaldeVan.Shipper.DataAccess.ShipperService

Public Class Carrier : Inherits CarrierInterfaceBase : Implements ICarrierInterface, IDisposable
  ''' <summary>
  ''' Shared, so every Carrier instance in the AppDomain reads the same service list, extra fields
  ''' and icons built once in the static constructor.
  ''' </summary>
  Protected Shared _Services As CarrierServiceCollection
  Protected Shared _ExtraFields As ExtraFieldCollection
  Protected Shared _FolderIcon As System.Drawing.Bitmap
  Protected Shared _LargeIcon As System.Drawing.Bitmap
  Protected Shared _SmallIcon As System.Drawing.Bitmap

  ''' <summary>
  ''' Runs once, before the first use of Carrier. If any embedded resource named below cannot be
  ''' found, the stream is Nothing and construction fails, leaving the type unusable.
  ''' </summary>
  Shared Sub New()
    _ExtraFields = New ExtraFieldCollection
    ' The CarrierReference field lets the user choose what the shipper sends as the reference.
    ' UpdateShipmentInInbox requires a value under this same key.
    Dim referenceid As ExtraField = New ExtraField("CarrierReference")
    referenceid.Choices.Add("Order Number", "OrderNumber")
    referenceid.Choices.Add("Shipment ID", "ShipmentID")
    referenceid.DefaultValue = "OrderNumber"
    ' The field description is RTF text read from an embedded resource. The reader is closed right
    ' after so the resource stream is not left open.
    Dim reader As StreamReader = New StreamReader(System.Reflection. _
      Assembly.GetExecutingAssembly.GetManifestResourceStream( _
      "GaldeVan.Shipper.CarrierAccess.EndiciaGalaxy.CarrierReference.rtf"))
    referenceid.Description = reader.ReadToEnd
    reader.Close()
    referenceid.FriendlyName = "Reference ID"
    _ExtraFields.Add(referenceid)

    _Services = New CarrierServiceCollection
    ' Each entry is added as a display label followed by a service code. GetName and GetCode are
    ' applied in the shipment methods to convert values between the shipper's rows and the tables.
    _Services.Add("Default", "Default")
    _Services.Add("First-Class Letter", "FIRSTLETTER")
    _Services.Add("First-Class Large Envelope (Flat)", "FIRSTLARGEENVELOPEFLAT")
    _Services.Add("First-Class Package", "FIRSTPACKAGE")
    _Services.Add("Priority Mail", "PRIORITY")
    _Services.Add("Priority Mail Flat Rate Envelope", "PRIORITYFLATRATEENVELOPE")
    _Services.Add("Priority Mail Flat Rate Box", "PRIORITYFLATRATEBOX")
    _Services.Add("Parcel Post", "PARCELPOST")
    _Services.Add("Parcel Post (non-machinable)", "PARCELPOSTNONMACHINABLE")
    _Services.Add("Library Mail", "LIBRARYMAIL")
    _Services.Add("Media Mail", "MEDIAMAIL")
    _Services.Add("Bound Printed Parcel", "BOUNDPRINTEDMATTER")
    _Services.Add("Express Mail", "EXPRESS")
    _Services.Add("Express Mail Flat Rate Envelope", "EXPRESSFLATRATEENVELOPE")
    _Services.Add("First-Class Mail Intl", "INTLFIRST")
    _Services.Add("First-Class Mail Intl Package", "INTLFIRSTPKG")
    _Services.Add("Priority Mail Intl", "INTLPRIORITY")
    _Services.Add("Priority Mail Intl Flat Rate Envelope", "INTLPRIORITYFLATRATEENVELOPE")
    _Services.Add("Priority Mail Intl Flat Rate Box", "INTLPRIORITYFLATRATEBOX")
    _Services.Add("Express Mail Intl", "INTLEXPRESS")
    _Services.Add("Express Mail Intl Flat Rate Envelope", "INTLEXPRESSFLATRATEENVELOPE")
    _Services.Add("M-Bag Intl", "INTLMBAG")

    ' Passing False to the Bitmap constructor loads each image without colour correction.
    _FolderIcon = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("GaldeVan.Shipper.CarrierAccess.EndiciaGalaxy.FolderIcon.png"), False)
    _LargeIcon = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("GaldeVan.Shipper.CarrierAccess.EndiciaGalaxy.LargeIcon.png"), False)
    _SmallIcon = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("GaldeVan.Shipper.CarrierAccess.EndiciaGalaxy.SmallIcon.png"), False)
  End Sub

  Public Sub Dispose() Implements IDisposable.Dispose
    ' Shared state is released only when ReleaseInstance returns True. Otherwise Dispose returns
    ' without touching the icons or the data layer.
    If Not ReleaseInstance() Then Return
    ' These bitmaps are shared, so disposing them here affects every instance that still holds
    ' them.
    Carrier._FolderIcon.Dispose()
    Carrier._LargeIcon.Dispose()
    Carrier._SmallIcon.Dispose()
    ' Checking IsDisposed first means Dispose is called on the data-layer instance only while it
    ' is not already disposed.
    If Not GaldeVan.Shipper.CarrierAccess.EndiciaGalaxy.GalaxyDatalayer.IsDisposed Then
      GaldeVan.Shipper.CarrierAccess.EndiciaGalaxy.GalaxyDatalayer.Instance.Dispose()
    End If
  End Sub

  Public ReadOnly Property Code() As String Implements GaldeVan.Shipper.CarrierAccess.ICarrierInterface.Code
    Get
      Return "USPS"
    End Get
  End Property

  Public ReadOnly Property ExtraFields() As GaldeVan.Shipper.CarrierAccess.ExtraFieldCollection Implements GaldeVan.Shipper.CarrierAccess.ICarrierInterface.ExtraFields
    Get
      Return _ExtraFields
    End Get
  End Property


  Public ReadOnly Property FolderIcon() As System.Drawing.Bitmap Implements GaldeVan.Shipper.CarrierAccess.ICarrierInterface.FolderIcon
    Get
      Return _FolderIcon
    End Get
  End Property

  Public ReadOnly Property Guid() As String Implements GaldeVan.Shipper.CarrierAccess.ICarrierInterface.Guid
    Get
      ' The carrier is identified by this fixed string. It is passed to every CarrierException and
      ' to CreateMaps and RemoveMaps, and inbox rows are stamped with it.
      Return "2B061F7A-152B-4BC0-B893-01D2015B349D"
    End Get
  End Property

  Public ReadOnly Property IsActive() As Boolean Implements GaldeVan.Shipper.CarrierAccess.ICarrierInterface.IsActive
    Get
      Return Me._IsActive
    End Get
  End Property

  Public ReadOnly Property LargeIcon() As System.Drawing.Bitmap Implements GaldeVan.Shipper.CarrierAccess.ICarrierInterface.LargeIcon
    Get
      Return _LargeIcon
    End Get
  End Property

  Public ReadOnly Property Name() As String Implements GaldeVan.Shipper.CarrierAccess.ICarrierInterface.Name
    Get
      Return "Endica Galaxy"
    End Get
  End Property



  Public ReadOnly Property SmallIcon() As System.Drawing.Bitmap Implements GaldeVan.Shipper.CarrierAccess.ICarrierInterface.SmallIcon
    Get
      Return _SmallIcon
    End Get
  End Property

  Public Sub BeginUpdate() Implements GaldeVan.Shipper.CarrierAccess.ICarrierInterface.BeginUpdate
    ' Like the other data calls, this is allowed only after Initialize has completed every check.
    If Me._IsActive Then
      GaldeVan.Shipper.CarrierAccess.EndiciaGalaxy.GalaxyDatalayer.Instance.BeginUpdate()
    Else
      Throw New CarrierException(Guid, Me.Name & " is not active.")
    End If
  End Sub

  Public Sub CleanUp() Implements GaldeVan.Shipper.CarrierAccess.ICarrierInterface.CleanUp
    ' The parameterless form always rethrows failures from RemoveMaps.
    CleanUp(True)
  End Sub

  ''' <summary>
  ''' Removes the maps that Initialize created for this Guid. The Finally block clears _IsActive
  ''' even when RemoveMaps fails, so every guarded method refuses work after CleanUp, and
  ''' throwException decides only whether the failure reaches the caller.
  ''' </summary>
  Public Sub CleanUp(ByVal throwException As Boolean) Implements GaldeVan.Shipper.CarrierAccess.ICarrierInterface.CleanUp
    Try
      GaldeVan.Shipper.CarrierAccess.EndiciaGalaxy.EndiciaLibrary.RemoveMaps(Me.Guid)
    Catch ex As Exception
      If throwException Then
        Throw ex
      End If
    Finally
      Me._IsActive = False
    End Try
  End Sub

  Public Sub EndUpdate() Implements GaldeVan.Shipper.CarrierAccess.ICarrierInterface.EndUpdate
    If Me._IsActive Then
      GaldeVan.Shipper.CarrierAccess.EndiciaGalaxy.GalaxyDatalayer.Instance.EndUpdate()
    Else
      Throw New CarrierException(Guid, Me.Name & " is not active.")
    End If
  End Sub

  ''' <summary>
  ''' Reads the rows waiting in the import table for a store. Each row is stamped with this
  ''' carrier's Guid as ShipmentProcessor, and its service value is passed through GetName. A
  ''' Nothing table is returned as is.
  ''' </summary>
  Public Function GetInboxShipments(ByVal storename As String) As GaldeVan.Shipper.DataAccess.ShipperService.ShipperDataset.ShipmentsDataTable Implements GaldeVan.Shipper.CarrierAccess.ICarrierInterface.GetInboxShipments
    If Me._IsActive Then
      Try
        Dim retVal As ShipperDataset.ShipmentsDataTable = GaldeVan.Shipper.CarrierAccess.EndiciaGalaxy.GalaxyDatalayer.Instance.GetInboxShipments(storename)
        If Not retVal Is Nothing Then
          For Each row As ShipperDataset.ShipmentsRow In retVal
            row.ShipmentProcessor = Me.Guid
            If Not row.IsShipmentServiceNull Then
              Dim service As String = _Services.GetName(row.ShipmentService)
              ' The label replaces the stored value only when GetName returns a non-empty result.
              ' For example, if GetName maps PRIORITY to "Priority Mail", the row shows the label,
              ' while an unknown code is left unchanged.
              If service <> String.Empty Then row.ShipmentService = service
            End If
          Next
        End If
        Return retVal
      Catch ex As DataException
        Throw New CarrierException(Guid, String.Format("Can not read shipments " & _
          "from the carrier import table for {0}. The problem being reported is '{1}'.", _
          Me.Name, ex.Message))
      End Try
    Else
      Throw New CarrierException(Guid, Me.Name & " is not active.")
    End If
  End Function

  ''' <summary>
  ''' Same translation as the inbox read, except that outbox rows are not stamped with
  ''' ShipmentProcessor.
  ''' </summary>
  Public Function GetOutboxShipments(ByVal storename As String) As GaldeVan.Shipper.DataAccess.ShipperService.ShipperDataset.ShipmentsDataTable Implements GaldeVan.Shipper.CarrierAccess.ICarrierInterface.GetOutboxShipments
    If Me._IsActive Then
      Try
        Dim retVal As ShipperDataset.ShipmentsDataTable = GaldeVan.Shipper.CarrierAccess.EndiciaGalaxy.GalaxyDatalayer.Instance.GetOutboxShipments(storename)
        If Not retVal Is Nothing Then
          For Each row As ShipperDataset.ShipmentsRow In retVal
            If Not row.IsShipmentServiceNull Then
              Dim service As String = _Services.GetName(row.ShipmentService)
              If service <> String.Empty Then row.ShipmentService = service
            End If
          Next
        End If
        Return retVal
      Catch ex As DataException
        Throw New CarrierException(Guid, String.Format("Can not read shipments " & _
          "from the carrier import table for {0}. The problem being reported is '{1}'.", _
          Me.Name, ex.Message))
      End Try
    Else
      Throw New CarrierException(Guid, Me.Name & " is not active.")
    End If
  End Function

  ''' <summary>
  ''' Clears _IsActive first, so a failure at any step below leaves the carrier inactive and every
  ''' guarded method throws "not active". Steps run in order: maps, database client, ODBC driver,
  ''' DSN, import table, export table.
  ''' </summary>
  Public Sub Initialize() Implements GaldeVan.Shipper.CarrierAccess.ICarrierInterface.Initialize
    Me._IsActive = False

    ' Maps are created before the checks and are not removed here if a later check fails. Only
    ' CleanUp removes them.
    GaldeVan.Shipper.CarrierAccess.EndiciaGalaxy.EndiciaLibrary.CreateMaps(Me.Guid)

    Try
      ' A DataClientException gets a user-readable message with the original as inner exception.
      ' Any other exception is rethrown unchanged.
      DatabaseUtilities.TestMDAC()
    Catch ex As DataClientException
      Throw New CarrierException(Guid, String.Format("The database client software " & _
        "on your computer is not adequate to exchange information with {0}. {1}", _
        Me.Name, ex.Message), ex)
    Catch ex As Exception
      Throw
    End Try

    ' If the DSN.Galaxy setting is absent, dsn is Nothing, which matches no listed name, so the
    ' DSN check below throws.
    Dim dsn As String = System.Configuration.ConfigurationSettings.AppSettings("DSN.Galaxy")
    Try
      Dim driver As String = "Microsoft Access Driver (*.mdb)"
      Dim drivers As StringCollection = New StringCollection
      drivers.AddRange(ODBCLibrary.GetDrivers)
      ' IndexOf compares whole strings exactly, so the installed driver name must match this text
      ' character for character.
      If drivers.IndexOf(driver) = -1 Then
        Throw New CarrierException(Guid, String.Format("The ODBC driver for MS Access " & _
          "is not installed. Please install this driver and try again."))
      End If
      Dim sources As StringCollection = New StringCollection
      sources.AddRange(ODBCLibrary.GetDataSourceNames)
      If sources.IndexOf(dsn) = -1 Then
        Throw New CarrierException(Guid, String.Format("The ODBC DSN for {0} is " & _
          "not defined, which means that Shipper is not installed " & _
          "correctly. Please repair or re-install Shipper as soon as " & _
          "possible.", Me.Name, dsn))
      End If
    Catch ex As ODBCLibraryException
      Throw New CarrierException(Guid, String.Format("The ODBC driver for MS Access " & _
        "is not installed. Please install this driver and try again. [{0}]", ex.Message), ex)
    End Try

    Try
      ' Each table is probed separately so the message says whether the import or the export table
      ' is unreachable. The original exception is kept as the inner exception.
      GaldeVan.Shipper.CarrierAccess.EndiciaGalaxy.GalaxyDatalayer.Instance.TestInbox()
    Catch ex As Exception
      Throw New CarrierException(Guid, String.Format("The import table used to share " & _
        "information with {0} is not accessible. {1}", Me.Name, ex.Message), ex)
    End Try

    Try
      GaldeVan.Shipper.CarrierAccess.EndiciaGalaxy.GalaxyDatalayer.Instance.TestOutbox()
    Catch ex As Exception
      Throw New CarrierException(Guid, String.Format("The export table used to share " & _
        "information with {0} is not accessible. {1}", Me.Name, ex.Message), ex)
    End Try

    ' Reached only when every check passed.
    Me._IsActive = True
  End Sub

  ''' <summary>
  ''' Returns whatever count the data layer reports for the removal, wrapping only DataException.
  ''' </summary>
  Public Function RemoveShipmentFromInbox(ByVal row As System.Data.DataRow) As Integer Implements GaldeVan.Shipper.CarrierAccess.ICarrierInterface.RemoveShipmentFromInbox
    If Me._IsActive Then
      Try
        Return GaldeVan.Shipper.CarrierAccess.EndiciaGalaxy.GalaxyDatalayer.Instance.RemoveShipmentFromInbox(row)
      Catch ex As DataException
        Throw New CarrierException(Guid, String.Format("Can not remove shipment " & _
          "from the carrier import table for {0}. The problem being reported is '{1}'.", _
          Me.Name, ex.Message))
      End Try
    Else
      Throw New CarrierException(Guid, Me.Name & " is not active.")
    End If
  End Function

  Public Function RemoveShipmentFromOutbox(ByVal row As System.Data.DataRow) As Integer Implements GaldeVan.Shipper.CarrierAccess.ICarrierInterface.RemoveShipmentFromOutbox
    If Me._IsActive Then
      Try
        Return GaldeVan.Shipper.CarrierAccess.EndiciaGalaxy.GalaxyDatalayer.Instance.RemoveShipmentFromOutbox(row)
      Catch ex As DataException
        Throw New CarrierException(Guid, String.Format("Can not remove shipment " & _
          "from the carrier export table for {0}. The problem being reported is '{1}'.", _
          Me.Name, ex.Message))
      End Try
    Else
      Throw New CarrierException(Guid, Me.Name & " is not active.")
    End If
  End Function

  ''' <summary>
  ''' Clears a store's shipments from both the import and export tables in one data-layer call and
  ''' returns its count.
  ''' </summary>
  Public Function RemoveShipments(ByVal storename As String) As Integer Implements GaldeVan.Shipper.CarrierAccess.ICarrierInterface.RemoveShipments
    If Me._IsActive Then
      Try
        Return GaldeVan.Shipper.CarrierAccess.EndiciaGalaxy.GalaxyDatalayer.Instance.RemoveShipments(storename)
      Catch ex As DataException
        Throw New CarrierException(Guid, String.Format("Can not remove shipment " & _
        "from the carrier import/export tables for {0}. The problem being reported is '{1}'.", _
        Me.Name, ex.Message))
      End Try
    Else
      Throw New CarrierException(Guid, Me.Name & " is not active.")
    End If
  End Function

  Public Function Services() As GaldeVan.Shipper.CarrierAccess.CarrierServiceCollection Implements GaldeVan.Shipper.CarrierAccess.ICarrierInterface.Services
    Return _Services
  End Function

  ''' <summary>
  ''' Writes a shipment into the import table. The row's service label is temporarily converted to a
  ''' code for the write, and the Finally block puts the original value, or null, back on the
  ''' caller's row.
  ''' </summary>
  Public Function UpdateShipmentInInbox(ByVal shipment As GaldeVan.Shipper.DataAccess.ShipperService.ShipperDataset.ShipmentsRow, ByVal extraFields As System.Collections.Specialized.NameValueCollection) As Integer Implements GaldeVan.Shipper.CarrierAccess.ICarrierInterface.UpdateShipmentInInbox
    If Me._IsActive Then
      Dim service As String = String.Empty
      Dim serviceWasNull As Boolean = shipment.IsShipmentServiceNull
      If Not shipment.IsShipmentServiceNull Then service = shipment.ShipmentService
      Try
        ' When there is no attention name, the company moves into ShipToAttention and
        ' ShipToCompany is blanked. Unlike the service, this change stays on the row after the
        ' call.
        If shipment.IsShipToAttentionNull OrElse shipment.ShipToAttention = String.Empty Then
          shipment.ShipToAttention = shipment.ShipToCompany
          shipment.ShipToCompany = String.Empty
        End If
        ' A null service is sent as String.Empty through GetCode, so the result depends on how
        ' GetCode treats an empty label.
        shipment.ShipmentService = _Services.GetCode(service)
        ' A missing CarrierReference raises ArgumentNullException, which the DataException handler
        ' does not catch. The Finally block still restores the service.
        If extraFields("CarrierReference") Is Nothing Then Throw New ArgumentNullException("CarrierReference")
        Return GaldeVan.Shipper.CarrierAccess.EndiciaGalaxy.GalaxyDatalayer.Instance.UpdateShipmentInInbox(shipment, extraFields("CarrierReference"))
      Catch ex As DataException
        Throw New CarrierException(Guid, String.Format("Can not update shipment " & _
          "in the carrier import table for {0}. The problem being reported is '{1}'.", _
          Me.Name, ex.Message))
      Finally
        ' Errors while restoring the service are swallowed so they cannot replace the exception,
        ' or the return value, of the write above.
        Try
          If serviceWasNull Then
            shipment.SetShipmentServiceNull()
          Else
            shipment.ShipmentService = service
          End If
        Catch
        End Try
      End Try
    End If
    ' Reached only when _IsActive is False, since the active branch always returns or throws.
    Throw New CarrierException(Guid, Me.Name & " is not active.")
  End Function
End Class
