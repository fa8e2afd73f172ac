Imports System.IO
Imports System.Xml.Serialization
Imports Svc = GaldeVan.ShipperService
Imports Dsk = GaldeVan.Shipper.DataAccess.ShipperService

''' <summary>
''' Checks that the service and desktop ShipperDataset classes share one schema and cross XML
''' serialization intact, that the desktop's saved file loads back, and how deleting a shipment
''' reaches its rows.
''' </summary>
Public Class ShipperDatasetTests

    ' A store's answer as the service builds it: one shipment, two items, an attribute on the
    ' first item, a gift wrap on the second, and the shipment's conflict and update copies.
    Private Shared Function ServiceData() As Svc.ShipperDataset
        Dim ds As New Svc.ShipperDataset()
        Dim s As Svc.ShipperDataset.ShipmentsRow = ds.Shipments.NewShipmentsRow()
        s.StoreShipmentID = "17" : s.StoreName = "Shop" : s.ShipmentIsBackorder = False
        s.StageID = 4 : s.OrderNumber = "1001" : s.OrderDate = New Date(2006, 3, 4, 5, 6, 7)
        s.ShipmentValue = 10.1D : s.ShipmentWeight = 1.25 : s.ShipToIsResidential = True
        ds.Shipments.AddShipmentsRow(s)
        ' The item takes the shipment's store name, ID and backorder flag, which ties it to
        ' shipment "17" of "Shop" through the ShipmentsItems relation.
        Dim first As Svc.ShipperDataset.ItemsRow = ds.Items.AddItemsRow("Shop", "17", False, "C1", 1.5D, "Widget", 3, 3, 0, 1.1, 2.75D, 2.2, 3.3, 0.5, 3D, "")
        Dim second As Svc.ShipperDataset.ItemsRow = ds.Items.AddItemsRow("Shop", "17", False, "C2", 4D, "Gadget", 1, 1, 0, 0, 5D, 0, 0, 2, 6D, "Vendor")
        ' first.ItemID is read after the add because the item's ID is not passed in. Attributes
        ' and gift wraps link to an item by that ID with the store name.
        ds.ItemAttributes.AddItemAttributesRow("Shop", first.ItemID, "Color", "Red", 0.25D, 0.1)
        ds.ItemGiftWraps.AddItemGiftWrapsRow("Shop", second.ItemID, "Ann", "Bob", "Happy birthday")
        ' ItemArray copies every value of the shipment, so the conflict and update copies carry
        ' the same key as the shipment.
        ds.ShipmentConflicts.Rows.Add(s.ItemArray)
        ds.ShipmentUpdates.Rows.Add(s.ItemArray)
        Return ds
    End Function

    <Fact>
    Public Sub ServiceDatasetReachesTheDesktopThroughSoapXml()
        ' Matching schemas are what let the desktop read the service's XML, so a column added on
        ' one side only fails here first.
        Assert.Equal(New Svc.ShipperDataset().GetXmlSchema(), New Dsk.ShipperDataset().GetXmlSchema())

        Dim wire As New MemoryStream()
        ' XmlSerializer stands in for the SOAP layer. The service type writes the XML and the
        ' desktop type reads the same bytes.
        Call New XmlSerializer(GetType(Svc.ShipperDataset)).Serialize(wire, ServiceData())
        ' The stream is rewound before reading, or Deserialize would start at its end.
        wire.Position = 0
        Dim ds As Dsk.ShipperDataset = CType(New XmlSerializer(GetType(Dsk.ShipperDataset)).Deserialize(wire), Dsk.ShipperDataset)

        ' A shipment is keyed by store shipment ID, store name and backorder flag together.
        Dim s As Dsk.ShipperDataset.ShipmentsRow = ds.Shipments.FindByStoreShipmentIDStoreNameShipmentIsBackorder("17", "Shop", False)
        Assert.Equal("1001", s.OrderNumber)
        Assert.Equal(New Date(2006, 3, 4, 5, 6, 7), s.OrderDate)
        Assert.Equal(10.1D, s.ShipmentValue)
        Assert.Equal(1.25, s.ShipmentWeight)
        Assert.True(s.ShipToIsResidential)
        ' Items are reached through the relation, so two rows here show that the parent links
        ' survived the round trip.
        Dim items() As Dsk.ShipperDataset.ItemsRow = s.GetItemsRows()
        Assert.Equal(2, items.Length)
        Dim first As Dsk.ShipperDataset.ItemsRow = ds.Items.FindByItemIDStoreName(items(0).ItemID, "Shop")
        Assert.Equal("Widget", first.Name)
        Assert.Equal(2.75D, first.Price)
        Assert.Equal(0.5, first.Weight)
        Dim attribute As Dsk.ShipperDataset.ItemAttributesRow = Assert.Single(first.GetItemAttributesRows())
        Assert.Equal("Red", attribute.Value)
        Assert.Equal(0.25D, attribute.ItemValueAdjustment)
        Assert.Empty(first.GetItemGiftWrapsRows())
        Dim wrap As Dsk.ShipperDataset.ItemGiftWrapsRow = Assert.Single(items(1).GetItemGiftWrapsRows())
        Assert.Equal("Happy birthday", wrap.Message)
        Assert.Equal("Vendor", wrap.ItemsRowParent.DropShipper)
        Assert.Equal(1, ds.ShipmentConflicts.Count)
        Assert.Equal(1, ds.ShipmentUpdates.Count)
    End Sub

    ' The desktop saves its data through SerializationHelper (shipper.xml) and on start reads it
    ' back as a DataSet and merges it when its namespace is the current one.
    <Fact>
    Public Sub OfflineDataFileLoadsBack()
        Dim saved As New Dsk.ShipperDataset()
        Dim wire As New MemoryStream()
        Call New XmlSerializer(GetType(Svc.ShipperDataset)).Serialize(wire, ServiceData())
        wire.Position = 0
        ' Merging into a new typed set fills the data that SerializationHelper will save.
        saved.Merge(CType(New XmlSerializer(GetType(Dsk.ShipperDataset)).Deserialize(wire), DataSet))

        ' A fixed folder under the temporary path, kept between runs, where SerializationHelper
        ' writes its file.
        Dim folder As String = Path.Combine(Path.GetTempPath(), "ShipperDatasetTests")
        Directory.CreateDirectory(folder)
        GaldeVan.Shipper.SerializationHelper.Serialize(saved, folder)
        ' Deserialize returns a plain DataSet, so a matching namespace is what makes it mergeable
        ' into the typed set.
        Dim read As DataSet = CType(GaldeVan.Shipper.SerializationHelper.Deserialize(folder), DataSet)
        Dim data As New Dsk.ShipperDataset()
        Assert.Equal(data.Namespace, read.Namespace)
        ' False lets incoming values replace current ones where keys match.
        ' MissingSchemaAction.Ignore drops any table or column the typed set lacks instead of
        ' adding it.
        data.Merge(read, False, MissingSchemaAction.Ignore)

        Dim s As Dsk.ShipperDataset.ShipmentsRow = data.Shipments.FindByStoreShipmentIDStoreNameShipmentIsBackorder("17", "Shop", False)
        Assert.Equal(New Date(2006, 3, 4, 5, 6, 7), s.OrderDate)
        Assert.Equal(2, s.GetItemsRows().Length)
        Assert.Equal(1, data.ItemAttributes.Count)
        Assert.Equal("Ann", data.ItemGiftWraps(0).WrapTo)
        Assert.Equal(1, data.ShipmentConflicts.Count)
    End Sub

    ' Items, attributes and gift wraps go with their shipment; conflicts and updates are tied to
    ' it only by the key, so a store adapter can delete the shipment it copied into updates.
    <Fact>
    Public Sub ItemsFollowTheirShipmentWhileConflictsAndUpdatesStay()
        Dim ds As Svc.ShipperDataset = ServiceData()
        Dim s As Svc.ShipperDataset.ShipmentsRow = ds.Shipments(0)
        Assert.Same(s, ds.Items(0).ShipmentsRowParent)
        Assert.Same(ds.Items(0), ds.ItemAttributes(0).ItemsRowParent)
        ' The relation's foreign key is what cascades the delete to items and refuses items that
        ' have no parent.
        Assert.NotNull(ds.Relations("ShipmentsItems").ChildKeyConstraint)

        ' The delete reaches the items, and from them their attributes and gift wraps.
        s.Delete()

        ' Select() with no filter returns the remaining rows, so empty arrays mean the children
        ' are gone.
        Assert.Empty(ds.Items.Select())
        Assert.Empty(ds.ItemAttributes.Select())
        Assert.Empty(ds.ItemGiftWraps.Select())
        Assert.NotNull(ds.ShipmentConflicts.FindByStoreShipmentIDStoreNameShipmentIsBackorder("17", "Shop", False))
        Assert.NotNull(ds.ShipmentUpdates.FindByStoreShipmentIDStoreNameShipmentIsBackorder("17", "Shop", False))
        ' No shipment "99" exists, so the foreign key refuses the new item.
        Assert.Throws(Of InvalidConstraintException)(Sub() ds.Items.AddItemsRow("Shop", "99", False, "C", 0D, "N", 1, 1, 0, 0, 0D, 0, 0, 0, 0D, ""))
    End Sub

End Class
