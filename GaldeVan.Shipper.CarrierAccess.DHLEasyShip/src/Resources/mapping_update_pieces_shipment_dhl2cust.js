// Pieces of a shipped DHL shipment -> Shipper Inbox row (total weight).
function mapping_update_pieces_shipment_dhl2cust(cust, dhl) {
    cust.ss_ShipmentWeight = dhl.totalWeight;
}
