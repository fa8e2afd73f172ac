' Stand-in for the UPS WorldShip program: the UPS plug-in only checks that this file exists and
' reads its product version (7 or higher). The shipping itself is done on the exchange tables.
Module WorldShip
    Sub Main()
        Console.WriteLine("UPS WorldShip stand-in: ship the rows of the Inbox table into the Outbox table.")
    End Sub
End Module
