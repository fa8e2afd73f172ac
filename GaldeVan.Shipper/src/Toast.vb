' Toast is a notification form that fades in, stays visible, fades out and closes itself. One
' timer and a four-state machine drive this cycle. ShowNoActivate raises Load, whose handler
' styles the body and starts the timer, and then shows the window without activating it. Closing
' stops and drops the timer. Clicking the message pauses the cycle behind a message box.
Imports System.Runtime.InteropServices

Public Class Toast

    Private Enum VisibilityState
        Appearing
        Showing
        Disappearing
        Gone
    End Enum

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Me.AllowTransparency() = True
    End Sub

    Private WithEvents m_timer As Timer

    Private m_visibility As VisibilityState
    Private m_finalOpacity As Double = 0.85  ' % at which final opacity should be maxed. 1 = 100%
    ''' <summary>
    ''' The fade step per tick is m_finalOpacity / (m_fadeTime / interval). That is 0.85 / (500 /
    ''' 25) = 0.0425, so fading in or out takes about 20 ticks.
    ''' </summary>
    Private m_fadeTime As Integer = 500      ' Time in milliseconds
    ''' <summary>
    ''' Used as the timer interval for the single tick spent in Showing.
    ''' </summary>
    Private m_showTime As Integer = 5000
    Private m_fadeInterval As Integer = 25   ' in milliseconds

    <DllImport("User32.dll", EntryPoint:="ShowWindow", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Private Shared Function ShowWindow(ByVal handle As IntPtr, ByVal nCmdShow As Integer) As Boolean
    End Function

    Const SW_SHOWNOACTIVATE As Integer = 4

    Protected Overloads Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim params As System.Windows.Forms.CreateParams = MyBase.CreateParams
            params.ExStyle = params.ExStyle Or &H8 Or &H8000000
            Return params
        End Get
    End Property

    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub

    Private Sub Toast_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Body.BorderColor = Infragistics.Win.Office2003Colors.OutlookNavPaneBorder
        Dim fill As BlendFill = New BlendFill(BlendStyle.Vertical, Infragistics.Win.Office2003Colors.DockAreaGradientLight, Infragistics.Win.Office2003Colors.DockAreaGradientDark)
        Body.Blend = fill
        ' Starts fully transparent so the first ticks fade the toast in.
        Opacity = 0
        m_visibility = VisibilityState.Appearing
        m_timer = New Timer
        m_timer.Interval = m_fadeInterval
        m_timer.Start()
    End Sub

    ''' <summary>
    ''' Each tick advances the state machine. Appearing adds a step until the target opacity is
    ''' reached, then switches to the long interval. The next tick starts Disappearing at the fast
    ''' interval. Showing computes no step. Any exception ends the cycle and closes the form.
    ''' </summary>
    Private Sub m_timer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_timer.Tick
        Dim nextStep As Double = 0
        Try
            Select Case m_visibility
                Case VisibilityState.Appearing
                    nextStep = m_finalOpacity / (m_fadeTime / m_timer.Interval)
                Case VisibilityState.Showing
                Case VisibilityState.Disappearing
                    nextStep = m_finalOpacity / (m_fadeTime / m_timer.Interval)
            End Select
            Select Case m_visibility
                Case VisibilityState.Appearing
                    Opacity += nextStep
                    If Opacity >= m_finalOpacity Then
                        m_visibility = VisibilityState.Showing
                        m_timer.Interval = m_showTime
                    End If
                Case VisibilityState.Showing
                    m_visibility = VisibilityState.Disappearing
                    m_timer.Interval = m_fadeInterval
                Case VisibilityState.Disappearing
                    ' Checks before subtracting so opacity never goes below zero. The last partial
                    ' step closes the form instead, which fires Closed.
                    If Opacity - nextStep <= 0 Then
                        m_visibility = VisibilityState.Gone
                        m_timer.Stop()
                        Close()
                    Else
                        Opacity = Opacity - nextStep
                    End If
            End Select
        Catch
            m_visibility = VisibilityState.Gone
            Try
                m_timer.Stop()
            Catch

            End Try
            Close()
        End Try
    End Sub

    Private Sub Toast_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If Not m_timer Is Nothing Then
            Try
                m_timer.Stop()
            Catch ex As NullReferenceException
            Finally
                ' Set to Nothing so that Message_Click, which checks for the timer, does nothing
                ' once closing has begun.
                m_timer = Nothing
            End Try
        End If
    End Sub

    Public Sub ShowNoActivate()
        ' Raises Load here so that Toast_Load's styling and timer start happen before the window
        ' is shown.
        MyBase.OnLoad(EventArgs.Empty)
        Try
            ShowWindow(Me.Handle, SW_SHOWNOACTIVATE)
        Catch ex As Exception
            ' Without user32 (Mono on Linux) the toast is shown the ordinary way.
            Me.Visible = True
        End Try
    End Sub

    ''' <summary>
    ''' Stops the fade and shows the toast fully opaque with its text in a modal box, then restarts
    ''' the timer. From Appearing, opacity 1 already meets the target, so the toast moves to
    ''' Showing. From Disappearing, it fades out from 1.
    ''' </summary>
    Private Sub Message_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Message.Click
        If Not m_timer Is Nothing Then
            Try
                m_timer.Stop()
                Me.Opacity = 1
                Dim caption As String = String.Format("{0} - {1}", Application.ProductName, Title.Text)
                MessageBox.Show(Message.Text, caption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                m_timer.Start()
            Catch ex As NullReferenceException
            End Try
        End If
    End Sub
End Class
