' Stand-in for Infragistics.Win.Layout: the constraints that UltraGridBagLayoutManager and UltraFlowLayoutManager
' (Misc.vb) lay out by.
Namespace Infragistics.Win.Layout

    ''' <summary>Where a control sits in its cell when it is smaller than the cell (compass names and their aliases).</summary>
    Public Enum AnchorType
        Center
        North
        NorthEast
        East
        SouthEast
        South
        SouthWest
        West
        NorthWest
        Top = North
        TopRight = NorthEast
        Right = East
        BottomRight = SouthEast
        Bottom = South
        BottomLeft = SouthWest
        Left = West
        MiddleLeft = West
        TopLeft = NorthWest
    End Enum

    Public Enum FillType
        None
        Horizontal
        Vertical
        Both
    End Enum

    Public Enum FlowLayoutAlignment
        Near
    End Enum

    ''' <summary>Space kept around a control inside its cell.</summary>
    Public Class Insets
        Public Left, Right, Top, Bottom As Integer
    End Class

    ''' <summary>A control's cell in the grid bag. OriginX/OriginY -1 place it after the one set before it.</summary>
    Public Class GridBagConstraint
        Public OriginX As Integer = -1
        Public OriginY As Integer = -1
        Public SpanX As Integer = 1
        Public SpanY As Integer = 1
        Public WeightX As Single
        Public WeightY As Single
        Public Fill As FillType
        Public Anchor As AnchorType
        Private ReadOnly _insets As New Insets

        Public ReadOnly Property Insets() As Insets
            Get
                Return _insets
            End Get
        End Property
    End Class

End Namespace
