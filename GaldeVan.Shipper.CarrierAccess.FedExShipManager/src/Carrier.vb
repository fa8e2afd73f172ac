' Connects the host program to a carrier's shipping application by passing shipments through an
' inbox (import) table and an outbox (export) table, reached through ShipManagerDatalayer. A
' shared constructor builds the extra-field definitions, the service name/code table and the icons
' once, and every instance returns those same objects. Initialize must succeed before any table
' operation: it installs mapping files, checks the database client, ODBC driver, DSN and both
' tables, and only then sets _isActive, which CleanUp clears again. Services are stored as codes
' in the tables and shown as names in the host, so reads turn codes into names and
' UpdateShipmentInInbox turns names back into codes.
Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports GaldeVan.Shipper.CarrierAccess

Public Class Carrier
    Inherits CarrierInterfaceBase
    Implements ICarrierInterface, IDisposable

#Region "Protected Data"

    ''' <summary>
    ''' Service display names paired with carrier codes. GetName maps a code to a name and GetCode
    ''' maps a name to a code. Shared, so every instance and caller of Services sees the same
    ''' collection.
    ''' </summary>
    Protected Shared _services As CarrierServiceCollection
    ''' <summary>
    ''' The four option fields that UpdateShipmentInInbox requires by key in its extraFields
    ''' argument. The keys here must match the keys that method reads.
    ''' </summary>
    Protected Shared _extraFields As ExtraFieldCollection
    ''' <summary>
    ''' Icons decoded once and handed out by reference. They stay alive until Dispose releases them.
    ''' </summary>
    Protected Shared _folderIcon As Bitmap
    Protected Shared _largeIcon As Bitmap
    Protected Shared _smallIcon As Bitmap

#End Region


#Region "Constructor"

    ''' <summary>
    ''' A VB shared constructor runs once, before the class is first used. If it throws, for example
    ''' because a named resource stream is missing and StreamReader rejects the Nothing stream, the
    ''' type cannot be initialized and the Carrier class cannot be used.
    ''' </summary>
    Shared Sub New()

        _extraFields = New ExtraFieldCollection

        ' Init the CarrierReference field, holding an identifier per carrier.
        Dim carrierReference As New ExtraField("CarrierReference")
        ' The second argument is the value that gets stored, as DefaultValue shows: it holds
        ' "OrderNumber", not the label.
        carrierReference.Choices.Add("Order Number", "OrderNumber")
        carrierReference.Choices.Add("Shipment ID", "ShipmentID")
        carrierReference.DefaultValue = "OrderNumber"
        ' The description is rich text from an embedded resource, read whole and then closed. The
        ' same reader variable is reused for each field below.
        Dim sReader As New StreamReader(Assembly.GetExecutingAssembly.GetManifestResourceStream("GaldeVan.Shipper.CarrierAccess.FedExShipManager.CarrierReference.rtf"))
        carrierReference.Description = sReader.ReadToEnd
        sReader.Close()
        carrierReference.FriendlyName = "Package Reference"
        _extraFields.Add(carrierReference)

        ' Init the PaymentType field, holding the payment type as string
        Dim paymentType As New ExtraField("PaymentType")
        ' These values reach Integer.Parse in UpdateShipmentInInbox, so each choice value must
        ' stay a whole-number string.
        paymentType.Choices.Add("Bill Sender", "1")
        paymentType.Choices.Add("Bill Recipient", "2")
        paymentType.Choices.Add("Bill Third Party", "3")
        paymentType.Choices.Add("FedEx Ground Collect", "4")
        paymentType.DefaultValue = "1"
        sReader = New StreamReader(Assembly.GetExecutingAssembly.GetManifestResourceStream("GaldeVan.Shipper.CarrierAccess.FedExShipManager.PaymentType.rtf"))
        paymentType.Description = sReader.ReadToEnd
        sReader.Close()
        paymentType.FriendlyName = "Payment Type"
        _extraFields.Add(paymentType)

        ' Init the PackageType field, holding the package type as string
        Dim packageType As New ExtraField("PackageType")
        ' Also parsed as an integer in UpdateShipmentInInbox. The values need not be consecutive.
        packageType.Choices.Add("Customer Packaging", "1")
        packageType.Choices.Add("FedEx Pak", "2")
        packageType.Choices.Add("FedEx Box", "3")
        packageType.Choices.Add("FedEx Tube", "4")
        packageType.Choices.Add("FedEx Envelope", "6")
        packageType.Choices.Add("FedEx 10G Box", "15")
        packageType.Choices.Add("FedEx 25G Box", "25")
        packageType.DefaultValue = "1"
        sReader = New StreamReader(Assembly.GetExecutingAssembly.GetManifestResourceStream("GaldeVan.Shipper.CarrierAccess.FedExShipManager.PackageType.rtf"))
        packageType.Description = sReader.ReadToEnd
        sReader.Close()
        packageType.FriendlyName = "Package Type"
        _extraFields.Add(packageType)

        ' Init the RecipientID field, holding the recipient field name as string
        Dim recipientId As New ExtraField("RecipientID")
        ' An empty value means no recipient ID is sent. Any other value is either the special case
        ' ShipToCompany or the name of a column that UpdateShipmentInInbox reads from the shipment
        ' row.
        recipientId.Choices.Add("(nothing)", String.Empty)
        recipientId.Choices.Add("Ship To Attention", "ShipToAttention")
        recipientId.Choices.Add("Ship To Company", "ShipToCompany")
        recipientId.DefaultValue = String.Empty
        recipientId.FriendlyName = "Recipient ID"
        sReader = New StreamReader(Assembly.GetExecutingAssembly.GetManifestResourceStream("GaldeVan.Shipper.CarrierAccess.FedExShipManager.RecipientID.rtf"))
        recipientId.Description = sReader.ReadToEnd
        sReader.Close()
        _extraFields.Add(recipientId)

        ' Each entry is a name, then a code. Reads show the name and writes send the code, so a
        ' name added here also needs a code the carrier table accepts.
        _services = New CarrierServiceCollection
        With _services
            .Add("Priority Overnight", "1")
            .Add("2 Day", "3")
            .Add("Standard Overnight", "5")
            .Add("First Overnight", "6")
            .Add("Express Saver", "20")
            ' UpdateShipmentInInbox switches between these two Ground names by the residential
            ' flag, so both names must stay in this table.
            .Add("Ground", "92")
            .Add("Ground Home Delivery", "90")
            .Add("1 Day Freight", "70")
            .Add("2 Day Freight", "80")
            .Add("3 Day Freight", "83")
            .Add("International Priority Overnight", "101")
            .Add("International First Overnight", "106")
            .Add("International Economy", "103")
            .Add("International Priority Freight", "170")
            .Add("International Economy Freight", "186")
        End With

        ' Cache the images
        _folderIcon = New Bitmap(Assembly.GetExecutingAssembly.GetManifestResourceStream("GaldeVan.Shipper.CarrierAccess.FedExShipManager.FolderIcon.png"), False)
        ' The resource streams are left open here, since the decoded bitmaps may still read from
        ' them while they are in use.
        _largeIcon = New Bitmap(Assembly.GetExecutingAssembly.GetManifestResourceStream("GaldeVan.Shipper.CarrierAccess.FedExShipManager.LargeIcon.png"), False)
        _smallIcon = New Bitmap(Assembly.GetExecutingAssembly.GetManifestResourceStream("GaldeVan.Shipper.CarrierAccess.FedExShipManager.SmallIcon.png"), False)

    End Sub

#End Region


#Region "IDisposable Interface"

    ''' <summary>
    ''' The bitmaps are shared by all instances, so they are disposed only when the last
    ''' instance is disposed.
    ''' </summary>
    Public Sub Dispose() Implements System.IDisposable.Dispose
        ' The shared icons are disposed only when ReleaseInstance returns True. Any instance that
        ' remains keeps returning the same bitmaps.
        If ReleaseInstance() Then
            _folderIcon.Dispose()
            _largeIcon.Dispose()
            _smallIcon.Dispose()
        End If

        ' Runs on every Dispose, whatever ReleaseInstance returns. The IsDisposed check stops a
        ' second Dispose from disposing the datalayer singleton again.
        If Not ShipManagerDatalayer.IsDisposed Then
            ShipManagerDatalayer.Instance.Dispose()
        End If
    End Sub

#End Region


#Region "ICarrierInterface Interface"

    Public ReadOnly Property Code() As String Implements ICarrierInterface.Code
        Get
            ' A fixed identifier for this carrier in the host.
            Return "FEDEX"
        End Get
    End Property

    Public ReadOnly Property ExtraFields() As ExtraFieldCollection Implements ICarrierInterface.ExtraFields
        Get
            Return _extraFields
        End Get
    End Property

    Public ReadOnly Property FolderIcon() As System.Drawing.Bitmap Implements ICarrierInterface.FolderIcon
        Get
            Return _folderIcon
        End Get
    End Property

    Public ReadOnly Property Guid() As String Implements ICarrierInterface.Guid
        Get
            ' Passed to every CarrierException, to the mapping-file install and uninstall, and
            ' written into each inbox row as ShipmentProcessor.
            Return "14E04115-637D-40b4-B31F-DE6642D82F33"
        End Get
    End Property

    Public ReadOnly Property IsActive() As Boolean Implements ICarrierInterface.IsActive
        Get
            ' True only after Initialize has finished every check, and False again after CleanUp.
            ' Every table method below checks this flag first.
            Return _isActive
        End Get
    End Property

    Public ReadOnly Property LargeIcon() As System.Drawing.Bitmap Implements ICarrierInterface.LargeIcon
        Get
            Return _largeIcon
        End Get
    End Property

    Public ReadOnly Property Name() As String Implements ICarrierInterface.Name
        Get
            ' Used in every error message this class builds.
            Return "FedEx Ship Manager"
        End Get
    End Property

    Public ReadOnly Property SmallIcon() As System.Drawing.Bitmap Implements ICarrierInterface.SmallIcon
        Get
            Return _smallIcon
        End Get
    End Property

    ''' <summary>
    ''' Passes the call on to the shared datalayer. Like the other table methods, it refuses to run
    ''' unless Initialize has succeeded.
    ''' </summary>
    Public Sub BeginUpdate() Implements ICarrierInterface.BeginUpdate
        If _isActive Then
            ShipManagerDatalayer.Instance.BeginUpdate()
        Else
            Throw New CarrierException(Guid, String.Concat(Name, " is not active."))
        End If
    End Sub

    Overloads Sub CleanUp() Implements ICarrierInterface.CleanUp
        ' With no argument, an uninstall error is passed on to the caller.
        CleanUp(True)
    End Sub

    Overloads Sub CleanUp(ByVal throwException As Boolean) Implements ICarrierInterface.CleanUp
        Try
            ' Removes the mapping files that Initialize installed under this carrier's Guid.
            FedExLibrary.UninstallMappingFiles(Guid)
        Catch ex As Exception
            If throwException Then
                Throw ex
            End If
        Finally
            ' Runs whether the uninstall failed or its error was swallowed, so after CleanUp the
            ' carrier is always inactive and must be initialized again.
            _isActive = False
        End Try
    End Sub

    Public Sub EndUpdate() Implements ICarrierInterface.EndUpdate
        If _isActive Then
            ShipManagerDatalayer.Instance.EndUpdate()
        Else
            Throw New CarrierException(Guid, String.Concat(Name, " is not active."))
        End If
    End Sub

    ''' <summary>
    ''' Reads pending import rows for the store. Each row is stamped with this carrier's Guid, and
    ''' its service code is replaced by the display name.
    ''' </summary>
    Public Function GetInboxShipments(ByVal storename As String) As DataAccess.ShipperService.ShipperDataset.ShipmentsDataTable Implements ICarrierInterface.GetInboxShipments
        If _isActive Then
            Try
                Dim shipments As DataAccess.ShipperService.ShipperDataset.ShipmentsDataTable = ShipManagerDatalayer.Instance.GetInboxShipments(storename)
                ' A Nothing result from the datalayer is returned unchanged, without being mapped.
                If Not (shipments Is Nothing) Then
                    For Each row As DataAccess.ShipperService.ShipperDataset.ShipmentsRow In shipments
                        row.ShipmentProcessor = Guid
                        Dim sname As String
                        If Not row.IsShipmentServiceNull Then
                            ' Only a non-empty name replaces the stored value, so a code with no
                            ' match keeps its raw value. With the table above, a row holding "92"
                            ' would read "Ground" if GetName looks up by code.
                            sname = _services.GetName(row.ShipmentService)
                            If sname <> String.Empty Then
                                row.ShipmentService = sname
                            End If
                        End If
                    Next
                End If
                Return shipments
            Catch ex As DataAccess.DataException
                Throw New CarrierException(Guid, String.Format("Can not read shipmenta from the carrier import table for {0}. The problem being reported is '{1}'.", Name, ex.Message))
            End Try
        Else
            Throw New CarrierException(Guid, String.Concat(Name, " is not active."))
        End If
    End Function

    ''' <summary>
    ''' Same code-to-name mapping as the inbox read, but export rows are not stamped with
    ''' ShipmentProcessor.
    ''' </summary>
    Public Function GetOutboxShipments(ByVal storename As String) As DataAccess.ShipperService.ShipperDataset.ShipmentsDataTable Implements ICarrierInterface.GetOutboxShipments
        If _isActive Then
            Try
                Dim shipments As DataAccess.ShipperService.ShipperDataset.ShipmentsDataTable = ShipManagerDatalayer.Instance.GetOutboxShipments(storename)
                If Not (shipments Is Nothing) Then
                    For Each row As DataAccess.ShipperService.ShipperDataset.ShipmentsRow In shipments
                        Dim sname As String
                        If Not row.IsShipmentServiceNull Then
                            sname = _services.GetName(row.ShipmentService)
                            If sname <> String.Empty Then
                                row.ShipmentService = sname
                            End If
                        End If
                    Next
                End If
                Return shipments
            Catch ex As DataAccess.DataException
                Throw New CarrierException(Guid, String.Format("Can not read shipments from the carrier import table for {0}. The problem being reported is '{1}'.", Name, ex.Message))
            End Try
        Else
            Throw New CarrierException(Guid, String.Concat(Name, " is not active."))
        End If
    End Function

    Public Sub Initialize() Implements ICarrierInterface.Initialize
        ' Cleared first, so that a failure at any step below leaves the carrier inactive.
        _isActive = False

        ' The returned path is not kept.
        FedExLibrary.GetIntegrationPath(Guid)

        ' Install the mapping files
        FedExLibrary.InstallMappingFiles(Guid)

        ' Test if the MDAC installation is valid
        Try
            DataAccess.DatabaseUtilities.TestMDAC()
        Catch ex As DataAccess.DataClientException
            ' Only a data-client error gets a carrier-specific message. The bare Throw below
            ' passes every other exception on with its stack trace intact.
            Throw New CarrierException(Guid, String.Format("The database client software on your computer is not adequate to exchange information with {0}. {1}", Name, ex.Message), ex)
        Catch ex As Exception
            Throw
        End Try

        ' Test the DSN
        Dim dsnName As String = System.Configuration.ConfigurationSettings.AppSettings("DSN.ShipManager")
        Try
            Dim driverName As String = "Microsoft Access Driver (*.mdb)"
            Dim installedDrivers As New System.Collections.Specialized.StringCollection
            installedDrivers.AddRange(DataAccess.ODBCLibrary.GetDrivers)
            ' StringCollection.IndexOf compares with exact string equality, so the driver name
            ' must match exactly as the ODBC library reports it.
            If installedDrivers.IndexOf(driverName) = -1 Then
                Throw New CarrierException(Guid, "The ODBC driver for MS Access is not installed. Please install this driver and try again.")
            End If
            Dim definedDsns As New System.Collections.Specialized.StringCollection
            definedDsns.AddRange(DataAccess.ODBCLibrary.GetDataSourceNames)
            If definedDsns.IndexOf(dsnName) = -1 Then
                Throw New CarrierException(Guid, String.Format("The ODBC DSN for {0} is not defined, which means that Shipper is not installed correctly. Please repair or re-install Shipper as soon as possible.", Name, dsnName))
            End If
        Catch ex As DataAccess.ODBCLibraryException
            ' Errors from the ODBC library while listing drivers or DSNs are reported as a missing
            ' driver, with the library's message appended.
            Throw New CarrierException(Guid, String.Format("The ODBC driver for MS Access is not installed. Please install this driver and try again. [{0}]", ex.Message), ex)
        End Try

        'Test the inbox table
        Try
            ' The inbox is checked before the outbox, and each failure is wrapped with the message
            ' of the exception it caught.
            ShipManagerDatalayer.Instance.TestInbox()
        Catch ex As Exception
            Throw New CarrierException(Guid, String.Format("The import table used to share information with {0} is not accessible. {1}", Name, ex.Message), ex)
        End Try

        'Test the outbox table
        Try
            ShipManagerDatalayer.Instance.TestOutbox()
        Catch ex As Exception
            Throw New CarrierException(Guid, String.Format("The export table used to share information with {0} is not accessible. {1}", Name, ex.Message), ex)
        End Try

        ' Reached only when every check above has passed without throwing.
        _isActive = True
    End Sub

    Public Function RemoveShipmentFromInbox(ByVal row As System.Data.DataRow) As Integer Implements ICarrierInterface.RemoveShipmentFromInbox
        If _isActive Then
            Try
                ' Returns the datalayer's Integer result unchanged.
                Return ShipManagerDatalayer.Instance.RemoveShipmentFromInbox(row)
            Catch ex As DataAccess.DataException
                Throw New CarrierException(Guid, String.Format("Can not remove shipment from the carrier import table for {0}. The problem being reported is '{1}'.", Name, ex.Message))
            End Try
        Else
            Throw New CarrierException(Guid, String.Concat(Name, " is not active."))
        End If
    End Function

    Public Function RemoveShipmentFromOutbox(ByVal row As System.Data.DataRow) As Integer Implements ICarrierInterface.RemoveShipmentFromOutbox
        If _isActive Then
            Try
                Return ShipManagerDatalayer.Instance.RemoveShipmentFromOutbox(row)
            Catch ex As DataAccess.DataException
                Throw New CarrierException(Guid, String.Format("Can not remove shipment from the carrier export table for {0}. The problem being reported is '{1}'.", Name, ex.Message))
            End Try
        Else
            Throw New CarrierException(Guid, String.Concat(Name, " is not active."))
        End If
    End Function

    Public Function RemoveShipments(ByVal storename As String) As Integer Implements ICarrierInterface.RemoveShipments
        If _isActive Then
            Try
                ' Covers both tables for the store in one datalayer call, as the error text says.
                Return ShipManagerDatalayer.Instance.RemoveShipments(storename)
            Catch ex As DataAccess.DataException
                Throw New CarrierException(Guid, String.Format("Can not remove shipment from the carrier import/export tables for {0}. The problem being reported is '{1}'.", Name, ex.Message))
            End Try
        Else
            Throw New CarrierException(Guid, String.Concat(Name, " is not active."))
        End If
    End Function

    Public Function Services() As CarrierServiceCollection Implements ICarrierInterface.Services
        ' Returns the shared instance itself, so changes made by a caller affect every instance.
        Return _services
    End Function

    ''' <summary>
    ''' Writes one shipment to the import table. The host row is changed for the carrier's format
    ''' first, and its service value is restored in Finally. Example: a residential row holding
    ''' "Ground" is sent as the code for "Ground Home Delivery" (90 in the table above), and
    ''' afterwards the row reads "Ground Home Delivery".
    ''' </summary>
    Public Function UpdateShipmentInInbox(ByVal shipment As DataAccess.ShipperService.ShipperDataset.ShipmentsRow, ByVal extraFields As System.Collections.Specialized.NameValueCollection) As Integer Implements ICarrierInterface.UpdateShipmentInInbox
        If _isActive Then
            ' Keep the service name to restore it afterwards
            Dim serviceName As String = Nothing
            ' Recorded before the service is set to an empty string below, so Finally can set the
            ' column back to null.
            Dim serviceWasNull As Boolean = shipment.IsShipmentServiceNull
            ' Company value moved to the attention name, if any
            Dim movedCompany As String = Nothing

            Try

                ' Ensure ship to attention name is not empty
                If shipment.IsShipToAttentionNull OrElse shipment.ShipToAttention = String.Empty Then
                    ' With no attention name, the company moves into the attention field and the
                    ' company is cleared. Finally does not undo this, so the row keeps the moved
                    ' values after the call.
                    shipment.ShipToAttention = shipment.ShipToCompany
                    movedCompany = shipment.ShipToCompany
                    shipment.ShipToCompany = String.Empty
                End If

                ' Ensure Service is not NULL
                If shipment.IsShipmentServiceNull Then
                    shipment.ShipmentService = String.Empty
                End If

                ' Set proper residential vs commercial add-on
                If Not shipment.IsShipToIsResidentialNull Then
                    If shipment.ShipToIsResidential AndAlso shipment.ShipmentService = "Ground" Then
                        shipment.ShipmentService = "Ground Home Delivery"
                    ElseIf Not shipment.ShipToIsResidential AndAlso shipment.ShipmentService = "Ground Home Delivery" Then
                        shipment.ShipmentService = "Ground"
                    End If
                End If

                ' Convert the service to a validated carrier code
                serviceName = shipment.ShipmentService
                shipment.ShipmentService = _services.GetCode(shipment.ShipmentService)

                ' Validate extra fields
                If extraFields.Item("CarrierReference") Is Nothing Then
                    Throw New ArgumentNullException("CarrierReference")
                End If
                If extraFields.Item("PaymentType") Is Nothing Then
                    Throw New ArgumentNullException("BillingOption")
                End If
                If extraFields.Item("PackageType") Is Nothing Then
                    Throw New ArgumentNullException("PackageType")
                End If
                If extraFields.Item("RecipientID") Is Nothing Then
                    Throw New ArgumentNullException("RecipientID")
                End If

                ' Extract the reference to the RecipientID field, if any
                Dim shipToId As String
                If extraFields.Item("RecipientID") = String.Empty Then
                    shipToId = String.Empty
                ElseIf extraFields.Item("RecipientID") = "ShipToCompany" AndAlso movedCompany IsNot Nothing Then
                    shipToId = movedCompany
                Else
                    ' The extra-field value is used as a column name on the row. Convert.ToString
                    ' turns a DBNull column into an empty string.
                    shipToId = Convert.ToString(shipment(extraFields.Item("RecipientID")))
                End If

                ' If the shipment is insured, make sure that it is insured for the stated value
                Dim shipmentValue As Decimal = shipment.ShipmentValue
                ' Uninsured shipments are sent with a value of zero. Example: a row worth 150 with
                ' ShipmentIsInsured False is sent as 0.
                If Not shipment.ShipmentIsInsured Then
                    shipmentValue = Decimal.Zero
                End If

                ' Update shipment for FedEx
                Return ShipManagerDatalayer.Instance.UpdateShipmentInInbox(shipment, extraFields.Item("CarrierReference"), Integer.Parse(extraFields.Item("PaymentType")), Integer.Parse(extraFields.Item("PackageType")), shipToId, shipmentValue)

            Catch ex As DataAccess.DataException
                Throw New CarrierException(Guid, String.Format("Can not update shipment in the carrier import table for {0}. The problem being reported is '{1}'.", Name, ex.Message))
            Finally
                ' Errors while restoring are swallowed, so they cannot replace the exception or
                ' the result from the Try block.
                Try
                    If serviceWasNull Then
                        shipment.SetShipmentServiceNull()
                    ElseIf serviceName IsNot Nothing Then
                        shipment.ShipmentService = serviceName
                    End If
                Catch
                End Try
            End Try
        End If
        ' Reached only when the carrier is inactive, because the active branch always either
        ' returns or throws.
        Throw New CarrierException(Guid, String.Concat(Name, " is not active."))
    End Function

#End Region

End Class
