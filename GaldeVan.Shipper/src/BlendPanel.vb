Imports System.Drawing.Drawing2D

''' <summary>
''' Direction of a BlendFill gradient (the values of LinearGradientMode).
''' </summary>
Public Enum BlendStyle
    ''' <summary>
    ''' Each member takes the numeric value of the matching LinearGradientMode, which is what lets
    ''' GetBrush turn a style into a mode with a plain CType.
    ''' </summary>
    Horizontal = LinearGradientMode.Horizontal
    Vertical = LinearGradientMode.Vertical
    ForwardDiagonal = LinearGradientMode.ForwardDiagonal
    BackwardDiagonal = LinearGradientMode.BackwardDiagonal
End Enum

''' <summary>
''' A two-colour gradient: its direction, start colour and end colour.
''' </summary>
Public Class BlendFill
    Private _style As BlendStyle
    Private _startColor As Color
    Private _finishColor As Color

    Public Sub New(ByVal style As BlendStyle, ByVal startColor As Color, ByVal finishColor As Color)
        _style = style
        _startColor = startColor
        _finishColor = finishColor
    End Sub

    Public ReadOnly Property Style() As BlendStyle
        Get
            Return _style
        End Get
    End Property

    Public ReadOnly Property StartColor() As Color
        Get
            Return _startColor
        End Get
    End Property

    Public ReadOnly Property FinishColor() As Color
        Get
            Return _finishColor
        End Get
    End Property

    Public Function GetBrush(ByVal rect As Rectangle) As Brush
        ' The brush spans rect, so the start colour sits at one edge (or corner, for the
        ' diagonals) and the finish colour at the opposite one. The caller owns the returned brush
        ' and must dispose it; OnPaintBackground does this with Using.
        Return New LinearGradientBrush(rect, _startColor, _finishColor, CType(_style, LinearGradientMode))
    End Function
End Class

''' <summary>
''' Panel that paints its background with a BlendFill and draws a border in BorderColor.
''' </summary>
Public Class BlendPanel
    Inherits Panel

    Public Sub New()
        MyBase.New()
        ' UserPaint with AllPaintingInWmPaint routes background and foreground painting through
        ' the paint message. DoubleBuffer stops flicker. ResizeRedraw repaints the whole client
        ' area on a resize, so the gradient stretches to the new size instead of leaving stale
        ' strips.
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.DoubleBuffer Or ControlStyles.ResizeRedraw, True)
    End Sub

    Private _blend As BlendFill
    Public Property Blend() As BlendFill
        Get
            Return _blend
        End Get
        Set(ByVal Value As BlendFill)
            _blend = Value
            Invalidate()
        End Set
    End Property

    Private _borderStyle As ButtonBorderStyle = ButtonBorderStyle.None
    ''' <summary>
    ''' Shadows hides Panel.BorderStyle, so this ButtonBorderStyle version is reached only through a
    ''' BlendPanel reference. Code holding the control as a Panel still sets the base property.
    ''' </summary>
    Public Shadows Property BorderStyle() As ButtonBorderStyle
        Get
            Return _borderStyle
        End Get
        Set(ByVal Value As ButtonBorderStyle)
            _borderStyle = Value
            Invalidate()
        End Set
    End Property

    Private _borderColor As Color = SystemColors.ControlDark
    Public Property BorderColor() As Color
        Get
            Return _borderColor
        End Get
        Set(ByVal Value As Color)
            _borderColor = Value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
        ' With no blend, the base class paints the plain BackColor. An empty client rectangle also
        ' goes to the base, because LinearGradientBrush rejects a rectangle whose width or height
        ' is zero.
        If _blend Is Nothing OrElse ClientRectangle.Width = 0 OrElse ClientRectangle.Height = 0 Then
            MyBase.OnPaintBackground(e)
        Else
            Using brush As Brush = _blend.GetBrush(ClientRectangle)
                e.Graphics.FillRectangle(brush, ClientRectangle)
            End Using
        End If
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        ' The border is drawn after the base painting so it lies on top of the content. None, the
        ' default, draws no border at all.
        If _borderStyle <> ButtonBorderStyle.None Then
            ControlPaint.DrawBorder(e.Graphics, ClientRectangle, _borderColor, _borderStyle)
        End If
    End Sub
End Class
