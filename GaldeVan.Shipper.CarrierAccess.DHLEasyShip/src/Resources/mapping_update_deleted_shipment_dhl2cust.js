// Voided DHL shipment -> Shipper Inbox row.
function mapping_update_deleted_shipment_dhl2cust(cust, dhl) {
    cust.ss_ShipmentTrackingNumber = dhl.trackingNumber;
    cust.ss_DHLStatus = 'Voided';
}
