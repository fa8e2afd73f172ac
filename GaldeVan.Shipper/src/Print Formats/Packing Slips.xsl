<?xml version="1.0" encoding="utf-8"?>
<!-- The default print format: one packing slip per shipment, from the ShipperDataset that the
     print preview hands over (Shipments with their nested Items). urn:ss-dt formats dates. -->
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform" xmlns:dt="urn:ss-dt" exclude-result-prefixes="dt">
  <xsl:output method="html" encoding="utf-8" />

  <xsl:template match="/">
    <html>
      <head>
        <title>Packing Slips</title>
        <style>
          body { font-family: Tahoma, sans-serif; font-size: 9pt; }
          .slip { page-break-after: always; margin-bottom: 2em; }
          table.items { border-collapse: collapse; width: 100%; }
          table.items th, table.items td { border: 1px solid #999; padding: 2px 4px; text-align: left; }
        </style>
      </head>
      <body>
        <xsl:apply-templates select="//Shipments" />
      </body>
    </html>
  </xsl:template>

  <xsl:template match="Shipments">
    <div class="slip">
      <h2>Packing Slip</h2>
      <p>
        <xsl:value-of select="StoreName" /><br />
        Order <xsl:value-of select="OrderNumber" />
        <xsl:if test="OrderDate"> of <xsl:value-of select="dt:GetDateTime(string(OrderDate), 'd')" /></xsl:if>
      </p>
      <table>
        <tr>
          <td valign="top">
            <b>Ship from</b><br />
            <xsl:call-template name="address"><xsl:with-param name="prefix" select="'ShipFrom'" /></xsl:call-template>
          </td>
          <td valign="top">
            <b>Ship to</b><br />
            <xsl:call-template name="address"><xsl:with-param name="prefix" select="'ShipTo'" /></xsl:call-template>
          </td>
        </tr>
      </table>
      <table class="items">
        <tr><th>Code</th><th>Item</th><th>Quantity</th></tr>
        <xsl:for-each select="Items">
          <tr>
            <td><xsl:value-of select="Code" /></td>
            <td><xsl:value-of select="Name" /></td>
            <td><xsl:value-of select="ShipmentQuantity" /></td>
          </tr>
        </xsl:for-each>
      </table>
      <xsl:if test="ShipmentMethod != ''">
        <p>Shipping method: <xsl:value-of select="ShipmentMethod" /></p>
      </xsl:if>
      <xsl:if test="ShipmentInstructions != ''">
        <p>Instructions: <xsl:value-of select="ShipmentInstructions" /></p>
      </xsl:if>
    </div>
  </xsl:template>

  <xsl:template name="address">
    <xsl:param name="prefix" />
    <xsl:for-each select="*[local-name() = concat($prefix, 'Attention') or local-name() = concat($prefix, 'Company') or local-name() = concat($prefix, 'Address1') or local-name() = concat($prefix, 'Address2')]">
      <xsl:if test=". != ''"><xsl:value-of select="." /><br /></xsl:if>
    </xsl:for-each>
    <xsl:value-of select="*[local-name() = concat($prefix, 'City')]" />
    <xsl:text> </xsl:text>
    <xsl:value-of select="*[local-name() = concat($prefix, 'State')]" />
    <xsl:text> </xsl:text>
    <xsl:value-of select="*[local-name() = concat($prefix, 'Zip')]" /><br />
    <xsl:value-of select="*[local-name() = concat($prefix, 'Country')]" />
  </xsl:template>
</xsl:stylesheet>
