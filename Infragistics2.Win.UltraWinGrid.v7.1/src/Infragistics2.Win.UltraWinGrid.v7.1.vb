''' <summary>
''' Holds constant strings for this grid assembly's name, product, description and resource base
''' name, and the full strong names of related design-time assemblies; the class keeps no state.
''' </summary>
Friend Class AssemblyRef

#Region "Names and references Infragistics assemblies"

    Public Const BaseResourceName As String = "Infragistics.Win.UltraWinGrid.strings"
    Private Const AssemblyPrefix As String = "Infragistics"

    ''' <summary>
    ''' Joined with AssemblyPrefix at compile time, so changing that prefix changes this name, while
    ''' FormulaBuilderDesign spells its prefix out literally.
    ''' </summary>
    Public Const Design As String = AssemblyRef.AssemblyPrefix & ".Win.v7.1.Design, Version=7.1.20071.1055, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb"
    Public Const FormulaBuilderDesign As String = "Infragistics.Win.UltraWinCalcManager" & ".v7.1.FormulaBuilder, Version=7.1.20071.1055, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb"

    Friend Const BinderAssemblyName As String = "Infragistics.Win.UltraWinGrid.v7.1"
    ''' <summary>
    ''' Holds the same text as BinderAssemblyName, but editing one does not update the other.
    ''' </summary>
    Friend Const AssemblyName As String = "Infragistics.Win.UltraWinGrid.v7.1"
    Friend Const AssemblyProduct As String = "Infragistics.Win.UltraWinGrid"
    Friend Const AssemblyDescriptionBase As String = "Infragistics UltraGrid control class library"
    Friend Const Configuration As String = "Release"
    Friend Const ProductTitleSuffix As String = ""

#End Region

    Public Sub New()
    End Sub

End Class
