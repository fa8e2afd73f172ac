// Shipper Inbox row -> the one DHL piece of the shipment.
function mapping_get_piece_cust2dhl(cust, dhl) {
    dhl.weight = cust.ss_ShipmentWeight;
}
