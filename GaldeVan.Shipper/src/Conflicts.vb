''' <summary>
''' Conflict state of a shipment row. Ok (0) is the value of ConflictType.ConflictNoError; the
''' Conflicts view lists every row whose ConflictType differs from it.
''' </summary>
Public Enum Conflicts As Integer
    Ok = 0
End Enum
