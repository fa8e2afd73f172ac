''' <summary>
''' Signature for error handlers, receiving the sender and an ErrorEventArgs.
''' </summary>
Public Delegate Sub ErrorEventHandler(ByVal sender As Object, ByVal e As ErrorEventArgs)
