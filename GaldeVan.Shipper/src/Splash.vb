''' <summary>
''' Splash form that fades in when it loads and fades out and closes once HideSplash is set to True.
''' The constructor positions the form, and Load sizes it to its background image, stamps the
''' assembly version onto that image and starts FadeTimer. Each tick moves Opacity one step toward 1
''' or 0, depending on the _hide flag. HideSplash changes that flag under a lock on the form and
''' restarts the timer, and the tick handler re-posts itself to the form's thread when it is called
''' from elsewhere.
''' </summary>
Public Class Splash

    Public Sub New(ByVal rt As System.Drawing.Rectangle)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        If (rt.Width = 0 OrElse rt.Height = 0) Then
            StartPosition = FormStartPosition.CenterScreen
        Else
            StartPosition = FormStartPosition.Manual
            Left = rt.Left + (rt.Width - Width) \ 2
            Top = rt.Top + (rt.Height - Height) \ 2
        End If

    End Sub

    Private _hide As Boolean = False
    Public WriteOnly Property HideSplash() As Boolean
        Set(ByVal Value As Boolean)
            SyncLock Me
                Try
                    ' The timer is restarted only when the flag actually changes, so setting the
                    ' same value twice does not start a new fade.
                    If (Me._hide <> Value) Then
                        Me._hide = Value
                        Me.FadeTimer.Start()
                    End If
                Catch ex As Exception
                    MyExceptionManager.Publish(ex, Me)
                End Try
            End SyncLock
        End Set
    End Property

    Private Sub Splash_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Try
                ' The form starts fully transparent for the fade-in. If setting Opacity raises
                ' Win32Exception, the form is hidden instead.
                Me.Opacity = 0
            Catch ex As System.ComponentModel.Win32Exception
                Me.Visible = False
            End Try

            Me.Text = ""
            ' The size is taken from the original image before AddVersionToBitmap replaces it. The
            ' copy has the same dimensions.
            Me.Width = Me.BackgroundImage.Width
            Me.Height = Me.BackgroundImage.Height
            Me.BackgroundImage = Me.AddVersionToBitmap(Me.BackgroundImage)
            Me.FadeTimer.Start()
        Catch ex As Exception
            MyExceptionManager.Publish(ex, Me)
        End Try
    End Sub

    Private Sub Splash_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            ' Stopping the timer here keeps later ticks from acting on a form that is closing.
            Me.FadeTimer.Stop()
        Catch ex As Exception
            MyExceptionManager.Publish(ex, Me)
        End Try
    End Sub

    Private Sub fadeTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles FadeTimer.Tick
        Try
            ' Opacity must be changed on the form's own thread, so a call from another thread is
            ' queued there and this call returns.
            If Me.InvokeRequired Then
                Me.BeginInvoke(New EventHandler(AddressOf Me.fadeTimer_Tick), New Object() {sender, e})
                Return
            End If
            Dim FadeAmount As Double
            If Me._hide Then
                ' The step depends on the timer interval. With an interval of 50, fading out moves
                ' 500/50/100 = 0.1 per tick (10 ticks), while fading in moves 1000/50/100 = 0.2
                ' per tick (5 ticks).
                FadeAmount = 500 / Me.FadeTimer.Interval / 100
                Try
                    If Me.Opacity - FadeAmount <= 0 Then
                        Me.FadeTimer.Stop()
                        Me.Close()
                    Else
                        Me.Opacity = Me.Opacity - FadeAmount
                    End If
                Catch ex As System.ComponentModel.Win32Exception
                    Me.FadeTimer.Stop()
                    Me.Close()
                End Try
            Else
                FadeAmount = 1000 / Me.FadeTimer.Interval / 100
                Try
                    If Me.Opacity + FadeAmount >= 1 Then
                        Me.FadeTimer.Stop()
                        ' The value is clamped to exactly 1 rather than overshooting past full
                        ' opacity.
                        Me.Opacity = 1
                    Else
                        Me.Opacity = Me.Opacity + FadeAmount
                    End If
                Catch ex As System.ComponentModel.Win32Exception
                    Me.FadeTimer.Stop()
                    Me.Visible = True
                End Try
            End If
        Catch ex As System.Exception
        End Try
    End Sub

    Protected Function BitmapToRegion(ByVal backgroundImage As Image, ByVal transparencyColor As Color) As Region
        Using graphicsPath As New System.Drawing.Drawing2D.GraphicsPath
            Try
                If Not TypeOf (backgroundImage) Is Bitmap Then
                    Throw New ArgumentException("Bitmap must be a bitmap", "Bitmap")
                End If
                If (backgroundImage Is Nothing) Then
                    Throw New ArgumentNullException("Bitmap", "Bitmap cannot be Nothing!")
                End If
                Dim i, j As Integer
                Dim height As Integer = backgroundImage.Height
                Dim width As Integer = backgroundImage.Width
                Dim xStart As Integer
                Dim rectangle As Rectangle
                Dim tempColor As Color


                ' Each row is scanned for runs of non-transparent pixels, and each run is added as
                ' a one-pixel-high rectangle. When a run ends, j rests on the transparent pixel or
                ' at width, and the For loop's increment then moves past it.
                For i = 0 To height - 1
                    For j = 0 To width - 1
                        tempColor = DirectCast(backgroundImage, Bitmap).GetPixel(j, i)
                        If Not tempColor.Equals(transparencyColor) Then
                            xStart = j
                            'Kick off the if statement and continue searching from current point until, exhausted
                            'or find a color match again
                            While ((j < width) AndAlso Not tempColor.Equals(transparencyColor))
                                j += 1
                                If (j < width) Then tempColor = DirectCast(backgroundImage, Bitmap).GetPixel(j, i)
                            End While
                            ' For example, a row T X X T gives xStart 1 and j 3, so the rectangle
                            ' is (1, i, 2, 1).
                            rectangle = New Rectangle(xStart, i, j - xStart, 1)
                            graphicsPath.AddRectangle(rectangle)
                        End If
                    Next
                Next

                Return New Region(graphicsPath)

            Catch ex As Exception
                ' After an exception is published, the function ends without a Return and so
                ' yields Nothing.
                MyExceptionManager.Publish(ex, Me)
            End Try
        End Using
    End Function

    Private Function AddVersionToBitmap(ByRef logo As Image) As Bitmap
        Dim font As Font = Nothing
        Dim graphics As Graphics = Nothing
        Try
            ' The logo is copied onto a new 24bpp bitmap so the text is drawn on the copy rather
            ' than on the original.
            Dim bmp As Bitmap = New Bitmap(logo.Width, logo.Height, Imaging.PixelFormat.Format24bppRgb)
            graphics = System.Drawing.Graphics.FromImage(bmp)
            graphics.DrawImage(logo, 0, 0)
            Dim assemblyVersion As System.Version = Me.GetType.Assembly.GetName().Version
            Dim version As String
            ' A zero build number is omitted, e.g. 2.1.0 gives "version 2.1" and 2.1.5 gives
            ' "version 2.1.5". Any configuration attribute text is then appended after a space.
            If assemblyVersion.Build = 0 Then
                version = String.Format("version {0}.{1}", assemblyVersion.Major, assemblyVersion.Minor)
            Else
                version = String.Format("version {0}.{1}.{2}", assemblyVersion.Major, assemblyVersion.Minor, assemblyVersion.Build)
            End If

            Dim attribute As Object
            For Each attribute In Me.GetType.Assembly.GetCustomAttributes(False)
                If TypeOf attribute Is System.Reflection.AssemblyConfigurationAttribute Then
                    version = version + " " + DirectCast(attribute, System.Reflection.AssemblyConfigurationAttribute).Configuration
                End If
            Next

            Try
                font = New Font("Verdana", 8.25, System.Drawing.GraphicsUnit.Point)
            Catch ex As Exception
                font = MyBase.Font
            End Try

            Dim size As SizeF = graphics.MeasureString(version, font)
            graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.SingleBitPerPixel
            graphics.SmoothingMode = Drawing.Drawing2D.SmoothingMode.HighQuality
            graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
            ' The measured size places the text's bottom-right corner at the image's bottom-right
            ' corner.
            graphics.DrawString(version, font, System.Drawing.Brushes.Gray, logo.Width - size.Width, logo.Height - size.Height)

            Return bmp

        Finally
            ' The graphics object and the font are released on both the success and failure paths,
            ' while the bitmap is handed to the caller.
            If Not (graphics Is Nothing) Then
                graphics.Dispose()
            End If
            If Not (font Is Nothing) Then
                font.Dispose()
            End If
        End Try
    End Function

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams
            ' Adds the Win32 extended styles WS_EX_TOPMOST (&H8) and WS_EX_NOACTIVATE (&H8000000),
            ' so the splash stays on top without taking activation.
            cp.ExStyle = cp.ExStyle Or &H8 Or &H8000000
            Return cp
        End Get
    End Property
End Class
