Option Strict Off
Option Explicit On

Namespace ShipperService

''' <summary>
''' The typed dataset that carries shipments, their items, item attributes and gift wraps, and
''' the conflicts and updates between the store and the desktop. Service and desktop hold one
''' schema: same table and column names, types, keys, relations and XML namespace, so what one
''' side writes (WriteXml, GetXml, XmlSerializer over SOAP) the other reads into the same tables.
''' </summary>
<Serializable(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThrough(), _
 System.ComponentModel.ToolboxItem(True)> _
Partial Public Class ShipperDataset
    Inherits DataSet

    ''' <summary>
    ''' Cached typed handles to the six tables. InitClass sets them for a new instance; InitVars
    ''' re-reads them by name after deserialization, Clone or a removal, and leaves a handle Nothing
    ''' when the schema in use has no table of that name.
    ''' </summary>
    Private tableShipments As ShipmentsDataTable

    Private tableShipmentConflicts As ShipmentConflictsDataTable

    Private tableShipmentUpdates As ShipmentUpdatesDataTable

    Private tableItems As ItemsDataTable

    Private tableItemGiftWraps As ItemGiftWrapsDataTable

    Private tableItemAttributes As ItemAttributesDataTable

    ''' <summary>
    ''' Cached relation handles, also refreshed by name in InitVars; the names must stay equal to
    ''' those given in InitClass, or the lookups return Nothing.
    ''' </summary>
    Private relationShipmentsItems As DataRelation

    Private relationItemsItemGiftWraps As DataRelation

    Private relationItemsItemAttributes As DataRelation

    ''' <summary>
    ''' Builds the fixed schema, then subscribes SchemaChanged to both the Tables and Relations
    ''' collections so that a removal re-syncs the cached handles. Because the subscription comes
    ''' after InitClass, the adds made there reach no handler.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.InitClass()
        ' One delegate instance serves both collections; SchemaChanged looks only at the action,
        ' not at which collection sent it.
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler Me.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    ''' <summary>
    ''' Binary deserialization: the schema travels as "XmlSchema" and the rows as a diffgram.
    ''' </summary>
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New()
        ' The schema arrives as a string under the key XmlSchema. When it is present, the instance
        ' takes the sender's schema; otherwise the Else branch falls back to InitClass.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(System.String)), String)
        If Not strSchema Is Nothing Then
            ' The schema is parsed into a throwaway DataSet first. Each of the six table names it
            ' contains is wrapped in its typed class and added here; names it lacks are skipped,
            ' so their handles end up Nothing after InitVars.
            Dim ds As DataSet = New DataSet()
            ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
            If Not ds.Tables("Shipments") Is Nothing Then
                ' The typed table starts with no columns; Merge below gives it the columns and
                ' constraints of the parsed table of the same name.
                Me.Tables.Add(New ShipmentsDataTable(ds.Tables("Shipments")))
            End If
            If Not ds.Tables("ShipmentConflicts") Is Nothing Then
                Me.Tables.Add(New ShipmentConflictsDataTable(ds.Tables("ShipmentConflicts")))
            End If
            If Not ds.Tables("ShipmentUpdates") Is Nothing Then
                Me.Tables.Add(New ShipmentUpdatesDataTable(ds.Tables("ShipmentUpdates")))
            End If
            If Not ds.Tables("Items") Is Nothing Then
                Me.Tables.Add(New ItemsDataTable(ds.Tables("Items")))
            End If
            If Not ds.Tables("ItemGiftWraps") Is Nothing Then
                Me.Tables.Add(New ItemGiftWrapsDataTable(ds.Tables("ItemGiftWraps")))
            End If
            If Not ds.Tables("ItemAttributes") Is Nothing Then
                Me.Tables.Add(New ItemAttributesDataTable(ds.Tables("ItemAttributes")))
            End If
            ' Dataset-wide settings are taken from the sender before Merge, so the merged schema
            ' and the later row loading run under the sender's locale, case rule and constraint
            ' setting rather than the InitClass defaults.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Merge with MissingSchemaAction.Add copies the parsed columns, keys and relations
            ' into the typed tables, matched by name. At this point ds holds schema only, so no
            ' rows move.
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            ' InitVars must run after Merge, because only then do the tables hold columns for the
            ' typed column fields to point at.
            Me.InitVars()
        Else
            Me.InitClass()
        End If
        ' Rows are read last, into tables that already carry the full schema, so they land in the
        ' typed tables with all their columns present.
        Me.GetSerializationData(info, context)
        ' Handlers are attached only once schema and rows are complete, so nothing during
        ' construction re-runs InitVars halfway.
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler Me.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    ''' <summary>
    ''' Each of the six table properties returns the cached field rather than looking the table up.
    ''' Its value is therefore only as current as the last InitVars, and it is Nothing for a table
    ''' the loaded schema did not contain.
    ''' </summary>
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Shipments() As ShipmentsDataTable
        Get
            Return Me.tableShipments
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property ShipmentConflicts() As ShipmentConflictsDataTable
        Get
            Return Me.tableShipmentConflicts
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property ShipmentUpdates() As ShipmentUpdatesDataTable
        Get
            Return Me.tableShipmentUpdates
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Items() As ItemsDataTable
        Get
            Return Me.tableItems
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property ItemGiftWraps() As ItemGiftWrapsDataTable
        Get
            Return Me.tableItemGiftWraps
        End Get
    End Property

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property ItemAttributes() As ItemAttributesDataTable
        Get
            Return Me.tableItemAttributes
        End Get
    End Property

    ''' <summary>
    ''' MyBase.Clone returns a new ShipperDataset with a copy of the schema and no rows; InitVars
    ''' then points the clone's typed fields at the clone's own tables and relations.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As ShipperDataset = CType(MyBase.Clone, ShipperDataset)
        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' False keeps designer code generation from writing the Tables collection; the typed table
    ''' properties are marked with Content visibility instead.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' The same applies to Relations, which InitClass recreates in every new instance.
    ''' </summary>
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Reads what IXmlSerializable.WriteXml wrote (the schema followed by a diffgram): the
    ''' tables are rebuilt from the schema read, so the typed tables take the columns the writer
    ''' sent, then the rows are merged in.
    ''' </summary>
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As System.Xml.XmlReader)
        ' Reset drops all tables, relations and constraints, so the incoming schema fully replaces
        ' the current one. The cached handles stay stale until InitVars at the end.
        Me.Reset()
        Dim ds As DataSet = New DataSet()
        ' ReadXml takes the inline schema and the diffgram together, so here, unlike in the binary
        ' constructor, ds holds rows as well as schema.
        ds.ReadXml(reader)
            If Not ds.Tables("Shipments") Is Nothing Then
                Me.Tables.Add(New ShipmentsDataTable(ds.Tables("Shipments")))
            End If
            If Not ds.Tables("ShipmentConflicts") Is Nothing Then
                Me.Tables.Add(New ShipmentConflictsDataTable(ds.Tables("ShipmentConflicts")))
            End If
            If Not ds.Tables("ShipmentUpdates") Is Nothing Then
                Me.Tables.Add(New ShipmentUpdatesDataTable(ds.Tables("ShipmentUpdates")))
            End If
            If Not ds.Tables("Items") Is Nothing Then
                Me.Tables.Add(New ItemsDataTable(ds.Tables("Items")))
            End If
            If Not ds.Tables("ItemGiftWraps") Is Nothing Then
                Me.Tables.Add(New ItemGiftWrapsDataTable(ds.Tables("ItemGiftWraps")))
            End If
            If Not ds.Tables("ItemAttributes") Is Nothing Then
                Me.Tables.Add(New ItemAttributesDataTable(ds.Tables("ItemAttributes")))
            End If
        Me.DataSetName = ds.DataSetName
        Me.Prefix = ds.Prefix
        Me.Namespace = ds.Namespace
        Me.Locale = ds.Locale
        Me.CaseSensitive = ds.CaseSensitive
        Me.EnforceConstraints = ds.EnforceConstraints
        ' This Merge brings over both columns and rows; with preserveChanges False, incoming
        ' values would overwrite matching rows, though after Reset none can exist.
        Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
        Me.InitVars()
    End Sub

    ''' <summary>
    ''' Builds the XmlSchema object from the live schema by writing it to memory and parsing it
    ''' back.
    ''' </summary>
    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream()
        Me.WriteXmlSchema(New System.Xml.XmlTextWriter(stream, Nothing))
        ' The stream must be rewound after writing; otherwise the reader would start at the end
        ' and parse nothing.
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New System.Xml.XmlTextReader(stream), Nothing)
    End Function

    ''' <summary>
    ''' Rebinds every cached handle by name. The cast requires that a table found under one of these
    ''' names be the typed class, which the constructors and ReadXmlSerializable arrange by adding
    ''' typed wrappers before Merge. Each table's own InitVars then rebinds its column fields.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableShipments = CType(MyBase.Tables("Shipments"), ShipmentsDataTable)
        If Not Me.tableShipments Is Nothing Then
            Me.tableShipments.InitVars()
        End If
        Me.tableShipmentConflicts = CType(MyBase.Tables("ShipmentConflicts"), ShipmentConflictsDataTable)
        If Not Me.tableShipmentConflicts Is Nothing Then
            Me.tableShipmentConflicts.InitVars()
        End If
        Me.tableShipmentUpdates = CType(MyBase.Tables("ShipmentUpdates"), ShipmentUpdatesDataTable)
        If Not Me.tableShipmentUpdates Is Nothing Then
            Me.tableShipmentUpdates.InitVars()
        End If
        Me.tableItems = CType(MyBase.Tables("Items"), ItemsDataTable)
        If Not Me.tableItems Is Nothing Then
            Me.tableItems.InitVars()
        End If
        Me.tableItemGiftWraps = CType(MyBase.Tables("ItemGiftWraps"), ItemGiftWrapsDataTable)
        If Not Me.tableItemGiftWraps Is Nothing Then
            Me.tableItemGiftWraps.InitVars()
        End If
        Me.tableItemAttributes = CType(MyBase.Tables("ItemAttributes"), ItemAttributesDataTable)
        If Not Me.tableItemAttributes Is Nothing Then
            Me.tableItemAttributes.InitVars()
        End If
        Me.relationShipmentsItems = Me.Relations("ShipmentsItems")
        Me.relationItemsItemGiftWraps = Me.Relations("ItemsItemGiftWraps")
        Me.relationItemsItemAttributes = Me.Relations("ItemsItemAttributes")
    End Sub

    ''' <summary>
    ''' Sets the dataset-wide settings first, then creates and adds the tables, and only then the
    ''' constraints and relations, because those refer to column objects that exist only after each
    ''' table's constructor has built them.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "ShipperDataset"
        Me.Prefix = ""
        ' Tables and rows are qualified by this XML namespace when written and read, so both sides
        ' must use the same value for their data to line up.
        Me.Namespace = "http://galdevan.net/1.2/ShipperDataset.xsd"
        ' A fixed culture makes string comparison, sorting and Find behave the same on every
        ' machine instead of following the local culture.
        Me.Locale = New System.Globalization.CultureInfo("en-US")
        ' Key lookups and unique checks ignore case: a StoreName of "storea" matches a row holding
        ' "StoreA", and the two cannot both appear in otherwise equal keys.
        Me.CaseSensitive = False
        ' Constraints are checked on every change; otherwise the foreign keys below would go
        ' unchecked until EnforceConstraints was set back to True.
        Me.EnforceConstraints = True
        Me.tableShipments = New ShipmentsDataTable()
        Me.Tables.Add(Me.tableShipments)
        Me.tableShipmentConflicts = New ShipmentConflictsDataTable()
        Me.Tables.Add(Me.tableShipmentConflicts)
        Me.tableShipmentUpdates = New ShipmentUpdatesDataTable()
        Me.Tables.Add(Me.tableShipmentUpdates)
        Me.tableItems = New ItemsDataTable()
        Me.Tables.Add(Me.tableItems)
        Me.tableItemGiftWraps = New ItemGiftWrapsDataTable()
        Me.Tables.Add(Me.tableItemGiftWraps)
        Me.tableItemAttributes = New ItemAttributesDataTable()
        Me.Tables.Add(Me.tableItemAttributes)
        ' Items, their attributes and gift wraps hang off their parent by key. Deleting or
        ' re-keying a parent carries on to its children; accepting or rejecting does not.
        Dim fkc As ForeignKeyConstraint
        ' Items match a shipment on three columns together. Two Shipments rows with
        ' StoreShipmentID "1001" and StoreName "StoreA", one with ShipmentIsBackorder True and one
        ' with False, are separate parents, each with its own items.
        fkc = New ForeignKeyConstraint("ShipmentsItems", New DataColumn() {Me.tableShipments.StoreShipmentIDColumn, Me.tableShipments.StoreNameColumn, Me.tableShipments.ShipmentIsBackorderColumn}, New DataColumn() {Me.tableItems.StoreShipmentIDColumn, Me.tableItems.StoreNameColumn, Me.tableItems.ShipmentIsBackorderColumn})
        Me.tableItems.Constraints.Add(fkc)
        fkc.AcceptRejectRule = AcceptRejectRule.None
        fkc.DeleteRule = Rule.Cascade
        fkc.UpdateRule = Rule.Cascade
        ' Gift wraps match an item on ItemID and StoreName together, so ItemID 7 under "StoreA"
        ' and ItemID 7 under "StoreB" are different parents.
        fkc = New ForeignKeyConstraint("ItemsItemGiftWraps", New DataColumn() {Me.tableItems.ItemIDColumn, Me.tableItems.StoreNameColumn}, New DataColumn() {Me.tableItemGiftWraps.ItemIDColumn, Me.tableItemGiftWraps.StoreNameColumn})
        Me.tableItemGiftWraps.Constraints.Add(fkc)
        fkc.AcceptRejectRule = AcceptRejectRule.None
        fkc.DeleteRule = Rule.Cascade
        fkc.UpdateRule = Rule.Cascade
        ' Attributes use the same two-column link to Items as gift wraps.
        fkc = New ForeignKeyConstraint("ItemsItemAttributes", New DataColumn() {Me.tableItems.ItemIDColumn, Me.tableItems.StoreNameColumn}, New DataColumn() {Me.tableItemAttributes.ItemIDColumn, Me.tableItemAttributes.StoreNameColumn})
        Me.tableItemAttributes.Constraints.Add(fkc)
        fkc.AcceptRejectRule = AcceptRejectRule.None
        fkc.DeleteRule = Rule.Cascade
        fkc.UpdateRule = Rule.Cascade
        ' The relations pass False for createConstraints because the foreign keys above already
        ' enforce the links. They add parent and child navigation under the same names, which
        ' InitVars and ItemsRowParent look up.
        Me.relationShipmentsItems = New DataRelation("ShipmentsItems", New DataColumn() {Me.tableShipments.StoreShipmentIDColumn, Me.tableShipments.StoreNameColumn, Me.tableShipments.ShipmentIsBackorderColumn}, New DataColumn() {Me.tableItems.StoreShipmentIDColumn, Me.tableItems.StoreNameColumn, Me.tableItems.ShipmentIsBackorderColumn}, False)
        Me.Relations.Add(Me.relationShipmentsItems)
        Me.relationItemsItemGiftWraps = New DataRelation("ItemsItemGiftWraps", New DataColumn() {Me.tableItems.ItemIDColumn, Me.tableItems.StoreNameColumn}, New DataColumn() {Me.tableItemGiftWraps.ItemIDColumn, Me.tableItemGiftWraps.StoreNameColumn}, False)
        Me.Relations.Add(Me.relationItemsItemGiftWraps)
        Me.relationItemsItemAttributes = New DataRelation("ItemsItemAttributes", New DataColumn() {Me.tableItems.ItemIDColumn, Me.tableItems.StoreNameColumn}, New DataColumn() {Me.tableItemAttributes.ItemIDColumn, Me.tableItemAttributes.StoreNameColumn}, False)
        Me.Relations.Add(Me.relationItemsItemAttributes)
    End Sub

    Private Function ShouldSerializeShipments() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeShipmentConflicts() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeShipmentUpdates() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeItems() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeItemGiftWraps() As Boolean
        Return False
    End Function

    Private Function ShouldSerializeItemAttributes() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Only removals re-sync the handles, since a removed table or relation would otherwise stay
    ''' reachable through its typed property; additions leave the handles as they are.
    ''' </summary>
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If e.Action = System.ComponentModel.CollectionChangeAction.Remove Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Handler signatures for the typed row events, each carrying the typed row and the
    ''' DataRowAction.
    ''' </summary>
    Public Delegate Sub ShipmentsRowChangeEventHandler(ByVal sender As Object, ByVal e As ShipmentsRowChangeEvent)

    Public Delegate Sub ShipmentConflictsRowChangeEventHandler(ByVal sender As Object, ByVal e As ShipmentConflictsRowChangeEvent)

    Public Delegate Sub ShipmentUpdatesRowChangeEventHandler(ByVal sender As Object, ByVal e As ShipmentUpdatesRowChangeEvent)

    Public Delegate Sub ItemsRowChangeEventHandler(ByVal sender As Object, ByVal e As ItemsRowChangeEvent)

    Public Delegate Sub ItemGiftWrapsRowChangeEventHandler(ByVal sender As Object, ByVal e As ItemGiftWrapsRowChangeEvent)

    Public Delegate Sub ItemAttributesRowChangeEventHandler(ByVal sender As Object, ByVal e As ItemAttributesRowChangeEvent)

End Class

End Namespace
