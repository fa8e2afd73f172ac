Imports System.Data

''' <summary>
''' Holds two DataRows, a client version and a server version, as given; nothing checks that they
''' match or are non-null, and both stay replaceable through the properties.
''' </summary>
Public Class ConflictItem
	Private m_clientVersion As Data.DataRow
	Private m_serverVersion As Data.DataRow

	Public Sub New(ByVal clientVersion As Data.DataRow, ByVal serverVersion As Data.DataRow)
		m_clientVersion = clientVersion
		m_serverVersion = serverVersion
	End Sub

	Public Property ClientVersion() As DataRow
		Set(ByVal Value As Data.DataRow)
			m_clientVersion = Value
		End Set
		Get
			Return m_clientVersion
		End Get
	End Property

	Public Property ServerVersion() As DataRow
		Set(ByVal Value As Data.DataRow)
			m_serverVersion = Value
		End Set
		Get
			Return m_serverVersion
		End Get
	End Property

End Class
