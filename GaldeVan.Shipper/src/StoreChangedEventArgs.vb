Imports GaldeVan.Shipper.Config

''' <summary>
''' Event arguments holding one StoreConfig, given to the constructor and replaceable afterwards
''' through Config.
''' </summary>
Public Class StoreChangedEventArgs
	Inherits EventArgs

	Private _config As StoreConfig
	Public Property Config() As StoreConfig
		Get
			Return _config
		End Get
		Set(ByVal value As StoreConfig)
			_config = value
		End Set
	End Property

	Public Sub New(ByVal config As StoreConfig)
		_config = config
	End Sub
End Class
