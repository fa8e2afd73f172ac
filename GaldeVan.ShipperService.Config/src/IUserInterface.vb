Imports System

' A User array interface.
Public Interface IUserInterface
    Sub CopyTo(ByVal array() As User, ByVal arrayIndex As Integer)
End Interface
