' Stand-in for Infragistics.Win.UltraWinEditors: the editors built on the WinForms TextBox, CheckBox, ComboBox,
' NumericUpDown, DateTimePicker and PictureBox, and an option set of radio buttons. Data binding works on Text,
' Checked and Value (each has its ...Changed event).
Imports System.ComponentModel

Namespace Infragistics.Win.UltraWinEditors

    Public Class ValidationErrorEventArgs
        Inherits EventArgs
        Private ReadOnly _lastValidValue As Object

        Public Sub New(ByVal lastValidValue As Object)
            _lastValidValue = lastValidValue
        End Sub

        Public ReadOnly Property LastValidValue() As Object
            Get
                Return _lastValidValue
            End Get
        End Property
    End Class

    Public Class UltraTextEditor
        Inherits TextBox
        Implements ISupportInitialize
        Private WithEvents _appearance As AppearanceBase
        ''' <summary>
        ''' NullText is stored but never drawn, so an empty editor shows nothing. The Infragistics
        ''' editor shows NullText while it has no value.
        ''' </summary>
        Public NullText As String = ""
        Public ShowOverflowIndicator As Boolean
        Public UseOsThemes As DefaultableBoolean
        Public Event ValueChanged As EventHandler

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

        Public Shadows Property BorderStyle() As UIElementBorderStyle
            Get
                Return If(MyBase.BorderStyle = System.Windows.Forms.BorderStyle.None, UIElementBorderStyle.None, UIElementBorderStyle.Default)
            End Get
            Set(ByVal value As UIElementBorderStyle)
                MyBase.BorderStyle = If(value = UIElementBorderStyle.None, System.Windows.Forms.BorderStyle.None, System.Windows.Forms.BorderStyle.Fixed3D)
            End Set
        End Property

        Private Sub _appearance_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles _appearance.Changed
            ApplyAppearance()
        End Sub

        Private Sub ApplyAppearance()
            _appearance.ApplyTo(Me)
            Select Case _appearance.TextHAlign
                Case HAlign.Center : TextAlign = HorizontalAlignment.Center
                Case HAlign.Right : TextAlign = HorizontalAlignment.Right
                Case HAlign.Left : TextAlign = HorizontalAlignment.Left
            End Select
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            RaiseEvent ValueChanged(Me, e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A CheckBox; text aligned to the top or bottom is drawn here (Mono draws CheckBox text centred).</summary>
    Public Class UltraCheckEditor
        Inherits CheckBox
        Private WithEvents _appearance As AppearanceBase

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim row As Integer = CInt(Math.Log(CInt(TextAlign), 2)) \ 4
            If row = 1 OrElse CheckAlign <> ContentAlignment.TopLeft Then
                MyBase.OnPaint(e)
                Return
            End If
            Const Box As Integer = 13
            Dim state As ButtonState = If(Checked, ButtonState.Checked, ButtonState.Normal) Or If(Enabled, ButtonState.Normal, ButtonState.Inactive)
            ControlPaint.DrawCheckBox(e.Graphics, New Rectangle(Padding.Left, Padding.Top + 1, Box, Box), state)
            Dim flags As TextFormatFlags = TextFormatFlags.WordBreak Or If(row = 2, TextFormatFlags.Bottom, TextFormatFlags.Top)
            Dim area As New Rectangle(Padding.Left + Box + 4, Padding.Top, Math.Max(0, ClientSize.Width - Box - 4 - Padding.Horizontal), Math.Max(0, ClientSize.Height - Padding.Vertical))
            TextRenderer.DrawText(e.Graphics, Text, Font, area, If(Enabled, ForeColor, SystemColors.GrayText), flags)
            If Focused AndAlso ShowFocusCues Then ControlPaint.DrawFocusRectangle(e.Graphics, New Rectangle(area.Left - 1, area.Top, Math.Min(area.Width, TextRenderer.MeasureText(Text, Font, area.Size, flags).Width) + 2, Font.Height + 1))
        End Sub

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

        Private Sub _appearance_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles _appearance.Changed
            ApplyAppearance()
        End Sub

        Private Sub ApplyAppearance()
            _appearance.ApplyTo(Me)
            TextAlign = _appearance.TextAlign(ContentAlignment.MiddleLeft)
            ' The check box goes to the text's line when it sits on the left.
            If _appearance.TextVAlign <> VAlign.Default AndAlso (CheckAlign = ContentAlignment.MiddleLeft OrElse CheckAlign = ContentAlignment.TopLeft OrElse CheckAlign = ContentAlignment.BottomLeft) Then
                CheckAlign = CType(1 << ((CInt(_appearance.TextVAlign) - 1) * 4), ContentAlignment)
            End If
        End Sub
    End Class

    ''' <summary>A ComboBox whose items are ValueListItems (DataValue shown by DisplayText).</summary>
    Public Class UltraComboEditor
        Inherits ComboBox
        Implements ISupportInitialize
        Private WithEvents _items As New ValueListItemsCollection
        Public Event BeforeDropDown As CancelEventHandler

        Public Sub New()
            MyBase.DropDownStyle = ComboBoxStyle.DropDownList
        End Sub

        Public Shadows ReadOnly Property Items() As ValueListItemsCollection
            Get
                Return _items
            End Get
        End Property

        Public Shadows Property DropDownStyle() As DropDownStyle
            Get
                Return If(MyBase.DropDownStyle = ComboBoxStyle.DropDown, Win.DropDownStyle.DropDown, Win.DropDownStyle.DropDownList)
            End Get
            Set(ByVal value As DropDownStyle)
                MyBase.DropDownStyle = If(value = Win.DropDownStyle.DropDown, ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList)
            End Set
        End Property

        Public Shadows Property SelectedItem() As ValueListItem
            Get
                Return TryCast(MyBase.SelectedItem, ValueListItem)
            End Get
            Set(ByVal value As ValueListItem)
                MyBase.SelectedItem = value
            End Set
        End Property

        ''' <summary>The DataValue of the selected item; setting it selects the item holding the value.</summary>
        Public Property Value() As Object
            Get
                Dim item As ValueListItem = SelectedItem
                Return If(item Is Nothing, Nothing, item.DataValue)
            End Get
            Set(ByVal value As Object)
                SelectedItem = _items.FindByDataValue(value)
            End Set
        End Property

        Private Sub _items_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles _items.Changed
            Dim selected As Object = MyBase.SelectedItem
            MyBase.Items.Clear()
            For Each item As ValueListItem In _items
                MyBase.Items.Add(item)
            Next
            If selected IsNot Nothing AndAlso _items.Contains(DirectCast(selected, ValueListItem)) Then MyBase.SelectedItem = selected
        End Sub

        Protected Overrides Sub OnDropDown(ByVal e As EventArgs)
            ' The Cancel flag that handlers set is never read, so the list drops down anyway. In
            ' Infragistics, a cancelled BeforeDropDown keeps the list closed.
            RaiseEvent BeforeDropDown(Me, New CancelEventArgs)
            MyBase.OnDropDown(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A row of radio buttons, one for each item (wrapping to new lines); Value is the checked item's DataValue.</summary>
    Public Class UltraOptionSet
        Inherits Panel
        Implements ISupportInitialize
        Private WithEvents _items As New ValueListItemsCollection
        Private WithEvents _itemAppearance As AppearanceBase
        Private _value As Object
        Public ItemSpacingVertical As Integer
        Public TextIndentation As Integer
        Public UseFlatMode As DefaultableBoolean
        Public Event ValueChanged As EventHandler

        Public ReadOnly Property Items() As ValueListItemsCollection
            Get
                Return _items
            End Get
        End Property

        Public Property ItemAppearance() As AppearanceBase
            Get
                Return _itemAppearance
            End Get
            Set(ByVal value As AppearanceBase)
                _itemAppearance = value
                BuildButtons()
            End Set
        End Property

        Public Shadows Property BorderStyle() As UIElementBorderStyle
            Get
                Return If(MyBase.BorderStyle = System.Windows.Forms.BorderStyle.None, UIElementBorderStyle.None, UIElementBorderStyle.Solid)
            End Get
            Set(ByVal value As UIElementBorderStyle)
                MyBase.BorderStyle = If(value = UIElementBorderStyle.None, System.Windows.Forms.BorderStyle.None, System.Windows.Forms.BorderStyle.FixedSingle)
            End Set
        End Property

        <Bindable(True)> _
        Public Property Value() As Object
            Get
                Return _value
            End Get
            Set(ByVal value As Object)
                If Object.Equals(_value, value) Then Return
                _value = value
                Dim item As ValueListItem = _items.FindByDataValue(value)
                For Each rb As RadioButton In Controls
                    rb.Checked = rb.Tag Is item
                Next
                RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Private Sub Changed(ByVal sender As Object, ByVal e As EventArgs) Handles _items.Changed, _itemAppearance.Changed
            BuildButtons()
        End Sub

        Private Sub BuildButtons()
            SuspendLayout()
            Controls.Clear()
            Dim current As ValueListItem = _items.FindByDataValue(_value)
            For Each item As ValueListItem In _items
                Dim rb As New RadioButton
                rb.Text = item.ToString()
                rb.Tag = item
                rb.AutoSize = True
                rb.Checked = item Is current
                If _itemAppearance IsNot Nothing Then _itemAppearance.ApplyTo(rb)
                AddHandler rb.CheckedChanged, AddressOf ButtonCheckedChanged
                Controls.Add(rb)
            Next
            ResumeLayout(True)
        End Sub

        Private Sub ButtonCheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
            Dim rb As RadioButton = DirectCast(sender, RadioButton)
            If rb.Checked Then Value = DirectCast(rb.Tag, ValueListItem).DataValue
        End Sub

        Protected Overrides Sub OnLayout(ByVal levent As LayoutEventArgs)
            MyBase.OnLayout(levent)
            Dim x As Integer = 0, y As Integer = 0, lineHeight As Integer = 0
            For Each rb As Control In Controls
                Dim s As Size = rb.PreferredSize
                If x > 0 AndAlso x + s.Width > ClientSize.Width Then
                    x = 0
                    y += lineHeight + ItemSpacingVertical
                    lineHeight = 0
                End If
                rb.Bounds = New Rectangle(x, y, s.Width, s.Height)
                x += s.Width + 8
                lineHeight = Math.Max(lineHeight, s.Height)
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A NumericUpDown (already an ISupportInitialize) holding whole numbers, with a ValidationError event for a
    ''' typed value out of range.</summary>
    Public Class UltraNumericEditor
        Inherits NumericUpDown
        Public FormatProvider As IFormatProvider
        ''' <summary>
        ''' FormatString, MaskInput and PromptChar are kept but never used, so the text is the
        ''' NumericUpDown's plain number. Infragistics formats the shown value and masks the input
        ''' with these settings.
        ''' </summary>
        Public FormatString As String
        Public MaskInput As String
        Public PromptChar As Char
        ''' <summary>
        ''' SpinButtonDisplayStyle is ignored and the NumericUpDown spin buttons always show.
        ''' Infragistics shows or hides them as this setting says.
        ''' </summary>
        Public SpinButtonDisplayStyle As ButtonDisplayStyle
        Public TabNavigation As UltraWinMaskedEdit.MaskedEditTabNavigation
        Public Event ValidationError As EventHandler(Of ValidationErrorEventArgs)

        Public Shadows Property Value() As Object
            Get
                Return CInt(MyBase.Value)
            End Get
            Set(ByVal value As Object)
                MyBase.Value = Convert.ToDecimal(value)
            End Set
        End Property

        Public Property MinValue() As Object
            Get
                Return CInt(Minimum)
            End Get
            Set(ByVal value As Object)
                Minimum = Convert.ToDecimal(value)
            End Set
        End Property

        Public Property MaxValue() As Object
            Get
                Return CInt(Maximum)
            End Get
            Set(ByVal value As Object)
                Maximum = Convert.ToDecimal(value)
            End Set
        End Property

        Protected Overrides Sub ValidateEditText()
            Dim n As Decimal
            If UserEdit AndAlso (Not Decimal.TryParse(Text, n) OrElse n < Minimum OrElse n > Maximum) Then
                UserEdit = False
                Dim last As Object = Value
                UpdateEditText()
                RaiseEvent ValidationError(Me, New ValidationErrorEventArgs(last))
                Return
            End If
            MyBase.ValidateEditText()
        End Sub
    End Class

    Public Class UltraDateTimeEditor
        Inherits DateTimePicker
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A PictureBox that shrinks its image to fit only when it is too large.</summary>
    Public Class UltraPictureBox
        Inherits PictureBox
        Public BorderShadowColor As Color
        ''' <summary>
        ''' FitImage never reads this setting: the image is zoomed down whenever it is larger than
        ''' the client area and centred otherwise. Infragistics follows the setting, so a ScaleImage
        ''' of Never leaves a large image unscaled.
        ''' </summary>
        Private _scaleImage As ScaleImage

        Public Shadows Property Image() As Object
            Get
                Return MyBase.Image
            End Get
            Set(ByVal value As Object)
                MyBase.Image = If(TypeOf value Is Icon, DirectCast(value, Icon).ToBitmap(), DirectCast(value, Image))
                FitImage()
            End Set
        End Property

        Public Property ScaleImage() As ScaleImage
            Get
                Return _scaleImage
            End Get
            Set(ByVal value As ScaleImage)
                _scaleImage = value
                FitImage()
            End Set
        End Property

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            FitImage()
        End Sub

        Private Sub FitImage()
            Dim img As Image = MyBase.Image
            If img IsNot Nothing AndAlso (img.Width > ClientSize.Width OrElse img.Height > ClientSize.Height) Then
                SizeMode = PictureBoxSizeMode.Zoom
            Else
                SizeMode = PictureBoxSizeMode.CenterImage
            End If
        End Sub
    End Class

End Namespace

Namespace Infragistics.Win.UltraWinMaskedEdit

    Public Enum MaskedEditTabNavigation
        NextSection
        NextControl
    End Enum

End Namespace
