Partial Public Class SendReceiveOptions

	''' <summary>
	''' The drop shipper filters (see Utility.FilterOutName), set up by the constructor.
	''' </summary>
	Private _dropShipperFilters As StringCollection

End Class
