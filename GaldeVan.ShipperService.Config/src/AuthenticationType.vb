''' <summary>
''' Lists the two authentication kinds, User and ASPNET, that code can choose between.
''' </summary>
Public Enum AuthenticationType
    User
    ASPNET
End Enum
