''' <summary>
''' Shape drawn by NoProgressBar: a circle, a square, or its CustomImage.
''' </summary>
Public Enum ElementStyle
    Circle
    Square
    Custom
End Enum

''' <summary>
''' Busy indicator with no progress value: its text, and while it is enabled a row of shapes that
''' lights up one after the other, one full cycle every CycleSpeed milliseconds.
''' </summary>
Public Class NoProgressBar
    Inherits System.Windows.Forms.Control

    ''' <summary>
    ''' The timer drives the animation. It is switched on and off only in OnEnabledChanged.
    ''' </summary>
    Private WithEvents _timer As New System.Windows.Forms.Timer
    ''' <summary>
    ''' Index of the highlighted shape, from 0 to ShapeCount - 1.
    ''' </summary>
    Private _position As Integer = 0
    Private Const ShapeCount As Integer = 3

    Public Sub New()
        MyBase.New()
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.DoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
        ' Each tick moves one shape, so the interval is a third of the cycle: 1000 \ 3 = 333 ms,
        ' about 999 ms per cycle. Math.Max keeps the interval at least 1, since Timer rejects 0
        ' and CycleSpeed below 3 would give 0.
        _timer.Interval = Math.Max(1, _cycleSpeed \ ShapeCount)
    End Sub

    ''' <summary>
    ''' Adjust stands for no border, because OnPaint skips the border for that value.
    ''' </summary>
    Private _borderStyle As Border3DStyle = Border3DStyle.Adjust
    Public Property BorderStyle() As Border3DStyle
        Get
            Return _borderStyle
        End Get
        Set(ByVal Value As Border3DStyle)
            _borderStyle = Value
            Invalidate()
        End Set
    End Property

    Private _customImage As Image
    Public Property CustomImage() As Image
        Get
            Return _customImage
        End Get
        Set(ByVal Value As Image)
            _customImage = Value
            Invalidate()
        End Set
    End Property

    Private _cycleSpeed As Integer = 1000
    Public Property CycleSpeed() As Integer
        Get
            Return _cycleSpeed
        End Get
        Set(ByVal Value As Integer)
            _cycleSpeed = Value
            ' There is no Invalidate here. The new speed shows from the next tick.
            _timer.Interval = Math.Max(1, Value \ ShapeCount)
        End Set
    End Property

    Private _shapeSize As Integer = 6
    Public Property ShapeSize() As Integer
        Get
            Return _shapeSize
        End Get
        Set(ByVal Value As Integer)
            _shapeSize = Value
            Invalidate()
        End Set
    End Property

    Private _shapeSpacing As Integer = 5
    Public Property ShapeSpacing() As Integer
        Get
            Return _shapeSpacing
        End Get
        Set(ByVal Value As Integer)
            _shapeSpacing = Value
            Invalidate()
        End Set
    End Property

    Private _shapeToDraw As ElementStyle = ElementStyle.Circle
    Public Property ShapeToDraw() As ElementStyle
        Get
            Return _shapeToDraw
        End Get
        Set(ByVal Value As ElementStyle)
            _shapeToDraw = Value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnEnabledChanged(ByVal e As EventArgs)
        MyBase.OnEnabledChanged(e)
        ' Any change of the enabled state restarts at the first shape. Disabling stops the timer,
        ' and the repaint then draws only the text.
        _position = 0
        _timer.Enabled = Enabled
        Invalidate()
    End Sub

    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        MyBase.OnTextChanged(e)
        Invalidate()
    End Sub

    Private Sub _timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _timer.Tick
        ' The position cycles 0, 1, 2, 0 with ShapeCount 3.
        _position = (_position + 1) Mod ShapeCount
        Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim textSize As SizeF = e.Graphics.MeasureString(Text, Font)
        Using brush As New SolidBrush(ForeColor)
            ' The text is drawn at the left edge, centred vertically.
            e.Graphics.DrawString(Text, Font, brush, 0, (Height - textSize.Height) / 2)
        End Using
        If Enabled Then
            ' The shapes start one spacing after the text. For example, text 40 wide with spacing
            ' 5 and size 6 puts the shapes at x = 45, 56 and 67.
            Dim x As Integer = CInt(textSize.Width) + _shapeSpacing
            Dim y As Integer = (Height - _shapeSize) \ 2
            For i As Integer = 0 To ShapeCount - 1
                Dim rect As New Rectangle(x, y, _shapeSize, _shapeSize)
                Dim color As Color = SystemColors.ControlDark
                If i = _position Then color = SystemColors.Highlight
                Select Case _shapeToDraw
                    Case ElementStyle.Custom
                        ' CustomImage is drawn only at the highlighted position. The other shapes,
                        ' or all of them when there is no image, are ellipses in ControlDark or
                        ' Highlight.
                        If Not _customImage Is Nothing AndAlso i = _position Then
                            e.Graphics.DrawImage(_customImage, rect)
                        Else
                            Using b As New SolidBrush(color)
                                e.Graphics.FillEllipse(b, rect)
                            End Using
                        End If
                    Case ElementStyle.Square
                        Using b As New SolidBrush(color)
                            e.Graphics.FillRectangle(b, rect)
                        End Using
                    Case Else
                        Using b As New SolidBrush(color)
                            e.Graphics.FillEllipse(b, rect)
                        End Using
                End Select
                x += _shapeSize + _shapeSpacing
            Next
        End If
        ' The border is drawn last, over the text and the shapes.
        If _borderStyle <> Border3DStyle.Adjust Then
            ControlPaint.DrawBorder3D(e.Graphics, ClientRectangle, _borderStyle)
        End If
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' The timer is disposed so it stops ticking once the control has been disposed.
            _timer.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
