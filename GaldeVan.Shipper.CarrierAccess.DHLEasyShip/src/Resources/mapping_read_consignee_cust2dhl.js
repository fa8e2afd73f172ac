// Shipper Inbox ship-to columns -> DHL consignee.
function mapping_read_consignee_cust2dhl(cust, dhl) {
    dhl.company = cust.ss_ShipToCompany;
    dhl.contact = cust.ss_ShipToAttention;
    dhl.address1 = cust.ss_ShipToAddress1;
    dhl.address2 = cust.ss_ShipToAddress2;
    dhl.city = cust.ss_ShipToCity;
    dhl.state = cust.ss_ShipToState;
    dhl.postalCode = cust.ss_ShipToZip;
    dhl.country = cust.ss_ShipToCountry;
    dhl.phone = cust.ss_ShipToPhone;
    dhl.fax = cust.ss_ShipToFax;
    dhl.email = cust.ss_ShipToEmail;
    dhl.residential = cust.ss_ShipToIsResidential;
}
