' A sorted collection of BVC5 packages keyed by string, with helpers that total values across
' every package it holds.
Imports GaldeVan.ShipperService.Bvc5.BVC5Services3
Imports System.Collections.Generic
Imports SSBvc5Services = GaldeVan.ShipperService.Bvc5.BVC5Services3

Namespace Global.GaldeVan.ShipperService.Bvc5
Public Class PackageList
    Inherits SortedList(Of String, SSBvc5Services.Package)

    ''' <summary>
    ''' Adds each package's EstimatedShippingCost. An empty list gives 0.
    ''' </summary>
    Public Function GetShippingTotal() As Decimal
        Dim amount As Decimal = 0

        For Each package As SSBvc5Services.Package In Me.Values
            amount += package.EstimatedShippingCost
        Next

        Return amount
    End Function

    ''' <summary>
    ''' Counts how many units of one order line item appear across all packages by matching
    ''' LineItemBvin, ignoring case. For example, 2 units in one package and 3 in another give 5,
    ''' and a line item in no package gives 0.
    ''' </summary>
    Public Function GetTotalQuantity(ByVal lineitem As SSBvc5Services.LineItem) As Decimal
        Dim amount As Decimal = 0

        For Each package As SSBvc5Services.Package In Me.Values
            For Each item As SSBvc5Services.PackageItem In package.Items
                If (String.Compare(item.LineItemBvin, lineitem.Bvin, True) = 0) Then
                    amount += item.Quantity
                End If
            Next
        Next

        Return amount
    End Function
End Class
End Namespace
