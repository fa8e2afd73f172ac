' Plugs UPS WorldShip into the shipper as a carrier by implementing ICarrierInterface. A shared
' constructor builds the fixed extra fields, service list and icons once, and each instance
' exposes them through read-only properties. Initialize checks the WorldShip installation through
' UPSLibrary, refreshes the mapping files, and tests the database client, the ODBC driver and DSN,
' and the import and export tables; only then does it set _isActive. Every data method checks
' _isActive first and delegates to the WorldShipDatalayer singleton, turning DataException into
' CarrierException tagged with Guid. CleanUp removes the mapping files and clears _isActive, and
' Dispose releases the shared icons and the data layer.
Imports System.Collections.Specialized
Imports System.Drawing
Imports GaldeVan.Shipper.DataAccess
Imports GaldeVan.Shipper.DataAccess.ShipperService

Public Class Carrier
	Inherits CarrierInterfaceBase
	Implements ICarrierInterface, IDisposable
	
#Region "Member Variables"
	
	''' <summary>
	''' Shared by all instances; filled once by the shared constructor and handed out by Services().
	''' </summary>
	Protected Shared _services As CarrierServiceCollection
	''' <summary>
	''' Holds the three per-shipment options, whose keys CarrierReference, BillingOption and
	''' PackageType are the names UpdateShipmentInInbox later reads from its extraFields argument.
	''' </summary>
	Protected Shared _extraFields As ExtraFieldCollection
	''' <summary>
	''' The three icons are shared bitmaps, so one instance disposing them affects every instance
	''' that still returns them.
	''' </summary>
	Protected Shared _folderIcon As Bitmap
	Protected Shared _largeIcon As Bitmap
	Protected Shared _smallIcon As Bitmap
	
#End Region

#Region "Constructors"
	
	''' <summary>
	''' Runs once, before the type is first used. Each ExtraField gets a key, choices added as
	''' display text then stored value, a default equal to one stored value, and an RTF description
	''' read from an embedded resource.
	''' </summary>
	Shared Sub New()
		
		_extraFields = New ExtraFieldCollection
		Dim xcarrierref As New ExtraField("CarrierReference")
		xcarrierref.Choices.Add("Order Number", "OrderNumber")
		xcarrierref.Choices.Add("Shipment ID", "ShipmentID")
		xcarrierref.DefaultValue = "OrderNumber"
		' Resource names are the namespace prefix plus the file name; if the resource is absent
		' GetManifestResourceStream returns Nothing, the StreamReader constructor throws, and the
		' type fails to initialize.
		Dim reader As New System.IO.StreamReader( _
			System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream( _
				"GaldeVan.Shipper.CarrierAccess.UPSWorldShip.CarrierReference.rtf" _
			) _
		)
		xcarrierref.Description = reader.ReadToEnd()
		reader.Close()
		xcarrierref.FriendlyName = "Import Key"
		_extraFields.Add(xcarrierref)
		
		Dim xbillingoption As New ExtraField("BillingOption")
		xbillingoption.Choices.Add("Prepaid", "Prepaid")
		xbillingoption.Choices.Add("Freight Collect", "Freight Collect")
		xbillingoption.Choices.Add("Consignee Billed", "Consignee Billed")
		xbillingoption.Choices.Add("Free on Board", "Free on Board")
		xbillingoption.Choices.Add("Cost and Freight", "Cost and Freight")
		xbillingoption.Choices.Add("Delivery Duty Paid", "Delivery Duty Paid")
		xbillingoption.Choices.Add("Shipping Duty and Tax", "Shipping Duty and Tax")
		xbillingoption.DefaultValue = "Prepaid"
		reader = New System.IO.StreamReader( _
			System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream( _
				"GaldeVan.Shipper.CarrierAccess.UPSWorldShip.BillingOption.rtf" _
			) _
		)
		xbillingoption.Description = reader.ReadToEnd()
		reader.Close()
		xbillingoption.FriendlyName = "Billing Option"
		_extraFields.Add(xbillingoption)
		
		Dim xpackagetype As New ExtraField("PackageType")
		xpackagetype.Choices.Add("Package", "Package")
		xpackagetype.Choices.Add("UPS Express Box", "UPS Express Box")
		xpackagetype.Choices.Add("UPS Letter", "UPS Letter")
		xpackagetype.Choices.Add("UPS PAK", "UPS PAK")
		xpackagetype.Choices.Add("UPS Tube", "UPS Tube")
		xpackagetype.Choices.Add("UPS 10 KB Box", "UPS 10 KB Box")
		xpackagetype.Choices.Add("UPS 25 KG Box", "UPS 25 KG Box")
		xpackagetype.DefaultValue = "Package"
		reader = New System.IO.StreamReader( _
			System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream( _
				"GaldeVan.Shipper.CarrierAccess.UPSWorldShip.PackageType.rtf" _
			) _
		)
		xpackagetype.Description = reader.ReadToEnd()
		reader.Close()
		xpackagetype.FriendlyName = "Package Type"
		_extraFields.Add(xpackagetype)
		
		_services = New CarrierServiceCollection
		With _services
			.Add("2nd Day Air", "2nd Day Air")
			.Add("2nd Day Air AM", "2nd Day Air AM")
			.Add("3 Day Select", "3 Day Select")
			.Add("Express Saver", "Express Saver")
			.Add("Ground", "Ground")
			.Add("Next Day Air", "Next Day Air")
			.Add("Next Day Air Early AM", "Next Day Air Early AM")
			.Add("Next Day Air Saver", "Next Day Air Saver")
			.Add("Standard", "Standard")
			.Add("Worldwide Expedited", "Worldwide Expedited")
			.Add("Worldwide Express", "Worldwide Express")
			.Add("Worldwide Express Plus", "Worldwide Express Plus")
		End With
		
		' The resource streams are not closed because a Bitmap built from a stream needs that
		' stream for its lifetime; False turns off color correction.
		_folderIcon = New Bitmap( _
			System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream( _
				"GaldeVan.Shipper.CarrierAccess.UPSWorldShip.FolderIcon.png" _
			), _
			False _
		)
		_largeIcon = New Bitmap( _
			System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream( _
				"GaldeVan.Shipper.CarrierAccess.UPSWorldShip.LargeIcon.png" _
			), _
			False _
		)
		_smallIcon = New Bitmap( _
			System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream( _
				"GaldeVan.Shipper.CarrierAccess.UPSWorldShip.SmallIcon.png" _
			), _
			False _
		)
	End Sub
	
#End Region

#Region "Public Members"
	
	''' <summary>
	''' The icons are shared, so they are disposed only when the last instance is disposed.
	''' </summary>
	Public Sub Dispose() Implements IDisposable.Dispose
	
		If ReleaseInstance() Then
			_folderIcon.Dispose()
			_largeIcon.Dispose()
			_smallIcon.Dispose()
		End If
		
		' The data layer singleton is disposed on every Dispose call, not only for the last
		' instance; IsDisposed keeps it from being disposed twice.
		If Not WorldShipDatalayer.IsDisposed Then
			WorldShipDatalayer.Instance.Dispose()
		End If

	End Sub
	
	Public ReadOnly Property Code() As String Implements ICarrierInterface.Code
		
		Get
			
			Return "UPS"
					
		End Get
		
	End Property

	Public ReadOnly Property ExtraFields() As ExtraFieldCollection Implements ICarrierInterface.ExtraFields

		Get
			
			Return _extraFields
			
		End Get
		
	End Property

	Public ReadOnly Property FolderIcon() As Bitmap Implements ICarrierInterface.FolderIcon
	
		Get
			
			Return _folderIcon
			
		End Get
		
	End Property
	
	Public ReadOnly Property Guid() As String Implements ICarrierInterface.Guid
		
		Get
			
			' This constant is passed to every CarrierException and UPSLibrary call and stamped on
			' inbox rows as ShipmentProcessor, so changing it changes what those rows carry.
			Return "D8C14CF8-DC37-401f-A770-A0C6A80E1AE7"
			
		End Get
		
	End Property
	
	Public ReadOnly Property IsActive() As Boolean Implements ICarrierInterface.IsActive
		
		Get
			
			' _isActive is set only at the very end of a successful Initialize and cleared by
			' CleanUp; every data method below refuses to run while it is false.
			Return _isActive
			
		End Get
		
	End Property

	Public ReadOnly Property LargeIcon() As Bitmap Implements ICarrierInterface.LargeIcon
	
		Get
			
			Return _largeIcon
			
		End Get
		
	End Property

	Public ReadOnly Property Name() As String Implements ICarrierInterface.Name
	
		Get
			
			Return "UPS WorldShip"
					
		End Get
		
	End Property
	
	Public ReadOnly Property SmallIcon() As Bitmap Implements ICarrierInterface.SmallIcon
	
		Get
			
			Return _smallIcon
			
		End Get
		
	End Property
	
	''' <summary>
	''' Forwards to the data layer only while active; otherwise it throws CarrierException, as
	''' EndUpdate does.
	''' </summary>
	Public Sub BeginUpdate() Implements ICarrierInterface.BeginUpdate
		
		If _isActive Then
			
			WorldShipDatalayer.Instance.BeginUpdate()
		
		Else
			
			Throw New CarrierException(Me.Guid, Me.Name & " is not active.")
			
		End If
		
	End Sub
	
	Public Sub CleanUp() Implements ICarrierInterface.CleanUp
		
		' The parameterless form always rethrows uninstall failures.
		Me.CleanUp(True)
		
	End Sub
	
	''' <summary>
	''' The Finally clause clears _isActive whether or not removing the mapping files succeeds. With
	''' throwException False the failure is swallowed, so the carrier ends up inactive either way.
	''' </summary>
	Public Sub CleanUp(throwException As Boolean) Implements ICarrierInterface.CleanUp
				
		Try
			UPSLibrary.UninstallMappingFiles(Me.Guid)
		Catch
			
			If throwException Then
				Throw
			End If
			
		Finally
		
			_isActive = False
			
		End Try
		
	End Sub
	
	Public Sub EndUpdate() Implements ICarrierInterface.EndUpdate

		If _isActive Then
			
			WorldShipDatalayer.Instance.EndUpdate()

		Else
			
			Throw New CarrierException(Me.Guid, Me.Name & " is not active.")
			
		End If
		
	End Sub
	
	Public Function GetInboxShipments(storename As String) As ShipperDataset.ShipmentsDataTable Implements ICarrierInterface.GetInboxShipments
	
		If _isActive = True Then
			
			Dim shipments As ShipperDataset.ShipmentsDataTable
			Try
				shipments = WorldShipDatalayer.Instance.GetInboxShipments(storename)
				Dim row As ShipperDataset.ShipmentsRow
				' Each returned row is stamped with this carrier's Guid in ShipmentProcessor;
				' GetOutboxShipments returns its rows unstamped.
				For Each row In shipments
					row.ShipmentProcessor = Me.Guid
				Next
				Return shipments
			Catch ex As DataException
				Throw New CarrierException(Me.Guid, String.Format( _
					"Can not read shipments from the carrier import table for {0}. The problem being reported is '{1}'.", _
					Me.Name, _
					ex.Message _
				))
			End Try

		Else
			
			Throw New CarrierException( _
				Me.Guid, _
				Me.Name & " is not active." _
			)
			
		End If
		
	End Function

	Public Function GetOutboxShipments(storename As String) As ShipperDataset.ShipmentsDataTable Implements ICarrierInterface.GetOutboxShipments
	
		If _isActive = True Then
			Try
				Return WorldShipDatalayer.Instance.GetOutboxShipments(storename)
			Catch ex As DataException
				Throw New CarrierException(Me.Guid, String.Format( _
					"Can not read shipments from the carrier output table for {0}. The problem being reported is '{1}'.", _
					Me.Name, _
					ex.Message _
				))
			End Try
		Else
			Throw New CarrierException(Me.Guid, Me.Name & " is not active.")
		End If
		
	End Function

	''' <summary>
	''' _isActive is cleared first, so any exception below leaves the carrier inactive. The
	''' UPSLibrary lookups throw CarrierException when WorldShip is missing or older than version 7.
	''' Their return values are discarded because they run only as checks.
	''' </summary>
	Public Sub Initialize() Implements ICarrierInterface.Initialize
	
		_isActive = False
	
		UPSLibrary.GetShipMainIniPath(Me.Guid)
		UPSLibrary.GetShipUserIniPath(Me.Guid)
		UPSLibrary.GetShipUpsVersion(Me.Guid)
		' Uninstalling first also deletes the old-named mapping files. InstallMappingFiles then
		' finds no existing files and writes each one from resources.
		UPSLibrary.UninstallMappingFiles(Me.Guid)
		UPSLibrary.InstallMappingFiles(Me.Guid)
		
		Try
			DatabaseUtilities.TestMDAC()
		Catch ex As DataClientException
			Throw New CarrierException( _
				Me.Guid, _
				String.Format( _
					"The database client software on your computer is not adequate to exchange information with {0}. {1}", _
					Me.Name, _
					ex.Message _
				), _
				ex _
			)
		Catch ex As Exception
			' Any other exception is rethrown unchanged.
			Throw
		End Try
		
		Dim dsn As String
		' The DSN name comes from the application configuration under the key DSN.WorldShip.
		dsn = System.Configuration.ConfigurationSettings.AppSettings("DSN.WorldShip")
	
		Try
			Dim ODBCAccessDriver As String = "Microsoft Access Driver (*.mdb)"
			Dim drivernames As New StringCollection
			drivernames.AddRange(ODBCLibrary.GetDrivers())
			' The driver name must match exactly, because StringCollection.IndexOf compares
			' strings case-sensitively.
			If drivernames.IndexOf(ODBCAccessDriver) = -1 Then
				Throw New CarrierException(Me.Guid, "The ODBC driver for MS Access is not installed. Please install this driver and try again.")
			End If
			Dim dsnnames As New StringCollection
			dsnnames.AddRange(ODBCLibrary.GetDataSourceNames())
			If dsnnames.IndexOf(dsn) = -1 Then
				Throw New CarrierException(Me.Guid, String.Format( _
					"The ODBC DSN for {0} is not defined, which means that Shipper is not installed correctly. Please repair or re-install Shipper as soon as possible.", _
					Me.Name, _
					dsn _
				))
			End If
		Catch ex As ODBCLibraryException
			Throw New CarrierException( _
				Me.Guid, _
				String.Format( _
					"The ODBC driver for MS Access is not installed. Please install this driver and try again. [{0}]", _
					ex.Message _
				), _
				ex _
			)
		End Try
		
		Try
			' Both table tests wrap any failure, not only data exceptions, keeping the original as
			' the inner exception.
			WorldShipDatalayer.Instance.TestInbox()
		Catch ex As Exception
			Throw New CarrierException( _
				Me.Guid, _
				String.Format( _
					"The import table used to share information with {0} is not accessible. {1}", _
					Me.Name, _
					ex.Message _
				), _
				ex _
			)
		End Try

		Try
			WorldShipDatalayer.Instance.TestOutbox()
		Catch ex As Exception
			Throw New CarrierException( _
				Me.Guid, _
				String.Format( _
					"The export table used to share information with {0} is not accessible. {1}", _
					Me.Name, _
					ex.Message _
				), _
				ex _
			)
		End Try
					
		' Reached only when every check above has passed.
		_isActive = True
		
	End Sub
	
	Public Function RemoveShipmentFromInbox(row As DataRow) As Integer Implements ICarrierInterface.RemoveShipmentFromInbox

		If _isActive Then
			Try
				Return WorldShipDatalayer.Instance.RemoveShipmentFromInbox(row)
			Catch ex As DataException
				Throw New CarrierException(Me.Guid, String.Format( _
					"Can not remove shipments from the carrier import table for {0}. The problem being reported is '{1}'.", _
					Me.Name, _
					ex.Message _
				))
			End Try
		Else
			Throw New CarrierException( _
				Me.Guid, _
				Me.Name & " is not active." _
			)
		End If
		
	End Function

	Public Function RemoveShipmentFromOutbox(row As DataRow) As Integer Implements ICarrierInterface.RemoveShipmentFromOutbox
	
		If _isActive Then
			Try
				Return WorldShipDatalayer.Instance.RemoveShipmentFromOutbox(row)
			Catch ex As DataException
				Throw New CarrierException(Me.Guid, String.Format( _
					"Can not remove shipments from the carrier export table for {0}. The problem being reported is '{1}'.", _
					Me.Name, _
					ex.Message _
				))
			End Try
		Else
			Throw New CarrierException(Me.Guid, Me.Name & " is not active.")
		End If
	
	End Function
	
	Public Function RemoveShipments(storename As String) As Integer Implements ICarrierInterface.RemoveShipments
	
		If _isActive Then
			Try
				Return WorldShipDatalayer.Instance.RemoveShipments(storename)
			Catch ex As DataException
				Throw New CarrierException( _
					Me.Guid, String.Format( _
						"Can not remove shipments from the carrier import/export tables for {0}. The problem being reported is '{1}'.", _
						Me.Name, _
						ex.Message _
					) _
				)
			End Try
		Else
			Throw New CarrierException( _
				Me.Guid, _
				Me.Name & " is not active." _
			)
		End If

	End Function
	
	Public Function Services() As CarrierServiceCollection Implements ICarrierInterface.Services
		
		Return _services
		
	End Function
	
	''' <summary>
	''' The recipient fields are normalized in place on the caller's row before delegating. A blank
	''' company is filled from the attention line, which is then cleared, or with the text Customer
	''' if that is blank too. Outside US, a blank attention line is copied from the company. For
	''' example, company empty, attention Receiving and country CA gives company Receiving, and the
	''' cleared attention is then refilled with Receiving.
	''' </summary>
	Public Function UpdateShipmentInInbox( _
		shipment As ShipperDataset.ShipmentsRow, _
		extraFields As NameValueCollection _
	) As Integer Implements ICarrierInterface.UpdateShipmentInInbox
		
		If _isActive Then
			Try
				If shipment.IsShipToCompanyNull OrElse _
				(shipment.ShipToCompany = String.Empty) Then
					If shipment.IsShipToAttentionNull OrElse _
					(shipment.ShipToAttention = String.Empty) Then
						shipment.ShipToCompany = "Customer"
					Else
						shipment.ShipToCompany = shipment.ShipToAttention
						shipment.ShipToAttention = String.Empty
					End If
				End If
				' A null country is treated like US and skips this step.
				If Not shipment.IsShipToCountryNull AndAlso (shipment.ShipToCountry <> "US") Then
					If shipment.IsShipToAttentionNull OrElse _
					(shipment.ShipToAttention = String.Empty) Then
						shipment.ShipToAttention = shipment.ShipToCompany
					End If
				End If
				' These checks run after the row has already been changed. ArgumentNullException
				' is not a DataException, so it reaches the caller unwrapped.
				If extraFields("CarrierReference") Is Nothing _
					Then Throw New ArgumentNullException("CarrierReference")
				If extraFields("BillingOption") Is Nothing _
					Then Throw New ArgumentNullException("BillingOption")
				If extraFields("PackageType") Is Nothing _
					Then Throw New ArgumentNullException("PackageType")
				Return WorldShipDatalayer.Instance.UpdateShipmentInInbox( _
					shipment, _
					extraFields("CarrierReference"), _
					extraFields("BillingOption"), _
					extraFields("PackageType") _
				)
			Catch ex As DataException
				Throw New CarrierException( _
					Me.Guid, String.Format( _
						"Can not update shipment in the carrier import table for {0}. The problem being reported is '{1}'.", _
						Me.Name, _
						ex.Message _
					) _
				)
			End Try
		Else
			Throw New CarrierException( _
				Me.Guid, _
				Me.Name & " is not active." _
			)
		End If
		
	End Function
	
#End Region

End Class
