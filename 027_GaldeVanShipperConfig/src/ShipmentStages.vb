Imports System
''' <summary>
''' Values are powers of two so stages combine with Or, for example Pending Or Ready gives 3.
''' </summary>
<Flags()> _
Public Enum ShipmentStages As Integer
    ShipmentPending = 1
    ShipmentReady = 2
    ShipmentShipped = 4
End Enum
