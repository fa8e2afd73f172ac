<%@ WebService Class="GaldeVan.ShipperService.Bvc5.Bvc5MissingService, GaldeVan.ShipperService.BVC5" %>
