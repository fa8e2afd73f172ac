' Stand-in for the base types of Infragistics.Win: appearances, font data, value lists, margins, theme colours and the
' shared enums. Written from the callers in the GaldeVan code; an appearance is applied to the plain WinForms control
' that owns it (colours, font, image, text alignment).
Namespace Infragistics.Win

    Public Enum DefaultableBoolean
        [Default]
        [True]
        [False]
    End Enum

    Public Enum Alpha
        [Default]
        Opaque
    End Enum

    Public Enum ButtonDisplayStyle
        Always
        OnFocus
    End Enum

    Public Enum DropDownStyle
        [Default]
        DropDown
        DropDownList
    End Enum

    Public Enum GradientAlignment
        [Default]
        Element
    End Enum

    Public Enum GradientStyle
        [Default]
        None
        Vertical
        Horizontal
    End Enum

    Public Enum HAlign
        [Default]
        Left
        Center
        Right
    End Enum

    Public Enum VAlign
        [Default]
        Top
        Middle
        Bottom
    End Enum

    Public Enum HeaderStyle
        [Default]
        WindowsXPCommand
    End Enum

    Public Enum ScaleImage
        [Default]
        OnlyWhenNeeded
    End Enum

    Public Enum ShowInkButton
        [Default]
        Always
        Never
        WhenInkAvailable
    End Enum

    Public Enum SystemColor
        AppWorkspace
    End Enum

    Public Enum TextTrimming
        [Default]
        Word
        EllipsisCharacter
        EllipsisWord
    End Enum

    Public Enum ToolTipImage
        [Default]
        Info
    End Enum

    Public Enum UIElementBorderStyle
        [Default]
        None
        Dotted
        Solid
        InsetSoft
    End Enum

    Public Enum UIElementButtonStyle
        [Default]
    End Enum

    ''' <summary>Font settings of an appearance; Default leaves the owner's font as it is.</summary>
    Public Class FontData
        Private _bold As DefaultableBoolean
        Private _underline As DefaultableBoolean
        Private _name As String
        Private _size As Single
        Friend Event Changed As EventHandler

        Public Property Bold() As DefaultableBoolean
            Get
                Return _bold
            End Get
            Set(ByVal value As DefaultableBoolean)
                _bold = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property BoldAsString() As String
            Get
                Return _bold.ToString()
            End Get
            Set(ByVal value As String)
                Bold = CType([Enum].Parse(GetType(DefaultableBoolean), value, True), DefaultableBoolean)
            End Set
        End Property

        Public Property UnderlineAsString() As String
            Get
                Return _underline.ToString()
            End Get
            Set(ByVal value As String)
                _underline = CType([Enum].Parse(GetType(DefaultableBoolean), value, True), DefaultableBoolean)
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Name() As String
            Get
                Return _name
            End Get
            Set(ByVal value As String)
                _name = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property SizeInPoints() As Single
            Get
                Return _size
            End Get
            Set(ByVal value As Single)
                _size = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>The given font changed by what is set here (the same font when nothing is set).</summary>
        Friend Function Resolve(ByVal font As Font) As Font
            If font Is Nothing Then font = Control.DefaultFont
            Dim style As FontStyle = font.Style
            If _bold = DefaultableBoolean.True Then style = style Or FontStyle.Bold
            If _bold = DefaultableBoolean.False Then style = style And Not FontStyle.Bold
            If _underline = DefaultableBoolean.True Then style = style Or FontStyle.Underline
            If _underline = DefaultableBoolean.False Then style = style And Not FontStyle.Underline
            Dim family As String = If(String.IsNullOrEmpty(_name), font.FontFamily.Name, _name)
            Dim size As Single = If(_size > 0, _size, font.SizeInPoints)
            If style = font.Style AndAlso family = font.FontFamily.Name AndAlso size = font.SizeInPoints Then Return font
            Return New Font(family, size, style, GraphicsUnit.Point)
        End Function
    End Class

    ''' <summary>Colours, font, image and alignment of an element. Owners apply it with ApplyTo and follow Changed.</summary>
    Public Class AppearanceBase
        ''' <summary>
        ''' BackColor2 and BorderColor are stored and raise Changed, but ApplyTo sets only the back
        ''' colour, the fore colour and the font. No gradient end colour or border is drawn, unlike
        ''' Infragistics, which paints both on the element.
        ''' </summary>
        Private _backColor, _backColor2, _borderColor, _foreColor As Color
        Private _image As Object
        Private _textH, _imageH As HAlign
        Private _textV, _imageV As VAlign
        Private WithEvents _fontData As New FontData
        Private _key As String
        Friend Event Changed As EventHandler
        ''' <summary>
        ''' These four are plain fields. Setting them raises no Changed, and ApplyTo never reads
        ''' them, so gradients, trimming and alpha have no visible effect here, unlike Infragistics,
        ''' which draws element backgrounds and text with them.
        ''' </summary>
        Public BackGradientAlignment As GradientAlignment
        Public BackGradientStyle As GradientStyle
        Public TextTrimming As TextTrimming
        Public ThemedElementAlpha As Alpha

        Public Sub New()
        End Sub

        Public Sub New(ByVal key As String)
            _key = key
        End Sub

        Public ReadOnly Property Key() As String
            Get
                Return _key
            End Get
        End Property

        Public Property BackColor() As Color
            Get
                Return _backColor
            End Get
            Set(ByVal value As Color)
                _backColor = value
                OnChanged()
            End Set
        End Property

        Public Property BackColor2() As Color
            Get
                Return _backColor2
            End Get
            Set(ByVal value As Color)
                _backColor2 = value
                OnChanged()
            End Set
        End Property

        Public Property BorderColor() As Color
            Get
                Return _borderColor
            End Get
            Set(ByVal value As Color)
                _borderColor = value
                OnChanged()
            End Set
        End Property

        Public Property ForeColor() As Color
            Get
                Return _foreColor
            End Get
            Set(ByVal value As Color)
                _foreColor = value
                OnChanged()
            End Set
        End Property

        ''' <summary>An Image or an Icon (designer resources hand in either).</summary>
        Public Property Image() As Object
            Get
                Return _image
            End Get
            Set(ByVal value As Object)
                _image = value
                OnChanged()
            End Set
        End Property

        Public ReadOnly Property FontData() As FontData
            Get
                Return _fontData
            End Get
        End Property

        Public Property TextHAlign() As HAlign
            Get
                Return _textH
            End Get
            Set(ByVal value As HAlign)
                _textH = value
                OnChanged()
            End Set
        End Property

        Public Property TextVAlign() As VAlign
            Get
                Return _textV
            End Get
            Set(ByVal value As VAlign)
                _textV = value
                OnChanged()
            End Set
        End Property

        Public Property TextHAlignAsString() As String
            Get
                Return _textH.ToString()
            End Get
            Set(ByVal value As String)
                TextHAlign = CType([Enum].Parse(GetType(HAlign), value, True), HAlign)
            End Set
        End Property

        Public Property TextVAlignAsString() As String
            Get
                Return _textV.ToString()
            End Get
            Set(ByVal value As String)
                TextVAlign = CType([Enum].Parse(GetType(VAlign), value, True), VAlign)
            End Set
        End Property

        Public Property ImageHAlign() As HAlign
            Get
                Return _imageH
            End Get
            Set(ByVal value As HAlign)
                _imageH = value
                OnChanged()
            End Set
        End Property

        Public Property ImageVAlign() As VAlign
            Get
                Return _imageV
            End Get
            Set(ByVal value As VAlign)
                _imageV = value
                OnChanged()
            End Set
        End Property

        Private Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Private Sub _fontData_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles _fontData.Changed
            OnChanged()
        End Sub

        ''' <summary>The image as a System.Drawing.Image (Nothing when none is set).</summary>
        Friend ReadOnly Property ImageValue() As Image
            Get
                If TypeOf _image Is Icon Then Return DirectCast(_image, Icon).ToBitmap()
                Return TryCast(_image, Image)
            End Get
        End Property

        ''' <summary>The text alignment, each unset part taken from the given alignment.</summary>
        Friend Function TextAlign(ByVal fallback As ContentAlignment) As ContentAlignment
            Return Align(_textH, _textV, fallback)
        End Function

        Friend Function ImageAlign(ByVal fallback As ContentAlignment) As ContentAlignment
            Return Align(_imageH, _imageV, fallback)
        End Function

        Private Shared Function Align(ByVal h As HAlign, ByVal v As VAlign, ByVal fallback As ContentAlignment) As ContentAlignment
            Dim col As Integer = CInt(Math.Log(CInt(fallback), 2)) Mod 4
            Dim row As Integer = CInt(Math.Log(CInt(fallback), 2)) \ 4
            If h <> HAlign.Default Then col = CInt(h) - 1
            If v <> VAlign.Default Then row = CInt(v) - 1
            Return CType(1 << (row * 4 + col), ContentAlignment)
        End Function

        ''' <summary>Puts the colours and font on the control; unset values leave the control's own.</summary>
        Friend Sub ApplyTo(ByVal target As Control)
            If Not _backColor.IsEmpty Then
                Try
                    target.BackColor = _backColor
                Catch ex As ArgumentException ' the control takes no transparent colour
                End Try
            End If
            If Not _foreColor.IsEmpty Then target.ForeColor = _foreColor
            Dim f As Font = _fontData.Resolve(target.Font)
            If f IsNot target.Font Then target.Font = f
        End Sub
    End Class

    Public Class Appearance
        Inherits AppearanceBase

        Public Sub New()
        End Sub

        ''' <summary>A keyed appearance (the second argument is the designer's hash; unused).</summary>
        Public Sub New(ByVal key As String, ByVal hash As Integer)
            MyBase.New(key)
        End Sub
    End Class

    ''' <summary>Appearances kept by a control and found again by key.</summary>
    Public Class AppearancesCollection
        Inherits System.Collections.ObjectModel.Collection(Of AppearanceBase)

        Default Public Overloads ReadOnly Property Item(ByVal key As String) As AppearanceBase
            Get
                For Each a As AppearanceBase In Me
                    If String.Equals(a.Key, key, StringComparison.OrdinalIgnoreCase) Then Return a
                Next
                Return Nothing
            End Get
        End Property
    End Class

    ''' <summary>Space kept free inside a container by a layout manager.</summary>
    Public Class Margins
        Public Left, Right, Top, Bottom As Integer
    End Class

    Public Class ValueListItem
        Public DataValue As Object
        Public DisplayText As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal dataValue As Object, ByVal displayText As String)
            Me.DataValue = dataValue
            Me.DisplayText = displayText
        End Sub

        ''' <summary>The display text, or the value when no text is set.</summary>
        Public Overrides Function ToString() As String
            If Not String.IsNullOrEmpty(DisplayText) Then Return DisplayText
            Return If(DataValue Is Nothing, "", DataValue.ToString())
        End Function
    End Class

    Public Class ValueListItemEnumerator
        Implements IEnumerator
        Private ReadOnly _items As IList(Of ValueListItem)
        Private _index As Integer = -1

        Friend Sub New(ByVal items As IList(Of ValueListItem))
            _items = items
        End Sub

        Public ReadOnly Property Current() As ValueListItem
            Get
                Return _items(_index)
            End Get
        End Property

        Private ReadOnly Property CurrentObject() As Object Implements IEnumerator.Current
            Get
                Return Current
            End Get
        End Property

        Public Function MoveNext() As Boolean Implements IEnumerator.MoveNext
            _index += 1
            Return _index < _items.Count
        End Function

        Public Sub Reset() Implements IEnumerator.Reset
            _index = -1
        End Sub
    End Class

    Public Class ValueListItemsCollection
        Inherits System.Collections.ObjectModel.Collection(Of ValueListItem)
        Friend Event Changed As EventHandler

        Public Overloads Function Add(ByVal dataValue As Object, ByVal displayText As String) As ValueListItem
            Dim item As New ValueListItem(dataValue, displayText)
            Add(item)
            Return item
        End Function

        Public Shadows Function GetEnumerator() As ValueListItemEnumerator
            Return New ValueListItemEnumerator(Items)
        End Function

        ''' <summary>The first item holding the value, or Nothing.</summary>
        Friend Function FindByDataValue(ByVal value As Object) As ValueListItem
            For Each item As ValueListItem In Items
                If Object.Equals(item.DataValue, value) Then Return item
            Next
            ' A simple value of another type (True and "True", 5 and 5D) matches by its text.
            For Each item As ValueListItem In Items
                If TypeOf item.DataValue Is IConvertible AndAlso TypeOf value Is IConvertible AndAlso String.Equals(item.DataValue.ToString(), value.ToString(), StringComparison.OrdinalIgnoreCase) Then Return item
            Next
            Return Nothing
        End Function

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As ValueListItem)
            MyBase.InsertItem(index, item)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As ValueListItem)
            MyBase.SetItem(index, item)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>A list of values to choose from, as a grid cell or an editor uses it.</summary>
    Public Interface IValueList
        ReadOnly Property SelectedItemIndex() As Integer
        Function GetValue(ByVal index As Integer) As Object
    End Interface

    Public Class ValueList
        Implements IValueList
        Private ReadOnly _items As New ValueListItemsCollection
        Public Appearance As AppearanceBase
        Public Key As String
        ''' <summary>The item chosen last through this list (set by the control that shows it).</summary>
        Friend SelectedIndex As Integer = -1

        Public Sub New()
        End Sub

        Public Sub New(ByVal hash As Integer)
        End Sub

        Public ReadOnly Property ValueListItems() As ValueListItemsCollection
            Get
                Return _items
            End Get
        End Property

        Public ReadOnly Property SelectedItemIndex() As Integer Implements IValueList.SelectedItemIndex
            Get
                Return SelectedIndex
            End Get
        End Property

        Public Function GetValue(ByVal index As Integer) As Object Implements IValueList.GetValue
            Return _items(index).DataValue
        End Function

        ''' <summary>The text shown for a value (the value itself when no item holds it).</summary>
        Friend Function GetText(ByVal value As Object) As String
            Dim item As ValueListItem = _items.FindByDataValue(value)
            If item IsNot Nothing Then Return item.ToString()
            Return If(value Is Nothing OrElse IsDBNull(value), "", value.ToString())
        End Function
    End Class

    ''' <summary>The Office 2003 colours the program paints borders and fills with.</summary>
    Public NotInheritable Class Office2003Colors
        Private Sub New()
        End Sub

        ''' <summary>
        ''' Each of these properties gives one fixed colour whatever Office colour scheme is active,
        ''' unlike Infragistics, where these colours follow the current scheme.
        ''' </summary>
        Public Shared ReadOnly Property OutlookNavPaneBorder() As Color
            Get
                Return Color.FromArgb(0, 45, 150)
            End Get
        End Property

        Public Shared ReadOnly Property OutlookNavPaneSelectedGroupHeaderGradientLight() As Color
            Get
                Return Color.FromArgb(251, 230, 148)
            End Get
        End Property

        Public Shared ReadOnly Property DockAreaGradientLight() As Color
            Get
                Return Color.FromArgb(158, 190, 245)
            End Get
        End Property

        Public Shared ReadOnly Property DockAreaGradientDark() As Color
            Get
                Return Color.FromArgb(196, 218, 250)
            End Get
        End Property
    End Class

    ''' <summary>Theme colours; there are no XP themes here, so the system colours answer.</summary>
    Public NotInheritable Class XPThemes
        Private Shared ReadOnly _page As New ThemePage

        Private Sub New()
        End Sub

        Public Shared ReadOnly Property Page() As ThemePage
            Get
                Return _page
            End Get
        End Property

        Public Class ThemePage
            Friend Sub New()
            End Sub

            ''' <summary>
            ''' The argument is not read, so any value gives SystemColors.AppWorkspace.
            ''' </summary>
            Public Function GetThemeSystemColor(ByVal color As SystemColor) As Color
                Return SystemColors.AppWorkspace
            End Function
        End Class
    End Class

End Namespace
