Imports GaldeVan.Shipper.Config

''' <summary>
''' The subject of the observer pattern: the controller that the panes observe. The panes cast it
''' to ShipperSubject for everything beyond the current view and the configuration update.
''' </summary>
Public Interface ISubject
    ReadOnly Property CurrentView() As DataView
    Sub UpdateConfiguration(ByVal newconfig As ShipperConfiguration)
End Interface
