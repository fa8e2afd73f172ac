// New DHL consignee -> Shipper Inbox ship-to columns.
function mapping_insert_consignee_dhl2cust(cust, dhl) {
    cust.ss_ShipToCompany = dhl.company;
    cust.ss_ShipToAttention = dhl.contact;
    cust.ss_ShipToAddress1 = dhl.address1;
    cust.ss_ShipToAddress2 = dhl.address2;
    cust.ss_ShipToCity = dhl.city;
    cust.ss_ShipToState = dhl.state;
    cust.ss_ShipToZip = dhl.postalCode;
    cust.ss_ShipToCountry = dhl.country;
    cust.ss_ShipToPhone = dhl.phone;
    cust.ss_ShipToFax = dhl.fax;
    cust.ss_ShipToEmail = dhl.email;
    cust.ss_ShipToIsResidential = dhl.residential;
}
