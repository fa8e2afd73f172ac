''' <summary>
''' Sends the email for one shipment ID and a boolean flag.
''' </summary>
Public Interface IEmailHelper

    Sub SendEmail(ByVal shipmentID As String, ByVal [void] As Boolean)

End Interface
