''' <summary>
''' Signature for handlers that receive an AuthenticationSelectedEventArgs along with the sender.
''' </summary>
Public Delegate Sub AuthenticationSelectedEventHandler(ByVal sender As Object, ByVal e As AuthenticationSelectedEventArgs)
