' A Windows Forms user control that shows whether the program is online and whether it is
' exchanging data, using a globe image and a text label. Two boolean properties hold the state.
' Setting either one to a new value invalidates the control, and the next paint picks the label
' text and image from the pair. The images are loaded from embedded resources when the control is
' created and released when it is disposed.
Imports System.ComponentModel
Imports Infragistics.Win.Misc
Imports Infragistics.Win
<Serializable()> _
Public Class OnlineStatusControl
    Inherits System.Windows.Forms.UserControl

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.DoubleBuffer, True)
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        Me.SetStyle(ControlStyles.UserPaint, True)
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
    End Sub

    Private _isOnline As Boolean
    <DescriptionAttribute("Get/Set True when program is online")> _
    <DefaultValue(False)> _
    <Browsable(True)> _
    Public Property IsOnline() As Boolean
        Get
            Return _isOnline
        End Get
        Set(ByVal Value As Boolean)
            ' An unchanged value is ignored, which avoids needless repaints.
            If Value <> _isOnline Then
                _isOnline = Value
                Me.Invalidate()
            End If
        End Set
    End Property

    Private _isSynchronizing As Boolean
    <DescriptionAttribute("Get/Set True when program is sending or receiving information")> _
    <DefaultValue(False)> _
    <Browsable(True)> _
    Public Property IsSynchronizing() As Boolean
        Get
            Return _isSynchronizing
        End Get
        Set(ByVal Value As Boolean)
            If Value <> _isSynchronizing Then
                ' The label is enabled only while synchronizing, so it looks disabled in the idle
                ' states.
                Me.StatusText.Enabled = Value
                _isSynchronizing = Value
                Me.Invalidate()
            End If
        End Set
    End Property

    ''' <summary>
    ''' The resource name is the type's namespace plus the file name. If no embedded resource
    ''' matches, the stream is Nothing.
    ''' </summary>
    Private _onlineStream As System.IO.Stream = Me.GetType().Assembly.GetManifestResourceStream(Me.GetType.Namespace & ".earth.png")
    Private _offlineStream As System.IO.Stream = Me.GetType().Assembly.GetManifestResourceStream(Me.GetType.Namespace & ".earth_delete.png")
    ''' <summary>
    ''' A Bitmap built from a stream needs that stream open for its lifetime, so both streams are
    ''' kept as fields.
    ''' </summary>
    Private _onlineImage As System.Drawing.Bitmap = New System.Drawing.Bitmap(_onlineStream, False)
    Private _offlineImage As System.Drawing.Bitmap = New System.Drawing.Bitmap(_offlineStream, False)

    ''' <summary>
    ''' The bitmaps are released before the streams they were read from.
    ''' </summary>
    Private Sub OnlineStatusControl_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        _onlineImage.Dispose()
        _offlineImage.Dispose()
        _onlineStream.Dispose()
        _offlineStream.Dispose()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' The text depends only on synchronizing, and the image only on online. For example,
        ' synchronizing while offline gives "Send/Receive" with the offline image at its native
        ' size.
        If IsSynchronizing And IsOnline Then
            Me.StatusText.Text = "Send/Receive"
            Me.StatusImage.Appearance.Image = _onlineImage
            Me.StatusImage.ImageSize = _onlineImage.Size
        ElseIf IsSynchronizing And Not IsOnline Then
            Me.StatusText.Text = "Send/Receive"
            Me.StatusImage.Appearance.Image = _offlineImage
            Me.StatusImage.ImageSize = _offlineImage.Size
        ElseIf Not IsSynchronizing And IsOnline Then
            Me.StatusText.Text = "Working online"
            Me.StatusImage.Appearance.Image = _onlineImage
            Me.StatusImage.ImageSize = _onlineImage.Size
        ElseIf Not IsSynchronizing And Not IsOnline Then
            Me.StatusText.Text = "Working offline"
            Me.StatusImage.Appearance.Image = _offlineImage
            Me.StatusImage.ImageSize = _offlineImage.Size
        End If
        MyBase.OnPaint(e)
    End Sub

End Class
