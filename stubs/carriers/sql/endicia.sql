-- Stand-in for the endicia carrier software's exchange tables (columns = union of all SQL in its datalayer); MariaDB syntax.
-- ss_ShipmentID must be an auto-increment primary key (OdbcCommandBuilder needs key info; DatalayerBase re-reads the generated ID).
CREATE TABLE IF NOT EXISTS Inbox (
  ss_ShipmentID INT AUTO_INCREMENT PRIMARY KEY,
  ss_OrderNumber VARCHAR(255),
  ss_CarrierReference VARCHAR(50),
  ss_StoreName VARCHAR(255),
  ss_ShipperKey VARCHAR(255),
  ss_ShipToCompany VARCHAR(255),
  ss_ShipToAttention VARCHAR(255),
  ss_ShipToAddress1 VARCHAR(255),
  ss_ShipToAddress2 VARCHAR(255),
  ss_ShipToCity VARCHAR(255),
  ss_ShipToState VARCHAR(255),
  ss_ShipToZip VARCHAR(255),
  ss_ShipToCountry VARCHAR(255),
  ss_ShipToPhone VARCHAR(255),
  ss_ShipToEmail VARCHAR(255),
  ss_ShipmentService VARCHAR(255),
  ss_ShipmentInstructions TEXT,
  ss_ShipmentWeight DOUBLE,
  ss_ShipmentValue DECIMAL(19,4),
  ss_UserData TEXT
);
CREATE TABLE IF NOT EXISTS Outbox (
  ss_StoreName VARCHAR(255),
  ss_ShipperKey VARCHAR(255),
  ss_ShipToCity VARCHAR(255),
  ss_ShipToState VARCHAR(255),
  ss_ShipToZip VARCHAR(255),
  ss_ShipToCountry VARCHAR(255),
  ss_ShipmentService VARCHAR(255),
  ss_ShipmentShippingCharge DECIMAL(19,4),
  ss_ShipmentTrackingNumber VARCHAR(255),
  ss_ShipmentValue DECIMAL(19,4),
  ss_ShipmentWeight DOUBLE,
  ss_EndiciaPostmarkDate DATETIME,
  ss_EndiciaAddress1 VARCHAR(255),
  ss_EndiciaAddress2 VARCHAR(255),
  ss_EndiciaAddress3 VARCHAR(255),
  ss_EndiciaAddress4 VARCHAR(255)
);
