// Shipped DHL shipment -> Shipper Inbox row; a status makes the row an outbox row for Shipper.
function mapping_update_shipment_dhl2cust(cust, dhl) {
    cust.ss_ShipmentTrackingNumber = dhl.trackingNumber;
    cust.ss_ShipmentShippingCharge = dhl.totalCharge;
    cust.ss_DHLShipDate = dhl.shipDate;
    cust.ss_DHLStatus = 'Shipped';
}
