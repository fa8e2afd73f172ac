<%@ WebService Class="GaldeVan.ShipperService.StoreFront7.ShipperService, GaldeVan.ShipperService.StoreFront7" %>
