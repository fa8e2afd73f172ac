Imports GaldeVan.Shipper.CarrierAccess
Imports GaldeVan.Shipper.DataAccess
Imports GaldeVan.Shipper.DataAccess.ShipperService

Public Class Carrier
    Inherits CarrierInterfaceBase
    Implements ICarrierInterface
    Implements IDisposable

    ' ****** PROTECTED MEMBERS *****
    ' These values cannot be changed at runtime
    '
    Protected Shared _services As CarrierServiceCollection
    Protected Shared _extraFields As ExtraFieldCollection
    Protected Shared _folderIcon As System.Drawing.Bitmap
    Protected Shared _largeIcon As System.Drawing.Bitmap
    Protected Shared _smallIcon As System.Drawing.Bitmap

    ' ****** CONSTRUCTORS ******
    '
    Shared Sub New()
        ' Load the extra fields into memory.
        '
        _extraFields = New ExtraFieldCollection

        ' First, we have to have a carrier reference
        '
        Dim loadField As ExtraField
        Dim reader As IO.StreamReader

        ' Create the field.
        '
        loadField = New ExtraField("CarrierReference")
        ' Each choice pairs a display text with a stored value. The DefaultValue below matches
        ' the second argument, and that second argument is the value UpdateShipmentInInbox
        ' receives.
        loadField.Choices.Add("Order Number", "OrderNumber")
        loadField.Choices.Add("Shipment ID", "ShipmentID")
        loadField.DefaultValue = "OrderNumber"

        ' Load the description from the RTF file, close the reader - clean up
        '
        reader = New IO.StreamReader(Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream( _
            "GaldeVan.Shipper.CarrierAccess.DHLEasyShip.CarrierReference.rtf"))
        loadField.Description = reader.ReadToEnd()
        reader.Close()

        ' Complete property assignments for the field.
        '
        loadField.FriendlyName = "Shipment ID"

        ' Add the field to the collection.
        '
        _extraFields.Add(loadField)


        ' Second, we have to have the shipper ID
        '
        loadField = New ExtraField("ShipperID")
        loadField.DefaultValue = String.Empty
        loadField.FriendlyName = "Shipper ID"
        reader = New IO.StreamReader(Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream( _
            "GaldeVan.Shipper.CarrierAccess.DHLEasyShip.ShipperID.rtf"))
        loadField.Description = reader.ReadToEnd()
        reader.Close()
        _extraFields.Add(loadField)

        ' Third, we have to have a payment type
        '
        loadField = New ExtraField("PaymentType")
        loadField.Choices.Add("Shipper", "S")
        loadField.Choices.Add("Recipient", "R")
        loadField.Choices.Add("Third Party", "T")
        ' "S" matches the Shipper choice above. The single-letter values are what gets passed
        ' on to the data layer.
        loadField.DefaultValue = "S"
        reader = New IO.StreamReader(Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream( _
            "GaldeVan.Shipper.CarrierAccess.DHLEasyShip.PaymentType.rtf"))
        loadField.Description = reader.ReadToEnd()
        reader.Close()
        loadField.FriendlyName = "Bill Type"

        ' Add the field to the collection.
        '
        _extraFields.Add(loadField)

        ' INFORMATION
        ' The services that DHL Easy Ship supports are put into a collection for easy
        ' access later.
        '
        _services = New CarrierServiceCollection
        ' These names are shown to the user, and the codes are what the shared tables hold.
        ' GetName and GetCode map between them in both directions, so each name and each code
        ' has to stay unique for a round trip to give back the same value.
        With _services
            .Add("Next Day 10:30 am Letter", "1")
            .Add("Next Day 10:30 am", "2")
            .Add("Next Day 12:00 pm Letter", "3")
            .Add("Next Day 12:00 pm", "4")
            .Add("Next Day 3:00 pm Letter", "5")
            .Add("Next Day 3:00 pm", "6")
            .Add("2nd Day Letter", "7")
            .Add("2nd Day", "8")
            .Add("Ground", "9")

            .Add("International Document Letter", "100")
            .Add("International Document", "101")
            .Add("Worldwide Priority Express", "102")
            .Add("Global Mail Priority", "103")
            .Add("Global Mail Standard", "104")
            .Add("Global Mail Economy", "105")
            .Add("Global Mail IPA", "106")
            .Add("Global Mail ISAL", "107")
            .Add("Global Mail Publications Priority", "108")
            .Add("Global Mail Publications Standard", "109")
            .Add("Global Mail Publications Economy", "110")
            .Add("Global Mail Parcels Priority", "111")
            .Add("Global Mail Parcels Standard", "112")
            .Add("Global Mail Parcels Economy", "113")
            .Add("Global Mail Canada Lettermail", "114")
            .Add("Global Mail Canada Admail", "115")
            .Add("Global Mail Canada Publications", "116")
        End With

        'When making changes to this class you can replace each of the following
        'files with a file containing your logo and an single icon. Make sure
        'that the "Build Action" for each file is set to "Embedded Resource"
        'in Visual Studio.
        _folderIcon = New System.Drawing.Bitmap(Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream( _
            "GaldeVan.Shipper.CarrierAccess.DHLEasyShip.FolderIcon.png"), False)
        _largeIcon = New System.Drawing.Bitmap(Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream( _
            "GaldeVan.Shipper.CarrierAccess.DHLEasyShip.LargeIcon.png"), False)
        _smallIcon = New System.Drawing.Bitmap(Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream( _
            "GaldeVan.Shipper.CarrierAccess.DHLEasyShip.SmallIcon.png"), False)
    End Sub

    ''' <summary>
    ''' The bitmaps are shared fields, so they are disposed only when the last instance of
    ''' this class is disposed.
    ''' </summary>
    Public Sub Dispose() Implements System.IDisposable.Dispose
        ' Take care of the created images.
        '
        If ReleaseInstance() Then
            _folderIcon.Dispose()
            _largeIcon.Dispose()
            _smallIcon.Dispose()
        End If

        ' Take care of the singleton(s).
        '
        If EasyShipDatalayer.IsDisposed = False Then
            EasyShipDatalayer.Instance.Dispose()
        End If
    End Sub

    ' ****** PROPERTIES *****
    '
    ' This is the friendly name of the carrier - it is ensured to be unique across *ALL*
    ' carriers, thus it is an appropriate value to show on the screen.
    '
    ' IMPORTANT: The same value must exist in the extra field with the name Carrier.
    '
    Public Overloads ReadOnly Property Name() As String Implements ICarrierInterface.Name
        Get
            ' This name appears in every error message this class raises.
            Return "DHL EasyShip"
        End Get
    End Property

    ' This is the code for the carrier. In the global namespace, this is the most CPU 
    ' efficient way to indicate a carrier. It is also compact. It is *NOT* guaranteed 
    ' to be unique because it is often shared with other similar existing implementations.
    '
    Public Overloads ReadOnly Property Code() As String Implements ICarrierInterface.Code
        Get
            Return "DHL"
        End Get
    End Property

    ' This is a GUID that the developer can generate using VS.Net. It is *REQUIRED* 
    ' to be unique. It is a machine-safe way to indicate the carrier, but it should not
    ' be displayed to the end-user. To my knowledge, the probability of a conflict
    ' here is nil. The person running GUIDGEN.EXE does it once for each definition and
    ' copies the value into the class.
    '
    ' It is allowable to set the value of the class to something other than a GUID,
    ' but you do so at your peril. You must realize the risk that the installation
    ' might become invalid because another carrier uses the same value for its GUID.
    '
    Public Overloads ReadOnly Property Guid() As String Implements ICarrierInterface.Guid
        Get
            ' This value is stamped into the ShipmentProcessor of every inbox row. It is also
            ' passed to every DHLLibrary call and to every CarrierException.
            Return "B70850E4-26DA-466C-896A-BFA393547DEE"
        End Get
    End Property

    ' This is a bitmap for the folder icon - it is usually 16x16 in size, but can 
    ' be larger.
    '
    Public Overloads ReadOnly Property FolderIcon() As System.Drawing.Bitmap Implements ICarrierInterface.FolderIcon
        Get
            Return _folderIcon
        End Get
    End Property

    ' This is a bitmap for a large icon, ideally 26x26
    '
    Public Overloads ReadOnly Property LargeIcon() As System.Drawing.Bitmap Implements ICarrierInterface.LargeIcon
        Get
            Return _largeIcon
        End Get
    End Property

    ' This is a bitmap for a small icon, ideally 16x16
    '
    Public Overloads ReadOnly Property SmallIcon() As System.Drawing.Bitmap Implements ICarrierInterface.SmallIcon
        Get
            Return _smallIcon
        End Get
    End Property

    ' READONLY. This returns the extra fields and their values. These *EXTRA* fields
    ' are used to interact with the specifics of each different carrier. For
    ' example, the Airborne dataset accepts an Airborne account number. The 
    ' extra fields that are returned by the carrier would be named:
    '   1. Carrier - returns "Airborne" which should agree with the name of the class
    '   2. AccountNumber - returns "1234567" which is a default account number
    '
    ' Each of the ExtraField instances consists of a name ("Airborne" or "AccountNumber") with 
    ' an details type info.
    '
    Public Overloads ReadOnly Property ExtraFields() As ExtraFieldCollection Implements ICarrierInterface.ExtraFields
        Get
            ' This code returns the information in the _extraFields collection that is initially loaded
            ' when the class is first "New"ed.
            '
            Return _extraFields
        End Get
    End Property

    ' READONLY. This indicates if the carrier was initialized. That is, you cannot
    ' use other functions unless the carrier has been properly initialized.
    '
    Public Overloads ReadOnly Property IsActive() As Boolean Implements ICarrierInterface.IsActive
        Get
            Return _isActive
        End Get
    End Property

    ' ****** PUBLIC METHODS ******
    '
    ' This releases any resources that are allocated via the Initialize method and
    ' reports any problem to the caller.
    '
    Public Overloads Overrides Sub CleanUp()
        ' This overload lets a cleanup failure reach the caller.
        CleanUp(True)
    End Sub

    ' This releases any resources that are allocated via the Initialize method. This method is 
    ' guaranteed to be called once for each call by Shipper - even though the class may be
    ' loaded many times.
    '
    Public Overloads Overrides Sub CleanUp(ByVal throwException As Boolean)
        Try
            ' The cleanup runs in the reverse order of Initialize, which enables the database
            ' connection and then installs the mapping files.
            DHLLibrary.UninstallMappingFiles(Guid)
            DHLLibrary.DisableDBConnect(Guid)
        Catch ex As Exception
            ' When throwException is False, cleanup failures are dropped silently. In both
            ' cases the Finally block marks the carrier inactive.
            If throwException = True Then
                Throw ex
            End If
        Finally
            ' Mark this class as no longer supported. This is critical 
            ' so the other class functions will make that action illegal.
            '
            _isActive = False
        End Try
    End Sub

    ' This indicates the beginning of a series of updates to the database. If 
    ' there was no extra overhead at the DL level, this would not be necessary but 
    ' this method enables data optimization - batching of requests.
    '
    Public Overrides Sub BeginUpdate()
        ' Every data method begins with this guard: it does nothing useful until Initialize
        ' has finished, and it stops working again after CleanUp.
        If _isActive = True Then
            EasyShipDatalayer.Instance.BeginUpdate()
        Else
            Throw New CarrierException(Guid, Name & " is not active.")
        End If
    End Sub

    ' This indicates the ending of a series of updates to the database. If there 
    ' was need to batch data or to do extra processing, this is where it is done.
    '
    Public Overrides Sub EndUpdate()
        If _isActive = True Then
            EasyShipDatalayer.Instance.EndUpdate()
        Else
            Throw New CarrierException(Guid, Name & " is not active.")
        End If
    End Sub

    ' This returns the inbox shipments - these are fully created shipment records
    ' (either via a shipping program or an EDI load) which have been imported into
    ' Shipper via this carrier class.
    '
    Public Function GetInboxShipments(ByVal storename As String) As ShipperDataset.ShipmentsDataTable Implements ICarrierInterface.GetInboxShipments
        If _isActive = True Then
            ' Only DataException is wrapped in a CarrierException. Any other exception reaches
            ' the caller unchanged.
            Try
                Dim shipments As ShipperDataset.ShipmentsDataTable = EasyShipDatalayer.Instance.GetInboxShipments(storename)

                ' Each carrier has a unique value "guid", which is stored as the ShipmentProcessor
                ' of every shipment this carrier returns. Should it contain either a blank or an
                ' obsolete value, we are correcting it here.
                '
                If Not shipments Is Nothing Then
                    ' Every row returned from the inbox gets this carrier's Guid as its
                    ' ShipmentProcessor, including rows that already held it.
                    For Each row As ShipperDataset.ShipmentsRow In shipments
                        row.ShipmentProcessor = Guid

                        ' As of the 3.8.x release, our recommendation is to no longer treat a carrier as the
                        ' owner of any specific services. Shipping will be reversed - the service is associated
                        ' with the shipping account.
                        '
                        ' However, this is an implementation detail. Since Shipper still expects to get a 
                        ' service name, we will fill in that name on the fly as it leaves this datalayer and
                        ' hides away what we are actually doing when it comes back in. "OK, guys, thanks for
                        ' the description - how we get services and where you find them are minor data 
                        ' implementation details."
                        '
                        If row.IsShipmentServiceNull = False Then
                            ' GetName turns a stored carrier code back into the friendly name,
                            ' for example "9" becomes "Ground". When it returns an empty
                            ' string, the stored value is left as it is.
                            Dim serviceName As String = _services.GetName(row.ShipmentService)

                            If serviceName <> String.Empty Then
                                row.ShipmentService = serviceName
                            End If
                        End If
                    Next
                End If

                ' If the data layer returns Nothing, Nothing is passed on to the caller.
                Return shipments
            Catch ex As DataException
                Throw New CarrierException(Guid, String.Format("Can not read shipments from the carrier import table for {0}. The problem being reported is '{1}'.", Name, ex.Message))
            End Try
        Else
            Throw New CarrierException(Guid, Name & " is not active.")
        End If
    End Function

    ' This returns undispatched outbound shipments - these come into Shipper from
    ' services like order retrieval or manual entry. They may be associated with a
    ' shipping program for processing.
    '
    Public Function GetOutboxShipments(ByVal storename As String) As ShipperDataset.ShipmentsDataTable Implements ICarrierInterface.GetOutboxShipments
        If _isActive = True Then
            Try
                Dim shipments As ShipperDataset.ShipmentsDataTable = EasyShipDatalayer.Instance.GetOutboxShipments(storename)

                ' As of the 3.8.x release, our recommendation is to no longer treat a carrier as the
                ' owner of any specific services. Shipping will be reversed - the service is associated
                ' with the shipping account.
                '
                ' However, this is an implementation detail. Since Shipper still expects to get a 
                ' service name, we will fill in that name on the fly as it leaves this datalayer and
                ' hides away what we are actually doing when it comes back in. "OK, guys, thanks for
                ' the description - how we get services and where you find them are minor data 
                ' implementation details."
                '
                If Not shipments Is Nothing Then
                    ' Unlike the inbox, outbox rows keep whatever ShipmentProcessor they
                    ' already had. Only the service code is mapped back to its name here.
                    For Each row As ShipperDataset.ShipmentsRow In shipments
                        If row.IsShipmentServiceNull = False Then
                            Dim serviceName As String = _services.GetName(row.ShipmentService)

                            If serviceName <> String.Empty Then
                                row.ShipmentService = serviceName
                            End If
                        End If
                    Next
                End If

                Return shipments
            Catch ex As DataException
                Throw New CarrierException(Guid, String.Format("Can not read shipments from the carrier import table for {0}. The problem being reported is '{1}'.", Name, ex.Message))
            End Try
        Else
            Throw New CarrierException(Guid, Name & " is not active.")
        End If
    End Function

    ' This initializes a carrier for use with Shipper. Each carrier is expected to 
    ' provide its own configuration routines.
    '
    Public Overloads Overrides Sub Initialize()
        ' Set the flag to ensure no other methods in this class are usable until 
        ' the class is correctly initialized.
        '
        _isActive = False

        ' DHLLibrary. This should have been delivered by the DHL installation. If not,
        ' then you get to reinstall Shipper so that A) you get the current version of 
        ' all components related to DHL EasyShip; B) the Registry or other areas
        ' the point at where DHL EasyShip has been correctly installed. Once you reinstall
        ' the DHL EasyShip software onto your machine, don't forget to reinstall Shipper
        ' or it may not locate the software!
        '
        DHLLibrary.GetEasyShipIntegrationPath(Guid)
        ' _isActive was cleared above and is set again only on the last line. So if any step
        ' from here on throws, the carrier stays inactive, even though the DB connection and
        ' mapping files may already be in place.
        DHLLibrary.GetDBIntegrationPath(Guid)

        DHLLibrary.EnableDBConnect(Guid)
        DHLLibrary.InstallMappingFiles(Guid)

        ' Next up, you have to see if the database client software (MDAC) on this
        ' machine is adequate.
        '
        Try
            ' Only DataClientException is turned into a carrier-specific message. The bare
            ' Throw below passes any other exception on with its original stack trace.
            DatabaseUtilities.TestMDAC()
        Catch ex As DataClientException
            ' A carrier may need a minimum level of MDAC to be installed on the computer.
            ' Keep in mind, in this situation, the installed version of MDAC met the
            ' requirements for Shipper, but not this carrier.
            '
            ' The carrier cannot be used at all on this machine. The message points the
            ' user in the direction of solving the issue; chances are excellent that re-running
            ' Shipper's installation program updates the MDAC files to the correct level.
            '
            Throw New CarrierException(Guid, String.Format("The database client software on your computer is not adequate to exchange information with {0}. {1}", Name, ex.Message), ex)
        Catch ex As Exception
            Throw
        End Try

        ' Here is the big difference in this carrier. DHL EasyShip provides a
        ' way to write data from their system into any ODBC compliant data source.
        ' The data source name is stored in the application settings file. This
        ' helps insure that Shipper knows where the data resides.
        '
        Dim dsnName As String = Configuration.ConfigurationSettings.AppSettings("DSN.EasyShip")

        Try
            ' If you cannot find the Microsoft Access ODBC driver, then you have to
            ' assume that DHL EasyShip (or the computer) is not equipped to handle ODBC
            ' in general.
            '
            Dim driverName As String = "Microsoft Access Driver (*.mdb)"
            Dim dataSources As New Specialized.StringCollection
            dataSources.AddRange(ODBCLibrary.GetDrivers())

            If dataSources.IndexOf(driverName) = -1 Then
                Throw New CarrierException(Guid, "The ODBC driver for MS Access is not installed. Please install this driver and try again.")
            End If

            ' Next step is ensure that the DSN is also registered.
            '
            dataSources = New Specialized.StringCollection
            dataSources.AddRange(ODBCLibrary.GetDataSourceNames)

            ' AppSettings returns Nothing when the "DSN.EasyShip" key is missing. IndexOf then
            ' returns -1, so a missing setting ends up in this same "not defined" error.
            If dataSources.IndexOf(dsnName) = -1 Then
                Throw New CarrierException(Guid, String.Format("The ODBC DSN for {0} is not defined, which means that Shipper is not installed correctly. Please repair or re-install Shipper as soon as possible.", Name, dsnName))
            End If
        Catch ex As ODBCLibraryException
            Throw New CarrierException(Guid, String.Format("The ODBC driver for MS Access is not installed. Please install this driver and try again. [{0}]", ex.Message), ex)
        End Try

        Try
            ' The inbox is tested before the outbox. Each failure is wrapped with a message
            ' naming the table that could not be reached.
            EasyShipDatalayer.Instance.TestInbox()
        Catch ex As Exception
            Throw New CarrierException(Guid, String.Format("The import table used to share information with {0} is not accessible. {1}", Name, ex.Message), ex)
        End Try

        Try
            EasyShipDatalayer.Instance.TestOutbox()
        Catch ex As Exception
            Throw New CarrierException(Guid, String.Format("The export table used to share information with {0} is not accessible. {1}", Name, ex.Message), ex)
        End Try

        ' Let the world know that we are active and available.
        '
        _isActive = True
    End Sub

    ' This method is used to remove shipments from the inbox table. During normal
    ' operation, carriers *DO NOT* remove these shipments - the BI routine actually
    ' changes the data into rows in the Orders, Packages and PackageDetails table
    ' and that data is actually "moved" into the OUTBOX. Then the shipper is expected
    ' to reprocess the orders and actually dispatch the order.
    '
    Public Function RemoveShipmentFromInbox(ByVal row As DataRow) As Integer Implements ICarrierInterface.RemoveShipmentFromInbox
        If _isActive = True Then
            Try
                ' RemoveShipmentFromInbox, RemoveShipmentFromOutbox and RemoveShipments return
                ' the data layer's result as it stands. They wrap only DataException; anything
                ' else passes through unwrapped.
                Return EasyShipDatalayer.Instance().RemoveShipmentFromInbox(row)
            Catch ex As DataException
                Throw New CarrierException(Guid, String.Format("Can not remove shipment from the carrier import table for {0}. The problem being reported is '{1}'.", Name, ex.Message))
            End Try
        Else
            Throw New CarrierException(Guid, Name & " is not active.")
        End If
    End Function

    ' This method is used to remove shipments from the outbox table. This is
    ' the proper method to use when bundling shipments with the same consolidation
    ' number, for example, where a number of orders become one shipment once dispatched.
    ' It can also be used to remove such orders when final DB cleanup is done (and the
    ' shipments should have already been dispatched).
    '
    Public Function RemoveShipmentFromOutbox(ByVal row As DataRow) As Integer Implements ICarrierInterface.RemoveShipmentFromOutbox
        If _isActive = True Then
            Try
                Return EasyShipDatalayer.Instance.RemoveShipmentFromOutbox(row)
            Catch ex As DataException
                Throw New CarrierException(Guid, String.Format("Can not remove shipment from the carrier export table for {0}. The problem being reported is '{1}'.", Name, ex.Message))
            End Try
        Else
            Throw New CarrierException(Guid, Name & " is not active.")
        End If
    End Function

    ' This method resets the tables used to import and export data. All
    ' data, active and inactive, is removed by this call. It is primarily
    ' used for testing with the Shipper service.
    '
    Public Function RemoveShipments(ByVal storename As String) As Integer Implements ICarrierInterface.RemoveShipments
        If _isActive = True Then
            Try
                Return EasyShipDatalayer.Instance.RemoveShipments(storename)
            Catch ex As DataException
                Throw New CarrierException(Guid, String.Format("Can not remove shipment from the carrier import/export tables for {0}. The problem being reported is '{1}'.", Name, ex.Message))
            End Try
        Else
            Throw New CarrierException(Guid, Name & " is not active.")
        End If
    End Function

    ' This method returns the services that are supported by this carrier.
    '
    Public Function Services() As CarrierServiceCollection Implements ICarrierInterface.Services
        ' This returns the shared collection itself, so any change made to it is seen by every
        ' instance and by the name and code mapping.
        Return _services
    End Function

    ' This method updates the shipment data in the carrier inbox based on data in the
    ' controller outbox. That is, an EDI outbox update, a package detail update are the
    ' types of functions that are used by this carrier.
    '
    Public Function UpdateShipmentInInbox(ByVal shipment As ShipperDataset.ShipmentsRow, ByVal extraFields As Collections.Specialized.NameValueCollection) As Integer Implements ICarrierInterface.UpdateShipmentInInbox
        If _isActive = True Then
            ' sname stays Nothing until the service is read, and only then does the Finally
            ' block write it back to the row.
            Dim sname As String = Nothing

            ' DHL EasyShip wants to ship an order with an attention line...
            '
            Try
                ' The attention line is filled first, so when only the company is set, both
                ' fields end up holding the company. The next line covers the opposite case,
                ' where only the attention line is set.
                If shipment.IsShipToAttentionNull = True OrElse shipment.ShipToAttention = String.Empty Then shipment.ShipToAttention = shipment.ShipToCompany
                If shipment.IsShipToCompanyNull = True OrElse shipment.ShipToCompany = String.Empty Then shipment.ShipToCompany = shipment.ShipToAttention
                sname = shipment.ShipmentService
                ' Converts the friendly name into the carrier code for the data layer, for
                ' example "Ground" becomes "9". This is the reverse of the GetName mapping
                ' done on the way out in GetInboxShipments and GetOutboxShipments.
                shipment.ShipmentService = _services.GetCode(shipment.ShipmentService)

                ' A NameValueCollection returns Nothing for a missing key, so these checks
                ' require the three keys to be present. An empty string still passes, which
                ' matters for ShipperID because its default is empty. These
                ' ArgumentNullExceptions are not DataExceptions, so they reach the caller
                ' without being wrapped.
                If extraFields("CarrierReference") Is Nothing Then
                    Throw New ArgumentNullException("CarrierReference")
                End If

                If extraFields("PaymentType") Is Nothing Then
                    Throw New ArgumentNullException("PaymentType")
                End If

                If extraFields("ShipperID") Is Nothing Then
                    Throw New ArgumentNullException("ShipperID")
                End If

                Dim insFlagValue As String = String.Empty
                ' The flag is "531" only for insured shipments. Otherwise it stays empty.
                If shipment.ShipmentIsInsured = True Then
                    insFlagValue = "531"
                End If

                ' The extra field values are passed by position: reference, payment type,
                ' shipper ID, then the insurance flag.
                Return EasyShipDatalayer.Instance.UpdateShipmentInInbox(shipment, _
                        extraFields("CarrierReference"), extraFields("PaymentType"), extraFields("ShipperID"), insFlagValue)
            Catch ex As GaldeVan.Shipper.DataAccess.DataException
                Throw New CarrierException(Guid, String.Format("Can not update shipment in the carrier import table for {0}. The problem being reported is '{1}'.", Name, ex.Message))
            Finally
                Try
                    ' The row goes back to the caller with the friendly service name it
                    ' arrived with, even though the data layer was given the carrier code. Any
                    ' error from this restore is swallowed, so it cannot replace an exception
                    ' already on its way out.
                    If sname IsNot Nothing Then shipment.ShipmentService = sname
                Catch
                End Try
            End Try
        Else
            Throw New CarrierException(Guid, Name & " is not active.")
        End If
    End Function
End Class
