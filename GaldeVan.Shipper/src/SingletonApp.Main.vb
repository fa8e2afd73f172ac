Imports System.ComponentModel
Imports GaldeVan.Shipper.Config

' The start of the program.
Partial Public Class SingletonApp

    ''' <summary>
    ''' One instance only. The licence is checked before anything else is shown: without a valid
    ''' licence the refusal is shown and the program ends. Then the splash, the update check when
    ''' the configuration asks for it, and the main window.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        If Not IsFirstInstance() Then
            Return
        End If
        AddHandler Application.ApplicationExit, AddressOf OnExit
        AddHandler Application.ThreadException, AddressOf ThreadExceptionHandler
        Application.EnableVisualStyles()

        CopyLicenseFile()
        Dim licensed As Product.Shipper
        Try
            licensed = New Product.Shipper()
            _license = Product.Shipper.License
        Catch ex As LicenseException
            MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Return
        End Try

        Try
            Dim mainWindow As MainForm
            Dim splash As New SplashScreen(Screen.PrimaryScreen.WorkingArea)
            Try
                If ShipperConfiguration.Instance.CheckForUpdates Then
                    Versions.CheckForUpdates(Nothing)
                End If
                mainWindow = New MainForm
            Finally
                splash.Close()
            End Try
            Application.Run(mainWindow)
        Finally
            licensed.Dispose()
        End Try
    End Sub

End Class
