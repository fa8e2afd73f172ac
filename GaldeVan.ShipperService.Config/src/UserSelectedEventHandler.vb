''' <summary>
''' Signature for handlers that receive a UserSelectedEventArgs along with the sender.
''' </summary>
Public Delegate Sub UserSelectedEventHandler(ByVal sender As Object, ByVal e As UserSelectedEventArgs)
