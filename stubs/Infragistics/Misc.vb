' Stand-in for Infragistics.Win.Misc: label, button and group box built on the WinForms Label, Button and GroupBox,
' and the grid-bag and flow layout managers, which lay out the controls of the container they are given.
Imports System.ComponentModel
Imports Infragistics.Win.Layout

Namespace Infragistics.Win.Misc

    ''' <summary>A Label whose appearance may add an image beside the text and a hot-tracking look.</summary>
    Public Class UltraLabel
        Inherits Label
        Private WithEvents _appearance As AppearanceBase
        Private _imageSize As Size
        Private _hot As Boolean
        Public HotTrackAppearance As AppearanceBase
        Public HotTracking As Boolean
        Public UseOsThemes As DefaultableBoolean
        ''' <summary>
        ''' WrapText is stored but never read in this stub, so the text always wraps: OnPaint always
        ''' passes WordBreak, and the plain Label painting wraps too. In the Infragistics label,
        ''' setting WrapText to False keeps the text on one line.
        ''' </summary>
        Public WrapText As Boolean = True

        Public Property Appearance() As AppearanceBase
            Get
                If _appearance Is Nothing Then _appearance = New Appearance
                Return _appearance
            End Get
            Set(ByVal value As AppearanceBase)
                _appearance = value
                ApplyAppearance()
            End Set
        End Property

        Public WriteOnly Property BackColorInternal() As Color
            Set(ByVal value As Color)
                BackColor = value
            End Set
        End Property

        ''' <summary>Space around the text: the width on the left and right, the height above and below.</summary>
        Public Shadows Property Padding() As Size
            Get
                Return New Size(MyBase.Padding.Left, MyBase.Padding.Top)
            End Get
            Set(ByVal value As Size)
                MyBase.Padding = New Padding(value.Width, value.Height, value.Width, value.Height)
            End Set
        End Property

        Public Property ImageSize() As Size
            Get
                Return _imageSize
            End Get
            Set(ByVal value As Size)
                _imageSize = value
                Invalidate()
            End Set
        End Property

        Private Sub _appearance_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles _appearance.Changed
            ApplyAppearance()
        End Sub

        Private Sub ApplyAppearance()
            If _appearance Is Nothing Then Return
            _appearance.ApplyTo(Me)
            TextAlign = _appearance.TextAlign(ContentAlignment.TopLeft)
            AutoEllipsis = _appearance.TextTrimming = TextTrimming.EllipsisCharacter OrElse _appearance.TextTrimming = TextTrimming.EllipsisWord
            Invalidate()
        End Sub

        Private ReadOnly Property ShownImage() As Image
            Get
                If _appearance Is Nothing Then Return Nothing
                Return _appearance.ImageValue
            End Get
        End Property

        Private ReadOnly Property ShownImageSize() As Size
            Get
                If Not _imageSize.IsEmpty Then Return _imageSize
                Return ShownImage.Size
            End Get
        End Property

        Public Overrides Function GetPreferredSize(ByVal proposedSize As Size) As Size
            Dim s As Size = MyBase.GetPreferredSize(proposedSize)
            If ShownImage Is Nothing Then Return s
            Dim i As Size = ShownImageSize
            Return New Size(s.Width + i.Width + 2, Math.Max(s.Height, i.Height))
        End Function

        ''' <summary>Draws the image at its alignment and the text beside it.</summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim img As Image = ShownImage
            Dim hot As AppearanceBase = If(_hot, HotTrackAppearance, Nothing)
            If img Is Nothing AndAlso hot Is Nothing Then
                MyBase.OnPaint(e)
                Return
            End If
            Dim p As Padding = MyBase.Padding
            Dim area As Rectangle = New Rectangle(p.Left, p.Top, ClientSize.Width - p.Horizontal, ClientSize.Height - p.Vertical)
            Dim textArea As Rectangle = area
            If img IsNot Nothing Then
                Dim s As Size = ShownImageSize
                Dim align As ContentAlignment = _appearance.ImageAlign(ContentAlignment.MiddleLeft)
                Dim col As Integer = CInt(Math.Log(CInt(align), 2)) Mod 4
                Dim row As Integer = CInt(Math.Log(CInt(align), 2)) \ 4
                Dim x As Integer = area.Left + (area.Width - s.Width) * col \ 2
                Dim y As Integer = area.Top + (area.Height - s.Height) * row \ 2
                e.Graphics.DrawImage(img, New Rectangle(x, y, s.Width, s.Height))
                If col = 0 Then textArea = New Rectangle(area.Left + s.Width + 2, area.Top, Math.Max(0, area.Width - s.Width - 2), area.Height)
                If col = 2 Then textArea = New Rectangle(area.Left, area.Top, Math.Max(0, area.Width - s.Width - 2), area.Height)
            End If
            Dim f As Font = Font
            Dim color As Color = ForeColor
            If hot IsNot Nothing Then
                f = hot.FontData.Resolve(f)
                If Not hot.ForeColor.IsEmpty Then color = hot.ForeColor
            End If
            Dim flags As TextFormatFlags = TextFormatFlags.WordBreak
            If AutoEllipsis Then flags = flags Or TextFormatFlags.EndEllipsis
            Dim textCol As Integer = CInt(Math.Log(CInt(TextAlign), 2)) Mod 4
            Dim textRow As Integer = CInt(Math.Log(CInt(TextAlign), 2)) \ 4
            If textCol = 1 Then flags = flags Or TextFormatFlags.HorizontalCenter
            If textCol = 2 Then flags = flags Or TextFormatFlags.Right
            If textRow = 1 Then flags = flags Or TextFormatFlags.VerticalCenter
            If textRow = 2 Then flags = flags Or TextFormatFlags.Bottom
            TextRenderer.DrawText(e.Graphics, Text, f, textArea, If(Enabled, color, SystemColors.GrayText), flags)
        End Sub

        Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
            MyBase.OnMouseEnter(e)
            If HotTracking Then
                _hot = True
                Cursor = Cursors.Hand
                Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            MyBase.OnMouseLeave(e)
            If _hot Then
                _hot = False
                Invalidate()
            End If
        End Sub
    End Class

    ''' <summary>A Button (so an IButtonControl for AcceptButton and CancelButton).</summary>
    Public Class UltraButton
        Inherits Button
        ''' <summary>
        ''' ButtonStyle, ShowOutline and UseOsThemes are only stored in this stub and never read, so
        ''' the button always draws as a plain WinForms Button. In the Infragistics button, these
        ''' settings change how the button and its focus outline are drawn.
        ''' </summary>
        Public ButtonStyle As UIElementButtonStyle
        Public ShowOutline As Boolean = True
        Public UseOsThemes As DefaultableBoolean

        Public WriteOnly Property BackColorInternal() As Color
            Set(ByVal value As Color)
                BackColor = value
            End Set
        End Property

        ''' <summary>A button too small for the framework's text margins (a close box) gets its text drawn over it.</summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If ClientSize.Height < Font.Height + 8 Then
                TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, If(Enabled, ForeColor, SystemColors.GrayText), TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.NoPadding)
            End If
        End Sub
    End Class

    ''' <summary>A GroupBox with a caption appearance.</summary>
    Public Class UltraGroupBox
        Inherits GroupBox
        Implements ISupportInitialize
        Private WithEvents _appearance As AppearanceBase
        ''' <summary>
        ''' SupportThemes is only stored in this stub and never read, so the group box draws as a
        ''' WinForms GroupBox whatever its value. In the Infragistics group box, this setting
        ''' decides whether themed drawing is used.
        ''' </summary>
        Public SupportThemes As Boolean = True

        Public Property Appearance() As AppearanceBase
            Get
                If _appearance Is Nothing Then _appearance = New Appearance
                Return _appearance
            End Get
            Set(ByVal value As AppearanceBase)
                _appearance = value
                _appearance.ApplyTo(Me)
            End Set
        End Property

        Private Sub _appearance_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles _appearance.Changed
            _appearance.ApplyTo(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Base of the layout managers: follows its container's Layout event and lays out its controls.</summary>
    Public MustInherit Class LayoutManagerBase
        Inherits Component
        Implements ISupportInitialize
        Private ReadOnly _margins As New Margins
        Private _container As Control
        Private _initializing, _inLayout As Boolean

        Protected Sub New(ByVal container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Property ContainerControl() As Control
            Get
                Return _container
            End Get
            Set(ByVal value As Control)
                If _container IsNot Nothing Then RemoveHandler _container.Layout, AddressOf OnContainerLayout
                _container = value
                If _container IsNot Nothing Then AddHandler _container.Layout, AddressOf OnContainerLayout
            End Set
        End Property

        Public ReadOnly Property Margins() As Margins
            Get
                Return _margins
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            PerformLayout()
        End Sub

        ''' <summary>Lays out the container's controls now.</summary>
        Public Sub PerformLayout()
            If _container Is Nothing OrElse _initializing OrElse _inLayout Then Return
            _inLayout = True
            _container.SuspendLayout()
            Try
                Dim r As Rectangle = _container.DisplayRectangle
                r = New Rectangle(r.Left + _margins.Left, r.Top + _margins.Top, Math.Max(0, r.Width - _margins.Left - _margins.Right), Math.Max(0, r.Height - _margins.Top - _margins.Bottom))
                LayoutControls(r)
            Finally
                _container.ResumeLayout(False)
                _inLayout = False
            End Try
        End Sub

        Private Sub OnContainerLayout(ByVal sender As Object, ByVal e As LayoutEventArgs)
            PerformLayout()
        End Sub

        Protected MustOverride Sub LayoutControls(ByVal area As Rectangle)

        ''' <summary>Whether the control is set visible itself (Control.Visible is also False while its parent is hidden).</summary>
        Protected Shared Function IsShown(ByVal c As Control) As Boolean
            If c.Parent Is Nothing OrElse c.Parent.Visible Then Return c.Visible
            Dim f As System.Reflection.FieldInfo = GetType(Control).GetField("is_visible", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance)
            If f IsNot Nothing Then Return CBool(f.GetValue(c))
            Dim m As System.Reflection.MethodInfo = GetType(Control).GetMethod("GetState", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance, Nothing, New Type() {GetType(Integer)}, Nothing)
            If m IsNot Nothing Then Return CBool(m.Invoke(c, New Object() {2}))
            Return True
        End Function
    End Class

    ''' <summary>Places controls left to right in their order in the container, 5 pixels apart and from the edges,
    ''' starting a new line when one is full.</summary>
    Public Class UltraFlowLayoutManager
        Inherits LayoutManagerBase
        Private Const Gap As Integer = 5
        Public Alignment As FlowLayoutAlignment

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        Protected Overrides Sub LayoutControls(ByVal area As Rectangle)
            Dim x As Integer = area.Left + Gap, y As Integer = area.Top + Gap, lineHeight As Integer = 0
            For Each c As Control In ContainerControl.Controls
                If Not IsShown(c) Then Continue For
                If x > area.Left + Gap AndAlso x + c.Width > area.Right Then
                    x = area.Left + Gap
                    y += lineHeight + Gap
                    lineHeight = 0
                End If
                c.Location = New Point(x, y)
                x += c.Width + Gap
                lineHeight = Math.Max(lineHeight, c.Height)
            Next
        End Sub
    End Class

    ''' <summary>
    ''' Lays out controls in a grid: each has a cell (OriginX/Y, SpanX/Y); columns and rows take the preferred sizes
    ''' of their controls (plus insets) and, with ExpandToFitWidth/Height, are fitted to the container (see Sizes).
    ''' In its cell a control fills as Fill says, else keeps its preferred size, and sits where Anchor says.
    ''' </summary>
    Public Class UltraGridBagLayoutManager
        Inherits LayoutManagerBase
        Private ReadOnly _order As New List(Of Control)
        Private ReadOnly _constraints As New Dictionary(Of Control, GridBagConstraint)
        Private ReadOnly _preferred As New Dictionary(Of Control, Size)
        Private ReadOnly _minimum As New Dictionary(Of Control, Size)
        Private ReadOnly _natural As New Dictionary(Of Control, Size)
        Private ReadOnly _assigned As New Dictionary(Of Control, Size)
        Public ExpandToFitWidth, ExpandToFitHeight As Boolean

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        Public Sub SetGridBagConstraint(ByVal control As Control, ByVal constraint As GridBagConstraint)
            If Not _constraints.ContainsKey(control) Then _order.Add(control)
            _constraints(control) = constraint
        End Sub

        Public Sub SetPreferredSize(ByVal control As Control, ByVal size As Size)
            _preferred(control) = size
        End Sub

        Public Sub SetMinimumSize(ByVal control As Control, ByVal size As Size)
            _minimum(control) = size
        End Sub

        Private Function PreferredSizeOf(ByVal c As Control) As Size
            If _preferred.ContainsKey(c) Then Return _preferred(c)
            If c.AutoSize AndAlso Not TypeOf c Is TextBoxBase Then Return c.PreferredSize
            If Not _natural.ContainsKey(c) Then _natural(c) = c.Size
            Return _natural(c)
        End Function

        Private Function MinimumSizeOf(ByVal c As Control) As Size
            If _minimum.ContainsKey(c) Then Return _minimum(c)
            Return PreferredSizeOf(c)
        End Function

        Protected Overrides Sub LayoutControls(ByVal area As Rectangle)
            ' Cells: relative origins follow the control set before.
            Dim items As New List(Of Control)
            Dim cells As New List(Of Rectangle)
            Dim rowEnd As New Dictionary(Of Integer, Integer), colEnd As New Dictionary(Of Integer, Integer)
            Dim cols As Integer = 0, rows As Integer = 0
            For Each c As Control In _order
                If c.Parent IsNot ContainerControl OrElse Not IsShown(c) Then Continue For
                ' A control the program collapsed to no width or height takes no space.
                If (c.Width = 0 OrElse c.Height = 0) AndAlso Not (_assigned.ContainsKey(c) AndAlso _assigned(c) = c.Size) Then Continue For
                Dim gc As GridBagConstraint = _constraints(c)
                Dim w As Integer = Math.Max(1, gc.SpanX), h As Integer = Math.Max(1, gc.SpanY)
                Dim x As Integer = gc.OriginX, y As Integer = gc.OriginY
                If y < 0 Then
                    y = 0
                    If x >= 0 Then
                        For i As Integer = x To x + w - 1
                            If colEnd.ContainsKey(i) Then y = Math.Max(y, colEnd(i))
                        Next
                    End If
                End If
                If x < 0 Then
                    x = 0
                    For i As Integer = y To y + h - 1
                        If rowEnd.ContainsKey(i) Then x = Math.Max(x, rowEnd(i))
                    Next
                End If
                For i As Integer = y To y + h - 1
                    rowEnd(i) = Math.Max(If(rowEnd.ContainsKey(i), rowEnd(i), 0), x + w)
                Next
                For i As Integer = x To x + w - 1
                    colEnd(i) = Math.Max(If(colEnd.ContainsKey(i), colEnd(i), 0), y + h)
                Next
                items.Add(c)
                cells.Add(New Rectangle(x, y, w, h))
                cols = Math.Max(cols, x + w)
                rows = Math.Max(rows, y + h)
            Next
            If items.Count = 0 Then Return

            Dim widths As Integer() = Sizes(items, cells, cols, True, area.Width, ExpandToFitWidth)
            Dim heights As Integer() = Sizes(items, cells, rows, False, area.Height, ExpandToFitHeight)
            Dim left(cols) As Integer, top(rows) As Integer
            left(0) = area.Left
            For i As Integer = 0 To cols - 1
                left(i + 1) = left(i) + widths(i)
            Next
            top(0) = area.Top
            For i As Integer = 0 To rows - 1
                top(i + 1) = top(i) + heights(i)
            Next

            For k As Integer = 0 To items.Count - 1
                Dim c As Control = items(k)
                Dim gc As GridBagConstraint = _constraints(c)
                Dim cell As Rectangle = cells(k)
                Dim r As New Rectangle(left(cell.Left) + gc.Insets.Left, top(cell.Top) + gc.Insets.Top, 0, 0)
                r.Width = Math.Max(0, left(cell.Right) - gc.Insets.Right - r.Left)
                r.Height = Math.Max(0, top(cell.Bottom) - gc.Insets.Bottom - r.Top)
                Dim pref As Size = PreferredSizeOf(c)
                Dim w As Integer = If(gc.Fill = FillType.Horizontal OrElse gc.Fill = FillType.Both, r.Width, pref.Width)
                Dim h As Integer = If(gc.Fill = FillType.Vertical OrElse gc.Fill = FillType.Both, r.Height, pref.Height)
                Dim col As Integer = 1, row As Integer = 1 ' 0 near, 1 middle, 2 far
                Select Case gc.Anchor
                    Case AnchorType.North : row = 0
                    Case AnchorType.NorthEast : row = 0 : col = 2
                    Case AnchorType.East : col = 2
                    Case AnchorType.SouthEast : row = 2 : col = 2
                    Case AnchorType.South : row = 2
                    Case AnchorType.SouthWest : row = 2 : col = 0
                    Case AnchorType.West : col = 0
                    Case AnchorType.NorthWest : row = 0 : col = 0
                End Select
                c.Bounds = New Rectangle(r.Left + (r.Width - w) * col \ 2, r.Top + (r.Height - h) * row \ 2, w, h)
                _assigned(c) = c.Size
            Next
        End Sub

        ''' <summary>
        ''' Column widths (or row heights) for the available length. Each column takes the largest need of its own
        ''' controls; a spanning control (narrower spans first) adds what its columns lack to those with weight, else
        ''' to its last. When the layout fits itself to the container, too little room is taken from the columns
        ''' with weight, then from all in proportion to their size, down to the minimum sizes; room to spare goes by
        ''' weight (to the last column without weights). Otherwise the columns keep their preferred sizes.
        ''' </summary>
        Private Function Sizes(ByVal items As List(Of Control), ByVal cells As List(Of Rectangle), ByVal count As Integer, ByVal horizontal As Boolean, ByVal available As Integer, ByVal expand As Boolean) As Integer()
            Dim size(count - 1) As Integer, min(count - 1) As Integer, weight(count - 1) As Single
            Dim order As New List(Of Integer)
            For k As Integer = 0 To items.Count - 1
                order.Add(k)
            Next
            ' A stable sort by span, so controls of one span keep the order they were set in.
            order = order.OrderBy(Function(k As Integer) If(horizontal, cells(k).Width, cells(k).Height)).ToList()
            For pass As Integer = 0 To 1 ' weights first, then sizes
                For Each k As Integer In order
                    Dim gc As GridBagConstraint = _constraints(items(k))
                    Dim start As Integer = If(horizontal, cells(k).Left, cells(k).Top)
                    Dim last As Integer = start + If(horizontal, cells(k).Width, cells(k).Height) - 1
                    If pass = 0 Then
                        Dim sumWeight As Single = 0
                        For i As Integer = start To last
                            sumWeight += weight(i)
                        Next
                        If sumWeight = 0 Then weight(last) = Math.Max(weight(last), If(horizontal, gc.WeightX, gc.WeightY))
                        Continue For
                    End If
                    Dim inset As Integer = If(horizontal, gc.Insets.Left + gc.Insets.Right, gc.Insets.Top + gc.Insets.Bottom)
                    Dim p As Size = PreferredSizeOf(items(k))
                    Dim lack As Integer = If(horizontal, p.Width, p.Height) + inset
                    For i As Integer = start To last
                        lack -= size(i)
                    Next
                    If lack > 0 Then Spread(size, weight, start, last, lack)
                    If _minimum.ContainsKey(items(k)) AndAlso start = last Then
                        min(start) = Math.Max(min(start), If(horizontal, _minimum(items(k)).Width, _minimum(items(k)).Height) + inset)
                    End If
                Next
            Next
            Dim total As Integer = size.Sum()
            If Not expand Then Return size
            If total > available AndAlso total > 0 Then
                ' The columns with weight give up room first, by weight, down to their minimum.
                Dim sumWeight As Single = weight.Sum()
                Dim deficit As Integer = total - available
                If sumWeight > 0 Then
                    Dim taken As Integer = 0
                    For i As Integer = 0 To count - 1
                        Dim part As Integer = Math.Min(size(i) - min(i), CInt(Math.Ceiling(deficit * weight(i) / sumWeight)))
                        If part <= 0 Then Continue For
                        part = Math.Min(part, deficit - taken)
                        size(i) -= part
                        taken += part
                    Next
                    total = size.Sum()
                End If
            End If
            If total > available AndAlso total > 0 Then
                ' Then all shrink in proportion; columns that would fall below their minimum keep it.
                Dim atMin(count - 1) As Boolean
                Dim fixedSum As Integer = 0, changed As Boolean = True
                Dim pref As Integer() = DirectCast(size.Clone(), Integer())
                While changed
                    changed = False
                    Dim free As Integer = 0
                    For i As Integer = 0 To count - 1
                        If Not atMin(i) Then free += pref(i)
                    Next
                    Dim room As Integer = Math.Max(0, available - fixedSum)
                    For i As Integer = 0 To count - 1
                        If atMin(i) Then Continue For
                        size(i) = If(free = 0, 0, CInt(Math.Floor(pref(i) * CDbl(room) / free)))
                        If size(i) < min(i) Then
                            size(i) = min(i)
                            atMin(i) = True
                            fixedSum += min(i)
                            changed = True
                        End If
                    Next
                End While
                Dim shrunk As Integer = size.Sum()
                If shrunk < available Then size(count - 1) += available - shrunk
            ElseIf total < available Then
                Spread(size, weight, 0, count - 1, available - total)
            End If
            Return size
        End Function

        ''' <summary>Adds the amount to the columns first..last by their weights (all to the last when none has weight).</summary>
        Private Shared Sub Spread(ByVal size As Integer(), ByVal weight As Single(), ByVal first As Integer, ByVal last As Integer, ByVal amount As Integer)
            Dim sum As Single = 0
            For i As Integer = first To last
                sum += weight(i)
            Next
            If sum = 0 Then
                size(last) += amount
                Return
            End If
            Dim given As Integer = 0, lastWeighted As Integer = last
            For i As Integer = first To last
                If weight(i) = 0 Then Continue For
                Dim part As Integer = CInt(Math.Floor(amount * weight(i) / sum))
                size(i) += part
                given += part
                lastWeighted = i
            Next
            size(lastWeighted) += amount - given
        End Sub
    End Class

End Namespace
