''' <summary>
''' Stores a window's position, size, two panel measurements, window state and an opaque toolbar
''' layout byte array, with starting values for a first run. Clone returns a copy with its own
''' separate byte array.
''' </summary>
Public Class FormAppearance
    Implements System.ICloneable

#Region "Public Properties"

    Public Property Height() As Integer
        Get
            Return _height
        End Get
        Set(ByVal Value As Integer)
            _height = Value
        End Set
    End Property
    ''' <summary>
    ''' Starting geometry is left 100, top 100, width 750, height 500; none of the setters checks
    ''' bounds, so negative or off-screen values are kept as given.
    ''' </summary>
    Private _height As Integer = 500

    Public Property Left() As Integer
        Get
            Return _left
        End Get
        Set(ByVal Value As Integer)
            _left = Value
        End Set
    End Property
    Private _left As Integer = 100

    Public Property Panel1() As Integer
        Get
            Return _panel1
        End Get
        Set(ByVal Value As Integer)
            _panel1 = Value
        End Set
    End Property
    Private _panel1 As Integer = 150

    Public Property Panel2() As Integer
        Get
            Return _panel2
        End Get
        Set(ByVal Value As Integer)
            _panel2 = Value
        End Set
    End Property
    Private _panel2 As Integer = 260

    ''' <summary>
    ''' The getter returns the stored array itself, so writing into the returned bytes changes this
    ''' object; only Clone gives a separate array.
    ''' </summary>
    Public Property ToolbarLayout() As Byte()
        Get
            Return _toolbarLayout
        End Get
        Set(ByVal Value() As Byte)
            _toolbarLayout = Value
        End Set
    End Property
    ''' <summary>
    ''' An empty array rather than Nothing, so Length can be read without a null check unless a
    ''' caller assigns Nothing.
    ''' </summary>
    Private _toolbarLayout() As Byte = New Byte() {}

    Public Property Top() As Integer
        Get
            Return _top
        End Get
        Set(ByVal Value As Integer)
            _top = Value
        End Set
    End Property
    Private _top As Integer = 100

    Public Property Width() As Integer
        Get
            Return _width
        End Get
        Set(ByVal Value As Integer)
            _width = Value
        End Set
    End Property
    Private _width As Integer = 750

    Public Property WindowState() As System.Windows.Forms.FormWindowState
        Get
            Return _windowState
        End Get
        Set(ByVal Value As System.Windows.Forms.FormWindowState)
            _windowState = Value
        End Set
    End Property
    Private _windowState As System.Windows.Forms.FormWindowState = System.Windows.Forms.FormWindowState.Normal

#End Region

#Region "Implementation of ICloneable"

    Public Function Clone() As Object Implements System.ICloneable.Clone
        Dim copy As New FormAppearance()

        copy.Height = Me.Height
        copy.Left = Me.Left
        copy.Panel1 = Me.Panel1
        copy.Panel2 = Me.Panel2
        ' When the layout is Nothing the copy keeps its own default empty array instead.
        If Not Me.ToolbarLayout Is Nothing Then
            ' VB array bounds give the upper index, so a 10-byte layout becomes New Byte(9), ten
            ' elements, which CopyTo then fills from index 0.
            Dim newBytes() As Byte = New Byte(Me.ToolbarLayout.Length - 1) {}
            copy.ToolbarLayout = newBytes
            Me.ToolbarLayout.CopyTo(copy.ToolbarLayout, 0)
        End If
        copy.Top = Me.Top
        copy.Width = Me.Width
        copy.WindowState = Me.WindowState

        Return copy
    End Function

#End Region

End Class
