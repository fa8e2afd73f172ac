' Stand-in for Infragistics.Win.UltraWinDataSource: an in-memory table (a DataTable underneath) with the columns of its
' band; as an IListSource it is a DataSource for grids and other bound controls. A rows collection serializes its table.
Imports System.ComponentModel
Imports System.Runtime.Serialization

Namespace Infragistics.Win.UltraWinDataSource

    Public Class UltraDataColumn
        Friend ReadOnly Column As DataColumn

        Public Sub New(ByVal key As String)
            Column = New DataColumn(key, GetType(String))
        End Sub

        Public Property AllowDBNull() As DefaultableBoolean
            Get
                ' Reads back only Default or False, so a column set to True reports Default here;
                ' the library's property returns the value that was set.
                Return If(Column.AllowDBNull, DefaultableBoolean.Default, DefaultableBoolean.False)
            End Get
            Set(ByVal value As DefaultableBoolean)
                Column.AllowDBNull = value <> DefaultableBoolean.False
            End Set
        End Property

        Public Property [ReadOnly]() As DefaultableBoolean
            Get
                ' Reads back only True or Default, so a column set to False reports Default here;
                ' the library's property keeps False.
                Return If(Column.ReadOnly, DefaultableBoolean.True, DefaultableBoolean.Default)
            End Get
            Set(ByVal value As DefaultableBoolean)
                Column.ReadOnly = value = DefaultableBoolean.True
            End Set
        End Property
    End Class

    Public Class UltraDataColumnsCollection
        Private ReadOnly _table As DataTable

        Friend Sub New(ByVal table As DataTable)
            _table = table
        End Sub

        Public Sub AddRange(ByVal columns As Object())
            For Each c As UltraDataColumn In columns
                _table.Columns.Add(c.Column)
            Next
        End Sub
    End Class

    Public Class UltraDataBand
        Private ReadOnly _columns As UltraDataColumnsCollection
        Friend ReadOnly _view As DataView

        Friend Sub New(ByVal view As DataView)
            _view = view
            _columns = New UltraDataColumnsCollection(view.Table)
        End Sub

        Public ReadOnly Property Columns() As UltraDataColumnsCollection
            Get
                Return _columns
            End Get
        End Property

        Public Property AllowAdd() As DefaultableBoolean
            Get
                ' As with the columns, True set here reads back as Default; the library's property
                ' returns True.
                Return If(_view.AllowNew, DefaultableBoolean.Default, DefaultableBoolean.False)
            End Get
            Set(ByVal value As DefaultableBoolean)
                _view.AllowNew = value <> DefaultableBoolean.False
            End Set
        End Property
    End Class

    <Serializable()>
    Public Class UltraDataRowsCollection
        Implements ISerializable
        Private ReadOnly _table As DataTable

        Friend Sub New(ByVal table As DataTable)
            _table = table
        End Sub

        ''' <summary>The rows of the band under the parent row; bands here have no child bands, so they are the band's rows.</summary>
        Protected Sub New(ByVal band As UltraDataBand, ByVal parentRow As Object)
            _table = band._view.Table
        End Sub

        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            _table = CType(info.GetValue("Rows", GetType(DataTable)), DataTable)
        End Sub

        Public Overridable Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext) Implements ISerializable.GetObjectData
            info.AddValue("Rows", _table)
        End Sub

        ''' <summary>Adds a row holding the values in column order.</summary>
        Public Sub Add(ByVal values As Object())
            _table.Rows.Add(values)
        End Sub

        Public Sub Clear()
            _table.Rows.Clear()
        End Sub
    End Class

    Public Class UltraDataSource
        Inherits Component
        Implements IListSource, ISupportInitialize
        Private ReadOnly _table As New DataTable("Band 0")
        Private ReadOnly _band As UltraDataBand
        Private ReadOnly _rows As UltraDataRowsCollection

        Public Sub New()
            _band = New UltraDataBand(_table.DefaultView)
            _rows = New UltraDataRowsCollection(_table)
        End Sub

        Public ReadOnly Property Band() As UltraDataBand
            Get
                Return _band
            End Get
        End Property

        Public ReadOnly Property Rows() As UltraDataRowsCollection
            Get
                Return _rows
            End Get
        End Property

        Private ReadOnly Property ContainsListCollection() As Boolean Implements IListSource.ContainsListCollection
            Get
                Return False
            End Get
        End Property

        Private Function GetList() As IList Implements IListSource.GetList
            Return _table.DefaultView
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
