// DHL piece -> Shipper Inbox row.
function mapping_get_piece_dhl2cust(cust, dhl) {
    cust.ss_ShipmentWeight = dhl.weight;
}
