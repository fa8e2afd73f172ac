Imports System.ComponentModel
Imports System.Drawing.Drawing2D

''' <summary>
''' Caption bar of a pane: its text (Caption and Text are the same value) drawn on a gradient in
''' the active or inactive text colour, with an optional check box at the right.
''' </summary>
Public Class PaneCaption
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Raised with the caption as sender, not the inner check box, each time the box's checked
    ''' state changes, whether by a click or through CheckboxChecked.
    ''' </summary>
    Public Event CheckChanged(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' A child control of the caption; WithEvents lets its CheckedChanged be forwarded as
    ''' CheckChanged.
    ''' </summary>
    Private WithEvents _checkbox As New CheckBox

    Public Sub New()
        MyBase.New()
        ' UserPaint with AllPaintingInWmPaint and DoubleBuffer lets OnPaint draw the whole surface
        ' itself in one buffered pass, and ResizeRedraw repaints on every resize so the gradient
        ' always spans the current size.
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.DoubleBuffer Or ControlStyles.ResizeRedraw, True)
        ' Docked right and auto-sized, the box takes only the width its text needs; its
        ' transparent background lets the gradient show through, and it stays hidden until
        ' CheckboxVisible is set.
        _checkbox.Dock = DockStyle.Right
        _checkbox.AutoSize = True
        _checkbox.BackColor = Color.Transparent
        _checkbox.Visible = False
        Controls.Add(_checkbox)
    End Sub

    Private _active As Boolean = False
    <DefaultValue(False)> _
    Public Property Active() As Boolean
        Get
            Return _active
        End Get
        Set(ByVal Value As Boolean)
            _active = Value
            ' Each appearance setter invalidates, so the new value shows at the next paint without
            ' the caller refreshing.
            Invalidate()
        End Set
    End Property

    Private _activeTextColor As Color = Color.White
    Public Property ActiveTextColor() As Color
        Get
            Return _activeTextColor
        End Get
        Set(ByVal Value As Color)
            _activeTextColor = Value
            Invalidate()
        End Set
    End Property

    Private _inactiveTextColor As Color = Color.Black
    Public Property InactiveTextColor() As Color
        Get
            Return _inactiveTextColor
        End Get
        Set(ByVal Value As Color)
            _inactiveTextColor = Value
            Invalidate()
        End Set
    End Property

    Private _antiAlias As Boolean = True
    <DefaultValue(True)> _
    Public Property AntiAlias() As Boolean
        Get
            Return _antiAlias
        End Get
        Set(ByVal Value As Boolean)
            _antiAlias = Value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes Text, so setting either one stores the same string and causes the same
    ''' repaint.
    ''' </summary>
    Public Property Caption() As String
        Get
            Return Text
        End Get
        Set(ByVal Value As String)
            Text = Value
        End Set
    End Property

    ''' <summary>
    ''' UserControl normally hides Text from the property grid and from designer code; these
    ''' attributes make it show and be saved again.
    ''' </summary>
    <Browsable(True), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)> _
    Public Overrides Property Text() As String
        Get
            Return MyBase.Text
        End Get
        Set(ByVal Value As String)
            MyBase.Text = Value
            ' The control draws its own text in OnPaint, so a new value only shows after this
            ' invalidate.
            Invalidate()
        End Set
    End Property

    Public Property CheckboxChecked() As Boolean
        Get
            Return _checkbox.Checked
        End Get
        Set(ByVal Value As Boolean)
            ' Assigning a different value raises CheckedChanged on the box, and so CheckChanged,
            ' just as a click would.
            _checkbox.Checked = Value
        End Set
    End Property

    Public Property CheckboxText() As String
        Get
            Return _checkbox.Text
        End Get
        Set(ByVal Value As String)
            _checkbox.Text = Value
        End Set
    End Property

    Public Property CheckboxVisible() As Boolean
        Get
            Return _checkbox.Visible
        End Get
        Set(ByVal Value As Boolean)
            _checkbox.Visible = Value
        End Set
    End Property

    Private Sub _checkbox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _checkbox.CheckedChanged
        RaiseEvent CheckChanged(Me, EventArgs.Empty)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        ' Inactive bars use the Office 2003 dock-area gradient, active ones the system caption
        ' colours; with a vertical gradient, light is at the top and dark at the bottom.
        Dim light As Color = Infragistics.Win.Office2003Colors.DockAreaGradientLight
        Dim dark As Color = Infragistics.Win.Office2003Colors.DockAreaGradientDark
        If _active Then
            light = SystemColors.ActiveCaption
            dark = SystemColors.Highlight
        End If
        ' A gradient brush can't be built on an empty rectangle, so the fill is skipped while the
        ' control has no width or height.
        If ClientRectangle.Width > 0 AndAlso ClientRectangle.Height > 0 Then
            Using brush As New LinearGradientBrush(ClientRectangle, light, dark, LinearGradientMode.Vertical)
                e.Graphics.FillRectangle(brush, ClientRectangle)
            End Using
        End If
        ' When off, the Graphics keeps its default text rendering hint.
        If _antiAlias Then
            e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        End If
        Dim color As Color = _inactiveTextColor
        If _active Then color = _activeTextColor
        Using brush As New SolidBrush(color)
            Dim format As New StringFormat
            format.LineAlignment = StringAlignment.Center
            format.Trimming = StringTrimming.EllipsisCharacter
            format.FormatFlags = StringFormatFlags.NoWrap
            ' Text starts 4 px from the left, is centred vertically, stays on one line and ends in
            ' an ellipsis when too long; at Width 200 the layout box runs from x 4 and is 196
            ' wide. The check box, being a child control, covers the right end.
            e.Graphics.DrawString(Text, Font, brush, New RectangleF(4, 0, Width - 4, Height), format)
        End Using
        ' The base call raises Paint after the caption is drawn, so Paint handlers draw over it.
        MyBase.OnPaint(e)
    End Sub
End Class
