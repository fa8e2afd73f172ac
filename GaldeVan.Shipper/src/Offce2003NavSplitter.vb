Imports System.Drawing.Drawing2D

''' <summary>
''' Grip bar in the style of the Office 2003 navigation pane splitter: a gradient strip with a row
''' of grip dots in the middle.
''' </summary>
Public Class Offce2003NavSplitter
    Inherits System.Windows.Forms.Control

    Public Sub New()
        MyBase.New()
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.DoubleBuffer Or ControlStyles.ResizeRedraw, True)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        If Width = 0 OrElse Height = 0 Then Return
        Using brush As New LinearGradientBrush(ClientRectangle, Infragistics.Win.Office2003Colors.DockAreaGradientLight, Infragistics.Win.Office2003Colors.DockAreaGradientDark, LinearGradientMode.Vertical)
            e.Graphics.FillRectangle(brush, ClientRectangle)
        End Using
        Dim y As Integer = (Height - 2) \ 2
        Dim x As Integer = (Width - 9 * 4) \ 2
        For i As Integer = 0 To 8
            e.Graphics.FillRectangle(Brushes.White, x + i * 4 + 1, y + 1, 2, 2)
            e.Graphics.FillRectangle(SystemBrushes.ControlDarkDark, x + i * 4, y, 2, 2)
        Next
    End Sub
End Class
