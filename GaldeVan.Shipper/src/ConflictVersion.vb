' Shows one version of a shipment's details (shipping status, ship date, shipment method and
' tracking number) in labels inside a group whose caption is VersionText; each property reads and
' writes its child control directly, so the control holds no state of its own. The Highlight
' methods turn one label red, or set it back to the control's ForeColor, to mark a field. Clicking
' the SelectVersion command is passed on as this control's Click event. OnPaint draws a rule under
' the group caption.
Imports System.ComponentModel
Imports Infragistics.Win.Misc

Public Class ConflictVersion
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Raised only from SelectVersion_Click, with this control as sender and empty args, so
    ''' handlers get the version control rather than the inner command.
    ''' </summary>
    Public Event Click As EventHandler

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        'We want to use a DoubleBuffer to paint the control to eliminate flicker
        'This most likely does not do as much as we hope.
        'This is most likely because the container is doing the painting. When the
        'containter does the painting, and asks you to paint, then gives you a
        'DoubleBuffered Graphics object, any additional messages to paint are ignored

        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        ' AllPaintingInWmPaint and UserPaint make OnPaint do all drawing, and ResizeRedraw
        ' repaints the whole control on every resize, so the caption rule, whose length follows
        ' ClientSize, is redrawn at the new width.
        Me.SetStyle(ControlStyles.DoubleBuffer, True)
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        Me.SetStyle(ControlStyles.UserPaint, True)
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
    End Sub

#End Region

#Region "Data Properties"

    <BrowsableAttribute(True)> _
    Public Property CommandText() As String
        Get
            Return Me.SelectVersion.Text
        End Get
        Set(ByVal Value As String)
            Me.SelectVersion.Text = Value
        End Set
    End Property

    <BrowsableAttribute(True)> _
    Public Property CommandVisible() As Boolean
        Get
            Return Me.SelectVersion.Visible
        End Get
        Set(ByVal Value As Boolean)
            Me.SelectVersion.Visible = Value
        End Set
    End Property

    <BrowsableAttribute(True)> _
    Public Property ShippingStatus() As String
        Get
            Return Me.ShippingStatusLabel.Text
        End Get
        Set(ByVal Value As String)
            Me.ShippingStatusLabel.Text = Value
            ' Sets the tool tip in the same step, so the label's tool tip always matches the
            ' current status text.
            tip.SetToolTip(Me.ShippingStatusLabel, Value)
        End Set
    End Property

    <BrowsableAttribute(True)> _
    Public Property ShipDate() As String
        Get
            Return Me.ShipDateLabel.Text
        End Get
        Set(ByVal Value As String)
            Me.ShipDateLabel.Text = Value
        End Set
    End Property

    <BrowsableAttribute(True)> _
    Public Property ShipmentMethod() As String
        Get
            Return Me.ShipmentMethodLabel.Text
        End Get
        Set(ByVal Value As String)
            Me.ShipmentMethodLabel.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' Hidden from the designer's property grid, since the visible caption comes from VersionText
    ''' and not from Text.
    ''' </summary>
    <BrowsableAttribute(False)> _
    Public Overrides Property Text() As String
        Get
            Return MyBase.Text
        End Get
        Set(ByVal Value As String)
            MyBase.Text = Value
        End Set
    End Property

    <BrowsableAttribute(True)> _
    Public Property VersionText() As String
        Get
            Return Me.VersionGroup.Text
        End Get
        Set(ByVal Value As String)
            Me.VersionGroup.Text = Value
        End Set
    End Property

    <BrowsableAttribute(True)> _
    Public Property TrackingNumber() As String
        Get
            Return Me.TrackingNumberLabel.Text
        End Get
        Set(ByVal Value As String)
            Me.TrackingNumberLabel.Text = Value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' True paints the label red; False copies the control's ForeColor at call time, so a later
    ''' ForeColor change is not applied until this is called again. The three methods below follow
    ''' the same pattern.
    ''' </summary>
    Sub HighlightShippingStatus(ByVal value As Boolean)
        If value Then
            Me.ShippingStatusLabel.Appearance.ForeColor = Color.Red
        Else
            Me.ShippingStatusLabel.Appearance.ForeColor = Me.ForeColor
        End If
    End Sub

    Sub HighlightShipDate(ByVal value As Boolean)
        If value Then
            Me.ShipDateLabel.Appearance.ForeColor = Color.Red
        Else
            Me.ShipDateLabel.Appearance.ForeColor = Me.ForeColor
        End If
    End Sub

    Sub HighlightShipmentMethod(ByVal value As Boolean)
        If value Then
            Me.ShipmentMethodLabel.Appearance.ForeColor = Color.Red
        Else
            Me.ShipmentMethodLabel.Appearance.ForeColor = Me.ForeColor
        End If
    End Sub

    Sub HighlightTrackingNumber(ByVal value As Boolean)
        If value Then
            Me.TrackingNumberLabel.Appearance.ForeColor = Color.Red
        Else
            Me.TrackingNumberLabel.Appearance.ForeColor = Me.ForeColor
        End If
    End Sub

    ''' <summary>
    ''' Forwards the inner command's click as this control's Click event.
    ''' </summary>
    Private Sub SelectVersion_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SelectVersion.Click
        RaiseEvent Click(Me, EventArgs.Empty)
    End Sub

#Region "Paint Event"

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)

        Dim myPen As System.Drawing.Pen

        Try
            ' The pen takes the group's back color so the rule blends with the caption area. The
            ' rule runs along the group's bottom edge, from its left edge to 16 pixels short of
            ' the client width: a 300-pixel-wide client ends it at x = 284.
            myPen = New System.Drawing.Pen(Me.VersionGroup.BackColor)

            'draw the line across the bottom of the caption Area
            e.Graphics.DrawLine(myPen, Me.VersionGroup.Left, Me.VersionGroup.Bottom, Me.ClientSize.Width - 16, Me.VersionGroup.Bottom)

        Finally
            ' myPen is still Nothing if the Pen constructor throws, so this check keeps Dispose
            ' from being called on Nothing.
            If Not (myPen Is Nothing) Then
                myPen.Dispose()
            End If
        End Try
    End Sub

#End Region

End Class
