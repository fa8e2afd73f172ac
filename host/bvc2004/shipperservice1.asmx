<%@ WebService Class="GaldeVan.ShipperService.BVC2004.ShipperService, GaldeVan.ShipperService.BVC2004" %>
