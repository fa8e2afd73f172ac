// Shipper Inbox row -> DHL shipment.
function mapping_get_shipment_cust2dhl(cust, dhl) {
    dhl.reference = cust.ss_CarrierReference;
    dhl.shipperKey = cust.ss_ShipperKey;
    dhl.service = cust.ss_ShipmentService;
    dhl.instructions = cust.ss_ShipmentInstructions;
    dhl.declaredValue = cust.ss_ShipmentValue;
    dhl.notify = cust.ss_ShipNotificationIsRequested;
    dhl.paymentType = cust.ss_DHLPaymentType;
    dhl.specialServices = cust.ss_DHLServiceCodes;
    dhl.shipperId = cust.ss_DHLShipperID;
}
