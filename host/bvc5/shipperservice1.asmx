<%@ WebService Class="GaldeVan.ShipperService.Bvc5.ShipperService, GaldeVan.ShipperService.BVC5" %>
