// DHL shipment -> Shipper Inbox row.
function mapping_get_shipment_dhl2cust(cust, dhl) {
    cust.ss_CarrierReference = dhl.reference;
    cust.ss_ShipperKey = dhl.shipperKey;
    cust.ss_ShipmentService = dhl.service;
    cust.ss_ShipmentInstructions = dhl.instructions;
    cust.ss_ShipmentValue = dhl.declaredValue;
    cust.ss_ShipNotificationIsRequested = dhl.notify;
    cust.ss_DHLPaymentType = dhl.paymentType;
    cust.ss_DHLServiceCodes = dhl.specialServices;
    cust.ss_DHLShipperID = dhl.shipperId;
}
