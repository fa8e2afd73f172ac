' Stand-in for the Internet Explorer browser control that the print preview hosts (the ActiveX
' wrapper AxSHDocVw.AxWebBrowser and the SHDocVw command enums). It renders nothing: it keeps the
' page it was sent to (the text of a local file, or the address itself) and shows it as plain text.
' There is no ActiveX object behind it, so GetOcx returns Nothing, and printing has no device.
Imports System.ComponentModel
Imports System.IO

Namespace SHDocVw

    Public Enum OLECMDID
        OLECMDID_OPEN = 1
        OLECMDID_SAVEAS = 4
        OLECMDID_PRINT = 6
        OLECMDID_PRINTPREVIEW = 7
        OLECMDID_PAGESETUP = 8
    End Enum

    <Flags()> _
    Public Enum OLECMDF
        OLECMDF_SUPPORTED = 1
        OLECMDF_ENABLED = 2
        OLECMDF_LATCHED = 4
        OLECMDF_NINCHED = 8
    End Enum

    Public Enum OLECMDEXECOPT
        OLECMDEXECOPT_DODEFAULT = 0
        OLECMDEXECOPT_PROMPTUSER = 1
        OLECMDEXECOPT_DONTPROMPTUSER = 2
        OLECMDEXECOPT_SHOWHELP = 3
    End Enum

End Namespace

Namespace AxSHDocVw

    Public Class DWebBrowserEvents2_BeforeNavigate2Event
        Public pDisp As Object
        Public uRL As Object
        Public cancel As Boolean

        Public Sub New(ByVal pDisp As Object, ByVal uRL As Object, ByVal cancel As Boolean)
            Me.pDisp = pDisp
            Me.uRL = uRL
            Me.cancel = cancel
        End Sub
    End Class

    Public Class DWebBrowserEvents2_DocumentCompleteEvent
        Public pDisp As Object
        Public uRL As Object

        Public Sub New(ByVal pDisp As Object, ByVal uRL As Object)
            Me.pDisp = pDisp
            Me.uRL = uRL
        End Sub
    End Class

    Public Delegate Sub DWebBrowserEvents2_BeforeNavigate2EventHandler(ByVal sender As Object, ByVal e As DWebBrowserEvents2_BeforeNavigate2Event)
    Public Delegate Sub DWebBrowserEvents2_DocumentCompleteEventHandler(ByVal sender As Object, ByVal e As DWebBrowserEvents2_DocumentCompleteEvent)

    Public Class AxWebBrowser
        Inherits Control
        Implements ISupportInitialize

        Public Event BeforeNavigate2 As DWebBrowserEvents2_BeforeNavigate2EventHandler
        Public Event DocumentComplete As DWebBrowserEvents2_DocumentCompleteEventHandler

        Private _view As New TextBox
        Private _document As Object
        Private _locationUrl As String = String.Empty

        Public Sub New()
            _view.Multiline = True
            _view.ReadOnly = True
            _view.ScrollBars = ScrollBars.Both
            _view.WordWrap = False
            _view.Dock = DockStyle.Fill
            Controls.Add(_view)
        End Sub

        Private _ocxState As AxHost.State
        <Browsable(False)> _
        Public Property OcxState() As AxHost.State
            Get
                Return _ocxState
            End Get
            Set(ByVal value As AxHost.State)
                _ocxState = value
            End Set
        End Property

        ''' <summary>
        ''' The page shown: Nothing until the first navigation.
        ''' </summary>
        Public ReadOnly Property Document() As Object
            Get
                Return _document
            End Get
        End Property

        Public ReadOnly Property LocationURL() As String
            Get
                Return _locationUrl
            End Get
        End Property

        ''' <summary>
        ''' The text shown.
        ''' </summary>
        Public Overrides Property Text() As String
            Get
                Return _view.Text
            End Get
            Set(ByVal value As String)
                _view.Text = value
            End Set
        End Property

        Public Function GetOcx() As Object
            Return Nothing
        End Function

        Public Sub Navigate(ByVal URL As String)
            Dim e As New DWebBrowserEvents2_BeforeNavigate2Event(Me, URL, False)
            RaiseEvent BeforeNavigate2(Me, e)
            If e.cancel Then Return

            Dim content As String
            If String.Compare(URL, "about:blank", True) = 0 Then
                content = String.Empty
            ElseIf File.Exists(URL) Then
                content = File.ReadAllText(URL)
            Else
                content = URL
            End If
            _locationUrl = URL
            _document = content
            Text = content
            RaiseEvent DocumentComplete(Me, New DWebBrowserEvents2_DocumentCompleteEvent(Me, URL))
        End Sub

        Public Function QueryStatusWB(ByVal cmdID As SHDocVw.OLECMDID) As SHDocVw.OLECMDF
            If _document Is Nothing Then
                Return SHDocVw.OLECMDF.OLECMDF_SUPPORTED
            End If
            Return SHDocVw.OLECMDF.OLECMDF_SUPPORTED Or SHDocVw.OLECMDF.OLECMDF_ENABLED
        End Function

        ''' <summary>
        ''' There is no printer behind the stand-in: the command is accepted and does nothing.
        ''' </summary>
        Public Sub ExecWB(ByVal cmdID As SHDocVw.OLECMDID, ByVal cmdexecopt As SHDocVw.OLECMDEXECOPT)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
