' Toaster pops up small notification windows near the taskbar without taking focus, and stacks
' them while several are open. StoreTreeNode is a tree node that carries carrier, filter, stage
' and store values. Show builds a Toast and positions it from the newest open toast, or from the
' taskbar edge when none is open, then adds it to the shared collection and shows it. Each toast's
' Closed event removes it from that collection and disposes it. The taskbar edge is looked up once
' and cached for the rest of the process.
Imports System.Runtime.InteropServices
Imports GaldeVan.Shipper.Config

Public Class Toaster
    Private Declare Function SHAppBarMessage Lib "shell32.dll" ( _
       ByVal dwMessage As Int32, _
       ByRef pData As APPBARDATA) As Int32

    Private Structure APPBARDATA
        Public cbSize As Int32
        Public hwnd As Int32
        Public uCallbackMessage As Int32
        Public uEdge As Int32
        Public rc As RECT
        Public lParam As Int32
    End Structure

    Private Structure RECT
        Public Left As Int32
        Public Top As Int32
        Public Right As Int32
        Public Bottom As Int32
    End Structure

    Private Const ABM_GETTASKBARPOS As Int32 = 5
    Private Const ABM_GETSTATE As Int32 = 4
    Private Const ABE_TOP As Int32 = 1
    Private Const ABE_LEFT As Int32 = 0
    Private Const ABE_RIGHT As Int32 = 2
    Private Const ABE_BOTTOM As Int32 = 3

    ''' <summary>
    ''' Pixel gap between the first toast and the working area's right edge (taskbar at top or
    ''' bottom) or its bottom edge (taskbar at left or right).
    ''' </summary>
    Private Shared m_margin As Integer = 10
    ''' <summary>
    ''' Unknown means the edge has not been looked up yet. The first GetTaskbarLocation call fills
    ''' this, so a later move of the taskbar is not noticed.
    ''' </summary>
    Private Shared m_taskbarLocation As TaskBarLocation = TaskBarLocation.Unknown
    ''' <summary>
    ''' Open toasts in the order they were shown. The last item is the newest, and it is the anchor
    ''' for placing the next one.
    ''' </summary>
    Private Shared m_toast As ToastCollection = ToastCollection.Synchronized(New ToastCollection)

    Public Enum TaskBarLocation
        Top = ABE_TOP
        Left = ABE_LEFT
        Right = ABE_RIGHT
        Bottom = ABE_BOTTOM
        Unknown = -1
    End Enum

    ''' <summary>
    ''' SetPopupLocation must run before Add, so that the collection's last item is still the
    ''' previous toast and not this one. ShowNoActivate raises Load, which starts the fade-in.
    ''' </summary>
    Public Shared Sub Show(ByVal title As String, ByVal message As String)
        Dim t As New Toast
        t.Title.Text = title
        t.Message.Text = message

        SetPopupLocation(t)
        m_toast.Add(t)
        AddHandler t.Closed, AddressOf Toast_Closed
        t.ShowNoActivate()
    End Sub

    ''' <summary>
    ''' Runs when a toast closes, either after its fade-out or from its close button. Dropping it
    ''' from the collection makes the next toast stack from whichever toast is now last. The handler
    ''' is then unhooked and the form disposed. An ArgumentException from the collection is ignored.
    ''' </summary>
    Private Shared Sub Toast_Closed(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is Toast Then
            Try
                If m_toast.Contains(sender) Then
                    m_toast.Remove(sender)
                    RemoveHandler CType(sender, Toast).Closed, AddressOf Toast_Closed
                    CType(sender, Toast).Dispose()
                End If
            Catch ex As ArgumentException

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Asks the shell for the taskbar edge. The guess from the working area below is used when the
    ''' call returns zero, throws, or reports an edge outside 0 to 3. That guess reads the working
    ''' area as follows: at the origin and full virtual-screen width means bottom, left at 0 with
    ''' top shifted means top, left shifted means left, and anything else means right. Unknown is
    ''' never returned.
    ''' </summary>
    Private Shared Function FindTaskBarLocation() As TaskBarLocation
        Dim abd As APPBARDATA
        abd = New APPBARDATA
        ' The shell reads cbSize, so it must hold the structure's marshalled size.
        abd.cbSize = Marshal.SizeOf(abd)
        Try
            If SHAppBarMessage(ABM_GETTASKBARPOS, abd) <> 0 Then

                Select Case abd.uEdge
                    Case ABE_TOP
                        Return TaskBarLocation.Top
                    Case ABE_LEFT
                        Return TaskBarLocation.Left
                    Case ABE_RIGHT
                        Return TaskBarLocation.Right
                    Case ABE_BOTTOM
                        Return TaskBarLocation.Bottom
                End Select

            End If
        Catch ex As Exception
            Console.WriteLine(ex)
        End Try
        Dim ra As Rectangle = SystemInformation.WorkingArea
        If ra.Top = 0 And ra.Left = 0 And ra.Width = SystemInformation.VirtualScreen.Width Then
            Return TaskBarLocation.Bottom
        ElseIf ra.Left = 0 And ra.Top <> 0 Then
            Return TaskBarLocation.Top
        ElseIf ra.Left <> 0 And ra.Top = 0 Then
            Return TaskBarLocation.Left
        Else
            Return TaskBarLocation.Right
        End If
    End Function

    Private Shared Function GetTaskbarLocation() As TaskBarLocation
        If m_taskbarLocation = TaskBarLocation.Unknown Then
            m_taskbarLocation = FindTaskBarLocation()
        End If
        Return m_taskbarLocation
    End Function

    ''' <summary>
    ''' Places the toast in two steps: it picks a start point, then moves one toast size away from
    ''' the taskbar. The start point is just outside the working area on the taskbar side, or the
    ''' newest toast's position when one is open. Example with a bottom taskbar, working-area bottom
    ''' 1040 and toast height 100: the first toast starts at Y 1040 and rests at 940, and a second
    ''' starts at 940 and rests at 840.
    ''' </summary>
    Private Shared Sub SetPopupLocation(ByRef toast As Toast)
        Dim closedLocation As Point
        Dim initialLocation As Point = New Point(-1, -1)
        If m_toast.Count > 0 Then
            Dim lastToast As Toast = m_toast.Item(m_toast.Count - 1)
            initialLocation = New Point(lastToast.Left, lastToast.Top)
        End If
        If initialLocation.X = -1 AndAlso initialLocation.Y = -1 Then
            Select Case GetTaskbarLocation()
                Case TaskBarLocation.Bottom
                    initialLocation = New Point(SystemInformation.WorkingArea.Right - toast.Width - m_margin, SystemInformation.WorkingArea.Bottom)
                Case TaskBarLocation.Left
                    initialLocation = New Point(SystemInformation.WorkingArea.Left - toast.Width, SystemInformation.WorkingArea.Bottom - toast.Height - m_margin)
                Case TaskBarLocation.Right
                    initialLocation = New Point(SystemInformation.WorkingArea.Right, SystemInformation.WorkingArea.Bottom - toast.Height - m_margin)
                Case TaskBarLocation.Top
                    initialLocation = New Point(SystemInformation.WorkingArea.Right - toast.Width - m_margin, SystemInformation.WorkingArea.Top - toast.Height)
            End Select
        End If
        Select Case GetTaskbarLocation()
            Case TaskBarLocation.Bottom
                closedLocation = New Point(initialLocation.X, initialLocation.Y - toast.Height)
            Case TaskBarLocation.Left
                closedLocation = New Point(initialLocation.X + toast.Width, initialLocation.Y)
            Case TaskBarLocation.Right
                closedLocation = New Point(initialLocation.X - toast.Width, initialLocation.Y)
            Case TaskBarLocation.Top
                closedLocation = New Point(initialLocation.X, initialLocation.Y + toast.Height)
        End Select
        toast.Top = closedLocation.Y
        toast.Left = closedLocation.X
    End Sub
End Class

''' <summary>
''' Tree node that adds four plain settable values, with empty strings and the default stage to
''' start. Each constructor passes straight to OutlookStyleTreeNode.
''' </summary>
Public Class StoreTreeNode
    Inherits OutlookStyleTreeNode

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal Key As String)
        MyBase.new(Key)
    End Sub

    Public Sub New(ByVal Key As String, ByVal Text As String)
        MyBase.New(Key, Text)
    End Sub

    Public Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
    End Sub

    Protected Overrides Sub OnDispose()
        MyBase.OnDispose()
    End Sub


    Private _carrier As String = String.Empty
    Public Property Carrier() As String
        Get
            Return _carrier
        End Get
        Set(ByVal Value As String)
            _carrier = Value
        End Set
    End Property

    Private _filter As String = String.Empty
    Public Property Filter() As String
        Get
            Return _filter
        End Get
        Set(ByVal Value As String)
            _filter = Value
        End Set
    End Property

    Private _stage As ShipmentStages
    Public Property Stage() As ShipmentStages
        Get
            Return _stage
        End Get
        Set(ByVal Value As ShipmentStages)
            _stage = Value
        End Set
    End Property

    Private _store As String = String.Empty
    Public Property Store() As String
        Get
            Return _store
        End Get
        Set(ByVal Value As String)
            _store = Value
        End Set
    End Property


End Class
