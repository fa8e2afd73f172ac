Imports System.Data

''' <summary>
''' Event arguments carrying one DataRow, given at construction and replaceable later through Row.
''' </summary>
Public Class ShipmentChangedEventArgs
	Inherits EventArgs

	Private _row As DataRow
	Public Property Row() As DataRow
		Get
			Return _row
		End Get
		Set(ByVal value As DataRow)
			_row = value
		End Set
	End Property

	Public Sub New(ByVal row As DataRow)
		_row = row
	End Sub
End Class
