' Stand-in for the suite's serialization binders, Infragistics.Shared.Serialization.Binder and its Infragistics.Win
' subclass, the base of the explorer bar's Binder (Infragistics.Win.UltraWinExplorerBar): BindToType finds the type by its name in the named assembly.
Namespace Infragistics.[Shared].Serialization

    Public Class Binder
        Inherits System.Runtime.Serialization.SerializationBinder

        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            Return Type.GetType(typeName & ", " & assemblyName)
        End Function
    End Class

End Namespace

Namespace Infragistics.Win.Serialization

    Public Class Binder
        Inherits Infragistics.Shared.Serialization.Binder
    End Class

End Namespace
