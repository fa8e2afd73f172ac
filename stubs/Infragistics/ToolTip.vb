' Stand-in for Infragistics.Win.UltraWinToolTip: tool tips kept per control and shown by a WinForms ToolTip.
Imports System.ComponentModel

Namespace Infragistics.Win.UltraWinToolTip

    ''' <summary>The tool tip of one control.</summary>
    Public Class UltraToolTipInfo
        Private _text As String
        Friend Event Changed As EventHandler

        Public Sub New()
        End Sub

        Public Sub New(ByVal toolTipText As String, ByVal toolTipImage As ToolTipImage, ByVal toolTipTitle As String, ByVal enabled As DefaultableBoolean)
            ' The image, title and enabled arguments are ignored here, whereas the library's
            ' UltraToolTipInfo keeps them for that one control's tip.
            _text = toolTipText
        End Sub

        Public Property ToolTipText() As String
            Get
                Return _text
            End Get
            Set(ByVal value As String)
                _text = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
    End Class

    ''' <summary>Shows each control's UltraToolTipInfo through a WinForms ToolTip (title and info icon included).</summary>
    Public Class UltraToolTipManager
        Inherits Component
        Private ReadOnly _tip As New System.Windows.Forms.ToolTip
        Private ReadOnly _infos As New Dictionary(Of Control, UltraToolTipInfo)
        Public ContainingControl As ContainerControl

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property AutoPopDelay() As Integer
            Get
                Return _tip.AutoPopDelay
            End Get
            Set(ByVal value As Integer)
                _tip.AutoPopDelay = value
            End Set
        End Property

        Public Property InitialDelay() As Integer
            Get
                Return _tip.InitialDelay
            End Get
            Set(ByVal value As Integer)
                _tip.InitialDelay = value
            End Set
        End Property

        Public Property ToolTipTitle() As String
            Get
                Return _tip.ToolTipTitle
            End Get
            Set(ByVal value As String)
                _tip.ToolTipTitle = value
            End Set
        End Property

        Public Property ToolTipImage() As ToolTipImage
            Get
                Return If(_tip.ToolTipIcon = ToolTipIcon.Info, Win.ToolTipImage.Info, Win.ToolTipImage.Default)
            End Get
            Set(ByVal value As ToolTipImage)
                ' Only Info gives an icon here. The library's other images, such as warning or
                ' error, show no icon in this stub.
                _tip.ToolTipIcon = If(value = Win.ToolTipImage.Info, ToolTipIcon.Info, ToolTipIcon.None)
            End Set
        End Property

        Public Sub SetUltraToolTip(ByVal control As Control, ByVal info As UltraToolTipInfo)
            If _infos.ContainsKey(control) Then RemoveHandler _infos(control).Changed, AddressOf InfoChanged
            _infos(control) = info
            AddHandler info.Changed, AddressOf InfoChanged
            _tip.SetToolTip(control, info.ToolTipText)
        End Sub

        ''' <summary>The control's tool tip, made empty if it has none yet.</summary>
        Public Function GetUltraToolTip(ByVal control As Control) As UltraToolTipInfo
            If Not _infos.ContainsKey(control) Then SetUltraToolTip(control, New UltraToolTipInfo)
            Return _infos(control)
        End Function

        Private Sub InfoChanged(ByVal sender As Object, ByVal e As EventArgs)
            For Each pair As KeyValuePair(Of Control, UltraToolTipInfo) In _infos
                If pair.Value Is sender Then _tip.SetToolTip(pair.Key, pair.Value.ToolTipText)
            Next
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then _tip.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
