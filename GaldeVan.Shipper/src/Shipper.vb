Imports System.ComponentModel
Imports GaldeVan.Licensing

' The class sits in its own namespace so that it does not hide the namespace GaldeVan.Shipper in
' the qualified names (Shipper.DataAccess, Shipper.AddressControl, ...) used in this project.
Namespace Product
<LicenseProvider(GetType(Licensing.ExtendedLicenseProvider))> _
Public Class Shipper
	Implements IDisposable

	Private Shared _license As System.ComponentModel.License
	Public Sub New()
		MyBase.New()
		_license = LicenseManager.Validate(GetType(Shipper), Me)
	End Sub

	Public Shared ReadOnly Property License() As ExtendedLicense
		Get
			If _license Is Nothing Then
				Return Nothing
			Else
				Return DirectCast(_license, ExtendedLicense)
			End If
		End Get
	End Property

	Public Sub Dispose() Implements IDisposable.Dispose
		If Not _license Is Nothing Then
			_license.Dispose()
			_license = Nothing
		End If
	End Sub
End Class
End Namespace
