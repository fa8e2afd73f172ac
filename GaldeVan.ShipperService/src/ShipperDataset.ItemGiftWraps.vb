' Defines the gift-wrap table of a typed DataSet, together with its strongly typed rows and change
' events. The table has GiftWrapID, StoreName, ItemID, WrapTo, WrapFrom and Message columns, keyed
' on GiftWrapID plus StoreName, and caches each column in a field. It creates ItemGiftWrapsRow
' objects through the DataTable row-builder hooks. Rows read and write their values through those
' cached columns, so InitClass or InitVars must have run before any accessor is used. Each row
' event is re-raised as a typed event after the base DataTable raises its own.
Imports System.Xml.Serialization
Imports System.Xml.Schema
Imports System.Web.Services
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Collections
Imports System.Web.Services.Protocols
Imports Xceed.Compression
Imports System.Security.Permissions

Partial Public Class ShipperDataset
    Inherits System.Data.DataSet

#Region "Nested Types"
    
    Partial Public Class ItemGiftWrapsDataTable
        Inherits System.Data.DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Cached column references; InitClass creates them and InitVars rebinds them by name, and
        ''' every typed row accessor goes through them.
        ''' </summary>
        Private columnGiftWrapID As System.Data.DataColumn
        Private columnStoreName As System.Data.DataColumn
        Private columnItemID As System.Data.DataColumn
        Private columnWrapTo As System.Data.DataColumn
        Private columnWrapFrom As System.Data.DataColumn
        Private columnMessage As System.Data.DataColumn

        ''' <summary>
        ''' Raised after the matching base DataTable events, with the row already cast to
        ''' ItemGiftWrapsRow.
        ''' </summary>
        Public Event ItemGiftWrapsRowChanged As ItemGiftWrapsRowChangeEventHandler
        Public Event ItemGiftWrapsRowChanging As ItemGiftWrapsRowChangeEventHandler
        Public Event ItemGiftWrapsRowDeleted As ItemGiftWrapsRowChangeEventHandler
        Public Event ItemGiftWrapsRowDeleting As ItemGiftWrapsRowChangeEventHandler

	    ''' <summary>
	    ''' Copies table-level settings from an existing table. The source must belong to a DataSet,
	    ''' because its settings are compared with that DataSet's.
	    ''' </summary>
	    Friend Sub New(ByVal table As System.Data.DataTable)
	    	MyBase.New(table.TableName)
	    	
	    	' A setting is copied only when the source differs from its DataSet, so values that
	    	' match keep following the DataSet instead of being fixed on this table.
	    	If table.CaseSensitive <> table.DataSet.CaseSensitive Then
	    	
	    		Me.CaseSensitive = table.CaseSensitive
	    		
	    	End If
	    	
	    	' Locales are compared by culture name, so two CultureInfo objects for the same
	    	' culture count as equal.
	    	If table.Locale.ToString <> table.DataSet.Locale.ToString Then
	    	
	    		Me.Locale = table.Locale
	    		
	    	End If
	    	
	    	If table.Namespace <> table.DataSet.Namespace Then
	    	
	    		Me.Namespace = table.Namespace
	    		
	    	End If
	    	
	    	Me.Prefix = table.Prefix
	    	Me.MinimumCapacity = table.MinimumCapacity
	    	Me.DisplayExpression = table.DisplayExpression
	    	
	    End Sub
	    
	    ''' <summary>
	    ''' Hidden from design-time property browsers. The count includes rows marked Deleted that
	    ''' have not yet been accepted.
	    ''' </summary>
	    <System.ComponentModel.Browsable(false)> _
	    Public ReadOnly Property Count As Integer
	    	Get
	    		
	    		Return Me.Rows.Count
	    		
	    	End Get
	    End Property
	    
	    Friend ReadOnly Property GiftWrapIDColumn As DataColumn
	    	Get
	    		
	    		Return Me.columnGiftWrapID
	    	End Get
	    End Property
	    
	    Friend ReadOnly Property StoreNameColumn As DataColumn
	    	Get
 	    	
 	    		Return Me.columnStoreName
 	    	End Get
 	    End Property

	    Friend ReadOnly Property ItemIDColumn As DataColumn
	    	Get
 	    	
 	    		Return Me.columnItemID
 	    	End Get
 	    End Property

	    Friend ReadOnly Property WrapToColumn As DataColumn
	    	Get
 	    	
 	    		Return Me.columnWrapTo
 	    	End Get
 	    End Property

	    Friend ReadOnly Property WrapFromColumn As DataColumn
	    	Get
 	    	
 	    		Return Me.columnWrapFrom
 	    	End Get
 	    End Property

	    Friend ReadOnly Property MessageColumn As DataColumn
	    	Get
 	    	
 	    		Return Me.columnMessage
 	    	End Get
 	    End Property

	    ''' <summary>
	    ''' Indexes Rows directly, so an index outside 0 to Count-1 throws.
	    ''' </summary>
	    Default Public ReadOnly Property Item(ByVal index As Integer) As ItemGiftWrapsRow
	    	Get
	    		
		    	Return CType(Me.Rows(index), ItemGiftWrapsRow)
		    	
		    End Get
	    End Property

        ''' <summary>
        ''' The row should come from NewItemGiftWrapsRow. Constraints are checked on Add, so a
        ''' duplicate GiftWrapID and StoreName pair can throw.
        ''' </summary>
        Public Overloads Sub AddItemGiftWrapsRow(ByVal row As ItemGiftWrapsRow)
            Me.Rows.Add(row)
        End Sub

        Public Overloads Function AddItemGiftWrapsRow(ByVal StoreName As String, ByVal ItemID As Integer, ByVal WrapTo As String, ByVal WrapFrom As String, ByVal Message As String) As ItemGiftWrapsRow

            Dim rowItemGiftWrapsRow As ItemGiftWrapsRow = CType(Me.NewRow, ItemGiftWrapsRow)
            ' Nothing in the GiftWrapID slot keeps the auto-increment value that NewRow assigned.
            ' With seed 1 and the default step, the first row added to an empty table gets 1 and
            ' the next gets 2.
            rowItemGiftWrapsRow.ItemArray = New Object(){Nothing, StoreName, ItemID, WrapTo, WrapFrom, Message}
            Me.Rows.Add(rowItemGiftWrapsRow)
            Return rowItemGiftWrapsRow

        End Function

        ''' <summary>
        ''' Rows.Find searches the primary key, GiftWrapID then StoreName in that order. It returns
        ''' Nothing unless a row matches both values.
        ''' </summary>
        Public Function FindByGiftWrapIDStoreName(ByVal GiftWrapID As Integer, ByVal StoreName As String) As ItemGiftWrapsRow
            Return CType(Me.Rows.Find(New Object(){GiftWrapID, StoreName}), ItemGiftWrapsRow)
        End Function

        ''' <summary>
        ''' Yields the underlying rows, so For Each can type each item as ItemGiftWrapsRow.
        ''' </summary>
        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        ''' <summary>
        ''' The base Clone builds the copy through CreateInstance, so the copy is an
        ''' ItemGiftWrapsDataTable. InitVars then points its cached fields at the copy's own
        ''' columns.
        ''' </summary>
        Public Overrides Function Clone() As System.Data.DataTable

            Dim cln As ItemGiftWrapsDataTable = CType(MyBase.Clone, ItemGiftWrapsDataTable)
            cln.InitVars()
            Return cln

        End Function

	    ''' <summary>
	    ''' Lets DataTable copying produce this typed table instead of a plain DataTable.
	    ''' </summary>
	    Protected Overrides Function CreateInstance() As DataTable
	    
	    	Return New ItemGiftWrapsDataTable
	    	
	    End Function

        ''' <summary>
        ''' Looks up columns by name. A missing column leaves its field Nothing, and the accessors
        ''' that use that field fail when called.
        ''' </summary>
        Friend Sub InitVars()

            columnGiftWrapID  = Me.Columns.Item("GiftWrapID")
            columnStoreName  = Me.Columns.Item("StoreName")
            columnItemID  = Me.Columns.Item("ItemID")
            columnWrapTo  = Me.Columns.Item("WrapTo")
            columnWrapFrom  = Me.Columns.Item("WrapFrom")
            columnMessage  = Me.Columns.Item("Message")
        End Sub

	    ''' <summary>
	    ''' Builds the schema. Columns are added in the same order as AddItemGiftWrapsRow's
	    ''' ItemArray, which relies on that order.
	    ''' </summary>
	    Private Sub InitClass()
	    
            columnGiftWrapID = New System.Data.DataColumn("GiftWrapID", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(columnGiftWrapID)
            columnStoreName = New System.Data.DataColumn("StoreName", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(columnStoreName)
            columnItemID = New System.Data.DataColumn("ItemID", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(columnItemID)
            columnWrapTo = New System.Data.DataColumn("WrapTo", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(columnWrapTo)
            columnWrapFrom = New System.Data.DataColumn("WrapFrom", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(columnWrapFrom)
            columnMessage = New System.Data.DataColumn("Message", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(columnMessage)
            ' The final True makes this constraint the primary key, which
            ' FindByGiftWrapIDStoreName needs.
            Me.Constraints.Add(New System.Data.UniqueConstraint("ItemGiftWrapsKey", New System.Data.DataColumn() {columnGiftWrapID, columnStoreName}, true))
            ' GiftWrapID is generated starting at 1 and is read-only, so changing it on a row
            ' already in the table fails. Neither key column accepts DBNull.
            columnGiftWrapID.AutoIncrement = true
            columnGiftWrapID.AutoIncrementSeed = 1
            columnGiftWrapID.AllowDBNull = false
            columnGiftWrapID.ReadOnly = true
            columnStoreName.AllowDBNull = false
		
		End Sub
		
	    ''' <summary>
	    ''' Creates a detached row with default values and the next auto-increment ID. The row joins
	    ''' the table only when it is added.
	    ''' </summary>
	    Public Function NewItemGiftWrapsRow() As ItemGiftWrapsRow
	    
	    	Return CType(Me.NewRow, ItemGiftWrapsRow)
	    	
	    End Function

	    ''' <summary>
	    ''' Called by NewRow, so rows made by this table are ItemGiftWrapsRow objects, which the
	    ''' casts in Item and in the event overrides rely on.
	    ''' </summary>
	    Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
	    	
	    	Return New ItemGiftWrapsRow(builder)
	    	
	    End Function
	    
		''' <summary>
		''' Tells DataTable which row type this table creates.
		''' </summary>
		Protected Overrides Function GetRowType As System.Type
			
			Return GetType(ItemGiftWrapsRow)
			
		End Function
		
	    ''' <summary>
	    ''' The base call runs first, so plain RowChanged handlers see the change before typed
	    ''' handlers do; the other three overrides keep the same order.
	    ''' </summary>
	    Protected Overrides Sub OnRowChanged(ByVal e As System.Data.DataRowChangeEventArgs)
	    
	    	MyBase.OnRowChanged(e)
	    	
	    	RaiseEvent ItemGiftWrapsRowChanged(Me, New ItemGiftWrapsRowChangeEvent(CType(e.Row, ItemGiftWrapsRow), e.Action))
	    	
	    End Sub
	    
	    Protected Overrides Sub OnRowChanging(ByVal e As System.Data.DataRowChangeEventArgs)
	    
	    	MyBase.OnRowChanging(e)
	    	
	    	RaiseEvent ItemGiftWrapsRowChanging(Me, New ItemGiftWrapsRowChangeEvent(CType(e.Row, ItemGiftWrapsRow), e.Action))
	    	
	    End Sub

	    Protected Overrides Sub OnRowDeleted(ByVal e As System.Data.DataRowChangeEventArgs)
	    	
	    	MyBase.OnRowDeleted(e)
	    	
	    	RaiseEvent ItemGiftWrapsRowDeleted(Me, New ItemGiftWrapsRowChangeEvent(CType(e.Row, ItemGiftWrapsRow), e.Action))
	    	
	    End Sub
	    
	    Protected Overrides Sub OnRowDeleting(ByVal e As System.Data.DataRowChangeEventArgs)
	    
		   	MyBase.OnRowDeleting(e)
		   	
  	    	RaiseEvent ItemGiftWrapsRowDeleting(Me, New ItemGiftWrapsRowChangeEvent(CType(e.Row, ItemGiftWrapsRow), e.Action))
  	    	
	    End Sub
	    
	    ''' <summary>
	    ''' Rows.Remove drops the row from the collection outright instead of marking it Deleted, so
	    ''' no change-tracking state is kept for it.
	    ''' </summary>
	    Public Sub RemoveItemGiftWrapsRow(ByVal row As ItemGiftWrapsRow)
	    
	    	Me.Rows.Remove(row)
	    	
	    End Sub

    End Class
    
    ''' <summary>
    ''' Typed row over the gift-wrap table; each property reads or writes its column through the
    ''' table's cached DataColumn fields, and the debugger steps over its members.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class ItemGiftWrapsRow
        Inherits System.Data.DataRow

        Private tableItemGiftWraps As ItemGiftWrapsDataTable

	    ''' <summary>
	    ''' Caches the owning table already cast, so accessors don't cast Table on every call.
	    ''' </summary>
	    Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
	    	MyBase.New(rb)
	    	
	    	Me.tableItemGiftWraps = CType(Me.Table, ItemGiftWrapsDataTable)
	    	
	    End Sub
	    
	    Public Property GiftWrapID As Integer
	    	Get
	    		
	    		' There is no DBNull guard here, because this column disallows DBNull.
	    		Return CType(Me(Me.tableItemGiftWraps.GiftWrapIDColumn), Integer)
	    		
	    	End Get
	    	
	    	Set
	    		
	    		Me(Me.tableItemGiftWraps.GiftWrapIDColumn) = value
	    		
	    	End Set
	    End Property
	    
	    Public Property StoreName As String
	    	Get
	    	
	    		Return CType(Me(Me.tableItemGiftWraps.StoreNameColumn), String)
	    		
	    	End Get
	    	
	    	Set
	    	
	    		Me(Me.tableItemGiftWraps.StoreNameColumn) = value
	    		
	    	End Set
	    End Property
	    
	    Public Property ItemID As Integer
	    
	    	Get
	    		Try 
	    			' A DBNull value makes the cast throw InvalidCastException, which is rethrown
	    			' as StrongTypingException; call IsItemIDNull first to avoid it.
	    			Return CType(Me(Me.tableItemGiftWraps.ItemIDColumn), Integer)    	
		    	Catch e As InvalidCastException
		    		
		    		Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
		    	
		    	End Try
		   	End Get
		   	
		   	Set
		   	
		   		Me(Me.tableItemGiftWraps.ItemIDColumn) = value
		   		
		   	End Set
		   End Property
		   
	    Public Property WrapTo As String
	    		
	    	Get
	    		Try
	    			' DBNull is handled the same way as ItemID; use IsWrapToNull to check first.
	    			Return CType(Me(Me.tableItemGiftWraps.WrapToColumn), String)	    	
		    	Catch e As InvalidCastException
		    	
	    			Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
	    		
		    	End Try
	    	End Get
	    	
	    	Set
	    	
	    		Me(Me.tableItemGiftWraps.WrapToColumn) = value
	    		
	    	End Set
	    End Property
	    
	    Public Property WrapFrom As String
	    
	    	Get
	    		Try
	    			Return CType(Me(Me.tableItemGiftWraps.WrapFromColumn), String)	    	
		    	Catch e As InvalidCastException
		    	
	    			Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
	    		
		    	End Try
	    	End Get
	    	
	    	Set
		   	
		   		Me(Me.tableItemGiftWraps.WrapFromColumn) = value
		   		
		   	End Set
	    End Property
	    
	    Public Property Message As String
	    
	    	Get
	    		Try
	    			Return CType(Me(Me.tableItemGiftWraps.MessageColumn), String)	    	
		    	Catch e As InvalidCastException
		    	
	    			Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
	    		
		    	End Try
	    	End Get
	    	Set
		   	
		   		Me(Me.tableItemGiftWraps.MessageColumn) = value
		   		
		   	End Set
	    End Property
	    
	    Public Property ItemsRowParent As ItemsRow
	    	Get
 		   		' Follows the ItemsItemGiftWraps relation to the parent Items row and returns
 		   		' Nothing when this row has no parent.
 		   		Return CType (Me.GetParentRow(Me.Table.ParentRelations("ItemsItemGiftWraps")), ItemsRow)
		   	End Get
		   	Set
		   	
	    		' Links this row under the given row by copying the parent's key values into the
	    		' relation's child columns.
	    		Me.SetParentRow(value, Me.Table.ParentRelations("ItemsItemGiftWraps"))
	    		
	    	End Set
	    End Property
	    
	    Public Function IsItemIDNull As Boolean
	    
	    	Return Me.IsNull(Me.tableItemGiftWraps.ItemIDColumn)

	    End Function
	    
	    ''' <summary>
	    ''' Stores DBNull; after this the ItemID getter throws until a value is set again.
	    ''' </summary>
	    Public Sub SetItemIDNull()
	    
	    	Me(Me.tableItemGiftWraps.ItemIDColumn) = System.Convert.DBNull
	    
	    End Sub
	    
	    Public Function IsWrapToNull As Boolean
	    
	    	Return Me.IsNull(Me.tableItemGiftWraps.WrapToColumn)
	    	
	    End Function
	    
	    Public Sub SetWrapToNull 
	    
	    	Me(Me.tableItemGiftWraps.WrapToColumn) = System.Convert.DBNull
	    	
	    End Sub
	    
	    Public Function IsWrapFromNull As Boolean
	    
	    	Return Me.IsNull(Me.tableItemGiftWraps.WrapFromColumn)
	    	
	    End Function
	   
	    Public Sub SetWrapFromNull 
	    
	    	Me(Me.tableItemGiftWraps.WrapFromColumn) = System.Convert.DBNull
	    	
	    End Sub
	    
	    Public Function IsMessageNull As Boolean
	    
	    	Return Me.IsNull(Me.tableItemGiftWraps.MessageColumn)

	    End Function
	    
	    Public Sub SetMessageNull 
	    
	    	Me(Me.tableItemGiftWraps.MessageColumn) = System.Convert.DBNull
	    
	    End Sub
    
    End Class
    
    ''' <summary>
    ''' Event arguments for the typed row events, holding the affected row and the action that
    ''' caused the event.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Class ItemGiftWrapsRowChangeEvent
        Inherits System.EventArgs

        Private eventRow As ItemGiftWrapsRow
        Private eventAction As System.Data.DataRowAction

        Public Sub New(ByVal row As ItemGiftWrapsRow, ByVal action As System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As ItemGiftWrapsRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler signatures for the typed row events of each table in this DataSet; each receives the
    ''' sending table and its typed event arguments.
    ''' </summary>
    Public Delegate Sub ItemAttributesRowChangeEventHandler(ByVal sender As Object, ByVal e As ItemAttributesRowChangeEvent)
    
    Public Delegate Sub ItemGiftWrapsRowChangeEventHandler(ByVal sender As Object, ByVal e As ItemGiftWrapsRowChangeEvent)
    
    Public Delegate Sub ItemsRowChangeEventHandler(ByVal sender As Object, ByVal e As ItemsRowChangeEvent)
    
    Public Delegate Sub ShipmentConflictsRowChangeEventHandler(ByVal sender As Object, ByVal e As ShipmentConflictsRowChangeEvent)
    
    Public Delegate Sub ShipmentUpdatesRowChangeEventHandler(ByVal sender As Object, ByVal e As ShipmentUpdatesRowChangeEvent)
    
    Public Delegate Sub ShipmentsRowChangeEventHandler(ByVal sender As Object, ByVal e As ShipmentsRowChangeEvent)
#End Region
End Class
